// Stand-in for SQL Server written for this project: runs T-SQL statements against
// one SQLite file per catalog (variables, IF/WHILE, transactions, USE, EXEC, BACKUP).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServerStandIn
{
    /// <summary>
    /// Runs a T-SQL batch by tokenizing it, parsing it into statements, carrying out blocks, IF,
    /// WHILE and TRY/CATCH itself, and rewriting the other statements into SQLite SQL for the
    /// current catalog's connection. Result rows, messages, DONE tokens and environment changes all
    /// go to the TokenWriter held in a Ctx. Nested EXEC, dynamic SQL and sp_executesql get a new
    /// Ctx that shares the outer writer and capture list. The Session fields are the per-connection
    /// state that the statements share: the open catalog, variables and their declared types, the
    /// transaction nesting count and savepoints, NOCOUNT, the last row count and the last caught
    /// error. RunBatch opens the login database first when no catalog is open.
    /// </summary>
    sealed class Ctx
    {
        public TokenWriter W;
        public Dictionary<string, object> Params;
        public bool InProc;
        public bool Stop;
        public int Loop;                 // 1 after BREAK, 2 after CONTINUE
        public long ReturnValue;         // RETURN n of a procedure
        public List<ResultSet> Capture;  // INSERT ... EXEC: the procedure's result sets are kept, not sent
    }

    sealed partial class Session
    {
        string _db;
        SqliteConnection _conn;
        sqlite3 _h;
        Dictionary<string, object> _vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        int _tranCount;
        long _tranId;
        static long _nextTranId = 1;
        readonly List<string> _savepoints = new List<string>();
        bool _noCount;
        long _rowCount;
        SqlError _lastError;

        public bool InTransaction => _tranCount > 0;

        // ---------------------------------------------------------------- catalogs

        static string FileNameFor(string name)
        {
            var sb = new StringBuilder();
            foreach (char c in name) sb.Append(char.IsLetterOrDigit(c) || c == '_' || c == '-' || c == '.' ? c : '_');
            return sb.ToString();
        }

        string PathFor(string db)
        {
            Directory.CreateDirectory(_dataDir);
            string want = FileNameFor(db);
            foreach (var f in Directory.GetFiles(_dataDir, "*.db"))
                if (string.Equals(Path.GetFileNameWithoutExtension(f), want, StringComparison.OrdinalIgnoreCase)) return f;
            return Path.Combine(_dataDir, want + ".db");
        }

        void UseDatabase(string name)
        {
            name = Functions.ObjName(name);
            if (_conn != null && string.Equals(name, _db, StringComparison.OrdinalIgnoreCase)) return;
            if (InTransaction) throw new SqlError(3902, "The stand-in cannot change the database inside a transaction.");
            var conn = OpenCatalog(name);
            CloseDb();
            _conn = conn;
            _h = conn.Handle;
            _db = name;
        }

        SqliteConnection OpenCatalog(string name)
        {
            string path = PathFor(name);
            var conn = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = path, Pooling = false, Mode = SqliteOpenMode.ReadWriteCreate }.ToString());
            conn.Open();
            var h = conn.Handle;
            // SQL Server waits for locks with no limit by default. Here a write that is still
            // blocked after 15 seconds fails with SQLite's "database is locked" error, which
            // MapError reports as 1222, the lock time-out error.
            raw.sqlite3_busy_timeout(h, 15000);
            ExecRaw(h, "PRAGMA journal_mode=WAL");
            ExecRaw(h, "PRAGMA synchronous=NORMAL");
            string dbName = name;
            Functions.Register(conn, () => dbName, () => _user, () => _host, () => _lastError?.Message, () => _lastError?.Number, () => _lastError?.Severity, () => _lastError?.State);
            EnsureModules(h);
            foreach (var v in CatalogViews) ExecRaw(h, v);
            ExecRaw(h, "CREATE TEMP TABLE IF NOT EXISTS sys_databases(name TEXT COLLATE NOCASE, database_id INT)");
            ExecRaw(h, "DELETE FROM temp.sys_databases");
            int id = 1;
            foreach (var f in Directory.GetFiles(_dataDir, "*.db").OrderBy(x => x))
                ExecRaw(h, "INSERT INTO temp.sys_databases VALUES ('" + Path.GetFileNameWithoutExtension(f).Replace("'", "''") + "', " + (id++) + ")");
            return conn;
        }

        /// <summary>
        /// These catalog views differ from SQL Server's in several ways. Every object is in schema
        /// dbo. sys_foreign_keys is always empty. sys_indexes never marks a primary key.
        /// is_identity is always 0. information_schema_routines lists only procedures. SQL Server's
        /// catalog shows all of these as they are defined.
        /// </summary>
        static readonly string[] CatalogViews =
        {
            "CREATE TEMP VIEW IF NOT EXISTS information_schema_tables AS SELECT db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite\\_%' ESCAPE '\\' AND name <> '__tsql_modules'",
            "CREATE TEMP VIEW IF NOT EXISTS information_schema_columns AS SELECT db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.\"notnull\" OR p.pk THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, tsql_typename(p.type) AS DATA_TYPE, tsql_charlen(p.type) AS CHARACTER_MAXIMUM_LENGTH, tsql_numprec(p.type) AS NUMERIC_PRECISION, tsql_numscale(p.type) AS NUMERIC_SCALE, NULL AS DATETIME_PRECISION, NULL AS CHARACTER_SET_NAME, NULL AS COLLATION_NAME FROM main.sqlite_master m JOIN pragma_table_xinfo(m.name) p WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite\\_%' ESCAPE '\\' AND m.name <> '__tsql_modules'",
            "CREATE TEMP VIEW IF NOT EXISTS information_schema_views AS SELECT db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, sql AS VIEW_DEFINITION FROM main.sqlite_master WHERE type = 'view'",
            "CREATE TEMP VIEW IF NOT EXISTS information_schema_routines AS SELECT db_name() AS SPECIFIC_CATALOG, 'dbo' AS SPECIFIC_SCHEMA, name AS SPECIFIC_NAME, db_name() AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, name AS ROUTINE_NAME, 'PROCEDURE' AS ROUTINE_TYPE, definition AS ROUTINE_DEFINITION FROM main.__tsql_modules WHERE type = 'P'",
            "CREATE TEMP VIEW IF NOT EXISTS information_schema_schemata AS SELECT db_name() AS CATALOG_NAME, 'dbo' AS SCHEMA_NAME, 'dbo' AS SCHEMA_OWNER",
            "CREATE TEMP VIEW IF NOT EXISTS information_schema_table_constraints AS SELECT db_name() AS CONSTRAINT_CATALOG, 'dbo' AS CONSTRAINT_SCHEMA, 'PK_' || m.name AS CONSTRAINT_NAME, db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, 'PRIMARY KEY' AS CONSTRAINT_TYPE FROM main.sqlite_master m WHERE m.type = 'table' AND EXISTS (SELECT 1 FROM pragma_table_info(m.name) p WHERE p.pk > 0)",
            "CREATE TEMP VIEW IF NOT EXISTS information_schema_key_column_usage AS SELECT db_name() AS CONSTRAINT_CATALOG, 'dbo' AS CONSTRAINT_SCHEMA, 'PK_' || m.name AS CONSTRAINT_NAME, db_name() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, p.pk AS ORDINAL_POSITION FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table' AND p.pk > 0",
            "CREATE TEMP VIEW IF NOT EXISTS sys_tables AS SELECT name COLLATE NOCASE AS name, tsql_objid(name) AS object_id, 1 AS schema_id, 0 AS principal_id, 'U' AS type, 'USER_TABLE' AS type_desc, 0 AS is_ms_shipped, 0 AS parent_object_id FROM main.sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite\\_%' ESCAPE '\\' AND name <> '__tsql_modules'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_views AS SELECT name COLLATE NOCASE AS name, tsql_objid(name) AS object_id, 1 AS schema_id, 'V' AS type, 'VIEW' AS type_desc, 0 AS is_ms_shipped FROM main.sqlite_master WHERE type = 'view'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_objects AS SELECT name COLLATE NOCASE AS name, tsql_objid(name) AS object_id, 1 AS schema_id, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS type, CASE type WHEN 'view' THEN 'VIEW' ELSE 'USER_TABLE' END AS type_desc, 0 AS parent_object_id, 0 AS is_ms_shipped FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite\\_%' ESCAPE '\\' AND name <> '__tsql_modules' UNION ALL SELECT name, tsql_objid(name), 1, type, CASE type WHEN 'P' THEN 'SQL_STORED_PROCEDURE' ELSE 'SQL_TRIGGER' END, CASE WHEN parent IS NULL THEN 0 ELSE tsql_objid(parent) END, 0 FROM main.__tsql_modules",
            "CREATE TEMP VIEW IF NOT EXISTS sys_all_objects AS SELECT * FROM sys_objects",
            "CREATE TEMP VIEW IF NOT EXISTS sys_columns AS SELECT tsql_objid(m.name) AS object_id, p.name COLLATE NOCASE AS name, p.cid + 1 AS column_id, tsql_typeid(p.type) AS system_type_id, tsql_typeid(p.type) AS user_type_id, tsql_collength(p.type) AS max_length, ifnull(tsql_numprec(p.type),0) AS precision, ifnull(tsql_numscale(p.type),0) AS scale, CASE WHEN p.\"notnull\" OR p.pk THEN 0 ELSE 1 END AS is_nullable, 0 AS is_identity, 0 AS is_computed FROM main.sqlite_master m JOIN pragma_table_xinfo(m.name) p WHERE m.type IN ('table','view') AND m.name <> '__tsql_modules'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_indexes AS SELECT tsql_objid(tbl_name) AS object_id, name COLLATE NOCASE AS name, tsql_objid(name) % 1000 + 2 AS index_id, 2 AS type, CASE WHEN sql LIKE 'CREATE UNIQUE%' THEN 1 ELSE 0 END AS is_unique, 0 AS is_primary_key FROM main.sqlite_master WHERE type = 'index' AND sql IS NOT NULL",
            "CREATE TEMP VIEW IF NOT EXISTS sys_schemas AS SELECT 'dbo' AS name, 1 AS schema_id UNION ALL SELECT 'sys', 4",
            "CREATE TEMP VIEW IF NOT EXISTS sys_procedures AS SELECT name, tsql_objid(name) AS object_id, 1 AS schema_id, 'P' AS type, 'SQL_STORED_PROCEDURE' AS type_desc, 0 AS is_ms_shipped FROM main.__tsql_modules WHERE type = 'P'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_triggers AS SELECT name, tsql_objid(name) AS object_id, tsql_objid(parent) AS parent_id, 1 AS parent_class, 'TR' AS type, 'SQL_TRIGGER' AS type_desc, 0 AS is_disabled, 0 AS is_instead_of_trigger FROM main.__tsql_modules WHERE type = 'TR'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_foreign_keys AS SELECT NULL AS name, NULL AS object_id, NULL AS parent_object_id, NULL AS referenced_object_id WHERE 0",
            "CREATE TEMP VIEW IF NOT EXISTS sys_types AS SELECT column1 AS name, column2 AS system_type_id, CASE WHEN column1 = 'sysname' THEN 256 ELSE column2 END AS user_type_id, column3 AS max_length, column4 AS precision, column5 AS scale, 1 AS is_nullable, 1 AS schema_id, 0 AS is_user_defined FROM (VALUES ('int',56,4,10,0),('bigint',127,8,19,0),('smallint',52,2,5,0),('tinyint',48,1,3,0),('bit',104,1,1,0),('float',62,8,53,0),('real',59,4,24,0),('money',60,8,19,4),('smallmoney',122,4,10,4),('decimal',106,17,38,38),('numeric',108,17,38,38),('datetime',61,8,23,3),('smalldatetime',58,4,16,0),('date',40,3,10,0),('datetime2',42,8,27,7),('time',41,5,16,7),('uniqueidentifier',36,16,0,0),('nvarchar',231,8000,0,0),('varchar',167,8000,0,0),('nchar',239,8000,0,0),('char',175,8000,0,0),('ntext',99,16,0,0),('text',35,16,0,0),('image',34,16,0,0),('varbinary',165,8000,0,0),('binary',173,8000,0,0),('xml',241,-1,0,0),('sysname',231,256,0,0))",
            "CREATE TEMP VIEW IF NOT EXISTS sys_systypes AS SELECT name, system_type_id AS xtype, user_type_id AS xusertype, max_length AS length, precision AS prec, scale FROM sys_types",
            "CREATE TEMP VIEW IF NOT EXISTS sys_sysobjects AS SELECT name COLLATE NOCASE AS name, tsql_objid(name) AS id, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS xtype, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS type, 1 AS uid, 0 AS parent_obj, NULL AS crdate FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite\\_%' ESCAPE '\\' AND name <> '__tsql_modules' UNION ALL SELECT name, tsql_objid(name), type, type, 1, CASE WHEN parent IS NULL THEN 0 ELSE tsql_objid(parent) END, NULL FROM main.__tsql_modules",
            "CREATE TEMP VIEW IF NOT EXISTS sys_syscolumns AS SELECT tsql_objid(m.name) AS id, p.name COLLATE NOCASE AS name, p.cid + 1 AS colid, tsql_typeid(p.type) AS xtype, tsql_collength(p.type) AS length, CASE WHEN p.\"notnull\" OR p.pk THEN 0 ELSE 1 END AS isnullable FROM main.sqlite_master m JOIN pragma_table_xinfo(m.name) p WHERE m.type IN ('table','view') AND m.name <> '__tsql_modules'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_sysindexes AS SELECT tsql_objid(tbl_name) AS id, name COLLATE NOCASE AS name, 2 AS indid FROM main.sqlite_master WHERE type = 'index'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_sql_modules AS SELECT tsql_objid(name) AS object_id, definition FROM main.__tsql_modules",
            "CREATE TEMP VIEW IF NOT EXISTS sys_sysdatabases AS SELECT name, database_id AS dbid FROM temp.sys_databases",
        };

        static void ExecRaw(sqlite3 h, string sql)
        {
            int rc = raw.sqlite3_exec(h, sql);
            if (rc != raw.SQLITE_OK) throw new InvalidOperationException(raw.sqlite3_errmsg(h).utf8_to_string() + " in: " + sql);
        }

        void CloseDb()
        {
            if (_conn != null)
            {
                try { if (InTransaction) ExecRaw(_h, "ROLLBACK"); } catch { }
                _tranCount = 0;
                _conn.Dispose();
                _conn = null; _h = null;
            }
        }

        /// <summary>The reset flag of a pooled connection's first request; 0x10 (skip transaction) keeps an open transaction.</summary>
        void ResetConnection(bool rollback)
        {
            if (rollback && InTransaction) { try { ExecRaw(_h, "ROLLBACK"); } catch { } _tranCount = 0; _savepoints.Clear(); }
            _vars.Clear();
            _varTypes.Clear();
            _noCount = false;
            _prepared.Clear();
            // as sp_reset_connection: the session's #temp tables go
            if (_conn != null && !InTransaction)
                foreach (var name in TempTables()) if (name.StartsWith("#") && !name.StartsWith("##")) { try { ExecDdl("DROP TABLE temp." + Q(name)); } catch (Exception) { } }
            if (!InTransaction && !string.Equals(_db, _loginDb, StringComparison.OrdinalIgnoreCase)) { try { UseDatabase(_loginDb); } catch { } }
        }

        // ---------------------------------------------------------------- transactions

        byte[] TranBytes() => BitConverter.GetBytes(_tranId);

        void BeginTran(TokenWriter w)
        {
            if (_tranCount == 0)
            {
                // SQL Server takes locks statement by statement, as rows are touched. Here the
                // whole catalog's write lock is held from BEGIN TRAN onward, so writes from other
                // sessions block from the start of the transaction rather than from its first
                // write.
                ExecRaw(_h, "BEGIN IMMEDIATE"); // takes the write lock now: no snapshot conflicts later in the transaction
                _tranId = System.Threading.Interlocked.Increment(ref _nextTranId);
                _tranCount = 1;
                _savepoints.Clear();
                Tok.EnvChangeBytes(w, 8, TranBytes(), new byte[0]);
            }
            else _tranCount++;
        }

        void CommitTran(TokenWriter w)
        {
            if (_tranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            if (_tranCount > 1) { _tranCount--; return; }
            ExecRaw(_h, "COMMIT");
            _tranCount = 0;
            _savepoints.Clear();
            Tok.EnvChangeBytes(w, 9, new byte[0], TranBytes());
        }

        void RollbackTran(TokenWriter w)
        {
            if (_tranCount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            try { ExecRaw(_h, "ROLLBACK"); } catch { }
            _tranCount = 0;
            _savepoints.Clear();
            Tok.EnvChangeBytes(w, 10, new byte[0], TranBytes());
        }

        void Savepoint(string name)
        {
            if (!InTransaction) throw new SqlError(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.");
            ExecRaw(_h, "SAVEPOINT \"" + name.Replace("\"", "\"\"") + "\"");
            _savepoints.Add(name);
        }

        void RollbackToSavepoint(string name)
        {
            if (!_savepoints.Any(s => s.Equals(name, StringComparison.OrdinalIgnoreCase)))
                throw new SqlError(6401, "Cannot roll back " + name + ". No transaction or savepoint of that name was found.");
            ExecRaw(_h, "ROLLBACK TO \"" + name.Replace("\"", "\"\"") + "\"");
        }

        // ---------------------------------------------------------------- batches

        bool RunBatch(string sql, Dictionary<string, object> pars, TokenWriter w, bool inProc)
        {
            var ctx = new Ctx { W = w, Params = pars ?? new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase), InProc = inProc };
            try
            {
                if (_conn == null) UseDatabase(_loginDb);
                RunStatements(new StatementParser(Lexer.Tokenize(sql)).ParseAll(), ctx);
                CheckTransactionState(w);
                if (!inProc) Tok.Done(w, Tok.DoneTok, InTransaction ? Tok.DoneInXact : 0, 0, 0);
                return true;
            }
            catch (Exception e)
            {
                var se = MapError(e);
                if (Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") == "1") Console.Error.WriteLine("error " + se.Number + ": " + se.Message + "\n  in: " + sql);
                Tok.Message(w, true, se.Number, se.State, se.Severity, se.Message, "localhost", "", 1);
                CheckTransactionState(w);
                Tok.Done(w, inProc ? Tok.DoneInProc : Tok.DoneTok, Tok.DoneError | (InTransaction ? Tok.DoneInXact : 0), 0, 0);
                return false;
            }
        }

        void StmtDone(Ctx ctx, int curCmd, long? rows)
        {
            int st = Tok.DoneMore;
            if (rows.HasValue && !_noCount) st |= Tok.DoneCount;
            if (InTransaction) st |= Tok.DoneInXact;
            Tok.Done(ctx.W, ctx.InProc ? Tok.DoneInProc : Tok.DoneTok, st, curCmd, rows ?? 0);
            if (rows.HasValue) _rowCount = rows.Value;
        }

        /// <summary>A batch's statements; one that begins with a procedure's name calls it, as EXEC does.</summary>
        void RunStatements(List<Stmt> stmts, Ctx ctx)
        {
            for (int i = 0; i < stmts.Count && !ctx.Stop; i++)
            {
                if (i == 0 && stmts[i] is SimpleStmt ss && ss.Tokens[0].IsName && !IsStatementWord(ss.Tokens[0]))
                    ExecProc(new List<Token> { new Token(TK.Ident, "EXEC") }.Concat(ss.Tokens).ToList(), ctx);
                else Exec(stmts[i], ctx);
            }
        }

        static bool IsStatementWord(Token t) => t.Kind == TK.Ident && (StatementParser.Starters.Contains(t.Text) || t.Is("PRINT") || t.Is("TRUNCATE") || t.Is("RETURN"));

        void Exec(Stmt s, Ctx ctx)
        {
            if (_attnPending) throw new SqlError(0, "Operation cancelled by the client.", 11);
            switch (s)
            {
                case BlockStmt b:
                    foreach (var x in b.Body) { Exec(x, ctx); if (ctx.Stop || ctx.Loop != 0) return; }
                    break;
                case IfStmt i:
                    if (EvalCondition(i.Cond, ctx)) { if (i.Then != null) Exec(i.Then, ctx); }
                    else if (i.Else != null) Exec(i.Else, ctx);
                    break;
                case WhileStmt wh:
                    {
                        int guard = 0;
                        while (EvalCondition(wh.Cond, ctx))
                        {
                            if (++guard > 1000000) throw new SqlError(50000, "WHILE loop ran more than a million times in the stand-in.");
                            if (wh.Body != null) Exec(wh.Body, ctx);
                            if (ctx.Stop) return;
                            if (ctx.Loop == 1) { ctx.Loop = 0; break; }
                            ctx.Loop = 0;
                        }
                        break;
                    }
                case SimpleStmt ss:
                    ExecSimple(ss.Tokens, ctx);
                    break;
                case TryStmt ts:
                    try { Exec(ts.Try, ctx); }
                    catch (Exception e) when (!_attnPending && !(e is SqlError se0 && se0.Severity >= 20))
                    {
                        var se = MapError(e);
                        _lastError = se;
                        CheckTransactionState(ctx.W);
                        Exec(ts.Catch, ctx);
                    }
                    break;
            }
        }

        bool EvalCondition(List<Token> cond, Ctx ctx)
        {
            var toks = new List<Token> { new Token(TK.Ident, "SELECT"), new Token(TK.Ident, "CASE"), new Token(TK.Ident, "WHEN") };
            toks.AddRange(cond);
            toks.Add(new Token(TK.Ident, "THEN")); toks.Add(new Token(TK.Num, "1")); toks.Add(new Token(TK.Ident, "ELSE")); toks.Add(new Token(TK.Num, "0")); toks.Add(new Token(TK.Ident, "END"));
            var opt = Opts();
            var rs = Query(Rewriter.RewriteNodes(toks, opt), ctx, out _, opt.DateVars);
            return rs != null && rs.Rows.Count > 0 && Conv.ToLong(rs.Rows[0][0], out long l) && l != 0;
        }

        object EvalScalar(List<Token> expr, Ctx ctx)
        {
            if (expr.Count == 1 && expr[0].Kind == TK.Str) return expr[0].Text;
            var toks = new List<Token> { new Token(TK.Ident, "SELECT") };
            toks.AddRange(expr);
            var opt = Opts();
            var rs = Query(Rewriter.RewriteNodes(toks, opt), ctx, out _, opt.DateVars);
            return rs != null && rs.Rows.Count > 0 ? rs.Rows[0][0] : null;
        }

        static int IndexAtDepth0(List<Token> toks, Func<Token, bool> pred, int start = 0)
        {
            int depth = 0;
            for (int i = start; i < toks.Count; i++)
            {
                var t = toks[i];
                if (t.Kind == TK.LParen) depth++;
                else if (t.Kind == TK.RParen) depth--;
                else if (depth == 0 && pred(t)) return i;
            }
            return -1;
        }

        static List<List<Token>> SplitTopCommas(List<Token> toks)
        {
            var res = new List<List<Token>>();
            var cur = new List<Token>();
            int depth = 0;
            foreach (var t in toks)
            {
                if (t.Kind == TK.LParen) depth++;
                if (t.Kind == TK.RParen) depth--;
                if (depth == 0 && t.Kind == TK.Comma) { res.Add(cur); cur = new List<Token>(); continue; }
                cur.Add(t);
            }
            if (cur.Count > 0) res.Add(cur);
            return res;
        }

        void ExecSimple(List<Token> t, Ctx ctx)
        {
            if (t.Count == 0) return;
            string k = t[0].Kind == TK.Ident ? t[0].Upper : "";
            Token T(int i) => i < t.Count ? t[i] : null;
            switch (k)
            {
                case "SELECT":
                    {
                        int a = 1;
                        if (T(a)?.Is("DISTINCT") == true) a++;
                        if (T(a)?.Is("TOP") == true) { a += T(a + 1)?.Kind == TK.LParen ? 1 + (t.FindIndex(a + 1, x => x.Kind == TK.RParen) - a) : 2; }
                        if (T(a)?.Kind == TK.Var && T(a + 1) != null && (T(a + 1).IsOp("=") || T(a + 1).IsOp("+=") || T(a + 1).IsOp("-=")))
                        { SelectAssign(t, a, ctx); return; }
                        int into = IndexAtDepth0(t, x => x.Is("INTO") || x.Is("FROM"), a);
                        if (into > 0 && t[into].Is("INTO")) { SelectInto(t, into, ctx); return; }
                    }
                    RunAndSend(t, ctx, 0xC1);
                    return;
                case "WITH":
                    RunAndSend(t, ctx, 0xC1);
                    return;
                case "INSERT":
                    {
                        int ex = IndexAtDepth0(t, x => x.Is("EXEC") || x.Is("EXECUTE"));
                        var toks = new List<Token>(t);
                        if (!toks[1].Is("INTO")) toks.Insert(1, new Token(TK.Ident, "INTO"));
                        int q = 2;
                        string table = ReadName(toks, ref q);
                        if (ex > 0) { WithTriggers(table, "INSERT", null, ctx, () => InsertExec(t, ex, ctx)); return; }
                        var opt = Opts();
                        MarkInsertDates(toks, opt);
                        WithTriggers(table, "INSERT", null, ctx, () => RunAndSend(toks, ctx, 0xC3, false, opt));
                        return;
                    }
                case "UPDATE":
                    {
                        var toks = JoinedUpdate(t) ?? t;
                        int q = T(1)?.Is("TOP") == true ? MatchParen(toks, 2) + 1 : 1;
                        WithTriggers(ReadName(toks, ref q), "UPDATE", SetColumns(t), ctx, () => RunAndSend(toks, ctx, 0xC5));
                        return;
                    }
                case "DELETE":
                    {
                        var toks = JoinedDelete(t);
                        if (toks == null)
                        {
                            toks = new List<Token>(t);
                            int p = 1;
                            if (T(1)?.Is("TOP") == true) p = T(2)?.Kind == TK.LParen ? 5 : 3;
                            if (p < toks.Count && !toks[p].Is("FROM")) toks.Insert(p, new Token(TK.Ident, "FROM"));
                        }
                        int q = toks.FindIndex(x => x.Is("FROM")) + 1;
                        WithTriggers(ReadName(toks, ref q), "DELETE", null, ctx, () => RunAndSend(toks, ctx, 0xC4));
                        return;
                    }
                case "TRUNCATE":
                    {
                        var toks = new List<Token> { new Token(TK.Ident, "DELETE"), new Token(TK.Ident, "FROM") };
                        toks.AddRange(t.Skip(T(1)?.Is("TABLE") == true ? 2 : 1));
                        RunAndSend(toks, ctx, 0xC4, true);
                        return;
                    }
                case "CREATE": Create(t, ctx); return;
                case "ALTER": Alter(t, ctx); return;
                case "DROP": Drop(t, ctx); return;
                case "SET": SetStmt(t, ctx); return;
                case "DECLARE": Declare(t, ctx); return;
                case "USE":
                    {
                        string name = string.Concat(t.Skip(1).Select(x => x.Text));
                        string old = _db;
                        UseDatabase(name);
                        Tok.EnvChangeString(ctx.W, 1, _db, old ?? "");
                        Tok.Message(ctx.W, false, 5701, 1, 0, "Changed database context to '" + _db + "'.", "localhost", "", 1);
                        StmtDone(ctx, 0, null);
                        return;
                    }
                case "BEGIN":
                    if (T(1)?.Is("TRAN") == true || T(1)?.Is("TRANSACTION") == true || T(1)?.Is("DISTRIBUTED") == true) { BeginTran(ctx.W); StmtDone(ctx, 0, null); return; }
                    StmtDone(ctx, 0, null);
                    return;
                case "COMMIT":
                    CommitTran(ctx.W); StmtDone(ctx, 0, null); return;
                case "ROLLBACK":
                    {
                        int p = 1;
                        if (T(p)?.Is("TRAN") == true || T(p)?.Is("TRANSACTION") == true || T(p)?.Is("WORK") == true) p++;
                        var name = T(p);
                        if (name != null && (name.IsName || name.Kind == TK.Var) && InTransaction && _savepoints.Any(s => s.Equals(name.Text, StringComparison.OrdinalIgnoreCase)))
                            RollbackToSavepoint(name.Text);
                        else if (_trgLevel > 0)
                        {
                            // a trigger's ROLLBACK undoes its statement's transaction and ends the batch
                            if (InTransaction) RollbackTran(ctx.W);
                            throw new SqlError(3609, "The transaction ended in the trigger. The batch has been aborted.", 16, 1);
                        }
                        else RollbackTran(ctx.W);
                        StmtDone(ctx, 0, null);
                        return;
                    }
                case "SAVE":
                    {
                        int p = 1;
                        if (T(p)?.Is("TRAN") == true || T(p)?.Is("TRANSACTION") == true) p++;
                        Savepoint(T(p)?.Text ?? "sp");
                        StmtDone(ctx, 0, null);
                        return;
                    }
                case "EXEC":
                case "EXECUTE":
                    ExecProc(t, ctx); return;
                case "BACKUP": Backup(t, ctx); return;
                case "RESTORE": throw new SqlError(3013, "RESTORE DATABASE is terminating abnormally: the SQL Server stand-in does not restore backups.");
                case "PRINT":
                    {
                        var v = EvalScalar(t.Skip(1).ToList(), ctx);
                        Tok.Message(ctx.W, false, 0, 1, 0, Conv.Text(v) ?? "", "localhost", "", 1);
                        return;
                    }
                case "RAISERROR": RaisError(t, ctx); return;
                case "THROW":
                    {
                        var args = SplitTopCommas(t.Skip(1).ToList());
                        if (args.Count == 0 && _lastError != null) throw _lastError;
                        if (args.Count < 3) throw new SqlError(102, "Incorrect syntax near 'THROW'.", 15);
                        int num = (int)(Conv.ToLong(EvalScalar(args[0], ctx), out long n) ? n : 50000);
                        throw new SqlError(num, Conv.Text(EvalScalar(args[1], ctx)), 16, (byte)(Conv.ToLong(EvalScalar(args[2], ctx), out long st) ? st : 1));
                    }
                case "RETURN":
                    if (t.Count > 1) ctx.ReturnValue = Conv.ToLong(EvalScalar(t.Skip(1).ToList(), ctx), out long rv) ? rv : 0;
                    ctx.Stop = true; return;
                case "BREAK": ctx.Loop = 1; return;
                case "CONTINUE": ctx.Loop = 2; return;
                case "GO": case "END": case "ELSE": return;
                // These statements only send a DONE token. In SQL Server, GRANT, DENY and REVOKE
                // change permissions, DBCC runs its checks, CHECKPOINT flushes pages and WAITFOR
                // pauses the batch.
                case "GRANT": case "DENY": case "REVOKE": case "DBCC": case "CHECKPOINT": case "WAITFOR":
                    StmtDone(ctx, 0, null); return;
                case "MERGE":
                    throw new SqlError(50000, "MERGE is not supported by the SQL Server stand-in.");
                default:
                    if (t[0].Kind == TK.LParen) { RunAndSend(t, ctx, 0xC1); return; }
                    throw new SqlError(102, "Incorrect syntax near '" + t[0].Text + "'.", 15);
            }
        }

        // ---------------------------------------------------------------- UPDATE/DELETE with T-SQL joins

        sealed class FromItem { public List<Token> Ref = new List<Token>(); public List<Token> On; public string Name, Alias; }

        /// <summary>Splits a FROM clause made of inner joins and commas; null if it holds outer joins or APPLY.</summary>
        static List<FromItem> ParseFrom(List<Token> from)
        {
            var items = new List<FromItem>();
            var cur = new FromItem();
            List<Token> target = cur.Ref;
            int depth = 0;
            for (int i = 0; i < from.Count; i++)
            {
                var x = from[i];
                if (x.Kind == TK.LParen) depth++;
                if (x.Kind == TK.RParen) depth--;
                if (depth == 0 && x.Kind == TK.Ident)
                {
                    if (x.Is("LEFT") || x.Is("RIGHT") || x.Is("FULL") || x.Is("OUTER") || x.Is("APPLY")) return null;
                    if (x.Is("INNER") || x.Is("CROSS")) continue;
                    if (x.Is("JOIN")) { items.Add(cur); cur = new FromItem(); target = cur.Ref; continue; }
                    if (x.Is("ON")) { cur.On = new List<Token>(); target = cur.On; continue; }
                }
                if (depth == 0 && x.Kind == TK.Comma) { items.Add(cur); cur = new FromItem(); target = cur.Ref; continue; }
                target.Add(x);
            }
            items.Add(cur);
            foreach (var it in items)
            {
                var r = it.Ref.Where(k => !k.Is("AS")).ToList();
                // hints like WITH (NOLOCK) are dropped later by the rewriter
                int w = r.FindIndex(k => k.Is("WITH"));
                if (w >= 0) r = r.Take(w).ToList();
                if (r.Count == 0) return null;
                if (r[0].Kind == TK.LParen) { it.Alias = r[r.Count - 1].IsName ? r[r.Count - 1].Text : null; continue; }
                int q = 0; it.Name = ReadName(r, ref q);
                if (q < r.Count && r[q].IsName) it.Alias = r[q].Text;
            }
            return items;
        }

        static bool Matches(FromItem it, string target) =>
            (it.Alias != null && it.Alias.Equals(target, StringComparison.OrdinalIgnoreCase)) || (it.Alias == null && it.Name != null && it.Name.Equals(target, StringComparison.OrdinalIgnoreCase))
            || (it.Name != null && it.Name.Equals(target, StringComparison.OrdinalIgnoreCase));

        static List<Token> Words(string sql) => Lexer.Tokenize(sql);

        /// <summary>UPDATE x SET ... FROM T x JOIN U ON ... WHERE ...  ->  UPDATE T AS x SET ... FROM U WHERE (on) AND (where).</summary>
        List<Token> JoinedUpdate(List<Token> t)
        {
            int set = IndexAtDepth0(t, x => x.Is("SET"));
            if (set < 2) return null;
            int p = 1;
            if (t[p].Is("TOP")) return null;
            string target = ReadName(t, ref p);
            if (target == null || p != set) return null;
            int from = IndexAtDepth0(t, x => x.Is("FROM"), set);
            if (from < 0) return null;
            int where = IndexAtDepth0(t, x => x.Is("WHERE") || x.Is("OPTION"), from);
            var fromToks = t.Skip(from + 1).Take((where < 0 ? t.Count : where) - from - 1).ToList();
            var items = ParseFrom(fromToks);
            if (items == null) return null;
            var tgt = items.FirstOrDefault(it => Matches(it, target));
            if (tgt == null || tgt.Name == null) return null;
            var res = new List<Token> { t[0] };
            res.Add(new Token(TK.QIdent, tgt.Name));
            if (tgt.Alias != null) { res.Add(new Token(TK.Ident, "AS")); res.Add(new Token(TK.QIdent, tgt.Alias)); }
            res.AddRange(t.Skip(set).Take(from - set));
            var others = items.Where(it => it != tgt).ToList();
            var conds = new List<List<Token>>();
            if (others.Count > 0)
            {
                res.Add(new Token(TK.Ident, "FROM"));
                for (int i = 0; i < others.Count; i++)
                {
                    if (i > 0) res.Add(new Token(TK.Comma, ","));
                    res.AddRange(others[i].Ref);
                }
            }
            foreach (var it in items) if (it.On != null && it.On.Count > 0) conds.Add(it.On);
            if (where >= 0 && t[where].Is("WHERE")) conds.Add(t.Skip(where + 1).ToList());
            if (conds.Count > 0)
            {
                res.Add(new Token(TK.Ident, "WHERE"));
                for (int i = 0; i < conds.Count; i++)
                {
                    if (i > 0) res.Add(new Token(TK.Ident, "AND"));
                    res.Add(new Token(TK.LParen, "(")); res.AddRange(conds[i]); res.Add(new Token(TK.RParen, ")"));
                }
            }
            return res;
        }

        /// <summary>DELETE [FROM] x FROM T x JOIN ... WHERE ...  ->  DELETE FROM T WHERE rowid IN (SELECT x.rowid FROM T x JOIN ... WHERE ...).</summary>
        List<Token> JoinedDelete(List<Token> t)
        {
            int p = 1;
            if (T(t, p)?.Is("TOP") == true) return null;
            if (T(t, p)?.Is("FROM") == true) p++;
            string target = ReadName(t, ref p);
            if (target == null || T(t, p)?.Is("FROM") != true) return null;
            int from = p;
            int where = IndexAtDepth0(t, x => x.Is("WHERE") || x.Is("OPTION"), from);
            var fromToks = t.Skip(from + 1).Take((where < 0 ? t.Count : where) - from - 1).ToList();
            var items = ParseFrom(fromToks);
            FromItem tgt = items?.FirstOrDefault(it => Matches(it, target));
            string table = tgt?.Name ?? target;
            string refName = tgt?.Alias ?? table;
            var res = Words("DELETE FROM");
            res.Add(new Token(TK.QIdent, table));
            res.AddRange(Words("WHERE rowid IN (SELECT"));
            res.Add(new Token(TK.QIdent, refName)); res.Add(new Token(TK.Dot, ".")); res.Add(new Token(TK.Ident, "rowid"));
            res.AddRange(t.Skip(from));
            res.Add(new Token(TK.RParen, ")"));
            return res;
        }

        // ---------------------------------------------------------------- declared types of aggregates

        Dictionary<string, Dictionary<string, string>> _colTypes;
        long _colTypesVersion = -1;
        string _colTypesDb;

        /// <summary>Declared type of every column, per table (cached per schema version).</summary>
        Dictionary<string, Dictionary<string, string>> ColumnTypes()
        {
            long version = SchemaVersion();
            if (_colTypes != null && version == _colTypesVersion && _colTypesDb == _db) return _colTypes;
            var map = new Dictionary<string, Dictionary<string, string>>(StringComparer.OrdinalIgnoreCase);
            int rc = raw.sqlite3_prepare_v2(_h, "SELECT m.name, p.name, p.type FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table','view')", out sqlite3_stmt st);
            if (rc == raw.SQLITE_OK)
                using (st)
                    while (raw.sqlite3_step(st) == raw.SQLITE_ROW)
                    {
                        string t = raw.sqlite3_column_text(st, 0).utf8_to_string(), c = raw.sqlite3_column_text(st, 1).utf8_to_string(), ty = raw.sqlite3_column_text(st, 2).utf8_to_string();
                        if (t == null || c == null) continue;
                        if (!map.TryGetValue(t, out var cols)) map[t] = cols = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                        cols[c] = ty;
                    }
            _colTypes = map; _colTypesVersion = version; _colTypesDb = _db;
            return map;
        }

        long SchemaVersion()
        {
            long version = -1;
            int rc = raw.sqlite3_prepare_v2(_h, "PRAGMA schema_version", out sqlite3_stmt st);
            if (rc == raw.SQLITE_OK) using (st) if (raw.sqlite3_step(st) == raw.SQLITE_ROW) version = raw.sqlite3_column_int64(st, 0);
            return version;
        }

        /// <summary>
        /// For SELECT items such as SUM(Amount), ISNULL(MAX(SerialNo), 0) or ISNULL(SUM(ISNULL(x, 0)), 0), the declared
        /// type of the column underneath, so that sums of money come back as money as SQL Server returns them.
        /// </summary>
        string[] AggregateTypeHints(List<Token> t)
        {
            int p = 1;
            if (T(t, p)?.Is("DISTINCT") == true || T(t, p)?.Is("ALL") == true) p++;
            if (T(t, p)?.Is("TOP") == true) { p += T(t, p + 1)?.Kind == TK.LParen ? 1 + (t.FindIndex(p + 1, x => x.Kind == TK.RParen) - p) : 2; if (T(t, p)?.Is("PERCENT") == true) p++; }
            int from = IndexAtDepth0(t, x => x.Is("FROM") || x.Is("WHERE") || x.Is("GROUP") || x.Is("ORDER") || x.Is("UNION") || x.Is("INTO"), p);
            var items = SplitTopCommas(t.Skip(p).Take((from < 0 ? t.Count : from) - p).ToList());
            if (items.Any(it => it.Any(x => x.IsOp("*")) && it.Count <= 3 && !it.Any(x => x.Kind == TK.LParen))) return null; // * expands to several columns
            if (from < 0 || !t[from].Is("FROM")) return null;
            // tables named in the FROM clause (with their aliases)
            var map = ColumnTypes();
            var tables = new List<(string name, string alias)>();
            int end = IndexAtDepth0(t, x => x.Is("WHERE") || x.Is("GROUP") || x.Is("ORDER") || x.Is("UNION") || x.Is("HAVING"), from + 1);
            var fromToks = t.Skip(from + 1).Take((end < 0 ? t.Count : end) - from - 1).ToList();
            for (int i = 0; i < fromToks.Count; i++)
            {
                if (!fromToks[i].IsName || (i > 0 && fromToks[i - 1].Kind == TK.Dot)) continue;
                int q = i; string name = ReadName(fromToks, ref q);
                if (name == null || !map.ContainsKey(name)) { i = q - 1; continue; }
                if (q < fromToks.Count && fromToks[q].Is("AS")) q++;
                string alias = q < fromToks.Count && fromToks[q].IsName && !Rewriter.Keywords.Contains(fromToks[q].Text) ? fromToks[q].Text : null;
                tables.Add((name, alias));
                i = q - 1;
            }
            if (tables.Count == 0) return null;
            string ColumnDecl(List<Token> e)
            {
                // a or x.a
                if (e.Count == 1 && e[0].IsName) { foreach (var tb in tables) if (map[tb.name].TryGetValue(e[0].Text, out var d)) return d; return null; }
                if (e.Count == 3 && e[0].IsName && e[1].Kind == TK.Dot && e[2].IsName)
                {
                    foreach (var tb in tables)
                        if ((tb.alias ?? tb.name).Equals(e[0].Text, StringComparison.OrdinalIgnoreCase) || tb.name.Equals(e[0].Text, StringComparison.OrdinalIgnoreCase))
                            if (map[tb.name].TryGetValue(e[2].Text, out var d)) return d;
                    return null;
                }
                return null;
            }
            string TypeOf(List<Token> e)
            {
                if (e.Count >= 3 && e[0].Kind == TK.Ident && e[1].Kind == TK.LParen && e[e.Count - 1].Kind == TK.RParen)
                {
                    var args = SplitTopCommas(e.Skip(2).Take(e.Count - 3).ToList());
                    string f = e[0].Upper;
                    if ((f == "SUM" || f == "MIN" || f == "MAX" || f == "AVG") && args.Count == 1)
                    {
                        var inner = args[0].Count > 0 && args[0][0].Is("DISTINCT") ? args[0].Skip(1).ToList() : args[0];
                        string d = TypeOf(inner);
                        if (d == null) return null;
                        string b = d.Split('(', ' ')[0].ToUpperInvariant();
                        if ((f == "SUM" || f == "AVG") && (b == "TINYINT" || b == "SMALLINT" || b == "BIT")) return "INT";
                        if ((f == "SUM" || f == "AVG") && (b == "DATETIME" || b.Contains("CHAR") || b.Contains("TEXT") || b == "UNIQUEIDENTIFIER")) return null;
                        return d;
                    }
                    if ((f == "ISNULL" || f == "COALESCE") && args.Count >= 2)
                    {
                        string d = TypeOf(args[0]);
                        if (d == null) return null;
                        var alt = args[1];
                        bool numericAlt = alt.Count == 1 && alt[0].Kind == TK.Num || alt.Count == 2 && alt[0].IsOp("-") && alt[1].Kind == TK.Num;
                        string b = d.Split('(', ' ')[0].ToUpperInvariant();
                        bool numericType = b.Contains("INT") || b == "MONEY" || b == "SMALLMONEY" || b == "DECIMAL" || b == "NUMERIC" || b == "FLOAT" || b == "REAL" || b == "BIT";
                        return numericAlt && numericType ? d : null;
                    }
                    return null;
                }
                return ColumnDecl(e);
            }
            var hints = new string[items.Count];
            for (int i = 0; i < items.Count; i++)
            {
                var it = items[i];
                // drop "AS alias" / "alias"
                int asPos = it.FindLastIndex(x => x.Is("AS"));
                if (asPos > 0) it = it.Take(asPos).ToList();
                else if (it.Count >= 2 && it[it.Count - 1].IsName && it[it.Count - 2].Kind == TK.RParen) it = it.Take(it.Count - 1).ToList();
                if (it.Count == 0 || it[0].Kind != TK.Ident || !(it[0].Is("SUM") || it[0].Is("MIN") || it[0].Is("MAX") || it[0].Is("AVG") || it[0].Is("ISNULL") || it[0].Is("COALESCE"))) continue;
                hints[i] = TypeOf(it);
            }
            return hints;
        }

        // ---------------------------------------------------------------- date columns

        HashSet<string> _dateColumns;
        long _dateColumnsVersion = -1;
        string _dateColumnsDb;

        /// <summary>Names of the columns declared with a date type in this catalog (cached per schema version).</summary>
        HashSet<string> DateColumns()
        {
            long version = -1;
            int rc = raw.sqlite3_prepare_v2(_h, "PRAGMA schema_version", out sqlite3_stmt st);
            if (rc == raw.SQLITE_OK) using (st) if (raw.sqlite3_step(st) == raw.SQLITE_ROW) version = raw.sqlite3_column_int64(st, 0);
            if (_dateColumns != null && version == _dateColumnsVersion && _dateColumnsDb == _db) return _dateColumns;
            var set = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            rc = raw.sqlite3_prepare_v2(_h, "SELECT DISTINCT p.name, p.type FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table','view')", out st);
            if (rc == raw.SQLITE_OK)
                using (st)
                    while (raw.sqlite3_step(st) == raw.SQLITE_ROW)
                    {
                        string name = raw.sqlite3_column_text(st, 0).utf8_to_string();
                        string type = (raw.sqlite3_column_text(st, 1).utf8_to_string() ?? "").ToUpperInvariant();
                        string b = type.Split('(', ' ')[0];
                        if (b == "DATETIME" || b == "DATE" || b == "SMALLDATETIME" || b == "DATETIME2" || b == "DATETIMEOFFSET") set.Add(name);
                    }
            _dateColumns = set; _dateColumnsVersion = version; _dateColumnsDb = _db;
            return set;
        }

        Rewriter.Options Opts() => new Rewriter.Options { DateColumns = DateColumns() };

        /// <summary>INSERT ... (cols) VALUES (...): date-looking literals and variables given to date columns are dates.</summary>
        void MarkInsertDates(List<Token> t, Rewriter.Options opt)
        {
            int lp = t.FindIndex(x => x.Kind == TK.LParen);
            int values = IndexAtDepth0(t, x => x.Is("VALUES"));
            if (lp < 0 || values < 0) return;
            List<string> cols;
            if (lp > values)
            {
                // no column list: the table's own column order
                int q = 2; string table = ReadName(t, ref q);
                cols = new List<string>();
                if (table == null) return;
                var rs = QuerySql("SELECT name FROM pragma_table_info(" + Lit(table) + ") ORDER BY cid", new Ctx { Params = new Dictionary<string, object>() }, out _);
                if (rs == null) return;
                foreach (var r in rs.Rows) cols.Add(r[0] as string ?? "");
            }
            else
            {
                int rp = t.FindIndex(lp, x => x.Kind == TK.RParen);
                cols = SplitTopCommas(t.Skip(lp + 1).Take(rp - lp - 1).ToList()).Select(c => c.Count > 0 ? c[c.Count - 1].Text : "").ToList();
            }
            int p = values + 1;
            while (p < t.Count && t[p].Kind == TK.LParen)
            {
                int close = p, depth = 0;
                for (; close < t.Count; close++) { if (t[close].Kind == TK.LParen) depth++; else if (t[close].Kind == TK.RParen && --depth == 0) break; }
                var vals = SplitTopCommas(t.Skip(p + 1).Take(close - p - 1).ToList());
                int offset = p + 1;
                for (int j = 0; j < vals.Count && j < cols.Count; j++)
                {
                    if (vals[j].Count == 1 && opt.DateColumns.Contains(cols[j]))
                    {
                        var v = vals[j][0];
                        int idx = t.IndexOf(v, offset);
                        if (v.Kind == TK.Str && Conv.LooksDateLiteral(v.Text) && Conv.TryDate(v.Text, out var d) && idx >= 0) t[idx] = new Token(TK.Str, Conv.DateText(d));
                        else if (v.Kind == TK.Var) opt.DateVars.Add(v.Text);
                    }
                }
                p = close + 1;
                if (p < t.Count && t[p].Kind == TK.Comma) p++;
            }
        }

        // ---------------------------------------------------------------- statements

        void RunAndSend(List<Token> toks, Ctx ctx, int curCmd, bool forceCount = false, Rewriter.Options opt = null)
        {
            opt ??= Opts();
            var nodes = Rewriter.RewriteNodes(toks, opt);
            string[] hints = null;
            try { if (toks.Count > 0 && toks[0].Is("SELECT")) hints = AggregateTypeHints(toks); } catch (Exception) { hints = null; }
            var rs = Query(nodes, ctx, out long changes, opt.DateVars, hints);
            if (rs != null && ctx.Capture != null) { ctx.Capture.Add(rs); StmtDone(ctx, 0xC1, rs.Rows.Count); }
            else if (rs != null)
            {
                SendResult(ctx.W, rs);
                StmtDone(ctx, 0xC1, rs.Rows.Count);
            }
            else StmtDone(ctx, curCmd, changes);
        }

        void SendResult(TokenWriter w, ResultSet rs)
        {
            // built apart so that a failure cannot leave half a row in the reply
            var t = new TokenWriter();
            Conv.WriteColMetadata(t, rs.Columns);
            foreach (var row in rs.Rows) Conv.WriteRow(t, rs.Columns, row);
            w.Bytes(t.ToArray());
        }

        void SelectAssign(List<Token> t, int start, Ctx ctx)
        {
            int from = IndexAtDepth0(t, x => x.Is("FROM") || x.Is("WHERE") || x.Is("ORDER") || x.Is("GROUP") || x.Is("UNION"), start);
            var list = from < 0 ? t.Skip(start).ToList() : t.Skip(start).Take(from - start).ToList();
            var items = SplitTopCommas(list);
            var targets = new List<(string name, string op)>();
            var q = t.Take(start).ToList();
            for (int i = 0; i < items.Count; i++)
            {
                var it = items[i];
                if (it.Count < 3 || it[0].Kind != TK.Var) throw new SqlError(141, "A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.", 15);
                targets.Add((it[0].Text, it[1].Text));
                if (i > 0) q.Add(new Token(TK.Comma, ","));
                q.Add(new Token(TK.LParen, "(")); q.AddRange(it.Skip(2)); q.Add(new Token(TK.RParen, ")"));
            }
            if (from >= 0) q.AddRange(t.Skip(from));
            var opt = Opts();
            var rs = Query(Rewriter.RewriteNodes(q, opt), ctx, out _, opt.DateVars);
            if (rs != null && rs.Rows.Count > 0)
            {
                var row = rs.Rows[rs.Rows.Count - 1];
                for (int i = 0; i < targets.Count; i++) Assign(targets[i].name, targets[i].op, row[i], ctx);
            }
            StmtDone(ctx, 0xC1, rs?.Rows.Count ?? 0);
        }

        void Assign(string name, string op, object value, Ctx ctx)
        {
            if (!_vars.ContainsKey(name) && !ctx.Params.ContainsKey(name)) throw new SqlError(137, "Must declare the scalar variable \"" + name + "\".", 15, 2);
            if (op == "+=") value = Functions.Add(Lookup(name, ctx), value);
            else if (op == "-=") value = Functions.Sub(Lookup(name, ctx), value);
            if (ctx.Params.ContainsKey(name)) ctx.Params[name] = value; else _vars[name] = ConvertToVarType(name, value);
        }

        Dictionary<string, string> _varTypes = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        /// <summary>A DECLAREd variable holds values of its declared type (so '2024-1-5' in a datetime variable is a date).</summary>
        object ConvertToVarType(string name, object value)
        {
            if (value == null || !_varTypes.TryGetValue(name, out var type) || string.IsNullOrEmpty(type)) return value;
            try { return Functions.Convert(type, Conv.ToSqlite(value) is DBNull ? null : Conv.ToSqlite(value), null); }
            catch (Microsoft.Data.Sqlite.SqliteException e) { throw MapError(e); }
        }

        object Lookup(string name, Ctx ctx)
        {
            if (name.Equals("@__rowcount", StringComparison.OrdinalIgnoreCase)) return _rowCount;
            if (name.Equals("@__trancount", StringComparison.OrdinalIgnoreCase)) return (long)_tranCount;
            if (ctx.Params.TryGetValue(name, out var v)) return v;
            if (_vars.TryGetValue(name, out v)) return v;
            throw new SqlError(137, "Must declare the scalar variable \"" + name + "\".", 15, 2);
        }

        void SetStmt(List<Token> t, Ctx ctx)
        {
            if (t.Count >= 3 && t[1].Kind == TK.Var && (t[2].IsOp("=") || t[2].IsOp("+=") || t[2].IsOp("-=")))
            {
                var v = EvalScalar(t.Skip(3).ToList(), ctx);
                Assign(t[1].Text, t[2].Text, v, ctx);
                StmtDone(ctx, 0, null);
                return;
            }
            // Only NOCOUNT changes anything here. SQL Server acts on the other options as well:
            // for example, XACT_ABORT ON rolls back the transaction on a run-time error, and
            // DATEFORMAT changes how date strings are read.
            if (t.Count >= 3 && t[1].Is("NOCOUNT")) _noCount = t[2].Is("ON");
            // DATEFORMAT, ANSI_*, QUOTED_IDENTIFIER, XACT_ABORT, TRANSACTION ISOLATION LEVEL, LANGUAGE, IDENTITY_INSERT...: accepted
            StmtDone(ctx, 0, null);
        }

        void Declare(List<Token> t, Ctx ctx)
        {
            foreach (var item in SplitTopCommas(t.Skip(1).ToList()))
            {
                if (item.Count == 0) continue;
                if (item[0].Kind != TK.Var)
                {
                    if (item.Count > 1 && item[1].Is("CURSOR")) throw new SqlError(50000, "Cursors are not supported by the SQL Server stand-in.");
                    throw new SqlError(102, "Incorrect syntax near '" + item[0].Text + "'.", 15);
                }
                if (item.Count > 1 && item[1].Is("TABLE") || item.Count > 2 && item[1].Is("AS") && item[2].Is("TABLE"))
                    throw new SqlError(50000, "Table variables are not supported by the SQL Server stand-in.");
                int eq = item.FindIndex(x => x.IsOp("="));
                var typeToks = item.Skip(1).Take((eq > 0 ? eq : item.Count) - 1).Where(x => !x.Is("AS")).ToList();
                string type = string.Concat(typeToks.Select(x => x.Kind == TK.Comma ? "," : x.Text)).ToLowerInvariant();
                _varTypes[item[0].Text] = type;
                object v = null;
                if (eq > 0) v = ConvertToVarType(item[0].Text, EvalScalar(item.Skip(eq + 1).ToList(), ctx));
                _vars[item[0].Text] = v;
            }
        }

        void RaisError(List<Token> t, Ctx ctx)
        {
            var inner = t.Skip(1).ToList();
            if (inner.Count > 0 && inner[0].Kind == TK.LParen && inner[inner.Count - 1].Kind == TK.RParen)
            {
                // The WITH options are dropped, so LOG, NOWAIT and SETERROR have no effect here.
                // SQL Server requires WITH LOG for severities above 18.
                int wi = IndexAtDepth0(inner, x => x.Is("WITH"));
                if (wi > 0) inner = inner.Take(wi).ToList();
                inner = inner.Skip(1).Take(inner.Count - 2).ToList();
            }
            var args = SplitTopCommas(inner);
            var vals = args.Select(a => EvalScalar(a, ctx)).ToList();
            string msg = Conv.Text(vals.Count > 0 ? vals[0] : "") ?? "";
            int number = 50000;
            if (vals.Count > 0 && vals[0] is long l) { number = (int)l; msg = "Error " + l; }
            int sev = vals.Count > 1 && Conv.ToLong(vals[1], out long s) ? (int)s : 16;
            int state = vals.Count > 2 && Conv.ToLong(vals[2], out long st) ? (int)st : 1;
            int ai = 3;
            var sb = new StringBuilder();
            for (int i = 0; i < msg.Length; i++)
            {
                if (msg[i] == '%' && i + 1 < msg.Length)
                {
                    int j = i + 1;
                    while (j < msg.Length && "-+ 0#0123456789.lhI64".IndexOf(msg[j]) >= 0) j++;
                    if (j < msg.Length && "disuxXoO".IndexOf(msg[j]) >= 0) { sb.Append(ai < vals.Count ? Conv.Text(vals[ai++]) : "(null)"); i = j; continue; }
                    if (msg[i + 1] == '%') { sb.Append('%'); i++; continue; }
                }
                sb.Append(msg[i]);
            }
            if (sev >= 11) throw new SqlError(number, sb.ToString(), (byte)Math.Min(sev, 25), (byte)state);
            Tok.Message(ctx.W, false, number, (byte)state, (byte)sev, sb.ToString(), "localhost", "", 1);
        }

        void ExecProc(List<Token> t, Ctx ctx)
        {
            int p = 1;
            string rcVar = null;
            if (T(t, p)?.Kind == TK.Var && T(t, p + 1)?.IsOp("=") == true) { rcVar = t[p].Text; p += 2; }
            if (T(t, p)?.Kind == TK.LParen)
            {
                // EXEC ('dynamic sql')
                int close = t.FindLastIndex(x => x.Kind == TK.RParen);
                var v = EvalScalar(t.Skip(p + 1).Take(close - p - 1).ToList(), ctx);
                RunNested(Conv.Text(v) ?? "", ctx.Params, ctx);
                return;
            }
            if (T(t, p)?.Kind == TK.Var)
            {
                var v = Lookup(t[p].Text, ctx);
                RunNested(Conv.Text(v) ?? "", ctx.Params, ctx);
                return;
            }
            var parts = new List<string>();
            while (p < t.Count && (t[p].IsName || t[p].Kind == TK.Dot))
            {
                if (t[p].IsName && parts.Count > 0 && t[p - 1].IsName) break; // EXEC p NULL, ...: the first argument
                if (t[p].IsName) parts.Add(t[p].Text); else if (p + 1 < t.Count && t[p + 1].Kind == TK.Dot) parts.Add("");
                p++;
            }
            string written = string.Join(".", parts);
            string bare = parts.Count > 0 ? parts[parts.Count - 1] : "";
            if (bare.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                var args = SplitTopCommas(t.Skip(p).ToList());
                if (args.Count == 0) throw new SqlError(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.");
                string sql = Conv.Text(EvalScalar(args[0], ctx)) ?? "";
                string decl = args.Count > 1 ? Conv.Text(EvalScalar(args[1], ctx)) : null;
                var declared = new List<string>();
                if (decl != null) foreach (var tk in Lexer.Tokenize(decl)) if (tk.Kind == TK.Var) declared.Add(tk.Text);
                var pars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                foreach (var d in declared) pars[d] = null;
                for (int i = 2; i < args.Count; i++)
                {
                    var a = args[i];
                    if (a.Count >= 3 && a[0].Kind == TK.Var && a[1].IsOp("=")) pars[a[0].Text] = EvalScalar(a.Skip(2).Where(x => !x.Is("OUTPUT") && !x.Is("OUT")).ToList(), ctx);
                    else if (i - 2 < declared.Count) pars[declared[i - 2]] = EvalScalar(a, ctx);
                }
                RunNested(sql, pars, ctx);
                return;
            }
            var def = FindProc(bare) ?? throw new SqlError(2812, "Could not find stored procedure '" + written + "'.", 16, 62);
            CallProc(def, t.Skip(p).ToList(), rcVar, ctx);
        }

        static Token T(List<Token> t, int i) => i < t.Count ? t[i] : null;

        void RunNested(string sql, Dictionary<string, object> pars, Ctx outer)
        {
            var ctx = new Ctx { W = outer.W, Params = pars, InProc = outer.InProc, Capture = outer.Capture };
            RunStatements(new StatementParser(Lexer.Tokenize(sql)).ParseAll(), ctx);
        }

        void Backup(List<Token> t, Ctx ctx)
        {
            // BACKUP DATABASE name TO DISK = 'file' [, DISK = ...] [WITH ...]
            int p = 1;
            // SQL Server's BACKUP LOG backs up the transaction log. Here LOG is handled like
            // DATABASE. In both cases the target file is a copy of the SQLite catalog made with
            // the SQLite backup API, not a SQL Server backup set.
            if (T(t, p)?.Is("DATABASE") == true || T(t, p)?.Is("LOG") == true) p++;
            string dbName;
            if (T(t, p)?.Kind == TK.Var) dbName = Conv.Text(Lookup(t[p].Text, ctx));
            else dbName = T(t, p)?.Text ?? _db;
            p++;
            int to = IndexAtDepth0(t, x => x.Is("TO"), p);
            if (to < 0) throw new SqlError(102, "Incorrect syntax near 'BACKUP'.", 15);
            int eq = IndexAtDepth0(t, x => x.IsOp("="), to);
            int end = IndexAtDepth0(t, x => x.Is("WITH") || x.Kind == TK.Comma, eq + 1);
            var expr = t.Skip(eq + 1).Take((end < 0 ? t.Count : end) - eq - 1).ToList();
            string file = Conv.Text(EvalScalar(expr, ctx));
            if (string.IsNullOrEmpty(file)) throw new SqlError(3201, "Cannot open backup device ''. Operating system error 3(The system cannot find the path specified.).");
            string path = file.Replace('\\', '/');
            try
            {
                string dir = Path.GetDirectoryName(path);
                if (!string.IsNullOrEmpty(dir)) Directory.CreateDirectory(dir);
                if (File.Exists(path)) File.Delete(path);
                SqliteConnection src = string.Equals(dbName, _db, StringComparison.OrdinalIgnoreCase) ? _conn : null;
                bool own = false;
                if (src == null)
                {
                    if (!File.Exists(PathFor(dbName))) throw new SqlError(911, "Database '" + dbName + "' does not exist. Make sure that the name is entered correctly.");
                    src = OpenCatalog(dbName); own = true;
                }
                using (var dest = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = path, Pooling = false }.ToString()))
                {
                    dest.Open();
                    src.BackupDatabase(dest);
                }
                if (own) src.Dispose();
            }
            catch (SqlError) { throw; }
            catch (Exception e)
            {
                throw new SqlError(3201, "Cannot open backup device '" + file + "'. Operating system error (" + e.Message + ").");
            }
            // The page count is the file length divided by 4096. SQL Server pages are 8 KB, so the
            // numbers in the 4035 and 3014 messages do not match what SQL Server would report for
            // the same data.
            long pages = File.Exists(path) ? new FileInfo(path).Length / 4096 : 0;
            Tok.Message(ctx.W, false, 4035, 1, 0, "Processed " + pages + " pages for database '" + dbName + "', file '" + dbName + "' on file 1.", "localhost", "", 1);
            Tok.Message(ctx.W, false, 3014, 1, 0, "BACKUP DATABASE successfully processed " + pages + " pages.", "localhost", "", 1);
            StmtDone(ctx, 0, null);
        }

        // ---------------------------------------------------------------- running SQLite statements

        ResultSet Query(List<Node> nodes, Ctx ctx, out long changes, HashSet<string> dateVars = null, string[] typeHints = null)
        {
            string sql = Rewriter.Emit(nodes);
            return QuerySql(sql, ctx, out changes, dateVars, typeHints);
        }

        ResultSet QuerySql(string sql, Ctx ctx, out long changes, HashSet<string> dateVars = null, string[] typeHints = null)
        {
            if (Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") == "1") Console.Error.WriteLine("sqlite: " + sql);
            changes = 0;
            int rc = raw.sqlite3_prepare_v2(_h, sql, out sqlite3_stmt stmt);
            if (rc != raw.SQLITE_OK) throw new SqliteException(raw.sqlite3_errmsg(_h).utf8_to_string(), rc);
            using (stmt)
            {
                if (stmt == null || stmt.IsInvalid) return null;
                int np = raw.sqlite3_bind_parameter_count(stmt);
                for (int i = 1; i <= np; i++)
                {
                    string name = raw.sqlite3_bind_parameter_name(stmt, i).utf8_to_string();
                    if (name == null) continue;
                    var value = Conv.ToSqlite(Lookup(name, ctx));
                    if (value is string sv && dateVars != null && dateVars.Contains(name) && Conv.LooksDateLiteral(sv) && Conv.TryDate(sv, out var dv)) value = Conv.DateText(dv);
                    Bind(stmt, i, value);
                }
                int cols = raw.sqlite3_column_count(stmt);
                ResultSet rs = null;
                string[] decl = null;
                if (cols > 0)
                {
                    rs = new ResultSet();
                    decl = new string[cols];
                    for (int c = 0; c < cols; c++)
                    {
                        decl[c] = raw.sqlite3_column_decltype(stmt, c).utf8_to_string();
                        string name = raw.sqlite3_column_name(stmt, c).utf8_to_string() ?? "";
                        if (((decl[c] == null && !IsSimpleName(name)) || name.Contains('(')) && !sql.Contains("AS \"" + name.Replace("\"", "\"\"") + "\"")) name = "";
                        if (name.Length > 128) name = name.Substring(0, 128);
                        rs.Columns.Add(new ResultColumn { Name = name });
                    }
                }
                while (true)
                {
                    rc = raw.sqlite3_step(stmt);
                    if (rc == raw.SQLITE_ROW)
                    {
                        if (rs == null) continue;
                        var row = new object[cols];
                        for (int c = 0; c < cols; c++)
                        {
                            switch (raw.sqlite3_column_type(stmt, c))
                            {
                                case raw.SQLITE_INTEGER: row[c] = raw.sqlite3_column_int64(stmt, c); break;
                                case raw.SQLITE_FLOAT: row[c] = raw.sqlite3_column_double(stmt, c); break;
                                case raw.SQLITE_TEXT: row[c] = raw.sqlite3_column_text(stmt, c).utf8_to_string(); break;
                                case raw.SQLITE_BLOB: row[c] = raw.sqlite3_column_blob(stmt, c).ToArray(); break;
                                default: row[c] = null; break;
                            }
                        }
                        rs.Rows.Add(row);
                        continue;
                    }
                    if (rc == raw.SQLITE_DONE) break;
                    throw new SqliteException(raw.sqlite3_errmsg(_h).utf8_to_string(), rc);
                }
                if (rs != null)
                {
                    if (typeHints != null && typeHints.Length == decl.Length)
                        for (int c = 0; c < decl.Length; c++) if (decl[c] == null && typeHints[c] != null) decl[c] = typeHints[c];
                    TypeColumns(rs, decl);
                }
                else changes = raw.sqlite3_changes(_h);
                return rs;
            }
        }

        static bool IsSimpleName(string s) => s.Length > 0 && s.All(c => char.IsLetterOrDigit(c) || c == '_' || c == ' ' || c == '#' || c == '$') && !s.Contains("  ") && !char.IsDigit(s[0]);

        static void Bind(sqlite3_stmt stmt, int i, object v)
        {
            switch (v)
            {
                case null: case DBNull _: raw.sqlite3_bind_null(stmt, i); break;
                case long l: raw.sqlite3_bind_int64(stmt, i, l); break;
                case double d: raw.sqlite3_bind_double(stmt, i, d); break;
                case byte[] b: raw.sqlite3_bind_blob(stmt, i, b); break;
                case string s: raw.sqlite3_bind_text(stmt, i, s); break;
                default: raw.sqlite3_bind_text(stmt, i, Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)); break;
            }
        }

        static void TypeColumns(ResultSet rs, string[] decl)
        {
            for (int c = 0; c < rs.Columns.Count; c++)
            {
                var col = rs.Columns[c];
                string d = decl[c];
                if (d != null && TypeFromDecl(col, d)) { }
                else InferType(col, rs.Rows, c);
                // SQL Server fixes a result column's type before it reads any rows. Here an int
                // column is sent as bigint whenever one of its returned values lies outside the
                // int range.
                if (col.Kind == ColKind.Int && rs.Rows.Any(r => r[c] is long l && (l > int.MaxValue || l < int.MinValue))) col.Kind = ColKind.BigInt;
                if (col.Kind == ColKind.NVarChar && rs.Rows.Any(r => r[c] is string s && s.Length > 4000 || r[c] is byte[] b && b.Length > 8000)) col.Plp = true;
                if (col.Kind == ColKind.VarBinary && rs.Rows.Any(r => r[c] is byte[] b && b.Length > 8000 || r[c] is string s && s.Length > 4000)) col.Plp = true;
            }
        }

        static bool TypeFromDecl(ResultColumn col, string decl)
        {
            string d = decl.Trim().ToUpperInvariant();
            int p = d.IndexOf('(');
            string b = (p < 0 ? d : d.Substring(0, p)).Trim();
            int sp = b.IndexOf(' ');
            if (sp > 0 && b != "DOUBLE PRECISION") b = b.Substring(0, sp);
            int a1 = -1, a2 = -1;
            if (p >= 0)
            {
                var args = d.Substring(p + 1).TrimEnd(')', ' ').Split(',');
                if (args.Length > 0) int.TryParse(args[0].Trim(), out a1);
                if (args.Length > 1) int.TryParse(args[1].Trim(), out a2);
            }
            switch (b)
            {
                case "INT": case "INTEGER": case "MEDIUMINT": col.Kind = ColKind.Int; return true;
                case "BIGINT": col.Kind = ColKind.BigInt; return true;
                case "SMALLINT": col.Kind = ColKind.SmallInt; return true;
                case "TINYINT": col.Kind = ColKind.TinyInt; return true;
                case "BIT": case "BOOLEAN": col.Kind = ColKind.Bit; return true;
                case "FLOAT": case "DOUBLE": case "DOUBLE PRECISION": col.Kind = ColKind.Float; return true;
                case "REAL": col.Kind = ColKind.Real; return true;
                case "MONEY": case "SMALLMONEY": col.Kind = ColKind.Money; return true;
                case "DECIMAL": case "NUMERIC":
                    col.Kind = ColKind.Decimal;
                    col.Precision = (byte)(a1 > 0 && a1 <= 38 ? a1 : 18);
                    col.Scale = (byte)(a2 >= 0 && a2 <= col.Precision ? a2 : 0);
                    return true;
                // SQL Server sends smalldatetime, datetime2 and datetimeoffset each with its own
                // type. Here all of them go out as one datetime kind, and TIME and XML go out as
                // nvarchar.
                case "DATETIME": case "SMALLDATETIME": case "DATETIME2": case "DATETIMEOFFSET": col.Kind = ColKind.DateTime; return true;
                case "DATE": col.Kind = ColKind.Date; return true;
                case "UNIQUEIDENTIFIER": col.Kind = ColKind.Guid; return true;
                case "VARBINARY": case "BINARY": case "IMAGE": case "BLOB": case "TIMESTAMP": case "ROWVERSION":
                    col.Kind = ColKind.VarBinary; col.Plp = a1 == -1 && p >= 0 || b == "IMAGE"; return true;
                case "NVARCHAR": case "VARCHAR": case "NCHAR": case "CHAR": case "NTEXT": case "TEXT": case "SYSNAME": case "XML": case "TIME": case "CLOB":
                    col.Kind = ColKind.NVarChar; return true;
            }
            return false;
        }

        /// <summary>
        /// SQL Server derives the type of an expression column from the expression itself. Here a
        /// column without a declared type is typed from the values returned. For example, strings
        /// that are all canonical dates give datetime, and a column that holds only NULLs, or has
        /// no rows, gives nvarchar.
        /// </summary>
        static void InferType(ResultColumn col, List<object[]> rows, int c)
        {
            bool anyLong = false, anyDouble = false, anyString = false, anyBlob = false, allDate = true, allGuid = true;
            foreach (var r in rows)
            {
                switch (r[c])
                {
                    case null: break;
                    case long _: anyLong = true; break;
                    case double _: anyDouble = true; break;
                    case string s: anyString = true; if (!Conv.IsCanonicalDate(s)) allDate = false; if (!Conv.IsCanonicalGuid(s)) allGuid = false; break;
                    case byte[] _: anyBlob = true; break;
                }
            }
            if (anyBlob && !anyString && !anyLong && !anyDouble) { col.Kind = ColKind.VarBinary; return; }
            if (anyString && !anyLong && !anyDouble && !anyBlob)
            {
                col.Kind = allDate ? ColKind.DateTime : allGuid ? ColKind.Guid : ColKind.NVarChar;
                return;
            }
            if (anyString || anyBlob) { col.Kind = ColKind.NVarChar; return; }
            if (anyDouble) { col.Kind = ColKind.Float; return; }
            if (anyLong) { col.Kind = ColKind.Int; return; }
            col.Kind = ColKind.NVarChar;
        }

        // ---------------------------------------------------------------- errors

        SqlError MapError(Exception e)
        {
            if (e is SqlError se) return se;
            string m = e.Message ?? "";
            if (e is SqliteException sx) m = StripPrefix(sx.Message);
            string After(string prefix) => m.Substring(m.IndexOf(prefix, StringComparison.Ordinal) + prefix.Length).Trim();
            string Unq(string s) { s = s.Trim(); if (s.Length > 1 && (s[0] == '"' || s[0] == '\'' || s[0] == '[')) s = s.Substring(1, s.Length - 2); return s; }
            if (m.Contains("no such table:")) return new SqlError(208, "Invalid object name '" + Unq(After("no such table:")).Replace("main.", "") + "'.", 16, 1);
            if (m.Contains("no such column:"))
            {
                string col = Unq(After("no such column:")); int dot = col.LastIndexOf('.'); if (dot >= 0) col = col.Substring(dot + 1);
                return new SqlError(207, "Invalid column name '" + col + "'.", 16, 1);
            }
            if (m.Contains("has no column named"))
            {
                string col = Unq(After("has no column named")); return new SqlError(207, "Invalid column name '" + col + "'.", 16, 1);
            }
            if (m.Contains("UNIQUE constraint failed:"))
            {
                string what = After("UNIQUE constraint failed:"); string tbl = what.Split('.')[0];
                // Every SQLite UNIQUE failure is reported as 2627, a PRIMARY KEY violation, with
                // the name PK_ plus the table. SQL Server reports a duplicate in a unique index as
                // 2601, and names the real constraint.
                return new SqlError(2627, "Violation of PRIMARY KEY constraint 'PK_" + tbl + "'. Cannot insert duplicate key in object 'dbo." + tbl + "'. (" + what + ")", 14, 1);
            }
            if (m.Contains("NOT NULL constraint failed:"))
            {
                string what = After("NOT NULL constraint failed:"); var parts = what.Split('.');
                return new SqlError(515, "Cannot insert the value NULL into column '" + parts[parts.Length - 1] + "', table '" + _db + ".dbo." + parts[0] + "'; column does not allow nulls. INSERT fails.", 16, 2);
            }
            // SQL Server's 547 message names the constraint, the database, the table and the
            // column. Here the text is always the same generic sentence.
            if (m.Contains("FOREIGN KEY constraint failed")) return new SqlError(547, "The statement conflicted with a FOREIGN KEY constraint.", 16, 0);
            if (m.Contains("already exists"))
            {
                string name = m.Replace("already exists", "").Replace("table", "").Replace("index", "").Replace("view", "").Replace("trigger", "").Trim();
                if (m.StartsWith("index")) return new SqlError(1913, "The operation failed because an index or statistics with name '" + Unq(name) + "' already exists.", 16, 1);
                return new SqlError(2714, "There is already an object named '" + Unq(name) + "' in the database.", 16, 6);
            }
            if (m.Contains("duplicate column name:")) return new SqlError(2705, "Column names in each table must be unique. Column name '" + Unq(After("duplicate column name:")) + "' is specified more than once.", 16, 4);
            if (m.Contains("syntax error"))
            {
                int a = m.IndexOf("near \""); string near = a >= 0 ? m.Substring(a + 6).Split('"')[0] : "";
                return new SqlError(102, "Incorrect syntax near '" + near + "'. (" + m + ")", 15, 1);
            }
            if (m == "incomplete input") return new SqlError(102, "Incorrect syntax near the end of the statement.", 15, 1);
            if (m.Contains("no such function:")) return new SqlError(195, "'" + After("no such function:") + "' is not a recognized built-in function name.", 15, 10);
            if (m.Contains("database is locked") || m.Contains("database table is locked")) return new SqlError(1222, "Lock request time out period exceeded.", 16, 56);
            if (m.StartsWith("Conversion failed when converting date")) return new SqlError(241, m, 16, 1);
            if (m.StartsWith("Conversion failed when converting the")) return new SqlError(245, m, 16, 1);
            if (m.StartsWith("Conversion failed when converting from a character string to uniqueidentifier")) return new SqlError(8169, m, 16, 2);
            if (m.StartsWith("Error converting data type")) return new SqlError(8114, m, 16, 5);
            if (m.StartsWith("Invalid length parameter")) return new SqlError(537, m, 16, 1);
            if (m.StartsWith("Divide by zero")) return new SqlError(8134, m, 16, 1);
            if (m.Contains("is not a recognized")) return new SqlError(155, m, 15, 1);
            return new SqlError(50000, m, 16, 1);
        }

        static string StripPrefix(string m)
        {
            const string p = "SQLite Error ";
            if (m.StartsWith(p)) { int i = m.IndexOf(": '"); if (i > 0) { m = m.Substring(i + 3); if (m.EndsWith("'.")) m = m.Substring(0, m.Length - 2); } }
            return m;
        }
    }
}
