// Stand-in for the business class library of DevExpress (DevExpress.Persistent.Base,
// DevExpress.Persistent.BaseImpl, DevExpress.Persistent.Validation, audit trail), written from this
// project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using DevExpress.Data.Filtering;
using DevExpress.Xpo;
using DevExpress.Xpo.DB;

namespace DevExpress.Persistent.Base
{
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Interface)]
    public partial class DefaultClassOptionsAttribute : Attribute { }
    [AttributeUsage(AttributeTargets.All)]
    public partial class ImageNameAttribute : Attribute { public ImageNameAttribute(string imageName) { ImageName = imageName; } public string ImageName { get; private set; } }
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field)]
    public partial class VisibleInListViewAttribute : Attribute { public VisibleInListViewAttribute(bool value) { Value = value; } public bool Value { get; private set; } }
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field)]
    public partial class VisibleInDetailViewAttribute : Attribute { public VisibleInDetailViewAttribute(bool value) { Value = value; } public bool Value { get; private set; } }
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field)]
    public partial class VisibleInLookupListViewAttribute : Attribute { public VisibleInLookupListViewAttribute(bool value) { Value = value; } public bool Value { get; private set; } }
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field)]
    public partial class ImmediatePostDataAttribute : Attribute { public ImmediatePostDataAttribute() { } public ImmediatePostDataAttribute(bool value) { } }
    [AttributeUsage(AttributeTargets.Property)]
    public partial class DataSourcePropertyAttribute : Attribute
    {
        public DataSourcePropertyAttribute(string dataSourceProperty) { DataSourceProperty = dataSourceProperty; }
        /// <summary>
        /// Both longer constructors discard the mode and criteria in this stub, so only the
        /// property name is kept; the library's attribute also keeps the null mode and the criteria
        /// to use when the data source property is null.
        /// </summary>
        public DataSourcePropertyAttribute(string dataSourceProperty, DataSourcePropertyIsNullMode mode) : this(dataSourceProperty) { }
        public DataSourcePropertyAttribute(string dataSourceProperty, DataSourcePropertyIsNullMode mode, string criteria) : this(dataSourceProperty) { }
        public string DataSourceProperty { get; private set; }
    }
    public enum DataSourcePropertyIsNullMode { SelectNothing, SelectAll, CustomCriteria }
    [AttributeUsage(AttributeTargets.Property)]
    public partial class DataSourceCriteriaAttribute : Attribute { public DataSourceCriteriaAttribute(string criteria) { Criteria = criteria; } public string Criteria { get; private set; } }
    public enum LookupEditorMode { Auto, AllItems, AllItemsWithSearch, Search }
    [AttributeUsage(AttributeTargets.Property)]
    public partial class LookupEditorModeAttribute : Attribute { public LookupEditorModeAttribute(LookupEditorMode mode) { Mode = mode; } public LookupEditorMode Mode { get; private set; } }
    [AttributeUsage(AttributeTargets.Class)]
    public partial class NavigationItemAttribute : Attribute { public NavigationItemAttribute() { } public NavigationItemAttribute(string group) { GroupName = group; } public NavigationItemAttribute(bool show) { } public string GroupName { get; private set; } }
    [AttributeUsage(AttributeTargets.Class)]
    public partial class CreatableItemAttribute : Attribute { public CreatableItemAttribute() { } public CreatableItemAttribute(bool value) { } }
    [AttributeUsage(AttributeTargets.Property)]
    public partial class FileAttachmentAttribute : Attribute { public FileAttachmentAttribute(string fileDataPropertyName) { FileDataPropertyName = fileDataPropertyName; } public string FileDataPropertyName { get; private set; } }
    [AttributeUsage(AttributeTargets.Property)]
    public partial class ExpandObjectMembersAttribute : Attribute { public ExpandObjectMembersAttribute(ExpandObjectMembers value) { } }
    public enum ExpandObjectMembers { Always, InDetailView, InListView, Never }
    [AttributeUsage(AttributeTargets.Property)]
    public partial class EditorAliasAttribute : Attribute { public EditorAliasAttribute(string alias) { } }
    [AttributeUsage(AttributeTargets.Property)]
    public partial class VisibleIndexAttribute : Attribute { public VisibleIndexAttribute(int index) { } }
    public enum PredefinedCategory { Unspecified, Edit, View, RecordEdit, Reports, Tools, ObjectsCreation, Export, Filters, Search, Save, Options, PopupActions, Menu, OpenObject }
    public partial interface IXafEntityObject { void OnCreated(); void OnSaving(); void OnLoaded(); }
    public partial interface IObjectSpaceLink { DevExpress.ExpressApp.IObjectSpace ObjectSpace { get; set; } }
    public partial interface IFileData
    {
        string FileName { get; set; }
        int Size { get; }
        void LoadFromStream(string fileName, System.IO.Stream stream);
        void SaveToStream(System.IO.Stream stream);
        void Clear();
    }
}
namespace DevExpress.Persistent.Base.General
{
    public partial interface IPersonalPhoneNumber { }
}

