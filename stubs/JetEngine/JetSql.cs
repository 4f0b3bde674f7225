// Stand-in for the Jet OLE DB engine: turns the Jet SQL the program sends into SQL that SQLite
// reads the same way. Only what SQLite reads differently is changed: TOP n, #date# and
// True/False literals, DELETE * FROM, SELECT ... INTO, @@IDENTITY, a bare Index column, Jet's
// DDL forms (AUTOINCREMENT/COUNTER columns, per-table index names, WITH PRIMARY, several columns
// in one ALTER TABLE ADD/DROP, ADD PRIMARY KEY), the INFORMATION_SCHEMA views and the system table
// MSysRelationships.
// Placeholders ('?' by position, '@name' by name) are bound to the command's parameters here.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using Mono.Data.Sqlite;

namespace JetEngine
{
    internal static class JetSql
    {
        private enum Kind { Space, Word, Quoted, Text, Number, Marker, SysVar, Date, Symbol }

        private sealed class Token
        {
            public Kind Kind;
            public string Text;

            public Token(Kind kind, string text)
            {
                Kind = kind;
                Text = text;
            }

            public bool Is(string word) => (Kind == Kind.Word) && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase);

            public bool IsSymbol(string symbol) => Kind == Kind.Symbol && Text == symbol;

            public override string ToString() => Text;
        }

        internal const string BoundPrefix = "@jp";

        /// <summary>
        /// Returns the SQLite text. Every placeholder is renamed to @jpN, N being the index of the
        /// bound parameter in <paramref name="parameters"/>.
        /// </summary>
        public static string Translate(string sql, IList<JetParameter> parameters, SqliteConnection connection)
        {
            List<Token> tokens = Tokenize(sql ?? string.Empty);
            BindMarkers(tokens, parameters);
            var statements = new List<List<Token>>();
            var current = new List<Token>();
            foreach (Token token in tokens)
            {
                if (token.IsSymbol(";"))
                {
                    statements.Add(current);
                    current = new List<Token>();
                }
                else
                {
                    current.Add(token);
                }
            }
            statements.Add(current);

            var output = new StringBuilder();
            foreach (List<Token> statement in statements)
            {
                if (statement.All(t => t.Kind == Kind.Space)) continue;
                foreach (List<Token> translated in TranslateStatement(statement, connection))
                {
                    if (translated.All(t => t.Kind == Kind.Space)) continue;
                    output.Append(string.Concat(translated)).Append(";\n");
                }
            }
            return output.ToString();
        }

        private static List<Token> Tokenize(string sql)
        {
            var tokens = new List<Token>();
            int i = 0;
            while (i < sql.Length)
            {
                char c = sql[i];
                int start = i;
                if (char.IsWhiteSpace(c))
                {
                    while (i < sql.Length && char.IsWhiteSpace(sql[i])) i++;
                    tokens.Add(new Token(Kind.Space, sql.Substring(start, i - start)));
                }
                else if (c == '\'' || c == '"')
                {
                    i++;
                    while (i < sql.Length)
                    {
                        if (sql[i] == c)
                        {
                            if (i + 1 < sql.Length && sql[i + 1] == c) { i += 2; continue; }
                            i++;
                            break;
                        }
                        i++;
                    }
                    tokens.Add(new Token(c == '\'' ? Kind.Text : Kind.Quoted, sql.Substring(start, i - start)));
                }
                else if (c == '[')
                {
                    while (i < sql.Length && sql[i] != ']') i++;
                    while (i + 1 < sql.Length && sql[i + 1] == ']') i += 2; // "]]" escapes a bracket
                    i = Math.Min(i + 1, sql.Length);
                    tokens.Add(new Token(Kind.Quoted, sql.Substring(start, i - start)));
                }
                else if (c == '#')
                {
                    int end = sql.IndexOf('#', i + 1);
                    if (end < 0) throw new JetException($"Syntax error in date in query expression '{sql.Substring(i)}'.");
                    i = end + 1;
                    tokens.Add(new Token(Kind.Date, sql.Substring(start, i - start)));
                }
                else if (c == '@' && i + 1 < sql.Length && sql[i + 1] == '@')
                {
                    i += 2;
                    while (i < sql.Length && IsWordChar(sql[i])) i++;
                    tokens.Add(new Token(Kind.SysVar, sql.Substring(start, i - start)));
                }
                else if (c == '@')
                {
                    i++;
                    while (i < sql.Length && IsWordChar(sql[i])) i++;
                    tokens.Add(new Token(Kind.Marker, sql.Substring(start, i - start)));
                }
                else if (c == '?')
                {
                    i++;
                    tokens.Add(new Token(Kind.Marker, "?"));
                }
                else if (char.IsDigit(c) || (c == '.' && i + 1 < sql.Length && char.IsDigit(sql[i + 1])))
                {
                    while (i < sql.Length && (char.IsLetterOrDigit(sql[i]) || sql[i] == '.')) i++;
                    tokens.Add(new Token(Kind.Number, sql.Substring(start, i - start)));
                }
                else if (IsWordChar(c))
                {
                    while (i < sql.Length && IsWordChar(sql[i])) i++;
                    tokens.Add(new Token(Kind.Word, sql.Substring(start, i - start)));
                }
                else
                {
                    i++;
                    tokens.Add(new Token(Kind.Symbol, c.ToString()));
                }
            }
            return tokens;
        }

