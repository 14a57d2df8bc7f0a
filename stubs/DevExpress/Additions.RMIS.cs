// Stand-in additions for DevExpress members that the revenue part (RMIS) calls and the other
// stand-in files lack: named query parameters, the objects and count of a collection source, a
// view's tag, dashboard items, and the stored-report helpers of ReportsV2. Written from this
// project's calls.
using System;
using System.Collections;
using System.Linq;
using DevExpress.Data.Filtering;
using DevExpress.Xpo;
using DevExpress.Xpo.DB;

namespace DevExpress.Xpo
{
    public partial class Session
    {
        /// <summary>Runs the SQL with its parameters, given in the order of their names (@p0, @p1…).</summary>
        public SelectedData ExecuteQuery(string sql, QueryParameterCollection parameters, string[] parameterNames)
        {
            return ExecuteQuery(sql, parameters);
        }
    }
}

namespace DevExpress.ExpressApp
{
    public partial class CollectionSourceBase
    {
        /// <summary>The number of objects the source holds under its criteria.</summary>
        public int GetCount() { var list = List; return list == null ? 0 : list.Count; }
    }

    public partial class CollectionSource
    {
        /// <summary>The objects of the source's type in its object space that meet all its criteria.</summary>
        public override IList List
        {
            get
            {
                if (ObjectSpace == null || ObjectTypeInfoType == null) return null;
                var criteria = Criteria.Values.Where(c => !ReferenceEquals(c, null)).ToArray();
                CriteriaOperator combined = criteria.Length == 0 ? null : criteria.Length == 1 ? criteria[0] : CriteriaOperator.And(criteria);
                return ObjectSpace.GetObjects(ObjectTypeInfoType, combined);
            }
        }
    }

    public partial class View
    {
        /// <summary>Any object the code keeps with the view.</summary>
        public object Tag { get; set; }
    }
}

namespace DevExpress.ExpressApp.Editors
{
    /// <summary>A dashboard's item: a frame that shows a view of its own.</summary>
    public partial class DashboardViewItem : ViewItem
    {
        public DashboardViewItem(Type objectType, string id) : base(objectType, id) { }
        public Frame Frame { get; set; }
        /// <summary>Creates the controls of the frame's view and takes its control as the item's.</summary>
        public void CreateControl()
        {
            if (Frame != null && Frame.View != null)
            {
                if (!Frame.View.IsControlCreated) Frame.View.CreateControls();
                Control = Frame.View.Control;
            }
            RaiseControlCreated();
        }
    }
}

namespace DevExpress.ExpressApp.ReportsV2
{
    /// <summary>A stored report (ReportDataV2).</summary>
    public partial interface IReportDataV2 { }

    /// <summary>Makes the object spaces that stored reports are read from.</summary>
    public partial interface IReportObjectSpaceProvider
    {
        IObjectSpace CreateObjectSpace(Type type);
    }

    /// <summary>Object spaces of the application the reports module was set up with.</summary>
    public partial class ApplicationReportObjectSpaceProvider : IReportObjectSpaceProvider
    {
        readonly XafApplication application;
        public ApplicationReportObjectSpaceProvider(XafApplication application) { this.application = application; }
        public IObjectSpace CreateObjectSpace(Type type) { return application.CreateObjectSpace(type); }
    }

    public static partial class ReportDataProvider
    {
        public static IReportObjectSpaceProvider ReportObjectSpaceProvider { get; set; }
    }

    public partial class ReportsStorage
    {
        public string GetReportContainerHandle(IReportDataV2 reportData) { return GetReportContainerHandle(reportData as DevExpress.Persistent.BaseImpl.ReportDataV2); }
    }

    /// <summary>Prepares a stored report's data before it is printed without a preview. The
    /// stand-in's reports read their data when the document is made, so nothing is left to do.</summary>
    public partial class ReportDataSourceHelper
    {
        public void SetupBeforePrint(DevExpress.XtraReports.UI.XtraReport report) { }
    }

    public partial class ReportsModuleV2
    {
        public ReportDataSourceHelper ReportsDataSourceHelper { get; } = new ReportDataSourceHelper();
        /// <summary>Stored reports are read through the application's object spaces.</summary>
        public override void Setup(XafApplication application)
        {
            base.Setup(application);
            ReportDataProvider.ReportObjectSpaceProvider = new ApplicationReportObjectSpaceProvider(application);
        }
    }
}

namespace DevExpress.Persistent.BaseImpl
{
    public partial class ReportDataV2 : DevExpress.ExpressApp.ReportsV2.IReportDataV2 { }
}