namespace DevExpress.Persistent.BaseImpl
{
    using DevExpress.Persistent.Base;

    /// <summary>Persistent class keyed by a Guid Oid made on construction.</summary>
    [NonPersistent]
    public partial class BaseObject : XPCustomObject
    {
        public BaseObject(Session session) : base(session) { }
        public BaseObject() { }
        Guid oid = Guid.Empty;
        [Persistent("Oid"), Key(true), Browsable(false)]
        public Guid Oid { get { return oid; } set { oid = value; } }
        public override void AfterConstruction() { base.AfterConstruction(); if (oid == Guid.Empty) oid = Guid.NewGuid(); }
        /// <summary>The value of the class's default property (DefaultProperty / XafDefaultProperty), else the class and key.</summary>
        public override string ToString()
        {
            var dp = (DefaultPropertyAttribute)Attribute.GetCustomAttribute(GetType(), typeof(DefaultPropertyAttribute), true);
            var xdp = (DevExpress.ExpressApp.DC.XafDefaultPropertyAttribute)Attribute.GetCustomAttribute(GetType(), typeof(DevExpress.ExpressApp.DC.XafDefaultPropertyAttribute), true);
            var member = ClassInfo.FindMember(xdp != null ? xdp.Name : dp != null ? dp.Name : "");
            var value = member == null ? null : member.GetValue(this);
            return value != null ? value.ToString() : base.ToString();
        }
    }

    public partial class FileData : BaseObject, IFileData
    {
        public FileData(Session session) : base(session) { }
        string fileName = "";
        byte[] content;
        public string FileName { get { return fileName; } set { SetPropertyValue("FileName", ref fileName, value); } }
        [Size(SizeAttribute.Unlimited), Delayed(true)]
        public byte[] Content { get { return content; } set { SetPropertyValue("Content", ref content, value); } }
        [NonPersistent] public int Size { get { return content == null ? 0 : content.Length; } }
        [NonPersistent] public byte[] BinaryData { get { return content; } }
        public void LoadFromStream(string fileName, System.IO.Stream stream)
        { var ms = new System.IO.MemoryStream(); stream.CopyTo(ms); FileName = fileName; Content = ms.ToArray(); }
        public void SaveToStream(System.IO.Stream stream) { if (content != null) stream.Write(content, 0, content.Length); }
        public void Clear() { FileName = ""; Content = null; }
        public override string ToString() { return FileName; }
    }
    public partial class FileAttachmentBase : BaseObject
    {
        public FileAttachmentBase(Session session) : base(session) { }
        FileData file;
        [Aggregated]
        public FileData File { get { return file; } set { SetPropertyValue("File", ref file, value); } }
    }

