// Stand-in for SQL Server written for this project: stored procedures (CREATE / ALTER /
// DROP PROCEDURE, EXEC, RPC by name) and AFTER triggers (inserted / deleted, UPDATE(col)),
// kept as T-SQL text in the catalog's own file.
using System;
using System.Collections.Generic;
using System.Linq;
using SQLitePCL;

namespace SqlServerStandIn
{
    sealed class ProcParam { public string Name, Type; public List<Token> Default; public bool Output; }

    sealed class ProcDef
    {
        public string Name, Definition;
        public List<ProcParam> Params = new List<ProcParam>();
        public List<Stmt> Body;
    }

    sealed partial class Session
    {
        /// <summary>The catalog's procedures and triggers: name, type (P or TR), the trigger's table and the CREATE text.</summary>
        const string Modules = "__tsql_modules";

        static void EnsureModules(sqlite3 h)
        {
            int rc = raw.sqlite3_prepare_v2(h, "SELECT 1 FROM main.sqlite_master WHERE name = '" + Modules + "'", out sqlite3_stmt st);
            bool found;
            using (st) found = rc == raw.SQLITE_OK && raw.sqlite3_step(st) == raw.SQLITE_ROW;
            if (!found) ExecRaw(h, "CREATE TABLE IF NOT EXISTS main." + Modules + " (name TEXT COLLATE NOCASE PRIMARY KEY, type TEXT, parent TEXT COLLATE NOCASE, definition TEXT)");
        }

        /// <summary>T-SQL text of tokens, read back by the lexer into the same tokens.</summary>
        static string TokensText(IEnumerable<Token> toks) => string.Join(" ", toks.Select(x =>
            x.Kind == TK.Str ? (x.Unicode ? "N'" : "'") + x.Text.Replace("'", "''") + "'" :
            x.Kind == TK.QIdent ? "[" + x.Text.Replace("]", "]]") + "]" : x.Text));

        ResultSet ModuleRows(string where, params string[] values)
        {
            var pars = new Dictionary<string, object>();
            for (int i = 0; i < values.Length; i++) pars["@m" + i] = values[i];
            return QuerySql("SELECT name, type, parent, definition FROM main." + Modules + " WHERE " + where, new Ctx { Params = pars }, out _);
        }

        void ModuleWrite(string sql, params string[] values)
        {
            var pars = new Dictionary<string, object>();
            for (int i = 0; i < values.Length; i++) pars["@m" + i] = values[i];
            QuerySql(sql, new Ctx { Params = pars }, out _);
        }

        /// <summary>CREATE [OR ALTER] / ALTER PROCEDURE or TRIGGER: the statement's text is kept under the object's name.</summary>
        void CreateModule(List<Token> t, int p, string type, Ctx ctx)
        {
            int q = p + 1;
            string name = ReadName(t, ref q);
            if (name == null) throw new SqlError(102, "Incorrect syntax near '" + t[p].Text + "'.", 15);
            string parent = null;
            if (type == "TR")
            {
                if (T(t, q)?.Is("ON") != true) throw new SqlError(102, "Incorrect syntax near '" + name + "'.", 15);
                q++;
                parent = ReadName(t, ref q);
                if (!ObjectExists(parent, "table")) throw new SqlError(8197, "The object '" + parent + "' does not exist or is invalid for this operation.", 16, 4);
                if (t.Skip(q).TakeWhile(x => !x.Is("AS")).Any(x => x.Is("INSTEAD")))
                    throw new SqlError(50000, "The SQL Server stand-in runs AFTER triggers only (INSTEAD OF in '" + name + "').");
            }
            // The kept definition is the tokens rejoined with single spaces, so comments and line
            // breaks are lost and double-quoted names come back bracketed, unlike SQL Server,
            // which keeps the module's text as it was written.
            string text = TokensText(t);
            if (type == "P") ParseProc(text); // a definition that cannot be read is refused now, not at its first call
            bool alter = t[0].Is("ALTER"), orAlter = t.Take(p).Any(x => x.Is("OR"));
            var old = ModuleRows("name = @m0", name);
            bool exists = old != null && old.Rows.Count > 0;
            if (exists && !alter && !orAlter) throw new SqlError(2714, "There is already an object named '" + name + "' in the database.", 16, 3);
            if (!exists && alter) throw new SqlError(208, "Invalid object name '" + name + "'.", 16, 1);
            if (exists && (string)old.Rows[0][1] != type) throw new SqlError(2714, "There is already an object named '" + name + "' in the database.", 16, 3);
            ModuleWrite("INSERT OR REPLACE INTO main." + Modules + " (name, type, parent, definition) VALUES (@m0, @m1, @m2, @m3)", name, type, parent, text);
            StmtDone(ctx, 0, null);
        }

