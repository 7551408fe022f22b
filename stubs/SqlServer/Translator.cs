// Stand-in for SQL Server (part of a small TDS server over SQLite, see README.md).
// This file turns the T-SQL that arrives into SQLite's SQL: a small tokenizer (string literals are
// left alone), a statement splitter (T-SQL needs no ';' between statements), the rewrites of the
// T-SQL forms seen to arrive, CREATE TABLE with SQL Server's column behaviour, and type hints for
// result columns that SQLite cannot type (CAST(1 AS bit), COUNT(*), SUM(col), GETDATE()).
using System.Text;

namespace SqlServerStandIn;

enum TK { Word, QWord, Str, Num, Var, Op, Blob }

sealed class Tok
{
    public TK K; public string T;
    public Tok(TK k, string t) { K = k; T = t; }
    public string U => T.ToUpperInvariant();
    public bool Is(string op) => (K == TK.Op || K == TK.Word) && string.Equals(T, op, StringComparison.OrdinalIgnoreCase);
    public bool IsIdent => K == TK.QWord || (K == TK.Word && !Translator.Keywords.Contains(U));
    public override string ToString() => K switch
    {
        TK.QWord => "\"" + T.Replace("\"", "\"\"") + "\"",
        TK.Str => "'" + T.Replace("'", "''") + "'",
        TK.Blob => "X'" + T + "'",
        _ => T
    };
}

sealed class Translated
{
    public string Sql;                       // SQLite SQL (one statement)
    public string[] OrdinalHints;            // T-SQL type per top-level select item (null = unknown)
    public Dictionary<string, string> AliasHints = new(StringComparer.OrdinalIgnoreCase);
}

static class Translator
{
    public static readonly HashSet<string> Keywords = new(StringComparer.OrdinalIgnoreCase) {
        "SELECT","FROM","WHERE","AND","OR","NOT","NULL","IS","IN","AS","ON","JOIN","LEFT","RIGHT","INNER","OUTER",
        "CROSS","FULL","GROUP","BY","ORDER","HAVING","UNION","ALL","DISTINCT","TOP","CASE","WHEN","THEN","ELSE","END",
        "INSERT","INTO","VALUES","UPDATE","SET","DELETE","EXISTS","BETWEEN","LIKE","ESCAPE","ASC","DESC","WITH","LIMIT",
        "OFFSET","EXCEPT","INTERSECT","OVER","PARTITION","COLLATE","CREATE","TABLE","VIEW","INDEX","DROP","ALTER","PRIMARY",
        "KEY","UNIQUE","CONSTRAINT","DEFAULT","REFERENCES","FOREIGN","CHECK","IDENTITY" };

