// T-SQL -> SQLite translation for the SQL Server stand-in: tokens, statement splitting, and
// expressions (bracketed names, dbo. prefixes, + on strings, ISNULL, CONVERT/CAST, date compares,
// case- and trailing-space-insensitive string compares through the TSQL collation).
using System.Globalization;
using System.Text;

namespace SqlServerStandIn;

enum K { Word, Name, Str, Num, Param, Op, LP, RP, Comma, Dot, Semi }
enum Kind { Unknown, Str, Num, Date, Null }

class Tok
{
    public K K; public string S;
    public Tok(K k, string s) { K = k; S = s; }
    public bool Is(string w) => K == K.Word && S.Equals(w, StringComparison.OrdinalIgnoreCase);
    public bool IsOp(string o) => K == K.Op && S == o;
    public override string ToString() => K switch { K.Name => "[" + S + "]", K.Str => "'" + S.Replace("'", "''") + "'", _ => S };
}

static class Lex
{
    public static List<Tok> Tokenize(string s)
    {
        var r = new List<Tok>(); int i = 0;
        while (i < s.Length)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            // A block comment ends at the first closing marker here, so nested block comments are
            // not supported, unlike SQL Server, which allows them to nest.
            if (c == '-' && i + 1 < s.Length && s[i + 1] == '-') { while (i < s.Length && s[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < s.Length && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2); i = e < 0 ? s.Length : e + 2; continue; }
            if (c == '\'' || ((c == 'N' || c == 'n') && i + 1 < s.Length && s[i + 1] == '\''))
            {
                if (c != '\'') i++;
                var sb = new StringBuilder(); i++;
                while (i < s.Length) { if (s[i] == '\'') { if (i + 1 < s.Length && s[i + 1] == '\'') { sb.Append('\''); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                r.Add(new Tok(K.Str, sb.ToString())); continue;
            }
            if (c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : '"'; var sb = new StringBuilder(); i++;
                while (i < s.Length) { if (s[i] == close) { if (i + 1 < s.Length && s[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                r.Add(new Tok(K.Name, sb.ToString())); continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < s.Length && char.IsDigit(s[i + 1])))
            {
                int st = i;
                // A 0x literal becomes a decimal integer token in this stub, whereas SQL Server
                // treats it as a binary value.
                if (c == '0' && i + 1 < s.Length && (s[i + 1] == 'x' || s[i + 1] == 'X')) { i += 2; while (i < s.Length && Uri.IsHexDigit(s[i])) i++; r.Add(new Tok(K.Num, long.Parse(s.Substring(st + 2, i - st - 2), NumberStyles.HexNumber).ToString())); continue; }
                while (i < s.Length && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                if (i < s.Length && (s[i] == 'e' || s[i] == 'E') && i + 1 < s.Length && (char.IsDigit(s[i + 1]) || s[i + 1] == '-' || s[i + 1] == '+')) { i += 2; while (i < s.Length && char.IsDigit(s[i])) i++; }
                r.Add(new Tok(K.Num, s.Substring(st, i - st))); continue;
            }
            if (char.IsLetter(c) || c == '_' || c == '@' || c == '#')
            {
                int st = i; i++;
                while (i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '@' || s[i] == '#' || s[i] == '$')) i++;
                var w = s.Substring(st, i - st);
                r.Add(new Tok(c == '@' ? K.Param : K.Word, w)); continue;
            }
            i++;
            switch (c)
            {
                case '(': r.Add(new Tok(K.LP, "(")); break;
                case ')': r.Add(new Tok(K.RP, ")")); break;
                case ',': r.Add(new Tok(K.Comma, ",")); break;
                case '.': r.Add(new Tok(K.Dot, ".")); break;
                case ';': r.Add(new Tok(K.Semi, ";")); break;
                default:
                    string op = c.ToString();
                    if (i < s.Length && (op + s[i]) is "<>" or "!=" or "<=" or ">=" or "!<" or "!>" or "||") { op += s[i]; i++; }
                    r.Add(new Tok(K.Op, op)); break;
            }
        }
        return r;
    }

    static readonly HashSet<string> Starters = new(StringComparer.OrdinalIgnoreCase)
        { "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "USE", "BACKUP", "RESTORE", "IF", "ELSE", "BEGIN", "END", "SET", "DECLARE", "EXEC", "EXECUTE", "TRUNCATE", "PRINT" };

    // Splits a batch into statements (T-SQL needs no ';' between them). IF, ELSE, BEGIN, END are statements of their own.
    public static List<List<Tok>> Split(List<Tok> t)
    {
        var res = new List<List<Tok>>(); var cur = new List<Tok>(); int depth = 0, caseDepth = 0;
        void Flush() { if (cur.Count > 0) res.Add(cur); cur = new List<Tok>(); }
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            if (k.K == K.LP) depth++;
            else if (k.K == K.RP) depth--;
            if (k.K == K.Semi && depth == 0) { Flush(); continue; }
            if (cur.Count > 0 && cur[0].Is("CREATE") && cur.Count > 1 && cur[1].Is("TRIGGER")) { cur.Add(k); continue; }
            if (k.Is("CASE")) caseDepth++;
            if (depth == 0 && caseDepth == 0 && k.K == K.Word && Starters.Contains(k.S))
            {
                bool split = true; var first = cur.Count > 0 ? cur[0] : null; var prev = cur.Count > 0 ? cur[^1] : null;
                var next = i + 1 < t.Count ? t[i + 1] : null;
                if (first == null || prev.Is("IF")) split = false;
                else if (k.Is("SELECT") && (prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT") || (first.Is("INSERT") && !cur.Any(x => x.Is("VALUES") || x.Is("SELECT"))))) split = false;
                else if (k.Is("SET") && ((first.Is("UPDATE") && !cur.Any(x => x.Is("SET"))) || (first.Is("ALTER") && cur.Count > 1 && cur[1].Is("DATABASE")))) split = false;
                else if ((k.Is("ALTER") || k.Is("DROP")) && first.Is("ALTER") && next != null && (next.Is("COLUMN") || next.Is("CONSTRAINT"))) split = false;
                else if (k.Is("DROP") && first.Is("ALTER") && next != null && next.K is K.Name or K.Word && !next.Is("TABLE")) split = false;
                if (split) Flush();
                if (k.Is("IF") || k.Is("ELSE") || k.Is("BEGIN") || k.Is("END")) { cur.Add(k); if (!k.Is("IF")) Flush(); continue; }
            }
            if (k.Is("END") && caseDepth > 0) caseDepth--;
            cur.Add(k);
        }
        Flush();
        return res;
    }

    public static int Match(List<Tok> t, int open)
    {
        int d = 0;
        for (int i = open; i < t.Count; i++) { if (t[i].K == K.LP) d++; else if (t[i].K == K.RP && --d == 0) return i; }
        throw new SqlError(102, "Incorrect syntax near '('.", 15);
    }

    // items of t[a..b) between top-level (paren depth 0) commas, as (start, end) positions
    public static List<(int, int)> Items(List<Tok> t, int a, int b)
    {
        var r = new List<(int, int)>(); int d = 0, st = a;
        for (int i = a; i < b; i++)
        {
            if (t[i].K == K.LP) d++; else if (t[i].K == K.RP) d--;
            else if (t[i].K == K.Comma && d == 0) { r.Add((st, i)); st = i + 1; }
        }
        if (b > st) r.Add((st, b));
        return r;
    }

    public static int Find(List<Tok> t, int a, int b, params string[] words)
    {
        int d = 0;
        for (int i = a; i < b; i++)
        {
            if (t[i].K == K.LP) d++; else if (t[i].K == K.RP) d--;
            else if (d == 0 && words.Any(w => t[i].Is(w))) return i;
        }
        return -1;
    }

    public static string Q(string name) => "`" + name.Replace("`", "``") + "`";
    public static string Lit(string s) => "'" + s.Replace("'", "''") + "'";
}

// Translates expressions and SELECTs of one statement.
class Tx
{
    static readonly HashSet<string> Keywords = new(StringComparer.OrdinalIgnoreCase)
    {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "ON", "AS", "JOIN", "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "GROUP", "BY", "ORDER",
        "HAVING", "UNION", "ALL", "DISTINCT", "INTO", "VALUES", "SET", "UPDATE", "DELETE", "INSERT", "IN", "IS", "LIKE", "BETWEEN", "EXISTS", "CASE",
        "WHEN", "THEN", "ELSE", "END", "ASC", "DESC", "TOP", "WITH", "TABLE", "ESCAPE", "COLLATE", "EXCEPT", "INTERSECT", "OUTPUT", "DEFAULT"
    };
    static readonly HashSet<string> Cmp = new() { "=", "<>", "!=", "<", ">", "<=", ">=", "!<", "!>" };

    public readonly List<Tok> T;
    public Func<string, (Kind, bool)> ColKind = _ => (Kind.Unknown, false);
    public Func<string, Kind> ParamKind = _ => Kind.Unknown;
    public long? Identity;
    public bool UsesDbList;
    int i;

    public Tx(List<Tok> t) { T = t; }

    record struct Expr(string Text, Kind Kind, bool IsCol);

    public string Seq(int a, int b) => SeqK(a, b).Text;

    Expr SeqK(int a, int b)
    {
        var sb = new StringBuilder(); int save = i; i = a; Expr last = new("", Kind.Unknown, false); int chains = 0; bool other = false;
        var caseKinds = new List<Kind>();
        while (i < b)
        {
            var k = T[i];
            if (StartsOperand(i, b))
            {
                bool afterThen = i > a && (T[i - 1].Is("THEN") || T[i - 1].Is("ELSE"));
                last = Chain(b); chains++; Append(sb, last.Text);
                if (afterThen) caseKinds.Add(last.Kind);
                continue;
            }
            other = true;
            if (k.K == K.Word && (k.Is("SELECT"))) { Append(sb, Select(i, b)); i = b; continue; }
            Append(sb, k.K == K.Name ? Lex.Q(k.S) : k.K == K.Comma ? "," : k.S);
            i++;
        }
        i = save;
        var kind = caseKinds.Count > 0 ? (caseKinds.Contains(Kind.Str) ? Kind.Str : caseKinds.Contains(Kind.Date) ? Kind.Date : caseKinds.Contains(Kind.Num) ? Kind.Num : Kind.Unknown)
            : chains == 1 && !other ? last.Kind : Kind.Unknown;
        return new Expr(sb.ToString(), kind, chains == 1 && !other && last.IsCol);
    }

    static void Append(StringBuilder sb, string s)
    {
        if (sb.Length > 0 && s != "," && s != ")" && sb[^1] != '(') sb.Append(' ');
        sb.Append(s);
    }

    bool StartsOperand(int p, int b)
    {
        var k = T[p];
        switch (k.K)
        {
            case K.Str: case K.Num: case K.Param: case K.Name: case K.LP: return true;
            case K.Word: return k.Is("NULL") || k.Is("CASE") || !Keywords.Contains(k.S) || (p + 1 < b && T[p + 1].K == K.LP && (k.Is("LEFT") || k.Is("RIGHT")));
            case K.Op:
                if (k.S != "-" && k.S != "+") return false;
                if (p == 0) return true;
                var pr = T[p - 1];
                return pr.K is K.Op or K.LP or K.Comma || (pr.K == K.Word && Keywords.Contains(pr.S) && !pr.Is("END"));
        }
        return false;
    }

    Expr Chain(int b)
    {
        var first = Group(b); var text = new StringBuilder(first.Text); var kind = first.Kind; bool isCol = first.IsCol; var left = first; int n = 1;
        while (i < b)
        {
            var k = T[i];
            if (k.K == K.Op && Cmp.Contains(k.S) || k.Is("LIKE") || (k.Is("NOT") && i + 1 < b && T[i + 1].Is("LIKE")))
            {
                string op = k.S; i++;
                if (k.Is("NOT")) { op = "NOT LIKE"; i++; }
                var right = Group(b); string l = left.Text, r = right.Text;
                bool like = op.EndsWith("LIKE", StringComparison.OrdinalIgnoreCase);
                if (!like && left.Kind == Kind.Date && right.Kind is not (Kind.Date or Kind.Null)) r = $"tconv('datetime', {r})";
                else if (!like && right.Kind == Kind.Date && left.Kind is not (Kind.Date or Kind.Null)) { text.Clear(); text.Append(n == 1 ? $"tconv('datetime', {l})" : l); }
                else if (!like && left.Kind != Kind.Num && right.Kind != Kind.Num && !left.IsCol && !right.IsCol) r += " COLLATE TSQL";
                text.Append(' ').Append(op).Append(' ').Append(r);
                left = right; kind = Kind.Num; isCol = false; n++;
            }
            else if (k.Is("BETWEEN") || (k.Is("NOT") && i + 1 < b && T[i + 1].Is("BETWEEN")))
            {
                string op = k.Is("NOT") ? "NOT BETWEEN" : "BETWEEN"; i += k.Is("NOT") ? 2 : 1;
                var lo = Group(b); if (!T[i].Is("AND")) throw new SqlError(102, "Incorrect syntax near 'BETWEEN'.", 15); i++;
                var hi = Group(b);
                string w(Expr o) => left.Kind == Kind.Date && o.Kind != Kind.Date ? $"tconv('datetime', {o.Text})" : o.Text;
                text.Append($" {op} {w(lo)} AND {w(hi)}"); kind = Kind.Num; isCol = false;
            }
            else if (k.Is("IS"))
            {
                i++; text.Append(" IS");
                if (T[i].Is("NOT")) { text.Append(" NOT"); i++; }
                text.Append(" NULL"); i++; kind = Kind.Num; isCol = false;
            }
            else break;
        }
        return new Expr(text.ToString(), kind, isCol);
    }

    Expr Group(int b)
    {
        var ops = new List<Expr> { Operand(b) }; var signs = new List<string>();
        while (i < b && T[i].K == K.Op && T[i].S is "+" or "-" or "*" or "/" or "%") { signs.Add(T[i].S); i++; ops.Add(Operand(b)); }
        if (ops.Count == 1) return ops[0];
        bool concat = signs.Contains("+") && ops.Any(o => o.Kind == Kind.Str);
        var sb = new StringBuilder(ops[0].Text);
        for (int j = 0; j < signs.Count; j++) sb.Append(' ').Append(concat && signs[j] == "+" ? "||" : signs[j]).Append(' ').Append(ops[j + 1].Text);
        var kind = concat ? Kind.Str : ops.Any(o => o.Kind == Kind.Date) ? Kind.Date : Kind.Num;
        return new Expr(sb.ToString(), kind, false);
    }

    Expr Operand(int b)
    {
        if (i >= b) throw new SqlError(102, "Incorrect syntax near the end of the statement.", 15);
        var k = T[i];
        Expr r;
        switch (k.K)
        {
            case K.Str: i++; r = new(Lex.Lit(k.S), Kind.Str, false); break;
            case K.Num: i++; r = new(k.S, Kind.Num, false); break;
            case K.Param:
                i++;
                // @@ROWCOUNT and @@ERROR translate to a fixed 0 here, unlike SQL Server, which
                // reports the rows affected by the previous statement and the number of the last
                // error.
                if (k.S.Equals("@@IDENTITY", StringComparison.OrdinalIgnoreCase)) r = new(Identity?.ToString() ?? "NULL", Kind.Num, false);
                else if (k.S.Equals("@@ROWCOUNT", StringComparison.OrdinalIgnoreCase) || k.S.Equals("@@ERROR", StringComparison.OrdinalIgnoreCase)) r = new("0", Kind.Num, false);
                else r = new("@" + k.S.TrimStart('@').ToLowerInvariant(), ParamKind(k.S.TrimStart('@').ToLowerInvariant()), false);
                break;
            case K.Op:
                i++; var o = Operand(b); r = new(k.S + o.Text, o.Kind, false); break;
            case K.LP:
                {
                    int e = Lex.Match(T, i);
                    if (T[i + 1].Is("SELECT")) { var s = Select(i + 1, e); i = e + 1; r = new("(" + s + ")", Kind.Unknown, false); }
                    else { var inner = SeqK(i + 1, e); i = e + 1; r = new("(" + inner.Text + ")", inner.Kind, false); }
                    break;
                }
            default:
                if (k.Is("NULL")) { i++; r = new("NULL", Kind.Null, false); break; }
                if (k.Is("CASE"))
                {
                    int d = 0, e = i;
                    for (; e < b; e++) { if (T[e].Is("CASE")) d++; else if (T[e].Is("END") && --d == 0) break; }
                    var inner = SeqK(i + 1, e); i = e + 1; r = new("CASE " + inner.Text + " END", inner.Kind, false); break;
                }
                if (k.K == K.Word && i + 1 < b && T[i + 1].K == K.LP) { r = Function(b); break; }
                r = NameRef(b); break;
        }
        // An explicit COLLATE clause and its collation name are skipped, so the expression keeps
        // the translator's own comparison rules, unlike SQL Server, which applies the named
        // collation.
        if (i < b && T[i].Is("COLLATE")) i += 2;
        return r;
    }

    Expr NameRef(int b)
    {
        var parts = new List<string> { T[i].S }; bool star = false; i++;
        while (i < b && T[i].K == K.Dot)
        {
            i++;
            if (i < b && T[i].IsOp("*")) { star = true; i++; break; }
            if (i < b && T[i].K == K.Dot) { parts.Add(""); continue; }
            if (i < b && T[i].K is K.Word or K.Name) { parts.Add(T[i].S); i++; }
        }
        parts = Strip(parts);
        string last = parts[^1];
        if (!star && parts.Count == 2 && (parts[0].Equals("sys", StringComparison.OrdinalIgnoreCase) || parts[0].Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase)) || (parts.Count == 1 && last.Equals("sysdatabases", StringComparison.OrdinalIgnoreCase)))
        {
            string v = (parts.Count == 1 ? "sys_databases" : parts[0].ToLowerInvariant() + "_" + last.ToLowerInvariant());
            if (v is "sys_databases" or "sys_master_files" or "sys_sql_logins" or "sys_database_principals") UsesDbList = true;
            return new(v, Kind.Unknown, false);
        }
        var text = string.Join(".", parts.Select(Lex.Q)) + (star ? ".*" : "");
        if (star) return new(text, Kind.Unknown, false);
        var (kind, isCol) = ColKind(last);
        return new(text, kind, isCol);
    }

    public static List<string> Strip(List<string> p)
    {
        if (p.Count >= 3 && (p[^2] == "" || p[^2].Equals("dbo", StringComparison.OrdinalIgnoreCase))) p = p.Skip(p.Count - 1).ToList();
        else if (p.Count >= 2 && p[0].Equals("dbo", StringComparison.OrdinalIgnoreCase)) p = p.Skip(1).ToList();
        return p;
    }

    Expr Function(int b)
    {
        string name = T[i].S.ToUpperInvariant(); int open = i + 1, close = Lex.Match(T, open); i = close + 1;
        var args = Lex.Items(T, open + 1, close);
        Expr A(int n) => SeqK(args[n].Item1, args[n].Item2);
        string Raw(int a, int e) => string.Concat(T.Skip(a).Take(e - a).Select(x => x.K == K.Comma ? "," : x.S)).ToLowerInvariant();
        Kind TypeKind(string ty) => ty.StartsWith("date") || ty.StartsWith("smalldate") ? Kind.Date : ty.Contains("char") || ty.Contains("text") ? Kind.Str : Kind.Num;
        string Args() => string.Join(", ", args.Select(a => Seq(a.Item1, a.Item2)));
        switch (name)
        {
            case "CONVERT":
                {
                    string ty = Raw(args[0].Item1, args[0].Item2);
                    return new($"tconv({Lex.Lit(ty)}, {A(1).Text}{(args.Count > 2 ? ", " + A(2).Text : "")})", TypeKind(ty), false);
                }
            case "CAST":
                {
                    int asAt = Lex.Find(T, open + 1, close, "AS"); string ty = Raw(asAt + 1, close);
                    return new($"tconv({Lex.Lit(ty)}, {Seq(open + 1, asAt)})", TypeKind(ty), false);
                }
            case "ISNULL": { var x = A(0); var y = A(1); return new($"ifnull({x.Text}, {y.Text})", x.Kind != Kind.Unknown ? x.Kind : y.Kind, false); }
            case "LEFT": case "RIGHT": return new($"t{name.ToLowerInvariant()}({Args()})", Kind.Str, false);
            case "DATEADD": case "DATEDIFF": case "DATENAME": case "DATEPART":
                {
                    string part = Lex.Lit(T[args[0].Item1].S);
                    string rest = string.Join(", ", args.Skip(1).Select(a => Seq(a.Item1, a.Item2)));
                    return new($"{name.ToLowerInvariant()}({part}, {rest})", name == "DATEADD" ? Kind.Date : name == "DATENAME" ? Kind.Str : Kind.Num, false);
                }
            case "GETDATE": case "CURRENT_TIMESTAMP": case "SYSDATETIME": return new("getdate()", Kind.Date, false);
            // IDENT_CURRENT ignores its table argument and returns the same value as
            // SCOPE_IDENTITY, unlike SQL Server, which returns the last identity generated for the
            // named table in any session or scope.
            case "SCOPE_IDENTITY": case "IDENT_CURRENT": return new(Identity?.ToString() ?? "NULL", Kind.Num, false);
            case "OBJECT_NAME":
                {
                    // inside sys.objects, OBJECT_NAME(object_id / parent_object_id) reads the row's own columns
                    string arg = close == open + 2 ? T[open + 1].S.ToLowerInvariant() : null;
                    if (arg == "object_id") return new("name", Kind.Str, false);
                    if (arg == "parent_object_id") return new("parent_name", Kind.Str, false);
                    return new($"(SELECT o2.name FROM sys_objects o2 WHERE o2.object_id = {Args()})", Kind.Str, false);
                }
            case "OBJECT_ID": return new($"(SELECT object_id FROM sys_objects WHERE name = {Args()} COLLATE NOCASE)", Kind.Num, false);
            // SCHEMA_NAME gives 'dbo' whatever its argument, unlike SQL Server, which looks up the
            // schema with the given id.
            case "SCHEMA_NAME": return new("'dbo'", Kind.Str, false);
            // DB_NAME ignores any argument and names the current database, or master when none is
            // set, unlike SQL Server, where DB_NAME(id) names the database with that id.
            case "DB_NAME": return new(Lex.Lit(DbName ?? "master"), Kind.Str, false);
            case "MAX": case "MIN": { var x = A(0); return new($"{name.ToLowerInvariant()}({x.Text})", x.Kind, false); }
            case "SUBSTRING": case "UPPER": case "LOWER": case "LTRIM": case "RTRIM": case "REPLACE": case "SPACE":
                return new($"{name.ToLowerInvariant()}({Args()})", Kind.Str, false);
            case "COUNT": case "LEN": case "CHARINDEX": case "MONTH": case "YEAR": case "DAY": case "ISDATE": case "ISNUMERIC": case "ROUND": case "ABS": case "SUM": case "AVG": case "FLOOR": case "CEILING":
                {
                    // A third ROUND argument is dropped, so ROUND(x, n, 1) rounds here where SQL
                    // Server would truncate.
                    if (name == "ROUND" && args.Count == 3) args.RemoveAt(2);
                    string f = name == "CEILING" ? "ceil" : name.ToLowerInvariant();
                    return new($"{f}({Args()})", Kind.Num, false);
                }
        }
        return new($"{T[open - 1].S}({Args()})", Kind.Unknown, false);
    }

    public string DbName;

    // SELECT [DISTINCT] items FROM ... [UNION [ALL] SELECT ...]; handles "alias = expr" items.
    public string Select(int a, int b)
    {
        int u = Lex.Find(T, a + 1, b, "UNION", "EXCEPT", "INTERSECT");
        if (u >= 0)
        {
            int nx = u + 1 + (T[u + 1].Is("ALL") ? 1 : 0);
            return Select(a, u) + " " + string.Join(" ", T.Skip(u).Take(nx - u).Select(x => x.S)) + " " + Select(nx, b);
        }
        var sb = new StringBuilder("SELECT"); int p = a + 1;
        if (T[p].Is("DISTINCT") || T[p].Is("ALL")) { sb.Append(' ').Append(T[p].S); p++; }
        string limit = null;
        // PERCENT is skipped, so TOP 10 PERCENT becomes LIMIT 10 rows, unlike SQL Server, which
        // returns that share of the result.
        if (T[p].Is("TOP")) { p++; if (T[p].K == K.LP) { limit = Seq(p + 1, Lex.Match(T, p)); p = Lex.Match(T, p) + 1; } else { limit = T[p].S; p++; } if (T[p].Is("PERCENT")) p++; }
        int from = Lex.Find(T, p, b, "FROM", "WHERE", "GROUP", "ORDER", "HAVING");
        int end = from < 0 ? b : from;
        var items = Lex.Items(T, p, end); var outs = new List<string>();
        foreach (var (s, e) in items)
        {
            if (e - s >= 3 && T[s].K is K.Word or K.Name && !Keywords.Contains(T[s].S) && T[s + 1].IsOp("=")) outs.Add(Seq(s + 2, e) + " AS " + Lex.Q(T[s].S));
            else if (e - s >= 3 && T[s].K == K.Str && T[s + 1].IsOp("=")) outs.Add(Seq(s + 2, e) + " AS " + Lex.Q(T[s].S));
            else outs.Add(Seq(s, e));
        }
        sb.Append(' ').Append(string.Join(", ", outs));
        if (from >= 0) sb.Append(' ').Append(Seq(from, b));
        if (limit != null) sb.Append(" LIMIT ").Append(limit);
        return sb.ToString();
    }
}