        /// <summary>DROP PROCEDURE / TRIGGER [IF EXISTS] a, b.</summary>
        void DropModules(List<Token> t, int p, bool ifExists, string type, Ctx ctx)
        {
            foreach (var item in SplitTopCommas(t.Skip(p).ToList()))
            {
                int q = 0; string name = ReadName(item, ref q);
                if (name == null) continue;
                var rs = ModuleRows("name = @m0 AND type = @m1", name, type);
                if (rs == null || rs.Rows.Count == 0)
                {
                    if (ifExists) continue;
                    throw new SqlError(3701, "Cannot drop the " + (type == "P" ? "procedure" : "trigger") + " '" + name + "', because it does not exist or you do not have permission.", 11, 5);
                }
                ModuleWrite("DELETE FROM main." + Modules + " WHERE name = @m0", name);
            }
            StmtDone(ctx, 0, null);
        }

        readonly Dictionary<string, ProcDef> _procCache = new Dictionary<string, ProcDef>();

        ProcDef FindProc(string name)
        {
            var rs = ModuleRows("name = @m0 AND type = 'P'", name);
            if (rs == null || rs.Rows.Count == 0) return null;
            string text = (string)rs.Rows[0][3];
            if (!_procCache.TryGetValue(text, out var def)) _procCache[text] = def = ParseProc(text);
            return def;
        }

        /// <summary>CREATE PROCEDURE name [(] @p [AS] type [= default] [OUTPUT] [READONLY], ... [)] [WITH ...] AS body.</summary>
        static ProcDef ParseProc(string text)
        {
            var t = Lexer.Tokenize(text);
            int p = t.FindIndex(x => x.Is("PROCEDURE") || x.Is("PROC")) + 1;
            var def = new ProcDef { Definition = text, Name = ReadName(t, ref p) };
            if (T(t, p)?.Kind == TK.Semi && T(t, p + 1)?.Kind == TK.Num) p += 2;
            int end = p;
            for (int depth = 0; end < t.Count; end++)
            {
                if (t[end].Kind == TK.LParen) depth++;
                else if (t[end].Kind == TK.RParen) depth--;
                else if (depth == 0 && (t[end].Is("AS") && T(t, end - 1)?.Kind != TK.Var || t[end].Is("WITH") || t[end].Is("FOR"))) break;
            }
            int body = end;
            while ((body = IndexAtDepth0(t, x => x.Is("AS"), body)) > 0 && (t[body - 1].Is("EXECUTE") || t[body - 1].Is("EXEC"))) body++; // WITH EXECUTE AS ...
            if (body < 0) throw new SqlError(102, "Incorrect syntax near '" + def.Name + "': a procedure needs AS and a body.", 15);
            var head = t.Skip(p).Take(end - p).ToList();
            if (head.Count > 0 && head[0].Kind == TK.LParen && MatchParen(head, 0) == head.Count - 1) head = head.Skip(1).Take(head.Count - 2).ToList();
            foreach (var item in SplitTopCommas(head))
            {
                if (item.Count == 0) continue;
                if (item[0].Kind != TK.Var) throw new SqlError(102, "Incorrect syntax near '" + item[0].Text + "'.", 15);
                var pr = new ProcParam { Name = item[0].Text };
                int eq = IndexAtDepth0(item, x => x.IsOp("="));
                var rest = item.Skip(1).Take((eq > 0 ? eq : item.Count) - 1).Where(x => !x.Is("AS")).ToList();
                var tail = eq > 0 ? item.Skip(eq + 1).ToList() : new List<Token>();
                pr.Output = rest.Concat(tail).Any(x => x.Is("OUTPUT") || x.Is("OUT"));
                bool Flag(Token x) => x.Is("OUTPUT") || x.Is("OUT") || x.Is("READONLY") || x.Is("VARYING");
                pr.Type = string.Concat(rest.Where(x => !Flag(x)).Select(x => x.Kind == TK.Comma ? "," : x.Text)).ToLowerInvariant();
                if (eq > 0) pr.Default = tail.Where(x => !Flag(x)).ToList();
                def.Params.Add(pr);
            }
            def.Body = new StatementParser(t.Skip(body + 1).ToList()).ParseAll();
            return def;
        }

