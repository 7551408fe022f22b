// Stand-in for SQL Server: a small server that speaks TDS on 127.0.0.1 and keeps each database in a
// SQLite file (Microsoft.Data.Sqlite). A database named at login that has no file yet is created
// from the T-SQL schema and seed files. Settings: settings.json beside this file; see README.md.
using System.Net;
using System.Net.Sockets;
using System.Text.Json;

namespace SqlServerStandIn;

static class Program
{
    public const string VersionText = "Microsoft SQL Server 2012 - 11.0.2100.60 (X64) (stand-in over SQLite)";

    public sealed class Settings
    {
        public string Listen { get; set; } = "127.0.0.1";
        public int Port { get; set; } = 1433;
        public string DataDir { get; set; } = "data";
        public string DefaultDatabase { get; set; } = "ERP";
        public List<string> SchemaFiles { get; set; } = new() { "../../Database/Schema.sql", "../../Database/Seed.sql" };
        public bool LogSql { get; set; }
    }

    static Settings cfg; static string home;
    static readonly object logLock = new(), createLock = new();

    public static void Log(string m) { lock (logLock) Console.WriteLine($"{DateTime.Now:HH:mm:ss.fff} {m}"); }

    static int Main(string[] args)
    {
        System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance);
        // home: the folder of settings.json (the project folder, found upwards from the binary)
        string settingsPath = null; bool reset = false; var schema = new List<string>();
        int? port = null; string data = null; bool? logSql = null;
        for (int i = 0; i < args.Length; i++)
        {
            switch (args[i])
            {
                case "--settings": settingsPath = Path.GetFullPath(args[++i]); break;
                case "--port": port = int.Parse(args[++i]); break;
                case "--data": data = Path.GetFullPath(args[++i]); break;
                case "--schema": schema.Add(Path.GetFullPath(args[++i])); break;
                case "--reset": reset = true; break;
                case "--log-sql": logSql = true; break;
                default: Console.Error.WriteLine("usage: SqlServerStandIn [--settings FILE] [--port N] [--data DIR] [--schema FILE]... [--reset] [--log-sql]"); return 2;
            }
        }
        if (settingsPath == null)
        {
            for (var dir = new DirectoryInfo(AppContext.BaseDirectory); dir != null; dir = dir.Parent)
                if (File.Exists(Path.Combine(dir.FullName, "SqlServerStandIn.csproj"))) { settingsPath = Path.Combine(dir.FullName, "settings.json"); break; }
            settingsPath ??= Path.Combine(AppContext.BaseDirectory, "settings.json");
        }
        home = Path.GetDirectoryName(settingsPath);
        cfg = File.Exists(settingsPath)
            ? JsonSerializer.Deserialize<Settings>(File.ReadAllText(settingsPath), new JsonSerializerOptions { PropertyNameCaseInsensitive = true, ReadCommentHandling = JsonCommentHandling.Skip })
            : new Settings();
        if (port.HasValue) cfg.Port = port.Value;
        if (logSql.HasValue) cfg.LogSql = true;
        cfg.DataDir = data ?? Path.GetFullPath(Path.Combine(home, cfg.DataDir));
        cfg.SchemaFiles = schema.Count > 0 ? schema : cfg.SchemaFiles.Select(f => Path.GetFullPath(Path.Combine(home, f))).ToList();
        Directory.CreateDirectory(cfg.DataDir);
        if (reset)
            foreach (var f in Directory.GetFiles(cfg.DataDir).Where(f => f.EndsWith(".db") || f.EndsWith(".db-wal") || f.EndsWith(".db-shm") || f.EndsWith(".new")))
                File.Delete(f);

        var listener = new TcpListener(IPAddress.Parse(cfg.Listen), cfg.Port);
        listener.Start();
        Log($"SQL Server stand-in listening on {cfg.Listen}:{cfg.Port}, data in {cfg.DataDir}, schema files: {string.Join(", ", cfg.SchemaFiles)}");
        var stop = new ManualResetEventSlim();
        using var sigTerm = System.Runtime.InteropServices.PosixSignalRegistration.Create(System.Runtime.InteropServices.PosixSignal.SIGTERM, c => { c.Cancel = true; stop.Set(); });
        Console.CancelKeyPress += (_, e) => { e.Cancel = true; stop.Set(); };
        int ids = 0;
        var accept = new Thread(() =>
        {
            try
            {
                while (true)
                {
                    var c = listener.AcceptTcpClient(); c.NoDelay = true;
                    var conn = new TdsConnection(c, cfg, Interlocked.Increment(ref ids));
                    new Thread(conn.Run) { IsBackground = true }.Start();
                }
            }
            catch (SocketException) { } catch (ObjectDisposedException) { }
        }) { IsBackground = true };
        accept.Start();
        stop.Wait();
        Log("stopping");
        listener.Stop();
        return 0;
    }

    /// Opens a session on the database's file, creating the file from the schema files first.
    public static Session OpenSession(string db)
    {
        // Each character other than a letter, digit, '_' or '-' becomes '_' after lowercasing, so
        // names such as "a.b" and "a_b" open the same file here, whereas SQL Server keeps them as
        // separate databases.
        var safe = string.Concat(db.ToLowerInvariant().Select(ch => char.IsLetterOrDigit(ch) || ch is '_' or '-' ? ch : '_'));
        var path = Path.Combine(cfg.DataDir, safe + ".db");
        lock (createLock)
        {
            // A database with no file is created on the spot when it is first opened, while SQL
            // Server refuses a login whose initial database does not exist; here "master" is
            // created without loading any schema files.
            if (!File.Exists(path))
            {
                var tmp = path + ".new"; if (File.Exists(tmp)) File.Delete(tmp);
                using (var s = new Session(tmp, db) { Log = Log })
                {
                    if (!db.Equals("master", StringComparison.OrdinalIgnoreCase)) Load(s);
                }
                Microsoft.Data.Sqlite.SqliteConnection.ClearAllPools();
                foreach (var x in new[] { "-wal", "-shm" }) if (File.Exists(tmp + x)) File.Delete(tmp + x);
                File.Move(tmp, path);
            }
        }
        return new Session(path, db);
    }

    static void Load(Session s)
    {
        s.Begin();
        foreach (var f in cfg.SchemaFiles)
        {
            if (!File.Exists(f)) { Log($"schema file {f} not found; skipped"); continue; }
            int batches = 0, errors = 0;
            foreach (var b in Translator.SplitGo(File.ReadAllText(f)))
            {
                batches++;
                errors += s.Execute(b, null, true).Count(i => i is ErrItem);
                if (s.TranCount == 0) s.Begin();
            }
            Log($"loaded {f} into {s.Database}: {batches} batches, {errors} errors");
        }
        if (s.TranCount > 0) s.End(true, true);
    }
}
