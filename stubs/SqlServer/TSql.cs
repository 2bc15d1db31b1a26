// Stands in for SQL Server's T-SQL engine: reads the T-SQL the program sends (batches, sp_executesql,
// stored procedures from the schema files) and hands each statement to SQLite with the few rewrites
// T-SQL needs (catalog.dbo.table names, TOP, SCOPE_IDENTITY(), GETDATE(), CONVERT, N'..', [names], ...).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using Mono.Data.Sqlite;

namespace SqlServer
{
    enum TK { Space, Comment, Str, Quoted, Word, Num, Op, Raw }

    sealed class Tok
    {
        public TK K; public string T;
        public Tok(TK k, string t) { K = k; T = t; }
        public bool Sig { get { return K != TK.Space && K != TK.Comment; } }
        public bool Is(string w) { return (K == TK.Word || K == TK.Op) && string.Equals(T, w, StringComparison.OrdinalIgnoreCase); }
        public bool IsName { get { return (K == TK.Word && T[0] != '@') || K == TK.Quoted; } }
        public string Name { get { return K == TK.Quoted ? T.Substring(1, T.Length - 2).Replace("]]", "]").Replace("\"\"", "\"") : T; } }
    }

    /// <summary>An error the stand-in reports to the client as a SQL Server error.</summary>
    sealed class SqlError : Exception
    {
        public int Number;
        public SqlError(string msg, int number = 50000) : base(msg) { Number = number; }
        public static SqlError From(Exception e) { return e as SqlError ?? (e is SqliteException ? Exec.Error((SqliteException)e) : new SqlError(e.Message)); }
    }

    static class Lexer
    {
        public static List<Tok> Lex(string s)
        {
            var r = new List<Tok>();
            int i = 0;
            while (i < s.Length)
            {
                char c = s[i]; int st = i;
                if (char.IsWhiteSpace(c)) { while (i < s.Length && char.IsWhiteSpace(s[i])) i++; r.Add(new Tok(TK.Space, s.Substring(st, i - st))); }
                else if (c == '-' && At(s, i + 1) == '-') { while (i < s.Length && s[i] != '\n') i++; r.Add(new Tok(TK.Comment, s.Substring(st, i - st))); }
                else if (c == '/' && At(s, i + 1) == '*') { int e = s.IndexOf("*/", i + 2); i = e < 0 ? s.Length : e + 2; r.Add(new Tok(TK.Comment, s.Substring(st, i - st))); }
                else if (c == '\'' || ((c == 'N' || c == 'n') && At(s, i + 1) == '\''))
                {
                    if (c != '\'') i++;
                    i++;
                    while (i < s.Length) { if (s[i] == '\'') { if (At(s, i + 1) == '\'') i += 2; else { i++; break; } } else i++; }
                    r.Add(new Tok(TK.Str, s.Substring(st, i - st)));
                }
                else if (c == '[' || c == '"')
                {
                    char close = c == '[' ? ']' : '"'; i++;
                    while (i < s.Length) { if (s[i] == close) { if (At(s, i + 1) == close) i += 2; else { i++; break; } } else i++; }
                    r.Add(new Tok(TK.Quoted, s.Substring(st, i - st)));
                }
                else if (char.IsDigit(c) || (c == '.' && char.IsDigit(At(s, i + 1))))
                {
                    if (c == '0' && (At(s, i + 1) == 'x' || At(s, i + 1) == 'X')) { i += 2; while (i < s.Length && Uri.IsHexDigit(s[i])) i++; }
                    else
                    {
                        while (i < s.Length && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                        if (i < s.Length && (s[i] == 'e' || s[i] == 'E') && (char.IsDigit(At(s, i + 1)) || ((At(s, i + 1) == '-' || At(s, i + 1) == '+') && char.IsDigit(At(s, i + 2))))) { i += 2; while (i < s.Length && char.IsDigit(s[i])) i++; }
                    }
                    r.Add(new Tok(TK.Num, s.Substring(st, i - st)));
                }
                else if (char.IsLetter(c) || c == '_' || c == '@' || c == '#')
                {
                    while (i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '@' || s[i] == '#' || s[i] == '$')) i++;
                    r.Add(new Tok(TK.Word, s.Substring(st, i - st)));
                }
                else
                {
                    string two = i + 1 < s.Length ? s.Substring(i, 2) : "";
                    i += (two == "<>" || two == "<=" || two == ">=" || two == "!=" || two == "||") ? 2 : 1;
                    r.Add(new Tok(TK.Op, s.Substring(st, i - st)));
                }
            }
            return r;
        }

