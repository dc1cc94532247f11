using System;
using System.Collections.Generic;
using System.Text;

namespace CYVETO.Framework.Data
{
	/// <summary>
	/// A connection string held as ordered name=value pairs. Names compare without case, and a
	/// value holding ';' or '=' is written in quotes. Setting a typed property to an empty string
	/// removes its pair.
	/// </summary>
	public class ConnectionStringBuilder
	{
		private List<KeyValuePair<string, string>> m_pairs = new List<KeyValuePair<string, string>>();

		public ConnectionStringBuilder()
		{
		}

		public ConnectionStringBuilder(string connectionString)
		{
			Parse(connectionString);
		}

		public string Provider
		{
			get { return PropertyValue("Provider"); }
			set { SetOrRemove(value, "Provider"); }
		}

		/// <summary>
		/// Seconds; 15, SqlClient's default, when the string names none.
		/// </summary>
		public int ConnectTimeout
		{
			get
			{
				int seconds;
				return int.TryParse(FirstValue("Connect Timeout", "Connection Timeout", "Timeout"), out seconds) ? seconds : 15;
			}
			set { SetOrRemove(value.ToString(), "Connect Timeout", "Connection Timeout", "Timeout"); }
		}

		/// <summary>
		/// True unless the string says Pooling=false.
		/// </summary>
		public bool Pooling
		{
			get { return string.Compare(PropertyValue("Pooling"), "false", StringComparison.OrdinalIgnoreCase) != 0; }
			set { PropertySet("Pooling", value ? "true" : "false"); }
		}

		public string DataSource
		{
			get { return FirstValue("Data Source", "Server", "Address", "Addr", "Network Address"); }
			set { SetOrRemove(value, "Data Source", "Server", "Address", "Addr", "Network Address"); }
		}

		public string InitialCatalog
		{
			get { return FirstValue("Initial Catalog", "Database"); }
			set { SetOrRemove(value, "Initial Catalog", "Database"); }
		}

		public string DatabaseName
		{
			get { return InitialCatalog; }
			set { InitialCatalog = value; }
		}

		/// <summary>
		/// "SSPI" when the string asks for Windows authentication (SSPI, true or yes), else the
		/// value as written.
		/// </summary>
		public string IntegratedSecurity
		{
			get
			{
				string value = FirstValue("Integrated Security", "Trusted_Connection");
				switch (value.ToLower())
				{
					case "sspi":
					case "true":
					case "yes":
						return "SSPI";
				}
				return value;
			}
			set { SetOrRemove(value, "Integrated Security", "Trusted_Connection"); }
		}

		public string UserID
		{
			get { return FirstValue("User ID", "UID", "User"); }
			set { SetOrRemove(value, "User ID", "UID", "User"); }
		}

		public string Password
		{
			get { return FirstValue("Password", "PWD"); }
			set { SetOrRemove(value, "Password", "PWD"); }
		}

		/// <summary>
		/// The OLE DB form that the data-link dialog edits: the same pairs without Pooling, which
		/// OLE DB does not know.
		/// </summary>
		public string ToUDLString()
		{
			ConnectionStringBuilder udl = new ConnectionStringBuilder(ConnectionString);
			udl.PropertyRemove("Pooling");
			return udl.ConnectionString;
		}

		/// <summary>
		/// Raised whenever the pairs change, through any property or method.
		/// </summary>
		public event EventHandler ConnectionStringChanged;

		public string ConnectionString
		{
			get
			{
				StringBuilder sb = new StringBuilder();
				foreach (KeyValuePair<string, string> pair in m_pairs)
				{
					if (sb.Length > 0) sb.Append(';');
					sb.Append(pair.Key).Append('=').Append(Quote(pair.Value));
				}
				return sb.ToString();
			}
			set
			{
				m_pairs.Clear();
				Parse(value);
				OnConnectionStringChanged();
			}
		}

		public string PropertyValue(string name)
		{
			return PropertyValue(name, string.Empty);
		}

