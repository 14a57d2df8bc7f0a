// Stand-in for SQL Server written for this project: one client connection —
// pre-login, LOGIN7, SQL batches, RPC, transaction manager requests, attention.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Text;
using SQLitePCL;

namespace SqlServerStandIn
{
    /// <summary>
    /// Serves one TDS client connection against SQLite databases in a data folder, or runs a script
    /// file on one catalog inside a single SQLite transaction. A background reader thread queues
    /// each incoming message, and Run takes them off the queue in order and sends them to the
    /// pre-login, login, batch, RPC or transaction-manager handler. Request sends each reply, but
    /// sends an attention acknowledgement in its place if the client cancelled while the request
    /// was running, which also interrupts SQLite. SqlError carries the number, severity and state
    /// written into error tokens.
    /// </summary>
    sealed class SqlError : Exception
    {
        public int Number; public byte Severity; public byte State;
        public SqlError(int number, string message, byte severity = 16, byte state = 1) : base(message) { Number = number; Severity = severity; State = state; }
    }

    sealed partial class Session : IDisposable
    {
        readonly TcpClient _client;
        readonly Stream _s;
        readonly PacketReader _reader;
        readonly string _dataDir;
        int _packetSize = 4096;
        string _loginDb = "master";
        string _user = "sa", _host = "", _app = "";
        static int _nextSpid = 51;
        readonly int _spid;

        Session(string dataDir) { _dataDir = dataDir; }

        /// <summary>Runs a script file on a catalog of the data folder in one transaction; 1 and the error if it fails.</summary>
        public static int RunScript(string dataDir, string catalog, string file)
        {
            using (var s = new Session(dataDir))
            {
                if (!File.Exists(s.PathFor(catalog)))
                {
                    Console.Error.WriteLine("Cannot open database \"" + catalog + "\": no " + catalog + ".db in " + dataDir + ".");
                    return 1;
                }
                try
                {
                    s.UseDatabase(catalog);
                    ExecRaw(s._h, "BEGIN IMMEDIATE");
                    s.RunStatements(new StatementParser(Lexer.Tokenize(File.ReadAllText(file))).ParseAll(), new Ctx { W = new TokenWriter(), Params = new Dictionary<string, object>() });
                    ExecRaw(s._h, "COMMIT");
                }
                catch (Exception e)
                {
                    var se = s.MapError(e);
                    Console.Error.WriteLine("Msg " + se.Number + ", Level " + se.Severity + ": " + se.Message);
                    return 1;
                }
                Console.WriteLine("ran " + file + " on catalog " + catalog);
                return 0;
            }
        }

        public Session(TcpClient client, string dataDir)
        {
            _client = client;
            _client.NoDelay = true;
            _s = client.GetStream();
            _reader = new PacketReader(_s);
            _dataDir = dataDir;
            _spid = System.Threading.Interlocked.Increment(ref _nextSpid);
        }

        readonly System.Collections.Concurrent.BlockingCollection<(byte type, byte[] data, byte status)> _inbox =
            new System.Collections.Concurrent.BlockingCollection<(byte, byte[], byte)>();
        readonly object _sendLock = new object();
        volatile bool _executing;
        volatile bool _attnPending;