        static char At(string s, int i) { return i < s.Length ? s[i] : '\0'; }

        /// <summary>Splits at ';' outside parentheses; statements with no significant token are dropped.</summary>
        public static List<List<Tok>> Statements(List<Tok> toks)
        {
            var r = new List<List<Tok>>(); var cur = new List<Tok>(); int depth = 0;
            foreach (var t in toks)
            {
                if (t.Is("(")) depth++; else if (t.Is(")")) depth--;
                if (depth == 0 && t.Is(";")) { r.Add(cur); cur = new List<Tok>(); } else cur.Add(t);
            }
            r.Add(cur);
            return r.Select(Sig).Where(s => s.Count > 0).ToList();
        }

        /// <summary>Significant tokens only (whitespace and comments become single spaces between them when joined).</summary>
        public static List<Tok> Sig(List<Tok> toks)
        {
            var r = new List<Tok>();
            for (int i = 0; i < toks.Count; i++)
            {
                if (toks[i].Sig) r.Add(toks[i]);
                else if (r.Count > 0 && r[r.Count - 1].K != TK.Space) r.Add(new Tok(TK.Space, " "));
            }
            while (r.Count > 0 && r[r.Count - 1].K == TK.Space) r.RemoveAt(r.Count - 1);
            return r;
        }

        public static int Match(List<Tok> t, int open)
        {
            int d = 0;
            for (int i = open; i < t.Count; i++) { if (t[i].Is("(")) d++; else if (t[i].Is(")") && --d == 0) return i; }
            throw new SqlError("Incorrect syntax: missing ')'.", 102);
        }

        /// <summary>Splits a token range at commas outside parentheses.</summary>
        public static List<List<Tok>> Commas(List<Tok> t, int from, int to)
        {
            var r = new List<List<Tok>>(); var cur = new List<Tok>(); int d = 0;
            for (int i = from; i < to; i++)
            {
                if (t[i].Is("(")) d++; else if (t[i].Is(")")) d--;
                if (d == 0 && t[i].Is(",")) { r.Add(Trim(cur)); cur = new List<Tok>(); } else cur.Add(t[i]);
            }
            r.Add(Trim(cur));
            return r;
        }

        public static List<Tok> Trim(List<Tok> t)
        {
            int a = 0, b = t.Count;
            while (a < b && !t[a].Sig) a++;
            while (b > a && !t[b - 1].Sig) b--;
            return t.GetRange(a, b - a);
        }

        public static string Join(IEnumerable<Tok> t) { return string.Concat(t.Select(x => x.T)); }

        /// <summary>Index of the next significant token after i, or -1.</summary>
        public static int Next(List<Tok> t, int i) { for (i++; i < t.Count; i++) if (t[i].Sig) return i; return -1; }
        public static int Prev(List<Tok> t, int i) { for (i--; i >= 0; i--) if (t[i].Sig) return i; return -1; }
    }

    /// <summary>Rewrites one T-SQL statement (significant tokens) into SQLite SQL.</summary>
    static class Rewriter
    {
        static readonly string[] TablePos = { "FROM", "JOIN", "INTO", "UPDATE", "TABLE" };