        private static bool IsWordChar(char c) => char.IsLetterOrDigit(c) || c == '_' || c == '$';

        /// <summary>
        /// OleDb binds by position. Where the text only holds '@name' placeholders and each names
        /// a parameter of the command, they are bound by name instead, so the order in which the
        /// parameters were added does not matter.
        /// </summary>
        private static void BindMarkers(List<Token> tokens, IList<JetParameter> parameters)
        {
            List<Token> markers = tokens.Where(t => t.Kind == Kind.Marker).ToList();
            if (markers.Count == 0) return;

            bool byName = markers.All(m => m.Text != "?" && IndexOf(parameters, m.Text) >= 0);
            for (int i = 0; i < markers.Count; i++)
            {
                int index = byName ? IndexOf(parameters, markers[i].Text) : i;
                if (index >= parameters.Count) throw new JetException("No value given for one or more required parameters.");
                markers[i].Text = BoundPrefix + index.ToString(CultureInfo.InvariantCulture);
            }
        }

        private static int IndexOf(IList<JetParameter> parameters, string marker)
        {
            string name = JetParameterCollection.Bare(marker);
            for (int i = 0; i < parameters.Count; i++)
            {
                if (string.Equals(JetParameterCollection.Bare(parameters[i].ParameterName), name, StringComparison.OrdinalIgnoreCase)) return i;
            }
            return -1;
        }

        private static IEnumerable<List<Token>> TranslateStatement(List<Token> statement, SqliteConnection connection)
        {
            ReplaceLiterals(statement);
            MoveTop(statement);

            List<Token> words = statement.Where(t => t.Kind != Kind.Space).ToList();
            if (words.Count >= 3 && words[0].Is("DELETE") && words[1].IsSymbol("*") && words[2].Is("FROM"))
            {
                statement.Remove(words[1]);
            }
            else if (words.Count > 0 && words[0].Is("SELECT"))
            {
                return SelectInto(statement, connection);
            }
            else if (words.Count >= 3 && words[0].Is("ALTER") && words[1].Is("TABLE"))
            {
                return AlterTable(statement, words, connection);
            }
            else if (words.Count >= 2 && words[0].Is("CREATE") && (words[1].Is("INDEX") || words[1].Is("UNIQUE")))
            {
                CreateIndex(statement);
            }
            else if (words.Count >= 5 && words[0].Is("DROP") && words[1].Is("INDEX") && words[3].Is("ON"))
            {
                // DROP INDEX name ON table: index names are per table in Jet.
                return new[] { Tokenize($"DROP INDEX {IndexName(words[4].Text, words[2].Text)}") };
            }
            else if (words.Count >= 2 && words[0].Is("CREATE") && words[1].Is("TABLE"))
            {
                CreateTable(statement);
            }
            return new[] { statement };
        }

