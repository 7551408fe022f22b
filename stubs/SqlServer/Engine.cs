// Stand-in for SQL Server (part of a small TDS server over SQLite, see README.md).
// This file runs translated T-SQL on one SQLite connection per client session: statements,
// SET options, transactions, errors as SQL Server's numbers, and result columns typed as SQL Server
// would type them (from the declared column type, a type hint of the translator, or the values).
// It also registers the collations (text: case-insensitive; datetime: compares as a date) and the
// T-SQL functions that SQLite lacks.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServerStandIn;

/// <summary>
/// Execute tokenizes a batch and Run walks it, testing IF conditions as SELECT CASE queries and
/// recursing into BEGIN...END blocks. One handles SET, transactions and DDL itself and passes other
/// statements through the Translator to Exec, which prepares each SQLite statement, binds
/// parameters by name and emits RowsItem and DoneItem records. A column's type comes from its
/// declared type, else a translator hint, else the view types cached per database path, else its
/// values. Failures become an ErrItem and an error DoneItem through Map.
/// </summary>
enum SqlT { Bit, TinyInt, SmallInt, Int, BigInt, Decimal, Float, Real, DateTime, NVarChar, VarBinary, Guid }

sealed class Col { public string Name; public SqlT T; public byte Scale; public int Len = 4000; public bool Identity; }

abstract record Item;
sealed record RowsItem(List<Col> Cols, List<object[]> Rows) : Item;
sealed record DoneItem(long? Count, ushort CurCmd, bool Error = false) : Item;
sealed record ErrItem(int Number, string Msg, byte Class = 16) : Item;
sealed record TranItem(byte EnvType, byte[] NewDesc, byte[] OldDesc) : Item;

sealed class Param { public string Name; public object Value; public bool IsText; }

sealed class SqlError : Exception { public int Number; public SqlError(int n, string m) : base(m) { Number = n; } }

static class TypeMap
{
    static string Base(string decl) { var d = decl.Trim().ToLowerInvariant(); int p = d.IndexOf('('); return (p < 0 ? d : d[..p]).Trim().Trim('"'); }
    public static bool IsTextDecl(string decl) => Base(decl) is "char" or "varchar" or "nchar" or "nvarchar" or "text" or "ntext" or "sysname" or "xml";
    public static bool IsDateDecl(string decl) => Base(decl) is "datetime" or "smalldatetime" or "datetime2" or "date" or "datetimeoffset";

    public static Col FromDecl(string decl, string name)
    {
        var c = new Col { Name = name };
        var b = Base(decl);
        var args = Regex.Matches(decl, @"-?\d+").Select(m => int.Parse(m.Value)).ToArray();
        switch (b)
        {
            case "bit": c.T = SqlT.Bit; break;
            case "tinyint": c.T = SqlT.TinyInt; break;
            case "smallint": c.T = SqlT.SmallInt; break;
            case "int": case "integer": c.T = SqlT.Int; break;
            case "bigint": c.T = SqlT.BigInt; break;
            case "decimal": case "numeric": c.T = SqlT.Decimal; c.Scale = (byte)(args.Length > 1 ? args[1] : 0); break;
            case "money": case "smallmoney": c.T = SqlT.Decimal; c.Scale = 4; break;
            case "float": case "double": c.T = SqlT.Float; break;
            case "real": c.T = SqlT.Real; break;
            case "datetime": case "smalldatetime": case "datetime2": case "date": case "datetimeoffset": c.T = SqlT.DateTime; break;
            case "uniqueidentifier": c.T = SqlT.Guid; break;
            case "binary": case "varbinary": case "image": case "timestamp": case "rowversion": case "blob":
                c.T = SqlT.VarBinary; c.Len = b == "image" || args.Length == 0 || args[0] < 0 || args[0] > 8000 ? -1 : args[0]; break;
            case "char": case "varchar": case "nchar": case "nvarchar":
                c.T = SqlT.NVarChar; c.Len = args.Length == 0 ? 4000 : args[0] < 0 || args[0] > 4000 ? -1 : Math.Max(1, args[0]); break;
            case "text": case "ntext": case "xml": c.T = SqlT.NVarChar; c.Len = -1; break;
            default: return null;
        }
        return c;
    }
}

static class Dates
{
    static readonly Regex Iso = new(@"^\s*(\d{4})[-/.](\d{1,2})[-/.](\d{1,2})(?:(?:\s+|T)(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?\s*([AaPp][Mm])?)?\s*(?:Z|[+-]\d{2}:\d{2})?\s*$", RegexOptions.Compiled);
    static readonly Regex Us = new(@"^\s*(\d{1,2})[/.-](\d{1,2})[/.-](\d{4})(?:\s+(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?\s*([AaPp][Mm])?)?\s*$", RegexOptions.Compiled);
    static readonly Regex Compact = new(@"^\s*(\d{4})(\d{2})(\d{2})(?:\s+(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?)?\s*$", RegexOptions.Compiled);