        /// <summary>EXEC [@rc =] name args: positional or @name = value, DEFAULT, OUTPUT into the caller's variables.</summary>
        void CallProc(ProcDef def, List<Token> argToks, string rcVar, Ctx ctx)
        {
            int with = IndexAtDepth0(argToks, x => x.Is("WITH"));
            if (with >= 0) argToks = argToks.Take(with).ToList(); // WITH RECOMPILE
            var positional = new List<object>();
            var named = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            var outputs = new List<(string param, string target)>();
            foreach (var a0 in SplitTopCommas(argToks))
            {
                var a = a0;
                if (a.Count == 0) continue;
                string pname = null;
                if (a.Count >= 3 && a[0].Kind == TK.Var && a[1].IsOp("=")) { pname = a[0].Text; a = a.Skip(2).ToList(); }
                else if (named.Count > 0) throw new SqlError(119, "Must pass parameter number " + (positional.Count + 1) + " and subsequent parameters as '@name = value'. After the form '@name = value' has been used, all subsequent parameters must be passed in the form '@name = value'.", 15, 1);
                bool output = a.Count > 1 && (a[a.Count - 1].Is("OUTPUT") || a[a.Count - 1].Is("OUT"));
                if (output) a = a.Take(a.Count - 1).ToList();
                object v = a.Count == 1 && a[0].Is("DEFAULT") ? DefaultArg : EvalScalar(a, ctx);
                if (output && a.Count == 1 && a[0].Kind == TK.Var) outputs.Add((pname ?? (positional.Count < def.Params.Count ? def.Params[positional.Count].Name : ""), a[0].Text));
                if (pname != null) named[pname] = v; else positional.Add(v);
            }
            long ret = RunProc(def, positional, named, ctx, out var final);
            foreach (var o in outputs)
                if (def.Params.Any(x => x.Output && x.Name.Equals(o.param, StringComparison.OrdinalIgnoreCase))) Assign(o.target, "=", final[o.param], ctx);
            if (rcVar != null) Assign(rcVar, "=", ret, ctx);
        }

        static readonly object DefaultArg = new object();
        int _nestLevel;

        /// <summary>Runs a procedure's body in its own scope of variables; its temp tables go when it ends.</summary>
        long RunProc(ProcDef def, List<object> positional, Dictionary<string, object> named, Ctx caller, out Dictionary<string, object> final)
        {
            if (positional.Count > def.Params.Count) throw new SqlError(8144, "Procedure or function " + def.Name + " has too many arguments specified.", 16, 2);
            foreach (var n in named.Keys)
                if (!def.Params.Any(x => x.Name.Equals(n, StringComparison.OrdinalIgnoreCase)))
                    throw new SqlError(8145, n + " is not a parameter for procedure " + def.Name + ".", 16, 2);
            if (_nestLevel >= 32) throw new SqlError(217, "Maximum stored procedure, function, trigger, or view nesting level exceeded (limit 32).", 16, 1);
            var vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            var types = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            var savedVars = _vars; var savedTypes = _varTypes; bool savedNoCount = _noCount;
            var temps = TempTables();
            var ctx = new Ctx { W = caller.W, Params = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase), InProc = true, Capture = caller.Capture };
            _nestLevel++;
            _vars = vars; _varTypes = types;
            try
            {
                for (int i = 0; i < def.Params.Count; i++)
                {
                    var pr = def.Params[i];
                    if (!named.TryGetValue(pr.Name, out var v)) v = i < positional.Count ? positional[i] : DefaultArg;
                    if (v == DefaultArg)
                    {
                        if (pr.Default == null) throw new SqlError(201, "Procedure or function '" + def.Name + "' expects parameter '" + pr.Name + "', which was not supplied.", 16, 4);
                        v = EvalScalar(pr.Default, ctx);
                    }
                    types[pr.Name] = pr.Type;
                    vars[pr.Name] = ConvertToVarType(pr.Name, Conv.ToSqlite(v) is DBNull ? null : Conv.ToSqlite(v));
                }
                foreach (var s in def.Body) { Exec(s, ctx); if (ctx.Stop) break; }
                final = vars;
                return ctx.ReturnValue;
            }
            finally
            {
                _vars = savedVars; _varTypes = savedTypes; _noCount = savedNoCount;
                _nestLevel--;
                foreach (var name in TempTables()) if (!temps.Contains(name) && name.StartsWith("#") && !name.StartsWith("##")) { try { ExecDdl("DROP TABLE temp." + Q(name)); } catch (Exception) { } }
            }
        }

