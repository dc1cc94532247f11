using System.Collections.Specialized;
using System.Text;

namespace CYVETO.Framework.Utilities
{
	/// <summary>
	/// Name=value entries kept as one string with a separator between entries, such as
	/// "a=1;b=2". Names compare without case and keep their order.
	/// </summary>
	public class CommonStringDictionary
	{
		private OrderedDictionary m_entries = new OrderedDictionary(System.StringComparer.OrdinalIgnoreCase);
		private char m_separator;

		public CommonStringDictionary(string entries, char separator)
		{
			m_separator = separator;
			foreach (string entry in (entries ?? string.Empty).Split(separator))
			{
				int eq = entry.IndexOf('=');
				if (eq > 0)
					Add(entry.Substring(0, eq).Trim(), entry.Substring(eq + 1).Trim());
			}
		}

		/// <summary>
		/// Adds the entry, or replaces the value of an entry with the same name.
		/// </summary>
		public void Add(string key, string value)
		{
			m_entries[key] = value;
		}

		public string GetValue(string key)
		{
			return GetValue(key, string.Empty);
		}

		public string GetValue(string key, string defaultValue)
		{
			return m_entries.Contains(key) ? (string)m_entries[key] : defaultValue;
		}

		public void Remove(string key)
		{
			m_entries.Remove(key);
		}

		public override string ToString()
		{
			StringBuilder sb = new StringBuilder();
			foreach (System.Collections.DictionaryEntry entry in m_entries)
			{
				if (sb.Length > 0) sb.Append(m_separator);
				sb.Append(entry.Key).Append('=').Append(entry.Value);
			}
			return sb.ToString();
		}
	}
}