    /// <summary>
    /// SQL Server's datetime stores steps of 1/300 second, while this keeps whole milliseconds, so
    /// .005 stays .005 here where SQL Server stores .007.
    /// </summary>
    public static string Format(DateTime d) =>   // to the nearest millisecond
        new DateTime((d.Ticks + 5000) / 10000 * 10000).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);

    /// Parses the date texts SQL Server accepts; dayFirst for styles 103/104/105 (dd/mm/yyyy).
    public static bool TryParse(string s, out DateTime d, bool dayFirst = false)
    {
        d = default;
        if (s == null) return false;
        var m = Iso.Match(s); int y, mo, da;
        if (m.Success) { y = int.Parse(m.Groups[1].Value); mo = int.Parse(m.Groups[2].Value); da = int.Parse(m.Groups[3].Value); }
        else if ((m = Us.Match(s)).Success)
        {
            y = int.Parse(m.Groups[3].Value); mo = int.Parse(m.Groups[1].Value); da = int.Parse(m.Groups[2].Value);
            // A first number over 12 becomes the day, so 13/01/2024 reads as 13 January, where SQL
            // Server under a month-first format fails to convert.
            if (dayFirst || mo > 12) (mo, da) = (da, mo);
        }
        else if ((m = Compact.Match(s)).Success) { y = int.Parse(m.Groups[1].Value); mo = int.Parse(m.Groups[2].Value); da = int.Parse(m.Groups[3].Value); }
        else return DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out d);
        int h = m.Groups[4].Success ? int.Parse(m.Groups[4].Value) : 0, mi = m.Groups[5].Success ? int.Parse(m.Groups[5].Value) : 0;
        int se = m.Groups[6].Success ? int.Parse(m.Groups[6].Value) : 0;
        double frac = m.Groups[7].Success ? double.Parse("0." + m.Groups[7].Value, CultureInfo.InvariantCulture) : 0;
        if (m.Groups.Count > 8 && m.Groups[8].Success) { bool pm = char.ToUpperInvariant(m.Groups[8].Value[0]) == 'P'; if (h == 12) h = 0; if (pm) h += 12; }
        if (mo < 1 || mo > 12 || da < 1 || da > DateTime.DaysInMonth(y, mo) || h > 23 || mi > 59 || se > 59) return false;
        d = new DateTime(y, mo, da, h, mi, se).AddTicks((long)Math.Round(frac * TimeSpan.TicksPerSecond));
        return true;
    }

    public static DateTime? From(object v, bool dayFirst = false) => v switch
    {
        null or DBNull => null,
        string s => TryParse(s, out var d, dayFirst) ? d : throw new SqlError(241, "Conversion failed when converting date and/or time from character string."),
        long l => new DateTime(1900, 1, 1).AddDays(l),
        double f => new DateTime(1900, 1, 1).AddDays(f),
        _ => null
    };

    public static string Style(DateTime d, int style)
    {
        // Unlisted styles fall to the last format and give Jan 5 2024 3:04PM, where SQL Server
        // pads day and hour with spaces and rejects unknown style numbers.
        string f = style switch
        {
            1 => "MM/dd/yy", 101 => "MM/dd/yyyy", 2 => "yy.MM.dd", 102 => "yyyy.MM.dd", 3 => "dd/MM/yy", 103 => "dd/MM/yyyy",
            4 => "dd.MM.yy", 104 => "dd.MM.yyyy", 5 => "dd-MM-yy", 105 => "dd-MM-yyyy", 8 or 108 or 24 => "HH:mm:ss",
            10 => "MM-dd-yy", 110 => "MM-dd-yyyy", 11 => "yy/MM/dd", 111 => "yyyy/MM/dd", 12 => "yyMMdd", 112 => "yyyyMMdd",
            20 or 120 => "yyyy-MM-dd HH:mm:ss", 21 or 121 or 25 => "yyyy-MM-dd HH:mm:ss.fff", 23 => "yyyy-MM-dd",
            126 or 127 => "yyyy-MM-ddTHH:mm:ss.fff", 114 => "HH:mm:ss:fff",
            _ => "MMM d yyyy h:mmtt"
        };
        return d.ToString(f, CultureInfo.InvariantCulture);
    }

    public static int Compare(string a, string b)
    {
        if (TryParse(a, out var x) && TryParse(b, out var y)) return x.CompareTo(y);
        return string.CompareOrdinal(a, b);
    }
}

/// One client session: a SQLite connection to one database file, options and the transaction.
sealed class Session : IDisposable
{
    public readonly SqliteConnection Conn; public readonly string Database, Path;
    public bool NoCount, FmtOnly; public int TranCount; public byte[] TranDesc;
    static long tranIds;
    public Action<string> Log = _ => { };
    public bool LogSql;

