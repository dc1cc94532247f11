// Stand-in for the Jet engine's SQL dialect: turns the Jet SQL that the code and the data scripts hold into
// SQLite SQL. Parameters (? and @name, or a saved query's declared names) become @p1..@pN, N being the position
// of the OleDbParameter that the marker binds to, as Jet binds them.
namespace System.Data.OleDb
{
    using System.Collections.Generic;
    using System.Globalization;
    using System.Text;
    using Mono.Data.Sqlite;

    internal static class JetSql
    {
        private enum K { Space, Word, Ident, Str, Date, Param, Punct }

        private sealed class Tok
        {
            public K Kind;
            public string Text;
            public Tok(K kind, string text) { Kind = kind; Text = text; }
            public bool Is(string word) { return Kind == K.Word && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase); }
            public string Name { get { return Kind == K.Ident ? Text.Substring(1, Text.Length - 2).Replace("\"\"", "\"") : Text; } }
        }

        private static readonly Dictionary<string, string> Functions = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            { "Len", "length" }, { "UCase", "upper" }, { "LCase", "lower" }, { "Mid", "substr" },
            { "Left", "JetLeft" }, { "Right", "JetRight" }, { "IsNull", "JetIsNull" }, { "Nz", "JetNz" },
            { "Now", "JetNow" }, { "Date", "JetDate" },
        };

        private static List<Tok> Lex(string s)
        {
            var toks = new List<Tok>();
            int i = 0;
            while (i < s.Length)
            {
                char c = s[i];
                int start = i;
                if (char.IsWhiteSpace(c))
                {
                    while (i < s.Length && char.IsWhiteSpace(s[i])) i++;
                    toks.Add(new Tok(K.Space, s.Substring(start, i - start)));
                }
                else if (c == '-' && i + 1 < s.Length && s[i + 1] == '-')
                {
                    while (i < s.Length && s[i] != '\n') i++;
                    // Jet SQL has no comment syntax, but this stub drops -- and the rest of its
                    // line as white space.
                    toks.Add(new Tok(K.Space, " "));
                }
                else if (c == '\'' || c == '"')
                {
                    var sb = new StringBuilder();
                    i++;
                    while (i < s.Length && !(s[i] == c && (i + 1 >= s.Length || s[i + 1] != c)))
                    {
                        if (s[i] == c) i++;
                        sb.Append(s[i++]);
                    }
                    i++;
                    toks.Add(new Tok(K.Str, "'" + sb.ToString().Replace("'", "''") + "'"));
                }
                else if (c == '[')
                {
                    var sb = new StringBuilder();
                    i++;
                    while (i < s.Length && !(s[i] == ']' && (i + 1 >= s.Length || s[i + 1] != ']')))
                    {
                        if (s[i] == ']') i++;
                        sb.Append(s[i++]);
                    }
                    i++;
                    toks.Add(new Tok(K.Ident, Quote(sb.ToString())));
                }
                else if (c == '#' && s.IndexOf('#', i + 1) > 0)
                {
                    i = s.IndexOf('#', i + 1) + 1;
                    DateTime d = DateTime.Parse(s.Substring(start + 1, i - start - 2), CultureInfo.InvariantCulture);
                    toks.Add(new Tok(K.Date, "'" + d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "'"));
                }
                else if (c == '?')
                {
                    i++;
                    toks.Add(new Tok(K.Param, "?"));
                }
                else if (c == '@' || char.IsLetterOrDigit(c) || c == '_')
                {
                    i++;
                    while (i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '@'
                        || (s[i] == '.' && char.IsDigit(c)))) i++;
                    string w = s.Substring(start, i - start);
                    toks.Add(new Tok(c == '@' && !w.StartsWith("@@") ? K.Param : K.Word, w));
                }
                else
                {
                    i++;
                    toks.Add(new Tok(K.Punct, c.ToString()));
                }
            }
            return toks;
        }

        internal static string Quote(string name)
        {
            return "\"" + name.Replace("\"", "\"\"") + "\"";
        }

        private static int Next(List<Tok> t, int i)
        {
            i++;
            while (i < t.Count && t[i].Kind == K.Space) i++;
            return i;
        }

        private static bool At(List<Tok> t, int i, string word)
        {
            return i < t.Count && t[i].Is(word);
        }

        // Translates one statement. names holds the names of the parameters bound so far (a saved query's
        // declared ones, matched by name in its body when declared is true); each new marker is added to it.
        private static string Translate(List<Tok> t, List<string> names, bool declared)
        {
            var sb = new StringBuilder();
            var tops = new Stack<KeyValuePair<int, string>>();
            int depth = 0;
            int end = t.Count;
            while (end > 0 && (t[end - 1].Kind == K.Space || t[end - 1].Text == ";")) end--;
            for (int i = 0; i < end; i++)
            {
                Tok k = t[i];
                string text = k.Text;
                bool prevDot = i > 0 && t[i - 1].Text == ".";
                int n = Next(t, i);
                if (k.Kind == K.Param || (declared && !prevDot && (k.Kind == K.Word || k.Kind == K.Ident)
                    && names.FindIndex(x => string.Equals(x, k.Name, StringComparison.OrdinalIgnoreCase)) >= 0))
                {
                    int index = k.Text == "?" ? -1 : names.FindIndex(x => string.Equals(x, k.Name, StringComparison.OrdinalIgnoreCase));
                    if (index < 0)
                    {
                        names.Add(k.Text == "?" ? null : k.Name);
                        index = names.Count - 1;
                    }
                    text = "@p" + (index + 1);
                }
                else if (k.Is("DISTINCTROW")) text = "DISTINCT";
                else if (k.Is("@@IDENTITY")) text = "last_insert_rowid()";
                else if (k.Text == "&") text = "||";
                else if (k.Text == "(") depth++;
                else if (k.Text == ")")
                {
                    while (tops.Count > 0 && tops.Peek().Key == depth) sb.Append(" LIMIT ").Append(tops.Pop().Value);
                    depth--;
                }
                else if (k.Is("DELETE") && n < end && t[n].Text == "*") t[n] = new Tok(K.Space, "");
                else if (k.Kind == K.Word && n < end && t[n].Text == "(" && Functions.ContainsKey(text)) text = Functions[text];
                else if (k.Is("SELECT"))
                {
                    int p = At(t, n, "DISTINCT") || At(t, n, "DISTINCTROW") || At(t, n, "ALL") ? Next(t, n) : n;
                    if (At(t, p, "TOP"))
                    {
                        int v = Next(t, p);
                        // Jet's TOP n also returns the rows tied with the last one under ORDER BY,
                        // while the LIMIT that replaces it here stops at exactly n rows.
                        tops.Push(new KeyValuePair<int, string>(depth, t[v].Text));
                        t[p] = new Tok(K.Space, "");
                        t[v] = new Tok(K.Space, "");
                    }
                }
                sb.Append(text);
            }
            while (tops.Count > 0) sb.Append(" LIMIT ").Append(tops.Pop().Value);
            return sb.ToString();
        }

        // A statement of the code or of a data script as SQLite runs it; a saved query with parameters
        // (CREATE PROCEDURE) is kept in the table StandInProcedures of the data file.
        internal static string Translate(string jet, List<string> names, SqliteCommand command)
        {
            List<Tok> t = Lex(jet);
            int a = Next(t, -1), b = Next(t, a), c = Next(t, b);
            if (At(t, a, "CREATE") && At(t, b, "TABLE")) return CreateTable(t, c);
            if (At(t, a, "CREATE") && (At(t, b, "INDEX") || At(t, c, "INDEX")))
            {
                int with = t.FindIndex(x => x.Is("WITH"));
                // Jet's WITH PRIMARY, DISALLOW NULL and IGNORE NULL options are cut off here, so
                // the SQLite index becomes neither a primary key nor a check against nulls.
                if (with > 0) t.RemoveRange(with, t.Count - with);
            }
            if (At(t, a, "CREATE") && (At(t, b, "PROCEDURE") || At(t, b, "PROC")))
                return CreateProcedure(t, c, command);
            return Translate(t, names, false);
        }

        private static string CreateProcedure(List<Tok> t, int nameAt, SqliteCommand command)
        {
            var names = new List<string>();
            string decl = "";
            int i = Next(t, nameAt);
            if (t[i].Text == "(")
            {
                int open = i, depth = 0;
                bool expectName = true;
                for (i = Next(t, i); depth > 0 || t[i].Text != ")"; i = Next(t, i))
                {
                    if (expectName) names.Add(t[i].Name);
                    depth += t[i].Text == "(" ? 1 : t[i].Text == ")" ? -1 : 0;
                    expectName = depth == 0 && t[i].Text == ",";
                }
                decl = string.Concat(t.GetRange(open + 1, i - open - 1).ConvertAll(x => x.Text)).Trim();
                i = Next(t, i);
            }
            // Jet keeps a saved query in the data file itself and refuses a name already in use;
            // here the translated body and its declaration go into StandInProcedures, and INSERT
            // OR REPLACE overwrites a row with the same name, compared without case.
            string body = Translate(t.GetRange(i + 1, t.Count - i - 1), names, true).Trim();
            command.Parameters.Add(new SqliteParameter("@n", t[nameAt].Name));
            command.Parameters.Add(new SqliteParameter("@d", decl));
            command.Parameters.Add(new SqliteParameter("@c", names.Count));
            command.Parameters.Add(new SqliteParameter("@b", body));
            return "CREATE TABLE IF NOT EXISTS StandInProcedures (Name TEXT COLLATE NOCASE PRIMARY KEY, Parameters TEXT, ParameterCount INTEGER, Body TEXT);"
                + "INSERT OR REPLACE INTO StandInProcedures (Name, Parameters, ParameterCount, Body) VALUES (@n, @d, @c, @b)";
        }

        private static string CreateTable(List<Tok> t, int nameAt)
        {
            string table = t[nameAt].Kind == K.Ident ? t[nameAt].Text : Quote(t[nameAt].Text);
            var defs = new List<List<Tok>>();
            int depth = 0;
            for (int i = Next(t, nameAt) + 1; i < t.Count && depth >= 0; i++)
            {
                if (t[i].Text == "(") depth++;
                if (t[i].Text == ")") depth--;
                if (defs.Count == 0 || (depth == 0 && t[i].Text == ",")) defs.Add(new List<Tok>());
                if (depth >= 0 && !(depth == 0 && t[i].Text == ",") && t[i].Kind != K.Space) defs[defs.Count - 1].Add(t[i]);
            }
            // The columns of the table's own primary key: a COUNTER column that is that key becomes SQLite's
            // INTEGER PRIMARY KEY AUTOINCREMENT; one that is not is numbered by a trigger.
            var key = new List<string>();
            foreach (var d in defs)
            {
                int p = d.FindIndex(x => x.Is("PRIMARY"));
                if (p < 0) continue;
                if (p == 0 || d[0].Is("CONSTRAINT")) key.AddRange(d.GetRange(p + 3, d.Count - p - 4).FindAll(x => x.Text != ",").ConvertAll(x => x.Name));
                else key.Add(d[0].Name);
            }
            var cols = new List<string>();
            var after = new StringBuilder();
            foreach (var d in defs)
            {
                if (d.Count == 0) continue;
                string first = d[0].Text.ToUpperInvariant();
                bool constraint = d[0].Kind == K.Word && (first == "CONSTRAINT" || first == "PRIMARY" || first == "UNIQUE" || first == "FOREIGN" || first == "CHECK");
                if (constraint)
                {
                    int p = d.FindIndex(x => x.Is("PRIMARY"));
                    if (!(p >= 0 && key.Count == 1 && defs.Exists(x => x.Count > 1 && x[0].Name == key[0] && IsCounter(x[1]))))
                        cols.Add(Join(d));
                    continue;
                }
                string col = d[0].Kind == K.Ident ? d[0].Text : Quote(d[0].Text);
                int rest = 2;
                if (d.Count > 2 && d[2].Text == "(") rest = d.FindIndex(x => x.Text == ")") + 1;
                string size = rest > 2 ? Join(d.GetRange(2, rest - 2)) : "";
                var tail = d.GetRange(rest, d.Count - rest);
                // Jet's WITH COMPRESSION only sets Unicode compression for how the column is
                // stored; this stub drops those words and puts nothing in their place.
                tail.RemoveAll(x => x.Is("COMPRESSION") || x.Is("COMP"));
                tail.RemoveAll(x => x.Is("WITH"));
                for (int f = 0; f + 1 < tail.Count; f++)
                    if (tail[f].Kind == K.Word && tail[f + 1].Text == "(" && Functions.ContainsKey(tail[f].Text)) tail[f].Text = Functions[tail[f].Text];
                string type;
                if (IsCounter(d[1]))
                {
                    int p = tail.FindIndex(x => x.Is("PRIMARY"));
                    if (p >= 0) tail.RemoveRange(p > 1 && tail[p - 2].Is("CONSTRAINT") ? p - 2 : p, p > 1 && tail[p - 2].Is("CONSTRAINT") ? 4 : 2);
                    if (key.Count == 0 || (key.Count == 1 && key[0] == d[0].Name)) type = "INTEGER PRIMARY KEY AUTOINCREMENT";
                    else
                    {
                        type = "INTEGER";
                        after.Append(";CREATE TRIGGER ").Append(Quote(table.Trim('"') + "_" + d[0].Name)).Append(" AFTER INSERT ON ").Append(table)
                            .Append(" WHEN NEW.").Append(col).Append(" IS NULL BEGIN UPDATE ").Append(table).Append(" SET ").Append(col)
                            .Append(" = NEW.rowid WHERE rowid = NEW.rowid; END");
                    }
                }
                else type = ColumnType(d[1].Text.ToUpperInvariant(), size);
                int def = tail.FindIndex(x => x.Is("DEFAULT"));
                if (def >= 0 && def + 2 < tail.Count && tail[def + 1].Kind == K.Word && tail[def + 2].Text == "(")
                {
                    tail.Insert(tail.FindIndex(def, x => x.Text == ")") + 1, new Tok(K.Punct, ")"));
                    tail.Insert(def + 1, new Tok(K.Punct, "("));
                }
                cols.Add(col + " " + type + (tail.Count > 0 ? " " + Join(tail) : ""));
            }
            return "CREATE TABLE " + table + " (" + string.Join(", ", cols.ToArray()) + ")" + after;
        }

        private static bool IsCounter(Tok type)
        {
            return type.Is("COUNTER") || type.Is("AUTOINCREMENT") || type.Is("IDENTITY");
        }

        private static string ColumnType(string type, string size)
        {
            switch (type)
            {
                case "TEXT": case "VARCHAR": case "CHAR": case "NVARCHAR": case "NCHAR": case "STRING": case "ALPHANUMERIC":
                    // SQLite ignores the size in VARCHAR(n), so unlike Jet, which refuses text too
                    // long for the field, a longer value is stored without error.
                    return "VARCHAR" + size + " COLLATE NOCASE";
                case "MEMO": case "LONGTEXT": case "NOTE": case "LONGCHAR": case "NTEXT":
                    return "TEXT COLLATE NOCASE";
                // Jet's LONG holds 32 bits and SHORT and BYTE fewer, whereas SQLite's integer
                // affinity stores any 64-bit value, so these sizes are not enforced.
                case "LONG": case "INT": case "INTEGER": case "INTEGER4": return "INTEGER";
                case "SHORT": case "SMALLINT": case "INTEGER2": return "SMALLINT";
                case "BYTE": case "TINYINT": case "INTEGER1": return "TINYINT";
                case "BIT": case "YESNO": case "LOGICAL": case "LOGICAL1": case "BOOLEAN": return "BIT";
                case "DATETIME": case "DATE": case "TIME": case "TIMESTAMP": return "DATETIME";
                // DECIMAL gets NUMERIC affinity in SQLite, which stores values with a fraction as
                // floating point, while Jet's CURRENCY is fixed-point with four decimal places.
                case "CURRENCY": case "MONEY": return "DECIMAL";
                case "DOUBLE": case "FLOAT": case "FLOAT8": case "NUMBER": return "DOUBLE";
                case "SINGLE": case "REAL": case "FLOAT4": return "REAL";
                default: return type + size;
            }
        }

        private static string Join(List<Tok> toks)
        {
            var sb = new StringBuilder();
            foreach (Tok k in toks)
            {
                if (sb.Length > 0 && k.Text != "," && k.Text != ")" && sb[sb.Length - 1] != '(') sb.Append(' ');
                sb.Append(k.Text);
            }
            return sb.ToString();
        }
    }
}