    public partial class Event : BaseObject
    {
        public Event(Session session) : base(session) { }
        string subject; DateTime startOn; DateTime endOn; string description;
        public string Subject { get { return subject; } set { SetPropertyValue("Subject", ref subject, value); } }
        public DateTime StartOn { get { return startOn; } set { SetPropertyValue("StartOn", ref startOn, value); } }
        public DateTime EndOn { get { return endOn; } set { SetPropertyValue("EndOn", ref endOn, value); } }
        [Size(SizeAttribute.Unlimited)] public string Description { get { return description; } set { SetPropertyValue("Description", ref description, value); } }
    }
    public partial class Task : BaseObject
    {
        public Task(Session session) : base(session) { }
        string subject; DateTime dueDate; string description;
        public string Subject { get { return subject; } set { SetPropertyValue("Subject", ref subject, value); } }
        public DateTime DueDate { get { return dueDate; } set { SetPropertyValue("DueDate", ref dueDate, value); } }
        [Size(SizeAttribute.Unlimited)] public string Description { get { return description; } set { SetPropertyValue("Description", ref description, value); } }
    }

    /// <summary>A stored analysis: a name, the class it reads and its criteria.</summary>
    public partial class Analysis : BaseObject
    {
        public Analysis(Session session) : base(session) { }
        string name; string objectTypeName; string criteria;
        public string Name { get { return name; } set { SetPropertyValue("Name", ref name, value); } }
        public string ObjectTypeName { get { return objectTypeName; } set { SetPropertyValue("ObjectTypeName", ref objectTypeName, value); } }
        [Size(SizeAttribute.Unlimited)] public string Criteria { get { return criteria; } set { SetPropertyValue("Criteria", ref criteria, value); } }
    }

    /// <summary>A stored report: its layout, its name and the class it lists.</summary>
    public partial class ReportData : BaseObject
    {
        public ReportData(Session session) : base(session) { }
        string name; byte[] content; string dataTypeName; bool isInplaceReport;
        public string Name { get { return name; } set { SetPropertyValue("Name", ref name, value); } }
        public string ReportName { get { return Name; } set { Name = value; } }
        [Size(SizeAttribute.Unlimited)] public byte[] Content { get { return content; } set { SetPropertyValue("Content", ref content, value); } }
        public string DataTypeName { get { return dataTypeName; } set { SetPropertyValue("DataTypeName", ref dataTypeName, value); } }
        public bool IsInplaceReport { get { return isInplaceReport; } set { SetPropertyValue("IsInplaceReport", ref isInplaceReport, value); } }
        [NonPersistent] public Guid OID { get { return Oid; } }
        [NonPersistent] public Type DataType { get { return string.IsNullOrEmpty(dataTypeName) ? null : DevExpress.ExpressApp.XafTypesInfo.Instance.FindTypeInfo(dataTypeName)?.Type; } set { DataTypeName = value == null ? null : value.FullName; } }
        [NonPersistent] public Type ParametersObjectType { get; set; }
        public virtual DevExpress.XtraReports.UI.XtraReport LoadReport(DevExpress.ExpressApp.IObjectSpace objectSpace)
        {
            var r = new DevExpress.ExpressApp.Reports.XafReport { ObjectSpace = objectSpace, ReportName = Name };
            if (content != null) r.LoadLayout(new System.IO.MemoryStream(content));
            if (DataType != null) r.DataType = DataType;
            return r;
        }
        public virtual void SaveReport(DevExpress.XtraReports.UI.XtraReport report)
        {
            var ms = new System.IO.MemoryStream(); report.SaveLayout(ms); Content = ms.ToArray();
            var x = report as DevExpress.ExpressApp.Reports.XafReport;
            if (x != null) { Name = x.ReportName; if (x.DataType != null) DataTypeName = x.DataType.FullName; }
        }
        public override string ToString() { return Name; }
    }
    public partial class ReportDataV2 : BaseObject
    {
        public ReportDataV2(Session session) : base(session) { }
        string displayName; byte[] content; string dataTypeName; string predefinedReportTypeName;
        public string DisplayName { get { return displayName; } set { SetPropertyValue("DisplayName", ref displayName, value); } }
        [Size(SizeAttribute.Unlimited)] public byte[] Content { get { return content; } set { SetPropertyValue("Content", ref content, value); } }
        public string DataTypeName { get { return dataTypeName; } set { SetPropertyValue("DataTypeName", ref dataTypeName, value); } }
        public string PredefinedReportTypeName { get { return predefinedReportTypeName; } set { SetPropertyValue("PredefinedReportTypeName", ref predefinedReportTypeName, value); } }
        [NonPersistent] public Type PredefinedReportType { get { return string.IsNullOrEmpty(predefinedReportTypeName) ? null : Type.GetType(predefinedReportTypeName); } set { PredefinedReportTypeName = value == null ? null : value.AssemblyQualifiedName; } }
        [NonPersistent] public Type ParametersObjectType { get; set; }
        [NonPersistent] public bool IsPredefined { get { return predefinedReportTypeName != null; } }
        public override string ToString() { return DisplayName; }
    }

