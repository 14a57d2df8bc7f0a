// Stand-in for the DevExpress criteria language parser and formatter (text <-> operator tree).
// Written from this project's criteria strings.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace DevExpress.Data.Filtering.Helpers
{
    [Serializable]
    public partial class CriteriaParserException : Exception
    {
        public CriteriaParserException(string message) : base(message) { }
    }

    public sealed partial class CriteriaParser
    {
        enum K { End, Ident, Bracket, Join, Str, Num, Date, Guid, Param, Op }

        sealed class Tok
        {
            public K Kind; public string Text; public object Value;
            public override string ToString() => Kind + ":" + Text;
        }

        readonly string src;
        readonly List<Tok> toks = new List<Tok>();
        int pos;
        readonly object[] parameters;
        int paramIndex;
        readonly List<OperandValue> paramList;

        CriteriaParser(string text, object[] parameters, List<OperandValue> paramList)
        {
            src = text ?? "";
            this.parameters = parameters ?? new object[0];
            this.paramList = paramList;
            Tokenize();
        }

        public static CriteriaOperator Parse(string text, object[] parameters, List<OperandValue> paramList = null)
        {
            if (string.IsNullOrWhiteSpace(text)) return null;
            var p = new CriteriaParser(text, parameters, paramList);
            var result = p.ParseOr();
            if (p.Cur.Kind != K.End) throw new CriteriaParserException("Unexpected '" + p.Cur.Text + "' in criteria: " + text);
            return result;
        }

        public static CriteriaOperator[] ParseList(string text, object[] parameters)
        {
            if (string.IsNullOrWhiteSpace(text)) return new CriteriaOperator[0];
            var p = new CriteriaParser(text, parameters, null);
            var list = new List<CriteriaOperator>();
            while (true)
            {
                list.Add(p.ParseOr());
                if (p.Cur.Kind == K.Op && (p.Cur.Text == ";" || p.Cur.Text == ",")) { p.pos++; continue; }
                break;
            }
            return list.ToArray();
        }

        // ---------------- tokenizer ----------------
        static bool IsIdentStart(char c) => char.IsLetter(c) || c == '_' || c == '^' || c == '@';
        static bool IsIdentPart(char c) => char.IsLetterOrDigit(c) || c == '_' || c == '.' || c == '^';

        void Tokenize()
        {
            int i = 0;
            string s = src;
            while (true)
            {
                while (i < s.Length && char.IsWhiteSpace(s[i])) i++;
                if (i >= s.Length) { toks.Add(new Tok { Kind = K.End, Text = "<end>" }); return; }
                char c = s[i];
                if (c == '[')
                {
                    int j = MatchingBracket(s, i);
                    if (j < 0) throw new CriteriaParserException("Missing ']' in criteria: " + s);
                    var inner = s.Substring(i + 1, j - i - 1).Trim();
                    if (inner.StartsWith("<") && inner.EndsWith(">"))
                        toks.Add(new Tok { Kind = K.Join, Text = inner.Substring(1, inner.Length - 2).Trim() });
                    else
                        toks.Add(new Tok { Kind = K.Bracket, Text = inner });
                    i = j + 1;
                    // "].Count()" : the member after the bracket becomes its own identifier token
                    if (i < s.Length && s[i] == '.')
                    {
                        int k = i + 1;
                        while (k < s.Length && (char.IsLetterOrDigit(s[k]) || s[k] == '_')) k++;
                        toks.Add(new Tok { Kind = K.Ident, Text = "." + s.Substring(i + 1, k - i - 1) });
                        i = k;
                    }
                    continue;
                }
                if (c == '\'')
                {
                    var sb = new StringBuilder();
                    int j = i + 1;
                    while (true)
                    {
                        if (j >= s.Length) throw new CriteriaParserException("Unterminated string in criteria: " + s);
                        if (s[j] == '\'')
                        {
                            if (j + 1 < s.Length && s[j + 1] == '\'') { sb.Append('\''); j += 2; continue; }
                            break;
                        }
                        sb.Append(s[j]); j++;
                    }
                    var str = sb.ToString();
                    object val = str;
                    if (str.Length == 1 && j + 1 < s.Length && s[j + 1] == 'c') { val = str[0]; j++; }
                    toks.Add(new Tok { Kind = K.Str, Text = str, Value = val });
                    i = j + 1;
                    continue;
                }
                if (c == '#')
                {
                    int j = s.IndexOf('#', i + 1);
                    if (j < 0) throw new CriteriaParserException("Unterminated date in criteria: " + s);
                    var txt = s.Substring(i + 1, j - i - 1).Trim();
                    object val;
                    if (DateTime.TryParse(txt, CultureInfo.InvariantCulture, DateTimeStyles.None, out var d)) val = d;
                    else if (TimeSpan.TryParse(txt, CultureInfo.InvariantCulture, out var ts)) val = ts;
                    else val = DateTime.Parse(txt, CultureInfo.CurrentCulture);
                    toks.Add(new Tok { Kind = K.Date, Text = txt, Value = val });
                    i = j + 1;
                    continue;
                }
                if (c == '{')
                {
                    int j = s.IndexOf('}', i + 1);
                    if (j < 0) throw new CriteriaParserException("Unterminated guid in criteria: " + s);
                    var txt = s.Substring(i + 1, j - i - 1).Trim();
                    toks.Add(new Tok { Kind = K.Guid, Text = txt, Value = new Guid(txt) });
                    i = j + 1;
                    continue;
                }
                if (c == '?')
                {
                    int j = i + 1;
                    while (j < s.Length && (char.IsLetterOrDigit(s[j]) || s[j] == '_')) j++;
                    toks.Add(new Tok { Kind = K.Param, Text = s.Substring(i + 1, j - i - 1) });
                    i = j;
                    continue;
                }
                if (char.IsDigit(c) || (c == '.' && i + 1 < s.Length && char.IsDigit(s[i + 1])))
                {
                    int j = i;
                    while (j < s.Length && char.IsDigit(s[j])) j++;
                    bool frac = false;
                    if (j < s.Length && s[j] == '.' && j + 1 < s.Length && char.IsDigit(s[j + 1])) { frac = true; j++; while (j < s.Length && char.IsDigit(s[j])) j++; }
                    if (j < s.Length && (s[j] == 'e' || s[j] == 'E') && j + 1 < s.Length && (char.IsDigit(s[j + 1]) || s[j + 1] == '-' || s[j + 1] == '+'))
                    {
                        frac = true; j += 2; while (j < s.Length && char.IsDigit(s[j])) j++;
                    }
                    var num = s.Substring(i, j - i);
                    string suffix = "";
                    while (j < s.Length && char.IsLetter(s[j])) { suffix += s[j]; j++; }
                    toks.Add(new Tok { Kind = K.Num, Text = num + suffix, Value = ParseNumber(num, suffix.ToLowerInvariant(), frac) });
                    i = j;
                    continue;
                }
                if (c == '^' && i + 1 < s.Length && s[i + 1] == '.')
                {
                    // parent reference: "^.Oid", "^. Oid", "^.[Oid]", "^.^.Oid"
                    var prefix = new StringBuilder();
                    int j = i;
                    while (j + 1 < s.Length && s[j] == '^' && s[j + 1] == '.')
                    {
                        prefix.Append("^.");
                        j += 2;
                        while (j < s.Length && char.IsWhiteSpace(s[j])) j++;
                    }
                    if (j < s.Length && s[j] == '[')
                    {
                        int k = MatchingBracket(s, j);
                        if (k < 0) throw new CriteriaParserException("Missing ']' in criteria: " + s);
                        toks.Add(new Tok { Kind = K.Bracket, Text = prefix + s.Substring(j + 1, k - j - 1).Trim() });
                        i = k + 1;
                        continue;
                    }
                    int e = j;
                    while (e < s.Length && IsIdentPart(s[e])) e++;
                    toks.Add(new Tok { Kind = K.Ident, Text = prefix + s.Substring(j, e - j) });
                    i = e;
                    continue;
                }
                if (IsIdentStart(c))
                {
                    int j = i;
                    if (c == '@') j++;
                    while (j < s.Length && IsIdentPart(s[j])) j++;
                    toks.Add(new Tok { Kind = K.Ident, Text = s.Substring(i, j - i) });
                    i = j;
                    continue;
                }
                string two = i + 1 < s.Length ? s.Substring(i, 2) : null;
                if (two == "<>" || two == "<=" || two == ">=" || two == "==" || two == "!=" || two == "&&" || two == "||")
                {
                    toks.Add(new Tok { Kind = K.Op, Text = two }); i += 2; continue;
                }
                if ("=<>+-*/%(),!&|~;".IndexOf(c) >= 0)
                {
                    toks.Add(new Tok { Kind = K.Op, Text = c.ToString() }); i++; continue;
                }
                throw new CriteriaParserException("Unexpected character '" + c + "' in criteria: " + s);
            }
        }

        // the ']' closing the '[' at position start (conditions nest brackets; quoted strings are skipped)
        static int MatchingBracket(string s, int start)
        {
            int depth = 0;
            for (int k = start; k < s.Length; k++)
            {
                char ch = s[k];
                if (ch == '\'')
                {
                    k++;
                    while (k < s.Length && !(s[k] == '\'' && (k + 1 >= s.Length || s[k + 1] != '\''))) { if (s[k] == '\'') k++; k++; }
                    continue;
                }
                if (ch == '[') depth++;
                else if (ch == ']' && --depth == 0) return k;
            }
            return -1;
        }

        static object ParseNumber(string num, string suffix, bool frac)
        {
            var ci = CultureInfo.InvariantCulture;
            switch (suffix)
            {
                case "m": return decimal.Parse(num, NumberStyles.Float, ci);
                case "f": return float.Parse(num, NumberStyles.Float, ci);
                case "d": return double.Parse(num, NumberStyles.Float, ci);
                case "l": case "i64": return long.Parse(num, ci);
                case "s": case "i16": return short.Parse(num, ci);
                case "b": return byte.Parse(num, ci);
                case "u": case "ui": return uint.Parse(num, ci);
                case "ul": return ulong.Parse(num, ci);
                case "": break;
                default: throw new CriteriaParserException("Unknown number suffix '" + suffix + "'");
            }
            if (frac) return double.Parse(num, NumberStyles.Float, ci);
            if (int.TryParse(num, NumberStyles.Integer, ci, out var iv)) return iv;
            if (long.TryParse(num, NumberStyles.Integer, ci, out var lv)) return lv;
            return decimal.Parse(num, ci);
        }

        // ---------------- parser ----------------
        Tok Cur => toks[pos];
        Tok Peek(int n = 1) => toks[Math.Min(pos + n, toks.Count - 1)];
        bool IsWord(Tok t, string w) => t.Kind == K.Ident && string.Equals(t.Text, w, StringComparison.OrdinalIgnoreCase);
        bool IsOp(Tok t, string o) => t.Kind == K.Op && t.Text == o;

        void Expect(string op)
        {
            if (!IsOp(Cur, op)) throw new CriteriaParserException("Expected '" + op + "' but found '" + Cur.Text + "' in criteria: " + src);
            pos++;
        }

        CriteriaOperator ParseOr()
        {
            var left = ParseAnd();
            while (IsWord(Cur, "or") || IsOp(Cur, "||"))
            {
                pos++;
                left = GroupOperator.Combine(GroupOperatorType.Or, left, ParseAnd());
            }
            return left;
        }

        CriteriaOperator ParseAnd()
        {
            var left = ParseNot();
            while (IsWord(Cur, "and") || IsOp(Cur, "&&"))
            {
                pos++;
                left = GroupOperator.Combine(GroupOperatorType.And, left, ParseNot());
            }
            return left;
        }

        CriteriaOperator ParseNot()
        {
            if (IsWord(Cur, "not") || IsOp(Cur, "!"))
            {
                pos++;
                return new UnaryOperator(UnaryOperatorType.Not, ParseNot());
            }
            return ParseComparison();
        }

        CriteriaOperator ParseComparison()
        {
            var left = ParseBitwise();
            while (true)
            {
                var t = Cur;
                BinaryOperatorType? bt = null;
                if (t.Kind == K.Op)
                {
                    switch (t.Text)
                    {
                        case "=": case "==": bt = BinaryOperatorType.Equal; break;
                        case "<>": case "!=": bt = BinaryOperatorType.NotEqual; break;
                        case "<": bt = BinaryOperatorType.Less; break;
                        case ">": bt = BinaryOperatorType.Greater; break;
                        case "<=": bt = BinaryOperatorType.LessOrEqual; break;
                        case ">=": bt = BinaryOperatorType.GreaterOrEqual; break;
                    }
                }
                if (bt != null)
                {
                    pos++;
                    left = new BinaryOperator(left, ParseBitwise(), bt.Value);
                    continue;
                }
                bool negate = false;
                if (IsWord(t, "not") && (IsWord(Peek(), "like") || IsWord(Peek(), "in") || IsWord(Peek(), "between")))
                {
                    negate = true; pos++; t = Cur;
                }
                CriteriaOperator result = null;
                if (IsWord(t, "like"))
                {
                    pos++;
                    result = new BinaryOperator(left, ParseBitwise(), BinaryOperatorType.Like);
                }
                else if (IsWord(t, "between"))
                {
                    pos++;
                    Expect("(");
                    var a = ParseOr(); Expect(","); var b = ParseOr(); Expect(")");
                    result = new BetweenOperator(left, a, b);
                }
                else if (IsWord(t, "in"))
                {
                    pos++;
                    Expect("(");
                    var list = new List<CriteriaOperator>();
                    if (!IsOp(Cur, ")"))
                    {
                        list.Add(ParseOr());
                        while (IsOp(Cur, ",")) { pos++; list.Add(ParseOr()); }
                    }
                    Expect(")");
                    result = new InOperator(left, list);
                }
                else if (IsWord(t, "is"))
                {
                    pos++;
                    bool not = false;
                    if (IsWord(Cur, "not")) { not = true; pos++; }
                    if (!IsWord(Cur, "null")) throw new CriteriaParserException("Expected 'Null' after 'Is' in criteria: " + src);
                    pos++;
                    CriteriaOperator r = new UnaryOperator(UnaryOperatorType.IsNull, left);
                    left = not ? new UnaryOperator(UnaryOperatorType.Not, r) : r;
                    continue;
                }
                if (result != null)
                {
                    left = negate ? new UnaryOperator(UnaryOperatorType.Not, result) : result;
                    continue;
                }
                if (negate) pos--;
                return left;
            }
        }

        CriteriaOperator ParseBitwise()
        {
            var left = ParseAdditive();
            // Only & and | are read as bitwise operators here. A caret between two operands is
            // tokenized as an identifier, so Parse stops there with an "Unexpected" error, whereas
            // the DevExpress criteria language reads ^ as bitwise exclusive or.
            while (IsOp(Cur, "&") || IsOp(Cur, "|"))
            {
                var op = Cur.Text == "&" ? BinaryOperatorType.BitwiseAnd : BinaryOperatorType.BitwiseOr;
                pos++;
                left = new BinaryOperator(left, ParseAdditive(), op);
            }
            return left;
        }

        CriteriaOperator ParseAdditive()
        {
            var left = ParseMultiplicative();
            while (IsOp(Cur, "+") || IsOp(Cur, "-"))
            {
                var op = Cur.Text == "+" ? BinaryOperatorType.Plus : BinaryOperatorType.Minus;
                pos++;
                left = new BinaryOperator(left, ParseMultiplicative(), op);
            }
            return left;
        }

        CriteriaOperator ParseMultiplicative()
        {
            var left = ParseUnary();
            while (IsOp(Cur, "*") || IsOp(Cur, "/") || IsOp(Cur, "%"))
            {
                var op = Cur.Text == "*" ? BinaryOperatorType.Multiply : Cur.Text == "/" ? BinaryOperatorType.Divide : BinaryOperatorType.Modulo;
                pos++;
                left = new BinaryOperator(left, ParseUnary(), op);
            }
            return left;
        }

        CriteriaOperator ParseUnary()
        {
            if (IsOp(Cur, "-"))
            {
                pos++;
                var operand = ParseUnary();
                if (operand is OperandValue ov && !(operand is OperandParameter) && ov.Value != null && EvalHelpers.IsNumeric(ov.Value))
                    return new OperandValue(Negate(ov.Value));
                return new UnaryOperator(UnaryOperatorType.Minus, operand);
            }
            if (IsOp(Cur, "+")) { pos++; return new UnaryOperator(UnaryOperatorType.Plus, ParseUnary()); }
            if (IsOp(Cur, "~")) { pos++; return new UnaryOperator(UnaryOperatorType.BitwiseNot, ParseUnary()); }
            return ParsePrimary();
        }

        static object Negate(object v)
        {
            switch (v)
            {
                case int i: return -i;
                case long l: return -l;
                case decimal d: return -d;
                case double d: return -d;
                case float f: return -f;
                case short s: return (short)-s;
                default: return -Convert.ToDecimal(v);
            }
        }

        static readonly string[] aggregateNames = { "Count", "Exists", "Sum", "Max", "Min", "Avg", "Single" };

        static bool IsAggregateName(string n) => aggregateNames.Any(a => string.Equals(a, n, StringComparison.OrdinalIgnoreCase));

        static Aggregate ToAggregate(string n) => (Aggregate)Enum.Parse(typeof(Aggregate), aggregateNames.First(a => string.Equals(a, n, StringComparison.OrdinalIgnoreCase)));

        CriteriaOperator ParsePrimary()
        {
            var t = Cur;
            switch (t.Kind)
            {
                case K.Str: case K.Num: case K.Date: case K.Guid:
                    pos++;
                    return new OperandValue(t.Value);
                case K.Param:
                    {
                        pos++;
                        if (!string.IsNullOrEmpty(t.Text)) { var np = new OperandParameter(t.Text); paramList?.Add(np); return np; }
                        object v = paramIndex < parameters.Length ? parameters[paramIndex] : null;
                        paramIndex++;
                        if (v is CriteriaOperator co) return co;
                        var ov = new OperandValue(v);
                        paramList?.Add(ov);
                        return ov;
                    }
                case K.Op when t.Text == "(":
                    {
                        pos++;
                        var e = ParseOr();
                        Expect(")");
                        return e;
                    }
                case K.Join:
                    {
                        pos++;
                        CriteriaOperator cond = null;
                        if (Cur.Kind == K.Bracket) { cond = ParseInner(Cur.Text); pos++; }
                        var agg = ParseAggregateSuffix(out var expr);
                        return new JoinOperand(t.Text, cond, agg ?? Aggregate.Exists, expr);
                    }
                case K.Bracket:
                    {
                        pos++;
                        return ParsePropertyTail(t.Text);
                    }
                case K.Ident:
                    {
                        var name = t.Text;
                        if (string.Equals(name, "true", StringComparison.OrdinalIgnoreCase)) { pos++; return new OperandValue(true); }
                        if (string.Equals(name, "false", StringComparison.OrdinalIgnoreCase)) { pos++; return new OperandValue(false); }
                        if (string.Equals(name, "null", StringComparison.OrdinalIgnoreCase)) { pos++; return new OperandValue(null); }
                        pos++;
                        if (name.StartsWith("@")) return new OperandParameter(name.Substring(1));
                        if (IsOp(Cur, "("))
                        {
                            int dot = name.LastIndexOf('.');
                            if (dot > 0 && IsAggregateName(name.Substring(dot + 1)))
                            {
                                // Collection.Sum(Amount)
                                pos--;
                                toks[pos] = new Tok { Kind = K.Ident, Text = name.Substring(dot) };
                                var agg0 = ParseAggregateSuffix(out var expr0);
                                return new AggregateOperand(new OperandProperty(name.Substring(0, dot)), expr0, agg0.Value, null);
                            }
                            return ParseFunction(name);
                        }
                        return ParsePropertyTail(name);
                    }
            }
            throw new CriteriaParserException("Unexpected '" + t.Text + "' in criteria: " + src);
        }

        CriteriaOperator ParseInner(string text)
        {
            if (string.IsNullOrWhiteSpace(text)) return null;
            var inner = new CriteriaParser(text, parameters, paramList) { paramIndex = paramIndex };
            var r = inner.ParseOr();
            if (inner.Cur.Kind != K.End) throw new CriteriaParserException("Unexpected '" + inner.Cur.Text + "' in criteria: " + text);
            paramIndex = inner.paramIndex;
            return r;
        }

        // after a property name: "[cond]" and/or ".Count()" make it an aggregate over a collection
        CriteriaOperator ParsePropertyTail(string path)
        {
            CriteriaOperator cond = null;
            bool hasCond = false;
            if (Cur.Kind == K.Bracket)
            {
                cond = ParseInner(Cur.Text); pos++; hasCond = true;
            }
            var agg = ParseAggregateSuffix(out var expr);
            if (agg == null && !hasCond) return new OperandProperty(path);
            return new AggregateOperand(new OperandProperty(path), expr, agg ?? Aggregate.Exists, cond);
        }

        Aggregate? ParseAggregateSuffix(out CriteriaOperator expression)
        {
            expression = null;
            if (Cur.Kind == K.Ident && Cur.Text.StartsWith(".") && IsAggregateName(Cur.Text.Substring(1)))
            {
                var agg = ToAggregate(Cur.Text.Substring(1));
                pos++;
                if (IsOp(Cur, "("))
                {
                    pos++;
                    if (!IsOp(Cur, ")")) expression = ParseOr();
                    Expect(")");
                }
                return agg;
            }
            return null;
        }

        CriteriaOperator ParseFunction(string name)
        {
            Expect("(");
            var args = new List<CriteriaOperator>();
            if (!IsOp(Cur, ")"))
            {
                args.Add(ParseOr());
                while (IsOp(Cur, ",")) { pos++; args.Add(ParseOr()); }
            }
            Expect(")");
            // top-level aggregates: Max(x), Count(), Sum(x) ... (Max/Min with two operands are functions)
            if (IsAggregateName(name) && !((string.Equals(name, "Max", StringComparison.OrdinalIgnoreCase) || string.Equals(name, "Min", StringComparison.OrdinalIgnoreCase)) && args.Count == 2))
                return new AggregateOperand(null, args.Count > 0 ? args[0] : null, ToAggregate(name), null);
            if (Enum.TryParse<FunctionOperatorType>(name, true, out var ft) && ft != FunctionOperatorType.Custom && ft != FunctionOperatorType.CustomNonDeterministic && ft != FunctionOperatorType.None)
                return new FunctionOperator(ft, args);
            return new FunctionOperator(name, args);
        }
    }

    /// <summary>Writes an operator tree back as criteria text the parser reads.</summary>
    public static partial class CriteriaFormatter
    {
        public static string Format(CriteriaOperator op)
        {
            switch (op)
            {
                case null: return "";
                case OperandParameter p when p.Value == null && p.ParameterName != null: return "?" + p.ParameterName;
                case OperandValue v: return Value(v.Value);
                case OperandProperty p: return "[" + p.PropertyName + "]";
                case GroupOperator g:
                    return g.Operands.Count == 0 ? "" : "(" + string.Join(g.OperatorType == GroupOperatorType.And ? " And " : " Or ", g.Operands.Select(Format)) + ")";
                case BinaryOperator b: return Format(b.LeftOperand) + " " + BinText(b.OperatorType) + " " + Format(b.RightOperand);
                case UnaryOperator u:
                    switch (u.OperatorType)
                    {
                        case UnaryOperatorType.IsNull: return Format(u.Operand) + " Is Null";
                        case UnaryOperatorType.Not:
                            if (u.Operand is UnaryOperator inner && inner.OperatorType == UnaryOperatorType.IsNull) return Format(inner.Operand) + " Is Not Null";
                            return "Not (" + Format(u.Operand) + ")";
                        case UnaryOperatorType.Minus: return "-" + Format(u.Operand);
                        case UnaryOperatorType.BitwiseNot: return "~" + Format(u.Operand);
                        default: return "+" + Format(u.Operand);
                    }
                case BetweenOperator bt: return Format(bt.TestExpression) + " Between(" + Format(bt.BeginExpression) + ", " + Format(bt.EndExpression) + ")";
                case InOperator io: return Format(io.LeftOperand) + " In (" + string.Join(", ", io.Operands.Select(Format)) + ")";
                case JoinOperand j: return "[<" + j.JoinTypeName + ">]" + (ReferenceEquals(j.Condition, null) ? "" : "[" + Format(j.Condition) + "]") + "." + j.AggregateType + "(" + Format(j.AggregatedExpression) + ")";
                case AggregateOperand a:
                    if (a.IsTopLevel) return a.AggregateType + "(" + Format(a.AggregatedExpression) + ")";
                    return "[" + a.CollectionProperty.PropertyName + "]" + (ReferenceEquals(a.Condition, null) ? "" : "[" + Format(a.Condition) + "]") + "." + a.AggregateType + "(" + Format(a.AggregatedExpression) + ")";
                case FunctionOperator f:
                    if (f.OperatorType == FunctionOperatorType.Custom || f.OperatorType == FunctionOperatorType.CustomNonDeterministic)
                        return Convert.ToString(((OperandValue)f.Operands[0]).Value) + "(" + string.Join(", ", f.Operands.Skip(1).Select(Format)) + ")";
                    return f.OperatorType + "(" + string.Join(", ", f.Operands.Select(Format)) + ")";
            }
            return op.GetType().Name;
        }

        static string BinText(BinaryOperatorType t)
        {
            switch (t)
            {
                case BinaryOperatorType.Equal: return "=";
                case BinaryOperatorType.NotEqual: return "<>";
                case BinaryOperatorType.Greater: return ">";
                case BinaryOperatorType.Less: return "<";
                case BinaryOperatorType.LessOrEqual: return "<=";
                case BinaryOperatorType.GreaterOrEqual: return ">=";
                case BinaryOperatorType.Like: return "Like";
                case BinaryOperatorType.BitwiseAnd: return "&";
                case BinaryOperatorType.BitwiseOr: return "|";
                case BinaryOperatorType.BitwiseXor: return "^";
                case BinaryOperatorType.Divide: return "/";
                case BinaryOperatorType.Modulo: return "%";
                case BinaryOperatorType.Multiply: return "*";
                case BinaryOperatorType.Plus: return "+";
                default: return "-";
            }
        }

        static string Value(object v)
        {
            v = EvalHelpers.Normalize(v);
            var ci = CultureInfo.InvariantCulture;
            switch (v)
            {
                case null: return "null";
                case string s: return "'" + s.Replace("'", "''") + "'";
                case char c: return "'" + (c == '\'' ? "''" : c.ToString()) + "'c";
                case bool b: return b ? "True" : "False";
                case Guid g: return "{" + g.ToString() + "}";
                case DateTime d: return "#" + d.ToString(d.TimeOfDay == TimeSpan.Zero ? "yyyy-MM-dd" : "yyyy-MM-dd HH:mm:ss.fff", ci) + "#";
                case decimal m: return m.ToString(ci) + "m";
                case double d: return d.ToString("R", ci) + (d == Math.Floor(d) && !double.IsInfinity(d) ? ".0" : "");
                case float f: return f.ToString("R", ci) + "f";
                case long l: return l.ToString(ci) + "L";
                case Enum e: return Convert.ToInt64(e).ToString(ci);
                case IFormattable fm: return fm.ToString(null, ci);
            }
            return "'" + v.ToString().Replace("'", "''") + "'";
        }
    }
}