        /// <summary>Reads messages off the socket; an attention during a running request interrupts SQLite.</summary>
        void ReaderLoop()
        {
            try
            {
                while (true)
                {
                    var msg = _reader.ReadMessage();
                    if (msg == null) break;
                    if (Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") == "1") Console.Error.WriteLine("tds message 0x" + msg.Value.type.ToString("X2") + " (" + msg.Value.data.Length + " bytes, status " + _reader.FirstStatus + ")" + (_executing ? " while executing" : ""));
                    if (msg.Value.type == PacketType.Attention)
                    {
                        lock (_sendLock)
                        {
                            if (_executing)
                            {
                                _attnPending = true;
                                Interrupt();
                                continue;
                            }
                        }
                    }
                    _inbox.Add((msg.Value.type, msg.Value.data, _reader.FirstStatus));
                }
            }
            catch (Exception) { }
            finally
            {
                // the client went away: stop whatever is still running for it
                lock (_sendLock) { if (_executing) { _attnPending = true; Interrupt(); } }
                _inbox.CompleteAdding();
            }
        }

        void Interrupt()
        {
            try { var h = _h; if (h != null && !h.IsInvalid && !h.IsClosed) raw.sqlite3_interrupt(h); }
            catch (Exception) { }
        }

        public void Run()
        {
            var readerThread = new System.Threading.Thread(ReaderLoop) { IsBackground = true, Name = "tds-reader" };
            readerThread.Start();
            try
            {
                foreach (var (type, data, status) in _inbox.GetConsumingEnumerable())
                {
                    if ((status & 0x18) != 0 && type != PacketType.Login7 && type != PacketType.PreLogin) ResetConnection((status & 0x08) != 0);
                    switch (type)
                    {
                        case PacketType.PreLogin: HandlePreLogin(data); break;
                        case PacketType.Login7: HandleLogin(data); break;
                        case PacketType.SqlBatch: Request(() => HandleBatch(data)); break;
                        case PacketType.Rpc: Request(() => HandleRpc(data)); break;
                        case PacketType.TransactionManager: Request(() => HandleTm(data)); break;
                        case PacketType.Attention:
                            {
                                var w = new TokenWriter();
                                Tok.Done(w, Tok.DoneTok, Tok.DoneAttn, 0, 0);
                                Send(w);
                                break;
                            }
                        default:
                            {
                                var w = new TokenWriter();
                                Tok.Message(w, true, 50000, 1, 16, "The SQL Server stand-in does not handle TDS message type 0x" + type.ToString("X2") + ".", "localhost", "", 1);
                                Tok.Done(w, Tok.DoneTok, Tok.DoneError, 0, 0);
                                Send(w);
                                break;
                            }
                    }
                }
            }
            catch (IOException) { }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
            catch (Exception e) { Console.Error.WriteLine("session error: " + e); }
            finally { Dispose(); }
        }

        /// <summary>Runs one client request; its reply is replaced by the attention acknowledgement if one came in meanwhile.</summary>
        void Request(Func<TokenWriter> handler)
        {
            lock (_sendLock) { _executing = true; _attnPending = false; }
            TokenWriter w;
            try { w = handler(); }
            catch (Exception e)
            {
                w = new TokenWriter();
                var se = MapError(e);
                Tok.Message(w, true, se.Number, se.State, se.Severity, se.Message, "localhost", "", 1);
                Tok.Done(w, Tok.DoneTok, Tok.DoneError, 0, 0);
            }
            lock (_sendLock)
            {
                _executing = false;
                if (_attnPending)
                {
                    _attnPending = false;
                    w = new TokenWriter();
                    CheckTransactionState(w);
                    Tok.Done(w, Tok.DoneTok, Tok.DoneAttn, 0, 0);
                }
                Send(w);
            }
        }

        /// <summary>SQLite rolls a transaction back by itself after some failures (an interrupt among them): tell the client.</summary>
        void CheckTransactionState(TokenWriter w)
        {
            if (_tranCount > 0 && _h != null && raw.sqlite3_get_autocommit(_h) != 0)
            {
                _tranCount = 0;
                _savepoints.Clear();
                Tok.EnvChangeBytes(w, 10, new byte[0], TranBytes());
            }
        }

        void Send(TokenWriter w) => TokenWriter.Send(_s, PacketType.TabularResult, w.ToArray(), _packetSize);

        // ---------------------------------------------------------------- pre-login and login

        void HandlePreLogin(byte[] data)
        {
            // option table: VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
            var opts = new List<(byte token, byte[] value)>
            {
                (0x00, new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }), // 15.0.2000
                (0x01, new byte[] { 0x02 }),                   // ENCRYPT_NOT_SUP
                (0x02, new byte[] { 0x00 }),
                (0x03, new byte[0]),
                (0x04, new byte[] { 0x00 }),
            };
            var w = new TokenWriter();
            int offset = opts.Count * 5 + 1;
            foreach (var o in opts)
            {
                w.Byte(o.token);
                w.Byte((byte)(offset >> 8)); w.Byte((byte)offset);
                w.Byte((byte)(o.value.Length >> 8)); w.Byte((byte)o.value.Length);
                offset += o.value.Length;
            }
            w.Byte(0xFF);
            foreach (var o in opts) w.Bytes(o.value);
            Send(w);
        }

