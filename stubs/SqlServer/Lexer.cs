// Stand-in for SQL Server written for this project: a T-SQL tokenizer and the
// splitting of a batch into statements (including IF ... ELSE and BEGIN ... END).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace SqlServerStandIn
{
    enum TK { Ident, QIdent, Str, Num, Var, Op, LParen, RParen, Comma, Dot, Semi }

    sealed class Token
    {
        public TK Kind;
        public string Text;      // identifier name / string contents / operator text
        public bool Unicode;     // N'...'
        public Token(TK k, string t) { Kind = k; Text = t; }
        public bool Is(string word) => Kind == TK.Ident && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase);
        public bool IsOp(string op) => Kind == TK.Op && Text == op;
        public bool IsName => Kind == TK.Ident || Kind == TK.QIdent;
        public string Upper => Text.ToUpperInvariant();
        public override string ToString() => Kind + ":" + Text;
        public Token Clone() => new Token(Kind, Text) { Unicode = Unicode };
    }

    static class Lexer
    {
        public static List<Token> Tokenize(string sql)
        {
            var list = new List<Token>();
            int i = 0, n = sql.Length;
            while (i < n)
            {
                char c = sql[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                if (c == '-' && i + 1 < n && sql[i + 1] == '-') { while (i < n && sql[i] != '\n') i++; continue; }
                if (c == '/' && i + 1 < n && sql[i + 1] == '*')
                {
                    int depth = 1; i += 2;
                    // An unclosed block comment silently takes the rest of the text here, whereas
                    // SQL Server reports a missing end comment mark.
                    while (i < n && depth > 0)
                    {
                        if (sql[i] == '/' && i + 1 < n && sql[i + 1] == '*') { depth++; i += 2; }
                        else if (sql[i] == '*' && i + 1 < n && sql[i + 1] == '/') { depth--; i += 2; }
                        else i++;
                    }
                    continue;
                }
                if ((c == 'N' || c == 'n') && i + 1 < n && sql[i + 1] == '\'')
                {
                    i++; var t = ReadQuoted(sql, ref i, '\'', '\''); list.Add(new Token(TK.Str, t) { Unicode = true }); continue;
                }
                if (c == '\'') { var t = ReadQuoted(sql, ref i, '\'', '\''); list.Add(new Token(TK.Str, t)); continue; }
                if (c == '[') { var t = ReadQuoted(sql, ref i, '[', ']'); list.Add(new Token(TK.QIdent, t)); continue; }
                if (c == '"') { var t = ReadQuoted(sql, ref i, '"', '"'); list.Add(new Token(TK.QIdent, t)); continue; }
                if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(sql[i + 1])))
                {
                    int s = i;
                    if (c == '0' && i + 1 < n && (sql[i + 1] == 'x' || sql[i + 1] == 'X'))
                    {
                        i += 2; while (i < n && Uri.IsHexDigit(sql[i])) i++;
                        list.Add(new Token(TK.Num, sql.Substring(s, i - s))); continue;
                    }
                    while (i < n && (char.IsDigit(sql[i]) || sql[i] == '.')) i++;
                    if (i < n && (sql[i] == 'e' || sql[i] == 'E') && i + 1 < n && (char.IsDigit(sql[i + 1]) || ((sql[i + 1] == '-' || sql[i + 1] == '+') && i + 2 < n && char.IsDigit(sql[i + 2]))))
                    {
                        i += 2; while (i < n && char.IsDigit(sql[i])) i++;
                    }
                    list.Add(new Token(TK.Num, sql.Substring(s, i - s))); continue;
                }
                if (c == '@')
                {
                    int s = i; i++;
                    while (i < n && (char.IsLetterOrDigit(sql[i]) || sql[i] == '_' || sql[i] == '@' || sql[i] == '#' || sql[i] == '$')) i++;
                    list.Add(new Token(TK.Var, sql.Substring(s, i - s))); continue;
                }
                if (char.IsLetter(c) || c == '_' || c == '#')
                {
                    int s = i;
                    while (i < n && (char.IsLetterOrDigit(sql[i]) || sql[i] == '_' || sql[i] == '#' || sql[i] == '$')) i++;
                    string w = sql.Substring(s, i - s);
                    list.Add(w.StartsWith("#") ? new Token(TK.QIdent, w) : new Token(TK.Ident, w));
                    continue;
                }
                switch (c)
                {
                    case '(': list.Add(new Token(TK.LParen, "(")); i++; continue;
                    case ')': list.Add(new Token(TK.RParen, ")")); i++; continue;
                    case ',': list.Add(new Token(TK.Comma, ",")); i++; continue;
                    case '.': list.Add(new Token(TK.Dot, ".")); i++; continue;
                    case ';': list.Add(new Token(TK.Semi, ";")); i++; continue;
                }
                string two = i + 1 < n ? sql.Substring(i, 2) : null;
                if (two == "<=" || two == ">=" || two == "<>" || two == "!=" || two == "!<" || two == "!>" || two == "||" || two == "+=" || two == "-=")
                {
                    list.Add(new Token(TK.Op, two)); i += 2; continue;
                }
                list.Add(new Token(TK.Op, c.ToString())); i++;
            }
            return list;
        }

        static string ReadQuoted(string sql, ref int i, char open, char close)
        {
            var sb = new StringBuilder();
            i++; // opening
            while (i < sql.Length)
            {
                char c = sql[i];
                if (c == close)
                {
                    if (i + 1 < sql.Length && sql[i + 1] == close) { sb.Append(close); i += 2; continue; }
                    i++; return sb.ToString();
                }
                sb.Append(c); i++;
            }
            // An unclosed quote or bracket gives back what was read up to the end of the text,
            // without the unclosed quotation mark error that SQL Server raises.
            return sb.ToString();
        }
    }

    abstract class Stmt { }
    sealed class SimpleStmt : Stmt { public List<Token> Tokens; public override string ToString() => string.Join(" ", Tokens.Select(t => t.Text)); }
    sealed class IfStmt : Stmt { public List<Token> Cond; public Stmt Then; public Stmt Else; }
    sealed class BlockStmt : Stmt { public List<Stmt> Body = new List<Stmt>(); }
    sealed class WhileStmt : Stmt { public List<Token> Cond; public Stmt Body; }
    sealed class TryStmt : Stmt { public BlockStmt Try = new BlockStmt(); public BlockStmt Catch = new BlockStmt(); }

    /// <summary>Splits a token stream into statements the way T-SQL batches are written (semicolons optional).</summary>
    sealed class StatementParser
    {
        readonly List<Token> _t;
        int _p;
        public StatementParser(List<Token> tokens) { _t = tokens; }

        public static readonly HashSet<string> Starters = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "SELECT","INSERT","UPDATE","DELETE","CREATE","ALTER","DROP","DECLARE","SET","EXEC","EXECUTE","USE","BACKUP","RESTORE",
            "PRINT","IF","BEGIN","COMMIT","ROLLBACK","SAVE","WHILE","RETURN","TRUNCATE","WITH","GO","RAISERROR","THROW","MERGE","GRANT","DENY","REVOKE","END","ELSE","DBCC","CHECKPOINT","WAITFOR","BREAK","CONTINUE"
        };

        public List<Stmt> ParseAll()
        {
            var res = new List<Stmt>();
            while (true)
            {
                SkipSemis();
                if (_p >= _t.Count) break;
                // GO at a statement start is dropped here as a batch separator; SQL Server itself
                // does not know GO, which only client tools split batches on, and reports
                // incorrect syntax if GO reaches the server.
                if (_t[_p].Is("GO")) { _p++; continue; }
                var s = ParseOne(false);
                if (s != null) res.Add(s);
            }
            return res;
        }

        void SkipSemis() { while (_p < _t.Count && _t[_p].Kind == TK.Semi) _p++; }

        Stmt ParseOne(bool inBlock)
        {
            SkipSemis();
            if (_p >= _t.Count) return null;
            var first = _t[_p];
            if (first.Is("IF"))
            {
                _p++;
                var cond = ReadUntilStatementStart(true);
                var then = ParseOne(inBlock);
                Stmt els = null;
                SkipSemis();
                if (_p < _t.Count && _t[_p].Is("ELSE")) { _p++; els = ParseOne(inBlock); }
                return new IfStmt { Cond = cond, Then = then, Else = els };
            }
            if (first.Is("WHILE"))
            {
                _p++;
                var cond = ReadUntilStatementStart(true);
                return new WhileStmt { Cond = cond, Body = ParseOne(inBlock) };
            }
            if (first.Is("BEGIN") && !(Peek(1)?.Is("TRAN") == true || Peek(1)?.Is("TRANSACTION") == true || Peek(1)?.Is("DISTRIBUTED") == true || Peek(1)?.Is("TRY") == true || Peek(1)?.Is("CATCH") == true))
            {
                _p++;
                var b = new BlockStmt();
                while (true)
                {
                    SkipSemis();
                    if (_p >= _t.Count) break;
                    if (_t[_p].Is("END")) { _p++; break; }
                    var s = ParseOne(true);
                    if (s != null) b.Body.Add(s);
                }
                return b;
            }
            if (first.Is("BEGIN") && (Peek(1)?.Is("TRY") == true))
            {
                // BEGIN TRY ... END TRY BEGIN CATCH ... END CATCH
                _p += 2;
                var tr = new TryStmt();
                while (_p < _t.Count)
                {
                    SkipSemis();
                    if (_p >= _t.Count) break;
                    if (_t[_p].Is("END") && Peek(1)?.Is("TRY") == true) { _p += 2; break; }
                    var s = ParseOne(true); if (s != null) tr.Try.Body.Add(s);
                }
                SkipSemis();
                if (_p < _t.Count && _t[_p].Is("BEGIN") && Peek(1)?.Is("CATCH") == true)
                {
                    _p += 2;
                    while (_p < _t.Count)
                    {
                        SkipSemis();
                        if (_p >= _t.Count) break;
                        if (_t[_p].Is("END") && Peek(1)?.Is("CATCH") == true) { _p += 2; break; }
                        var s = ParseOne(true); if (s != null) tr.Catch.Body.Add(s);
                    }
                }
                return tr;
            }
            _p++;
            var toks = new List<Token> { first };
            toks.AddRange(ReadUntilStatementStart(false, first));
            // (SELECT ...) as a whole statement is the query inside its parentheses
            while (toks.Count > 2 && toks[0].Kind == TK.LParen && toks[1].Is("SELECT") && CloseOf(toks) == toks.Count - 1) toks = toks.GetRange(1, toks.Count - 2);
            return new SimpleStmt { Tokens = toks };
        }

        Token Peek(int k) => _p + k < _t.Count ? _t[_p + k] : null;

        static int CloseOf(List<Token> t)
        {
            int depth = 0;
            for (int i = 0; i < t.Count; i++)
                if (t[i].Kind == TK.LParen) depth++;
                else if (t[i].Kind == TK.RParen && --depth == 0) return i;
            return -1;
        }

        /// <summary>Reads tokens of the current statement until a token at depth 0 starts a new one.</summary>
        List<Token> ReadUntilStatementStart(bool isCondition, Token first = null)
        {
            var res = new List<Token>();
            int depth = 0;
            int caseDepth = 0;
            string kind = first?.Upper ?? "";
            bool createBody = false; // CREATE VIEW ... AS SELECT
            bool module = false;
            while (_p < _t.Count)
            {
                var t = _t[_p];
                // CREATE [OR ALTER] / ALTER PROCEDURE, VIEW, FUNCTION, TRIGGER: the body runs to the end of the batch
                if (!module && (kind == "CREATE" || kind == "ALTER") && res.Count < 3)
                {
                    var head = res.Append(t).SkipWhile(x => x.Is("OR") || x.Is("ALTER")).FirstOrDefault();
                    module = head != null && (head.Is("VIEW") || head.Is("PROCEDURE") || head.Is("PROC") || head.Is("FUNCTION") || head.Is("TRIGGER"));
                    if (!module && t.Is("ALTER") && res.Count == 1 && res[0].Is("OR")) { res.Add(t); _p++; continue; }
                }
                if (module) { if (t.Is("GO")) break; res.Add(t); _p++; continue; }
                if (t.Kind == TK.LParen) depth++;
                else if (t.Kind == TK.RParen) depth--;
                else if (depth == 0 && t.Kind == TK.Semi) break;
                else if (t.Is("CASE")) caseDepth++;
                else if (t.Is("END") && caseDepth > 0) caseDepth--;
                else if (depth == 0 && caseDepth == 0 && t.Kind == TK.Ident && Starters.Contains(t.Text))
                {
                    if (isCondition) break;
                    var prev = res.Count > 0 ? res[res.Count - 1] : first;
                    if (StartsNew(kind, t, prev, res, ref createBody)) break;
                }
                res.Add(t); _p++;
            }
            return res;
        }

        bool StartsNew(string kind, Token t, Token prev, List<Token> sofar, ref bool createBody)
        {
            string w = t.Upper;
            if (w == "IF" && prev != null && (prev.Is("TABLE") || prev.Is("VIEW") || prev.Is("INDEX") || prev.Is("PROCEDURE") || prev.Is("PROC") || prev.Is("FUNCTION")
                || prev.Is("TRIGGER") || prev.Is("COLUMN") || prev.Is("CONSTRAINT") || prev.Is("DATABASE") || prev.Is("SCHEMA") || prev.Is("TYPE") || prev.Is("SEQUENCE")))
                return false; // DROP TABLE IF EXISTS ...
            switch (w)
            {
                case "SELECT":
                    if (prev != null && (prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT") || prev.Kind == TK.LParen)) return false;
                    if (kind == "INSERT" && !sofar.Any(x => x.Is("VALUES") || x.Is("SELECT") || x.Is("EXEC") || x.Is("EXECUTE"))) return false;
                    if (kind == "WITH" && !sofar.Any(x => x.Is("SELECT") && true) ) return false;
                    if (kind == "WITH") return false;
                    return true;
                case "SET":
                    if (kind == "UPDATE" && !sofar.Any(x => x.Is("SET"))) return false;
                    return true;
                case "UPDATE":
                case "DELETE":
                    if (prev != null && prev.Is("ON") && (kind == "CREATE" || kind == "ALTER")) return false; // ON DELETE CASCADE
                    if (kind == "WITH") return false;
                    return true;
                case "INSERT":
                    if (kind == "WITH") return false;
                    return true;
                case "WITH":
                    // table hints WITH (NOLOCK), CREATE INDEX ... WITH (...), BACKUP ... WITH ..., ALTER ... WITH CHECK
                    return false;
                case "BEGIN":
                case "COMMIT":
                case "ROLLBACK":
                case "SAVE":
                    return true;
                case "END":
                case "ELSE":
                    return true;
                case "GO":
                    return true;
                case "EXEC":
                case "EXECUTE":
                    if (kind == "INSERT" && !sofar.Any(x => x.Is("VALUES") || x.Is("SELECT"))) return false; // INSERT t EXEC p
                    return true;
                default:
                    return true;
            }
        }
    }
}