        public static string ToSqlite(List<Tok> src, string catalog, Catalogs cats)
        {
            var t = new List<Tok>(src);
            Names(t, catalog, cats);
            for (int i = 0; i < t.Count; i++)
            {
                var k = t[i];
                int n = Lexer.Next(t, i);
                bool call = n > 0 && t[n].Is("(");
                if (k.K == TK.Str && k.T[0] != '\'') t[i] = new Tok(TK.Str, k.T.Substring(1));
                else if (k.K == TK.Quoted) t[i] = new Tok(TK.Raw, "\"" + k.Name.Replace("\"", "\"\"") + "\"");
                else if (k.Is("@@IDENTITY")) t[i] = new Tok(TK.Raw, "last_insert_rowid()");
                else if (call && (k.Is("GETDATE") || k.Is("CURRENT_TIMESTAMP") || k.Is("SCOPE_IDENTITY") || k.Is("NEWID")))
                {
                    int e = Lexer.Match(t, n);
                    t.RemoveRange(i, e - i + 1);
                    // SCOPE_IDENTITY() and @@IDENTITY both become last_insert_rowid(), which
                    // reports the last insert on this SQLite connection. A nested EXEC runs on the
                    // same Db, so an insert inside a called procedure changes the value, whereas
                    // SQL Server's SCOPE_IDENTITY() ignores inserts made in other scopes.
                    t.Insert(i, new Tok(TK.Raw, k.Is("SCOPE_IDENTITY") ? "last_insert_rowid()" : k.Is("NEWID") ? NewId : Now));
                }
                else if (k.Is("CURRENT_TIMESTAMP")) t[i] = new Tok(TK.Raw, Now);
                else if (call && k.Is("ISNULL")) t[i] = new Tok(TK.Raw, "ifnull");
                else if (call && k.Is("LEN"))
                {
                    int e = Lexer.Match(t, n);
                    t.Insert(e, new Tok(TK.Raw, ")"));
                    t[i] = new Tok(TK.Raw, "length(rtrim");
                }
                else if (call && k.Is("CONVERT"))
                {
                    int e = Lexer.Match(t, n);
                    // Only the first two CONVERT arguments are used, so a third style argument is
                    // dropped, whereas SQL Server uses it to choose the date or number format of
                    // the result.
                    var args = Lexer.Commas(t, n + 1, e);
                    var repl = new List<Tok> { new Tok(TK.Word, "CAST"), new Tok(TK.Op, "(") };
                    repl.AddRange(args[1]); repl.Add(new Tok(TK.Space, " ")); repl.Add(new Tok(TK.Word, "AS")); repl.Add(new Tok(TK.Space, " "));
                    repl.AddRange(args[0]); repl.Add(new Tok(TK.Op, ")"));
                    t.RemoveRange(i, e - i + 1); t.InsertRange(i, repl); i--;
                }
                else if (call && k.Is("CAST"))
                {
                    int e = Lexer.Match(t, n), a = -1, d = 0;
                    for (int j = n; j < e; j++) { if (t[j].Is("(")) d++; else if (t[j].Is(")")) d--; else if (d == 1 && t[j].Is("AS")) a = j; }
                    if (a < 0) continue;
                    string ty = CastType(Lexer.Join(t.GetRange(a + 1, e - a - 1)).Trim());
                    t.RemoveRange(a, e - a);
                    // For a date or time target type, the CAST keyword is blanked and the AS part
                    // removed, so CAST(x AS datetime) becomes the bare (x) with no conversion or
                    // check, unlike SQL Server, which converts the value or fails.
                    if (ty == null) t[i] = new Tok(TK.Raw, "");
                    else t.Insert(a, new Tok(TK.Raw, " AS " + ty));
                }
                else if (k.Is("+") && (Near(t, Lexer.Prev(t, i)) || Near(t, n))) t[i] = new Tok(TK.Raw, "||");
                else if (k.Is("DELETE") && n > 0 && t[n].K != TK.Op && !t[n].Is("FROM")) t.Insert(n, new Tok(TK.Raw, "FROM "));
                else if (k.Is("INSERT") && n > 0 && !t[n].Is("INTO")) t.Insert(n, new Tok(TK.Raw, "INTO "));
                else if (k.Is("WITH") && call && Lexer.Next(t, n) > 0 && t[Lexer.Next(t, n)].Is("NOLOCK"))
                    t.RemoveRange(i, Lexer.Match(t, n) - i + 1);
                else if (k.Is("SELECT")) Top(t, i);
            }
            return Lexer.Join(t);
        }

        static bool Near(List<Tok> t, int i) { return i >= 0 && t[i].K == TK.Str; }

        internal const string Now = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')";
        const string NewId = "upper(hex(randomblob(4))||'-'||hex(randomblob(2))||'-'||hex(randomblob(2))||'-'||hex(randomblob(2))||'-'||hex(randomblob(6)))";

        static string CastType(string ty)
        {
            string l = ty.ToLowerInvariant();
            if (l.Contains("date") || l.Contains("time")) return null;
            if (l.Contains("char") || l.Contains("text") || l.Contains("uniqueidentifier")) return "TEXT";
            if (l.Contains("int") || l == "bit") return "INTEGER";
            return "REAL";
        }

