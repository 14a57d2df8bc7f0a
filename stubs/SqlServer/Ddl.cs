// Stand-in for SQL Server written for this project: CREATE / ALTER / DROP translated
// to SQLite. Column types keep their T-SQL names as SQLite declared types (the
// per-table catalog of declared types), so result columns come back typed as declared.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using SQLitePCL;

namespace SqlServerStandIn
{
    sealed partial class Session
    {
        /// <summary>
        /// Turns T-SQL CREATE, ALTER and DROP statements, already split into tokens, into SQLite
        /// DDL and runs each piece through ExecDdl, which raises a SqliteException with SQLite's
        /// message when a statement fails. Create strips leading modifiers (UNIQUE, CLUSTERED, OR,
        /// ALTER) and dispatches on the next keyword. Each column is read into a ColDef by
        /// ParseColumn and written out by ColumnSql. An IDENTITY column becomes INTEGER PRIMARY KEY
        /// AUTOINCREMENT when it alone is the key; otherwise an AFTER INSERT trigger numbers it.
        /// Existence checks look at both main and temp sqlite_master, case-insensitively, and the
        /// handlers that complete finish by calling StmtDone.
        /// </summary>
        static string Q(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";

        static readonly HashSet<string> TextTypes = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        { "nvarchar", "varchar", "nchar", "char", "ntext", "text", "sysname", "xml", "uniqueidentifier", "character", "national" };

        /// <summary>Reads a possibly dotted object name at t[p]; returns the last part.</summary>
        static string ReadName(List<Token> t, ref int p)
        {
            string last = null;
            while (p < t.Count)
            {
                if (t[p].IsName)
                {
                    last = t[p].Text; p++;
                    if (p < t.Count && t[p].Kind == TK.Dot) { p++; continue; }
                    break;
                }
                if (t[p].Kind == TK.Dot) { p++; continue; }
                break;
            }
            return last;
        }

        static int MatchParen(List<Token> t, int open)
        {
            int depth = 0;
            for (int i = open; i < t.Count; i++)
            {
                if (t[i].Kind == TK.LParen) depth++;
                else if (t[i].Kind == TK.RParen) { depth--; if (depth == 0) return i; }
            }
            return t.Count - 1;
        }

        bool ObjectExists(string name, string type = null)
        {
            var rs = QuerySql("SELECT 1 FROM (SELECT name, type FROM main.sqlite_master UNION ALL SELECT name, type FROM temp.sqlite_master) WHERE name = " + Lit(name) + " COLLATE NOCASE" + (type != null ? " AND type = '" + type + "'" : ""), new Ctx { Params = new Dictionary<string, object>() }, out _);
            return rs != null && rs.Rows.Count > 0;
        }

        static string Lit(string s) => "'" + s.Replace("'", "''") + "'";

        void ExecDdl(string sql)
        {
            if (Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") == "1") Console.Error.WriteLine("sqlite ddl: " + sql);
            int rc = raw.sqlite3_exec(_h, sql);
            if (rc != raw.SQLITE_OK) throw new Microsoft.Data.Sqlite.SqliteException(raw.sqlite3_errmsg(_h).utf8_to_string(), rc);
        }

        void Create(List<Token> t, Ctx ctx)
        {
            int p = 1;
            bool unique = false;
            while (p < t.Count && (t[p].Is("UNIQUE") || t[p].Is("CLUSTERED") || t[p].Is("NONCLUSTERED") || t[p].Is("OR") || t[p].Is("ALTER")))
            { if (t[p].Is("UNIQUE")) unique = true; p++; }
            var kw = T(t, p);
            if (kw == null) throw new SqlError(102, "Incorrect syntax near 'CREATE'.", 15);
            switch (kw.Upper)
            {
                case "TABLE": CreateTable(t, p + 1, ctx); return;
                case "INDEX": CreateIndex(t, p + 1, unique, ctx); return;
                case "VIEW":
                    {
                        int q = p + 1;
                        string name = ReadName(t, ref q);
                        int asPos = IndexAtDepth0(t, x => x.Is("AS"), q);
                        var body = t.Skip(asPos + 1).ToList();
                        string sql = Rewriter.Rewrite(body);
                        // A plain CREATE VIEW over an existing view fails with SQLite's own error,
                        // where SQL Server reports error 2714. An ALTER VIEW whose view is missing
                        // creates it here, where SQL Server fails because the object does not
                        // exist.
                        if (ObjectExists(name, "view") && t.Any(x => x.Is("ALTER") || x.Is("OR"))) ExecDdl("DROP VIEW " + Q(name));
                        ExecDdl("CREATE VIEW " + Q(name) + " AS " + sql);
                        StmtDone(ctx, 0, null);
                        return;
                    }
                case "DATABASE":
                    {
                        string name = T(t, p + 1)?.Text;
                        if (name == null) throw new SqlError(102, "Incorrect syntax near 'DATABASE'.", 15);
                        if (System.IO.File.Exists(PathFor(name))) throw new SqlError(1801, "Database '" + name + "' already exists. Choose a different database name.");
                        OpenCatalog(name).Dispose();
                        StmtDone(ctx, 0, null);
                        return;
                    }
                // These kinds are accepted and nothing is created, unlike SQL Server, which
                // creates the schema, user, login, role, statistics, type or synonym.
                case "SCHEMA": case "USER": case "LOGIN": case "ROLE": case "STATISTICS": case "TYPE": case "SYNONYM":
                    StmtDone(ctx, 0, null); return;
                case "PROCEDURE": case "PROC": CreateModule(t, p, "P", ctx); return;
                case "TRIGGER": CreateModule(t, p, "TR", ctx); return;
                // The stub refuses every CREATE FUNCTION with error 50000, while SQL Server
                // creates user-defined functions.
                case "FUNCTION":
                    throw new SqlError(50000, "The SQL Server stand-in does not keep functions (CREATE FUNCTION).");
            }
            throw new SqlError(102, "Incorrect syntax near '" + kw.Text + "'.", 15);
        }

        sealed class ColDef
        {
            public string Name;
            public string Type;        // T-SQL type text, e.g. NVARCHAR(100)
            public bool Identity;
            public long Seed = 1, Increment = 1;
            public bool PrimaryKey;
            public List<string> Constraints = new List<string>();
            public bool NotNull;
            public bool HasDefault;
            public string Computed;
        }

        static string MapTypeText(string baseName, List<string> args)
        {
            string b = baseName.ToUpperInvariant();
            if (b == "NATIONAL") b = "NVARCHAR";
            if (b == "CHARACTER") b = "CHAR";
            if (b == "DOUBLE") b = "FLOAT";
            var a = args.Select(x => x.Equals("max", StringComparison.OrdinalIgnoreCase) ? "-1" : x).ToList();
            // exact numerics get REAL affinity in SQLite so that whole values are not stored as
            // integers (which would make 50 / 100 an integer division); the first word keeps the T-SQL name
            if (b == "DECIMAL" || b == "NUMERIC" || b == "MONEY" || b == "SMALLMONEY" || b == "DEC") b = (b == "DEC" ? "DECIMAL" : b) + " FLOAT";
            string text = a.Count > 0 ? b + "(" + string.Join(",", a) + ")" : b;
            return text;
        }

        ColDef ParseColumn(List<Token> item)
        {
            var c = new ColDef { Name = item[0].Text };
            int i = 1;
            if (i < item.Count && item[i].Is("AS"))
            {
                c.Computed = Rewriter.Rewrite(item.Skip(i + 1).ToList());
                return c;
            }
            // type
            if (i < item.Count && item[i].IsName)
            {
                string bn = item[i].Text;
                i++;
                // dbo.type or two-word types
                if (i < item.Count && item[i].Kind == TK.Dot && i + 1 < item.Count) { bn = item[i + 1].Text; i += 2; }
                if (i < item.Count && (item[i].Is("VARYING") || item[i].Is("PRECISION") || (bn.Equals("national", StringComparison.OrdinalIgnoreCase) && (item[i].Is("CHAR") || item[i].Is("CHARACTER"))))) i++;
                var args = new List<string>();
                if (i < item.Count && item[i].Kind == TK.LParen)
                {
                    int close = MatchParen(item, i);
                    args = item.Skip(i + 1).Take(close - i - 1).Where(x => x.Kind != TK.Comma).Select(x => x.Text).ToList();
                    i = close + 1;
                }
                c.Type = MapTypeText(bn, args);
            }
            else c.Type = "";
            var rest = new StringBuilder();
            while (i < item.Count)
            {
                var x = item[i];
                if (x.Is("IDENTITY"))
                {
                    c.Identity = true; i++;
                    if (i < item.Count && item[i].Kind == TK.LParen)
                    {
                        int close = MatchParen(item, i);
                        var nums = item.Skip(i + 1).Take(close - i - 1).Where(k => k.Kind != TK.Comma).Select(k => k.Text).ToList();
                        // IDENTITY(seed, increment); a leading '-' arrives as its own token
                        var joined = string.Join(" ", nums).Replace("- ", "-").Split(' ');
                        if (joined.Length > 0 && long.TryParse(joined[0], out var seed)) c.Seed = seed;
                        if (joined.Length > 1 && long.TryParse(joined[1], out var inc) && inc != 0) c.Increment = inc;
                        i = close + 1;
                    }
                    continue;
                }
                if (x.Is("NOT") && i + 1 < item.Count && item[i + 1].Is("NULL")) { c.NotNull = true; i += 2; continue; }
                if (x.Is("NOT") && i + 1 < item.Count && item[i + 1].Is("FOR")) { i += 3; continue; } // NOT FOR REPLICATION
                if (x.Is("NULL")) { i++; continue; }
                if (x.Is("PRIMARY") && i + 1 < item.Count && item[i + 1].Is("KEY"))
                {
                    c.PrimaryKey = true; i += 2;
                    while (i < item.Count && (item[i].Is("CLUSTERED") || item[i].Is("NONCLUSTERED") || item[i].Is("ASC") || item[i].Is("DESC"))) i++;
                    continue;
                }
                if (x.Is("UNIQUE")) { c.Constraints.Add("UNIQUE"); i++; while (i < item.Count && (item[i].Is("CLUSTERED") || item[i].Is("NONCLUSTERED"))) i++; continue; }
                if (x.Is("CLUSTERED") || x.Is("NONCLUSTERED") || x.Is("ROWGUIDCOL") || x.Is("SPARSE") || x.Is("FILESTREAM")) { i++; continue; }
                if (x.Is("CONSTRAINT")) { i += 2; continue; }
                if (x.Is("COLLATE"))
                {
                    if (i + 1 < item.Count && item[i + 1].Text.IndexOf("_CS", StringComparison.OrdinalIgnoreCase) >= 0) c.Constraints.Add("COLLATE BINARY");
                    i += 2; continue;
                }
                if (x.Is("DEFAULT"))
                {
                    i++;
                    int j = i;
                    var expr = new List<Token>();
                    if (j < item.Count && item[j].Kind == TK.LParen) { int close = MatchParen(item, j); expr = item.Skip(j).Take(close - j + 1).ToList(); j = close + 1; }
                    else
                    {
                        if (j < item.Count && (item[j].IsOp("-") || item[j].IsOp("+"))) { expr.Add(item[j]); j++; }
                        if (j < item.Count) { expr.Add(item[j]); j++; }
                        if (j < item.Count && item[j].Kind == TK.LParen) { int close = MatchParen(item, j); expr.AddRange(item.Skip(j).Take(close - j + 1)); j = close + 1; }
                    }
                    string e = Rewriter.Rewrite(expr, new Rewriter.Options { NoCaseLiterals = false });
                    bool isLiteral = expr.Count == 1 && (expr[0].Kind == TK.Str || expr[0].Kind == TK.Num) || expr.Count == 2 && expr[1].Kind == TK.Num;
                    c.Constraints.Add("DEFAULT " + (isLiteral || e.StartsWith("(") ? e : "(" + e + ")"));
                    c.HasDefault = true;
                    i = j; continue;
                }
                if (x.Is("CHECK") && i + 1 < item.Count && item[i + 1].Kind == TK.LParen)
                {
                    int close = MatchParen(item, i + 1);
                    c.Constraints.Add("CHECK " + Rewriter.Rewrite(item.Skip(i + 1).Take(close - i).ToList(), new Rewriter.Options { NoCaseLiterals = false }));
                    i = close + 1; continue;
                }
                if (x.Is("REFERENCES") || x.Is("FOREIGN"))
                {
                    // references are not enforced by the stand-in (SQL Server's checks are not reproduced)
                    i++;
                    while (i < item.Count && !item[i].Is("CONSTRAINT") && !item[i].Is("DEFAULT") && !item[i].Is("NOT") && !item[i].Is("NULL") && !item[i].Is("CHECK") && !item[i].Is("UNIQUE") && !item[i].Is("PRIMARY"))
                    {
                        if (item[i].Kind == TK.LParen) i = MatchParen(item, i);
                        i++;
                    }
                    continue;
                }
                if (x.Is("WITH") && i + 1 < item.Count && item[i + 1].Kind == TK.LParen) { i = MatchParen(item, i + 1) + 1; continue; }
                i++;
            }
            return c;
        }

        string ColumnSql(ColDef c, bool inlinePk, bool forAlter, out bool needsIdentityTrigger)
        {
            needsIdentityTrigger = false;
            if (c.Computed != null) return Q(c.Name) + " GENERATED ALWAYS AS (" + c.Computed + ") VIRTUAL";
            var sb = new StringBuilder(Q(c.Name));
            string baseType = c.Type.Split('(')[0];
            if (c.Identity && inlinePk && !forAlter)
            {
                sb.Append(" INTEGER PRIMARY KEY AUTOINCREMENT");
                return sb.ToString();
            }
            if (c.Type.Length > 0) sb.Append(' ').Append(c.Type);
            if (c.Identity) needsIdentityTrigger = true;
            // When ALTER TABLE ADD gives NOT NULL with no default, the column is added as
            // nullable. SQL Server rejects such a column on a table that has rows, and keeps it
            // NOT NULL afterwards.
            if (c.NotNull && !c.Identity && !(forAlter && !c.HasDefault)) sb.Append(" NOT NULL");
            if (c.PrimaryKey && inlinePk && !forAlter) sb.Append(" PRIMARY KEY");
            bool binary = c.Constraints.Contains("COLLATE BINARY");
            foreach (var k in c.Constraints)
            {
                if (k == "COLLATE BINARY") continue;
                // A UNIQUE added with a column through ALTER TABLE is dropped, so duplicates are
                // accepted here, whereas SQL Server enforces the constraint.
                if (forAlter && k == "UNIQUE") continue;
                sb.Append(' ').Append(k);
            }
            if (TextTypes.Contains(baseType) && !binary) sb.Append(" COLLATE NOCASE");
            return sb.ToString();
        }

        /// <summary>An IDENTITY column that is not the rowid: numbered after the insert, the value noted for SCOPE_IDENTITY().</summary>
        static string IdentityTrigger(string table, string col, bool temp, long seed, long inc) =>
            "CREATE " + (temp ? "TEMP " : "") + "TRIGGER " + Q("__identity_" + table + "_" + col) + " AFTER INSERT ON " + Q(table) + " FOR EACH ROW WHEN NEW." + Q(col) + " IS NULL BEGIN " +
            "UPDATE " + Q(table) + " SET " + Q(col) + " = (SELECT IFNULL(" + (inc > 0 ? "MAX" : "MIN") + "(" + Q(col) + "), " + (seed - inc) + ") + " + inc + " FROM " + Q(table) + ") WHERE rowid = NEW.rowid; " +
            "SELECT tsql_note_identity(NEW.rowid, (SELECT " + Q(col) + " FROM " + Q(table) + " WHERE rowid = NEW.rowid)); END";

        void CreateTable(List<Token> t, int p, Ctx ctx)
        {
            string name = ReadName(t, ref p);
            if (name == null) throw new SqlError(102, "Incorrect syntax near 'TABLE'.", 15);
            bool temp = name.StartsWith("#");
            if (p >= t.Count || t[p].Kind != TK.LParen)
            {
                if (T(t, p)?.Is("AS") == true) { ExecDdl("CREATE TABLE " + Q(name) + " AS " + Rewriter.Rewrite(t.Skip(p + 1).ToList())); StmtDone(ctx, 0, null); return; }
                throw new SqlError(102, "Incorrect syntax near '" + name + "'.", 15);
            }
            int close = MatchParen(t, p);
            var items = SplitTopCommas(t.Skip(p + 1).Take(close - p - 1).ToList());
            var cols = new List<ColDef>();
            var tableConstraints = new List<(string kind, List<string> cols, string sql)>();
            foreach (var item in items)
            {
                if (item.Count == 0) continue;
                int i = 0;
                if (item[0].Is("CONSTRAINT")) i = 2;
                var k = i < item.Count ? item[i] : null;
                if (k != null && k.Kind == TK.Ident && (k.Is("PRIMARY") || k.Is("UNIQUE") || k.Is("FOREIGN") || k.Is("CHECK") || k.Is("INDEX")))
                {
                    if (k.Is("PRIMARY") || k.Is("UNIQUE"))
                    {
                        int lp = item.FindIndex(i, x => x.Kind == TK.LParen);
                        if (lp < 0) continue;
                        int rp = MatchParen(item, lp);
                        var cn = item.Skip(lp + 1).Take(rp - lp - 1).Where(x => x.IsName && !x.Is("ASC") && !x.Is("DESC")).Select(x => x.Text).ToList();
                        tableConstraints.Add((k.Is("PRIMARY") ? "PRIMARY KEY" : "UNIQUE", cn, null));
                    }
                    else if (k.Is("CHECK"))
                    {
                        int lp = item.FindIndex(i, x => x.Kind == TK.LParen);
                        int rp = MatchParen(item, lp);
                        tableConstraints.Add(("CHECK", null, "CHECK " + Rewriter.Rewrite(item.Skip(lp).Take(rp - lp + 1).ToList(), new Rewriter.Options { NoCaseLiterals = false })));
                    }
                    continue; // FOREIGN KEY / INDEX: not enforced / not needed
                }
                cols.Add(ParseColumn(item));
            }
            var pk = tableConstraints.FirstOrDefault(x => x.kind == "PRIMARY KEY");
            var pkCols = pk.cols ?? cols.Where(c => c.PrimaryKey).Select(c => c.Name).ToList();
            var identity = cols.FirstOrDefault(c => c.Identity);
            bool identityIsPk = identity != null && pkCols.Count == 1 && pkCols[0].Equals(identity.Name, StringComparison.OrdinalIgnoreCase);
            var defs = new List<string>();
            var triggers = new List<string>();
            foreach (var c in cols)
                if (pkCols.Any(k => k.Equals(c.Name, StringComparison.OrdinalIgnoreCase))) c.NotNull = true; // SQL Server keys are never NULL
            foreach (var c in cols)
            {
                bool inline = c.PrimaryKey || (identityIsPk && c == identity);
                defs.Add(ColumnSql(c, inline && (pk.cols == null || (identityIsPk && c == identity)), false, out bool trig));
                if (trig && !(identityIsPk && c == identity))
                    triggers.Add(IdentityTrigger(name, c.Name, temp, c.Seed, c.Increment));
            }
            foreach (var tc in tableConstraints)
            {
                if (tc.kind == "PRIMARY KEY")
                {
                    if (identityIsPk) continue;
                    defs.Add("PRIMARY KEY (" + string.Join(", ", tc.cols.Select(Q)) + ")");
                }
                else if (tc.kind == "UNIQUE") defs.Add("UNIQUE (" + string.Join(", ", tc.cols.Select(Q)) + ")");
                else defs.Add(tc.sql);
            }
            ExecDdl("CREATE " + (temp ? "TEMP " : "") + "TABLE " + Q(name) + " (" + string.Join(", ", defs) + ")");
            foreach (var tr in triggers) ExecDdl(tr);
            // With AUTOINCREMENT only the seed is honoured (sqlite_sequence is set to seed minus
            // one); new keys still step by one, whatever increment IDENTITY(seed, increment)
            // gives. SQL Server steps by the given increment.
            if (identityIsPk && identity.Seed != 1)
                ExecDdl("INSERT INTO " + (temp ? "temp." : "main.") + "sqlite_sequence (name, seq) VALUES (" + Lit(name) + ", " + (identity.Seed - 1) + ")");
            StmtDone(ctx, 0, null);
        }

        /// <summary>SELECT ... INTO t FROM ...: a new table (temp for #t) with the columns' declared types, then the rows.</summary>
        void SelectInto(List<Token> t, int into, Ctx ctx)
        {
            int q = into + 1;
            string name = ReadName(t, ref q);
            var select = t.Take(into).Concat(t.Skip(q)).ToList();
            var opt = Opts();
            string sql = Rewriter.Emit(Rewriter.RewriteNodes(select, opt));
            var cols = new List<string>();
            int rc = raw.sqlite3_prepare_v2(_h, sql, out sqlite3_stmt st);
            if (rc != raw.SQLITE_OK) throw new Microsoft.Data.Sqlite.SqliteException(raw.sqlite3_errmsg(_h).utf8_to_string(), rc);
            using (st)
                for (int c = 0; c < raw.sqlite3_column_count(st); c++)
                {
                    string d = raw.sqlite3_column_decltype(st, c).utf8_to_string();
                    bool text = d == null || TextTypes.Contains(d.Split('(')[0].Trim());
                    cols.Add(Q(raw.sqlite3_column_name(st, c).utf8_to_string()) + (d != null ? " " + d : "") + (text ? " COLLATE NOCASE" : ""));
                }
            if (ObjectExists(name)) throw new SqlError(2714, "There is already an object named '" + name + "' in the database.", 16, 6);
            ExecDdl("CREATE " + (name.StartsWith("#") ? "TEMP " : "") + "TABLE " + Q(name) + " (" + string.Join(", ", cols) + ")");
            QuerySql("INSERT INTO " + Q(name) + " " + sql, ctx, out long n, opt.DateVars);
            StmtDone(ctx, 0xC1, n);
        }

        void CreateIndex(List<Token> t, int p, bool unique, Ctx ctx)
        {
            string ix = t[p].Text; p++;
            if (!T(t, p)?.Is("ON") == true) throw new SqlError(102, "Incorrect syntax near '" + ix + "'.", 15);
            p++;
            string table = ReadName(t, ref p);
            if (T(t, p)?.Kind != TK.LParen) throw new SqlError(102, "Incorrect syntax near '" + table + "'.", 15);
            int close = MatchParen(t, p);
            var cols = SplitTopCommas(t.Skip(p + 1).Take(close - p - 1).ToList())
                .Select(c => Q(c[0].Text) + (c.Count > 1 && c[1].Is("DESC") ? " DESC" : "")).ToList();
            string where = "";
            int w = IndexAtDepth0(t, x => x.Is("WHERE"), close + 1);
            if (w > 0)
            {
                int end = IndexAtDepth0(t, x => x.Is("WITH") || x.Is("ON"), w + 1);
                where = " WHERE " + Rewriter.Rewrite(t.Skip(w + 1).Take((end < 0 ? t.Count : end) - w - 1).ToList(), new Rewriter.Options { NoCaseLiterals = false });
            }
            if (!ObjectExists(table)) throw new SqlError(1088, "Cannot find the object \"" + table + "\" because it does not exist or you do not have permissions.", 16, 12);
            // SQL Server scopes index names to their table; SQLite to the file.
            var rs = QuerySql("SELECT tbl_name FROM main.sqlite_master WHERE type = 'index' AND name = " + Lit(ix) + " COLLATE NOCASE", new Ctx { Params = new Dictionary<string, object>() }, out _);
            if (rs != null && rs.Rows.Count > 0)
            {
                if (string.Equals(rs.Rows[0][0] as string, table, StringComparison.OrdinalIgnoreCase))
                    throw new SqlError(1913, "The operation failed because an index or statistics with name '" + ix + "' already exists on table 'dbo." + table + "'.", 16, 1);
                ix = ix + "__" + table;
            }
            ExecDdl("CREATE " + (unique ? "UNIQUE " : "") + "INDEX " + Q(ix) + " ON " + Q(table) + " (" + string.Join(", ", cols) + ")" + where);
            StmtDone(ctx, 0, null);
        }

        void Alter(List<Token> t, Ctx ctx)
        {
            var kw = T(t, 1);
            if (kw == null) throw new SqlError(102, "Incorrect syntax near 'ALTER'.", 15);
            if (kw.Is("VIEW") || kw.Is("PROCEDURE") || kw.Is("PROC") || kw.Is("FUNCTION") || kw.Is("TRIGGER")) { Create(t, ctx); return; }
            // ALTER DATABASE, ALTER INDEX and the other non-table forms have no effect here,
            // although in SQL Server some, such as ALTER INDEX ... DISABLE, change behaviour.
            if (!kw.Is("TABLE")) { StmtDone(ctx, 0, null); return; } // ALTER DATABASE / INDEX / ...: accepted
            int p = 2;
            string table = ReadName(t, ref p);
            if (!ObjectExists(table)) throw new SqlError(4902, "Cannot find the object \"" + table + "\" because it does not exist or you do not have permissions.", 16, 1);
            while (p < t.Count && (t[p].Is("WITH") || t[p].Is("CHECK") || t[p].Is("NOCHECK"))) p++;
            var act = T(t, p);
            if (act == null) { StmtDone(ctx, 0, null); return; }
            if (act.Is("ADD"))
            {
                p++;
                if (T(t, p)?.Is("COLUMN") == true) p++;
                foreach (var item in SplitTopCommas(t.Skip(p).ToList()))
                {
                    if (item.Count == 0) continue;
                    if (item[0].Kind == TK.Ident && (item[0].Is("CONSTRAINT") || item[0].Is("PRIMARY") || item[0].Is("FOREIGN") || item[0].Is("UNIQUE") || item[0].Is("CHECK") || item[0].Is("DEFAULT") || item[0].Is("INDEX")))
                        continue; // constraints are accepted without being enforced
                    var c = ParseColumn(item);
                    string def = ColumnSql(c, false, true, out bool trig);
                    try { ExecDdl("ALTER TABLE " + Q(table) + " ADD COLUMN " + def); }
                    catch (Microsoft.Data.Sqlite.SqliteException e) when (e.Message.Contains("non-constant default"))
                    {
                        // SQLite only adds columns with constant defaults: add it bare and fill the existing rows
                        string dflt = c.Constraints.First(k => k.StartsWith("DEFAULT "));
                        c.Constraints.Remove(dflt);
                        c.HasDefault = false;
                        ExecDdl("ALTER TABLE " + Q(table) + " ADD COLUMN " + ColumnSql(c, false, true, out trig));
                        ExecDdl("UPDATE " + Q(table) + " SET " + Q(c.Name) + " = " + dflt.Substring(8));
                    }
                    if (trig)
                    {
                        ExecDdl("UPDATE " + Q(table) + " SET " + Q(c.Name) + " = rowid");
                        ExecDdl(IdentityTrigger(table, c.Name, false, c.Seed, c.Increment));
                    }
                }
                StmtDone(ctx, 0, null);
                return;
            }
            if (act.Is("DROP"))
            {
                p++;
                // DROP CONSTRAINT does nothing, so defaults, checks and uniques made in CREATE
                // TABLE stay in force, and a missing name raises no error. SQL Server removes the
                // constraint, or fails when it does not exist.
                if (T(t, p)?.Is("CONSTRAINT") == true) { StmtDone(ctx, 0, null); return; }
                if (T(t, p)?.Is("COLUMN") == true) p++;
                bool ifExists = false;
                if (T(t, p)?.Is("IF") == true) { ifExists = true; p += 2; }
                foreach (var item in SplitTopCommas(t.Skip(p).ToList()))
                {
                    if (item.Count == 0) continue;
                    string col = item[0].Text;
                    var rs = QuerySql("SELECT 1 FROM pragma_table_info(" + Lit(table) + ") WHERE name = " + Lit(col) + " COLLATE NOCASE", new Ctx { Params = new Dictionary<string, object>() }, out _);
                    if (rs.Rows.Count == 0)
                    {
                        if (ifExists) continue;
                        throw new SqlError(4924, "ALTER TABLE DROP COLUMN failed because column '" + col + "' does not exist in table '" + table + "'.", 16, 1);
                    }
                    // indexes on the column must go first in SQLite
                    var ix = QuerySql("SELECT m.name FROM main.sqlite_master m JOIN pragma_index_info(m.name) i WHERE m.type = 'index' AND m.tbl_name = " + Lit(table) + " COLLATE NOCASE AND i.name = " + Lit(col) + " COLLATE NOCASE AND m.sql IS NOT NULL", new Ctx { Params = new Dictionary<string, object>() }, out _);
                    foreach (var r in ix.Rows) ExecDdl("DROP INDEX " + Q((string)r[0]));
                    ExecDdl("ALTER TABLE " + Q(table) + " DROP COLUMN " + Q(col));
                }
                StmtDone(ctx, 0, null);
                return;
            }
            // ALTER COLUMN, NOCHECK CONSTRAINT, ENABLE/DISABLE TRIGGER, ...: accepted, the stored declared type is kept
            StmtDone(ctx, 0, null);
        }

        void Drop(List<Token> t, Ctx ctx)
        {
            var kw = T(t, 1);
            if (kw == null) throw new SqlError(102, "Incorrect syntax near 'DROP'.", 15);
            int p = 2;
            bool ifExists = false;
            if (T(t, p)?.Is("IF") == true && T(t, p + 1)?.Is("EXISTS") == true) { ifExists = true; p += 2; }
            string what = kw.Upper;
            switch (what)
            {
                case "TABLE":
                case "VIEW":
                    foreach (var item in SplitTopCommas(t.Skip(p).ToList()))
                    {
                        int q = 0; string name = ReadName(item, ref q);
                        if (name == null) continue;
                        string type = what == "TABLE" ? "table" : "view";
                        if (!ObjectExists(name, type))
                        {
                            if (ifExists) continue;
                            throw new SqlError(3701, "Cannot drop the " + what.ToLowerInvariant() + " '" + name + "', because it does not exist or you do not have permission.", 11, 5);
                        }
                        ExecDdl("DROP " + what + " " + Q(name));
                        if (what == "TABLE") ModuleWrite("DELETE FROM main." + Modules + " WHERE type = 'TR' AND parent = @m0", name);
                    }
                    StmtDone(ctx, 0, null);
                    return;
                case "INDEX":
                    foreach (var item in SplitTopCommas(t.Skip(p).ToList()))
                    {
                        string ix, table = null;
                        int on = item.FindIndex(x => x.Is("ON"));
                        if (on > 0) { ix = item[0].Text; int q = on + 1; table = ReadName(item, ref q); }
                        else { var names = item.Where(x => x.IsName).Select(x => x.Text).ToList(); ix = names.Last(); if (names.Count > 1) table = names[names.Count - 2]; }
                        string real = null;
                        if (table != null)
                        {
                            var rs = QuerySql("SELECT name FROM main.sqlite_master WHERE type = 'index' AND tbl_name = " + Lit(table) + " COLLATE NOCASE AND (name = " + Lit(ix) + " COLLATE NOCASE OR name = " + Lit(ix + "__" + table) + " COLLATE NOCASE) ORDER BY length(name) DESC", new Ctx { Params = new Dictionary<string, object>() }, out _);
                            if (rs != null && rs.Rows.Count > 0) real = (string)rs.Rows[0][0];
                        }
                        else if (ObjectExists(ix, "index")) real = ix;
                        if (real == null)
                        {
                            if (ifExists) continue;
                            throw new SqlError(3701, "Cannot drop the index '" + (table != null ? table + "." : "") + ix + "', because it does not exist or you do not have permission.", 11, 7);
                        }
                        ExecDdl("DROP INDEX " + Q(real));
                    }
                    StmtDone(ctx, 0, null);
                    return;
                case "PROCEDURE": case "PROC": DropModules(t, p, ifExists, "P", ctx); return;
                case "TRIGGER": DropModules(t, p, ifExists, "TR", ctx); return;
                case "FUNCTION":
                    {
                        // Because functions are never kept, DROP FUNCTION always fails with 3701,
                        // and with IF EXISTS it does nothing.
                        if (ifExists) { StmtDone(ctx, 0, null); return; }
                        int q = p; string name = ReadName(t, ref q);
                        string noun = what == "PROC" ? "procedure" : what.ToLowerInvariant();
                        throw new SqlError(3701, "Cannot drop the " + noun + " '" + name + "', because it does not exist or you do not have permission.", 11, 5);
                    }
                case "DATABASE":
                    // SQL Server drops the database; this stub always answers with error 50000.
                    throw new SqlError(50000, "DROP DATABASE is not supported by the SQL Server stand-in; delete the file in the data folder instead.");
                default:
                    // Other DROP kinds (SCHEMA, USER, LOGIN and so on) succeed with no effect and
                    // no existence check. SQL Server removes the object, or fails when it does not
                    // exist.
                    StmtDone(ctx, 0, null);
                    return;
            }
        }
    }
}