        private static void ReplaceLiterals(List<Token> statement)
        {
            for (int i = 0; i < statement.Count; i++)
            {
                Token t = statement[i];
                if (t.Kind == Kind.Date)
                {
                    string text = t.Text.Substring(1, t.Text.Length - 2).Trim();
                    if (!DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out DateTime date))
                        throw new JetException($"Syntax error in date in query expression '{t.Text}'.");
                    statement[i] = new Token(Kind.Text, "'" + JetDataReader.FormatDate(date) + "'");
                }
                else if (t.Is("TRUE"))
                {
                    statement[i] = new Token(Kind.Number, "1");
                }
                else if (t.Is("FALSE"))
                {
                    statement[i] = new Token(Kind.Number, "0");
                }
                else if (t.Is("DISTINCTROW"))
                {
                    t.Text = "DISTINCT";
                }
                else if (t.Kind == Kind.SysVar && string.Equals(t.Text, "@@IDENTITY", StringComparison.OrdinalIgnoreCase))
                {
                    statement[i] = new Token(Kind.Word, "last_insert_rowid()");
                }
                else if (t.Is("Index"))
                {
                    Token previous = Previous(statement, i);
                    if (previous == null || !(previous.Is("CREATE") || previous.Is("UNIQUE") || previous.Is("DROP")))
                        statement[i] = new Token(Kind.Quoted, "[" + t.Text + "]");
                }
                else if (t.Is("MSysRelationships"))
                {
                    // Jet's system table of relations, from SQLite's foreign keys.
                    statement[i] = new Token(Kind.Word, "(SELECT m.name AS szObject, f.[from] AS szColumn, f.[table] AS szReferencedObject, f.[to] AS szReferencedColumn, m.name || '_' || f.id AS szRelationship FROM sqlite_master AS m JOIN pragma_foreign_key_list(m.name) AS f WHERE m.type = 'table')");
                }
                else if (t.Is("INFORMATION_SCHEMA") && i + 2 < statement.Count && statement[i + 1].IsSymbol("."))
                {
                    string view = statement[i + 2].Text.ToUpperInvariant();
                    string replacement = view == "TABLES"
                        ? "(SELECT NULL AS TABLE_CATALOG, NULL AS TABLE_SCHEMA, name AS TABLE_NAME, CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite%')"
                        : view == "COLUMNS"
                            ? "(SELECT m.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.type AS DATA_TYPE, CASE p.[notnull] WHEN 0 THEN 'YES' ELSE 'NO' END AS IS_NULLABLE, p.dflt_value AS COLUMN_DEFAULT FROM sqlite_master AS m JOIN pragma_table_info(m.name) AS p WHERE m.type = 'table')"
                            : null;
                    if (replacement == null) continue;
                    statement.RemoveRange(i, 3);
                    statement.Insert(i, new Token(Kind.Word, replacement));
                }
            }
        }

        private static Token Previous(List<Token> statement, int index)
        {
            for (int i = index - 1; i >= 0; i--)
            {
                if (statement[i].Kind != Kind.Space) return statement[i];
            }
            return null;
        }

        private static int NextIndex(List<Token> statement, int index)
        {
            for (int i = index + 1; i < statement.Count; i++)
            {
                if (statement[i].Kind != Kind.Space) return i;
            }
            return -1;
        }

        /// <summary>SELECT [DISTINCT] TOP n ... becomes SELECT [DISTINCT] ... LIMIT n, per SELECT.</summary>
        private static void MoveTop(List<Token> statement)
        {
            for (int s = 0; s < statement.Count; s++)
            {
                if (!statement[s].Is("SELECT")) continue;
                int top = NextIndex(statement, s);
                if (top >= 0 && (statement[top].Is("DISTINCT") || statement[top].Is("ALL"))) top = NextIndex(statement, top);
                if (top < 0 || !statement[top].Is("TOP")) continue;

                int valueStart = NextIndex(statement, top);
                if (valueStart < 0) throw new JetException("Syntax error in TOP clause.");
                int valueEnd = valueStart;
                if (statement[valueStart].IsSymbol("("))
                {
                    int depth = 0;
                    for (valueEnd = valueStart; valueEnd < statement.Count; valueEnd++)
                    {
                        if (statement[valueEnd].IsSymbol("(")) depth++;
                        else if (statement[valueEnd].IsSymbol(")") && --depth == 0) break;
                    }
                }
                string value = string.Concat(statement.Skip(valueStart).Take(valueEnd - valueStart + 1));
                int percent = NextIndex(statement, valueEnd);
                if (percent >= 0 && statement[percent].Is("PERCENT")) throw new JetException("TOP n PERCENT is not supported.");
                statement.RemoveRange(top, valueEnd - top + 1);

                int depthHere = 0, end = s + 1;
                for (; end < statement.Count; end++)
                {
                    if (statement[end].IsSymbol("(")) depthHere++;
                    else if (statement[end].IsSymbol(")"))
                    {
                        if (depthHere == 0) break;
                        depthHere--;
                    }
                }
                statement.Insert(end, new Token(Kind.Word, " LIMIT " + value + " "));
            }
        }

        /// <summary>
        /// SELECT * INTO target FROM source ... creates target with the columns and Jet types of
        /// source and copies the rows; any other SELECT ... INTO target becomes CREATE TABLE target
        /// AS SELECT ...
        /// </summary>
        private static IEnumerable<List<Token>> SelectInto(List<Token> statement, SqliteConnection connection)
        {
            int depth = 0;
            for (int i = 0; i < statement.Count; i++)
            {
                if (statement[i].IsSymbol("(")) depth++;
                else if (statement[i].IsSymbol(")")) depth--;
                else if (depth == 0 && statement[i].Is("INTO"))
                {
                    int target = NextIndex(statement, i);
                    string name = statement[target].Text;
                    bool allColumns = statement.Take(i).Count(t => t.Kind != Kind.Space) == 2 && Previous(statement, i).IsSymbol("*");
                    statement.RemoveRange(i, target - i + 1);
                    int from = NextIndex(statement, i - 1);
                    int source = from >= 0 && statement[from].Is("FROM") ? NextIndex(statement, from) : -1;
                    if (allColumns && source >= 0 && (statement[source].Kind == Kind.Word || statement[source].Kind == Kind.Quoted))
                    {
                        string columns = string.Join(", ", TableColumns(connection, statement[source].Text));
                        return new[] { Tokenize($"CREATE TABLE {name} ({columns})"), Tokenize($"INSERT INTO {name} ").Concat(statement).ToList() };
                    }
                    statement.Insert(0, new Token(Kind.Word, "CREATE TABLE " + name + " AS "));
                    return new[] { statement };
                }
                else if (depth == 0 && statement[i].Is("FROM"))
                {
                    break;
                }
            }
            return new[] { statement };
        }

        /// <summary>The columns of a table with their declared (Jet) types, NOT NULL and defaults.</summary>
        private static List<string> TableColumns(SqliteConnection connection, string table)
        {
            var columns = new List<string>();
            using (var command = connection.CreateCommand())
            {
                command.CommandText = "SELECT name, type, [notnull], dflt_value FROM pragma_table_info(@table)";
                command.Parameters.Add(new SqliteParameter("@table", Unquote(table)));
                using (var reader = command.ExecuteReader())
                {
                    while (reader.Read())
                    {
                        string definition = "[" + reader.GetString(0) + "] " + reader.GetValue(1);
                        if (Convert.ToInt64(reader.GetValue(2), CultureInfo.InvariantCulture) != 0) definition += " NOT NULL";
                        if (!(reader.GetValue(3) is DBNull)) definition += " DEFAULT " + reader.GetValue(3);
                        columns.Add(definition);
                    }
                }
            }
            if (columns.Count == 0) throw new JetException($"The Microsoft Jet database engine cannot find the input table or query '{Unquote(table)}'.");
            return columns;
        }

        /// <summary>
        /// ALTER TABLE t ADD [COLUMN] a T, b T and ALTER TABLE t DROP [COLUMN] a, b become one
        /// statement per column. ADD [CONSTRAINT n] PRIMARY KEY (cols) rebuilds the table with that
        /// key, ADD CONSTRAINT n UNIQUE (cols) becomes a unique index, DROP CONSTRAINT n drops it.
        /// </summary>
        private static IEnumerable<List<Token>> AlterTable(List<Token> statement, List<Token> words, SqliteConnection connection)
        {
            string table = words[2].Text;
            int action = statement.IndexOf(words[3]);
            string verb = words[3].Text.ToUpperInvariant();
            if (verb != "ADD" && verb != "DROP") return new[] { statement };

            int rest = NextIndex(statement, action);
            string constraintName = null;
            if (rest >= 0 && statement[rest].Is("CONSTRAINT"))
            {
                int nameIndex = NextIndex(statement, rest);
                constraintName = statement[nameIndex].Text;
                rest = NextIndex(statement, nameIndex);
                if (verb == "DROP") return new[] { Tokenize($"DROP INDEX IF EXISTS {IndexName(table, constraintName)}") };
            }
            if (verb == "ADD" && rest >= 0 && statement[rest].Is("PRIMARY"))
            {
                // SQLite cannot add a primary key to a table, so the table is built anew with it.
                int open = statement.FindIndex(rest, t => t.IsSymbol("("));
                string key = string.Concat(statement.Skip(open));
                string copy = "[" + Unquote(table) + "_jetcopy]";
                string columns = string.Join(", ", TableColumns(connection, table));
                return new[]
                {
                    Tokenize($"CREATE TABLE {copy} ({columns}, PRIMARY KEY {key})"),
                    Tokenize($"INSERT INTO {copy} SELECT * FROM {table}"),
                    Tokenize($"DROP TABLE {table}"),
                    Tokenize($"ALTER TABLE {copy} RENAME TO {table}"),
                };
            }
            if (verb == "ADD" && rest >= 0 && statement[rest].Is("UNIQUE"))
            {
                int open = statement.FindIndex(rest, t => t.IsSymbol("("));
                string columns = string.Concat(statement.Skip(open));
                return new[] { Tokenize($"CREATE UNIQUE INDEX {IndexName(table, constraintName ?? "Unique")} ON {table} {columns}") };
            }
            if (verb == "ADD" && rest >= 0 && statement[rest].Is("FOREIGN"))
            {
                // SQLite cannot add a foreign key to an existing table; Jet's check is left out.
                return new List<Token>[0];
            }
            if (rest >= 0 && statement[rest].Is("COLUMN")) rest = NextIndex(statement, rest);

            var result = new List<List<Token>>();
            var part = new List<Token>();
            int depth = 0;
            for (int i = rest; i <= statement.Count; i++)
            {
                if (i == statement.Count || (depth == 0 && statement[i].IsSymbol(",")))
                {
                    var single = Tokenize($"ALTER TABLE {table} {verb} COLUMN ");
                    single.AddRange(part);
                    result.Add(single);
                    part = new List<Token>();
                    continue;
                }
                if (statement[i].IsSymbol("(")) depth++;
                else if (statement[i].IsSymbol(")")) depth--;
                part.Add(statement[i]);
            }
            return result;
        }

        /// <summary>Jet index names belong to their table, SQLite's to the database.</summary>
        private static string IndexName(string table, string index) => "[" + Unquote(table) + "_" + Unquote(index) + "]";

        private static string Unquote(string name) => name.StartsWith("[") ? name.Substring(1, name.Length - 2) : name;

        private static void CreateIndex(List<Token> statement)
        {
            int indexWord = statement.FindIndex(t => t.Is("INDEX"));
            int name = NextIndex(statement, indexWord);
            int on = NextIndex(statement, name);
            int table = NextIndex(statement, on);
            statement[name] = new Token(Kind.Quoted, IndexName(statement[table].Text, statement[name].Text));
            int with = statement.FindIndex(t => t.Is("WITH"));
            if (with >= 0) statement.RemoveRange(with, statement.Count - with);
        }

        /// <summary>
        /// A Jet AUTOINCREMENT or COUNTER column becomes SQLite's INTEGER PRIMARY KEY AUTOINCREMENT.
        /// </summary>
        private static void CreateTable(List<Token> statement)
        {
            for (int i = 0; i < statement.Count; i++)
            {
                if (!(statement[i].Is("AUTOINCREMENT") || statement[i].Is("COUNTER"))) continue;
                // The column definition ends at the next comma or closing parenthesis on its level.
                int depth = 0, end = i + 1;
                int seed = NextIndex(statement, i);
                if (seed >= 0 && statement[seed].IsSymbol("("))
                {
                    int close = statement.FindIndex(seed, t => t.IsSymbol(")"));
                    statement.RemoveRange(seed, close - seed + 1);
                }
                for (; end < statement.Count; end++)
                {
                    if (statement[end].IsSymbol("(")) depth++;
                    else if (statement[end].IsSymbol(")") && depth-- == 0) break;
                    else if (statement[end].IsSymbol(",") && depth == 0) break;
                }
                int key = statement.FindIndex(i, end - i, t => t.Is("KEY"));
                if (key >= 0)
                {
                    statement[i] = new Token(Kind.Word, "INTEGER");
                    statement.Insert(key + 1, new Token(Kind.Word, " AUTOINCREMENT"));
                }
                else
                {
                    statement[i] = new Token(Kind.Word, "INTEGER PRIMARY KEY AUTOINCREMENT");
                }
            }
        }
    }
}