        /// <summary>SELECT [DISTINCT] TOP (n) ... becomes SELECT [DISTINCT] ... LIMIT n at the end of that SELECT.</summary>
        static void Top(List<Tok> t, int sel)
        {
            int p = Lexer.Next(t, sel);
            if (p > 0 && (t[p].Is("DISTINCT") || t[p].Is("ALL"))) p = Lexer.Next(t, p);
            if (p < 0 || !t[p].Is("TOP")) return;
            int v = Lexer.Next(t, p), end = v;
            if (t[v].Is("(")) end = Lexer.Match(t, v);
            string n = Lexer.Join(t.GetRange(v, end - v + 1));
            t.RemoveRange(p, end - p + 1);
            int d = 0, j = sel;
            for (; j < t.Count; j++) { if (t[j].Is("(")) d++; else if (t[j].Is(")") && --d < 0) break; }
            t.Insert(j, new Tok(TK.Raw, " LIMIT " + n + " "));
        }

        /// <summary>db.dbo.t, [linked].db.dbo.t, db..t → catalog.t; dbo.t → t; a bare table name in a table position
        /// gets the statement's catalog, so procedures and batches resolve names in their own catalog.</summary>
        static void Names(List<Tok> t, string catalog, Catalogs cats)
        {
            for (int i = 0; i < t.Count; i++)
            {
                if (!t[i].IsName) continue;
                var parts = new List<Tok> { t[i] }; int j = i + 1;
                while (j + 1 < t.Count && t[j].Is("."))
                {
                    if (t[j + 1].IsName) { parts.Add(t[j + 1]); j += 2; }
                    else if (t[j + 1].Is(".")) { parts.Add(null); j += 1; }
                    else break;
                }
                string cat = null; Tok obj;
                int pv = Lexer.Prev(t, i);
                bool tablePos = pv >= 0 && (TablePos.Any(w => t[pv].Is(w)) || t[pv].Is("DELETE") && !t[i].Is("FROM") || t[pv].Is("INSERT") && !t[i].Is("INTO"));
                if (parts.Count >= 3 && parts[parts.Count - 1] != null)
                {
                    cat = cats.Resolve(parts[parts.Count - 3].Name); obj = parts[parts.Count - 1];
                }
                else if (parts.Count == 2 && parts[0].Name.Equals("dbo", StringComparison.OrdinalIgnoreCase)) obj = parts[1];
                else if (parts.Count == 1 && tablePos) obj = parts[0];
                else { i = j - 1; continue; }
                if (cat == null && tablePos) cat = catalog;
                string o = obj.K == TK.Quoted ? "\"" + obj.Name + "\"" : obj.T;
                t.RemoveRange(i, j - i);
                t.Insert(i, new Tok(TK.Raw, cat == null ? o : "\"" + cat + "\"." + o));
            }
        }
    }

    /// <summary>A stored procedure kept from the schema: its catalog, parameters and body.</summary>
    sealed class Proc
    {
        public string Catalog, Name;
        public List<ProcParam> Params = new List<ProcParam>();
        public List<Tok> Body;
    }

    sealed class ProcParam
    {
        public string Name, Type; public bool Output; public List<Tok> Default;
    }

    /// <summary>A result set, a row count, or both absent for statements that send nothing.</summary>
    sealed class Result
    {
        public Column[] Columns; public List<object[]> Rows; public long Count = -1;
    }

    sealed class Column
    {
        public string Name, Type; public int Size;  // Type: tinyint smallint int bigint bit float money datetime uniqueidentifier nvarchar varbinary; Size in chars, -1 = max
    }

    /// <summary>Runs T-SQL for one connection (or one procedure call) against the connection's SQLite database.</summary>
    sealed class Exec
    {
        public SqliteConnection Db; public Catalogs Cats; public string Catalog; public bool NoCount;
        public Dictionary<string, object> Vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        public List<Result> Results = new List<Result>();
        public int ReturnStatus; bool returned;
        internal static readonly bool Trace = Environment.GetEnvironmentVariable("SQLSERVER_TRACE") == "1";

        public void RunBatch(string sql) { RunStatements(Lexer.Lex(sql)); }

        public void RunStatements(List<Tok> toks)
        {
            foreach (var st in Lexer.Statements(toks))
            {
                if (returned) break;
                Statement(st);
            }
        }

