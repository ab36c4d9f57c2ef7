// Part of the SQL Server stand-in (not part of the program): splits a T-SQL batch into statements and
// rewrites each for PostgreSQL. Names are folded to lower case (the tables are created so), constraint
// names keep theirs; result columns get back the spelling the statement used. Text columns are citext,
// as SQL Server compares text case-insensitively, with a CHECK on their declared length. Setup runs
// once in each database: citext, the T-SQL functions, + on text, and int -> boolean as an implicit
// cast (bit columns take 1/0).
using System.Text;

static class Tsql
{
    /// <summary>
    /// DATEDIFF gives days for any part the function does not name, millisecond included, where SQL
    /// Server counts that unit. DATEPART week gives PostgreSQL's ISO week, unlike SQL Server, whose
    /// week 1 holds 1 January. SCOPE_IDENTITY returns the session's last value from any sequence,
    /// not the last identity inserted in the current scope.
    /// </summary>
    public const string Setup = """
        CREATE EXTENSION IF NOT EXISTS citext;
        UPDATE pg_cast SET castcontext = 'i' WHERE castsource = 'int4'::regtype AND casttarget = 'bool'::regtype;
        DO $$BEGIN CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat); EXCEPTION WHEN duplicate_function THEN NULL; END$$;
        CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp LANGUAGE sql VOLATILE AS 'SELECT clock_timestamp()::timestamp';
        CREATE OR REPLACE FUNCTION sysdatetime() RETURNS timestamp LANGUAGE sql VOLATILE AS 'SELECT clock_timestamp()::timestamp';
        CREATE OR REPLACE FUNCTION scope_identity() RETURNS bigint LANGUAGE plpgsql VOLATILE AS
            $$BEGIN RETURN lastval(); EXCEPTION WHEN others THEN RETURN NULL; END$$;
        CREATE OR REPLACE FUNCTION len(text) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT length(rtrim($1))';
        CREATE OR REPLACE FUNCTION charindex(text, text, int DEFAULT 1) RETURNS int LANGUAGE sql IMMUTABLE AS
            $$SELECT CASE WHEN strpos(lower(substr($2, greatest($3, 1))), lower($1)) = 0 THEN 0
                     ELSE strpos(lower(substr($2, greatest($3, 1))), lower($1)) + greatest($3, 1) - 1 END$$;
        CREATE OR REPLACE FUNCTION year(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT date_part(''year'', $1)::int';
        CREATE OR REPLACE FUNCTION month(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT date_part(''month'', $1)::int';
        CREATE OR REPLACE FUNCTION day(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT date_part(''day'', $1)::int';
        CREATE OR REPLACE FUNCTION round(float8, int) RETURNS float8 LANGUAGE sql IMMUTABLE AS 'SELECT round($1::numeric, $2)::float8';
        CREATE OR REPLACE FUNCTION datepart(text, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS
            $$SELECT (CASE $1 WHEN 'dow' THEN date_part('dow', $2) + 1 ELSE date_part($1, $2) END)::int$$;
        CREATE OR REPLACE FUNCTION dateadd(text, float8, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
            $$SELECT $3 + trunc($2) * CASE $1 WHEN 'quarter' THEN interval '3 months' WHEN 'doy' THEN interval '1 day'
                                             WHEN 'dow' THEN interval '1 day' ELSE ('1 ' || $1)::interval END$$;
        CREATE OR REPLACE FUNCTION datediff(text, timestamp, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS
            $$SELECT (CASE $1
                WHEN 'year' THEN date_part('year', $3) - date_part('year', $2)
                WHEN 'quarter' THEN (date_part('year', $3) - date_part('year', $2)) * 4 + date_part('quarter', $3) - date_part('quarter', $2)
                WHEN 'month' THEN (date_part('year', $3) - date_part('year', $2)) * 12 + date_part('month', $3) - date_part('month', $2)
                WHEN 'week' THEN (date_trunc('week', $3 + interval '1 day')::date - date_trunc('week', $2 + interval '1 day')::date) / 7
                WHEN 'hour' THEN date_part('epoch', date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600
                WHEN 'minute' THEN date_part('epoch', date_trunc('minute', $3) - date_trunc('minute', $2)) / 60
                WHEN 'second' THEN date_part('epoch', date_trunc('second', $3) - date_trunc('second', $2))
                ELSE $3::date - $2::date END)::int$$;
        """;

