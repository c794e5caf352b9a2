// Statement execution of the SQL Server stand-in: databases as SQLite files, DML/DDL translated to
// SQLite, catalog views (sys.*, INFORMATION_SCHEMA), attach/backup/restore as file copies.
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

class ColInfo { public string Name, Decl, Default; public bool NotNull; }
class TableInfo { public string Name; public List<ColInfo> Cols = new(); public HashSet<string> Keys = new(StringComparer.OrdinalIgnoreCase); public ColInfo Identity; }

static class Engine
{
    public static string DataDir;
    static readonly object L = new();
    static SqliteConnection master;
    static readonly Dictionary<string, SqliteConnection> conns = new(StringComparer.OrdinalIgnoreCase);
    static readonly Dictionary<string, TableInfo> tables = new(StringComparer.OrdinalIgnoreCase);

    public static void Init(string dir)
    {
        DataDir = dir; Directory.CreateDirectory(dir);
        master = Open(Path.Combine(dir, "master.mdf"), "master", true);
        Exec(master, "CREATE TABLE IF NOT EXISTS sysdb(name TEXT PRIMARY KEY COLLATE NOCASE, file TEXT)");
        Exec(master, "INSERT OR IGNORE INTO sysdb VALUES ('master', @f)", ("@f", Path.Combine(dir, "master.mdf")));
        // server logins and the users they have in each database (sp_addlogin and its kin, below)
        Exec(master, "CREATE TABLE IF NOT EXISTS syslogins(name TEXT PRIMARY KEY COLLATE NOCASE, password TEXT, defdb TEXT)");
        Exec(master, "INSERT OR IGNORE INTO syslogins VALUES ('sa', NULL, 'master')");
        Exec(master, "CREATE TABLE IF NOT EXISTS sysusers(db TEXT COLLATE NOCASE, name TEXT COLLATE NOCASE, login TEXT COLLATE NOCASE, roles TEXT, PRIMARY KEY(db, name))");
        conns["master"] = master;
    }

