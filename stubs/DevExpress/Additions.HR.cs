// Stand-in for the parts of DevExpress that only HR (008_HR) calls and the other stand-in files do
// not cover, written from HR's calls: the default-property attribute of the types info
// (DevExpress.ExpressApp.DC), a localized message with arguments (DevExpress.ExpressApp.Utils) and
// a stored procedure called without parameters (DevExpress.Xpo).
using System;

namespace DevExpress.ExpressApp.DC
{
    /// <summary>
    /// Names the property that represents an object of the class in captions and lookups, as
    /// System.ComponentModel.DefaultPropertyAttribute does (MonthlyVariables: SalaryMonth).
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Interface, Inherited = true)]
    public sealed class XafDefaultPropertyAttribute : Attribute
    {
        public XafDefaultPropertyAttribute(string name) { Name = name; }
        public string Name { get; private set; }
    }
}

namespace DevExpress.ExpressApp.Utils
{
    public partial class CaptionHelper
    {
        /// <summary>
        /// The text of a localization item with its placeholders ({0}, {1}...) filled from args
        /// (HrEmployee: HasAllowanceForSameCadre with the cadre's name).
        /// </summary>
        public static string GetLocalizedText(string group, string itemName, params object[] args)
        {
            string text = GetLocalizedText(group, itemName);
            return args == null || args.Length == 0 ? text : string.Format(text, args);
        }
    }
}

namespace DevExpress.Xpo
{
    public partial class Session
    {
        /// <summary>
        /// Runs a stored procedure that takes no parameters (AddBounsesForEmps,
        /// AllowOrNotOfCreateNewObject, PromotSelectedEmployees...). Visual Basic finds no single
        /// best overload among the two ParamArray forms for a call with the name alone, so this
        /// form takes it.
        /// </summary>
        public DevExpress.Xpo.DB.SelectedData ExecuteSproc(string sprocName)
        {
            return ExecuteSproc(sprocName, new DevExpress.Data.Filtering.OperandValue[0]);
        }
    }
}