    public enum K { Word, Quoted, Str, Num, Param, Var, Op, LP, RP, Comma, Dot, Semi }

    public sealed class T
    {
        public K Kind;
        public string Text;
        public bool KeepCase;
        public T(K kind, string text) { Kind = kind; Text = text; }
        public bool Is(string word) => Kind == K.Word && Text.Equals(word, StringComparison.OrdinalIgnoreCase);
        public bool IsName => Kind == K.Word || Kind == K.Quoted;
    }

    public sealed class Statement
    {
        public string Sql;
        public int Command;                                  // DONE's current command: 0xC3 insert, 0xC4 delete, 0xC5 update
        public readonly List<string> Parameters = new();     // $1, $2, ... in order
        public readonly Dictionary<string, string> Names = new();   // lower case -> spelling in the statement
    }

    static char At(string s, int i) => i < s.Length ? s[i] : '\0';

    public static List<T> Lex(string s)
    {
        var list = new List<T>();
        for (int i = 0; i < s.Length;)
        {
            char c = s[i];
            int start = i;
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && At(s, i + 1) == '-') { while (i < s.Length && s[i] != '\n') i++; continue; }
            if (c == '/' && At(s, i + 1) == '*') { i = s.IndexOf("*/", i + 2, StringComparison.Ordinal); i = i < 0 ? s.Length : i + 2; continue; }
            if (c is 'N' or 'n' && At(s, i + 1) == '\'') c = s[++i];
            if (c is '\'' or '[' or '"')
            {
                char close = c == '[' ? ']' : c;
                var sb = new StringBuilder();
                for (i++; i < s.Length; i++)
                {
                    if (s[i] != close) { sb.Append(s[i]); continue; }
                    if (At(s, i + 1) != close) { i++; break; }
                    sb.Append(close == '\'' ? "''" : close.ToString());
                    i++;
                }
                list.Add(new T(c == '\'' ? K.Str : K.Quoted, sb.ToString()));
            }
            else if (char.IsDigit(c) || c == '.' && char.IsDigit(At(s, i + 1)))
            {
                for (i++; i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] == '.' || s[i] is '+' or '-' && s[i - 1] is 'e' or 'E'); i++) { }
                list.Add(new T(K.Num, s[start..i]));
            }
            else if (char.IsLetter(c) || c is '_' or '#' or '@')
            {
                for (i++; i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] is '_' or '#' or '$' or '@'); i++) { }
                string w = s[start..i];
                list.Add(new T(w.StartsWith("@@") ? K.Var : c == '@' ? K.Param : K.Word, w));
            }
            else
            {
                i++;
                var k = c switch { '(' => K.LP, ')' => K.RP, ',' => K.Comma, '.' => K.Dot, ';' => K.Semi, _ => K.Op };
                if (k == K.Op && c is '<' or '>' or '!' && At(s, i) is '=' or '>') i++;
                list.Add(new T(k, s[start..i]));
            }
        }
        return list;
    }

    /// <summary>Statements end at ';' or where the next one starts (EF puts its insert and the select of
    /// the new id in one batch without ';').</summary>
    public static List<List<T>> Split(string sql)
    {
        var result = new List<List<T>>();
        var current = new List<T>();
        int depth = 0;
        foreach (var t in Lex(sql))
        {
            if (depth == 0 && (t.Kind == K.Semi || current.Count > 0 && Starts(t, current)))
            {
                if (current.Count > 0) result.Add(current);
                current = new List<T>();
                if (t.Kind == K.Semi) continue;
            }
            depth += t.Kind == K.LP ? 1 : t.Kind == K.RP ? -1 : 0;
            current.Add(t);
        }
        if (current.Count > 0) result.Add(current);
        return result;
    }

    static readonly string[] starters = { "INSERT", "UPDATE", "DELETE", "SELECT", "ALTER", "CREATE", "DROP", "SET", "DECLARE", "EXEC", "USE", "PRINT" };
    static readonly string[] notAfter = { "ON", "DELETE", "UPDATE", "FOR", "UNION", "ALL", "EXCEPT", "INTERSECT", "AS" };

    static bool Starts(T t, List<T> current)
    {
        if (!starters.Any(t.Is) || notAfter.Any(current[^1].Is)) return false;
        if (t.Is("SET")) return !current[0].Is("UPDATE");
        if (t.Is("DROP")) return !current[0].Is("ALTER");
        if (t.Is("SELECT")) return !current[0].Is("INSERT") || current.Any(x => x.Is("VALUES"));
        return true;
    }

    /// <summary>The statement in PostgreSQL's SQL, or null for one that has nothing to do there (SET, USE, PRINT,
    /// ALTER TABLE ... CHECK CONSTRAINT).</summary>
    public static Statement Rewrite(List<T> source, Connection connection)
    {
        var t = source.Select(x => new T(x.Kind, x.Text)).ToList();
        for (int i = 0; i + 1 < t.Count; i++)
            if (t[i].IsName && t[i].Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) && t[i + 1].Kind == K.Dot) t.RemoveRange(i--, 2);
        var first = t[0];
        // SET statements are dropped, so an option such as SET DATEFIRST has no effect in this
        // stub, unlike SQL Server, which applies it.
        if (first.Is("SET") || first.Is("USE") || first.Is("PRINT")) return null;
        // NOCHECK CONSTRAINT is ignored here, so the constraint stays enforced, unlike SQL Server,
        // which disables it.
        if (first.Is("ALTER") && t.Count > 4 && (t[3].Is("CHECK") || t[3].Is("NOCHECK")) && t[4].Is("CONSTRAINT")) return null;
        var st = new Statement { Command = first.Is("INSERT") ? 0xC3 : first.Is("DELETE") ? 0xC4 : first.Is("UPDATE") ? 0xC5 : 0 };
        for (int i = 0; i < t.Count; i++)
            if (t[i].IsName && (i > 0 && t[i - 1].Is("AS") || !st.Names.ContainsKey(t[i].Text.ToLowerInvariant())))
                st.Names[t[i].Text.ToLowerInvariant()] = t[i].Text;

        if (first.Is("CREATE") && t[1].Is("TABLE"))
        {
            int lp = t.FindIndex(x => x.Kind == K.LP);
            for (int j = lp; j < Close(t, lp);)
            {
                if (t[j + 1].IsName && !new[] { "CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "CHECK" }.Any(t[j + 1].Is)) MapType(t, j + 2, true);
                for (int depth = 0, close = Close(t, lp); ++j < close;)
                {
                    depth += t[j].Kind == K.LP ? 1 : t[j].Kind == K.RP ? -1 : 0;
                    if (depth == 0 && t[j].Kind == K.Comma) break;
                }
            }
        }
        if (first.Is("ALTER") && t.Count > 5 && t[3].Is("ADD") && !t[4].Is("CONSTRAINT")) MapType(t, 5, true);

        for (int i = 0; i < t.Count; i++)
        {
            var x = t[i];
            bool call = i + 1 < t.Count && t[i + 1].Kind == K.LP;
            if (x.Kind == K.Var)
            {
                string v = x.Text.ToUpperInvariant();
                // @@TRANCOUNT gives only 0 or 1, where SQL Server counts nested transactions.
                // Every other @@ variable, @@ERROR among them, becomes scope_identity() instead of
                // its own value.
                t[i] = v == "@@ROWCOUNT" ? new T(K.Num, connection.RowCount.ToString())
                     : v == "@@TRANCOUNT" ? new T(K.Num, connection.InTransaction ? "1" : "0") : new T(K.Word, "scope_identity()");
            }
            else if (x.Kind == K.Param)
            {
                int k = st.Parameters.FindIndex(p => p.Equals(x.Text, StringComparison.OrdinalIgnoreCase));
                if (k < 0) { st.Parameters.Add(x.Text); k = st.Parameters.Count - 1; }
                t[i] = new T(K.Op, "$" + (k + 1));
            }
            else if (x.Is("TOP")) Top(t, i--);
            else if (x.Is("APPLY") && i > 0 && (t[i - 1].Is("CROSS") || t[i - 1].Is("OUTER")))
            {
                bool outer = t[i - 1].Is("OUTER");
                t[i - 1].Text = outer ? "LEFT" : "CROSS";
                x.Text = "JOIN LATERAL";
                if (!outer || !call) continue;
                int j = Close(t, i + 1) + 1;
                if (j < t.Count && t[j].Is("AS")) j++;
                if (j < t.Count && t[j].IsName) j++;
                t.Insert(j, new T(K.Word, "ON TRUE"));
            }
            else if (x.Is("ISNULL") && call)
            {
                // ISNULL has the type of its first argument: a number literal second (ISNULL(bit, 0)) becomes
                // a quoted literal, which PostgreSQL reads as that type too
                x.Text = "COALESCE";
                int close = Close(t, i + 1);
                if (t[close - 1].Kind == K.Num && t[close - 2].Kind == K.Comma) t[close - 1].Kind = K.Str;
            }
            else if ((x.Is("DATEADD") || x.Is("DATEDIFF") || x.Is("DATEPART")) && call) t[i + 2] = new T(K.Str, Part(t[i + 2].Text));
            else if (x.Is("CONVERT") && call) Convert(t, i);
            else if (x.Is("CAST") && call)
            {
                int at = -1;
                for (int j = i + 2, depth = 0, close = Close(t, i + 1); j < close; j++)
                {
                    depth += t[j].Kind == K.LP ? 1 : t[j].Kind == K.RP ? -1 : 0;
                    if (depth == 0 && t[j].Is("AS")) at = j;
                }
                if (at > 0) MapType(t, at + 1);
            }
            else if (x.Is("LIKE")) x.Text = "ILIKE";   // SQL Server compares text case-insensitively
            else if (x.Is("INSERT") && i == 0 && !t[1].Is("INTO")) t.Insert(1, new T(K.Word, "INTO"));
            else if (x.Is("DELETE") && i == 0 && !t[1].Is("FROM")) t.Insert(1, new T(K.Word, "FROM"));
            else if (x.Is("IDENTITY") && call)
            {
                // The seed and increment are dropped, so numbering starts at 1 and steps by 1,
                // unlike SQL Server, which honours both.
                t.RemoveRange(i + 1, Close(t, i + 1) - i);
                x.Text = "GENERATED BY DEFAULT AS IDENTITY";
            }
            else if (x.Is("CONSTRAINT") && i + 1 < t.Count && t[i + 1].IsName) t[i + 1] = new T(K.Quoted, t[i + 1].Text) { KeepCase = true };
            else if (x.Is("WITH") && i + 1 < t.Count && (t[i + 1].Is("CHECK") || t[i + 1].Is("NOCHECK"))) t.RemoveRange(i--, 2);
        }

        var sb = new StringBuilder();
        foreach (var x in t)
            sb.Append(' ').Append(x.Kind switch
            {
                K.Quoted => "\"" + (x.KeepCase ? x.Text : x.Text.ToLowerInvariant()).Replace("\"", "\"\"") + "\"",
                K.Str => "'" + x.Text + "'",
                _ => x.Text,
            });
        st.Sql = sb.ToString();
        return st;
    }

    static int Close(List<T> t, int lp)
    {
        for (int depth = 0, j = lp; j < t.Count; j++)
        {
            if (t[j].Kind == K.LP) depth++;
            else if (t[j].Kind == K.RP && --depth == 0) return j;
        }
        return t.Count - 1;
    }

    /// <summary>TOP (n) becomes LIMIT n at the end of its query.</summary>
    static void Top(List<T> t, int i)
    {
        int end = t[i + 1].Kind == K.LP ? Close(t, i + 1) : i + 1;
        var count = t.GetRange(i + 1, end - i);
        t.RemoveRange(i, end - i + 1);
        int j = i;
        for (int depth = 0; j < t.Count && !(t[j].Kind == K.Semi && depth == 0); j++)
        {
            if (t[j].Kind == K.LP) depth++;
            else if (t[j].Kind == K.RP && --depth < 0) break;
        }
        t.Insert(j, new T(K.Word, "LIMIT"));
        t.InsertRange(j + 1, count);
    }

    /// <summary>CONVERT(type, x[, style]) becomes CAST(x AS type); style 102 (yyyy.mm.dd, EF's TruncateTime) a to_char/to_timestamp.</summary>
    static void Convert(List<T> t, int i)
    {
        int close = Close(t, i + 1);
        var commas = new List<int>();
        for (int j = i + 2, depth = 0; j < close; j++)
        {
            depth += t[j].Kind == K.LP ? 1 : t[j].Kind == K.RP ? -1 : 0;
            if (depth == 0 && t[j].Kind == K.Comma) commas.Add(j);
        }
        var type = t.GetRange(i + 2, commas[0] - i - 2);
        var expression = t.GetRange(commas[0] + 1, (commas.Count > 1 ? commas[1] : close) - commas[0] - 1);
        // Only style 102 is honoured. Any other style becomes a plain CAST, so a date turned into
        // text takes PostgreSQL's format rather than that style's.
        bool ymd = commas.Count > 1 && t[commas[1] + 1].Text == "102";
        var result = new List<T>();
        if (ymd)
        {
            bool text = type[0].Text.Contains("char", StringComparison.OrdinalIgnoreCase);
            result.Add(new T(K.Word, text ? "to_char" : "to_timestamp"));
            result.Add(new T(K.LP, "("));
            result.AddRange(expression);
            result.AddRange(new[] { new T(K.Comma, ","), new T(K.Str, "YYYY.MM.DD"), new T(K.RP, ")") });
            if (!text) result.Add(new T(K.Word, "::timestamp"));
        }
        else
        {
            MapType(type, 0);
            result.AddRange(new[] { new T(K.Word, "CAST"), new T(K.LP, "(") });
            result.AddRange(expression);
            result.Add(new T(K.Word, "AS"));
            result.AddRange(type);
            result.Add(new T(K.RP, ")"));
        }
        t.RemoveRange(i, close - i + 1);
        t.InsertRange(i, result);
    }

    static void MapType(List<T> t, int i, bool column = false)
    {
        if (i >= t.Count || !t[i].IsName) return;
        string name = t[i].Text.ToLowerInvariant();
        bool args = i + 1 < t.Count && t[i + 1].Kind == K.LP;
        bool max = args && t[i + 2].Is("max");
        // Without a length, varchar and nvarchar become unbounded text or citext, where SQL Server
        // takes 1 in a declaration and 30 in CAST or CONVERT. Decimal without precision stays
        // unconstrained numeric, where SQL Server means decimal(18,0).
        string to = name switch
        {
            "nvarchar" or "varchar" or "nchar" or "char" or "ntext" or "text" when column => "citext",
            "bit" => "boolean",
            "tinyint" => "smallint",
            "float" => "float8",
            "datetime" or "datetime2" or "smalldatetime" => "timestamp",
            "datetimeoffset" => "timestamptz",
            "money" or "smallmoney" => "numeric(19,4)",
            "uniqueidentifier" => "uuid",
            "ntext" or "text" => "text",
            "image" or "varbinary" or "binary" => "bytea",
            "nvarchar" or "varchar" when max || !args => "text",
            "nvarchar" => "varchar",
            "nchar" => "char",
            _ => name,
        };
        string length = column && args && !max && to == "citext" ? t[i + 2].Text : null;
        t[i] = new T(K.Word, to);
        if (args && (max || to != name && to is not ("varchar" or "char"))) t.RemoveRange(i + 1, Close(t, i + 1) - i);
        // SQL Server refuses a text longer than its column, which citext alone would keep.
        if (length != null)
            t.InsertRange(i + 1, new[] { new T(K.Word, "CHECK"), new T(K.LP, "("), new T(K.Word, "char_length"), new T(K.LP, "("),
                new T(t[i - 1].Kind, t[i - 1].Text) { KeepCase = t[i - 1].KeepCase }, new T(K.RP, ")"), new T(K.Op, "<="), new T(K.Num, length), new T(K.RP, ")") });
    }

    static string Part(string part) => part.ToLowerInvariant() switch
    {
        "yy" or "yyyy" => "year", "qq" or "q" => "quarter", "mm" or "m" => "month", "dy" or "y" or "dayofyear" => "doy",
        "dd" or "d" => "day", "wk" or "ww" => "week", "dw" or "w" or "weekday" => "dow", "hh" => "hour",
        "mi" or "n" => "minute", "ss" or "s" => "second", "ms" => "millisecond", var p => p,
    };
}