        HashSet<string> TempTables()
        {
            var rs = QuerySql("SELECT name FROM temp.sqlite_master WHERE type = 'table'", new Ctx { Params = new Dictionary<string, object>() }, out _);
            return new HashSet<string>(rs?.Rows.Select(r => (string)r[0]) ?? Enumerable.Empty<string>(), StringComparer.OrdinalIgnoreCase);
        }

        /// <summary>INSERT [INTO] table [(cols)] EXEC ...: the rows of the result sets go into the table.</summary>
        void InsertExec(List<Token> t, int ex, Ctx ctx)
        {
            int p = 1;
            if (T(t, p)?.Is("INTO") == true) p++;
            string table = ReadName(t, ref p);
            List<string> cols = null;
            if (T(t, p)?.Kind == TK.LParen)
            {
                int close = MatchParen(t, p);
                cols = SplitTopCommas(t.Skip(p + 1).Take(close - p - 1).ToList()).Select(c => c[c.Count - 1].Text).ToList();
            }
            var inner = new Ctx { W = ctx.W, Params = ctx.Params, InProc = ctx.InProc, Capture = new List<ResultSet>() };
            ExecProc(t.Skip(ex).ToList(), inner);
            long n = 0;
            foreach (var rs in inner.Capture)
                foreach (var row in rs.Rows)
                {
                    var pars = new Dictionary<string, object>();
                    for (int i = 0; i < row.Length; i++) pars["@v" + i] = row[i];
                    string sql = "INSERT INTO " + Q(table) + (cols != null ? " (" + string.Join(", ", cols.Select(Q)) + ")" : "") + " VALUES (" + string.Join(", ", row.Select((x, i) => "@v" + i)) + ")";
                    QuerySql(sql, new Ctx { Params = pars }, out long c);
                    n += c;
                }
            StmtDone(ctx, 0xC3, n);
        }