    static SqliteConnection Open(string file, string db, bool create = false)
    {
        if (!create && !File.Exists(file)) throw new SqlError(5120, $"Unable to open the physical file \"{file}\". Operating system error 2: \"2(The system cannot find the file specified.)\".");
        var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = file, Pooling = false }.ToString());
        c.Open();
        Values.Register(c);
        c.CreateFunction("basetype", (string d) => Regex.Match(d ?? "", @"^\w+").Value.ToLowerInvariant(), true);
        c.CreateFunction("typelen", (string d) => Regex.Match(d ?? "", @"\((\d+)").Groups[1].Value is var s && s != "" ? long.Parse(s) : d != null && Regex.IsMatch(d, "max|text", RegexOptions.IgnoreCase) ? -1 : (long?)null, true);
        const string tbl = "FROM main.sqlite_master m WHERE m.type='table' AND m.name NOT LIKE 'sqlite%'";
        Exec(c, $"CREATE TEMP VIEW sys_tables AS SELECT m.name COLLATE NOCASE AS name, m.rowid AS object_id, 1 AS schema_id, 'U' AS type, 'USER_TABLE' AS type_desc, 0 AS parent_object_id {tbl}");
        // Every unique index is listed with type 'PK' and PRIMARY_KEY_CONSTRAINT, including UNIQUE
        // constraints and plain CREATE UNIQUE INDEX. SQL Server lists UNIQUE constraints as 'UQ'
        // and leaves standalone indexes out of sys.objects.
        Exec(c, $@"CREATE TEMP VIEW sys_objects AS SELECT m.name COLLATE NOCASE AS name, m.rowid AS object_id, 1 AS schema_id, 'U' AS type, 'USER_TABLE' AS type_desc, 0 AS parent_object_id, NULL AS parent_name {tbl}
            UNION ALL SELECT m.name, m.rowid, 1, CASE m.type WHEN 'trigger' THEN 'TR' ELSE 'PK' END, CASE m.type WHEN 'trigger' THEN 'SQL_TRIGGER' ELSE 'PRIMARY_KEY_CONSTRAINT' END,
              (SELECT t.rowid FROM main.sqlite_master t WHERE t.type='table' AND t.name=m.tbl_name), m.tbl_name FROM main.sqlite_master m
              WHERE (m.type='trigger' AND m.name NOT LIKE '\_\_%' ESCAPE '\') OR (m.type='index' AND m.sql LIKE 'CREATE UNIQUE%')");
        // seed_value and increment_value are always 1 here, whatever the column was declared with.
        // SQL Server reports the declared seed and increment.
        Exec(c, $"CREATE TEMP VIEW sys_identity_columns AS SELECT p.name COLLATE NOCASE AS name, m.rowid AS object_id, 1 AS seed_value, 1 AS increment_value FROM main.sqlite_master m, pragma_table_info(m.name) p WHERE m.type='table' AND p.type LIKE '%identity%'");
        Exec(c, $"CREATE TEMP VIEW sys_columns AS SELECT p.name COLLATE NOCASE AS name, m.rowid AS object_id, p.cid + 1 AS column_id, CASE WHEN p.type LIKE '%identity%' THEN 1 ELSE 0 END AS is_identity FROM main.sqlite_master m, pragma_table_info(m.name) p WHERE m.type='table'");
        Exec(c, $@"CREATE TEMP VIEW information_schema_columns AS SELECT {Lex.Lit(db)} AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME,
            p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.""notnull"" THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, basetype(p.type) AS DATA_TYPE,
            typelen(p.type) AS CHARACTER_MAXIMUM_LENGTH FROM main.sqlite_master m, pragma_table_info(m.name) p WHERE m.type='table' AND m.name NOT LIKE 'sqlite%'");
        Exec(c, $"CREATE TEMP VIEW information_schema_tables AS SELECT {Lex.Lit(db)} AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, 'BASE TABLE' AS TABLE_TYPE {tbl}");
        Exec(c, "CREATE TEMP TABLE sys_databases(name TEXT COLLATE NOCASE, database_id INTEGER, dbid INTEGER, filename TEXT, physical_name TEXT, state_desc TEXT, is_trustworthy_on INTEGER, is_broker_enabled INTEGER)");
        Exec(c, "CREATE TEMP TABLE sys_master_files(database_id INTEGER, file_id INTEGER, name TEXT COLLATE NOCASE, physical_name TEXT, type INTEGER, type_desc TEXT)");
        Exec(c, "CREATE TEMP TABLE sys_sql_logins(name TEXT COLLATE NOCASE, principal_id INTEGER, type TEXT, type_desc TEXT, default_database_name TEXT)");
        Exec(c, "CREATE TEMP TABLE sys_database_principals(name TEXT COLLATE NOCASE, principal_id INTEGER, type TEXT, type_desc TEXT)");
        return c;
    }

    static int Exec(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = c.CreateCommand(); cmd.CommandText = sql;
        foreach (var (n, v) in ps) cmd.Parameters.AddWithValue(n, v ?? DBNull.Value);
        return cmd.ExecuteNonQuery();
    }

    static object Scalar(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = c.CreateCommand(); cmd.CommandText = sql;
        foreach (var (n, v) in ps) cmd.Parameters.AddWithValue(n, v ?? DBNull.Value);
        var r = cmd.ExecuteScalar(); return r is DBNull ? null : r;
    }

    static List<(string name, string file)> Databases()
    {
        var r = new List<(string, string)>();
        using var cmd = master.CreateCommand(); cmd.CommandText = "SELECT name, file FROM sysdb ORDER BY rowid";
        using var rd = cmd.ExecuteReader();
        while (rd.Read()) r.Add((rd.GetString(0), rd.GetString(1)));
        return r;
    }

    public static string FindDatabase(string name) { lock (L) return Scalar(master, "SELECT name FROM sysdb WHERE name = @n", ("@n", name.Trim())) as string; }

    // BEGIN, COMMIT or ROLLBACK of a client's transaction (SqlTransaction) on the database's
    // connection, which all sessions share: what others write meanwhile joins the transaction.
    public static void Transaction(string db, string verb)
    {
        lock (L) try { Exec(Conn(db), verb); } catch (SqliteException e) { throw Map(e.Message); }
    }

    static SqliteConnection Conn(string db)
    {
        if (conns.TryGetValue(db, out var c)) return c;
        var file = Scalar(master, "SELECT file FROM sysdb WHERE name = @n", ("@n", db)) as string ?? throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        return conns[db] = Open(file, db);
    }

    static void Close(string db)
    {
        if (conns.Remove(db, out var c)) c.Dispose();
        tables.Clear();
    }

    class Ctx
    {
        public Session S; public List<Param> Ps; public SqliteConnection C;
        public Dictionary<string, Param> ByName; public bool InTrigger;
    }

    static readonly bool Trace = Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") == "1";

    public static List<Result> Execute(Session s, string sql, List<Param> ps)
    {
        if (Trace) Console.WriteLine("t-sql: " + sql + string.Concat(ps.Select(p => $" {p.Name}={p.Value}")));
        var results = new List<Result>();
        lock (L)
        {
            try
            {
                var stmts = Lex.Split(Lex.Tokenize(sql));
                var ctx = new Ctx { S = s, Ps = ps, ByName = ps.GroupBy(p => p.Name.TrimStart('@').ToLowerInvariant()).ToDictionary(g => g.Key, g => g.First()) };
                Run(ctx, stmts, 0, stmts.Count, results);
            }
            catch (SqlError e) { results.Add(new Result { Error = e }); }
            catch (Exception e) { Console.Error.WriteLine(e); results.Add(new Result { Error = new SqlError(102, "Incorrect syntax near the end of the statement.", 15) }); }
        }
        return results;
    }

    static int BlockEnd(List<List<Tok>> st, int j)
    {
        if (!st[j][0].Is("BEGIN")) return j + 1;
        int d = 0;
        for (int k = j; k < st.Count; k++)
        {
            if (st[k].Count == 1 && st[k][0].Is("BEGIN")) d++;
            else if (st[k].Count == 1 && st[k][0].Is("END") && --d == 0) return k + 1;
        }
        return st.Count;
    }

    static bool Run(Ctx ctx, List<List<Tok>> st, int a, int b, List<Result> results)
    {
        for (int j = a; j < b;)
        {
            var s = st[j];
            try
            {
                if (s[0].Is("IF"))
                {
                    var c = Conn(ctx.S.Database); ctx.C = c;
                    var tx = NewTx(ctx, s);
                    string test = tx.Seq(1, s.Count);
                    if (tx.UsesDbList) FillDbList(c, ctx.S.Database);
                    bool cond = Convert.ToInt64(Query(ctx, $"SELECT CASE WHEN {test} THEN 1 ELSE 0 END", tx).Rows[0][0]) == 1;
                    int e1 = BlockEnd(st, j + 1), e2 = e1;
                    if (e1 < b && st[e1][0].Is("ELSE")) e2 = BlockEnd(st, e1 + 1);
                    bool ok = cond ? Run(ctx, st, j + 1, e1, results) : e2 > e1 ? Run(ctx, st, e1 + 1, e2, results) : true;
                    if (!ok) return false;
                    j = e2; continue;
                }
                if (!(s.Count == 1 && (s[0].Is("BEGIN") || s[0].Is("END")))) { var r = Stmt(ctx, s); if (r != null) results.Add(r); }
            }
            catch (Exception e)
            {
                // anything the translation does not know ends the batch as a syntax error, as SQL Server would
                if (e is not (SqlError or SqliteException or InvalidOperationException)) Console.Error.WriteLine($"not understood: {string.Join(" ", s)}: {e}");
                var err = e as SqlError ?? (e is SqliteException or InvalidOperationException ? Map(e.Message) : new SqlError(102, $"Incorrect syntax near '{s[^1]}'.", 15));
                results.Add(new Result { Error = err });
                // as in SQL Server, these end only their statement; the others end the batch
                if (err.Number is not (2714 or 2705 or 2627 or 515 or 3701 or 1779 or 1505 or 1801 or 4924 or 4922 or 3728 or 544 or 213)) return false;
            }
            j++;
        }
        return true;
    }

    static SqlError Map(string msg)
    {
        var m = Regex.Match(msg, @"^SQLite Error \d+: '(.*)'\.?$", RegexOptions.Singleline); if (m.Success) msg = m.Groups[1].Value;
        string Arg(string pfx) => msg.Substring(msg.IndexOf(pfx) + pfx.Length).Trim();
        if (msg.StartsWith("no such table: ")) return new SqlError(208, $"Invalid object name '{Arg("table: ")}'.");
        if (msg.StartsWith("no such column: ")) return new SqlError(207, $"Invalid column name '{Arg("column: ").Split('.').Last().Trim('"')}'.");
        if (msg.StartsWith("ambiguous column name: ")) return new SqlError(209, $"Ambiguous column name '{Arg("name: ").Split('.').Last()}'.");
        if (Regex.Match(msg, @"^(?:table|index|trigger|view) [""`]?(.*?)[""`]? already exists") is { Success: true } x) return new SqlError(2714, $"There is already an object named '{x.Groups[1].Value}' in the database.");
        if (msg.StartsWith("duplicate column name: ")) return new SqlError(2705, $"Column names in each table must be unique. Column name '{Arg("name: ")}' is specified more than once.");
        // Any unique-index violation is reported as a PRIMARY KEY violation named PK_ plus the
        // table name. SQL Server names the actual constraint, says UNIQUE KEY for unique
        // constraints, and uses error 2601 for a unique index that is not a constraint.
        if (msg.StartsWith("UNIQUE constraint failed: ")) { var t = Arg("failed: ").Split('.')[0]; return new SqlError(2627, $"Violation of PRIMARY KEY constraint 'PK_{t}'. Cannot insert duplicate key in object 'dbo.{t}'.", 14); }
        if (msg.StartsWith("NOT NULL constraint failed: ")) { var p = Arg("failed: ").Split('.'); return new SqlError(515, $"Cannot insert the value NULL into column '{p.Last()}', table 'dbo.{p[0]}'; column does not allow nulls. INSERT fails."); }
        if (Regex.Match(msg, @"near ""(.*)"": syntax error") is { Success: true } y) return new SqlError(102, $"Incorrect syntax near '{y.Groups[1].Value}'.", 15);
        if (msg.Contains("Must add values for the following parameters")) return new SqlError(137, $"Must declare the scalar variable \"{Regex.Match(msg, @"@\w+").Value}\".", 15);
        if (msg.StartsWith("Conversion failed when converting")) return new SqlError(245, msg);
        if (msg.StartsWith("Error converting data type")) return new SqlError(8114, msg);
        if (msg.Contains("is not a recognized datepart option")) return new SqlError(155, msg, 15);
        return new SqlError(50000, msg);
    }

    // ---------- metadata ----------

    static TableInfo Table(SqliteConnection c, string name)
    {
        string key = c.DataSource + "|" + name;
        if (tables.TryGetValue(key, out var ti)) return ti;
        if (Scalar(c, "SELECT name FROM sqlite_master WHERE type='table' AND name = @n COLLATE NOCASE", ("@n", name)) is not string real) return tables[key] = null;
        ti = new TableInfo { Name = real };
        using (var cmd = c.CreateCommand())
        {
            cmd.CommandText = $"SELECT name, type, \"notnull\", dflt_value, pk FROM pragma_table_info({Lex.Lit(real)})";
            using var r = cmd.ExecuteReader();
            while (r.Read())
            {
                var ci = new ColInfo { Name = r.GetString(0), Decl = r.GetString(1), NotNull = r.GetInt64(2) != 0, Default = r.IsDBNull(3) ? null : r.GetString(3) };
                ti.Cols.Add(ci); if (r.GetInt64(4) > 0) ti.Keys.Add(ci.Name);
                if (ci.Decl.Contains("identity", StringComparison.OrdinalIgnoreCase)) ti.Identity = ci;
            }
        }
        if (ti.Keys.Count == 0)
        {
            using var cmd = c.CreateCommand();
            cmd.CommandText = $"SELECT ii.name FROM pragma_index_list({Lex.Lit(real)}) il, pragma_index_info(il.name) ii WHERE il.\"unique\" = 1 AND il.name = (SELECT name FROM pragma_index_list({Lex.Lit(real)}) WHERE \"unique\" = 1 ORDER BY (origin = 'pk') DESC, seq LIMIT 1)";
            using var r = cmd.ExecuteReader();
            while (r.Read()) ti.Keys.Add(r.GetString(0));
        }
        return tables[key] = ti;
    }

    static Kind KindOf(string decl)
    {
        var d = decl.ToLowerInvariant();
        if (d.StartsWith("date") || d.StartsWith("smalldatetime")) return Kind.Date;
        if (d.Contains("char") || d.Contains("text") || d.StartsWith("uniqueidentifier") || d.StartsWith("xml")) return Kind.Str;
        if (d.Contains("int") || d.StartsWith("float") || d.StartsWith("real") || d.StartsWith("numeric") || d.StartsWith("decimal") || d.Contains("money") || d.StartsWith("bit")) return Kind.Num;
        return Kind.Unknown;
    }

    static bool IsText(string decl) => KindOf(decl) == Kind.Str;

    static Col ColFor(string decl)
    {
        var d = decl.ToLowerInvariant(); var c = new Col();
        var m = Regex.Match(d, @"\((\d+)(?:\s*,\s*(\d+))?\)");
        string b = Regex.Match(d, @"^\w+").Value;
        c.Type = b switch
        {
            "bigint" => ColType.BigInt, "int" or "integer" => ColType.Int, "smallint" => ColType.SmallInt, "tinyint" => ColType.TinyInt, "bit" => ColType.Bit,
            "float" or "real" or "double" => ColType.Float, "numeric" or "decimal" => ColType.Decimal, "money" or "smallmoney" => ColType.Money,
            "datetime" or "smalldatetime" or "date" or "datetime2" => ColType.DateTime, "varbinary" or "binary" or "image" or "timestamp" or "blob" => ColType.VarBinary,
            "ntext" or "text" or "xml" => ColType.NText,
            _ => d.Contains("max") ? ColType.NText : ColType.NVarChar
        };
        if (m.Success && c.Type == ColType.Decimal) { c.Prec = byte.Parse(m.Groups[1].Value); c.Scale = m.Groups[2].Success ? byte.Parse(m.Groups[2].Value) : (byte)0; }
        else if (m.Success && c.Type == ColType.NVarChar) c.Size = int.Parse(m.Groups[1].Value);
        if (c.Type == ColType.NVarChar && c.Size > 4000) c.Type = ColType.NText;
        return c;
    }

    static Tx NewTx(Ctx ctx, List<Tok> s)
    {
        var tx = new Tx(s) { Identity = ctx.S.Identity, DbName = ctx.S.Database };
        var kinds = new Dictionary<string, (Kind, bool)>(StringComparer.OrdinalIgnoreCase);
        foreach (var t in s.Where(t => t.K is K.Name or K.Word).Select(t => t.S).Distinct(StringComparer.OrdinalIgnoreCase))
        {
            if (t.Length > 128 || Table(ctx.C, t) is not TableInfo ti) continue;
            foreach (var c in ti.Cols)
            {
                var k = KindOf(c.Decl);
                kinds[c.Name] = kinds.TryGetValue(c.Name, out var o) && o.Item1 != k ? (Kind.Unknown, true) : (k, true);
            }
        }
        tx.ColKind = n => kinds.TryGetValue(n, out var k) ? k : (Kind.Unknown, false);
        tx.ParamKind = n => ctx.ByName.TryGetValue(n, out var p) ? p.Type switch
        {
            ColType.DateTime => Kind.Date, ColType.NVarChar or ColType.NText => Kind.Str, ColType.VarBinary => Kind.Unknown, _ => Kind.Num
        } : Kind.Unknown;
        return tx;
    }

    static SqliteCommand Cmd(Ctx ctx, string sql)
    {
        var cmd = ctx.C.CreateCommand(); cmd.CommandText = sql;
        if (Trace) Console.WriteLine("  sqlite: " + sql);
        foreach (Match m in Regex.Matches(Regex.Replace(sql, "'[^']*'", ""), @"@(\w+)"))
        {
            string n = m.Groups[1].Value;
            if (cmd.Parameters.Contains("@" + n)) continue;
            if (!ctx.ByName.TryGetValue(n, out var p)) throw new SqlError(137, $"Must declare the scalar variable \"@{n}\".", 15);
            cmd.Parameters.AddWithValue("@" + n, Values.Bind(p.Value));
        }
        return cmd;
    }

    // ---------- statements ----------

    static Result Stmt(Ctx ctx, List<Tok> s)
    {
        var sess = ctx.S; string w0 = s[0].S.ToUpperInvariant(), w1 = s.Count > 1 ? s[1].S.ToUpperInvariant() : "";
        if (w0 == "SET")
        {
            bool on = s.Count > 2 && s[2].Is("ON");
            if (w1 == "FMTONLY") sess.FmtOnly = on; else if (w1 == "NO_BROWSETABLE") sess.BrowseMode = on;
            else if (w1 == "IDENTITY_INSERT") sess.IdentityInsert = s[^1].Is("ON");
            return null;
        }
        if (w0 == "USE")
        {
            string db = FindDatabase(s[1].S) ?? throw new SqlError(911, $"Database '{s[1].S}' does not exist. Make sure that the name is entered correctly.");
            string old = sess.Database; sess.Database = db; return new Result { OldDb = old };
        }
        if (w0 is "CREATE" or "ALTER" or "DROP" && w1 == "DATABASE" || w0 is "BACKUP" or "RESTORE") return Server(ctx, s);
        ctx.C = Conn(sess.Database);
        var tx = NewTx(ctx, s);
        if (w0 == "SELECT")
        {
            var sql = tx.Select(0, s.Count);
            if (tx.UsesDbList) FillDbList(ctx.C, sess.Database);
            var res = Query(ctx, sql, tx, sess.FmtOnly, sess.BrowseMode);
            return sess.BrowseMode ? HiddenKeys(ctx, s, res) ?? res : res;
        }
        if (sess.FmtOnly) return null;
        switch (w0)
        {
            case "INSERT": return Insert(ctx, s, tx);
            case "UPDATE": return NonQuery(ctx, Update(ctx, s, tx), 0xC5);
            case "DELETE": return NonQuery(ctx, Delete(ctx, s, tx), 0xC4);
            // TRUNCATE runs here as a plain DELETE, so any row triggers on the table fire and the
            // deleted row count is returned. SQL Server's TRUNCATE TABLE fires no DELETE triggers.
            case "TRUNCATE": return NonQuery(ctx, "DELETE FROM " + Lex.Q(TableName(s, 2, out _)), 0xC4);
            case "CREATE" when w1 == "TABLE": return CreateTable(ctx, s, tx);
            case "CREATE" when w1 == "TRIGGER": return CreateTrigger(ctx, s);
            case "CREATE" when s.Any(t => t.Is("INDEX")): return CreateIndex(ctx, s);
            case "ALTER" when w1 == "TABLE": return AlterTable(ctx, s, tx);
            case "DROP": return Drop(ctx, s);
            case "EXEC" or "EXECUTE": return Proc(ctx, s);
        }
        throw new SqlError(102, $"Incorrect syntax near '{s[0].S}'.", 15);
    }

    static Result NonQuery(Ctx ctx, string sql, byte cmdCode)
    {
        using var cmd = Cmd(ctx, sql);
        int n = cmd.ExecuteNonQuery();
        return new Result { Count = n, CurCmd = cmdCode };
    }

    static void Ddl(Ctx ctx, string sql) { tables.Clear(); using var cmd = Cmd(ctx, sql); cmd.ExecuteNonQuery(); tables.Clear(); }

    static Result Query(Ctx ctx, string sql, Tx tx, bool schemaOnly = false, bool keyInfo = false)
    {
        using var cmd = Cmd(ctx, sql);
        using var r = cmd.ExecuteReader();
        var res = new Result { Cols = new List<Col>(), KeyInfo = keyInfo };
        int n = r.FieldCount;
        var schema = r.GetSchemaTable();
        var decls = new string[n]; var bases = new (string t, string c)[n];
        for (int i = 0; i < n; i++)
        {
            var row = schema.Rows[i];
            if (row["BaseTableName"] is string bt && bt != "" && row["BaseColumnName"] is string bc && Table(ctx.C, bt) is TableInfo ti && ti.Cols.FirstOrDefault(x => x.Name.Equals(bc, StringComparison.OrdinalIgnoreCase)) is ColInfo ci)
            { decls[i] = ci.Decl; bases[i] = (ti.Name, ci.Name); }
        }
        while (r.Read()) { var v = new object[n]; r.GetValues(v); for (int i = 0; i < n; i++) if (v[i] is DBNull) v[i] = null; if (!schemaOnly) res.Rows.Add(v); }
        for (int i = 0; i < n; i++)
        {
            Col c;
            if (decls[i] != null)
            {
                c = ColFor(decls[i]); c.Table = bases[i].t; c.BaseName = bases[i].c;
                var ti = Table(ctx.C, bases[i].t); c.Key = ti.Keys.Contains(bases[i].c); c.Identity = ti.Identity?.Name == bases[i].c;
                c.Nullable = !ti.Cols.First(x => x.Name == bases[i].c).NotNull;
            }
            else c = Infer(res.Rows.Select(x => x[i]));
            string name = r.GetName(i);
            if (decls[i] == null && !sql.Contains(Lex.Q(name)) && (name.Contains('(') || name.Contains(' ') || name.Contains('\'') || Regex.IsMatch(name, @"^[-\d.]+$") || name == "NULL")) name = "";
            c.Name = name;
            res.Cols.Add(c);
        }
        res.Count = res.Rows.Count;
        return res;
    }

    // Browse mode (key info): key columns of a table the SELECT leaves out come after its own columns as
    // hidden columns, as SQL Server adds them; a result without them would pass part of a key for the key.
    static Result HiddenKeys(Ctx ctx, List<Tok> s, Result res)
    {
        int from = Lex.Find(s, 1, s.Count, "FROM");
        if (from < 0 || s[1].Is("DISTINCT") || Lex.Find(s, 1, s.Count, "GROUP", "UNION", "EXCEPT", "INTERSECT") >= 0) return null;
        var more = new List<Tok>(); int n = 0;
        foreach (var t in res.Cols.Where(c => c.Table != null).Select(c => c.Table).Distinct(StringComparer.OrdinalIgnoreCase))
        {
            int at = from + 1;
            while (at < s.Count && !(s[at].K is K.Name or K.Word && s[at].S.Equals(t, StringComparison.OrdinalIgnoreCase) && (at + 1 == s.Count || s[at + 1].K != K.Dot))) at++;
            if (at == s.Count) continue;
            int q = at + 1; if (q < s.Count && s[q].Is("AS")) q++;
            string alias = q < s.Count && (s[q].K == K.Name || s[q].K == K.Word && !Regex.IsMatch(s[q].S, @"^(WHERE|INNER|LEFT|RIGHT|FULL|OUTER|CROSS|JOIN|ON|ORDER|GROUP|HAVING|WITH|UNION)$", RegexOptions.IgnoreCase)) ? s[q].S : t;
            foreach (var k in Table(ctx.C, t).Keys.Where(k => !res.Cols.Any(c => t.Equals(c.Table, StringComparison.OrdinalIgnoreCase) && k.Equals(c.BaseName, StringComparison.OrdinalIgnoreCase))))
            { more.AddRange(new[] { new Tok(K.Comma, ","), new Tok(K.Name, alias), new Tok(K.Dot, "."), new Tok(K.Name, k) }); n++; }
        }
        if (n == 0) return null;
        var s2 = s.Take(from).Concat(more).Concat(s.Skip(from)).ToList(); var tx = NewTx(ctx, s2);
        Result r;
        try { r = Query(ctx, tx.Select(0, s2.Count), tx, ctx.S.FmtOnly, true); } catch (SqliteException) { return null; }
        foreach (var c in r.Cols.Skip(r.Cols.Count - n)) c.Hidden = true;
        return r;
    }

    static Col Infer(IEnumerable<object> vals)
    {
        var vs = vals.Where(v => v != null).ToList(); var c = new Col();
        if (vs.Count == 0) c.Type = ColType.NVarChar;
        else if (vs.All(v => v is long)) c.Type = vs.All(v => (long)v is >= int.MinValue and <= int.MaxValue) ? ColType.Int : ColType.BigInt;
        else if (vs.All(v => v is long or double)) c.Type = ColType.Float;
        else if (vs.All(v => v is byte[])) c.Type = ColType.VarBinary;
        else if (vs.All(v => v is string s && Regex.IsMatch(s, @"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$"))) c.Type = ColType.DateTime;
        else { c.Type = ColType.NVarChar; if (vs.Any(v => Values.Text(v).Length > 4000)) c.Type = ColType.NText; }
        return c;
    }

    static string TableName(List<Tok> s, int p, out int next)
    {
        var parts = new List<string> { s[p].S }; p++;
        while (p < s.Count && s[p].K == K.Dot) { p++; if (p < s.Count && s[p].K == K.Dot) { parts.Add(""); continue; } if (p < s.Count) { parts.Add(s[p].S); p++; } }
        next = p; return Tx.Strip(parts).Last();
    }

    static TableInfo MustTable(Ctx ctx, string name) => Table(ctx.C, name) ?? throw new SqlError(208, $"Invalid object name '{name}'.");

    static Result Insert(Ctx ctx, List<Tok> s, Tx tx)
    {
        int p = 1; if (s[p].Is("INTO")) p++;
        var ti = MustTable(ctx, TableName(s, p, out p));
        List<string> cols;
        if (p < s.Count && s[p].K == K.LP) { int e = Lex.Match(s, p); cols = Lex.Items(s, p + 1, e).Select(x => Tx.Strip(s.Skip(x.Item1).Take(x.Item2 - x.Item1).Where(t => t.K != K.Dot).Select(t => t.S).ToList()).Last()).ToList(); p = e + 1; }
        else cols = ti.Cols.Where(c => c != ti.Identity).Select(c => c.Name).ToList();
        foreach (var c in cols) if (!ti.Cols.Any(x => x.Name.Equals(c, StringComparison.OrdinalIgnoreCase))) throw new SqlError(207, $"Invalid column name '{c}'.");
        if (ti.Identity != null && cols.Contains(ti.Identity.Name, StringComparer.OrdinalIgnoreCase) && !ctx.S.IdentityInsert)
            throw new SqlError(544, $"Cannot insert explicit value for identity column in table '{ti.Name}' when IDENTITY_INSERT is set to OFF.");
        string head = $"INSERT INTO {Lex.Q(ti.Name)} ({string.Join(", ", cols.Select(Lex.Q))}) ";
        string sql;
        if (s[p].Is("VALUES"))
        {
            var rows = new List<string>(); p++;
            while (p < s.Count && s[p].K == K.LP)
            {
                int e = Lex.Match(s, p); var items = Lex.Items(s, p + 1, e);
                if (items.Count != cols.Count) throw new SqlError(213, "Column name or number of supplied values does not match table definition.");
                rows.Add("(" + string.Join(", ", items.Select((x, k) => Wrap(ti, cols[k], tx.Seq(x.Item1, x.Item2)))) + ")");
                p = e + 1; if (p < s.Count && s[p].K == K.Comma) p++;
            }
            sql = head + "VALUES " + string.Join(", ", rows);
        }
        else if (s[p].Is("DEFAULT")) sql = $"INSERT INTO {Lex.Q(ti.Name)} DEFAULT VALUES";
        else sql = head + tx.Select(p, s.Count);
        var res = NonQuery(ctx, sql, 0xC3);
        if (ti.Identity != null && res.Count > 0) ctx.S.Identity = Convert.ToInt64(Scalar(ctx.C, $"SELECT {Lex.Q(ti.Identity.Name)} FROM {Lex.Q(ti.Name)} WHERE rowid = last_insert_rowid()"));
        return res;
    }

    static string Wrap(TableInfo ti, string col, string expr) =>
        ti.Cols.FirstOrDefault(c => c.Name.Equals(col, StringComparison.OrdinalIgnoreCase)) is ColInfo ci && KindOf(ci.Decl) == Kind.Date ? $"tconv({Lex.Lit(Regex.Match(ci.Decl, @"^\w+").Value)}, {expr})" : expr;

    static string Update(Ctx ctx, List<Tok> s, Tx tx)
    {
        string target = TableName(s, 1, out int p);
        if (!s[p].Is("SET")) throw new SqlError(102, $"Incorrect syntax near '{s[p].S}'.", 15);
        int from = Lex.Find(s, p + 1, s.Count, "FROM"), where = Lex.Find(s, p + 1, s.Count, "WHERE");
        int setEnd = from >= 0 ? from : where >= 0 ? where : s.Count;
        string alias = null, fromSql = "", whereSql = where >= 0 ? tx.Seq(where + 1, s.Count) : null;
        if (from >= 0)
        {
            int fromEnd = where >= 0 ? where : s.Count;
            // the target may be named again (or by its alias) as the first table of FROM
            string first = TableName(s, from + 1, out int q); string firstAlias = null;
            if (q < fromEnd && s[q].Is("AS")) q++;
            if (q < fromEnd && s[q].K is K.Word or K.Name && !s[q].Is("INNER") && !s[q].Is("LEFT") && !s[q].Is("JOIN") && !s[q].Is("WHERE") && !s[q].Is("CROSS")) { firstAlias = s[q].S; q++; }
            if (first.Equals(target, StringComparison.OrdinalIgnoreCase) || (firstAlias ?? "").Equals(target, StringComparison.OrdinalIgnoreCase))
            {
                if (firstAlias != null) { alias = firstAlias; target = first; }
                if (q >= fromEnd) fromSql = "";
                else if (s[q].K == K.Comma) fromSql = " FROM " + tx.Seq(q + 1, fromEnd);
                else
                {
                    int on = Lex.Find(s, q, fromEnd, "ON"); int j = q; while (!s[j].Is("JOIN")) j++;
                    int next = Lex.Find(s, on + 1, fromEnd, "INNER", "LEFT", "RIGHT", "JOIN", "CROSS", "FULL"); if (next < 0) next = fromEnd;
                    string cond = tx.Seq(on + 1, next);
                    fromSql = " FROM " + tx.Seq(j + 1, on) + (next < fromEnd ? " " + tx.Seq(next, fromEnd) : "");
                    whereSql = whereSql == null ? cond : $"({cond}) AND ({whereSql})";
                }
            }
            else fromSql = " FROM " + tx.Seq(from + 1, fromEnd);
        }
        var ti = Table(ctx.C, target) ?? (ctx.InTrigger ? new TableInfo { Name = target } : throw new SqlError(208, $"Invalid object name '{target}'."));
        var sets = new List<string>();
        foreach (var (a, b) in Lex.Items(s, p + 1, setEnd))
        {
            int eq = a; while (eq < b && !s[eq].IsOp("=")) eq++;
            string col = Tx.Strip(s.Skip(a).Take(eq - a).Where(t => t.K != K.Dot).Select(t => t.S).ToList()).Last();
            sets.Add($"{Lex.Q(col)} = {Wrap(ti, col, tx.Seq(eq + 1, b))}");
        }
        return $"UPDATE {Lex.Q(ti.Name)}{(alias != null ? " AS " + Lex.Q(alias) : "")} SET {string.Join(", ", sets)}{fromSql}{(whereSql != null ? " WHERE " + whereSql : "")}";
    }

    static string Delete(Ctx ctx, List<Tok> s, Tx tx)
    {
        int p = 1; if (s[p].Is("FROM")) p++;
        string dt = TableName(s, p, out p);
        var ti = Table(ctx.C, dt) ?? (ctx.InTrigger ? new TableInfo { Name = dt } : throw new SqlError(208, $"Invalid object name '{dt}'."));
        return $"DELETE FROM {Lex.Q(ti.Name)}" + (p < s.Count ? " " + tx.Seq(p, s.Count) : "");
    }

    // ---------- DDL ----------

    static string TypeDecl(List<Tok> s, ref int p)
    {
        string t = s[p].S.ToLowerInvariant(); p++;
        if (p < s.Count && s[p].K is K.Word && s[p].Is("PRECISION")) p++;
        if (p < s.Count && s[p].K == K.LP)
        {
            int e = Lex.Match(s, p);
            var args = s.Skip(p + 1).Take(e - p - 1).Where(x => x.K != K.Comma).Select(x => x.S).ToList();
            t += args.Any(a => a.Equals("max", StringComparison.OrdinalIgnoreCase)) ? " max" : "(" + string.Join(",", args) + ")";
            p = e + 1;
        }
        return t;
    }

    // column definition -> (column, identity, key?, identity seed) ; p..b
    static (ColInfo col, bool identity, bool key, long seed) ColumnDef(List<Tok> s, int p, int b, Tx tx)
    {
        var ci = new ColInfo { Name = s[p].S }; p++;
        ci.Decl = TypeDecl(s, ref p); bool identity = false, key = false; long seed = 1;
        while (p < b)
        {
            var t = s[p];
            // Only the seed is read from IDENTITY(seed, increment), so the increment is always 1
            // here. SQL Server steps by the declared increment.
            if (t.Is("IDENTITY")) { identity = true; p++; if (p < b && s[p].K == K.LP) { int e = Lex.Match(s, p); if (e > p + 1) seed = long.Parse(s[p + 1].S); p = e + 1; } continue; }
            if (t.Is("NOT") && p + 1 < b && s[p + 1].Is("NULL")) { ci.NotNull = true; p += 2; continue; }
            if (t.Is("CONSTRAINT") || t.Is("COLLATE")) { p += 2; continue; }
            if (t.Is("DEFAULT"))
            {
                p++; int e = s[p].K == K.LP ? Lex.Match(s, p) + 1 : p + 1 < b && s[p + 1].K == K.LP ? Lex.Match(s, p + 1) + 1 : p + 1;
                string d = tx.Seq(p, e); p = e;
                ci.Default = d.Contains("getdate()") ? "(strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime'))" : d.StartsWith("(") ? d : "(" + d + ")";
                continue;
            }
            if (t.Is("PRIMARY") || t.Is("UNIQUE")) { key = true; p++; continue; }
            if (t.K == K.LP) { p = Lex.Match(s, p) + 1; continue; }
            p++;
        }
        if (identity) { ci.Decl += $" identity({seed},1)"; ci.NotNull = false; }
        return (ci, identity, key, seed);
    }

    static string Def(ColInfo c) => $"{Lex.Q(c.Name)} {c.Decl}{(IsText(c.Decl) ? " COLLATE TSQL" : "")}{(c.NotNull ? " NOT NULL" : "")}{(c.Default != null ? " DEFAULT " + (c.Default.StartsWith("(") ? c.Default : "(" + c.Default + ")") : "")}";

    static void IdentityTrigger(Ctx ctx, string table, ColInfo c)
    {
        var m = Regex.Match(c.Decl, @"identity\((-?\d+)"); long seed = m.Success ? long.Parse(m.Groups[1].Value) : 1;
        // New identity values are MAX(column) + 1, or the seed on an empty table. Deleting the
        // highest row therefore lets its value be handed out again. SQL Server keeps counting from
        // the last value issued and does not reuse it.
        Ddl(ctx, $"CREATE TRIGGER {Lex.Q("__id_" + table)} AFTER INSERT ON {Lex.Q(table)} FOR EACH ROW WHEN NEW.{Lex.Q(c.Name)} IS NULL BEGIN UPDATE {Lex.Q(table)} SET {Lex.Q(c.Name)} = (SELECT IFNULL(MAX({Lex.Q(c.Name)}) + 1, {seed}) FROM {Lex.Q(table)}) WHERE rowid = NEW.rowid; END");
    }

    // [CONSTRAINT name] PRIMARY KEY|UNIQUE [CLUSTERED] (cols) -> unique index
    static (string name, List<string> cols) KeyDef(List<Tok> s, int p, int b, string table)
    {
        string name = null;
        if (s[p].Is("CONSTRAINT")) { name = s[p + 1].S; p += 2; }
        if (!(s[p].Is("PRIMARY") || s[p].Is("UNIQUE"))) return (null, null);
        bool pk = s[p].Is("PRIMARY");
        while (p < b && s[p].K != K.LP) p++;
        int e = Lex.Match(s, p);
        var cols = Lex.Items(s, p + 1, e).Select(x => s[x.Item1].S).ToList();
        return (name ?? (pk ? "PK_" : "UQ_") + table, cols);
    }

    // a column's "[CONSTRAINT name] PRIMARY KEY|UNIQUE [CLUSTERED] (cols)" is the table's key on those
    // columns (as SQL Server takes it, also without a comma before it): where it starts, else b
    static int ColumnListKey(List<Tok> s, int a, int b)
    {
        int k = Lex.Find(s, a + 1, b, "PRIMARY", "UNIQUE"); if (k < 0) return b;
        int q = k + 1; while (q < b && (s[q].Is("KEY") || s[q].Is("CLUSTERED") || s[q].Is("NONCLUSTERED"))) q++;
        if (q >= b || s[q].K != K.LP) return b;
        return k >= 2 && s[k - 2].Is("CONSTRAINT") ? k - 2 : k;
    }

    static void KeyIndex(Ctx ctx, string table, string name, List<string> cols)
    {
        if (Scalar(ctx.C, "SELECT name FROM sqlite_master WHERE name = @n COLLATE NOCASE", ("@n", name)) != null) throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
        try { Ddl(ctx, $"CREATE UNIQUE INDEX {Lex.Q(name)} ON {Lex.Q(table)} ({string.Join(", ", cols.Select(Lex.Q))})"); }
        catch (SqliteException e) when (e.Message.Contains("UNIQUE")) { throw new SqlError(1505, $"The CREATE UNIQUE INDEX statement terminated because a duplicate key was found for the object name 'dbo.{table}' and the index name '{name}'."); }
    }

    static Result CreateTable(Ctx ctx, List<Tok> s, Tx tx)
    {
        string name = TableName(s, 2, out int p);
        if (Scalar(ctx.C, "SELECT name FROM sqlite_master WHERE name = @n COLLATE NOCASE", ("@n", name)) != null) throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
        int e = Lex.Match(s, p);
        var cols = new List<ColInfo>(); var keys = new List<(string, List<string>)>(); ColInfo ident = null;
        foreach (var (a, b) in Lex.Items(s, p + 1, e))
        {
            // FOREIGN KEY and CHECK table constraints get a null name from KeyDef and are dropped
            // here, so nothing enforces them. SQL Server enforces both.
            if (s[a].Is("CONSTRAINT") || s[a].Is("PRIMARY") || s[a].Is("UNIQUE") || s[a].Is("FOREIGN") || s[a].Is("CHECK"))
            { var k = KeyDef(s, a, b, name); if (k.name != null) keys.Add(k); continue; }
            int kc = ColumnListKey(s, a, b);
            if (kc < b) keys.Add(KeyDef(s, kc, b, name));
            var d = ColumnDef(s, a, kc, tx); cols.Add(d.col);
            if (d.identity) ident = d.col;
            if (d.key) keys.Add(("PK_" + name, new List<string> { d.col.Name }));
        }
        if (cols.GroupBy(c => c.Name, StringComparer.OrdinalIgnoreCase).FirstOrDefault(g => g.Count() > 1) is { } dup)
            throw new SqlError(2705, $"Column names in each table must be unique. Column name '{dup.Key}' in table '{name}' is specified more than once.");
        Ddl(ctx, $"CREATE TABLE {Lex.Q(name)} ({string.Join(", ", cols.Select(Def))})");
        foreach (var (kn, kc) in keys) KeyIndex(ctx, name, kn, kc);
        if (ident != null) IdentityTrigger(ctx, name, ident);
        return new Result();
    }

    static Result AlterTable(Ctx ctx, List<Tok> s, Tx tx)
    {
        var ti = MustTable(ctx, TableName(s, 2, out int p));
        if (s[p].Is("WITH")) p += 2;
        if (s[p].Is("ADD"))
        {
            foreach (var (a, b) in Lex.Items(s, p + 1, s.Count))
            {
                ti = MustTable(ctx, ti.Name);
                if (s[a].Is("CONSTRAINT") || s[a].Is("PRIMARY") || s[a].Is("UNIQUE"))
                {
                    var k = KeyDef(s, a, b, ti.Name);
                    if (k.name == null) continue;
                    if (s.Skip(a).Take(b - a).Any(t => t.Is("PRIMARY")) && Scalar(ctx.C, $"SELECT name FROM pragma_index_list({Lex.Lit(ti.Name)}) WHERE \"unique\" = 1 AND (name LIKE 'PK%' OR origin = 'pk')") != null)
                        throw new SqlError(1779, $"Table '{ti.Name}' already has a primary key defined on it.");
                    KeyIndex(ctx, ti.Name, k.name, k.cols); continue;
                }
                var d = ColumnDef(s, a, b, tx);
                if (ti.Cols.Any(c => c.Name.Equals(d.col.Name, StringComparison.OrdinalIgnoreCase)))
                    throw new SqlError(2705, $"Column names in each table must be unique. Column name '{d.col.Name}' in table '{ti.Name}' is specified more than once.");
                // A column added without a default, or with a getdate() default, is made nullable
                // here and loses the getdate() default. SQL Server keeps NOT NULL and the default,
                // and refuses a NOT NULL column without a default on a table that has rows.
                if (d.col.Default == null || d.col.Default.Contains("strftime")) { d.col.NotNull = false; if (d.col.Default?.Contains("strftime") == true) d.col.Default = null; }
                Ddl(ctx, $"ALTER TABLE {Lex.Q(ti.Name)} ADD COLUMN {Def(d.col)}");
                if (d.identity)
                {
                    Ddl(ctx, $"UPDATE {Lex.Q(ti.Name)} SET {Lex.Q(d.col.Name)} = rowid - (SELECT MIN(rowid) FROM {Lex.Q(ti.Name)}) + {d.seed}");
                    IdentityTrigger(ctx, ti.Name, d.col);
                }
                if (d.key) KeyIndex(ctx, ti.Name, "PK_" + ti.Name, new List<string> { d.col.Name });
            }
            return new Result();
        }
        if (s[p].Is("ALTER") && s[p + 1].Is("COLUMN"))
        {
            var d = ColumnDef(s, p + 2, s.Count, tx);
            var old = ti.Cols.FirstOrDefault(c => c.Name.Equals(d.col.Name, StringComparison.OrdinalIgnoreCase)) ?? throw new SqlError(4922, $"ALTER TABLE ALTER COLUMN {d.col.Name} failed because column '{d.col.Name}' does not exist in table '{ti.Name}'.");
            if (old.Decl.Contains("identity") && !d.col.Decl.Contains("identity")) d.col.Decl += Regex.Match(old.Decl, @" identity\(.*\)").Value;
            Rebuild(ctx, ti, cols => cols.Select(c => c == old ? new ColInfo { Name = old.Name, Decl = d.col.Decl, NotNull = d.col.NotNull, Default = old.Default } : c).ToList());
            return new Result();
        }
        if (s[p].Is("DROP"))
        {
            if (s[p + 1].Is("CONSTRAINT"))
            {
                string cn = s[p + 2].S;
                if (Scalar(ctx.C, "SELECT name FROM sqlite_master WHERE type='index' AND name = @n COLLATE NOCASE", ("@n", cn)) is string idx) Ddl(ctx, $"DROP INDEX {Lex.Q(idx)}");
                else throw new SqlError(3728, $"'{cn}' is not a constraint.");
                return new Result();
            }
            int a = s[p + 1].Is("COLUMN") ? p + 2 : p + 1;
            var drop = Lex.Items(s, a, s.Count).Select(x => s[x.Item1].S).ToList();
            foreach (var dc in drop)
                if (!ti.Cols.Any(c => c.Name.Equals(dc, StringComparison.OrdinalIgnoreCase))) throw new SqlError(4924, $"ALTER TABLE DROP COLUMN failed because column '{dc}' does not exist in table '{ti.Name}'.");
            Rebuild(ctx, ti, cols => cols.Where(c => !drop.Contains(c.Name, StringComparer.OrdinalIgnoreCase)).ToList());
            return new Result();
        }
        throw new SqlError(102, $"Incorrect syntax near '{s[p].S}'.", 15);
    }

    static void Rebuild(Ctx ctx, TableInfo ti, Func<List<ColInfo>, List<ColInfo>> change)
    {
        var cols = change(ti.Cols);
        var extra = new List<string>();
        using (var cmd = ctx.C.CreateCommand())
        {
            cmd.CommandText = "SELECT sql FROM sqlite_master WHERE tbl_name = @t AND type IN ('index','trigger') AND sql IS NOT NULL";
            cmd.Parameters.AddWithValue("@t", ti.Name);
            using var r = cmd.ExecuteReader(); while (r.Read()) extra.Add(r.GetString(0));
        }
        string tmp = ti.Name + "__rebuild", keep = string.Join(", ", cols.Where(c => ti.Cols.Any(o => o.Name == c.Name)).Select(c => Lex.Q(c.Name)));
        Ddl(ctx, "BEGIN");
        try
        {
            Ddl(ctx, $"CREATE TABLE {Lex.Q(tmp)} ({string.Join(", ", cols.Select(Def))})");
            Ddl(ctx, $"INSERT INTO {Lex.Q(tmp)} ({keep}) SELECT {keep} FROM {Lex.Q(ti.Name)}");
            Ddl(ctx, $"DROP TABLE {Lex.Q(ti.Name)}");
            Ddl(ctx, $"ALTER TABLE {Lex.Q(tmp)} RENAME TO {Lex.Q(ti.Name)}");
            foreach (var x in extra) try { Ddl(ctx, x); } catch (SqliteException) { }
            Ddl(ctx, "COMMIT");
        }
        catch { Ddl(ctx, "ROLLBACK"); throw; }
    }

    static Result CreateIndex(Ctx ctx, List<Tok> s)
    {
        bool unique = s.Take(4).Any(t => t.Is("UNIQUE"));
        int i = s.FindIndex(t => t.Is("INDEX")); string name = s[i + 1].S;
        int on = i + 2; var table = TableName(s, on + 1, out int p);
        int e = Lex.Match(s, p);
        var cols = Lex.Items(s, p + 1, e).Select(x => Lex.Q(s[x.Item1].S));
        Ddl(ctx, $"CREATE {(unique ? "UNIQUE " : "")}INDEX {Lex.Q(name)} ON {Lex.Q(MustTable(ctx, table).Name)} ({string.Join(", ", cols)})");
        return new Result();
    }

    static Result Drop(Ctx ctx, List<Tok> s)
    {
        string what = s[1].S.ToUpperInvariant(); int p = 2;
        if (s.Count > 4 && s[2].Is("IF") && s[3].Is("EXISTS")) p = 4;
        while (p < s.Count)
        {
            string name = TableName(s, p, out p);
            string type = what switch { "TABLE" => "table", "TRIGGER" => "trigger", "INDEX" => "index", "VIEW" => "view", _ => throw new SqlError(102, $"Incorrect syntax near '{s[1].S}'.", 15) };
            if (Scalar(ctx.C, "SELECT name FROM sqlite_master WHERE type = @t AND name = @n COLLATE NOCASE", ("@t", type), ("@n", name)) is not string real)
                throw new SqlError(3701, $"Cannot drop the {type} '{name}', because it does not exist or you do not have permission.", 11);
            Ddl(ctx, $"DROP {what} {Lex.Q(real)}");
            if (p < s.Count && s[p].Is("ON")) p = s.Count;
            if (p < s.Count && s[p].K == K.Comma) p++;
        }
        return new Result();
    }

    // CREATE TRIGGER name ON table FOR|AFTER UPDATE[, ...] AS [BEGIN] [IF UPDATE(col) [BEGIN]] statements [END] [END]
    static Result CreateTrigger(Ctx ctx, List<Tok> s)
    {
        string name = TableName(s, 2, out int p);
        if (!s[p].Is("ON")) throw new SqlError(102, $"Incorrect syntax near '{s[p].S}'.", 15);
        var ti = MustTable(ctx, TableName(s, p + 1, out p));
        p++;
        var events = new List<string>();
        while (!s[p].Is("AS")) { if (s[p].K == K.Word && (s[p].Is("UPDATE") || s[p].Is("INSERT") || s[p].Is("DELETE"))) events.Add(s[p].S.ToUpperInvariant()); p++; }
        var body = s.Skip(p + 1).ToList();
        string ofCol = null;
        var stmts = Lex.Split(body).Where(x => !(x.Count == 1 && (x[0].Is("BEGIN") || x[0].Is("END")))).ToList();
        if (stmts.Count > 0 && stmts[0][0].Is("IF") && stmts[0].Count >= 5 && stmts[0][1].Is("UPDATE")) { ofCol = stmts[0][3].S; stmts.RemoveAt(0); }
        var sqls = new List<string>(); ctx.InTrigger = true;
        foreach (var st in stmts)
        {
            var tx = NewTx(ctx, st);
            sqls.Add(st[0].S.ToUpperInvariant() switch { "UPDATE" => Update(ctx, st, tx), "DELETE" => Delete(ctx, st, tx), _ => throw new SqlError(102, $"Incorrect syntax near '{st[0].S}'.", 15) });
        }
        ctx.InTrigger = false;
        if (Scalar(ctx.C, "SELECT name FROM sqlite_master WHERE name = @n COLLATE NOCASE", ("@n", name)) != null) throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
        int n = 0;
        // Each event becomes a SQLite FOR EACH ROW trigger that fires once per affected row, and
        // only UPDATE and DELETE statements are accepted in the body. SQL Server triggers fire
        // once per statement, see the inserted and deleted tables, and accept any statement.
        foreach (var ev in events)
            Ddl(ctx, $"CREATE TRIGGER {Lex.Q(n++ == 0 ? name : name + "__" + ev.ToLowerInvariant())} AFTER {ev}{(ev == "UPDATE" && ofCol != null ? " OF " + Lex.Q(ofCol) : "")} ON {Lex.Q(ti.Name)} FOR EACH ROW BEGIN {string.Join(" ", sqls.Select(x => x + ";"))} END");
        return new Result();
    }

    // ---------- server level: databases, backup, restore ----------

    // a path as the programs send it (backslashes, any case, as Mono's MONO_IOMAP lets them write it)
    static string HostPath(string p)
    {
        p = p.Trim();
        if (Path.DirectorySeparatorChar != '/') return p;
        p = p.Replace('\\', '/');
        if (File.Exists(p) || !p.StartsWith("/")) return p;
        string cur = "/";
        foreach (var part in p.Split('/', StringSplitOptions.RemoveEmptyEntries))
        {
            string next = Path.Combine(cur, part);
            if (!Path.Exists(next) && Directory.Exists(cur))
                next = Directory.EnumerateFileSystemEntries(cur).FirstOrDefault(e => Path.GetFileName(e).Equals(part, StringComparison.OrdinalIgnoreCase)) ?? next;
            cur = next;
        }
        return cur;
    }

    // the server-wide views a statement names (databases, files, logins, the users of database db) are filled from master
    static void FillDbList(SqliteConnection c, string db)
    {
        Exec(c, "DELETE FROM sys_databases"); Exec(c, "DELETE FROM sys_master_files");
        Exec(c, "DELETE FROM sys_sql_logins"); Exec(c, "DELETE FROM sys_database_principals");
        using (var cmd = master.CreateCommand())
        {
            cmd.CommandText = "SELECT rowid, name, defdb, NULL FROM syslogins UNION ALL SELECT rowid, name, NULL, 1 FROM sysusers WHERE db = @d";
            cmd.Parameters.AddWithValue("@d", db);
            using var r = cmd.ExecuteReader();
            while (r.Read())
                if (r.IsDBNull(3)) Exec(c, "INSERT INTO sys_sql_logins VALUES (@n, @i, 'S', 'SQL_LOGIN', @d)", ("@n", r.GetString(1)), ("@i", r.GetInt64(0)), ("@d", r.GetString(2)));
                else Exec(c, "INSERT INTO sys_database_principals VALUES (@n, @i, 'S', 'SQL_USER')", ("@n", r.GetString(1)), ("@i", r.GetInt64(0) + 4));
        }
        int id = 0;
        foreach (var (n, f) in Databases())
        {
            id++;
            // is_trustworthy_on and is_broker_enabled are always 1 in this stub. SQL Server
            // reports each database's actual settings, and TRUSTWORTHY is off by default for new
            // databases.
            Exec(c, "INSERT INTO sys_databases VALUES (@n, @i, @i, @f, @f, 'ONLINE', 1, 1)", ("@n", n), ("@i", id), ("@f", f));
            Exec(c, "INSERT INTO sys_master_files VALUES (@i, 1, @n, @f, 0, 'ROWS')", ("@n", n), ("@i", id), ("@f", f));
            Exec(c, "INSERT INTO sys_master_files VALUES (@i, 2, @n, @f, 1, 'LOG')", ("@n", n + "_log"), ("@i", id), ("@f", Path.ChangeExtension(f, null) + "_log.ldf"));
        }
    }

    // ---------- logins and database users ----------

    // The system procedures the programs call, with their parameters in order. Logins are rows of master's
    // syslogins, users rows of its sysusers for their database; sys.sql_logins and sys.database_principals
    // show them. They are kept, not checked when a client signs in.
    static readonly Dictionary<string, string[]> Procs = new(StringComparer.OrdinalIgnoreCase)
    {
        ["sp_addlogin"] = new[] { "loginame", "passwd", "defdb", "deflanguage", "sid", "encryptopt" },
        ["sp_password"] = new[] { "old", "new", "loginame" },
        ["sp_droplogin"] = new[] { "loginame" },
        ["sp_grantdbaccess"] = new[] { "loginame", "name_in_db" },
        ["sp_revokedbaccess"] = new[] { "name_in_db" },
        ["sp_addrolemember"] = new[] { "rolename", "membername" },
    };

    static Result Proc(Ctx ctx, List<Tok> s)
    {
        string proc = TableName(s, 1, out int p);
        if (!Procs.TryGetValue(proc, out var names)) throw new SqlError(2812, $"Could not find stored procedure '{proc}'.");
        var args = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        var items = Lex.Items(s, p, s.Count);
        for (int k = 0; k < items.Count; k++)
        {
            var (a, _) = items[k];
            string key = k < names.Length ? names[k] : null;
            if (s[a].K == K.Param && a + 1 < s.Count && s[a + 1].IsOp("=")) { key = s[a].S.TrimStart('@'); a += 2; }
            if (key == null || !names.Contains(key, StringComparer.OrdinalIgnoreCase)) throw new SqlError(8145, $"{(key == null ? "Too many arguments were" : "@" + key + " is not a parameter")} for procedure {proc}.");
            args[key] = s[a].Is("NULL") ? null : s[a].K == K.Param ? (ctx.ByName.TryGetValue(s[a].S.TrimStart('@').ToLowerInvariant(), out var v) ? v.Value == null ? null : Values.Text(v.Value) : Str(ctx, s[a])) : s[a].S;
        }
        string Arg(string n) => args.TryGetValue(n, out var v) ? v : null;
        bool IsLogin(string n) => n != null && Scalar(master, "SELECT name FROM syslogins WHERE name = @n", ("@n", n)) != null;
        bool IsUser(string n) => n != null && Scalar(master, "SELECT name FROM sysusers WHERE db = @d AND name = @n", ("@d", ctx.S.Database), ("@n", n)) != null;
        string login = Arg("loginame");
        switch (proc.ToLowerInvariant())
        {
            case "sp_addlogin":
                if (IsLogin(login)) throw new SqlError(15025, $"The server principal '{login}' already exists.");
                Exec(master, "INSERT INTO syslogins VALUES (@n, @p, @d)", ("@n", login), ("@p", Arg("passwd")), ("@d", Arg("defdb") ?? "master"));
                break;
            case "sp_password":
            // sp_droplogin deletes the login row even when database users in sysusers still name
            // it. SQL Server refuses to drop a login that is mapped to a user in any database.
            case "sp_droplogin":
                if (!IsLogin(login)) throw new SqlError(15151, $"Cannot {(proc.EndsWith("password", StringComparison.OrdinalIgnoreCase) ? "alter" : "drop")} the login '{login}', because it does not exist or you do not have permission.");
                if (proc.EndsWith("password", StringComparison.OrdinalIgnoreCase)) Exec(master, "UPDATE syslogins SET password = @p WHERE name = @n", ("@n", login), ("@p", Arg("new")));
                else Exec(master, "DELETE FROM syslogins WHERE name = @n", ("@n", login));
                break;
            case "sp_grantdbaccess":
                string user = Arg("name_in_db") ?? login;
                if (!IsLogin(login)) throw new SqlError(15007, $"'{login}' is not a valid login or you do not have permission.");
                if (IsUser(user)) throw new SqlError(15023, $"User, group, or role '{user}' already exists in the current database.");
                Exec(master, "INSERT INTO sysusers VALUES (@d, @n, @l, '')", ("@d", ctx.S.Database), ("@n", user), ("@l", login));
                break;
            case "sp_revokedbaccess":
                if (!IsUser(Arg("name_in_db"))) throw new SqlError(15008, $"User '{Arg("name_in_db")}' does not exist in the current database.");
                Exec(master, "DELETE FROM sysusers WHERE db = @d AND name = @n", ("@d", ctx.S.Database), ("@n", Arg("name_in_db")));
                break;
            // The role name is appended without checking that the role exists. SQL Server fails
            // sp_addrolemember for a role that is not in the current database.
            case "sp_addrolemember":
                if (!IsUser(Arg("membername"))) throw new SqlError(15410, $"User or role '{Arg("membername")}' does not exist in this database.");
                Exec(master, "UPDATE sysusers SET roles = roles || @r || ';' WHERE db = @d AND name = @n", ("@d", ctx.S.Database), ("@n", Arg("membername")), ("@r", Arg("rolename")));
                break;
        }
        return new Result();
    }

    static string Str(Ctx ctx, Tok t) => t.K == K.Param ? (ctx.ByName.TryGetValue(t.S.TrimStart('@').ToLowerInvariant(), out var p) ? Values.Text(p.Value) : throw new SqlError(137, $"Must declare the scalar variable \"{t.S}\".", 15)) : t.S;

    static Result Server(Ctx ctx, List<Tok> s)
    {
        string verb = s[0].S.ToUpperInvariant(); string db = s[2].S;
        if (ctx.S.FmtOnly) return null;
        string known = FindDatabase(db);
        switch (verb)
        {
            case "CREATE":
                {
                    if (known != null) throw new SqlError(1801, $"Database '{db}' already exists. Choose a different database name.");
                    int fn = s.FindIndex(t => t.Is("FILENAME"));
                    bool attach = s.Any(t => t.Is("ATTACH") || t.Is("ATTACH_REBUILD_LOG"));
                    string file;
                    if (attach)
                    {
                        if (fn < 0) throw new SqlError(1813, $"Could not open new database '{db}'. CREATE DATABASE is aborted.");
                        file = HostPath(Str(ctx, s[fn + 2]));
                        if (!File.Exists(file)) throw new SqlError(5120, $"Unable to open the physical file \"{file}\". Operating system error 2: \"2(The system cannot find the file specified.)\".");
                        using (var probe = new SqliteConnection($"Data Source={file};Pooling=False;Mode=ReadOnly"))
                        {
                            try { probe.Open(); Scalar(probe, "SELECT count(*) FROM sqlite_master"); }
                            catch (SqliteException) { throw new SqlError(5172, $"The header for file '{file}' is not a valid database file header."); }
                        }
                    }
                    else
                    {
                        file = fn >= 0 ? HostPath(Str(ctx, s[fn + 2])) : Path.Combine(DataDir, db + ".mdf");
                        if (File.Exists(file)) throw new SqlError(5170, $"Cannot create file '{file}' because it already exists. Change the file path or the file name, and retry the operation.");
                        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(file)));
                        Open(file, db, true).Dispose();
                    }
                    Exec(master, "INSERT INTO sysdb VALUES (@n, @f)", ("@n", db), ("@f", Path.GetFullPath(file)));
                    Conn(db);
                    return new Result();
                }
            // ALTER DATABASE only checks that the database exists and ignores every option. SQL
            // Server applies the requested change.
            case "ALTER":
                if (known == null) throw new SqlError(5011, $"User does not have permission to alter database '{db}', the database does not exist, or the database is not in a state that allows access checks.", 14);
                return new Result();
            case "DROP":
                {
                    if (known == null) throw new SqlError(3701, $"Cannot drop the database '{db}', because it does not exist or you do not have permission.", 11);
                    var file = Scalar(master, "SELECT file FROM sysdb WHERE name = @n", ("@n", known)) as string;
                    Close(known); Exec(master, "DELETE FROM sysdb WHERE name = @n", ("@n", known)); Exec(master, "DELETE FROM sysusers WHERE db = @n", ("@n", known));
                    if (file != null && file.StartsWith(DataDir)) File.Delete(file);
                    return new Result();
                }
            case "BACKUP":
                {
                    if (known == null) throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
                    int d = s.FindIndex(t => t.Is("DISK"));
                    string path = HostPath(Str(ctx, s[d + 2]));
                    if (File.Exists(path)) File.Delete(path);
                    using (var dest = new SqliteConnection($"Data Source={path};Pooling=False")) { dest.Open(); Conn(known).BackupDatabase(dest); }
                    return new Result();
                }
            case "RESTORE":
                {
                    int d = s.FindIndex(t => t.Is("DISK"));
                    string path = HostPath(Str(ctx, s[d + 2]));
                    if (!File.Exists(path)) throw new SqlError(3201, $"Cannot open backup device '{path}'. Operating system error 2(The system cannot find the file specified.).");
                    if (known != null && ctx.S.Database.Equals(known, StringComparison.OrdinalIgnoreCase)) throw new SqlError(3102, $"RESTORE cannot process database '{known}' because it is in use by this session. It is recommended that the master database be used when performing this operation.");
                    string file = known != null ? Scalar(master, "SELECT file FROM sysdb WHERE name = @n", ("@n", known)) as string : Path.Combine(DataDir, db + ".mdf");
                    if (known != null) Close(known);
                    File.Copy(path, file, true);
                    if (known == null) Exec(master, "INSERT INTO sysdb VALUES (@n, @f)", ("@n", db), ("@f", file));
                    return new Result();
                }
        }
        throw new SqlError(102, $"Incorrect syntax near '{s[0].S}'.", 15);
    }
}