        void HandleLogin(byte[] data)
        {
            string Field(int pos)
            {
                int off = BitConverter.ToUInt16(data, pos), len = BitConverter.ToUInt16(data, pos + 2);
                if (len == 0 || off + len * 2 > data.Length) return "";
                return Encoding.Unicode.GetString(data, off, len * 2);
            }
            int packetSize = BitConverter.ToInt32(data, 8);
            _host = Field(36);
            // The password field of LOGIN7 is never read, so any user name and password gets in
            // once the database opens, unlike SQL Server, which rejects a bad login with error
            // 18456.
            _user = Field(40);
            _app = Field(48);
            string db = Field(68);
            if (string.IsNullOrEmpty(db)) db = "master";
            _loginDb = db;
            if (packetSize >= 512 && packetSize <= 32767) _packetSize = packetSize;
            else if (packetSize > 32767) _packetSize = 32767;

            var w = new TokenWriter();
            try
            {
                UseDatabase(db);
            }
            catch (Exception e)
            {
                Tok.Message(w, true, 4060, 1, 11, "Cannot open database \"" + db + "\" requested by the login. The login failed. (" + e.Message + ")", "localhost", "", 1);
                Tok.Done(w, Tok.DoneTok, Tok.DoneError, 0, 0);
                Send(w);
                return;
            }
            Tok.EnvChangeString(w, 1, _db, "master");
            Tok.Message(w, false, 5701, 2, 0, "Changed database context to '" + _db + "'.", "localhost", "", 1);
            Tok.EnvChangeBytes(w, 7, Tok.Collation, new byte[0]);
            Tok.EnvChangeString(w, 2, "us_english", "");
            Tok.Message(w, false, 5703, 1, 0, "Changed language setting to us_english.", "localhost", "", 1);
            // LOGINACK
            var t = new TokenWriter();
            t.Byte(1);
            t.Byte(0x74); t.Byte(0x00); t.Byte(0x00); t.Byte(0x04); // TDS 7.4
            t.BVarChar("Microsoft SQL Server");
            t.Byte(15); t.Byte(0); t.Byte(0x07); t.Byte(0xD0);
            var la = t.ToArray();
            w.Byte(Tok.LoginAck); w.UShort(la.Length); w.Bytes(la);
            Tok.EnvChangeString(w, 4, _packetSize.ToString(), "4096");
            Tok.Done(w, Tok.DoneTok, Tok.DoneFinal, 0, 0);
            Send(w);
        }

        // ---------------------------------------------------------------- requests

        static int SkipAllHeaders(byte[] data)
        {
            if (data.Length < 4) return 0;
            int total = BitConverter.ToInt32(data, 0);
            if (total >= 4 && total <= data.Length && total < 1024)
            {
                if (total == 4) return 4;
                if (total >= 10)
                {
                    int first = BitConverter.ToInt32(data, 4);
                    if (first >= 6 && first <= total - 4) return total;
                }
            }
            return 0;
        }

        TokenWriter HandleBatch(byte[] data)
        {
            int pos = SkipAllHeaders(data);
            string sql = Encoding.Unicode.GetString(data, pos, data.Length - pos);
            var w = new TokenWriter();
            RunBatch(sql, null, w, false);
            return w;
        }