        /// <summary>RPC by a procedure's name (CommandType.StoredProcedure): typed values, output parameters, the return status.</summary>
        void RpcProc(ProcDef def, List<(string name, object value, string type, bool output)> pars, TokenWriter w)
        {
            var positional = new List<object>();
            var named = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            foreach (var a in pars)
            {
                if (string.IsNullOrEmpty(a.name)) { positional.Add(a.value); continue; }
                string n = a.name.StartsWith("@") ? a.name : "@" + a.name;
                if (n.Equals("@RETURN_VALUE", StringComparison.OrdinalIgnoreCase) && !def.Params.Any(x => x.Name.Equals(n, StringComparison.OrdinalIgnoreCase))) continue;
                named[n] = a.value;
            }
            long ret = 0;
            Dictionary<string, object> final = null;
            bool ok;
            try
            {
                if (_conn == null) UseDatabase(_loginDb);
                ret = RunProc(def, positional, named, new Ctx { W = w }, out final);
                CheckTransactionState(w);
                ok = true;
            }
            catch (Exception e)
            {
                var se = MapError(e);
                if (Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") == "1") Console.Error.WriteLine("error " + se.Number + ": " + se.Message + "\n  in procedure " + def.Name);
                Tok.Message(w, true, se.Number, se.State, se.Severity, se.Message, "localhost", def.Name, 1);
                CheckTransactionState(w);
                Tok.Done(w, Tok.DoneInProc, Tok.DoneError | (InTransaction ? Tok.DoneInXact : 0), 0, 0);
                ok = false;
            }
            if (ok)
            {
                int k = 0;
                for (int i = 0; i < pars.Count; i++)
                {
                    string n = string.IsNullOrEmpty(pars[i].name) ? (k < def.Params.Count ? def.Params[k].Name : "") : pars[i].name.StartsWith("@") ? pars[i].name : "@" + pars[i].name;
                    if (string.IsNullOrEmpty(pars[i].name)) k++;
                    if (pars[i].output && final.TryGetValue(n, out var v)) WriteReturnValue(w, i, pars[i].name, pars[i].type, v);
                }
            }
            w.Byte(Tok.ReturnStatus); w.Int(ok ? (int)ret : -6);
            Tok.Done(w, Tok.DoneProc, (ok ? 0 : Tok.DoneError) | (InTransaction ? Tok.DoneInXact : 0), 0, 0);
        }

        // ---------------------------------------------------------------- triggers

        int _trgLevel;
        readonly List<string> _firing = new List<string>();
        readonly Dictionary<string, string> _captures = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        /// <summary>Columns named on the left of UPDATE ... SET (for UPDATE(col) in a trigger).</summary>
        static HashSet<string> SetColumns(List<Token> t)
        {
            var cols = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            int set = IndexAtDepth0(t, x => x.Is("SET"));
            if (set < 0) return cols;
            int end = IndexAtDepth0(t, x => x.Is("FROM") || x.Is("WHERE") || x.Is("OUTPUT") || x.Is("OPTION"), set + 1);
            foreach (var item in SplitTopCommas(t.Skip(set + 1).Take((end < 0 ? t.Count : end) - set - 1).ToList()))
            {
                int eq = item.FindIndex(x => x.IsOp("=") || x.IsOp("+=") || x.IsOp("-="));
                if (eq > 0) cols.Add(item[eq - 1].Text);
            }
            return cols;
        }

        /// <summary>
        /// An INSERT, UPDATE or DELETE on a table with AFTER triggers: the statement's rows are noted by SQLite
        /// triggers of this connection, then each T-SQL trigger runs once with inserted and deleted; an error
        /// undoes the statement. A trigger's own statements on its table do not fire it again.
        /// </summary>
        void WithTriggers(string table, string op, HashSet<string> setCols, Ctx ctx, Action run)
        {
            var triggers = new List<(string name, List<Token> body, HashSet<string> events)>();
            if (table != null && !table.StartsWith("#") && !(_firing.Count > 0 && _firing[_firing.Count - 1].Equals(table, StringComparison.OrdinalIgnoreCase)))
            {
                var rs = ModuleRows("type = 'TR' AND parent = @m0 ORDER BY rowid", table);
                foreach (var r in rs?.Rows ?? new List<object[]>())
                {
                    var t = Lexer.Tokenize((string)r[3]);
                    int on = t.FindIndex(x => x.Is("ON")), q = on + 1;
                    ReadName(t, ref q);
                    int a = IndexAtDepth0(t, x => x.Is("AS"), q);
                    var events = new HashSet<string>(t.Skip(q).Take(a - q).Where(x => x.Is("INSERT") || x.Is("UPDATE") || x.Is("DELETE")).Select(x => x.Upper));
                    if (events.Contains(op)) triggers.Add(((string)r[0], t.Skip(a + 1).ToList(), events));
                }
            }
            if (triggers.Count == 0) { run(); return; }
            var cols = Capture(table);
            string ins = Q("__cap_ins_" + table), del = Q("__cap_del_" + table), list = string.Join(", ", cols.Select(c => Q(c.name)));
            ExecDdl("DELETE FROM temp." + ins + "; DELETE FROM temp." + del);
            ExecDdl("SAVEPOINT __dml");
            try
            {
                run();
                long rows = _rowCount;
                _trgLevel++;
                string inserted = Q("__inserted_" + _trgLevel), deleted = Q("__deleted_" + _trgLevel);
                string defs = string.Join(", ", cols.Select(c => Q(c.name) + " " + c.type));
                ExecDdl("DROP TABLE IF EXISTS temp." + inserted + "; DROP TABLE IF EXISTS temp." + deleted);
                ExecDdl("CREATE TEMP TABLE " + inserted + " (" + defs + "); CREATE TEMP TABLE " + deleted + " (" + defs + ")");
                ExecDdl("INSERT INTO temp." + inserted + " (" + list + ") SELECT " + list + " FROM main." + Q(table) + " WHERE rowid IN (SELECT rid FROM temp." + ins + ")");
                ExecDdl("INSERT INTO temp." + deleted + " SELECT * FROM temp." + del);
                ExecDdl("DELETE FROM temp." + ins + "; DELETE FROM temp." + del);
                _firing.Add(table);
                try
                {
                    foreach (var tr in triggers)
                    {
                        // inserted / deleted of this level; UPDATE(col) answered from the statement
                        var body = new List<Token>();
                        for (int i = 0; i < tr.body.Count; i++)
                        {
                            var x = tr.body[i];
                            bool dotted = i > 0 && tr.body[i - 1].Kind == TK.Dot;
                            if (x.Kind == TK.Ident && !dotted && (x.Is("inserted") || x.Is("deleted"))) { body.Add(new Token(TK.QIdent, "__" + x.Text.ToLowerInvariant() + "_" + _trgLevel)); continue; }
                            if (x.Is("UPDATE") && T(tr.body, i + 1)?.Kind == TK.LParen && T(tr.body, i + 3)?.Kind == TK.RParen)
                            {
                                bool upd = op == "INSERT" || op == "UPDATE" && setCols.Contains(tr.body[i + 2].Text);
                                body.Add(new Token(TK.LParen, "(")); body.Add(new Token(TK.Num, upd ? "1" : "0")); body.Add(new Token(TK.Op, "=")); body.Add(new Token(TK.Num, "1")); body.Add(new Token(TK.RParen, ")"));
                                i += 3; continue;
                            }
                            body.Add(x);
                        }
                        _rowCount = rows;
                        RunProc(new ProcDef { Name = tr.name, Body = new StatementParser(body).ParseAll() }, new List<object>(), new Dictionary<string, object>(), new Ctx { W = ctx.W }, out _);
                    }
                }
                finally
                {
                    _firing.RemoveAt(_firing.Count - 1);
                    _trgLevel--;
                }
                _rowCount = rows;
                ExecDdl("RELEASE __dml");
            }
            catch (Exception)
            {
                try { ExecDdl("ROLLBACK TO __dml; RELEASE __dml"); } catch (Exception) { }
                throw;
            }
        }

        /// <summary>This connection's SQLite triggers that note the rows a statement inserts, updates or deletes in a table.</summary>
        List<(string name, string type)> Capture(string table)
        {
            var rs = QuerySql("SELECT name, type FROM pragma_table_info(" + Lit(table) + ") ORDER BY cid", new Ctx { Params = new Dictionary<string, object>() }, out _);
            var cols = rs.Rows.Select(r => ((string)r[0], (string)r[1] ?? "")).ToList();
            string sig = string.Join(",", cols.Select(c => c.Item1 + " " + c.Item2));
            // a rolled-back transaction takes the noting triggers it created with it
            if (_captures.TryGetValue(table, out var old) && old == sig && QuerySql("SELECT 1 FROM temp.sqlite_master WHERE type = 'trigger' AND name = " + Lit("__cap_d_" + table), new Ctx { Params = new Dictionary<string, object>() }, out _).Rows.Count > 0) return cols;
            string ins = Q("__cap_ins_" + table), del = Q("__cap_del_" + table), tb = "main." + Q(table);
            string olds = string.Join(", ", cols.Select(c => "OLD." + Q(c.Item1)));
            ExecDdl("DROP TABLE IF EXISTS temp." + ins + "; DROP TABLE IF EXISTS temp." + del + "; DROP TRIGGER IF EXISTS temp." + Q("__cap_i_" + table) + "; DROP TRIGGER IF EXISTS temp." + Q("__cap_u_" + table) + "; DROP TRIGGER IF EXISTS temp." + Q("__cap_d_" + table));
            ExecDdl("CREATE TEMP TABLE " + ins + " (rid INTEGER); CREATE TEMP TABLE " + del + " (" + string.Join(", ", cols.Select(c => Q(c.Item1) + " " + c.Item2)) + ")");
            ExecDdl("CREATE TEMP TRIGGER " + Q("__cap_i_" + table) + " AFTER INSERT ON " + tb + " BEGIN INSERT INTO " + ins + " VALUES (NEW.rowid); END");
            ExecDdl("CREATE TEMP TRIGGER " + Q("__cap_u_" + table) + " AFTER UPDATE ON " + tb + " BEGIN INSERT INTO " + ins + " VALUES (NEW.rowid); INSERT INTO " + del + " VALUES (" + olds + "); END");
            ExecDdl("CREATE TEMP TRIGGER " + Q("__cap_d_" + table) + " AFTER DELETE ON " + tb + " BEGIN INSERT INTO " + del + " VALUES (" + olds + "); END");
            _captures[table] = sig;
            return cols;
        }
    }
}