    /// <summary>One change the audit trail records for an object.</summary>
    public partial class AuditDataItemPersistent : BaseObject
    {
        public AuditDataItemPersistent(Session session) : base(session) { }
        DateTime modifiedOn; string operationType; string propertyName; string oldValue; string newValue; string userName; Guid auditedObject;
        public DateTime ModifiedOn { get { return modifiedOn; } set { SetPropertyValue("ModifiedOn", ref modifiedOn, value); } }
        public string OperationType { get { return operationType; } set { SetPropertyValue("OperationType", ref operationType, value); } }
        public string PropertyName { get { return propertyName; } set { SetPropertyValue("PropertyName", ref propertyName, value); } }
        [Size(1024)] public string OldValue { get { return oldValue; } set { SetPropertyValue("OldValue", ref oldValue, value); } }
        [Size(1024)] public string NewValue { get { return newValue; } set { SetPropertyValue("NewValue", ref newValue, value); } }
        public string UserName { get { return userName; } set { SetPropertyValue("UserName", ref userName, value); } }
        /// <summary>
        /// This stub ties an audit record to its object by the object's Guid Oid. In the library,
        /// AuditedObject is a reference to an AuditedObjectWeakReference object, which holds the
        /// audited object's type and key.
        /// </summary>
        public Guid AuditedObject { get { return auditedObject; } set { SetPropertyValue("AuditedObject", ref auditedObject, value); } }
    }
    public static partial class AuditedObjectWeakReference
    {
        public static XPCollection<AuditDataItemPersistent> GetAuditTrail(Session session, object obj)
        {
            var b = obj as BaseObject;
            return new XPCollection<AuditDataItemPersistent>(session, CriteriaOperator.Parse("AuditedObject = ?", b == null ? Guid.Empty : b.Oid));
        }
    }
}
namespace DevExpress.Persistent.BaseImpl.VariantValueCriteriaEvaluator { }
namespace DevExpress.Persistent.AuditTrail
{
    public partial interface IAuditTimestampStrategy
    {
        DateTime GetTimestamp(DevExpress.Persistent.AuditTrail.AuditDataItem item);
        void OnBeginSaveTransaction(Session session);
    }
    public partial class AuditDataItem
    {
        public object AuditObject { get; set; }
        public string PropertyName { get; set; }
        public object OldValue { get; set; }
        public object NewValue { get; set; }
        public DateTime ModifiedOn { get; set; }
    }
    public partial class AuditTrailService
    {
        public static AuditTrailService Instance { get; } = new AuditTrailService();
        public IAuditTimestampStrategy TimestampStrategy { get; set; }
    }
}

namespace DevExpress.Persistent.BaseImpl
{
    public partial class ReportDataV2 : DevExpress.ExpressApp.ReportsV2.IReportDataV2 { }
}