        TokenWriter HandleRpc(byte[] data)
        {
            var w = new TokenWriter();
            var r = new ByteReader(data, SkipAllHeaders(data));
            while (!r.Eof)
            {
                string procName;
                int procId = -1;
                int nameLen = r.UShort();
                if (nameLen == 0xFFFF) { procId = r.UShort(); procName = ProcIdName(procId); }
                else procName = r.UString(nameLen);
                r.UShort(); // option flags
                var pars = new List<(string name, object value, string type, bool output)>();
                Exception readError = null;
                try
                {
                    while (!r.Eof)
                    {
                        byte b = r.Buf[r.Pos];
                        if (b == 0x80 || b == 0xFF || b == 0xFE) break; // next RPC in the batch
                        string pname = r.BVarChar();
                        byte status = r.Byte();
                        object v = Conv.ReadTypedValue(r, out string tname);
                        pars.Add((pname, v, tname, (status & 0x01) != 0));
                    }
                }
                catch (Exception e) { readError = e; }

                bool more = !r.Eof;
                if (readError != null)
                {
                    Tok.Message(w, true, 8009, 1, 16, "The incoming RPC request could not be read by the SQL Server stand-in: " + readError.Message, "localhost", procName, 1);
                    Tok.Done(w, Tok.DoneProc, Tok.DoneError, 0, 0);
                    break;
                }
                ExecuteRpc(procName, pars, w);
                if (more)
                {
                    r.Byte(); // batch separator
                }
            }
            return w;
        }

        static string ProcIdName(int id)
        {
            switch (id)
            {
                case 1: return "sp_cursor"; case 2: return "sp_cursoropen"; case 3: return "sp_cursorprepare"; case 4: return "sp_cursorexecute";
                case 5: return "sp_cursorprepexec"; case 6: return "sp_cursorunprepare"; case 7: return "sp_cursorfetch"; case 8: return "sp_cursoroption";
                case 9: return "sp_cursorclose"; case 10: return "sp_executesql"; case 11: return "sp_prepare"; case 12: return "sp_execute";
                case 13: return "sp_prepexec"; case 14: return "sp_prepexecrpc"; case 15: return "sp_unprepare";
            }
            return "sp_" + id;
        }

        readonly Dictionary<int, (string sql, string decl)> _prepared = new Dictionary<int, (string, string)>();
        int _nextHandle = 1;

