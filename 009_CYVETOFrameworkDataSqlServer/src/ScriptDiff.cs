using System;
using System.Collections.Generic;

namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// Compares two database scripts line by line.
	/// </summary>
	public class ScriptDiff
	{
		/// <summary>
		/// True when both scripts hold the same lines in the same order, once each line is trimmed
		/// and blank lines are left out; line endings do not count.
		/// </summary>
		public static bool AreScriptsTheSame(string script1, string script2)
		{
			List<string> lines1 = SignificantLines(script1);
			List<string> lines2 = SignificantLines(script2);
			if (lines1.Count != lines2.Count) return false;
			for (int i = 0; i < lines1.Count; i++)
			{
				if (lines1[i] != lines2[i]) return false;
			}
			return true;
		}

		private static List<string> SignificantLines(string script)
		{
			List<string> lines = new List<string>();
			foreach (string line in (script ?? string.Empty).Split(new char[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries))
			{
				if (line.Trim().Length > 0) lines.Add(line.Trim());
			}
			return lines;
		}
	}
}