        void Statement(List<Tok> s)
        {
            var f = s[0];
            int n = Lexer.Next(s, 0);
            if (f.Is("SET") && n > 0 && s[n].K == TK.Word && s[n].T[0] == '@')
            {
                int eq = Lexer.Next(s, n);
                Vars[s[n].T] = Eval(s.GetRange(eq + 1, s.Count - eq - 1)); return;
            }
            if (f.Is("SET") && n > 0 && Lexer.Next(s, n) > 0 && (s[Lexer.Next(s, n)].Is("ON") || s[Lexer.Next(s, n)].Is("OFF")))
            {
                int v = Lexer.Next(s, n);
                if (s[n].Is("NOCOUNT")) NoCount = s[v].Is("ON");
                int rest = Lexer.Next(s, v);   // "SET NOCOUNT ON" may stand before the next statement without a ';'
                if (rest > 0) Statement(s.GetRange(rest, s.Count - rest));
                return;
            }
            if (f.Is("DECLARE"))
            {
                foreach (var d in Lexer.Commas(s, 1, s.Count))
                {
                    int eq = d.FindIndex(x => x.Is("="));
                    // The declared type after the name is skipped, so the variable keeps whatever
                    // kind its initializer yields (or NULL), whereas SQL Server converts the value
                    // to the declared type.
                    Vars[d[0].T] = eq < 0 ? DBNull.Value : Eval(d.GetRange(eq + 1, d.Count - eq - 1));
                }
                return;
            }
            if (f.Is("RETURN"))
            {
                ReturnStatus = n < 0 ? 0 : Convert.ToInt32(Eval(s.GetRange(n, s.Count - n)), CultureInfo.InvariantCulture);
                returned = true; return;
            }
            if (f.Is("USE")) { Catalog = Cats.Canonical(s[n].Name); return; }
            // PRINT output is discarded, whereas SQL Server sends the text to the client as an
            // informational message.
            if (f.Is("PRINT")) return;
            if (f.Is("EXEC") || f.Is("EXECUTE")) { ExecProc(s, n); return; }
            // Any other statement, including control-of-flow such as IF or WHILE, is sent to
            // SQLite after rewriting. SQLite has no such statements, so they fail here where SQL
            // Server would run them.
            Results.Add(Sqlite(s));
        }

        /// <summary>EXEC [db.]dbo.Proc [@p =] value, ... inside a batch.</summary>
        void ExecProc(List<Tok> s, int n)
        {
            int e = n; while (e + 2 < s.Count && s[e + 1].Is(".")) e += 2;
            if (e + 1 < s.Count && s[e + 1].Is(".")) e++;
            string name = Lexer.Join(s.GetRange(n, e - n + 1));
            var args = new List<KeyValuePair<string, object>>();
            if (e + 1 < s.Count)
                foreach (var a in Lexer.Commas(s, e + 1, s.Count))
                {
                    int eq = a.Count > 1 ? Lexer.Next(a, 0) : -1;
                    if (eq > 0 && a[eq].Is("=")) args.Add(new KeyValuePair<string, object>(a[0].T, Eval(a.GetRange(eq + 1, a.Count - eq - 1))));
                    else args.Add(new KeyValuePair<string, object>(null, Eval(a)));
                }
            var sub = Call(Cats.FindProc(name, Catalog), args);
            Results.AddRange(sub.Results);
        }

        /// <summary>Runs a procedure with the given (name or position, value) arguments in its own catalog.</summary>
        public Exec Call(Proc p, List<KeyValuePair<string, object>> args)
        {
            var x = new Exec { Db = Db, Cats = Cats, Catalog = p.Catalog };
            for (int i = 0; i < args.Count; i++)
            {
                var pp = args[i].Key == null ? (i < p.Params.Count ? p.Params[i] : null)
                    : p.Params.FirstOrDefault(q => string.Equals(q.Name, args[i].Key, StringComparison.OrdinalIgnoreCase));
                if (pp == null)
                    throw new SqlError(args[i].Key == null ? "Procedure or function " + p.Name + " has too many arguments specified."
                        : args[i].Key + " is not a parameter for procedure " + p.Name + ".", args[i].Key == null ? 8144 : 8145);
                x.Vars[pp.Name] = Coerce(args[i].Value, pp.Type);
            }
            foreach (var pp in p.Params)
                if (!x.Vars.ContainsKey(pp.Name))
                {
                    if (pp.Default == null && !pp.Output)
                        throw new SqlError("Procedure or function '" + p.Name + "' expects parameter '" + pp.Name + "', which was not supplied.", 201);
                    x.Vars[pp.Name] = pp.Default == null ? DBNull.Value : Eval(pp.Default);
                }
            x.RunStatements(p.Body);
            return x;
        }

