// Stand-in for the DevExpress criteria language (DevExpress.Data.Filtering): the operator tree the
// project builds or parses, custom function registration, and an evaluator over objects.
// Written from this project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace DevExpress.Data.Filtering
{
    public enum BinaryOperatorType
    {
        Equal, NotEqual, Greater, Less, LessOrEqual, GreaterOrEqual, Like,
        BitwiseAnd, BitwiseOr, BitwiseXor, Divide, Modulo, Multiply, Plus, Minus
    }

    public enum GroupOperatorType { And, Or }

    public enum UnaryOperatorType { BitwiseNot, Plus, Minus, Not, IsNull }

    public enum Aggregate { Exists, Count, Max, Min, Avg, Sum, Single }

    public enum FunctionOperatorType
    {
        None, Custom, CustomNonDeterministic, Iif, IsNull, IsNullOrEmpty, Trim, Len, Substring, Upper, Lower,
        Concat, Ascii, Char, ToStr, Replace, Reverse, Insert, CharIndex, Remove, Abs, Sqr, Cos, Sin, Atn,
        Exp, Log, Rnd, Tan, Power, Sign, Round, Ceiling, Floor, Max, Min, Acos, Asin, Atn2, BigMul, Cosh,
        Log10, Sinh, Tanh, PadLeft, PadRight, StartsWith, EndsWith, Contains, ToInt, ToLong, ToFloat,
        ToDouble, ToDecimal, LocalDateTimeThisYear, LocalDateTimeThisMonth, LocalDateTimeLastWeek,
        LocalDateTimeThisWeek, LocalDateTimeYesterday, LocalDateTimeToday, LocalDateTimeNow,
        LocalDateTimeTomorrow, LocalDateTimeDayAfterTomorrow, LocalDateTimeNextWeek,
        LocalDateTimeTwoWeeksAway, LocalDateTimeNextMonth, LocalDateTimeNextYear, IsOutlookIntervalBeyondThisYear,
        IsOutlookIntervalLaterThisYear, IsOutlookIntervalLaterThisMonth, IsOutlookIntervalNextWeek,
        IsOutlookIntervalTomorrow, IsOutlookIntervalToday, IsOutlookIntervalYesterday,
        IsOutlookIntervalEarlierThisWeek, IsOutlookIntervalLastWeek, IsOutlookIntervalEarlierThisMonth,
        IsOutlookIntervalEarlierThisYear, IsOutlookIntervalPriorThisYear, DateDiffTick, DateDiffSecond,
        DateDiffMilliSecond, DateDiffMinute, DateDiffHour, DateDiffDay, DateDiffMonth, DateDiffYear,
        GetDate, GetMilliSecond, GetSecond, GetMinute, GetHour, GetDay, GetMonth, GetYear, GetDayOfWeek,
        GetDayOfYear, GetTimeOfDay, Now, UtcNow, Today, AddTimeSpan, AddTicks, AddMilliSeconds,
        AddSeconds, AddMinutes, AddHours, AddDays, AddMonths, AddYears
    }

    /// <summary>A function the criteria language calls by name (registered with CriteriaOperator.RegisterCustomFunction).</summary>
    public interface ICustomFunctionOperator
    {
        string Name { get; }
        object Evaluate(params object[] operands);
        Type ResultType(params Type[] operands);
    }

    public interface ICustomFunctionOperatorBrowsable : ICustomFunctionOperator
    {
        int MinOperandCount { get; }
        int MaxOperandCount { get; }
        bool IsValidOperandCount(int count);
        bool IsValidOperandType(int operandIndex, int operandCount, Type type);
        object Category { get; }
        string Description { get; }
    }

    public interface ICustomFunctionOperatorFormattable : ICustomFunctionOperator
    {
        string Format(Type providerType, params string[] operands);
    }

    public interface ICustomFunctionOperatorQueryable : ICustomFunctionOperator
    {
        System.Reflection.MethodInfo GetMethodInfo();
    }

    [Serializable]
    public abstract partial class CriteriaOperator
    {
        static readonly Dictionary<string, ICustomFunctionOperator> customFunctions =
            new Dictionary<string, ICustomFunctionOperator>(StringComparer.OrdinalIgnoreCase);

        public static void RegisterCustomFunction(ICustomFunctionOperator customFunction)
        {
            if (customFunction == null) throw new ArgumentNullException(nameof(customFunction));
            lock (customFunctions) customFunctions[customFunction.Name] = customFunction;
        }

        public static void RegisterCustomFunctions(IEnumerable<ICustomFunctionOperator> functions)
        {
            foreach (var f in functions) RegisterCustomFunction(f);
        }

        public static bool UnregisterCustomFunction(string name)
        {
            lock (customFunctions) return customFunctions.Remove(name);
        }

        public static bool UnregisterCustomFunction(ICustomFunctionOperator customFunction)
        {
            return UnregisterCustomFunction(customFunction.Name);
        }

        public static ICustomFunctionOperator GetCustomFunction(string functionName)
        {
            if (functionName == null) return null;
            lock (customFunctions)
                return customFunctions.TryGetValue(functionName, out var f) ? f : null;
        }

        public static ICustomFunctionOperator[] GetCustomFunctions()
        {
            lock (customFunctions) return customFunctions.Values.ToArray();
        }

        public static CriteriaOperator Parse(string criteria, params object[] parameters)
        {
            return Helpers.CriteriaParser.Parse(criteria, parameters);
        }

        public static CriteriaOperator Parse(string criteria, out OperandValue[] criteriaParametersList)
        {
            var list = new List<OperandValue>();
            var result = Helpers.CriteriaParser.Parse(criteria, null, list);
            criteriaParametersList = list.ToArray();
            return result;
        }

        public static CriteriaOperator[] ParseList(string criteriaList, params object[] parameters)
        {
            return Helpers.CriteriaParser.ParseList(criteriaList, parameters);
        }

        public static CriteriaOperator TryParse(string criteria, params object[] parameters)
        {
            try { return Parse(criteria, parameters); } catch { return null; }
        }

        public static CriteriaOperator And(CriteriaOperator left, CriteriaOperator right)
        {
            return GroupOperator.Combine(GroupOperatorType.And, left, right);
        }

        public static CriteriaOperator And(params CriteriaOperator[] operands)
        {
            return GroupOperator.Combine(GroupOperatorType.And, operands);
        }

        public static CriteriaOperator And(IEnumerable<CriteriaOperator> operands)
        {
            return GroupOperator.Combine(GroupOperatorType.And, operands);
        }

        public static CriteriaOperator Or(CriteriaOperator left, CriteriaOperator right)
        {
            return GroupOperator.Combine(GroupOperatorType.Or, left, right);
        }

        public static CriteriaOperator Or(params CriteriaOperator[] operands)
        {
            return GroupOperator.Combine(GroupOperatorType.Or, operands);
        }

        public static CriteriaOperator Or(IEnumerable<CriteriaOperator> operands)
        {
            return GroupOperator.Combine(GroupOperatorType.Or, operands);
        }

        public static bool ReferenceEqualsNull(CriteriaOperator criteria) => ReferenceEquals(criteria, null);

        public static string ToString(CriteriaOperator criteria) => ReferenceEquals(criteria, null) ? string.Empty : criteria.ToString();

        public static bool CriterionEquals(CriteriaOperator a, CriteriaOperator b) => ToString(a) == ToString(b);

        /// <summary>
        /// In this stub the copy is a shallow MemberwiseClone, so its operand objects are shared
        /// with the source. Because the readonly operand collections of GroupOperator, InOperator
        /// and FunctionOperator are copied by reference, adding to the clone's Operands also
        /// changes the original. DevExpress's Clone instead returns a separate copy of the whole
        /// operator tree.
        /// </summary>
        public CriteriaOperator Clone() => (CriteriaOperator)MemberwiseClone();

        public override string ToString() => Helpers.CriteriaFormatter.Format(this);

        public string LegacyToString() => ToString();

        public override bool Equals(object obj) => obj is CriteriaOperator c && c.ToString() == ToString();

        public override int GetHashCode() => ToString().GetHashCode();

        // VB writes "criteria1 And criteria2" / "Not criteria" on CriteriaOperator values.
        public static CriteriaOperator operator &(CriteriaOperator left, CriteriaOperator right) => And(left, right);
        public static CriteriaOperator operator |(CriteriaOperator left, CriteriaOperator right) => Or(left, right);
        public static CriteriaOperator operator !(CriteriaOperator operand) => new UnaryOperator(UnaryOperatorType.Not, operand);
        public static bool operator ==(CriteriaOperator left, CriteriaOperator right) =>
            ReferenceEquals(left, right) || (!ReferenceEquals(left, null) && !ReferenceEquals(right, null) && left.Equals(right));
        public static bool operator !=(CriteriaOperator left, CriteriaOperator right) => !(left == right);
        // CType(False, CriteriaOperator): a criteria that no object meets
        public static implicit operator CriteriaOperator(bool value) => new OperandValue(value);
    }

    [Serializable]
    public partial class CriteriaOperatorCollection : List<CriteriaOperator>
    {
        public CriteriaOperatorCollection() { }
        public CriteriaOperatorCollection(int capacity) : base(capacity) { }
        public CriteriaOperatorCollection(IEnumerable<CriteriaOperator> items) : base(items) { }
    }

    [Serializable]
    public partial class OperandValue : CriteriaOperator
    {
        public OperandValue() { }
        public OperandValue(object value) { Value = value; }
        public virtual object Value { get; set; }
        // VB array initializers such as New OperandValue() {0, serialNo, Date.Now} rely on these
        public static implicit operator OperandValue(int value) => new OperandValue(value);
        public static implicit operator OperandValue(long value) => new OperandValue(value);
        public static implicit operator OperandValue(short value) => new OperandValue(value);
        public static implicit operator OperandValue(byte value) => new OperandValue(value);
        public static implicit operator OperandValue(bool value) => new OperandValue(value);
        public static implicit operator OperandValue(decimal value) => new OperandValue(value);
        public static implicit operator OperandValue(double value) => new OperandValue(value);
        public static implicit operator OperandValue(float value) => new OperandValue(value);
        public static implicit operator OperandValue(DateTime value) => new OperandValue(value);
        public static implicit operator OperandValue(Guid value) => new OperandValue(value);
        public static implicit operator OperandValue(TimeSpan value) => new OperandValue(value);
    }

    [Serializable]
    public partial class ConstantValue : OperandValue
    {
        public ConstantValue() { }
        public ConstantValue(object value) : base(value) { }
    }

    [Serializable]
    public partial class OperandParameter : OperandValue
    {
        public OperandParameter() { }
        public OperandParameter(string parameterName) { ParameterName = parameterName; }
        public OperandParameter(string parameterName, object value) : base(value) { ParameterName = parameterName; }
        public string ParameterName { get; set; }
    }

    [Serializable]
    public partial class OperandProperty : CriteriaOperator
    {
        public OperandProperty() { }
        public OperandProperty(string propertyName) { PropertyName = propertyName; }
        public string PropertyName { get; set; }
    }

    [Serializable]
    public partial class BinaryOperator : CriteriaOperator
    {
        public BinaryOperator() { }
        public BinaryOperator(CriteriaOperator leftOperand, CriteriaOperator rightOperand, BinaryOperatorType type)
        {
            LeftOperand = leftOperand; RightOperand = rightOperand; OperatorType = type;
        }
        public BinaryOperator(string propertyName, object value, BinaryOperatorType type)
            : this(new OperandProperty(propertyName), value as CriteriaOperator ?? new OperandValue(value), type) { }
        public BinaryOperator(string propertyName, object value)
            : this(propertyName, value, BinaryOperatorType.Equal) { }
        public BinaryOperator(string propertyName, int value, BinaryOperatorType type)
            : this(propertyName, (object)value, type) { }
        public BinaryOperator(string propertyName, int value) : this(propertyName, (object)value) { }
        public BinaryOperator(string propertyName, bool value, BinaryOperatorType type)
            : this(propertyName, (object)value, type) { }
        public BinaryOperator(string propertyName, bool value) : this(propertyName, (object)value) { }
        public BinaryOperator(string propertyName, string value, BinaryOperatorType type)
            : this(propertyName, (object)value, type) { }
        public BinaryOperator(string propertyName, string value) : this(propertyName, (object)value) { }
        public BinaryOperator(string propertyName, DateTime value, BinaryOperatorType type)
            : this(propertyName, (object)value, type) { }
        public BinaryOperator(string propertyName, DateTime value) : this(propertyName, (object)value) { }
        public BinaryOperator(string propertyName, Guid value, BinaryOperatorType type)
            : this(propertyName, (object)value, type) { }
        public BinaryOperator(string propertyName, Guid value) : this(propertyName, (object)value) { }
        public BinaryOperator(string propertyName, decimal value, BinaryOperatorType type)
            : this(propertyName, (object)value, type) { }
        public BinaryOperator(string propertyName, decimal value) : this(propertyName, (object)value) { }
        public BinaryOperator(string propertyName, double value, BinaryOperatorType type)
            : this(propertyName, (object)value, type) { }
        public BinaryOperator(string propertyName, double value) : this(propertyName, (object)value) { }
        public BinaryOperator(string propertyName, long value, BinaryOperatorType type)
            : this(propertyName, (object)value, type) { }
        public BinaryOperator(string propertyName, long value) : this(propertyName, (object)value) { }

        public CriteriaOperator LeftOperand { get; set; }
        public CriteriaOperator RightOperand { get; set; }
        public BinaryOperatorType OperatorType { get; set; }
    }

    [Serializable]
    public partial class GroupOperator : CriteriaOperator
    {
        readonly CriteriaOperatorCollection operands = new CriteriaOperatorCollection();
        public GroupOperator() { }
        public GroupOperator(params CriteriaOperator[] operands) : this(GroupOperatorType.And, operands) { }
        public GroupOperator(GroupOperatorType type, params CriteriaOperator[] operands)
            : this(type, (IEnumerable<CriteriaOperator>)operands) { }
        public GroupOperator(GroupOperatorType type, IEnumerable<CriteriaOperator> operands)
        {
            OperatorType = type;
            if (operands != null) this.operands.AddRange(operands.Where(o => !ReferenceEquals(o, null)));
        }
        public GroupOperatorType OperatorType { get; set; }
        public CriteriaOperatorCollection Operands => operands;

        public static CriteriaOperator Combine(GroupOperatorType opType, CriteriaOperator left, CriteriaOperator right)
        {
            return Combine(opType, new[] { left, right });
        }

        public static CriteriaOperator Combine(GroupOperatorType opType, params CriteriaOperator[] operands)
        {
            return Combine(opType, (IEnumerable<CriteriaOperator>)operands);
        }

        public static CriteriaOperator Combine(GroupOperatorType opType, IEnumerable<CriteriaOperator> operands)
        {
            if (operands == null) return null;
            var list = new List<CriteriaOperator>();
            foreach (var op in operands)
            {
                if (ReferenceEquals(op, null)) continue;
                if (op is GroupOperator g && g.OperatorType == opType) list.AddRange(g.Operands);
                else list.Add(op);
            }
            if (list.Count == 0) return null;
            if (list.Count == 1) return list[0];
            return new GroupOperator(opType, list);
        }
    }

    [Serializable]
    public partial class UnaryOperator : CriteriaOperator
    {
        public UnaryOperator() { }
        public UnaryOperator(UnaryOperatorType operatorType, CriteriaOperator operand) { OperatorType = operatorType; Operand = operand; }
        public UnaryOperator(UnaryOperatorType operatorType, string propertyName) : this(operatorType, new OperandProperty(propertyName)) { }
        public CriteriaOperator Operand { get; set; }
        public UnaryOperatorType OperatorType { get; set; }
    }

    [Serializable]
    public partial class NotOperator : UnaryOperator
    {
        public NotOperator() : base(UnaryOperatorType.Not, (CriteriaOperator)null) { }
        public NotOperator(CriteriaOperator operand) : base(UnaryOperatorType.Not, operand) { }
    }

    [Serializable]
    public partial class NullOperator : UnaryOperator
    {
        public NullOperator() : base(UnaryOperatorType.IsNull, (CriteriaOperator)null) { }
        public NullOperator(CriteriaOperator operand) : base(UnaryOperatorType.IsNull, operand) { }
        public NullOperator(string propertyName) : base(UnaryOperatorType.IsNull, propertyName) { }
    }

    [Serializable]
    public partial class BetweenOperator : CriteriaOperator
    {
        public BetweenOperator() { }
        public BetweenOperator(CriteriaOperator testExpression, CriteriaOperator beginExpression, CriteriaOperator endExpression)
        {
            TestExpression = testExpression; BeginExpression = beginExpression; EndExpression = endExpression;
        }
        public BetweenOperator(string testProperty, CriteriaOperator beginExpression, CriteriaOperator endExpression)
            : this(new OperandProperty(testProperty), beginExpression, endExpression) { }
        public BetweenOperator(string testProperty, object beginValue, object endValue)
            : this(new OperandProperty(testProperty), new OperandValue(beginValue), new OperandValue(endValue)) { }
        public CriteriaOperator TestExpression { get; set; }
        public CriteriaOperator BeginExpression { get; set; }
        public CriteriaOperator EndExpression { get; set; }
    }

    [Serializable]
    public partial class InOperator : CriteriaOperator
    {
        readonly CriteriaOperatorCollection operands = new CriteriaOperatorCollection();
        public InOperator() { }
        public InOperator(CriteriaOperator leftOperand, IEnumerable<CriteriaOperator> operands)
        {
            LeftOperand = leftOperand;
            if (operands != null) this.operands.AddRange(operands);
        }
        public InOperator(CriteriaOperator leftOperand, params CriteriaOperator[] operands)
            : this(leftOperand, (IEnumerable<CriteriaOperator>)operands) { }
        public InOperator(string propertyName, IEnumerable values)
        {
            LeftOperand = new OperandProperty(propertyName);
            if (values != null)
                foreach (var v in values) operands.Add(v as CriteriaOperator ?? new OperandValue(v));
        }
        public CriteriaOperator LeftOperand { get; set; }
        public CriteriaOperatorCollection Operands => operands;
    }

    [Serializable]
    public partial class FunctionOperator : CriteriaOperator
    {
        readonly CriteriaOperatorCollection operands = new CriteriaOperatorCollection();
        public FunctionOperator() { }
        public FunctionOperator(FunctionOperatorType type, IEnumerable<CriteriaOperator> operands)
        {
            OperatorType = type;
            if (operands != null) this.operands.AddRange(operands);
        }
        public FunctionOperator(FunctionOperatorType type, params CriteriaOperator[] operands)
            : this(type, (IEnumerable<CriteriaOperator>)operands) { }
        public FunctionOperator(string customFunctionName, IEnumerable<CriteriaOperator> operands)
        {
            OperatorType = FunctionOperatorType.Custom;
            this.operands.Add(new ConstantValue(customFunctionName));
            if (operands != null) this.operands.AddRange(operands);
        }
        public FunctionOperator(string customFunctionName, params CriteriaOperator[] operands)
            : this(customFunctionName, (IEnumerable<CriteriaOperator>)operands) { }
        public FunctionOperatorType OperatorType { get; set; }
        public CriteriaOperatorCollection Operands => operands;
    }

    [Serializable]
    public partial class AggregateOperand : CriteriaOperator
    {
        public AggregateOperand() { }
        public AggregateOperand(OperandProperty collectionProperty, CriteriaOperator aggregatedExpression, Aggregate type, CriteriaOperator condition)
        {
            CollectionProperty = collectionProperty; AggregatedExpression = aggregatedExpression; AggregateType = type; Condition = condition;
        }
        public AggregateOperand(string collectionProperty, Aggregate type)
            : this(new OperandProperty(collectionProperty), null, type, null) { }
        public AggregateOperand(string collectionProperty, Aggregate type, CriteriaOperator condition)
            : this(new OperandProperty(collectionProperty), null, type, condition) { }
        public AggregateOperand(string collectionProperty, string aggregatedProperty, Aggregate type)
            : this(new OperandProperty(collectionProperty), new OperandProperty(aggregatedProperty), type, null) { }
        public AggregateOperand(string collectionProperty, string aggregatedProperty, Aggregate type, CriteriaOperator condition)
            : this(new OperandProperty(collectionProperty), new OperandProperty(aggregatedProperty), type, condition) { }
        public OperandProperty CollectionProperty { get; set; }
        public CriteriaOperator AggregatedExpression { get; set; }
        public Aggregate AggregateType { get; set; }
        public CriteriaOperator Condition { get; set; }
        public bool IsTopLevel => ReferenceEquals(CollectionProperty, null) || string.IsNullOrEmpty(CollectionProperty.PropertyName);
    }

    [Serializable]
    public partial class JoinOperand : CriteriaOperator
    {
        public JoinOperand() { }
        public JoinOperand(string joinTypeName, CriteriaOperator condition, Aggregate type, CriteriaOperator aggregatedExpression)
        {
            JoinTypeName = joinTypeName; Condition = condition; AggregateType = type; AggregatedExpression = aggregatedExpression;
        }
        public JoinOperand(string joinTypeName, CriteriaOperator condition)
            : this(joinTypeName, condition, Aggregate.Exists, null) { }
        public string JoinTypeName { get; set; }
        public CriteriaOperator Condition { get; set; }
        public Aggregate AggregateType { get; set; }
        public CriteriaOperator AggregatedExpression { get; set; }
    }

    /// <summary>Contains: true when the collection holds an element that meets the condition.</summary>
    [Serializable]
    public partial class ContainsOperator : AggregateOperand
    {
        public ContainsOperator() { AggregateType = Aggregate.Exists; }
        public ContainsOperator(OperandProperty collectionProperty, CriteriaOperator condition)
            : base(collectionProperty, null, Aggregate.Exists, condition) { }
        public ContainsOperator(string collectionProperty, CriteriaOperator condition)
            : this(new OperandProperty(collectionProperty), condition) { }
    }
}

