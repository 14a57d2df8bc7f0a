// Stand-in for the validation rules of DevExpress (DevExpress.Persistent.Validation,
// DevExpress.ExpressApp.Validation), written from this project's calls: the rule attributes on the
// business classes are checked when an object space saves.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;

namespace DevExpress.Persistent.Validation
{
    public static partial class DefaultContexts { public const string Save = "Save"; public const string Delete = "Delete"; }
    public partial struct ContextIdentifier
    {
        readonly string id;
        public ContextIdentifier(string id) { this.id = id; }
        public static readonly ContextIdentifier Save = new ContextIdentifier("Save");
        public static readonly ContextIdentifier Delete = new ContextIdentifier("Delete");
        public static implicit operator ContextIdentifier(string id) { return new ContextIdentifier(id); }
        public override string ToString() { return id; }
    }
    public enum ValueComparisonType { Equals, NotEquals, GreaterThan, GreaterThanOrEqual, LessThan, LessThanOrEqual }
    public enum CriteriaEvaluationBehavior { InTransaction, BeforeTransaction }
    public enum ValidationState { Valid, Invalid, Skipped }

    public abstract partial class RuleBaseAttribute : Attribute
    {
        protected RuleBaseAttribute(string id, string targetContextIDs) { Id = id; TargetContextIDs = targetContextIDs; }
        public string Id { get; set; }
        public string TargetContextIDs { get; set; }
        public string CustomMessageTemplate { get; set; }
        public string TargetCriteria { get; set; }
        public bool SkipNullOrEmptyValues { get; set; }
        public CriteriaEvaluationBehavior CriteriaEvaluationBehavior { get; set; }
        internal bool InContext(string context) { return string.IsNullOrEmpty(TargetContextIDs) || TargetContextIDs.Split(';').Any(c => c.Trim() == context); }
    }
    [AttributeUsage(AttributeTargets.Property, AllowMultiple = true)]
    public partial class RuleRequiredFieldAttribute : RuleBaseAttribute
    {
        public RuleRequiredFieldAttribute() : base(null, DefaultContexts.Save) { }
        public RuleRequiredFieldAttribute(string id, string targetContextIDs) : base(id, targetContextIDs) { }
        public RuleRequiredFieldAttribute(string id, string targetContextIDs, string messageTemplate) : base(id, targetContextIDs) { CustomMessageTemplate = messageTemplate; }
    }
    [AttributeUsage(AttributeTargets.Class, AllowMultiple = true)]
    public partial class RuleCriteriaAttribute : RuleBaseAttribute
    {
        public RuleCriteriaAttribute(string id, string targetContextIDs, string criteria) : base(id, targetContextIDs) { Criteria = criteria; }
        public RuleCriteriaAttribute(string id, string targetContextIDs, string criteria, string messageTemplate) : this(id, targetContextIDs, criteria) { CustomMessageTemplate = messageTemplate; }
        public RuleCriteriaAttribute(string id) : base(id, null) { }
        public string Criteria { get; set; }
    }
    [AttributeUsage(AttributeTargets.Property, AllowMultiple = true)]
    public partial class RuleValueComparisonAttribute : RuleBaseAttribute
    {
        public RuleValueComparisonAttribute(string id, string targetContextIDs, ValueComparisonType operatorType, object rightOperand) : base(id, targetContextIDs) { OperatorType = operatorType; RightOperand = rightOperand; }
        public ValueComparisonType OperatorType { get; set; }
        public object RightOperand { get; set; }
    }
    [AttributeUsage(AttributeTargets.Property, AllowMultiple = true)]
    public partial class RuleUniqueValueAttribute : RuleBaseAttribute
    {
        public RuleUniqueValueAttribute(string id, string targetContextIDs) : base(id, targetContextIDs) { }
        public RuleUniqueValueAttribute(string id, string targetContextIDs, string messageTemplate) : base(id, targetContextIDs) { CustomMessageTemplate = messageTemplate; }
    }

    public partial class RuleSetValidationResultItem
    {
        public string RuleId { get; set; }
        public string ErrorMessage { get; set; }
        public object Target { get; set; }
        public ValidationState State { get; set; }
    }
    public partial class ValidationResult { }
    public partial class RuleSetValidationResult
    {
        public List<RuleSetValidationResultItem> Results { get; } = new List<RuleSetValidationResultItem>();
        public ValidationState State { get { return Results.Any(r => r.State == ValidationState.Invalid) ? ValidationState.Invalid : ValidationState.Valid; } }
        public string GetFormattedErrorMessage() { return string.Join(Environment.NewLine, Results.Where(r => r.State == ValidationState.Invalid).Select(r => r.ErrorMessage)); }
    }
    public partial class ValidationException : Exception
    {
        public ValidationException(RuleSetValidationResult result) : base(result.GetFormattedErrorMessage()) { Result = result; }
        public RuleSetValidationResult Result { get; private set; }
    }

    /// <summary>Checks the rule attributes of an object for a context.</summary>
    public partial class RuleSet
    {
        /// <summary>Evaluates a criteria string over a persistent object.</summary>
        public static Func<object, string, bool> CriteriaFits = (o, c) =>
        {
            var p = o as DevExpress.Xpo.PersistentBase;
            // A target that is not a persistent object passes every criteria here, whereas XAF
            // evaluates the criteria against any object.
            if (p == null) return true;
            var v = p.Evaluate(c);
            return v != null && !(v is DBNull) && Convert.ToBoolean(v);
        };
        /// <summary>Counts the other stored objects of the object's class with the same property value.</summary>
        public static Func<object, string, object, int> CountOthers = (o, p, v) =>
        {
            var b = o as DevExpress.Persistent.BaseImpl.BaseObject;
            if (b == null) return 0;
            return Convert.ToInt32(b.Session.Evaluate(o.GetType(), DevExpress.Data.Filtering.CriteriaOperator.Parse("Count()"),
                DevExpress.Data.Filtering.CriteriaOperator.Parse("[" + p + "] = ? And [Oid] <> ?", v, b.Oid)));
        };