        /// <summary>Values of a procedure parameter take the parameter's declared kind, as SQL Server converts them.</summary>
        static object Coerce(object v, string type)
        {
            if (v == null || v is DBNull) return DBNull.Value;
            string t = type.ToLowerInvariant();
            var inv = CultureInfo.InvariantCulture;
            try
            {
                // A string given for an integer or bit parameter is parsed as a double and
                // rounded, so '2.6' gives 3, whereas SQL Server refuses to convert such a string
                // to int.
                if (t.Contains("int") || t == "bit") return v is string ? (object)(long)Math.Round(double.Parse((string)v, inv)) : Convert.ToInt64(v, inv);
                if (t.Contains("money") || t.Contains("float") || t.Contains("real") || t.Contains("decimal") || t.Contains("numeric")) return Convert.ToDouble(v, inv);
                if (t.Contains("char") || t.Contains("text")) return Convert.ToString(v, inv);
            }
            catch (FormatException) { throw new SqlError("Error converting data type to " + type + ".", 8114); }
            return v;
        }

        object Eval(List<Tok> expr)
        {
            var sel = new List<Tok> { new Tok(TK.Word, "SELECT"), new Tok(TK.Space, " ") };
            sel.AddRange(expr);
            var r = Sqlite(sel);
            return r.Rows.Count == 0 ? DBNull.Value : r.Rows[0][0];
        }

        Result Sqlite(List<Tok> s)
        {
            string sql = Rewriter.ToSqlite(s, Catalog, Cats);
            if (Trace) Console.Error.WriteLine("[" + Db.GetHashCode() + "] " + sql);
            using (var cmd = Db.CreateCommand())
            {
                cmd.CommandText = sql;
                cmd.CommandTimeout = Catalogs.BusySeconds;
                foreach (var name in s.Where(x => x.K == TK.Word && x.T.StartsWith("@") && !x.T.StartsWith("@@")).Select(x => x.T).Distinct(StringComparer.OrdinalIgnoreCase))
                {
                    object v;
                    if (!Vars.TryGetValue(name, out v)) throw new SqlError("Must declare the scalar variable \"" + name + "\".", 137);
                    cmd.Parameters.Add(new SqliteParameter(name, Bindable(v)));
                }
                try
                {
                    using (var rd = cmd.ExecuteReader())
                    {
                        if (rd.FieldCount == 0) { rd.Close(); return new Result { Count = rd.RecordsAffected }; }
                        var res = new Result { Columns = new Column[rd.FieldCount], Rows = new List<object[]>() };
                        var decl = new string[rd.FieldCount];
                        for (int i = 0; i < rd.FieldCount; i++) { decl[i] = rd.GetDataTypeName(i); res.Columns[i] = Typed(rd.GetName(i), decl[i]); }
                        while (rd.Read())
                        {
                            var row = new object[rd.FieldCount];
                            for (int i = 0; i < row.Length; i++) row[i] = Value(rd, i, res.Columns[i]);
                            res.Rows.Add(row);
                        }
                        for (int i = 0; i < res.Columns.Length; i++) if (res.Columns[i].Type == null) Infer(res, i);
                        res.Count = res.Rows.Count;
                        return res;
                    }
                }
                catch (SqliteException e) { throw Error(e); }
            }
        }

        /// <summary>SQLite's message, in SQL Server's words and numbers where the program could meet them.</summary>
        internal static SqlError Error(SqliteException e)
        {
            string m = string.Join(": ", e.Message.Split('\n').Select(l => l.Trim()).Where(l => l.Length > 0 && l != "SQLite error").Distinct());
            var bad = System.Text.RegularExpressions.Regex.Match(m, @"no such (table|column): (?:\w+\.)?(.+)$");
            if (bad.Success)
                return bad.Groups[1].Value == "table" ? new SqlError("Invalid object name '" + bad.Groups[2].Value + "'.", 208)
                    : new SqlError("Invalid column name '" + bad.Groups[2].Value + "'.", 207);
            // Every SQLite constraint failure is reported as 2627, SQL Server's number for a
            // primary key or unique violation. SQL Server reports NOT NULL failures as 515 and
            // foreign key or check conflicts as 547.
            return new SqlError(m, e.ErrorCode == SQLiteErrorCode.Constraint ? 2627 : 50000);
        }