		/// <summary>
		/// The value of the first pair with this name, without its quotes, or defaultValue when
		/// there is none.
		/// </summary>
		public string PropertyValue(string name, string defaultValue)
		{
			int i = IndexOf(name);
			return i < 0 ? defaultValue : m_pairs[i].Value;
		}

		/// <summary>
		/// Replaces the value in place, or adds the pair at the end when the name is new.
		/// </summary>
		public void PropertySet(string name, string value)
		{
			int i = IndexOf(name);
			if (i < 0)
				m_pairs.Add(new KeyValuePair<string, string>(name, value));
			else
				m_pairs[i] = new KeyValuePair<string, string>(m_pairs[i].Key, value);
			OnConnectionStringChanged();
		}

		public void PropertyRemove(string name)
		{
			int i = IndexOf(name);
			if (i < 0) return;
			m_pairs.RemoveAt(i);
			OnConnectionStringChanged();
		}

		private string FirstValue(params string[] names)
		{
			foreach (string name in names)
			{
				if (IndexOf(name) >= 0) return PropertyValue(name);
			}
			return string.Empty;
		}

		/// <summary>
		/// Sets the value under the first of the names that the string already uses, or under the
		/// first name; an empty value removes every one of them.
		/// </summary>
		private void SetOrRemove(string value, params string[] names)
		{
			if (string.IsNullOrEmpty(value))
			{
				foreach (string name in names)
				{
					int i = IndexOf(name);
					if (i >= 0) m_pairs.RemoveAt(i);
				}
				OnConnectionStringChanged();
				return;
			}
			foreach (string name in names)
			{
				if (IndexOf(name) >= 0)
				{
					PropertySet(name, value);
					return;
				}
			}
			PropertySet(names[0], value);
		}

		public override string ToString()
		{
			return ConnectionString;
		}

		protected virtual void OnConnectionStringChanged()
		{
			if (ConnectionStringChanged != null)
				ConnectionStringChanged(this, EventArgs.Empty);
		}

		private int IndexOf(string name)
		{
			for (int i = 0; i < m_pairs.Count; i++)
			{
				if (string.Compare(m_pairs[i].Key, name, StringComparison.OrdinalIgnoreCase) == 0)
					return i;
			}
			return -1;
		}

		private static string Quote(string value)
		{
			if (value.IndexOf(';') < 0 && value.IndexOf('=') < 0 && value.Trim() == value)
				return value;
			if (value.IndexOf('"') < 0)
				return "\"" + value + "\"";
			return "'" + value.Replace("'", "''") + "'";
		}

		/// <summary>
		/// Splits on ';' outside quotes; a pair with no '=' or no name is skipped.
		/// </summary>
		private void Parse(string text)
		{
			if (text == null) return;
			int pos = 0;
			while (pos < text.Length)
			{
				int eq = text.IndexOf('=', pos);
				int semi = text.IndexOf(';', pos);
				if (eq < 0 || (semi >= 0 && semi < eq))
				{
					if (semi < 0) break;
					pos = semi + 1;
					continue;
				}
				string name = text.Substring(pos, eq - pos).Trim();
				pos = eq + 1;
				while (pos < text.Length && text[pos] == ' ') pos++;
				string value;
				if (pos < text.Length && (text[pos] == '"' || text[pos] == '\''))
				{
					char quote = text[pos];
					StringBuilder sb = new StringBuilder();
					pos++;
					while (pos < text.Length)
					{
						if (text[pos] == quote)
						{
							if (pos + 1 < text.Length && text[pos + 1] == quote)
							{
								sb.Append(quote);
								pos += 2;
								continue;
							}
							pos++;
							break;
						}
						sb.Append(text[pos++]);
					}
					value = sb.ToString();
					semi = text.IndexOf(';', pos);
				}
				else
				{
					semi = text.IndexOf(';', pos);
					value = (semi < 0 ? text.Substring(pos) : text.Substring(pos, semi - pos)).Trim();
				}
				pos = semi < 0 ? text.Length : semi + 1;
				if (name.Length > 0)
					m_pairs.Add(new KeyValuePair<string, string>(name, value));
			}
		}
	}
}