namespace DevExpress.Data.Filtering.Helpers
{
    /// <summary>Value rules the business rules expect: null/DBNull alike, Guid vs string keys,
    /// numeric widening, case-insensitive string equality, persistent objects compared by key.</summary>
    public static partial class EvalHelpers
    {
        /// <summary>Set by the ORM: the key of a persistent object (so an object compares with its Oid).</summary>
        public static Func<object, object> KeyOf;
        /// <summary>Set by the ORM: reads a member of an object by name (null when not handled).</summary>
        public static Func<object, string, Tuple<bool, object>> MemberReader;
        /// <summary>Set by the ORM: the objects of a class given by name, seen from a context object (free joins).</summary>
        public static Func<string, object, IEnumerable> JoinSource;

        public static bool IsNull(object v) => v == null || v is DBNull;

        public static object Normalize(object v)
        {
            if (v is DBNull) return null;
            if (v is OperandValue ov) return Normalize(ov.Value);
            if (v != null && KeyOf != null && !(v is string) && !v.GetType().IsPrimitive)
            {
                var k = KeyOf(v);
                if (k != null) return k;
            }
            return v;
        }

        public static bool IsNumeric(object v) =>
            v is byte || v is sbyte || v is short || v is ushort || v is int || v is uint || v is long ||
            v is ulong || v is float || v is double || v is decimal;