        /// <summary>Values as SQLite stores them: dates as sortable text, GUIDs as upper-case text, decimals as REAL.</summary>
        internal static object Bindable(object v)
        {
            if (v == null) return DBNull.Value;
            if (v is DateTime) return ((DateTime)v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
            if (v is Guid) return ((Guid)v).ToString("D").ToUpperInvariant();
            if (v is decimal) return (double)(decimal)v;
            if (v is bool) return (bool)v ? 1L : 0L;
            return v;
        }

        /// <summary>The SQL Server type of a column declared in the schema; null when SQLite knows no declared type.</summary>
        internal static Column Typed(string name, string decl)
        {
            // Decimal and numeric declarations map to float here, so clients receive doubles where
            // SQL Server would return exact decimals.
            var c = new Column { Name = name, Size = -1 };
            string d = (decl ?? "").ToLowerInvariant();
            if (d.Length == 0) return c;
            int lp = d.IndexOf('(');
            string size = lp < 0 ? null : d.Substring(lp + 1).TrimEnd(')', ' ');
            if (d.Contains("uniqueidentifier")) c.Type = "uniqueidentifier";
            else if (d.Contains("char") || d.Contains("text") || d.Contains("xml") || d.Contains("clob"))
            {
                c.Type = "nvarchar"; int n;
                c.Size = size != null && int.TryParse(size, out n) && n <= 4000 && !d.Contains("text") ? n : -1;
            }
            else if (d.Contains("binary") || d.Contains("image") || d.Contains("blob")) c.Type = "varbinary";
            else if (d.StartsWith("tinyint")) c.Type = "tinyint";
            else if (d.StartsWith("smallint")) c.Type = "smallint";
            else if (d.StartsWith("bigint")) c.Type = "bigint";
            else if (d.Contains("int")) c.Type = "int";
            else if (d.StartsWith("bit")) c.Type = "bit";
            else if (d.Contains("money")) c.Type = "money";
            else if (d.Contains("float") || d.Contains("real") || d.Contains("doub") || d.Contains("decimal") || d.Contains("numeric")) c.Type = "float";
            else if (d.Contains("date") || d.Contains("time")) c.Type = "datetime";
            return c;
        }

        static object Value(SqliteDataReader rd, int i, Column c)
        {
            if (rd.IsDBNull(i)) return DBNull.Value;
            object v;
            try { v = rd.GetValue(i); }
            catch (FormatException) { v = rd.GetString(i); }
            if (c.Type == "datetime" && v is string)
            {
                DateTime dt;
                if (DateTime.TryParse((string)v, CultureInfo.CurrentCulture, DateTimeStyles.None, out dt) ||
                    DateTime.TryParse((string)v, CultureInfo.InvariantCulture, DateTimeStyles.None, out dt)) return dt;
                throw new SqlError("Conversion failed when converting date and/or time from character string.", 241);
            }
            return v;
        }

        static readonly System.Text.RegularExpressions.Regex DateText =
            new System.Text.RegularExpressions.Regex(@"^\d{4}-\d\d-\d\d( \d\d:\d\d(:\d\d(\.\d+)?)?)?$");

        /// <summary>An expression column takes its type from its values (dates kept as text read as datetime).</summary>
        static void Infer(Result r, int i)
        {
            var vals = r.Rows.Select(x => x[i]).Where(x => !(x is DBNull)).ToList();
            var c = r.Columns[i];
            if (vals.Count == 0) c.Type = "int";
            else if (vals.All(v => v is long || v is int)) c.Type = vals.All(v => Convert.ToInt64(v) >= int.MinValue && Convert.ToInt64(v) <= int.MaxValue) ? "int" : "bigint";
            else if (vals.All(v => v is long || v is int || v is double || v is decimal)) c.Type = "float";
            else if (vals.All(v => v is byte[])) c.Type = "varbinary";
            else if (vals.All(v => v is string && DateText.IsMatch((string)v)))
            {
                c.Type = "datetime";
                foreach (var row in r.Rows) if (row[i] is string) row[i] = DateTime.Parse((string)row[i], CultureInfo.InvariantCulture);
            }
            else
            {
                c.Type = "nvarchar";
                c.Size = vals.Max(v => Convert.ToString(v, CultureInfo.InvariantCulture).Length) <= 4000 ? 4000 : -1;
                foreach (var row in r.Rows) if (!(row[i] is DBNull)) row[i] = Convert.ToString(row[i], CultureInfo.InvariantCulture);
            }
        }
    }
}