    // ---------------------------------------------------------------- tokenizer
    public static List<Tok> Tokenize(string s)
    {
        var r = new List<Tok>(); int i = 0, n = s.Length;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*')
            {
                int e = s.IndexOf("*/", i + 2, StringComparison.Ordinal); i = e < 0 ? n : e + 2; continue;
            }
            if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
            if (c == '\'' || c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : c; var sb = new StringBuilder(); i++;
                while (i < n)
                {
                    if (s[i] == close) { if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; }
                    sb.Append(s[i++]);
                }
                r.Add(new Tok(c == '\'' ? TK.Str : TK.QWord, sb.ToString())); continue;
            }
            if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X'))
            {
                int st = i + 2; i = st; while (i < n && Uri.IsHexDigit(s[i])) i++;
                var hex = s[st..i]; if (hex.Length % 2 == 1) hex = "0" + hex; r.Add(new Tok(TK.Blob, hex)); continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                int st = i; while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || ((s[i + 1] == '-' || s[i + 1] == '+') && i + 2 < n && char.IsDigit(s[i + 2]))))
                { i += 2; while (i < n && char.IsDigit(s[i])) i++; }
                r.Add(new Tok(TK.Num, s[st..i])); continue;
            }
            if (c == '@' || char.IsLetter(c) || c == '_' || c == '#')
            {
                int st = i; i++;
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '@' || s[i] == '#' || s[i] == '$')) i++;
                r.Add(new Tok(c == '@' ? TK.Var : TK.Word, s[st..i])); continue;
            }
            if (i + 1 < n)
            {
                var two = s.Substring(i, 2);
                if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>" or "||")
                { r.Add(new Tok(TK.Op, two == "!<" ? ">=" : two == "!>" ? "<=" : two)); i += 2; continue; }
            }
            r.Add(new Tok(TK.Op, c.ToString())); i++;
        }
        return r;
    }

    public static string Render(IEnumerable<Tok> toks)
    {
        var sb = new StringBuilder(); Tok prev = null;
        foreach (var t in toks)
        {
            if (prev != null && !(prev.Is("(") || prev.Is(".") || t.Is(")") || t.Is(",") || t.Is(".") || (t.Is("(") && prev.K == TK.Word && !Keywords.Contains(prev.T))))
                sb.Append(' ');
            sb.Append(t.ToString()); prev = t;
        }
        return sb.ToString();
    }

    // ---------------------------------------------------------------- batches and statements
    /// Splits a script on lines holding only GO.
    public static List<string> SplitGo(string script)
    {
        var res = new List<string>(); var sb = new StringBuilder();
        foreach (var line in script.Replace("\r\n", "\n").Split('\n'))
        {
            if (line.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase)) { res.Add(sb.ToString()); sb.Clear(); }
            else sb.Append(line).Append('\n');
        }
        res.Add(sb.ToString());
        return res.Where(b => b.Trim().Length > 0).ToList();
    }

    static readonly HashSet<string> Starters = new(StringComparer.OrdinalIgnoreCase) {
        "SELECT","INSERT","UPDATE","DELETE","SET","BEGIN","COMMIT","ROLLBACK","DECLARE","CREATE","DROP","ALTER",
        "EXEC","EXECUTE","USE","PRINT","IF","TRUNCATE","SAVE","GRANT","RAISERROR" };

    public static List<List<Tok>> SplitStatements(List<Tok> toks)
    {
        var res = new List<List<Tok>>(); int i = 0;
        while (i < toks.Count) { var st = NextStatement(toks, ref i); if (st.Count > 0) res.Add(st); else i++; }
        return res;
    }

    /// The statement starting at toks[i]; stops at ';', at a keyword that starts another statement,
    /// or at an ELSE / END that belongs to an IF or a BEGIN ... END block around it.
    public static List<Tok> NextStatement(List<Tok> toks, ref int i)
    {
        var cur = new List<Tok>(); int depth = 0, cases = 0;
        for (; i < toks.Count; i++)
        {
            var t = toks[i];
            if (t.Is("(")) depth++;
            else if (t.Is(")")) depth--;
            else if (depth == 0 && t.Is(";")) { i++; break; }
            else if (depth == 0 && t.Is("CASE")) cases++;
            else if (depth == 0 && t.Is("END") && cases > 0) cases--;
            else if (depth == 0 && cases == 0 && cur.Count > 0 && (t.Is("ELSE") || t.Is("END"))) break;
            else if (depth == 0 && t.K == TK.Word && cur.Count > 0 && Starters.Contains(t.T) && StartsNew(cur, t)) break;
            cur.Add(t);
        }
        return cur;
    }

    public static bool StartsStatement(string w) => Starters.Contains(w);

    static bool StartsNew(List<Tok> cur, Tok t)
    {
        string first = cur[0].U, prev = cur[^1].U, w = t.U;
        bool Has(string word) { int d = 0; foreach (var x in cur) { if (x.Is("(")) d++; else if (x.Is(")")) d--; else if (d == 0 && x.Is(word)) return true; } return false; }
        if (first == "CREATE" && (Has("VIEW") || Has("PROCEDURE") || Has("PROC") || Has("FUNCTION") || Has("TRIGGER"))) return false;
        switch (w)
        {
            case "SELECT":
                if (first == "WITH" && !Has("SELECT")) return false;
                if (prev is "UNION" or "ALL" or "EXCEPT" or "INTERSECT" or "AS" or "(") return false;
                if (first == "INSERT" && !Has("VALUES") && !Has("SELECT")) return false;
                if (first == "DECLARE" && prev == "CURSOR") return false;
                return true;
            case "SET":
                return !(first == "UPDATE" && !Has("SET"));
            case "INSERT": case "UPDATE": case "DELETE":
                if (first == "WITH" && !Has("SELECT") && !Has("INSERT") && !Has("UPDATE") && !Has("DELETE")) return false;
                return !(prev is "ON" or "FOR" or "AFTER" or "OF" or "," or "INSTEAD" or "GRANT");
            case "DROP": return first != "ALTER";
            default: return true;
        }
    }

    // ---------------------------------------------------------------- translation
    public sealed class Ctx
    {
        public Func<string, string> ColumnType = _ => null;  // declared type of a table column, by name
        public HashSet<string> TextParams = new(StringComparer.OrdinalIgnoreCase);
        public int TranCount; public string Database = "ERP";
    }

    /// Drops schema and database prefixes and table hints, then translates.
    public static Translated Translate(List<Tok> stmt, Ctx ctx)
    {
        var toks = Clean(stmt);
        var r = new Translated();
        r.Sql = Render(Tr(toks, 0, toks.Count, ctx));
        Hints(toks, r, ctx);
        return r;
    }

    public static List<Tok> Clean(List<Tok> stmt)
    {
        var t = new List<Tok>();
        for (int i = 0; i < stmt.Count; i++)
        {
            var x = stmt[i];
            // db.dbo.name, db..name, dbo.name -> name
            if (x.IsIdent || x.Is("dbo"))
            {
                if (i + 2 < stmt.Count && stmt[i + 1].Is(".") && stmt[i + 2].Is(".")) { i += 2; continue; }
                if (i + 3 < stmt.Count && stmt[i + 1].Is(".") && stmt[i + 2].T.Equals("dbo", StringComparison.OrdinalIgnoreCase) && stmt[i + 3].Is(".")) { i += 3; continue; }
                if (x.T.Equals("dbo", StringComparison.OrdinalIgnoreCase) && i + 1 < stmt.Count && stmt[i + 1].Is(".") && (i == 0 || !stmt[i - 1].Is("."))) { i += 1; continue; }
            }
            // INFORMATION_SCHEMA.TABLES, sys.databases -> the stand-in's views INFORMATION_SCHEMA_TABLES, sys_databases
            if ((x.T.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) || x.T.Equals("sys", StringComparison.OrdinalIgnoreCase))
                && i + 2 < stmt.Count && stmt[i + 1].Is(".") && stmt[i + 2].IsIdent)
            { t.Add(new Tok(TK.QWord, x.T + "_" + stmt[i + 2].T)); i += 2; continue; }
            // table hints: WITH (NOLOCK ...) or (NOLOCK)
            if ((x.Is("WITH") && i + 2 < stmt.Count && stmt[i + 1].Is("(") && IsHint(stmt[i + 2])) || (x.Is("(") && i + 1 < stmt.Count && IsHint(stmt[i + 1])))
            {
                // Locking hints are dropped without effect, whereas SQL Server honours them
                // (UPDLOCK takes update locks, NOLOCK reads uncommitted rows).
                int j = x.Is("WITH") ? i + 1 : i; int d = 0;
                for (; j < stmt.Count; j++) { if (stmt[j].Is("(")) d++; else if (stmt[j].Is(")") && --d == 0) break; }
                i = j; continue;
            }
            t.Add(x);
        }
        return t;
    }

    static bool IsHint(Tok t) => t.K == TK.Word && t.U is "NOLOCK" or "READUNCOMMITTED" or "UPDLOCK" or "ROWLOCK" or "HOLDLOCK"
        or "NOWAIT" or "READPAST" or "TABLOCK" or "TABLOCKX" or "XLOCK" or "PAGLOCK" or "READCOMMITTED" or "SERIALIZABLE" or "REPEATABLEREAD";

    static int Match(List<Tok> t, int open)  // index of the ')' matching t[open] == '('
    {
        int d = 0;
        for (int i = open; i < t.Count; i++) { if (t[i].Is("(")) d++; else if (t[i].Is(")") && --d == 0) return i; }
        return t.Count - 1;
    }

    static List<List<Tok>> Args(List<Tok> t, int from, int to)  // top-level comma split of t[from..to)
    {
        var res = new List<List<Tok>>(); var cur = new List<Tok>(); int d = 0;
        for (int i = from; i < to; i++)
        {
            if (t[i].Is("(")) d++; else if (t[i].Is(")")) d--;
            if (d == 0 && t[i].Is(",")) { res.Add(cur); cur = new List<Tok>(); continue; }
            cur.Add(t[i]);
        }
        res.Add(cur);
        return res;
    }

    static Tok W(string s) => new(TK.Word, s);
    static Tok O(string s) => new(TK.Op, s);
    static Tok S(string s) => new(TK.Str, s);

    // Translates t[from..to) into SQLite tokens.
    static List<Tok> Tr(List<Tok> t, int from, int to, Ctx ctx)
    {
        var o = new List<Tok>();
        var limits = new Dictionary<int, List<Tok>>(); int depth = 0;
        for (int i = from; i < to; i++)
        {
            var x = t[i]; string u = x.K == TK.Word ? x.U : null;
            bool call = i + 1 < to && t[i + 1].Is("(");
            if (x.Is("(")) { depth++; o.Add(x); continue; }
            if (x.Is(")"))
            {
                if (limits.Remove(depth, out var lim)) { o.Add(W("LIMIT")); o.AddRange(lim); }
                depth--; o.Add(x); continue;
            }
            if (u == "TOP" && o.Count > 0 && (o[^1].Is("SELECT") || o[^1].Is("DISTINCT") || o[^1].Is("ALL")))
            {
                List<Tok> n;
                if (i + 1 < to && t[i + 1].Is("(")) { int m = Match(t, i + 1); n = Tr(t, i + 2, m, ctx); i = m; }
                else { n = new List<Tok> { t[i + 1] }; i++; }
                bool percent = false;
                if (i + 1 < to && t[i + 1].Is("PERCENT")) { percent = true; i++; }
                if (i + 2 < to && t[i + 1].Is("WITH") && t[i + 2].Is("TIES")) i += 2;
                // TOP n PERCENT adds no LIMIT, so every row comes back. WITH TIES is dropped, so
                // tied rows past n are cut off. SQL Server applies both.
                if (!percent) limits[depth] = n;
                continue;
            }
            if (u == "OFFSET" && depth >= 0)
            {   // OFFSET n ROWS FETCH NEXT m ROWS ONLY -> LIMIT m OFFSET n
                int j = i + 1; var off = new List<Tok>(); while (j < to && !t[j].Is("ROWS") && !t[j].Is("ROW")) off.Add(t[j++]);
                j++; var fetch = new List<Tok>();
                if (j < to && t[j].Is("FETCH")) { j += 2; while (j < to && !t[j].Is("ROWS") && !t[j].Is("ROW")) fetch.Add(t[j++]); j++; if (j < to && t[j].Is("ONLY")) j++; }
                o.Add(W("LIMIT")); if (fetch.Count > 0) o.AddRange(Tr(fetch, 0, fetch.Count, ctx)); else o.Add(new Tok(TK.Num, "-1"));
                o.Add(W("OFFSET")); o.AddRange(Tr(off, 0, off.Count, ctx));
                i = j - 1; continue;
            }
            if (u == "INSERT" && i + 1 < to && !t[i + 1].Is("INTO")) { o.Add(x); o.Add(W("INTO")); continue; }
            if (u == "DELETE" && i + 1 < to && !t[i + 1].Is("FROM")) { o.Add(x); o.Add(W("FROM")); continue; }
            // Any collation name is replaced by CI, the collation this translator gives text
            // columns, so an explicit case-sensitive or binary COLLATE is not honoured as it would
            // be in SQL Server.
            if (u == "COLLATE" && i + 1 < to) { o.Add(x); o.Add(W("CI")); i++; continue; }
            if (call && u is "CAST" or "CONVERT" or "TRY_CAST" or "TRY_CONVERT")
            {
                int m = Match(t, i + 1); List<Tok> type, expr, style = null;
                // TRY_CAST and TRY_CONVERT are translated exactly like CAST and CONVERT, so a
                // value that cannot convert does not give NULL as in SQL Server. For an integer
                // target, SQLite's CAST turns 'abc' into 0.
                if (u.EndsWith("CAST"))
                {
                    int asAt = -1, d = 0;
                    for (int j = i + 2; j < m; j++) { if (t[j].Is("(")) d++; else if (t[j].Is(")")) d--; else if (d == 0 && t[j].Is("AS")) asAt = j; }
                    expr = Tr(t, i + 2, asAt, ctx); type = t.GetRange(asAt + 1, m - asAt - 1);
                }
                else
                {
                    var a = Args(t, i + 2, m); type = a[0]; expr = Tr(a[1], 0, a[1].Count, ctx);
                    if (a.Count > 2) style = Tr(a[2], 0, a[2].Count, ctx);
                }
                o.AddRange(ConvertTo(type, expr, style)); i = m; continue;
            }
            if (call && u is "DATEADD" or "DATEDIFF" or "DATEPART" or "DATENAME")
            {
                int m = Match(t, i + 1); var a = Args(t, i + 2, m);
                o.Add(W(u)); o.Add(O("(")); o.Add(S(a[0][0].T.ToLowerInvariant()));
                for (int k = 1; k < a.Count; k++) { o.Add(O(",")); o.AddRange(Tr(a[k], 0, a[k].Count, ctx)); }
                o.Add(O(")")); i = m; continue;
            }
            // The argument is dropped and both functions become last_insert_rowid(), the last
            // rowid inserted on this connection. SQL Server's IDENT_CURRENT instead gives the
            // named table's last identity from any session.
            if (call && u is "SCOPE_IDENTITY" or "IDENT_CURRENT") { int m = Match(t, i + 1); o.Add(W("last_insert_rowid")); o.Add(O("(")); o.Add(O(")")); i = m; continue; }
            if (call && u == "ISNULL") { o.Add(W("IFNULL")); continue; }
            // LENGTH counts trailing spaces while SQL Server's LEN ignores them, so 'ab  ' gives 4
            // here and 2 there.
            if (call && u == "LEN") { o.Add(W("LENGTH")); continue; }
            if (call && u == "SUBSTRING") { o.Add(W("SUBSTR")); continue; }
            // GETUTCDATE and SYSDATETIME both become GETDATE, so they return the same value as
            // GETDATE. In SQL Server one is UTC and the other has datetime2 precision.
            if (call && u is "GETUTCDATE" or "SYSDATETIME" or "CURRENT_TIMESTAMP") { o.Add(W("GETDATE")); continue; }
            if (u == "CURRENT_TIMESTAMP") { o.Add(W("GETDATE")); o.Add(O("(")); o.Add(O(")")); continue; }
            if (x.K == TK.Var && x.T.StartsWith("@@"))
            {
                switch (x.U)
                {
                    case "@@IDENTITY": o.Add(W("last_insert_rowid")); o.Add(O("(")); o.Add(O(")")); break;
                    // SQLite's changes() counts only rows changed by INSERT, UPDATE or DELETE, so
                    // after a SELECT it does not give the row count that SQL Server's @@ROWCOUNT
                    // would.
                    case "@@ROWCOUNT": o.Add(W("changes")); o.Add(O("(")); o.Add(O(")")); break;
                    case "@@VERSION": o.Add(S(Program.VersionText)); break;
                    // @@SPID is a fixed 51 rather than the session's own id. @@TRANCOUNT is frozen
                    // at translation time, and every @@ variable not listed here becomes 0, though
                    // SQL Server defines many of them.
                    case "@@SPID": o.Add(new Tok(TK.Num, "51")); break;
                    case "@@TRANCOUNT": o.Add(new Tok(TK.Num, ctx.TranCount.ToString())); break;
                    case "@@SERVERNAME": case "@@SERVICENAME": o.Add(S("STANDIN")); break;
                    case "@@LANGUAGE": o.Add(S("us_english")); break;
                    default: o.Add(new Tok(TK.Num, "0")); break;
                }
                continue;
            }
            if (x.Is("+") && IsText(o.Count > 0 ? o[^1] : null, ctx, true) | IsText(NextOperand(t, i + 1, to), ctx, false))
            { o.Add(O("||")); continue; }
            o.Add(x);
        }
        if (limits.Remove(depth, out var l0)) { o.Add(W("LIMIT")); o.AddRange(l0); }
        return o;
    }

    static Tok NextOperand(List<Tok> t, int i, int to)
    {
        if (i >= to) return null;
        while (i + 2 < to && t[i].IsIdent && t[i + 1].Is(".")) i += 2;  // alias.column -> column
        return t[i];
    }

    static bool IsText(Tok x, Ctx ctx, bool left)
    {
        if (x == null) return false;
        if (x.K == TK.Str) return true;
        if (x.K == TK.Var) return ctx.TextParams.Contains(x.T);
        if (x.IsIdent) { var ty = ctx.ColumnType(x.T); return ty != null && TypeMap.IsTextDecl(ty); }
        return false;
    }

    static List<Tok> ConvertTo(List<Tok> type, List<Tok> expr, List<Tok> style)
    {
        string name = type.Count > 0 ? type[0].T.ToLowerInvariant() : "";
        var args = type.Where(z => z.K == TK.Num || z.Is("max")).Select(z => z.T).ToList();
        var o = new List<Tok>();
        void Fn(string f, params List<Tok>[] a)
        {
            o.Add(W(f)); o.Add(O("("));
            for (int k = 0; k < a.Length; k++) { if (k > 0) o.Add(O(",")); o.AddRange(a[k]); }
            o.Add(O(")"));
        }
        List<Tok> L(params Tok[] z) => z.ToList();
        var nul = L(W("NULL"));
        switch (name)
        {
            case "char": case "varchar": case "nchar": case "nvarchar": case "text": case "ntext": case "sysname": case "xml":
                Fn("TOSTR", expr, args.Count > 0 && args[0] != "max" ? L(new Tok(TK.Num, args[0])) : (name is "char" or "varchar" or "nchar" or "nvarchar" ? L(new Tok(TK.Num, "30")) : nul), style ?? nul);
                break;
            case "int": case "bigint": case "smallint": case "tinyint":
                // Integer targets get no range check. CAST(300 AS tinyint) yields 300 here, where
                // SQL Server raises an arithmetic overflow error.
                o.Add(W("CAST")); o.Add(O("(")); o.AddRange(expr); o.Add(W("AS")); o.Add(W("INTEGER")); o.Add(O(")")); break;
            case "bit":
                Fn("TOBIT", expr); break;
            case "decimal": case "numeric": case "money": case "smallmoney":
                string scale = name.Contains("money") ? "4" : args.Count > 1 ? args[1] : "0";
                // Exact decimal and money conversions are computed as REAL rounded to the scale.
                // Values with many digits can lose precision that SQL Server's exact decimal
                // keeps, and no overflow is raised for the declared precision.
                Fn("ROUND", L(W("CAST"), O("(")).Concat(expr).Concat(L(W("AS"), W("REAL"), O(")"))).ToList(), L(new Tok(TK.Num, scale)));
                break;
            case "float": case "real":
                o.Add(W("CAST")); o.Add(O("(")); o.AddRange(expr); o.Add(W("AS")); o.Add(W("REAL")); o.Add(O(")")); break;
            case "datetime": case "smalldatetime": case "datetime2": case "date": case "datetimeoffset":
                Fn("TODATE", expr, style ?? nul, L(S(name))); break;
            case "uniqueidentifier":
                Fn("UPPER", expr); break;
            case "varbinary": case "binary": case "image":
                o.Add(W("CAST")); o.Add(O("(")); o.AddRange(expr); o.Add(W("AS")); o.Add(W("BLOB")); o.Add(O(")")); break;
            default:
                o.Add(W("CAST")); o.Add(O("(")); o.AddRange(expr); o.Add(W("AS")); o.AddRange(type); o.Add(O(")")); break;
        }
        return o;
    }

    // ---------------------------------------------------------------- result type hints
    static void Hints(List<Tok> t, Translated r, Ctx ctx)
    {
        // alias hints: "<expr> AS alias" anywhere
        for (int i = 1; i + 1 < t.Count; i++)
        {
            if (!t[i].Is("AS") || !(t[i + 1].IsIdent || t[i + 1].K == TK.Str)) continue;
            int d = 0, s = i - 1;
            for (; s >= 0; s--)
            {
                if (t[s].Is(")")) d++;
                else if (t[s].Is("(")) { if (d == 0) break; d--; }
                else if (d == 0 && (t[s].Is(",") || t[s].Is("SELECT") || t[s].Is("DISTINCT"))) break;
            }
            var h = HintOf(t.GetRange(s + 1, i - s - 1), ctx, r.AliasHints);
            if (h != null) r.AliasHints[t[i + 1].T] = h;
        }
        // ordinal hints: the first top-level SELECT list
        int sel = -1, dd = 0;
        for (int i = 0; i < t.Count; i++) { if (t[i].Is("(")) dd++; else if (t[i].Is(")")) dd--; else if (dd == 0 && t[i].Is("SELECT")) { sel = i; break; } }
        if (sel < 0) return;
        int st = sel + 1;
        while (st < t.Count && (t[st].Is("DISTINCT") || t[st].Is("ALL"))) st++;
        if (st < t.Count && t[st].Is("TOP")) { st += t[st + 1].Is("(") ? Match(t, st + 1) - st + 1 : 2; if (st < t.Count && t[st].Is("PERCENT")) st++; }
        int en = st; dd = 0;
        for (; en < t.Count; en++) { if (t[en].Is("(")) dd++; else if (t[en].Is(")")) dd--; else if (dd == 0 && (t[en].Is("FROM") || t[en].Is("INTO") || t[en].Is("WHERE") || t[en].Is("UNION") || t[en].Is("ORDER") || t[en].Is("GROUP"))) break; }
        var items = Args(t, st, en);
        var res = new List<string>();
        foreach (var it in items)
        {
            if (it.Count == 0 || it[^1].Is("*")) break;   // '*' expands to an unknown count
            var e = it;
            int asAt = e.FindLastIndex(z => z.Is("AS"));
            if (asAt > 0) e = e.GetRange(0, asAt);
            else if (e.Count >= 2 && e[^1].IsIdent && !e[^2].Is(".") && !e[^2].Is("+") && !e[^2].Is("-")) e = e.GetRange(0, e.Count - 1);
            res.Add(HintOf(e, ctx, r.AliasHints));
        }
        r.OrdinalHints = res.ToArray();
    }

    static string HintOf(List<Tok> e, Ctx ctx, Dictionary<string, string> aliases)
    {
        while (e.Count >= 2 && e[0].Is("(") && Match(e, 0) == e.Count - 1) e = e.GetRange(1, e.Count - 2);
        if (e.Count == 0) return null;
        var f = e[0];
        if (e.Count == 1)
        {
            if (f.K == TK.Str) return "nvarchar(4000)";
            if (f.IsIdent) return aliases.TryGetValue(f.T, out var a) ? a : ctx.ColumnType(f.T);
            return null;
        }
        if (e.Count == 3 && f.IsIdent && e[1].Is(".") && e[2].IsIdent) return aliases.TryGetValue(e[2].T, out var a2) ? a2 : ctx.ColumnType(e[2].T);
        if (f.K != TK.Word || !e[1].Is("(")) return f.Is("CASE") ? CaseHint(e, ctx, aliases) : null;
        int m = Match(e, 1); if (m != e.Count - 1) return null;
        switch (f.U)
        {
            case "CAST": case "TRY_CAST":
                { int asAt = e.FindLastIndex(z => z.Is("AS")); return asAt > 0 ? Render(e.GetRange(asAt + 1, m - asAt - 1)) : null; }
            case "CONVERT": case "TRY_CONVERT": return Render(Args(e, 2, m)[0]);
            case "COUNT": return "int";
            case "COUNT_BIG": return "bigint";
            case "SUM": case "MIN": case "MAX": case "AVG": case "ISNULL": case "COALESCE": case "ABS": case "ROUND": case "IFNULL":
                { var a = Args(e, 2, m)[0]; if (a.Count > 0 && a[0].Is("DISTINCT")) a = a.GetRange(1, a.Count - 1); return HintOf(a, ctx, aliases) is string h ? h : null; }
            case "GETDATE": case "DATEADD": case "GETUTCDATE": case "SYSDATETIME": return "datetime";
            case "DATEDIFF": case "YEAR": case "MONTH": case "DAY": case "DATEPART": case "CHARINDEX": case "LEN": return "int";
            case "SCOPE_IDENTITY": case "IDENT_CURRENT": return "decimal(38,0)";
            case "SERVERPROPERTY": return "nvarchar(128)";
        }
        return null;
    }

    static string CaseHint(List<Tok> e, Ctx ctx, Dictionary<string, string> aliases)
    {
        int d = 0;
        for (int i = 0; i < e.Count; i++)
        {
            if (e[i].Is("(")) d++; else if (e[i].Is(")")) d--;
            else if (d == 0 && e[i].Is("THEN"))
            {
                int j = i + 1, d2 = 0;
                for (; j < e.Count; j++) { if (e[j].Is("(")) d2++; else if (e[j].Is(")")) d2--; else if (d2 == 0 && (e[j].Is("WHEN") || e[j].Is("ELSE") || e[j].Is("END"))) break; }
                return HintOf(e.GetRange(i + 1, j - i - 1), ctx, aliases);
            }
        }
        return null;
    }

    // ---------------------------------------------------------------- DDL
    /// CREATE TABLE: keeps declared types (for PRAGMA table_info), adds case-insensitive collation
    /// to text columns and the date collation to datetime columns, maps IDENTITY.
    public static List<string> CreateTable(List<Tok> t)
    {
        int open = t.FindIndex(z => z.Is("("));
        var nameToks = t.GetRange(2, open - 2); var name = nameToks[^1];
        int close = Match(t, open);
        var items = Args(t, open + 1, close);
        var cols = new List<string>(); var cons = new List<string>(); var extra = new List<string>();
        string identity = null; bool identityPk = false; var pkCols = new List<string>();
        foreach (var it in items)
        {
            if (it.Count == 0) continue;
            var it2 = StripDdl(it);
            if (it2[0].Is("CONSTRAINT") || it2[0].Is("PRIMARY") || it2[0].Is("UNIQUE") || it2[0].Is("FOREIGN") || it2[0].Is("CHECK"))
            {
                int k = it2[0].Is("CONSTRAINT") ? 2 : 0;
                if (it2.Count > k + 1 && it2[k].Is("PRIMARY"))
                {
                    int po = it2.FindIndex(z => z.Is("("));
                    pkCols = Args(it2, po + 1, Match(it2, po)).Select(a => a[0].T).ToList();
                }
                if (it2.Count > k && it2[k].Is("FOREIGN")) continue;   // not enforced (SQLite has them off by default)
                cons.Add(Render(it2));
                continue;
            }
            // column: name type[(args)] constraints...
            var col = it2[0]; int i = 1;
            var typeToks = new List<Tok>();
            if (i < it2.Count && (it2[i].K == TK.Word || it2[i].K == TK.QWord)) { typeToks.Add(new Tok(TK.Word, it2[i].T)); i++; }
            if (i < it2.Count && it2[i].Is("("))
            {
                int m = Match(it2, i);
                for (int j = i; j <= m; j++) typeToks.Add(it2[j].Is("max") ? new Tok(TK.Num, "-1") : it2[j]);
                i = m + 1;
            }
            var rest = new List<Tok>(); bool isIdent = false, inlinePk = false;
            for (; i < it2.Count; i++)
            {
                var z = it2[i];
                // The seed and increment inside IDENTITY(...) are skipped, so numbering follows
                // SQLite's rowid rather than, say, IDENTITY(100, 10).
                if (z.Is("IDENTITY")) { isIdent = true; if (i + 1 < it2.Count && it2[i + 1].Is("(")) i = Match(it2, i + 1); continue; }
                // A column's COLLATE clause is dropped, and text columns get CI below regardless
                // of the collation declared.
                if (z.Is("COLLATE")) { i++; continue; }
                if (z.Is("ROWGUIDCOL") || z.Is("SPARSE")) continue;
                if (z.Is("PRIMARY")) inlinePk = true;
                rest.Add(z);
            }
            string decl = Render(typeToks);
            if (isIdent) { identity = col.T; identityPk = inlinePk; }
            string coll = TypeMap.IsTextDecl(decl) ? " COLLATE CI" : TypeMap.IsDateDecl(decl) ? " COLLATE SQLDATE" : "";
            if (isIdent && inlinePk)
                cols.Add(new Tok(TK.QWord, col.T) + " INTEGER PRIMARY KEY AUTOINCREMENT");
            else
            {
                if (isIdent) rest.RemoveAll(z => z.Is("NOT") || (z.Is("NULL") && true));
                cols.Add(new Tok(TK.QWord, col.T) + " " + decl + coll + (rest.Count > 0 ? " " + Render(rest) : ""));
            }
        }
        if (identity != null && !identityPk && pkCols.Count == 1 && pkCols[0].Equals(identity, StringComparison.OrdinalIgnoreCase))
        {
            int ci = cols.FindIndex(c => c.StartsWith(new Tok(TK.QWord, identity) + " "));
            cols[ci] = new Tok(TK.QWord, identity) + " INTEGER PRIMARY KEY AUTOINCREMENT";
            cons.RemoveAll(c => c.Contains("PRIMARY KEY", StringComparison.OrdinalIgnoreCase));
            identityPk = true;
        }
        var sql = new List<string> { "CREATE TABLE " + name + " (" + string.Join(", ", cols.Concat(cons)) + ")" };
        if (identity != null && !identityPk)   // identity that is not the key: copy the rowid into it
            sql.Add($"CREATE TRIGGER \"{name.T}_identity\" AFTER INSERT ON {name} WHEN NEW.\"{identity}\" IS NULL BEGIN " +
                    $"UPDATE {name} SET \"{identity}\" = NEW.rowid WHERE rowid = NEW.rowid; END");
        return sql;
    }

    /// Removes SQL Server storage options: CLUSTERED, WITH (...), ON [PRIMARY], TEXTIMAGE_ON, INCLUDE (...).
    public static List<Tok> StripDdl(List<Tok> t)
    {
        var o = new List<Tok>();
        for (int i = 0; i < t.Count; i++)
        {
            var z = t[i];
            if (z.Is("CLUSTERED") || z.Is("NONCLUSTERED")) continue;
            if ((z.Is("WITH") || z.Is("INCLUDE")) && i + 1 < t.Count && t[i + 1].Is("(")) { i = Match(t, i + 1); continue; }
            if ((z.Is("ON") || z.Is("TEXTIMAGE_ON")) && i + 1 < t.Count && (t[i + 1].Is("PRIMARY") || t[i + 1].K == TK.QWord && t[i + 1].T.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase))) { i++; continue; }
            o.Add(z);
        }
        return o;
    }
}