        static bool TryGuid(object v, out Guid g)
        {
            if (v is Guid gg) { g = gg; return true; }
            if (v is string s) return Guid.TryParse(s.Trim(), out g);
            g = Guid.Empty; return false;
        }

        public static bool AreEqual(object a, object b)
        {
            a = Normalize(a); b = Normalize(b);
            if (a == null || b == null) return a == null && b == null;
            return Compare(a, b) == 0;
        }

        /// <summary>Compares two non-null values; throws when they cannot be compared.</summary>
        public static int Compare(object a, object b)
        {
            a = Normalize(a); b = Normalize(b);
            if (a == null && b == null) return 0;
            if (a == null) return -1;
            if (b == null) return 1;
            if (a is Guid || b is Guid)
            {
                if (TryGuid(a, out var ga) && TryGuid(b, out var gb)) return ga.CompareTo(gb);
                return string.Compare(a.ToString(), b.ToString(), StringComparison.OrdinalIgnoreCase);
            }
            if (a is Enum || b is Enum)
            {
                if (a is Enum && b is string sb) return string.Compare(a.ToString(), sb, StringComparison.OrdinalIgnoreCase);
                if (b is Enum && a is string sa) return string.Compare(sa, b.ToString(), StringComparison.OrdinalIgnoreCase);
                if (a is Enum) a = Convert.ToInt64(a);
                if (b is Enum) b = Convert.ToInt64(b);
            }
            if (a is bool ba0 && !(b is bool)) a = ba0 ? 1 : 0;
            if (b is bool bb0 && !(a is bool)) b = bb0 ? 1 : 0;
            if (a is bool ba && b is bool bb) return ba.CompareTo(bb);
            if (a is char ca) a = ca.ToString();
            if (b is char cb) b = cb.ToString();
            if (IsNumeric(a) && IsNumeric(b)) return CompareNumbers(a, b);
            if (a is string s1 && b is string s2) return string.Compare(s1.TrimEnd(), s2.TrimEnd(), CultureInfo.InvariantCulture, CompareOptions.IgnoreCase);
            if (a is DateTime || b is DateTime)
                return ToDate(a).CompareTo(ToDate(b));
            if (a is TimeSpan ta && b is TimeSpan tb) return ta.CompareTo(tb);
            if (IsNumeric(a) && b is string) { if (decimal.TryParse((string)b, NumberStyles.Any, CultureInfo.InvariantCulture, out var d)) return CompareNumbers(a, d); return string.Compare(Convert.ToString(a, CultureInfo.InvariantCulture), (string)b, StringComparison.OrdinalIgnoreCase); }
            if (IsNumeric(b) && a is string) return -Compare(b, a);
            if (a is IComparable ca2 && a.GetType() == b.GetType()) return ca2.CompareTo(b);
            if (a is byte[] x && b is byte[] y) return x.SequenceEqual(y) ? 0 : 1;
            return string.Compare(a.ToString(), b.ToString(), StringComparison.OrdinalIgnoreCase);
        }