        /// <summary>
        /// Only criteria, required-field, value-comparison and unique-value rules are checked.
        /// XAF's other rule attributes, such as range, string-comparison and regular-expression
        /// rules, have no counterpart in this stub.
        /// </summary>
        public RuleSetValidationResult ValidateTarget(object target, string context)
        {
            var result = new RuleSetValidationResult();
            if (target == null) return result;
            var type = target.GetType();
            foreach (RuleCriteriaAttribute rc in type.GetCustomAttributes(typeof(RuleCriteriaAttribute), true))
            {
                if (!rc.InContext(context)) continue;
                if (!string.IsNullOrEmpty(rc.TargetCriteria) && !CriteriaFits(target, rc.TargetCriteria)) continue;
                bool ok = string.IsNullOrEmpty(rc.Criteria) || CriteriaFits(target, rc.Criteria);
                // The custom template is shown exactly as written, here and for property rules
                // below. XAF fills placeholders such as {TargetPropertyName} in it, which this
                // stub does not.
                Add(result, rc, target, ok, rc.CustomMessageTemplate ?? ("\"" + rc.Id + "\" must be satisfied."));
            }
            foreach (var p in type.GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                foreach (RuleBaseAttribute r in p.GetCustomAttributes(typeof(RuleBaseAttribute), true))
                {
                    if (!r.InContext(context)) continue;
                    if (!string.IsNullOrEmpty(r.TargetCriteria) && !CriteriaFits(target, r.TargetCriteria)) continue;
                    object v; try { v = p.GetValue(target, null); } catch { continue; }
                    bool ok = true; string msg = null;
                    if (r is RuleRequiredFieldAttribute)
                    { ok = !IsEmpty(v); msg = "\"" + p.Name + "\" must not be empty."; }
                    else if (r is RuleValueComparisonAttribute)
                    {
                        var vc = (RuleValueComparisonAttribute)r;
                        if (r.SkipNullOrEmptyValues && IsEmpty(v)) continue;
                        ok = Compare(v, vc.RightOperand, vc.OperatorType); msg = "\"" + p.Name + "\" must be " + vc.OperatorType + " " + vc.RightOperand + ".";
                    }
                    else if (r is RuleUniqueValueAttribute)
                    { if (IsEmpty(v)) continue; ok = CountOthers(target, p.Name, v) == 0; msg = "\"" + p.Name + "\" must be unique."; }
                    Add(result, r, target, ok, r.CustomMessageTemplate ?? msg);
                }
            }
            return result;
        }
        static void Add(RuleSetValidationResult result, RuleBaseAttribute r, object target, bool ok, string msg)
        { result.Results.Add(new RuleSetValidationResultItem { RuleId = r.Id, Target = target, State = ok ? ValidationState.Valid : ValidationState.Invalid, ErrorMessage = msg }); }
        static bool IsEmpty(object v)
        {
            if (v == null || v is DBNull) return true;
            if (v is string) return ((string)v).Trim().Length == 0;
            if (v is DateTime) return (DateTime)v == DateTime.MinValue;
            if (v is Guid) return (Guid)v == Guid.Empty;
            return false;
        }
        static bool Compare(object left, object right, ValueComparisonType op)
        {
            if (left == null) return false;
            int c;
            try { c = Convert.ToDecimal(left).CompareTo(Convert.ToDecimal(right)); }
            catch { c = Comparer.Default.Compare(left, right); }
            switch (op)
            {
                case ValueComparisonType.Equals: return c == 0;
                case ValueComparisonType.NotEquals: return c != 0;
                case ValueComparisonType.GreaterThan: return c > 0;
                case ValueComparisonType.GreaterThanOrEqual: return c >= 0;
                case ValueComparisonType.LessThan: return c < 0;
                default: return c <= 0;
            }
        }
        public RuleSetValidationResult ValidateAllTargets(IEnumerable targets, string context)
        {
            var all = new RuleSetValidationResult();
            foreach (var t in targets) all.Results.AddRange(ValidateTarget(t, context).Results);
            return all;
        }
        /// <summary>
        /// In XAF, the object space and CriteriaEvaluationBehavior decide whether objects not yet
        /// saved count in criteria and uniqueness checks. Here the object space is ignored and that
        /// setting is never read.
        /// </summary>
        public void Validate(object objectSpace, object target, ContextIdentifier context) { Validate(target, context.ToString()); }
        public void Validate(object target, string context)
        {
            var r = ValidateTarget(target, context);
            if (r.State == ValidationState.Invalid) throw new ValidationException(r);
        }
        public void ValidateAll(IEnumerable targets, string context)
        {
            var r = ValidateAllTargets(targets, context);
            if (r.State == ValidationState.Invalid) throw new ValidationException(r);
        }
    }
    public static partial class Validator
    {
        public static RuleSet RuleSet { get; } = new RuleSet();
        /// <summary>Set by the validation module: object spaces check the rules when they save.</summary>
        public static bool ValidateOnCommit { get; set; }
    }
}

namespace DevExpress.ExpressApp.Validation
{
    public partial class ValidationModule : ModuleBase
    {
        public bool AllowValidationDetailsAccess { get; set; }
        public bool IgnoreWarningAndInformationRules { get; set; }
        public override void Setup(XafApplication application) { base.Setup(application); DevExpress.Persistent.Validation.Validator.ValidateOnCommit = true; }
    }
}