    public Session(string path, string database)
    {
        Path = path; Database = database;
        Conn = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = path, Pooling = false }.ToString());
        Conn.Open();
        Register();
        Raw("PRAGMA busy_timeout=15000"); Raw("PRAGMA journal_mode=WAL"); Raw("PRAGMA case_sensitive_like=OFF");
        // what clients look up in SQL Server's catalog when they connect
        Raw("CREATE TEMP VIEW INFORMATION_SCHEMA_TABLES AS SELECT DB_NAME() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, " +
            "CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM main.sqlite_master " +
            "WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite%' AND name NOT LIKE '\\_\\_standin%' ESCAPE '\\'");
        Raw("CREATE TEMP VIEW sys_databases AS SELECT DB_NAME() AS name, 5 AS database_id");
    }

    public void Dispose() { try { if (TranCount > 0) Raw("ROLLBACK"); } catch { } Conn.Dispose(); }

    void Raw(string sql)
    {
        using var c = Conn.CreateCommand(); c.CommandText = sql; c.ExecuteNonQuery();
    }

    public void Reset(bool keepTran)
    {
        NoCount = false; FmtOnly = false;
        if (!keepTran && TranCount > 0) { try { Raw("ROLLBACK"); } catch { } TranCount = 0; TranDesc = null; }
    }

    // ------------------------------------------------------------ transactions
    public List<Item> Begin()
    {
        var r = new List<Item>();
        if (TranCount++ > 0) return r;
        Raw("BEGIN IMMEDIATE");
        TranDesc = BitConverter.GetBytes(Interlocked.Increment(ref tranIds));
        r.Add(new TranItem(8, TranDesc, Array.Empty<byte>()));
        return r;
    }

    public List<Item> End(bool commit, bool all = false)
    {
        var r = new List<Item>();
        if (TranCount == 0) { if (commit) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION."); throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION."); }
        if (commit && !all && --TranCount > 0) return r;
        Raw(commit ? "COMMIT" : "ROLLBACK");
        TranCount = 0;
        r.Add(new TranItem((byte)(commit ? 9 : 10), Array.Empty<byte>(), TranDesc ?? new byte[8]));
        TranDesc = null;
        return r;
    }

    // ------------------------------------------------------------ schema knowledge
    // declared types of table columns, and types of computed view columns (kept in __standin_types)
    sealed class Known { public Dictionary<string, string> Cols = new(StringComparer.OrdinalIgnoreCase), Views = new(StringComparer.OrdinalIgnoreCase); }
    static readonly Dictionary<string, Known> known = new();

    Known Schema()
    {
        lock (known)
        {
            if (known.TryGetValue(Path, out var k)) return k;
            k = new Known(); var tables = new List<string>();
            using (var c = Conn.CreateCommand())
            {
                c.CommandText = "SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE '\\_\\_standin%' ESCAPE '\\'";
                using var rd = c.ExecuteReader(); while (rd.Read()) tables.Add(rd.GetString(0));
            }
            foreach (var t in tables)
            {
                using var c = Conn.CreateCommand(); c.CommandText = $"PRAGMA table_info(\"{t}\")";
                using var rd = c.ExecuteReader(); while (rd.Read()) k.Cols.TryAdd(rd.GetString(1), rd.GetString(2));
            }
            try
            {
                using var c = Conn.CreateCommand(); c.CommandText = "SELECT name, type FROM __standin_types";
                using var rd = c.ExecuteReader(); while (rd.Read()) k.Views[rd.GetString(0)] = rd.GetString(1);
            }
            catch (SqliteException) { }
            return known[Path] = k;
        }
    }

    public string ColumnType(string column) => Schema().Cols.TryGetValue(column, out var ty) ? ty : null;
    string ViewType(string column) => Schema().Views.TryGetValue(column, out var ty) ? ty : null;

    void SaveViewTypes(Dictionary<string, string> types)
    {
        Raw("CREATE TABLE IF NOT EXISTS __standin_types (name TEXT PRIMARY KEY, type TEXT)");
        foreach (var (n, t) in types)
        {
            using var c = Conn.CreateCommand(); c.CommandText = "INSERT OR REPLACE INTO __standin_types VALUES ($n, $t)";
            c.Parameters.AddWithValue("$n", n); c.Parameters.AddWithValue("$t", t); c.ExecuteNonQuery();
        }
    }

    void SchemaChanged() { lock (known) known.Remove(Path); }

    // ------------------------------------------------------------ execution
    public List<Item> Execute(string text, List<Param> ps, bool continueOnError = false)
    {
        var items = new List<Item>();
        if (LogSql) Log("SQL  " + text.Replace("\r", " ").Replace("\n", " ") + (ps is { Count: > 0 } ? "  [" + string.Join(", ", ps.Select(p => p.Name + "=" + (p.Value is null ? "NULL" : p.Value is DateTime d ? Dates.Format(d) : Shorten(Convert.ToString(p.Value, CultureInfo.InvariantCulture))))) + "]" : ""));
        var toks = Translator.Tokenize(text);
        try { Run(toks, 0, toks.Count, ps ?? new List<Param>(), items, continueOnError); }
        catch (StopBatch) { }
        if (items.Count == 0) items.Add(new DoneItem(null, 0));
        return items;
    }

    static string Shorten(string v) => new string((v.Length > 200 ? v[..200] + "..." : v).Select(ch => ch < ' ' ? '?' : ch).ToArray());

    sealed class StopBatch : Exception { }

    /// Runs the statements of toks[from..to), with IF ... [ELSE ...] and BEGIN ... END blocks.
    void Run(List<Tok> toks, int from, int to, List<Param> ps, List<Item> items, bool continueOnError)
    {
        var part = toks.GetRange(from, to - from); int i = 0;
        while (i < part.Count)
        {
            if (part[i].Is(";") || part[i].Is("END")) { i++; continue; }
            if (part[i].Is("IF"))
            {
                int j = i + 1, d = 0;
                for (; j < part.Count; j++)
                {
                    if (part[j].Is("(")) d++; else if (part[j].Is(")")) d--;
                    else if (d == 0 && part[j].K == TK.Word && Translator.StartsStatement(part[j].T)) break;
                }
                bool cond = Guard(() => Cond(part.GetRange(i + 1, j - i - 1), ps), items, part.GetRange(i, j - i), continueOnError);
                var (ts, te) = Branch(part, ref j);
                (int s, int e) el = (0, 0);
                if (j < part.Count && part[j].Is("ELSE")) { j++; el = Branch(part, ref j); }
                if (cond) Run(part, ts, te, ps, items, continueOnError); else if (el.e > el.s) Run(part, el.s, el.e, ps, items, continueOnError);
                i = j; continue;
            }
            if (part[i].Is("BEGIN") && !(i + 1 < part.Count && part[i + 1].U is "TRAN" or "TRANSACTION" or "DISTRIBUTED"))
            {
                int j = i; var (bs, be) = Branch(part, ref j); Run(part, bs, be, ps, items, continueOnError); i = j; continue;
            }
            var st = Translator.NextStatement(part, ref i);
            if (st.Count == 0) { i++; continue; }
            Guard(() => { One(st, ps, items); return true; }, items, st, continueOnError);
        }
    }

    /// A branch of IF: a BEGIN ... END block or one statement; returns its token range and moves j past it.
    static (int, int) Branch(List<Tok> t, ref int j)
    {
        if (j < t.Count && t[j].Is("BEGIN") && !(j + 1 < t.Count && t[j + 1].U is "TRAN" or "TRANSACTION"))
        {
            int start = j + 1, nest = 0;
            for (; j < t.Count; j++)
            {
                if (t[j].Is("BEGIN") || t[j].Is("CASE")) nest++;
                else if (t[j].Is("END") && --nest == 0) break;
            }
            int end = j; j = Math.Min(j + 1, t.Count);
            return (start, end);
        }
        int s = j; Translator.NextStatement(t, ref j);
        return (s, j);
    }

    bool Cond(List<Tok> cond, List<Param> ps)
    {
        var tr = Translator.Translate(cond, Ctx(ps));
        var items = new List<Item>();
        Exec("SELECT CASE WHEN " + tr.Sql + " THEN 1 ELSE 0 END", null, ps, items);
        return items.OfType<RowsItem>().First().Rows[0][0] is long l && l == 1;
    }

    bool Guard(Func<bool> f, List<Item> items, List<Tok> st, bool continueOnError)
    {
        try { return f(); }
        catch (Exception e) when (e is not StopBatch)
        {
            var (num, msg) = Map(e);
            Log($"ERR  {num} {msg}   <- {Translator.Render(st)}");
            items.Add(new ErrItem(num, msg)); items.Add(new DoneItem(null, 0, true));
            // SQL Server goes on after most statement errors, such as a duplicate key, but here
            // the first error ends the batch unless continueOnError is set.
            if (!continueOnError) throw new StopBatch();
            return false;
        }
    }

    static (int, string) Map(Exception e)
    {
        if (e is SqlError se) return (se.Number, se.Message);
        var m = e.Message; Match x;
        if (e is SqliteException sq) m = Regex.Replace(m, @"^SQLite Error \d+: '(.*)'\.?$", "$1", RegexOptions.Singleline);
        if ((x = Regex.Match(m, @"UNIQUE constraint failed: (\w+)\.(\w+)")).Success)
            return (2627, $"Violation of PRIMARY KEY constraint 'PK_{x.Groups[1].Value}'. Cannot insert duplicate key in object 'dbo.{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, @"NOT NULL constraint failed: (\w+)\.(\w+)")).Success)
            return (515, $"Cannot insert the value NULL into column '{x.Groups[2].Value}', table 'dbo.{x.Groups[1].Value}'; column does not allow nulls.");
        if ((x = Regex.Match(m, @"no such table: (\S+)")).Success) return (208, $"Invalid object name '{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, @"no such column: (\S+)")).Success) return (207, $"Invalid column name '{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, @"near ""(.*?)"": syntax error")).Success) return (102, $"Incorrect syntax near '{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, @"no such function: (\w+)")).Success) return (195, $"'{x.Groups[1].Value}' is not a recognized built-in function name.");
        if (m.Contains("incomplete input")) return (102, "Incorrect syntax near the end of the statement.");
        if (m.Contains("FOREIGN KEY")) return (547, "The statement conflicted with a FOREIGN KEY constraint.");
        if (m.Contains("database is locked") || m.Contains("busy")) return (1222, "Lock request time out period exceeded.");
        // Unmatched SQLite messages keep their text under number 50000, the number SQL Server
        // gives user-raised messages.
        return (50000, m);
    }

    void One(List<Tok> st, List<Param> ps, List<Item> items)
    {
        string w0 = st[0].U, w1 = st.Count > 1 ? st[1].U : "";
        void Done() => items.Add(new DoneItem(null, 0));
        void Ignore() { Log("skip " + Translator.Render(st)); Done(); }
        switch (w0)
        {
            case "SET":
                string opt = w1, val = st.Count > 2 ? st[^1].U : "";
                // Every other SET option, such as XACT_ABORT or DATEFORMAT, is accepted and has no
                // effect.
                if (opt == "NOCOUNT") NoCount = val == "ON";
                else if (opt == "FMTONLY") FmtOnly = val == "ON";
                Done(); return;
            case "BEGIN":
                if (w1 is "TRAN" or "TRANSACTION" or "DISTRIBUTED") { items.AddRange(Begin()); Done(); } else Done();
                return;
            case "COMMIT": case "ROLLBACK":
                // Any name after ROLLBACK TRAN is taken as a savepoint, so naming the outer
                // transaction fails here unless a savepoint of that name exists, where SQL Server
                // rolls back everything.
                if (w0 == "ROLLBACK" && st.Count > 2 && TranCount > 0) { Exec($"ROLLBACK TO \"{st[2].T}\"", null, ps, items); return; }
                if (TranCount > 0 || w0 == "COMMIT") items.AddRange(End(w0 == "COMMIT")); else throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
                Done(); return;
            case "SAVE":
                Exec($"SAVEPOINT \"{st[^1].T}\"", null, ps, items); return;
            // These run nothing: EXEC calls no procedure, RAISERROR raises no error and PRINT
            // sends no message.
            case "USE": case "PRINT": case "DECLARE": case "EXEC": case "EXECUTE": case "GRANT": case "RAISERROR": case "DENY": case "REVOKE":
                Ignore(); return;
            case "TRUNCATE":
                Exec("DELETE FROM " + Translator.Render(Translator.Clean(st.GetRange(2, st.Count - 2))), null, ps, items); return;
            case "CREATE":
                var kind = st.FirstOrDefault(z => z.U is "TABLE" or "VIEW" or "INDEX" or "DATABASE" or "PROCEDURE" or "PROC" or "FUNCTION" or "TRIGGER" or "SCHEMA" or "USER" or "LOGIN" or "TYPE")?.U;
                if (kind == "TABLE") { foreach (var s in Translator.CreateTable(Translator.Clean(st))) Exec(s, null, ps, items, false); SchemaChanged(); Done(); return; }
                if (kind == "VIEW" || kind == "INDEX")
                {
                    var cl = Translator.StripDdl(Translator.Clean(st));
                    var tr = Translator.Translate(cl, Ctx(ps));
                    Exec(tr.Sql, null, ps, items, false);
                    if (kind == "VIEW") SaveViewTypes(tr.AliasHints);
                    SchemaChanged(); Done(); return;
                }
                // Procedures, functions, triggers, databases, schemas, users, logins and types are
                // not created, and no error is raised.
                Ignore(); return;
            case "ALTER":
                // only ALTER TABLE t ADD column type; constraints and the rest are not kept
                var alterToks = Translator.Clean(st);
                int add = alterToks.FindIndex(z => z.Is("ADD"));
                if (w1 == "TABLE" && add > 0 && add + 1 < alterToks.Count && !(alterToks[add + 1].U is "CONSTRAINT" or "PRIMARY" or "FOREIGN" or "UNIQUE" or "CHECK" or "DEFAULT"))
                {
                    var colDef = alterToks.GetRange(add + 1, alterToks.Count - add - 1);
                    var fake = Translator.Tokenize("CREATE TABLE x (" + Translator.Render(colDef) + ")");
                    var def = Translator.CreateTable(fake)[0]; def = def[(def.IndexOf('(') + 1)..^1];
                    Exec($"ALTER TABLE {alterToks[2]} ADD COLUMN {def}", null, ps, items, false); SchemaChanged(); Done(); return;
                }
                Ignore(); return;
            case "DROP":
                var dropToks = Translator.Clean(st);
                if (w1 is "TABLE" or "VIEW" or "INDEX" or "TRIGGER")
                {
                    int nameAt = dropToks.Count > 3 && dropToks[2].Is("IF") ? 4 : 2;
                    // IF EXISTS is always added, so dropping a missing object succeeds where SQL
                    // Server reports error 3701.
                    Exec($"DROP {w1} IF EXISTS {dropToks[nameAt]}", null, ps, items, false); SchemaChanged(); Done(); return;
                }
                Ignore(); return;
        }
        var t = Translator.Translate(st, Ctx(ps));
        Exec(t.Sql, t, ps, items);
    }

    Translator.Ctx Ctx(List<Param> ps)
    {
        var c = new Translator.Ctx { ColumnType = ColumnType, TranCount = TranCount, Database = Database };
        foreach (var p in ps) if (p.IsText) c.TextParams.Add(p.Name);
        return c;
    }

    void Exec(string sql, Translated hints, List<Param> ps, List<Item> items, bool addDone = true)
    {
        if (LogSql) Log("  -> " + sql);
        var db = Conn.Handle;
        string rest = sql;
        while (!string.IsNullOrWhiteSpace(rest))
        {
            int rc = raw.sqlite3_prepare_v2(db, rest, out sqlite3_stmt stmt, out string tail);
            if (rc != raw.SQLITE_OK) throw new SqliteException(raw.sqlite3_errmsg(db).utf8_to_string(), rc);
            rest = tail;
            if (stmt == null || stmt.IsInvalid) continue;
            using (stmt)
            {
                Bind(stmt, ps);
                int n = raw.sqlite3_column_count(stmt);
                string verb = sql.TrimStart().Split(' ', 2)[0].ToUpperInvariant();
                if (n == 0)
                {
                    if (FmtOnly) { if (addDone) items.Add(new DoneItem(null, 0)); continue; }
                    Step(stmt, db);
                    if (!addDone) continue;
                    ushort cmd = verb switch { "INSERT" => 0xC3, "DELETE" => 0xC4, "UPDATE" => 0xC5, _ => 0 };
                    items.Add(cmd != 0 && !NoCount ? new DoneItem(raw.sqlite3_changes(db), cmd) : new DoneItem(null, cmd));
                    continue;
                }
                var rows = new List<object[]>();
                if (!FmtOnly)
                    while (Step(stmt, db))
                    {
                        var row = new object[n];
                        for (int i = 0; i < n; i++)
                            row[i] = raw.sqlite3_column_type(stmt, i) switch
                            {
                                raw.SQLITE_INTEGER => raw.sqlite3_column_int64(stmt, i),
                                raw.SQLITE_FLOAT => raw.sqlite3_column_double(stmt, i),
                                raw.SQLITE_TEXT => raw.sqlite3_column_text(stmt, i).utf8_to_string(),
                                raw.SQLITE_BLOB => raw.sqlite3_column_blob(stmt, i).ToArray(),
                                _ => null
                            };
                        rows.Add(row);
                    }
                var cols = new List<Col>();
                for (int i = 0; i < n; i++)
                {
                    string name = raw.sqlite3_column_name(stmt, i).utf8_to_string() ?? "";
                    string decl = raw.sqlite3_column_decltype(stmt, i).utf8_to_string();
                    string origin = raw.sqlite3_column_origin_name(stmt, i).utf8_to_string();
                    string hint = null;
                    if (decl == null && hints != null)
                    {
                        if (hints.OrdinalHints != null && i < hints.OrdinalHints.Length) hint = hints.OrdinalHints[i];
                        if (hint == null) hints.AliasHints.TryGetValue(name, out hint);
                    }
                    if (decl == null) hint ??= ViewType(name);
                    var c = (decl ?? hint) is string d ? TypeMap.FromDecl(d, name) : null;
                    c ??= ByValues(rows, i, name);
                    // Int turns BigInt when a row holds a value beyond 32 bits, so the same query
                    // can report different types as its data changes.
                    if (c.T == SqlT.Int && rows.Any(r => r[i] is long l && (l > int.MaxValue || l < int.MinValue))) c.T = SqlT.BigInt;
                    // Every column read from a table column declared INTEGER is reported as
                    // identity, where SQL Server flags only IDENTITY columns.
                    if (decl != null && decl.Equals("INTEGER", StringComparison.OrdinalIgnoreCase) && origin != null) c.Identity = true;
                    if (c.T == SqlT.NVarChar && c.Len > 0 && rows.Any(r => r[i] is string sv && sv.Length > 4000)) c.Len = -1;
                    if (origin == null && !Regex.IsMatch(name, @"^[A-Za-z_#@$][\w#@$]*$")) c.Name = "";
                    cols.Add(c);
                }
                var outRows = rows.Select(r => r.Select((v, i) => Conv(v, cols[i])).ToArray()).ToList();
                items.Add(new RowsItem(cols, outRows));
                items.Add(new DoneItem(NoCount ? null : outRows.Count, 0xC1));
            }
        }
    }

    static bool Step(sqlite3_stmt stmt, sqlite3 db)
    {
        int rc = raw.sqlite3_step(stmt);
        if (rc == raw.SQLITE_ROW) return true;
        if (rc == raw.SQLITE_DONE) return false;
        throw new SqliteException(raw.sqlite3_errmsg(db).utf8_to_string(), rc);
    }

    static Col ByValues(List<object[]> rows, int i, string name)
    {
        var vals = rows.Select(r => r[i]).Where(v => v != null).ToList();
        if (vals.Count == 0) return new Col { Name = name, T = SqlT.NVarChar };
        if (vals.All(v => v is long)) return new Col { Name = name, T = SqlT.Int };
        if (vals.All(v => v is long or double))
        {
            int scale = vals.Select(v => v is double d ? (decimal.GetBits((decimal)d)[3] >> 16) & 0xFF : 0).Max();
            return new Col { Name = name, T = SqlT.Decimal, Scale = (byte)Math.Min(scale, 10) };
        }
        if (vals.All(v => v is byte[])) return new Col { Name = name, T = SqlT.VarBinary, Len = -1 };
        return new Col { Name = name, T = SqlT.NVarChar, Len = vals.Any(v => v is string s && s.Length > 4000) ? -1 : 4000 };
    }

    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    static object Conv(object v, Col c)
    {
        if (v == null) return null;
        try
        {
            switch (c.T)
            {
                // Any text but 1 or true gives false, where SQL Server fails with error 245 on
                // text such as 'abc'.
                case SqlT.Bit: return v switch { long l => l != 0, double d => d != 0, string s => s == "1" || s.Equals("true", StringComparison.OrdinalIgnoreCase), _ => false };
                case SqlT.TinyInt: case SqlT.SmallInt: case SqlT.Int: case SqlT.BigInt:
                    // There is no range check by width, so 300 as tinyint stays 300, and text
                    // '1.5' is cut to 1; SQL Server fails on both.
                    return v switch { long l => l, double d => (long)Math.Truncate(d), string s => s.Trim().Length == 0 ? 0L : (long)decimal.Parse(s, NumberStyles.Float, Inv), bool b => b ? 1L : 0L, _ => 0L };
                case SqlT.Decimal:
                    var dec = v switch { long l => l, double d => (decimal)d, string s => s.Trim().Length == 0 ? 0m : decimal.Parse(s, NumberStyles.Float, Inv), _ => 0m };
                    return Math.Round(dec, c.Scale, MidpointRounding.AwayFromZero);
                case SqlT.Float: case SqlT.Real:
                    return v switch { long l => (double)l, double d => d, string s => double.Parse(s, NumberStyles.Float, Inv), _ => 0.0 };
                case SqlT.DateTime: return Dates.From(v);
                case SqlT.Guid: return v is byte[] g && g.Length == 16 ? new Guid(g) : Guid.Parse(Convert.ToString(v, Inv));
                case SqlT.VarBinary: return v is byte[] b2 ? b2 : System.Text.Encoding.UTF8.GetBytes(Convert.ToString(v, Inv));
                default: return Str(v);
            }
        }
        catch (FormatException) { throw new SqlError(245, $"Conversion failed when converting the value '{v}' to data type {c.T.ToString().ToLowerInvariant()}."); }
        catch (OverflowException) { throw new SqlError(8115, $"Arithmetic overflow error converting '{v}' to data type {c.T.ToString().ToLowerInvariant()}."); }
    }

    static string Str(object v) => v switch
    {
        null or DBNull => null,
        string s => s,
        double d => d == Math.Floor(d) && Math.Abs(d) < 1e15 ? ((long)d).ToString(Inv) : d.ToString("G15", Inv),
        byte[] b => System.Text.Encoding.UTF8.GetString(b),
        _ => Convert.ToString(v, Inv)
    };

    void Bind(sqlite3_stmt stmt, List<Param> ps)
    {
        int n = raw.sqlite3_bind_parameter_count(stmt);
        for (int i = 1; i <= n; i++)
        {
            var name = raw.sqlite3_bind_parameter_name(stmt, i).utf8_to_string();
            var p = ps.FirstOrDefault(x => string.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase) || string.Equals("@" + x.Name, name, StringComparison.OrdinalIgnoreCase));
            if (p == null) throw new SqlError(137, $"Must declare the scalar variable \"{name}\".");
            switch (p.Value)
            {
                case null: raw.sqlite3_bind_null(stmt, i); break;
                case string s: raw.sqlite3_bind_text(stmt, i, s); break;
                case bool b: raw.sqlite3_bind_int64(stmt, i, b ? 1 : 0); break;
                case long or int or short or byte: raw.sqlite3_bind_int64(stmt, i, Convert.ToInt64(p.Value)); break;
                case double or float: raw.sqlite3_bind_double(stmt, i, Convert.ToDouble(p.Value)); break;
                case decimal m:
                    // Fractional decimals bind as double, so 0.1m is kept as the double nearest
                    // 0.1 rather than exactly.
                    if (m == decimal.Truncate(m) && Math.Abs(m) < long.MaxValue) raw.sqlite3_bind_int64(stmt, i, (long)m);
                    else raw.sqlite3_bind_double(stmt, i, (double)m);
                    break;
                case DateTime d: raw.sqlite3_bind_text(stmt, i, Dates.Format(d)); break;
                case Guid g: raw.sqlite3_bind_text(stmt, i, g.ToString().ToUpperInvariant()); break;
                case byte[] bl: raw.sqlite3_bind_blob(stmt, i, bl); break;
                default: raw.sqlite3_bind_text(stmt, i, Convert.ToString(p.Value, Inv)); break;
            }
        }
    }

    // ------------------------------------------------------------ collations and T-SQL functions
    static object A(object[] a, int i) => i < a.Length && a[i] is not DBNull ? a[i] : null;

    void Register()
    {
        var c = Conn;
        // Order is by code point after case folding, so 'é' sorts after 'z' and 'A' before '_',
        // unlike the linguistic order of the collation SERVERPROPERTY names.
        c.CreateCollation("CI", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), StringComparison.OrdinalIgnoreCase));
        c.CreateCollation("SQLDATE", Dates.Compare);
        c.CreateFunction<object>("GETDATE", () => Dates.Format(DateTime.Now));
        c.CreateFunction<object>("NEWID", () => Guid.NewGuid().ToString().ToUpperInvariant());
        c.CreateFunction<object>("DB_NAME", (object[] a) => Database);
        // Any existing database reports id 5, where SQL Server gives each database its own id.
        c.CreateFunction<object>("DB_ID", (object[] a) => A(a, 0) is not string n || n.Equals(Database, StringComparison.OrdinalIgnoreCase)
            || File.Exists(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Path), n.ToLowerInvariant() + ".db")) ? 5L : null);
        c.CreateFunction<object>("USER_NAME", (object[] a) => "dbo");
        c.CreateFunction<object>("SUSER_SNAME", (object[] a) => "sa");
        c.CreateFunction<object>("SERVERPROPERTY", (object[] a) => (Str(A(a, 0)) ?? "").ToLowerInvariant() switch
        {
            "productversion" => "11.0.2100.60", "productlevel" => "RTM", "edition" => "Developer Edition (64-bit)",
            "engineedition" => (object)3L, "servername" or "machinename" => "STANDIN", "collation" => "SQL_Latin1_General_CP1_CI_AS",
            "iscasesensitive" => 0L, _ => null
        }, true);
        c.CreateFunction<object>("TOSTR", (object[] a) =>
        {
            var v = A(a, 0); if (v == null) return null;
            string s = Str(v);
            if (A(a, 2) is long style && v is string && Dates.TryParse(s, out var d)) s = Dates.Style(d, (int)style);
            if (A(a, 1) is long len && len > 0 && s.Length > len) s = s[..(int)len];
            return s;
        }, true);
        c.CreateFunction<object>("TOBIT", (object[] a) => A(a, 0) switch { null => null, long l => l != 0 ? 1L : 0L, double d => d != 0 ? 1L : 0L, object o => Str(o) is "1" or "true" or "True" or "TRUE" ? 1L : (object)0L }, true);
        c.CreateFunction<object>("TODATE", (object[] a) =>
        {
            var d = Dates.From(A(a, 0), A(a, 1) is long st && st is 103 or 104 or 105 or 3 or 4 or 5);
            if (d == null) return null;
            return Dates.Format(Str(A(a, 2)) == "date" ? d.Value.Date : d.Value);
        }, true);
        c.CreateFunction<object>("YEAR", (object[] a) => Dates.From(A(a, 0)) is DateTime d ? d.Year : (object)null, true);
        c.CreateFunction<object>("MONTH", (object[] a) => Dates.From(A(a, 0)) is DateTime d ? d.Month : (object)null, true);
        c.CreateFunction<object>("DAY", (object[] a) => Dates.From(A(a, 0)) is DateTime d ? d.Day : (object)null, true);
        c.CreateFunction<object>("DATEPART", (object[] a) => Dates.From(A(a, 1)) is DateTime d ? Part(Str(A(a, 0)), d) : (object)null, true);
        c.CreateFunction<object>("DATENAME", (object[] a) => Dates.From(A(a, 1)) is DateTime d ? (Str(A(a, 0)) is "month" or "mm" or "m" ? d.ToString("MMMM", Inv) : Str(A(a, 0)) is "weekday" or "dw" ? d.DayOfWeek.ToString() : Part(Str(A(a, 0)), d).ToString(Inv)) : null, true);
        c.CreateFunction<object>("DATEADD", (object[] a) =>
        {
            if (Dates.From(A(a, 2)) is not DateTime d || A(a, 1) == null) return null;
            double n = Convert.ToDouble(A(a, 1), Inv);
            // An unlisted datepart adds days, where SQL Server rejects it.
            d = Str(A(a, 0)) switch
            {
                "year" or "yy" or "yyyy" => d.AddYears((int)n), "quarter" or "qq" or "q" => d.AddMonths(3 * (int)n),
                "month" or "mm" or "m" => d.AddMonths((int)n), "week" or "wk" or "ww" => d.AddDays(7 * (int)n),
                "hour" or "hh" => d.AddHours((int)n), "minute" or "mi" or "n" => d.AddMinutes((int)n),
                "second" or "ss" or "s" => d.AddSeconds((int)n), "millisecond" or "ms" => d.AddMilliseconds((int)n),
                _ => d.AddDays((int)n)
            };
            return Dates.Format(d);
        }, true);
        c.CreateFunction<object>("DATEDIFF", (object[] a) =>
        {
            if (Dates.From(A(a, 1)) is not DateTime x || Dates.From(A(a, 2)) is not DateTime y) return null;
            // An unlisted datepart counts days, where SQL Server rejects it.
            return Str(A(a, 0)) switch
            {
                "year" or "yy" or "yyyy" => y.Year - x.Year,
                "quarter" or "qq" or "q" => (y.Year - x.Year) * 4 + (y.Month - 1) / 3 - (x.Month - 1) / 3,
                "month" or "mm" or "m" => (y.Year - x.Year) * 12 + y.Month - x.Month,
                "week" or "wk" or "ww" => (long)((y.Date.AddDays(-(int)y.DayOfWeek) - x.Date.AddDays(-(int)x.DayOfWeek)).TotalDays / 7),
                "hour" or "hh" => (long)(Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)),
                "minute" or "mi" or "n" => (long)(Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)),
                "second" or "ss" or "s" => (long)(Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)),
                "millisecond" or "ms" => (long)(y - x).TotalMilliseconds,
                _ => (long)(y.Date - x.Date).TotalDays
            };
        }, true);
        c.CreateFunction<object>("CHARINDEX", (object[] a) =>
        {
            string f = Str(A(a, 0)), s = Str(A(a, 1)); if (f == null || s == null) return null;
            int start = A(a, 2) is long st && st > 1 ? (int)st - 1 : 0;
            return start > s.Length ? 0L : s.IndexOf(f, start, StringComparison.OrdinalIgnoreCase) + 1L;
        }, true);
        // A negative length gives an empty string, where SQL Server's LEFT and RIGHT raise an
        // error.
        c.CreateFunction<object>("LEFT", (object[] a) => Str(A(a, 0)) is string s && A(a, 1) is long n ? s[..(int)Math.Clamp(n, 0, s.Length)] : null, true);
        c.CreateFunction<object>("RIGHT", (object[] a) => Str(A(a, 0)) is string s && A(a, 1) is long n ? s[(s.Length - (int)Math.Clamp(n, 0, s.Length))..] : null, true);
        // A negative count gives an empty string, where SQL Server's REPLICATE and SPACE return
        // NULL.
        c.CreateFunction<object>("REPLICATE", (object[] a) => Str(A(a, 0)) is string s && A(a, 1) is long n ? string.Concat(Enumerable.Repeat(s, (int)Math.Max(0, n))) : null, true);
        c.CreateFunction<object>("SPACE", (object[] a) => A(a, 0) is long n ? new string(' ', (int)Math.Max(0, n)) : null, true);
        c.CreateFunction<object>("FLOOR", (object[] a) => A(a, 0) switch { long l => l, double d => Math.Floor(d), _ => null }, true);
        c.CreateFunction<object>("CEILING", (object[] a) => A(a, 0) switch { long l => l, double d => Math.Ceiling(d), _ => null }, true);
    }

    static double Trunc(DateTime d, long unit) => Math.Floor((double)d.Ticks / unit);

    /// <summary>
    /// An unlisted datepart gives the day of month, where SQL Server rejects it.
    /// </summary>
    static long Part(string part, DateTime d) => part switch
    {
        "year" or "yy" or "yyyy" => d.Year, "quarter" or "qq" or "q" => (d.Month - 1) / 3 + 1, "month" or "mm" or "m" => d.Month,
        "dayofyear" or "dy" or "y" => d.DayOfYear, "week" or "wk" or "ww" => CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday),
        "weekday" or "dw" => (int)d.DayOfWeek + 1, "hour" or "hh" => d.Hour, "minute" or "mi" or "n" => d.Minute,
        "second" or "ss" or "s" => d.Second, "millisecond" or "ms" => d.Millisecond, _ => d.Day
    };
}