        static DateTime ToDate(object v)
        {
            if (v is DateTime d) return d;
            if (v is string s) return DateTime.Parse(s, CultureInfo.InvariantCulture);
            return Convert.ToDateTime(v, CultureInfo.InvariantCulture);
        }

        static int CompareNumbers(object a, object b)
        {
            if (a is double || a is float || b is double || b is float)
            {
                double da = Convert.ToDouble(a), db = Convert.ToDouble(b);
                return da.CompareTo(db);
            }
            try { return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b)); }
            catch (OverflowException) { return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b)); }
        }

        public static bool ToBool(object v)
        {
            v = Normalize(v);
            if (v == null) return false;
            if (v is bool b) return b;
            if (IsNumeric(v)) return Convert.ToDecimal(v) != 0;
            if (v is string s) return bool.TryParse(s, out var r) ? r : s == "1";
            return true;
        }

        public static bool Like(object value, object pattern)
        {
            if (IsNull(value) || IsNull(pattern)) return false;
            var p = Convert.ToString(pattern, CultureInfo.InvariantCulture);
            var sb = new StringBuilder("^");
            for (int i = 0; i < p.Length; i++)
            {
                char c = p[i];
                if (c == '%') sb.Append(".*");
                else if (c == '_') sb.Append('.');
                else if (c == '[')
                {
                    int j = p.IndexOf(']', i);
                    if (j > i) { sb.Append(p.Substring(i, j - i + 1)); i = j; }
                    else sb.Append("\\[");
                }
                else sb.Append(System.Text.RegularExpressions.Regex.Escape(c.ToString()));
            }
            sb.Append('$');
            return System.Text.RegularExpressions.Regex.IsMatch(Convert.ToString(Normalize(value), CultureInfo.InvariantCulture), sb.ToString(),
                System.Text.RegularExpressions.RegexOptions.IgnoreCase | System.Text.RegularExpressions.RegexOptions.Singleline);
        }

        /// <summary>Reads one member (case-insensitive) of an object: the ORM's reader first, then reflection.</summary>
        public static object GetMember(object obj, string name)
        {
            if (obj == null) return null;
            if (string.Equals(name, "This", StringComparison.OrdinalIgnoreCase)) return obj;
            if (MemberReader != null)
            {
                var r = MemberReader(obj, name);
                if (r != null && r.Item1) return r.Item2;
            }
            if (obj is IDictionary dict) return dict.Contains(name) ? dict[name] : null;
            var t = obj.GetType();
            const System.Reflection.BindingFlags flags = System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Instance |
                System.Reflection.BindingFlags.IgnoreCase | System.Reflection.BindingFlags.FlattenHierarchy;
            System.Reflection.PropertyInfo pi = null;
            try { pi = t.GetProperty(name, flags); }
            catch (System.Reflection.AmbiguousMatchException) { pi = t.GetProperties(flags).FirstOrDefault(x => x.Name == name && x.GetIndexParameters().Length == 0) ?? t.GetProperties(flags).First(x => string.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase) && x.GetIndexParameters().Length == 0); }
            if (pi != null && pi.GetIndexParameters().Length == 0)
            {
                try { return pi.GetValue(obj, null); }
                catch (System.Reflection.TargetInvocationException e) when (e.InnerException != null)
                {
                    System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                    throw;
                }
            }
            var fi = t.GetField(name, flags);
            if (fi != null) return fi.GetValue(obj);
            if (string.Equals(name, "Count", StringComparison.OrdinalIgnoreCase) && obj is IEnumerable en) return en.Cast<object>().Count();
            throw new InvalidPropertyPathException("Property '" + name + "' not found on type " + t.FullName);
        }

        public static object GetPath(object obj, string path)
        {
            if (string.IsNullOrEmpty(path)) return obj;
            object cur = obj;
            foreach (var part in path.Split('.'))
            {
                if (cur == null || cur is DBNull) return null;
                cur = GetMember(cur, part.Trim());
            }
            return cur is DBNull ? null : cur;
        }
    }

    [Serializable]
    public partial class InvalidPropertyPathException : Exception
    {
        public InvalidPropertyPathException(string message) : base(message) { }
    }

    /// <summary>Evaluates a criteria over objects (properties read by name, case-insensitive).</summary>
    public partial class ExpressionEvaluator
    {
        readonly CriteriaOperator criteria;
        /// <summary>
        /// Every constructor of this stub ignores the PropertyDescriptorCollection and the
        /// caseSensitive flag, and keeps only the criteria. Values are read by member name through
        /// EvalHelpers.GetPath, and string comparison is always case-insensitive. The DevExpress
        /// evaluator reads values through the given descriptors and honours caseSensitive.
        /// </summary>
        public ExpressionEvaluator(System.ComponentModel.PropertyDescriptorCollection properties, CriteriaOperator criteria) { this.criteria = criteria; }
        public ExpressionEvaluator(System.ComponentModel.PropertyDescriptorCollection properties, CriteriaOperator criteria, bool caseSensitive) { this.criteria = criteria; }
        public ExpressionEvaluator(System.ComponentModel.PropertyDescriptorCollection properties, string criteria) { this.criteria = CriteriaOperator.Parse(criteria); }
        public ExpressionEvaluator(CriteriaOperator criteria) { this.criteria = criteria; }
        public object Evaluate(object theObject) => CriteriaEvaluator.Evaluate(criteria, theObject);
        public bool Fit(object theObject) => ReferenceEquals(criteria, null) || EvalHelpers.ToBool(Evaluate(theObject));
        public IEnumerable Filter(IEnumerable objects) => objects.Cast<object>().Where(Fit).ToList();
    }

    /// <summary>The tree-walking evaluator behind ExpressionEvaluator and the ORM's in-memory filtering.</summary>
    public static partial class CriteriaEvaluator
    {
        sealed class Ctx
        {
            public object Obj; public Ctx Parent;
        }

        public static object Evaluate(CriteriaOperator op, object obj) => Eval(op, new Ctx { Obj = obj });

        public static bool Fit(CriteriaOperator op, object obj) => ReferenceEquals(op, null) || EvalHelpers.ToBool(Evaluate(op, obj));

        /// <summary>Evaluates a top-level aggregate (e.g. "Max(SerialNo)", "Count()") over a set of objects.</summary>
        public static object EvaluateOverSet(CriteriaOperator expression, IEnumerable objects)
        {
            if (expression is AggregateOperand ag && ag.IsTopLevel)
                return Aggregate(ag.AggregateType, ag.AggregatedExpression, ag.Condition, objects, null);
            var first = objects.Cast<object>().FirstOrDefault();
            return first == null ? null : Evaluate(expression, first);
        }

        static object Eval(CriteriaOperator op, Ctx ctx)
        {
            switch (op)
            {
                case null: return null;
                case OperandParameter p: return EvalHelpers.Normalize(p.Value) == null ? null : p.Value;
                case OperandValue v: return v.Value is DBNull ? null : v.Value;
                case OperandProperty p: return Property(p.PropertyName, ctx);
                case GroupOperator g:
                    if (g.OperatorType == GroupOperatorType.And)
                    {
                        foreach (var o in g.Operands) if (!EvalHelpers.ToBool(Eval(o, ctx))) return false;
                        return true;
                    }
                    foreach (var o in g.Operands) if (EvalHelpers.ToBool(Eval(o, ctx))) return true;
                    return false;
                case BinaryOperator b: return Binary(b.OperatorType, Eval(b.LeftOperand, ctx), Eval(b.RightOperand, ctx));
                case UnaryOperator u:
                    {
                        var v = Eval(u.Operand, ctx);
                        switch (u.OperatorType)
                        {
                            case UnaryOperatorType.Not: return !EvalHelpers.ToBool(v);
                            case UnaryOperatorType.IsNull: return EvalHelpers.IsNull(v);
                            case UnaryOperatorType.Minus: return v == null ? null : Arith(BinaryOperatorType.Minus, 0, v);
                            case UnaryOperatorType.Plus: return v;
                            case UnaryOperatorType.BitwiseNot: return v == null ? (object)null : ~Convert.ToInt64(v);
                        }
                        return null;
                    }
                case BetweenOperator bt:
                    {
                        var v = Eval(bt.TestExpression, ctx);
                        var lo = Eval(bt.BeginExpression, ctx); var hi = Eval(bt.EndExpression, ctx);
                        if (EvalHelpers.IsNull(v) || EvalHelpers.IsNull(lo) || EvalHelpers.IsNull(hi)) return false;
                        return EvalHelpers.Compare(v, lo) >= 0 && EvalHelpers.Compare(v, hi) <= 0;
                    }
                case InOperator io:
                    {
                        var v = Eval(io.LeftOperand, ctx);
                        if (EvalHelpers.IsNull(v)) return false;
                        foreach (var o in io.Operands)
                        {
                            var x = Eval(o, ctx);
                            if (!EvalHelpers.IsNull(x) && EvalHelpers.AreEqual(v, x)) return true;
                        }
                        return false;
                    }
                case JoinOperand j:
                    {
                        if (EvalHelpers.JoinSource == null) throw new InvalidOperationException("Free join needs an ORM session");
                        var source = EvalHelpers.JoinSource(j.JoinTypeName, RootObject(ctx));
                        return Aggregate(j.AggregateType, j.AggregatedExpression, j.Condition, source, ctx);
                    }
                case AggregateOperand a:
                    {
                        if (a.IsTopLevel)
                            return a.AggregatedExpression == null ? null : Eval(a.AggregatedExpression, ctx);
                        var coll = Property(a.CollectionProperty.PropertyName, ctx) as IEnumerable;
                        return Aggregate(a.AggregateType, a.AggregatedExpression, a.Condition, coll ?? new object[0], ctx);
                    }
                case FunctionOperator f: return Function(f, ctx);
            }
            throw new NotSupportedException("Criteria operator " + op.GetType().Name);
        }

        static object RootObject(Ctx ctx)
        {
            while (ctx.Parent != null && ctx.Obj == null) ctx = ctx.Parent;
            return ctx.Obj;
        }

        static object Property(string path, Ctx ctx)
        {
            if (path == null) return null;
            var c = ctx;
            while (path.StartsWith("^.", StringComparison.Ordinal))
            {
                c = c.Parent ?? c;
                path = path.Substring(2);
            }
            if (path == "^") return (c.Parent ?? c).Obj;
            var v = EvalHelpers.GetPath(c.Obj, path);
            if (StoredNulls && v != null && v.GetType().IsValueType)
            {
                int dot = path.LastIndexOf('.');
                var owner = (dot < 0 ? c.Obj : EvalHelpers.GetPath(c.Obj, path.Substring(0, dot))) as DevExpress.Xpo.PersistentBase;
                if (owner != null && owner.IsStoredNull(path.Substring(dot + 1).Trim())) return null;
            }
            return v;
        }
        /// <summary>Set while the ORM filters a query's objects: a value member the database holds NULL for reads as null.</summary>
        [ThreadStatic] internal static bool StoredNulls;

        static object Aggregate(Aggregate type, CriteriaOperator expr, CriteriaOperator cond, IEnumerable items, Ctx parent)
        {
            var selected = new List<object>();
            foreach (var item in items)
            {
                if (item == null) continue;
                var ic = new Ctx { Obj = item, Parent = parent };
                if (!ReferenceEquals(cond, null) && !EvalHelpers.ToBool(Eval(cond, ic))) continue;
                selected.Add(item);
            }
            switch (type)
            {
                case Filtering.Aggregate.Exists: return selected.Count > 0;
                case Filtering.Aggregate.Count: return selected.Count;
                case Filtering.Aggregate.Single:
                    if (selected.Count == 0) return null;
                    return ReferenceEquals(expr, null) ? selected[0] : Eval(expr, new Ctx { Obj = selected[0], Parent = parent });
            }
            var values = selected.Select(i => Eval(expr, new Ctx { Obj = i, Parent = parent })).Where(v => !EvalHelpers.IsNull(v)).ToList();
            if (values.Count == 0) return null;
            switch (type)
            {
                case Filtering.Aggregate.Max: { var m = values[0]; foreach (var v in values) if (EvalHelpers.Compare(v, m) > 0) m = v; return m; }
                case Filtering.Aggregate.Min: { var m = values[0]; foreach (var v in values) if (EvalHelpers.Compare(v, m) < 0) m = v; return m; }
                case Filtering.Aggregate.Sum: { object s = values[0]; for (int i = 1; i < values.Count; i++) s = Arith(BinaryOperatorType.Plus, s, values[i]); return s; }
                case Filtering.Aggregate.Avg:
                    {
                        if (values.Any(v => v is double || v is float)) return values.Average(v => Convert.ToDouble(v));
                        return values.Average(v => Convert.ToDecimal(v));
                    }
            }
            return null;
        }

        public static object Binary(BinaryOperatorType type, object l, object r)
        {
            l = EvalHelpers.Normalize(l); r = EvalHelpers.Normalize(r);
            switch (type)
            {
                // "x = ?" with a null value means "x Is Null" (and "<>" means "Is Not Null"); otherwise a null side fails as in SQL
                case BinaryOperatorType.Equal:
                    if (r == null) return l == null;
                    if (l == null) return false;
                    return EvalHelpers.Compare(l, r) == 0;
                case BinaryOperatorType.NotEqual:
                    if (r == null) return l != null;
                    if (l == null) return false;
                    return EvalHelpers.Compare(l, r) != 0;
                case BinaryOperatorType.Greater: return l != null && r != null && EvalHelpers.Compare(l, r) > 0;
                case BinaryOperatorType.GreaterOrEqual: return l != null && r != null && EvalHelpers.Compare(l, r) >= 0;
                case BinaryOperatorType.Less: return l != null && r != null && EvalHelpers.Compare(l, r) < 0;
                case BinaryOperatorType.LessOrEqual: return l != null && r != null && EvalHelpers.Compare(l, r) <= 0;
                case BinaryOperatorType.Like: return EvalHelpers.Like(l, r);
                default:
                    if (l == null || r == null) return null;
                    return Arith(type, l, r);
            }
        }

        static object Arith(BinaryOperatorType type, object l, object r)
        {
            if (l is bool lb) l = lb ? 1 : 0;
            if (r is bool rb) r = rb ? 1 : 0;
            if (l is Enum) l = Convert.ToInt64(l);
            if (r is Enum) r = Convert.ToInt64(r);
            if (type == BinaryOperatorType.Plus && (l is string || r is string)) return Convert.ToString(l, CultureInfo.InvariantCulture) + Convert.ToString(r, CultureInfo.InvariantCulture);
            if (l is DateTime dl)
            {
                if (r is TimeSpan ts) return type == BinaryOperatorType.Minus ? dl - ts : dl + ts;
                if (r is DateTime dr && type == BinaryOperatorType.Minus) return dl - dr;
                if (EvalHelpers.IsNumeric(r)) return type == BinaryOperatorType.Minus ? dl.AddDays(-Convert.ToDouble(r)) : dl.AddDays(Convert.ToDouble(r));
            }
            if (l is TimeSpan tl && r is TimeSpan tr) return type == BinaryOperatorType.Minus ? tl - tr : tl + tr;
            if (l is string ls) l = decimal.Parse(ls, CultureInfo.InvariantCulture);
            if (r is string rs) r = decimal.Parse(rs, CultureInfo.InvariantCulture);
            bool isFloat = l is double || l is float || r is double || r is float;
            bool isDec = !isFloat && (l is decimal || r is decimal);
            bool isLong = !isFloat && !isDec && (l is long || r is long || l is ulong || r is ulong || l is uint || r is uint);
            switch (type)
            {
                case BinaryOperatorType.BitwiseAnd: return Convert.ToInt64(l) & Convert.ToInt64(r);
                case BinaryOperatorType.BitwiseOr: return Convert.ToInt64(l) | Convert.ToInt64(r);
                case BinaryOperatorType.BitwiseXor: return Convert.ToInt64(l) ^ Convert.ToInt64(r);
            }
            if (isFloat)
            {
                double a = Convert.ToDouble(l), b = Convert.ToDouble(r);
                switch (type)
                {
                    case BinaryOperatorType.Plus: return a + b;
                    case BinaryOperatorType.Minus: return a - b;
                    case BinaryOperatorType.Multiply: return a * b;
                    case BinaryOperatorType.Divide: return a / b;
                    case BinaryOperatorType.Modulo: return a % b;
                }
            }
            else if (isDec)
            {
                decimal a = Convert.ToDecimal(l), b = Convert.ToDecimal(r);
                switch (type)
                {
                    case BinaryOperatorType.Plus: return a + b;
                    case BinaryOperatorType.Minus: return a - b;
                    case BinaryOperatorType.Multiply: return a * b;
                    case BinaryOperatorType.Divide: return a / b;
                    case BinaryOperatorType.Modulo: return a % b;
                }
            }
            else
            {
                long a = Convert.ToInt64(l), b = Convert.ToInt64(r);
                object res = null;
                switch (type)
                {
                    case BinaryOperatorType.Plus: res = a + b; break;
                    case BinaryOperatorType.Minus: res = a - b; break;
                    case BinaryOperatorType.Multiply: res = a * b; break;
                    case BinaryOperatorType.Divide: res = a / b; break;
                    case BinaryOperatorType.Modulo: res = a % b; break;
                }
                if (!isLong && res is long lr && lr >= int.MinValue && lr <= int.MaxValue) return (int)lr;
                return res;
            }
            throw new NotSupportedException(type.ToString());
        }

        static object Function(FunctionOperator f, Ctx ctx)
        {
            var ops = f.Operands;
            object A(int i) => i < ops.Count ? Eval(ops[i], ctx) : null;
            string S(int i) { var v = EvalHelpers.Normalize(A(i)); return v == null ? null : Convert.ToString(v, CultureInfo.InvariantCulture); }
            DateTime? D(int i) { var v = A(i); return EvalHelpers.IsNull(v) ? (DateTime?)null : Convert.ToDateTime(v, CultureInfo.InvariantCulture); }
            var today = DateTime.Today;
            switch (f.OperatorType)
            {
                case FunctionOperatorType.Custom:
                case FunctionOperatorType.CustomNonDeterministic:
                    {
                        var name = Convert.ToString(EvalHelpers.Normalize(A(0)));
                        var fn = CriteriaOperator.GetCustomFunction(name);
                        if (fn == null) throw new InvalidOperationException("Custom function '" + name + "' is not registered");
                        return fn.Evaluate(Enumerable.Range(1, ops.Count - 1).Select(A).ToArray());
                    }
                case FunctionOperatorType.Iif:
                    for (int i = 0; i + 1 < ops.Count; i += 2)
                        if (EvalHelpers.ToBool(A(i))) return A(i + 1);
                    return ops.Count % 2 == 1 ? A(ops.Count - 1) : null;
                case FunctionOperatorType.IsNull:
                    if (ops.Count == 1) return EvalHelpers.IsNull(A(0));
                    { var v = A(0); return EvalHelpers.IsNull(v) ? A(1) : v; }
                case FunctionOperatorType.IsNullOrEmpty: { var s = S(0); return string.IsNullOrEmpty(s); }
                case FunctionOperatorType.Trim: return S(0)?.Trim();
                case FunctionOperatorType.Len: { var s = S(0); return s == null ? (object)null : s.TrimEnd().Length; }
                case FunctionOperatorType.Substring:
                    {
                        var s = S(0); if (s == null) return null;
                        int st = Convert.ToInt32(A(1));
                        if (st >= s.Length) return "";
                        return ops.Count > 2 ? s.Substring(st, Math.Min(Convert.ToInt32(A(2)), s.Length - st)) : s.Substring(st);
                    }
                case FunctionOperatorType.Upper: return S(0)?.ToUpperInvariant();
                case FunctionOperatorType.Lower: return S(0)?.ToLowerInvariant();
                case FunctionOperatorType.Concat: return string.Concat(Enumerable.Range(0, ops.Count).Select(S));
                case FunctionOperatorType.ToStr: return S(0);
                case FunctionOperatorType.Replace: return S(0)?.Replace(S(1), S(2) ?? "");
                case FunctionOperatorType.Reverse: { var s = S(0); return s == null ? null : new string(s.Reverse().ToArray()); }
                case FunctionOperatorType.Insert: return S(0)?.Insert(Convert.ToInt32(A(1)), S(2));
                case FunctionOperatorType.CharIndex:
                    {
                        var needle = S(0); var hay = S(1); if (needle == null || hay == null) return null;
                        int start = ops.Count > 2 ? Convert.ToInt32(A(2)) : 0;
                        return hay.IndexOf(needle, start, StringComparison.OrdinalIgnoreCase);
                    }
                case FunctionOperatorType.Remove:
                    {
                        var s = S(0); if (s == null) return null;
                        return ops.Count > 2 ? s.Remove(Convert.ToInt32(A(1)), Convert.ToInt32(A(2))) : s.Remove(Convert.ToInt32(A(1)));
                    }
                case FunctionOperatorType.PadLeft: return S(0)?.PadLeft(Convert.ToInt32(A(1)), ops.Count > 2 ? S(2)[0] : ' ');
                case FunctionOperatorType.PadRight: return S(0)?.PadRight(Convert.ToInt32(A(1)), ops.Count > 2 ? S(2)[0] : ' ');
                case FunctionOperatorType.StartsWith: { var s = S(0); var p = S(1); return s != null && p != null && s.StartsWith(p, StringComparison.OrdinalIgnoreCase); }
                case FunctionOperatorType.EndsWith: { var s = S(0); var p = S(1); return s != null && p != null && s.EndsWith(p, StringComparison.OrdinalIgnoreCase); }
                case FunctionOperatorType.Contains: { var s = S(0); var p = S(1); return s != null && p != null && s.IndexOf(p, StringComparison.OrdinalIgnoreCase) >= 0; }
                case FunctionOperatorType.Abs: { var v = A(0); if (v == null) return null; if (v is double dv) return Math.Abs(dv); if (v is decimal mv) return Math.Abs(mv); if (v is float fv) return Math.Abs(fv); if (v is long lv) return Math.Abs(lv); return Math.Abs(Convert.ToInt32(v)); }
                case FunctionOperatorType.Round:
                    {
                        var v = A(0); if (v == null) return null;
                        int digits = ops.Count > 1 ? Convert.ToInt32(A(1)) : 0;
                        if (v is double dv) return Math.Round(dv, digits, MidpointRounding.AwayFromZero);
                        if (v is float fv) return Math.Round((double)fv, digits, MidpointRounding.AwayFromZero);
                        if (v is decimal mv) return Math.Round(mv, digits, MidpointRounding.AwayFromZero);
                        return v;
                    }
                case FunctionOperatorType.Ceiling: { var v = A(0); if (v == null) return null; return v is decimal m ? (object)Math.Ceiling(m) : Math.Ceiling(Convert.ToDouble(v)); }
                case FunctionOperatorType.Floor: { var v = A(0); if (v == null) return null; return v is decimal m ? (object)Math.Floor(m) : Math.Floor(Convert.ToDouble(v)); }
                case FunctionOperatorType.Sqr: { var v = A(0); return v == null ? (object)null : Math.Sqrt(Convert.ToDouble(v)); }
                case FunctionOperatorType.Power: { var a = A(0); var b = A(1); return a == null || b == null ? (object)null : Math.Pow(Convert.ToDouble(a), Convert.ToDouble(b)); }
                case FunctionOperatorType.Sign: { var v = A(0); return v == null ? (object)null : Math.Sign(Convert.ToDouble(v)); }
                case FunctionOperatorType.Max: { var a = A(0); var b = A(1); if (EvalHelpers.IsNull(a)) return b; if (EvalHelpers.IsNull(b)) return a; return EvalHelpers.Compare(a, b) >= 0 ? a : b; }
                case FunctionOperatorType.Min: { var a = A(0); var b = A(1); if (EvalHelpers.IsNull(a)) return b; if (EvalHelpers.IsNull(b)) return a; return EvalHelpers.Compare(a, b) <= 0 ? a : b; }
                case FunctionOperatorType.ToInt: { var v = EvalHelpers.Normalize(A(0)); return v == null ? (object)null : Convert.ToInt32(v, CultureInfo.InvariantCulture); }
                case FunctionOperatorType.ToLong: { var v = EvalHelpers.Normalize(A(0)); return v == null ? (object)null : Convert.ToInt64(v, CultureInfo.InvariantCulture); }
                case FunctionOperatorType.ToFloat: { var v = EvalHelpers.Normalize(A(0)); return v == null ? (object)null : Convert.ToSingle(v, CultureInfo.InvariantCulture); }
                case FunctionOperatorType.ToDouble: { var v = EvalHelpers.Normalize(A(0)); return v == null ? (object)null : Convert.ToDouble(v, CultureInfo.InvariantCulture); }
                case FunctionOperatorType.ToDecimal: { var v = EvalHelpers.Normalize(A(0)); return v == null ? (object)null : Convert.ToDecimal(v, CultureInfo.InvariantCulture); }
                case FunctionOperatorType.LocalDateTimeToday: case FunctionOperatorType.Today: return today;
                case FunctionOperatorType.LocalDateTimeNow: case FunctionOperatorType.Now: return DateTime.Now;
                case FunctionOperatorType.UtcNow: return DateTime.UtcNow;
                case FunctionOperatorType.LocalDateTimeYesterday: return today.AddDays(-1);
                case FunctionOperatorType.LocalDateTimeTomorrow: return today.AddDays(1);
                case FunctionOperatorType.LocalDateTimeDayAfterTomorrow: return today.AddDays(2);
                case FunctionOperatorType.LocalDateTimeThisWeek: return today.AddDays(-(int)today.DayOfWeek);
                case FunctionOperatorType.LocalDateTimeLastWeek: return today.AddDays(-(int)today.DayOfWeek - 7);
                case FunctionOperatorType.LocalDateTimeNextWeek: return today.AddDays(-(int)today.DayOfWeek + 7);
                case FunctionOperatorType.LocalDateTimeTwoWeeksAway: return today.AddDays(-(int)today.DayOfWeek + 14);
                case FunctionOperatorType.LocalDateTimeThisMonth: return new DateTime(today.Year, today.Month, 1);
                case FunctionOperatorType.LocalDateTimeNextMonth: return new DateTime(today.Year, today.Month, 1).AddMonths(1);
                case FunctionOperatorType.LocalDateTimeThisYear: return new DateTime(today.Year, 1, 1);
                case FunctionOperatorType.LocalDateTimeNextYear: return new DateTime(today.Year + 1, 1, 1);
                case FunctionOperatorType.GetDate: return D(0)?.Date;
                case FunctionOperatorType.GetYear: return D(0)?.Year;
                case FunctionOperatorType.GetMonth: return D(0)?.Month;
                case FunctionOperatorType.GetDay: return D(0)?.Day;
                case FunctionOperatorType.GetHour: return D(0)?.Hour;
                case FunctionOperatorType.GetMinute: return D(0)?.Minute;
                case FunctionOperatorType.GetSecond: return D(0)?.Second;
                case FunctionOperatorType.GetMilliSecond: return D(0)?.Millisecond;
                case FunctionOperatorType.GetDayOfWeek: return D(0) == null ? (object)null : (int)D(0).Value.DayOfWeek;
                case FunctionOperatorType.GetDayOfYear: return D(0)?.DayOfYear;
                case FunctionOperatorType.GetTimeOfDay: return D(0)?.TimeOfDay.Ticks;
                case FunctionOperatorType.AddDays: return D(0)?.AddDays(Convert.ToDouble(A(1)));
                case FunctionOperatorType.AddMonths: return D(0)?.AddMonths(Convert.ToInt32(A(1)));
                case FunctionOperatorType.AddYears: return D(0)?.AddYears(Convert.ToInt32(A(1)));
                case FunctionOperatorType.AddHours: return D(0)?.AddHours(Convert.ToDouble(A(1)));
                case FunctionOperatorType.AddMinutes: return D(0)?.AddMinutes(Convert.ToDouble(A(1)));
                case FunctionOperatorType.AddSeconds: return D(0)?.AddSeconds(Convert.ToDouble(A(1)));
                case FunctionOperatorType.AddMilliSeconds: return D(0)?.AddMilliseconds(Convert.ToDouble(A(1)));
                case FunctionOperatorType.AddTicks: return D(0)?.AddTicks(Convert.ToInt64(A(1)));
                case FunctionOperatorType.AddTimeSpan: return D(0)?.Add((TimeSpan)A(1));
                case FunctionOperatorType.DateDiffDay: { var a = D(0); var b = D(1); return a == null || b == null ? (object)null : (int)(b.Value.Date - a.Value.Date).TotalDays; }
                case FunctionOperatorType.DateDiffMonth: { var a = D(0); var b = D(1); return a == null || b == null ? (object)null : (b.Value.Year - a.Value.Year) * 12 + b.Value.Month - a.Value.Month; }
                case FunctionOperatorType.DateDiffYear: { var a = D(0); var b = D(1); return a == null || b == null ? (object)null : b.Value.Year - a.Value.Year; }
                // This stub floors the elapsed time, so 10:59 to 11:01 gives 0. DevExpress's
                // DateDiffHour counts hour boundaries crossed, which gives 1 for the same pair.
                // The minute, second and millisecond cases below follow the same floor rule, while
                // DateDiffDay, DateDiffMonth and DateDiffYear above do count boundaries.
                case FunctionOperatorType.DateDiffHour: { var a = D(0); var b = D(1); return a == null || b == null ? (object)null : (int)Math.Floor((b.Value - a.Value).TotalHours); }
                case FunctionOperatorType.DateDiffMinute: { var a = D(0); var b = D(1); return a == null || b == null ? (object)null : (int)Math.Floor((b.Value - a.Value).TotalMinutes); }
                case FunctionOperatorType.DateDiffSecond: { var a = D(0); var b = D(1); return a == null || b == null ? (object)null : (int)Math.Floor((b.Value - a.Value).TotalSeconds); }
                case FunctionOperatorType.DateDiffMilliSecond: { var a = D(0); var b = D(1); return a == null || b == null ? (object)null : (int)Math.Floor((b.Value - a.Value).TotalMilliseconds); }
                case FunctionOperatorType.DateDiffTick: { var a = D(0); var b = D(1); return a == null || b == null ? (object)null : (b.Value - a.Value).Ticks; }
            }
            // A function type with no case above ends here with NotSupportedException. That
            // includes Cos, Sin, Tan, Exp, Log, Log10, Rnd, Ascii, Char, BigMul and every
            // IsOutlookInterval type. DevExpress's evaluator computes these.
            throw new NotSupportedException("Criteria function " + f.OperatorType);
        }
    }
}
