// Stand-in for SQL Server written for this project: rewrites T-SQL expressions and
// queries into SQLite's dialect (names, literals, functions, TOP, + and - operators).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace SqlServerStandIn
{
    sealed class Node
    {
        public Token T;            // a single token, or null for a group
        public List<Node> Kids;    // parenthesised group ("(" ... ")") or CASE ... END (IsCase)
        public bool IsCase;
        public bool Raw;           // T.Text is emitted verbatim
        public bool NoCase;        // string literal followed by COLLATE NOCASE
        public bool IsGroup => Kids != null && !IsCase;
        public static Node Tok(Token t) => new Node { T = t };
        public static Node RawText(string s) => new Node { T = new Token(TK.Ident, s), Raw = true };
        public static Node Group(List<Node> kids) => new Node { Kids = kids };
        public override string ToString() => Rewriter.Emit(new List<Node> { this });
    }

    static class Rewriter
    {
        public static readonly HashSet<string> Keywords = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "SELECT","FROM","WHERE","AND","OR","NOT","ON","AS","JOIN","INNER","LEFT","RIGHT","OUTER","CROSS","FULL","GROUP","BY","ORDER",
            "HAVING","UNION","ALL","DISTINCT","CASE","WHEN","THEN","ELSE","END","IS","IN","LIKE","BETWEEN","EXISTS","ASC","DESC","SET",
            "VALUES","INTO","INSERT","UPDATE","DELETE","TOP","LIMIT","ESCAPE","COLLATE","WITH","OVER","PARTITION","RETURN","PRINT",
            "DEFAULT","APPLY","OUTPUT","EXCEPT","INTERSECT","PRIMARY","KEY","REFERENCES","CONSTRAINT","UNIQUE","CHECK","FOREIGN","OFFSET","ROWS","FETCH","NEXT","ONLY","NOCASE","GLOB","REGEXP","MATCH"
        };

        /// <summary>
        /// Several distinct SQL Server functions share one target here. USER_NAME, SUSER_NAME and
        /// ORIGINAL_LOGIN all become suser_sname, NEWSEQUENTIALID becomes newid, and SYSDATETIME
        /// and SYSDATETIMEOFFSET become getdate. SQL Server keeps each of these separate.
        /// </summary>
        static readonly Dictionary<string, string> FuncRenames = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            ["ISNULL"] = "ifnull", ["LEN"] = "tsql_len", ["DATALENGTH"] = "tsql_datalength", ["LEFT"] = "tsql_left", ["RIGHT"] = "tsql_right",
            ["COUNT_BIG"] = "count", ["SCOPE_IDENTITY"] = "tsql_identity", ["GETUTCDATE"] = "getutcdate", ["SYSDATETIME"] = "getdate",
            ["SYSUTCDATETIME"] = "getutcdate", ["CEILING"] = "tsql_ceiling", ["FLOOR"] = "tsql_floor", ["POWER"] = "tsql_power", ["SQRT"] = "tsql_sqrt",
            ["ROUND"] = "tsql_round", ["CHARINDEX"] = "charindex", ["STR"] = "str", ["SPACE"] = "space", ["REPLICATE"] = "replicate", ["YEAR"] = "year",
            ["MONTH"] = "month", ["DAY"] = "day", ["STUFF"] = "stuff", ["EOMONTH"] = "eomonth", ["ISNUMERIC"] = "isnumeric", ["ISDATE"] = "isdate",
            ["SUBSTRING"] = "tsql_substring", ["REVERSE"] = "tsql_reverse", ["SIGN"] = "sign", ["DB_NAME"] = "db_name", ["NEWSEQUENTIALID"] = "newid",
            ["PATINDEX"] = "patindex", ["FORMAT"] = "tsql_format", ["SQUARE"] = "tsql_square", ["LOG"] = "tsql_log", ["EXP"] = "tsql_exp",
            ["IDENT_CURRENT"] = "ident_current", ["SUSER_SNAME"] = "suser_sname", ["USER_NAME"] = "suser_sname", ["HOST_NAME"] = "host_name", ["UNICODE"] = "unicode",
            ["NCHAR"] = "char", ["ASCII"] = "unicode", ["SERVERPROPERTY"] = "serverproperty", ["DATABASEPROPERTYEX"] = "databasepropertyex",
            ["SUSER_NAME"] = "suser_sname", ["ORIGINAL_LOGIN"] = "suser_sname", ["APP_NAME"] = "app_name", ["SCHEMA_NAME"] = "schema_name",
            ["GETUTCDATE"] = "getutcdate", ["SYSDATETIMEOFFSET"] = "getdate", ["ERROR_MESSAGE"] = "error_message", ["ERROR_NUMBER"] = "error_number", ["ERROR_SEVERITY"] = "error_severity", ["ERROR_STATE"] = "error_state", ["ERROR_LINE"] = "error_line", ["ERROR_PROCEDURE"] = "error_procedure", ["QUOTENAME"] = "quotename", ["DATEFROMPARTS"] = "datefromparts", ["SWITCHOFFSET"] = "tsql_noop",
        };

        // ------------------------------------------------------------------ flat passes

        /// <summary>Name and literal clean-up on the flat token list (dbo. prefixes, catalog views, N'..', @@ variables).</summary>
        static bool IsCompare(Token t) => t != null && t.Kind == TK.Op && (t.Text == "=" || t.Text == "<>" || t.Text == "!=" || t.Text == "<" || t.Text == ">" || t.Text == "<=" || t.Text == ">=");

        /// <summary>Is toks[i] (a literal or variable) compared with a date column: col op x, x op col, col BETWEEN x AND x, col IN (x, ...)?</summary>
        static bool InDateContext(List<Token> toks, int i, HashSet<string> dateCols)
        {
            if (dateCols == null || dateCols.Count == 0) return false;
            Token At(int k) => k >= 0 && k < toks.Count ? toks[k] : null;
            bool IsDateName(Token t) => t != null && t.IsName && dateCols.Contains(t.Text);
            if (IsCompare(At(i - 1)) && IsDateName(At(i - 2))) return true;
            if (IsCompare(At(i + 1)) && IsDateName(At(i + 2)) && At(i + 3)?.Kind != TK.LParen && At(i + 3)?.Kind != TK.Dot) return true;
            if (At(i - 1)?.Is("BETWEEN") == true && IsDateName(At(i - 2))) return true;
            if (At(i - 1)?.Is("AND") == true && At(i - 3)?.Is("BETWEEN") == true && IsDateName(At(i - 4))) return true;
            // IN ( ..., x, ... )
            int k = i - 1;
            while (k >= 0 && (toks[k].Kind == TK.Comma || toks[k].Kind == TK.Str || toks[k].Kind == TK.Var)) k--;
            if (k >= 1 && toks[k].Kind == TK.LParen && toks[k - 1].Is("IN"))
            {
                var n = At(k - 2)?.Is("NOT") == true ? At(k - 3) : At(k - 2);
                if (IsDateName(n)) return true;
            }
            return false;
        }

        public static List<Token> Normalize(List<Token> toks, Options opt = null)
        {
            var res = new List<Token>();
            for (int i = 0; i < toks.Count; i++)
            {
                var t = toks[i];
                if (t.IsName && i + 1 < toks.Count && toks[i + 1].Kind == TK.Dot && (i == 0 || toks[i - 1].Kind != TK.Dot))
                {
                    // gather a dotted name: a.b.c, a..c
                    var parts = new List<Token> { t };
                    int j = i + 1;
                    while (j < toks.Count && toks[j].Kind == TK.Dot)
                    {
                        if (j + 1 < toks.Count && (toks[j + 1].IsName || toks[j + 1].IsOp("*"))) { parts.Add(toks[j + 1]); j += 2; }
                        else if (j + 1 < toks.Count && toks[j + 1].Kind == TK.Dot) { parts.Add(null); j += 1; }
                        else break;
                    }
                    if (parts.Count == 3 && parts[0] != null && parts[1] != null && (parts[1].Text.Equals("sys", StringComparison.OrdinalIgnoreCase) || parts[1].Text.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase))) parts.RemoveAt(0);
                    else if (parts.Count == 3 && (parts[1] == null || IsSchema(parts[1]))) parts.RemoveRange(0, 2);
                    else if (parts.Count == 4 && (parts[2] == null || IsSchema(parts[2]))) parts.RemoveRange(0, 3);
                    if (parts.Count >= 2 && parts[0] != null && IsSchema(parts[0]) && parts[0].Text.Equals("dbo", StringComparison.OrdinalIgnoreCase)) parts.RemoveAt(0);
                    if (parts.Count >= 2 && parts[0] != null && parts[1] != null &&
                        (parts[0].Text.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) || parts[0].Text.Equals("sys", StringComparison.OrdinalIgnoreCase)))
                    {
                        string prefix = parts[0].Text.Equals("sys", StringComparison.OrdinalIgnoreCase) ? "sys_" : "information_schema_";
                        var nt = new Token(TK.QIdent, prefix + parts[1].Text.ToLowerInvariant());
                        parts.RemoveAt(0); parts[0] = nt;
                    }
                    if (parts.Count == 1 && parts[0] != null && parts[0].Kind == TK.Ident && LegacyCatalog.Contains(parts[0].Text))
                        parts[0] = new Token(TK.QIdent, "sys_" + parts[0].Text.ToLowerInvariant());
                    for (int k = 0; k < parts.Count; k++)
                    {
                        if (k > 0) res.Add(new Token(TK.Dot, "."));
                        var part = parts[k] ?? new Token(TK.QIdent, "");
                        if (part.Kind == TK.Ident && SqliteOnlyKeywords.Contains(part.Text)) part = new Token(TK.QIdent, part.Text);
                        res.Add(part);
                    }
                    i = j - 1;
                    continue;
                }
                if (t.Kind == TK.Ident && SqliteOnlyKeywords.Contains(t.Text) && (i + 1 >= toks.Count || toks[i + 1].Kind != TK.LParen))
                { res.Add(new Token(TK.QIdent, t.Text)); continue; }
                if (t.Kind == TK.Ident && (i == 0 || toks[i - 1].Kind != TK.Dot))
                {
                    string u = t.Upper;
                    if (LegacyCatalog.Contains(u))
                    { res.Add(new Token(TK.QIdent, "sys_" + t.Text.ToLowerInvariant())); continue; }
                    // CURRENT_USER, SESSION_USER and a bare USER always become the literal 'dbo'
                    // in this stub, whereas SQL Server returns the user of the current session.
                    if (u == "CURRENT_USER" || u == "SESSION_USER" || u == "USER" && (i + 1 >= toks.Count || toks[i + 1].Kind != TK.LParen)) { res.Add(new Token(TK.Str, "dbo")); continue; }
                    if (u == "SYSTEM_USER") { res.Add(new Token(TK.Ident, "suser_sname")); res.Add(new Token(TK.LParen, "(")); res.Add(new Token(TK.RParen, ")")); continue; }
                    if (u == "CURRENT_TIMESTAMP") { res.Add(new Token(TK.Ident, "getdate")); res.Add(new Token(TK.LParen, "(")); res.Add(new Token(TK.RParen, ")")); continue; }
                }
                if (t.Kind == TK.Op && t.Text == "!<") { res.Add(new Token(TK.Op, ">=")); continue; }
                if (t.Kind == TK.Op && t.Text == "!>") { res.Add(new Token(TK.Op, "<=")); continue; }
                if (t.Kind == TK.Var && t.Text.StartsWith("@@"))
                {
                    switch (t.Text.ToUpperInvariant())
                    {
                        case "@@IDENTITY": res.Add(new Token(TK.Ident, "tsql_identity")); res.Add(new Token(TK.LParen, "(")); res.Add(new Token(TK.RParen, ")")); continue;
                        case "@@ROWCOUNT": res.Add(new Token(TK.Var, "@__rowcount")); continue;
                        case "@@TRANCOUNT": res.Add(new Token(TK.Var, "@__trancount")); continue;
                        // @@ERROR and @@FETCH_STATUS are always 0 and @@SPID is always 51 here. In
                        // SQL Server they report the last statement's error number, the result of
                        // the last FETCH and the session id.
                        case "@@ERROR": case "@@FETCH_STATUS": res.Add(new Token(TK.Num, "0")); continue;
                        case "@@SPID": res.Add(new Token(TK.Num, "51")); continue;
                        // @@VERSION, @@SERVERNAME and @@SERVICENAME are fixed text in this stub,
                        // not values read from a running server.
                        case "@@VERSION": res.Add(new Token(TK.Str, "Microsoft SQL Server 2019 (stand-in over SQLite)")); continue;
                        case "@@SERVERNAME": case "@@SERVICENAME": res.Add(new Token(TK.Str, "localhost")); continue;
                        case "@@LANGID": res.Add(new Token(TK.Num, "0")); continue;
                        case "@@LANGUAGE": res.Add(new Token(TK.Str, "us_english")); continue;
                        case "@@DATEFIRST": res.Add(new Token(TK.Num, "7")); continue;
                    }
                }
                if (t.Kind == TK.Var && !t.Text.StartsWith("@@") && opt != null && InDateContext(toks, i, opt.DateColumns)) opt.DateVars.Add(t.Text);
                if (t.Kind == TK.Str && Conv.LooksDateLiteral(t.Text) && (opt == null || InDateContext(toks, i, opt.DateColumns)) && Conv.TryDate(t.Text, out var dlit))
                {
                    res.Add(new Token(TK.Str, Conv.DateText(dlit)) { Unicode = t.Unicode });
                    continue;
                }
                if (t.Kind == TK.Str && Conv.LooksGuid(t.Text))
                {
                    res.Add(new Token(TK.Str, Conv.GuidText(Guid.Parse(t.Text))) { Unicode = t.Unicode });
                    continue;
                }
                res.Add(t);
            }
            return res;
        }

        /// <summary>Words SQLite reserves that T-SQL lets stand as bare column or table names.</summary>
        static readonly HashSet<string> SqliteOnlyKeywords = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "LIMIT","GLOB","REGEXP","MATCH","NOTNULL","INDEXED","RETURNING","WINDOW","FILTER","NOTHING","AUTOINCREMENT","VACUUM","PRAGMA",
            "ANALYZE","ATTACH","DETACH","REINDEX","EXCLUSIVE","GENERATED","ALWAYS","CONFLICT","DEFERRABLE","DEFERRED","IMMEDIATE","INSTEAD",
            "INITIALLY","RAISE","TEMP","TEMPORARY","VIRTUAL","WITHOUT","OTHERS","EXCLUDE","GROUPS","MATERIALIZED","NULLS","LAST","DO","QUERY",
            "PLAN","ACTION","ABORT","FAIL","IGNORE","RENAME","RELEASE","EACH","AFTER","BEFORE","EXPLAIN"
        };

        static readonly HashSet<string> LegacyCatalog = new HashSet<string>(StringComparer.OrdinalIgnoreCase) { "SYSOBJECTS", "SYSCOLUMNS", "SYSINDEXES", "SYSTYPES", "SYSDATABASES" };

        /// <summary>
        /// Only dbo counts as a schema here, so a dbo prefix is dropped while any other schema name
        /// stays in the emitted dotted name. SQL Server resolves every schema.
        /// </summary>
        static bool IsSchema(Token t) => t != null && (t.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase));

        // ------------------------------------------------------------------ tree

        public static List<Node> Build(List<Token> toks)
        {
            int p = 0;
            return BuildSeq(toks, ref p, false);
        }

        static List<Node> BuildSeq(List<Token> toks, ref int p, bool inParen)
        {
            var seq = new List<Node>();
            while (p < toks.Count)
            {
                var t = toks[p];
                if (t.Kind == TK.RParen) { if (inParen) { p++; return seq; } p++; seq.Add(Node.Tok(t)); continue; }
                if (t.Kind == TK.LParen) { p++; seq.Add(Node.Group(BuildSeq(toks, ref p, true))); continue; }
                if (t.Is("CASE"))
                {
                    p++;
                    var kids = new List<Node> { Node.Tok(t) };
                    kids.AddRange(BuildCase(toks, ref p));
                    seq.Add(new Node { Kids = kids, IsCase = true });
                    continue;
                }
                seq.Add(Node.Tok(t)); p++;
            }
            return seq;
        }

        static List<Node> BuildCase(List<Token> toks, ref int p)
        {
            var seq = new List<Node>();
            while (p < toks.Count)
            {
                var t = toks[p];
                if (t.Is("END")) { seq.Add(Node.Tok(t)); p++; return seq; }
                if (t.Kind == TK.RParen) return seq; // unbalanced: let the caller close
                if (t.Kind == TK.LParen) { p++; seq.Add(Node.Group(BuildSeq(toks, ref p, true))); continue; }
                if (t.Is("CASE")) { p++; var kids = new List<Node> { Node.Tok(t) }; kids.AddRange(BuildCase(toks, ref p)); seq.Add(new Node { Kids = kids, IsCase = true }); continue; }
                seq.Add(Node.Tok(t)); p++;
            }
            return seq;
        }

        public static string Emit(List<Node> seq)
        {
            var sb = new StringBuilder();
            EmitSeq(sb, seq);
            return sb.ToString();
        }

        static void EmitSeq(StringBuilder sb, List<Node> seq)
        {
            Node prev = null;
            foreach (var n in seq)
            {
                bool noSpace = prev == null || (prev.T != null && prev.T.Kind == TK.Dot) || (n.T != null && (n.T.Kind == TK.Dot || n.T.Kind == TK.Comma));
                if (!noSpace && sb.Length > 0 && sb[sb.Length - 1] != ' ' && sb[sb.Length - 1] != '(') sb.Append(' ');
                if (n.IsCase) EmitSeq(sb, n.Kids);
                else if (n.Kids != null) { sb.Append('('); EmitSeq(sb, n.Kids); sb.Append(')'); }
                else EmitTok(sb, n);
                prev = n;
            }
        }

        static void EmitTok(StringBuilder sb, Node n)
        {
            var t = n.T;
            if (n.Raw) { sb.Append(t.Text); return; }
            switch (t.Kind)
            {
                case TK.QIdent: sb.Append('"').Append(t.Text.Replace("\"", "\"\"")).Append('"'); break;
                case TK.Str:
                    sb.Append('\'').Append(t.Text.Replace("'", "''")).Append('\'');
                    if (n.NoCase) sb.Append(" COLLATE NOCASE");
                    break;
                case TK.Num:
                    if (t.Text.StartsWith("0x", StringComparison.OrdinalIgnoreCase)) sb.Append("X'").Append(t.Text.Substring(2).Length % 2 == 1 ? "0" + t.Text.Substring(2) : t.Text.Substring(2)).Append('\'');
                    else sb.Append(t.Text.StartsWith(".") ? "0" + t.Text : t.Text);
                    break;
                default: sb.Append(t.Text); break;
            }
        }

        // ------------------------------------------------------------------ rewriting

        public sealed class Options
        {
            public bool NoCaseLiterals = true;
            /// <summary>Names of columns declared as dates anywhere in the catalog.</summary>
            public HashSet<string> DateColumns;
            /// <summary>Filled in: @variables compared with or assigned to date columns.</summary>
            public HashSet<string> DateVars = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
        }

        /// <summary>Full expression/query rewrite of a token list into SQLite text.</summary>
        public static string Rewrite(List<Token> toks, Options opt = null)
        {
            opt ??= new Options();
            var tree = Build(Normalize(toks, opt));
            tree = RewriteSeq(tree, opt, true);
            return Emit(tree);
        }

        public static List<Node> RewriteNodes(List<Token> toks, Options opt = null)
        {
            opt ??= new Options();
            return RewriteSeq(Build(Normalize(toks, opt)), opt, true);
        }

        static bool IsKw(Node n) => n.T != null && !n.Raw && n.T.Kind == TK.Ident && Keywords.Contains(n.T.Text);

        static bool IsOperandEnd(Node n)
        {
            if (n == null) return false;
            if (n.Kids != null) return true;
            if (n.Raw) return true;
            switch (n.T.Kind)
            {
                case TK.Str: case TK.Num: case TK.Var: case TK.QIdent: return true;
                case TK.Ident: return !Keywords.Contains(n.T.Text) || n.T.Is("END");
                case TK.Op: return n.T.Text == "*" && false;
            }
            return false;
        }

        static List<Node> RewriteSeq(List<Node> seq, Options opt, bool top)
        {
            // 1. children first
            foreach (var n in seq)
                if (n.Kids != null)
                {
                    if (n.IsCase) n.Kids = RewriteSeq(n.Kids, opt, false);
                    else n.Kids = RewriteSeq(n.Kids, opt, false);
                }

            // 2. function calls and TOP, table hints
            var res = new List<Node>();
            string limit = null;
            for (int i = 0; i < seq.Count; i++)
            {
                var n = seq[i];
                var next = i + 1 < seq.Count ? seq[i + 1] : null;
                bool prevDot = i > 0 && seq[i - 1].T != null && seq[i - 1].T.Kind == TK.Dot;
                if (n.T != null && !n.Raw && n.T.Kind == TK.Ident && next != null && next.IsGroup && !prevDot)
                {
                    string name = n.T.Upper;
                    var args = SplitArgs(next.Kids);
                    switch (name)
                    {
                        case "CONVERT":
                        case "TRY_CONVERT":
                            if (args.Count >= 2)
                            {
                                var kids = new List<Node> { Node.Tok(new Token(TK.Str, TypeText(args[0]))), Comma() };
                                kids.AddRange(args[1]);
                                if (args.Count >= 3) { kids.Add(Comma()); kids.AddRange(args[2]); }
                                res.Add(Node.Tok(new Token(TK.Ident, "tsql_convert"))); res.Add(Node.Group(kids)); i++; continue;
                            }
                            break;
                        case "CAST":
                        case "TRY_CAST":
                            {
                                int asPos = next.Kids.FindLastIndex(k => k.T != null && k.T.Is("AS"));
                                if (asPos > 0)
                                {
                                    var kids = new List<Node> { Node.Tok(new Token(TK.Str, TypeText(next.Kids.Skip(asPos + 1).ToList()))), Comma() };
                                    kids.AddRange(next.Kids.Take(asPos));
                                    res.Add(Node.Tok(new Token(TK.Ident, "tsql_convert"))); res.Add(Node.Group(kids)); i++; continue;
                                }
                                break;
                            }
                        case "DATEADD": case "DATEDIFF": case "DATEPART": case "DATENAME": case "DATEDIFF_BIG": case "DATETRUNC":
                            if (args.Count >= 1 && args[0].Count == 1 && args[0][0].T != null && (args[0][0].T.Kind == TK.Ident || args[0][0].T.Kind == TK.QIdent))
                            {
                                var kids = new List<Node> { Node.Tok(new Token(TK.Str, args[0][0].T.Text.ToLowerInvariant())) };
                                for (int a = 1; a < args.Count; a++) { kids.Add(Comma()); kids.AddRange(args[a]); }
                                res.Add(Node.Tok(new Token(TK.Ident, name == "DATEDIFF_BIG" ? "datediff" : name.ToLowerInvariant()))); res.Add(Node.Group(kids)); i++; continue;
                            }
                            break;
                        case "OBJECT_ID":
                            if (args.Count >= 1)
                            {
                                // OBJECT_ID(name [, 'U' | 'V' | 'P' | 'TR'])
                                string kind = args.Count > 1 && args[1].Count == 1 && args[1][0].T?.Kind == TK.Str ? args[1][0].T.Text.Trim().ToUpperInvariant() : null;
                                // Only the type codes U, V, P and TR narrow the search. Any other
                                // code, such as 'FN', matches tables, views, procedures and
                                // triggers alike, and the name compares without case. SQL Server
                                // finds only an object of the type asked for.
                                string types = kind == "U" ? "'table'" : kind == "V" ? "'view'" : kind == "P" ? "'P'" : kind == "TR" ? "'TR'" : "'table','view','P','TR'";
                                var kids = new List<Node> { Node.RawText("SELECT tsql_objid(name) FROM (SELECT name, type FROM main.sqlite_master UNION ALL SELECT name, type FROM temp.sqlite_master UNION ALL SELECT name, type FROM main.__tsql_modules) WHERE type IN (" + types + ") AND name = tsql_objname(") };
                                kids.AddRange(args[0]);
                                kids.Add(Node.RawText(") COLLATE NOCASE LIMIT 1"));
                                res.Add(Node.Group(kids)); i++; continue;
                            }
                            break;
                        case "OBJECT_NAME":
                            if (args.Count >= 1)
                            {
                                // A second database id argument is ignored here, whereas SQL
                                // Server uses it to pick the database. The search also covers only
                                // main.sqlite_master, so procedures and triggers that OBJECT_ID
                                // finds in __tsql_modules give no name.
                                var kids = new List<Node> { Node.RawText("SELECT name FROM main.sqlite_master WHERE type IN ('table','view','index') AND tsql_objid(name) = ") };
                                kids.AddRange(args[0]);
                                kids.Add(Node.RawText(" LIMIT 1"));
                                res.Add(Node.Group(kids)); i++; continue;
                            }
                            break;
                        case "COL_LENGTH":
                            if (args.Count == 2)
                            {
                                var kids = new List<Node> { Node.RawText("SELECT tsql_collength(p.type) FROM pragma_table_info(tsql_objname(") };
                                kids.AddRange(args[0]); kids.Add(Node.RawText(")) p WHERE p.name = ")); kids.AddRange(args[1]); kids.Add(Node.RawText(" COLLATE NOCASE"));
                                res.Add(Node.Group(kids)); i++; continue;
                            }
                            break;
                        case "COLUMNPROPERTY":
                            break;
                        case "IIF":
                            break;
                        default:
                            if (FuncRenames.TryGetValue(name, out var newName))
                            {
                                res.Add(Node.Tok(new Token(TK.Ident, newName))); continue;
                            }
                            break;
                    }
                }
                // SELECT [DISTINCT] TOP n
                if (n.T != null && n.T.Is("TOP") && res.Count > 0 && (Last(res).T?.Is("SELECT") == true || Last(res).T?.Is("DISTINCT") == true || Last(res).T?.Is("ALL") == true || Last(res).T?.Is("UPDATE") == true || Last(res).T?.Is("DELETE") == true) && next != null)
                {
                    // TOP n PERCENT, and TOP in UPDATE or DELETE, are dropped with no limit at
                    // all, so every matching row is returned or changed. WITH TIES is skipped, so
                    // only n rows come back. SQL Server honours all three.
                    bool dml = Last(res).T.Is("UPDATE") || Last(res).T.Is("DELETE");
                    int skip = 1;
                    string count = next.IsGroup ? Emit(next.Kids) : Emit(new List<Node> { next });
                    bool percent = i + 2 < seq.Count && seq[i + 2].T?.Is("PERCENT") == true;
                    if (percent) skip++;
                    if (i + 1 + skip < seq.Count && seq[i + 1 + skip].T?.Is("WITH") == true && i + 2 + skip < seq.Count && seq[i + 2 + skip].T?.Is("TIES") == true) skip += 2;
                    if (!percent && !dml) limit = count;
                    i += skip;
                    continue;
                }
                // ORDER BY ... OFFSET n ROWS [FETCH NEXT m ROWS ONLY]  ->  LIMIT m OFFSET n
                if (n.T != null && n.T.Is("OFFSET") && next != null && i + 2 < seq.Count && (seq[i + 2].T?.Is("ROWS") == true || seq[i + 2].T?.Is("ROW") == true))
                {
                    string off = Emit(new List<Node> { next });
                    int j = i + 3;
                    string fetch = "-1";
                    if (j + 4 < seq.Count + 1 && j < seq.Count && seq[j].T?.Is("FETCH") == true)
                    {
                        fetch = Emit(new List<Node> { seq[j + 2] });
                        j += 5; // FETCH NEXT m ROWS ONLY
                    }
                    res.Add(Node.RawText("LIMIT " + fetch + " OFFSET " + off));
                    i = j - 1;
                    continue;
                }
                // table hints: WITH (NOLOCK) / (NOLOCK)
                if (n.T != null && n.T.Is("WITH") && next != null && next.IsGroup && IsHintGroup(next.Kids)) { i++; continue; }
                if (n.IsGroup && IsHintGroup(n.Kids) && res.Count > 0 && (Last(res).T?.IsName == true)) continue;
                res.Add(n);
            }

            // 3. + and - into typed operators, string literal collation
            res = RewriteChains(res);
            if (limit != null) res.Add(Node.RawText("LIMIT " + limit));
            if (opt.NoCaseLiterals) MarkLiterals(res);
            return res;
        }

        static Node Last(List<Node> l) => l[l.Count - 1];
        static Node Comma() => Node.Tok(new Token(TK.Comma, ","));

        static readonly HashSet<string> Hints = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        { "NOLOCK","READUNCOMMITTED","READCOMMITTED","ROWLOCK","UPDLOCK","HOLDLOCK","READPAST","TABLOCK","TABLOCKX","XLOCK","NOWAIT","PAGLOCK","SERIALIZABLE","REPEATABLEREAD","NOEXPAND","FORCESEEK","INDEX" };

        static bool IsHintGroup(List<Node> kids)
        {
            if (kids.Count == 0) return false;
            if (kids[0].T == null || !Hints.Contains(kids[0].T.Text)) return false;
            return kids.All(k => k.IsGroup || k.T.Kind == TK.Comma || (k.T.Kind == TK.Ident && Hints.Contains(k.T.Text)) || k.T.Kind == TK.Num || k.T.Kind == TK.QIdent || k.T.Kind == TK.Ident);
        }

        public static List<List<Node>> SplitArgs(List<Node> kids)
        {
            var res = new List<List<Node>>();
            var cur = new List<Node>();
            foreach (var k in kids)
            {
                if (k.T != null && k.T.Kind == TK.Comma) { res.Add(cur); cur = new List<Node>(); }
                else cur.Add(k);
            }
            if (cur.Count > 0 || res.Count > 0) res.Add(cur);
            return res;
        }

        public static string TypeText(List<Node> nodes)
        {
            var sb = new StringBuilder();
            foreach (var n in nodes)
            {
                if (n.IsGroup) sb.Append('(').Append(string.Join(",", n.Kids.Where(k => k.T != null && k.T.Kind != TK.Comma).Select(k => k.T.Text))).Append(')');
                else if (n.T != null) { if (sb.Length > 0 && n.T.Kind == TK.Ident) sb.Append(' '); sb.Append(n.T.Text); }
            }
            return sb.ToString().Trim().ToLowerInvariant();
        }

        static bool IsBoundary(Node n)
        {
            if (n.Kids != null || n.Raw) return false;
            var t = n.T;
            switch (t.Kind)
            {
                case TK.Comma: case TK.Semi: return true;
                case TK.Op: return !(t.Text == "+" || t.Text == "-" || t.Text == "*" || t.Text == "/" || t.Text == "%");
                case TK.Ident: return Keywords.Contains(t.Text) && !t.Is("NULL");
            }
            return false;
        }

        static List<Node> RewriteChains(List<Node> seq)
        {
            var res = new List<Node>();
            int i = 0;
            while (i < seq.Count)
            {
                if (IsBoundary(seq[i])) { res.Add(seq[i]); i++; continue; }
                // segment [i, j)
                int j = i;
                var seg = new List<Node>();
                while (j < seq.Count)
                {
                    // f(...) OVER (...) is one operand
                    if (seg.Count > 0 && seq[j].T != null && !seq[j].Raw && seq[j].T.Is("OVER") && j + 1 < seq.Count && seq[j + 1].IsGroup) { seg.Add(seq[j]); seg.Add(seq[j + 1]); j += 2; continue; }
                    if (IsBoundary(seq[j])) break;
                    // an implicit alias ends the expression: "expr alias"
                    if (seg.Count > 0 && seq[j].T != null && !seq[j].Raw && (seq[j].T.Kind == TK.Ident || seq[j].T.Kind == TK.QIdent || seq[j].T.Kind == TK.Str)
                        && IsOperandEnd(seg[seg.Count - 1]) && !(seg[seg.Count - 1].T != null && seg[seg.Count - 1].T.Kind == TK.Dot))
                        break;
                    seg.Add(seq[j]); j++;
                }
                if (seg.Count == 0) { res.Add(seq[j]); i = j + 1; continue; }
                res.AddRange(FoldChain(seg));
                i = j;
            }
            return res;
        }

        static List<Node> FoldChain(List<Node> seg)
        {
            var terms = new List<List<Node>>();
            var ops = new List<string>();
            var cur = new List<Node>();
            for (int k = 0; k < seg.Count; k++)
            {
                var n = seg[k];
                if (n.T != null && !n.Raw && n.T.Kind == TK.Op && (n.T.Text == "+" || n.T.Text == "-") && cur.Count > 0 && IsOperandEnd(cur[cur.Count - 1]))
                {
                    terms.Add(cur); ops.Add(n.T.Text); cur = new List<Node>();
                    continue;
                }
                cur.Add(n);
            }
            terms.Add(cur);
            for (int k = 0; k < terms.Count; k++) terms[k] = FoldMul(terms[k]);
            if (ops.Count == 0) return terms[0];
            List<Node> acc = terms[0];
            for (int k = 0; k < ops.Count; k++)
            {
                var kids = new List<Node>(acc) { Comma() };
                kids.AddRange(terms[k + 1]);
                acc = new List<Node> { Node.Tok(new Token(TK.Ident, ops[k] == "+" ? "tsql_add" : "tsql_sub")), Node.Group(kids) };
            }
            return acc;
        }

        /// <summary>Division and modulo become tsql_div / tsql_mod (SQL Server's divide-by-zero error 8134), left to right with '*'.</summary>
        static List<Node> FoldMul(List<Node> term)
        {
            var operands = new List<List<Node>>();
            var ops = new List<string>();
            var cur = new List<Node>();
            foreach (var n in term)
            {
                if (n.T != null && !n.Raw && n.T.Kind == TK.Op && (n.T.Text == "*" || n.T.Text == "/" || n.T.Text == "%") && cur.Count > 0 && IsOperandEnd(cur[cur.Count - 1]))
                {
                    operands.Add(cur); ops.Add(n.T.Text); cur = new List<Node>();
                    continue;
                }
                cur.Add(n);
            }
            operands.Add(cur);
            if (!ops.Any(o => o == "/" || o == "%") || operands.Any(o => o.Count == 0)) return term;
            var acc = operands[0];
            for (int k = 0; k < ops.Count; k++)
            {
                if (ops[k] == "*")
                {
                    acc = new List<Node>(acc) { Node.Tok(new Token(TK.Op, "*")) };
                    acc.AddRange(operands[k + 1]);
                    continue;
                }
                var kids = new List<Node>(acc) { Comma() };
                kids.AddRange(operands[k + 1]);
                acc = new List<Node> { Node.Tok(new Token(TK.Ident, ops[k] == "/" ? "tsql_div" : "tsql_mod")), Node.Group(kids) };
            }
            return acc;
        }

        static void MarkLiterals(List<Node> seq)
        {
            for (int i = 0; i < seq.Count; i++)
            {
                var n = seq[i];
                if (n.T == null || n.Raw || n.T.Kind != TK.Str) continue;
                var prev = i > 0 ? seq[i - 1] : null;
                if (prev != null && prev.T != null && (prev.T.Is("AS") || prev.T.Is("DEFAULT") || prev.T.Is("ESCAPE") || prev.T.Is("COLLATE"))) continue;
                if (prev != null && IsOperandEnd(prev) && !(prev.T != null && (prev.T.Is("THEN") || prev.T.Is("ELSE")))) continue; // implicit alias
                n.NoCase = true;
            }
        }

        /// <summary>Names of @variables used in the rewritten nodes.</summary>
        public static void CollectVars(List<Node> seq, HashSet<string> into)
        {
            foreach (var n in seq)
            {
                if (n.Kids != null) CollectVars(n.Kids, into);
                else if (n.T != null && !n.Raw && n.T.Kind == TK.Var) into.Add(n.T.Text);
            }
        }
    }
}