        void ExecuteRpc(string procName, List<(string name, object value, string type, bool output)> pars, TokenWriter w)
        {
            string bare = Functions.ObjName(procName);
            if (bare.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) || bare.Equals("sp_prepexec", StringComparison.OrdinalIgnoreCase) || bare.Equals("sp_execute", StringComparison.OrdinalIgnoreCase))
            {
                string sql = null;
                var values = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                int idx = 0;
                int handle = 0;
                if (bare.Equals("sp_prepexec", StringComparison.OrdinalIgnoreCase))
                {
                    // @handle output, @params, @stmt, values...
                    handle = _nextHandle++;
                    string decl = pars.Count > 1 ? pars[1].value as string : null;
                    sql = pars.Count > 2 ? pars[2].value as string : "";
                    _prepared[handle] = (sql, decl);
                    idx = 3;
                    BindPositional(decl, pars, idx, values);
                }
                else if (bare.Equals("sp_execute", StringComparison.OrdinalIgnoreCase))
                {
                    handle = Convert.ToInt32(pars[0].value);
                    // An unknown handle runs an empty batch and reports success, unlike SQL
                    // Server, which raises an error for a handle it has not prepared.
                    if (_prepared.TryGetValue(handle, out var p)) { sql = p.sql; BindPositional(p.decl, pars, 1, values); }
                    else sql = "";
                }
                else
                {
                    sql = pars.Count > 0 ? Conv.Text(pars[0].value) : "";
                    string decl = pars.Count > 1 ? pars[1].value as string : null;
                    BindPositional(decl, pars, 2, values);
                }
                bool ok = RunBatch(sql ?? "", values, w, true);
                if (bare.Equals("sp_prepexec", StringComparison.OrdinalIgnoreCase)) WriteReturnInt(w, pars[0].name, handle);
                else if (ok)
                {
                    for (int i = 0; i < pars.Count; i++)
                    {
                        if (!pars[i].output || i < (bare.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) ? 2 : 1)) continue;
                        string n = pars[i].name.StartsWith("@") ? pars[i].name : "@" + pars[i].name;
                        values.TryGetValue(n, out var outValue);
                        WriteReturnValue(w, i, pars[i].name, pars[i].type, outValue);
                    }
                }
                w.Byte(Tok.ReturnStatus); w.Int(ok ? 0 : 1);
                Tok.Done(w, Tok.DoneProc, (ok ? 0 : Tok.DoneError) | (InTransaction ? Tok.DoneInXact : 0), 0, 0);
                return;
            }
            if (bare.Equals("sp_prepare", StringComparison.OrdinalIgnoreCase) && pars.Count >= 3)
            {
                int handle = _nextHandle++;
                _prepared[handle] = (pars[2].value as string ?? "", pars[1].value as string);
                WriteReturnInt(w, pars[0].name, handle);
                w.Byte(Tok.ReturnStatus); w.Int(0);
                Tok.Done(w, Tok.DoneProc, 0, 0, 0);
                return;
            }
            // The handle is left in the prepared table, so it can still be executed afterwards,
            // unlike SQL Server, where sp_unprepare releases it.
            if (bare.Equals("sp_unprepare", StringComparison.OrdinalIgnoreCase))
            {
                w.Byte(Tok.ReturnStatus); w.Int(0);
                Tok.Done(w, Tok.DoneProc, 0, 0, 0);
                return;
            }
            if (bare.Equals("sp_reset_connection", StringComparison.OrdinalIgnoreCase))
            {
                ResetConnection(true);
                w.Byte(Tok.ReturnStatus); w.Int(0);
                Tok.Done(w, Tok.DoneProc, 0, 0, 0);
                return;
            }
            var def = FindProc(bare);
            if (def != null) { RpcProc(def, pars, w); return; }
            Tok.Message(w, true, 2812, 62, 16, "Could not find stored procedure '" + procName + "'.", "localhost", "", 1);
            Tok.Done(w, Tok.DoneProc, Tok.DoneError, 0, 0);
        }

        void WriteReturnValue(TokenWriter w, int ordinal, string name, string type, object value)
        {
            var col = new ResultColumn { Name = name };
            switch (type)
            {
                case "int": col.Kind = ColKind.Int; break;
                case "bigint": col.Kind = ColKind.BigInt; break;
                case "smallint": col.Kind = ColKind.SmallInt; break;
                case "tinyint": col.Kind = ColKind.TinyInt; break;
                case "bit": col.Kind = ColKind.Bit; break;
                case "float": col.Kind = ColKind.Float; break;
                case "real": col.Kind = ColKind.Real; break;
                case "money": case "smallmoney": col.Kind = ColKind.Money; break;
                // A decimal output parameter comes back with precision 38 and scale 10 whatever
                // was declared, unlike SQL Server, which returns the declared precision and scale.
                case "decimal": col.Kind = ColKind.Decimal; col.Precision = 38; col.Scale = 10; break;
                case "datetime": case "smalldatetime": case "datetime2": case "datetimeoffset": col.Kind = ColKind.DateTime; break;
                case "date": col.Kind = ColKind.Date; break;
                case "uniqueidentifier": col.Kind = ColKind.Guid; break;
                case "varbinary": case "image": col.Kind = ColKind.VarBinary; col.Plp = true; break;
                default: col.Kind = ColKind.NVarChar; col.Plp = true; break;
            }
            w.Byte(Tok.ReturnValue);
            w.UShort(ordinal);
            w.BVarChar(name);
            w.Byte(0x01);
            w.UInt(0); w.UShort(0x0001);
            Conv.WriteTypeInfo(w, col);
            Conv.WriteValue(w, col, Conv.ToSqlite(value) is DBNull ? null : Conv.ToSqlite(value));
        }

        void WriteReturnInt(TokenWriter w, string name, int value)
        {
            w.Byte(Tok.ReturnValue);
            w.UShort(0); // ordinal
            w.BVarChar(name);
            w.Byte(0x01); // output
            w.UInt(0); w.UShort(0x0001);
            w.Byte(0x26); w.Byte(4);
            w.Byte(4); w.Int(value);
        }

        /// <summary>sp_executesql passes named values; a value without a name takes the next declared name.</summary>
        static void BindPositional(string decl, List<(string name, object value, string type, bool output)> pars, int start, Dictionary<string, object> values)
        {
            var declared = new List<string>();
            if (!string.IsNullOrEmpty(decl))
            {
                foreach (var t in Lexer.Tokenize(decl)) if (t.Kind == TK.Var) declared.Add(t.Text);
            }
            for (int i = start, k = 0; i < pars.Count; i++, k++)
            {
                string n = pars[i].name;
                if (string.IsNullOrEmpty(n)) n = k < declared.Count ? declared[k] : "@P" + (k + 1);
                if (!n.StartsWith("@")) n = "@" + n;
                values[n] = pars[i].value;
            }
            foreach (var d in declared) if (!values.ContainsKey(d)) values[d] = null;
        }

        // ---------------------------------------------------------------- transaction manager

        TokenWriter HandleTm(byte[] data)
        {
            var r = new ByteReader(data, SkipAllHeaders(data));
            int req = r.UShort();
            var w = new TokenWriter();
            try
            {
                switch (req)
                {
                    case 5: // begin
                        {
                            // The requested isolation level is read and dropped, unlike SQL
                            // Server, which applies it to the new transaction.
                            if (!r.Eof) r.Byte(); // isolation level
                            BeginTran(w);
                            break;
                        }
                    case 7: // commit
                        {
                            bool beginNew = false;
                            if (!r.Eof) { r.BVarChar(); if (!r.Eof) { byte flags = r.Byte(); beginNew = (flags & 1) != 0; } }
                            CommitTran(w);
                            if (beginNew) BeginTran(w);
                            break;
                        }
                    case 8: // rollback
                        {
                            string name = "";
                            bool beginNew = false;
                            if (!r.Eof) { name = r.BVarChar(); if (!r.Eof) { byte flags = r.Byte(); beginNew = (flags & 1) != 0; } }
                            if (!string.IsNullOrEmpty(name) && InTransaction) RollbackToSavepoint(name);
                            else RollbackTran(w);
                            if (beginNew) BeginTran(w);
                            break;
                        }
                    case 9: // save
                        {
                            string name = r.Eof ? "sp" : r.BVarChar();
                            Savepoint(name);
                            break;
                        }
                    // Only begin, commit, rollback and save are handled here; any other request,
                    // including the distributed-transaction requests SQL Server accepts, gets
                    // error 50000.
                    default:
                        throw new SqlError(50000, "Transaction manager request " + req + " is not supported by the SQL Server stand-in.");
                }
                Tok.Done(w, Tok.DoneTok, InTransaction ? Tok.DoneInXact : 0, 0, 0);
            }
            catch (SqlError e)
            {
                Tok.Message(w, true, e.Number, e.State, e.Severity, e.Message, "localhost", "", 1);
                Tok.Done(w, Tok.DoneTok, Tok.DoneError, 0, 0);
            }
            catch (Exception e)
            {
                var se = MapError(e);
                Tok.Message(w, true, se.Number, se.State, se.Severity, se.Message, "localhost", "", 1);
                Tok.Done(w, Tok.DoneTok, Tok.DoneError, 0, 0);
            }
            return w;
        }

        public void Dispose()
        {
            try { CloseDb(); } catch { }
            try { _client.Close(); } catch { }
        }
    }
}
