// Stand-in for the application framework's editors, system module, updating, ORM object space,
// reports, conditional appearance and the other modules of DevExpress (DevExpress.ExpressApp.*),
// written from this project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using DevExpress.Data.Filtering;
using DevExpress.ExpressApp.DC;
using DevExpress.Xpo;
using DevExpress.Xpo.DB;

namespace DevExpress.ExpressApp.Editors
{
    public enum ViewItemVisibility { Show, Hide, ShowEmptySpace }
    public abstract partial class ViewItem
    {
        protected ViewItem(Type objectType, string id) { ObjectType = objectType; Id = id; }
        public string Id { get; set; }
        public Type ObjectType { get; set; }
        public object Control { get; set; }
        public string Caption { get; set; }
        public View View { get; set; }
        public object CurrentObject { get; set; }
        public event EventHandler ControlCreated;
        public virtual void Refresh() { }
        protected void RaiseControlCreated() { if (ControlCreated != null) ControlCreated(this, EventArgs.Empty); }
        internal void RaiseControlCreatedInternal() { RaiseControlCreated(); }
    }
    public abstract partial class PropertyEditor : ViewItem
    {
        /// <summary>
        /// The model argument is ignored and Id stays null here. The library's property editor
        /// takes its Id from the model item it is given.
        /// </summary>
        protected PropertyEditor(Type objectType, object model) : base(objectType, null) { }
        public string PropertyName { get; set; }
        public object PropertyValue { get; set; }
        public bool AllowEdit { get; set; } = true;
        public IMemberInfo MemberInfo { get; set; }
        /// <summary>
        /// Never raised by this stub, which stores no values. The library raises it after the
        /// editor writes its value to the object.
        /// </summary>
        public event EventHandler ValueStored;
        /// <summary>
        /// ReadValue and WriteValue are empty in this stub. In the library they move the value
        /// between the object's member and the editor's control.
        /// </summary>
        public virtual void ReadValue() { }
        public virtual void WriteValue() { }
    }
    public partial class ListPropertyEditor : PropertyEditor
    {
        public ListPropertyEditor(Type objectType, object model) : base(objectType, model) { }
        public ListView ListView { get; set; }
        public Frame Frame { get; set; }
    }
    public abstract partial class ListEditor
    {
        public object Control { get; set; }
        public IList SelectedObjects { get; set; } = new ArrayList();
        public object FocusedObject { get; set; }
        public virtual void Refresh() { }
    }
    public partial class ActionContainerViewItem : ViewItem { public ActionContainerViewItem(string id) : base(null, id) { } }
    public partial class ControlViewItem : ViewItem { public ControlViewItem(string id, object control) : base(null, id) { Control = control; } }
    public partial class StaticText : ViewItem { public StaticText(Type t, string id) : base(t, id) { } public string Text { get; set; } }
}

namespace DevExpress.ExpressApp.SystemModule
{
    public partial class SystemModule : ModuleBase { }
    public partial class ListViewProcessCurrentObjectController : ViewController<ListView>
    {
        /// <summary>The action opens the current object as a double-click does (F6 in FundAccountingSysModuleWin's lists runs it).</summary>
        public ListViewProcessCurrentObjectController()
        {
            ProcessCurrentObjectAction.Execute += (s, e) => { var app = Application as DevExpress.ExpressApp.Win.WinApplication; if (app != null && View != null) DevExpress.ExpressApp.Win.WinWindow.ProcessCurrentObject(app, Frame, View); };
        }
        public event EventHandler<CustomProcessListViewSelectedItemEventArgs> CustomProcessSelectedItem;
        public DevExpress.ExpressApp.Actions.SimpleAction ProcessCurrentObjectAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "ListViewShowObject", "ListView");
        /// <summary>Opens the current object: the project's handler may take over.</summary>
        public void ProcessCurrentObject()
        {
            var args = new CustomProcessListViewSelectedItemEventArgs(new DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs(ProcessCurrentObjectAction, View == null ? null : View.CurrentObject));
            // Only raises the event here. When no handler sets Handled, the library goes on to
            // open the current object, which this stub does not do.
            if (CustomProcessSelectedItem != null) CustomProcessSelectedItem(this, args);
        }
    }
    public partial class CustomProcessListViewSelectedItemEventArgs : HandledEventArgs
    {
        public CustomProcessListViewSelectedItemEventArgs(DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs args) { InnerArgs = args; }
        public DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs InnerArgs { get; private set; }
    }
    public partial class ObjectCreatedEventArgs : EventArgs
    {
        public ObjectCreatedEventArgs(object createdObject, IObjectSpace objectSpace) { CreatedObject = createdObject; ObjectSpace = objectSpace; }
        public object CreatedObject { get; private set; }
        public IObjectSpace ObjectSpace { get; private set; }
    }
    public partial class ObjectCreatingEventArgs : CancelEventArgs { public Type ObjectType { get; set; } public IObjectSpace ObjectSpace { get; set; } public object NewObject { get; set; } public bool ShowDetailView { get; set; } = true; }
    public partial class CollectDescendantTypesEventArgs : EventArgs { public List<Type> Types { get; } = new List<Type>(); }
    public partial class CollectTypesEventArgs : EventArgs { public List<Type> Types { get; } = new List<Type>(); }
    public partial class NewObjectViewController : ViewController
    {
        public event EventHandler<ObjectCreatedEventArgs> ObjectCreated;
        public event EventHandler<ObjectCreatingEventArgs> ObjectCreating;
        public event EventHandler<CollectTypesEventArgs> CollectDescendantTypes;
        public event EventHandler<CollectTypesEventArgs> CollectCreatableItemTypes;
        public DevExpress.ExpressApp.Actions.SingleChoiceAction NewObjectAction { get; } = new DevExpress.ExpressApp.Actions.SingleChoiceAction(null, "New", "ObjectsCreation");
        /// <summary>Creates an object of the view's type and lets the project's handlers fill it.</summary>
        public object CreateObject(Type type) { return CreateObject(type, ObjectSpace); }
        /// <summary>Creates the object in the given object space (a root list's New gets an object space of its own).</summary>
        public object CreateObject(Type type, IObjectSpace os)
        {
            // Goes straight to the object space. ObjectCreating is never raised here, and neither
            // CollectDescendantTypes nor CollectCreatableItemTypes is raised anywhere in this
            // stub. The library raises ObjectCreating before it creates the object, so a handler
            // can cancel the creation or supply the new object.
            var obj = os.CreateObject(type);
            if (ObjectCreated != null) ObjectCreated(this, new ObjectCreatedEventArgs(obj, os));
            return obj;
        }
    }
    public partial class DeleteObjectsViewController : ViewController
    {
        public DeleteObjectsViewController() { DeleteAction.Execute += (s, e) => Delete(e); }
        public DevExpress.ExpressApp.Actions.SimpleAction DeleteAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "Delete", "Edit");
        /// <summary>Deletes the selected objects and saves.</summary>
        protected virtual void Delete(DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs args)
        {
            var os = View == null ? null : View.ObjectSpace;
            if (os == null) return;
            // Deletes at once, without the confirmation prompt the library's Delete action shows
            // first.
            foreach (var o in args.SelectedObjects.Cast<object>().ToList()) os.Delete(o);
            os.CommitChanges();
        }
    }
    /// <summary>
    /// Link and Unlink on a nested list of an association the master does not aggregate: Link
    /// adds the objects chosen in a popup list (those not in the collection yet), Unlink takes the
    /// selected ones out of it.
    /// </summary>
    public partial class LinkUnlinkController : ViewController
    {
        public LinkUnlinkController()
        {
            TargetViewType = ViewType.ListView; TargetViewNesting = Nesting.Nested;
            LinkAction.Caption = "Link"; UnlinkAction.Caption = "Unlink";
            UnlinkAction.SelectionDependencyType = DevExpress.ExpressApp.Actions.SelectionDependencyType.RequireMultipleObjects;
            RegisterActions(LinkAction, UnlinkAction);
            LinkAction.CustomizePopupWindowParams += (s, e) =>
            {
                var type = Source.ObjectTypeInfoType;
                var os = Application.CreateObjectSpace();
                var cs = Application.CreateCollectionSource(os, type, Application.FindLookupListViewId(type));
                var keys = Source.List.Cast<object>().Select(o => ObjectSpace.GetKeyValue(o)).Where(k => k != null).ToList();
                if (keys.Count > 0) cs.Criteria["Linked"] = new NotOperator(new InOperator("Oid", keys));
                // the objects the collection's DataSourceProperty offers, where it names one
                var dsp = Source.MemberInfo.FindAttribute<DevExpress.Persistent.Base.DataSourcePropertyAttribute>();
                var offered = dsp == null || Source.MasterObject == null ? null : XafTypesInfo.Instance.FindTypeInfo(Source.MasterObject.GetType()).FindMember(dsp.DataSourceProperty);
                var objects = offered == null ? null : offered.GetValue(Source.MasterObject) as IEnumerable;
                if (objects != null) cs.Criteria["DataSourceProperty"] = new InOperator("Oid", objects.Cast<object>().Select(o => ObjectSpace.GetKeyValue(o)).ToList());
                e.View = Application.CreateListView(Application.FindLookupListViewId(type), cs, false);
            };
            LinkAction.Execute += (s, e) => { foreach (var o in e.PopupWindowViewSelectedObjects.Cast<object>().ToList()) Source.AddToMaster(ObjectSpace.GetObject(o)); ObjectSpace.SetModified(Source.MasterObject); };
            UnlinkAction.Execute += (s, e) =>
            {
                foreach (var o in e.SelectedObjects.Cast<object>().ToList()) Source.RemoveFromMaster(o);
                ObjectSpace.SetModified(Source.MasterObject);
                // the list drops the rows at once: its current and selected objects move to the remaining ones
                var lv = View as ListView;
                if (lv != null && lv.Editor != null) lv.Editor.Refresh();
            };
        }
        public DevExpress.ExpressApp.Actions.PopupWindowShowAction LinkAction { get; } = new DevExpress.ExpressApp.Actions.PopupWindowShowAction(null, "Link", "Link");
        public DevExpress.ExpressApp.Actions.SimpleAction UnlinkAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "Unlink", "Link");
        DevExpress.ExpressApp.Win.MemberCollectionSource Source { get { var lv = View as ListView; return lv == null ? null : lv.CollectionSource as DevExpress.ExpressApp.Win.MemberCollectionSource; } }
        protected override bool FitsView(View view)
        {
            var lv = view as ListView;
            var source = lv == null ? null : lv.CollectionSource as DevExpress.ExpressApp.Win.MemberCollectionSource;
            return base.FitsView(view) && source != null && source.MemberInfo.FindAttribute<AssociationAttribute>() != null && source.MemberInfo.FindAttribute<AggregatedAttribute>() == null;
        }
    }
    public partial class ModificationsController : ViewController
    {
        public DevExpress.ExpressApp.Actions.SimpleAction SaveAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "Save", "Save");
        public DevExpress.ExpressApp.Actions.SimpleAction SaveAndCloseAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "SaveAndClose", "Save");
        public DevExpress.ExpressApp.Actions.SimpleAction SaveAndNewAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "SaveAndNew", "Save");
        public DevExpress.ExpressApp.Actions.SimpleAction CancelAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "Cancel", "Save");
        public ModificationsHandlingMode ModificationsHandlingMode { get; set; }
    }
    public partial class DetailViewController : ViewController<DetailView>
    {
        public DevExpress.ExpressApp.Actions.SimpleAction SaveAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "Save", "Save");
        public DevExpress.ExpressApp.Actions.SimpleAction SaveAndCloseAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "SaveAndClose", "Save");
        public DevExpress.ExpressApp.Actions.SimpleAction SaveAndNewAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "SaveAndNew", "Save");
    }
    public enum ModificationsHandlingMode { AutoCommit, AutoRollback, Confirmation }
    public partial class RefreshController : ViewController
    {
        public DevExpress.ExpressApp.Actions.SimpleAction RefreshAction { get; } = new DevExpress.ExpressApp.Actions.SimpleAction(null, "Refresh", "View");
    }
    public partial class ExportController : ViewController
    {
        public DevExpress.ExpressApp.Actions.SingleChoiceAction ExportAction { get; } = new DevExpress.ExpressApp.Actions.SingleChoiceAction(null, "Export", "Export");
    }
    public partial class ShowNavigationItemController : WindowController
    {
        public DevExpress.ExpressApp.Actions.SingleChoiceAction ShowNavigationItemAction { get; } = new DevExpress.ExpressApp.Actions.SingleChoiceAction(null, "ShowNavigationItem", "ViewsNavigation");
        public event EventHandler<NavigationItemCreatedEventArgs> NavigationItemCreated;
        public event EventHandler ItemsInitialized;
        public void RaiseNavigationItemCreated(DevExpress.ExpressApp.Actions.ChoiceActionItem item) { if (NavigationItemCreated != null) NavigationItemCreated(this, new NavigationItemCreatedEventArgs(item)); }
        public void RaiseItemsInitialized() { if (ItemsInitialized != null) ItemsInitialized(this, EventArgs.Empty); }
    }
    public partial class NavigationItemCreatedEventArgs : EventArgs
    {
        public NavigationItemCreatedEventArgs(DevExpress.ExpressApp.Actions.ChoiceActionItem item) { NavigationItem = item; }
        public DevExpress.ExpressApp.Actions.ChoiceActionItem NavigationItem { get; private set; }
        public DevExpress.ExpressApp.Model.IModelNavigationItem ModelNavigationItem { get; set; }
    }
    public partial class FilterController : ViewController { }
    public partial class ObjectMethodActionsViewController : ViewController { }
}

namespace DevExpress.ExpressApp.Updating
{
    public partial class ModuleUpdater
    {
        public static readonly ModuleUpdater[] EmptyModuleUpdaters = new ModuleUpdater[0];
        public ModuleUpdater(IObjectSpace objectSpace, Version currentDBVersion) { ObjectSpace = objectSpace; CurrentDBVersion = currentDBVersion; }
        protected IObjectSpace ObjectSpace { get; private set; }
        protected Version CurrentDBVersion { get; private set; }
        public virtual void UpdateDatabaseBeforeUpdateSchema() { }
        public virtual void UpdateDatabaseAfterUpdateSchema() { }
        /// <summary>Runs a SQL statement on the object space's database.</summary>
        protected int ExecuteNonQueryCommand(string commandText, bool silent)
        {
            try { return Session.ExecuteNonQuery(commandText); }
            catch { if (!silent) throw; return -1; }
        }
        protected object ExecuteScalarCommand(string commandText, bool silent)
        {
            try { return Session.ExecuteScalar(commandText); }
            catch { if (!silent) throw; return null; }
        }
        Session Session { get { return ((DevExpress.ExpressApp.Xpo.XPObjectSpace)ObjectSpace).Session; } }
    }
    /// <summary>Creates the schema and runs every module's updaters.</summary>
    public partial class DatabaseUpdater
    {
        readonly IObjectSpaceProvider provider; readonly IEnumerable<ModuleBase> modules;
        public DatabaseUpdater(IObjectSpaceProvider provider, IEnumerable<ModuleBase> modules) { this.provider = provider; this.modules = modules; }
        public void Update()
        {
            // The schema is updated before any updater's UpdateDatabaseBeforeUpdateSchema runs
            // here. The library calls that method first and updates the schema between the two
            // updater passes.
            provider.UpdateSchema();
            var os = provider.CreateUpdatingObjectSpace(true);
            // Every updater gets version 0.0 here. The library passes the database version
            // recorded for the module, so an updater that compares CurrentDBVersion to skip
            // finished steps runs all of them on each update in this stub.
            var updaters = modules.SelectMany(m => m.GetModuleUpdaters(os, new Version(0, 0)) ?? ModuleUpdater.EmptyModuleUpdaters).ToList();
            foreach (var u in updaters) u.UpdateDatabaseBeforeUpdateSchema();
            foreach (var u in updaters) { u.UpdateDatabaseAfterUpdateSchema(); }
            os.CommitChanges();
        }
    }
}

namespace DevExpress.ExpressApp.ConditionalAppearance
{
    public partial class ConditionalAppearanceModule : ModuleBase { }
    public enum AppearanceItemType { ViewItem, Action, LayoutItem }
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Property | AttributeTargets.Method, AllowMultiple = true)]
    public partial class AppearanceAttribute : Attribute
    {
        public AppearanceAttribute(string id) { Id = id; }
        public AppearanceAttribute(string id, string criteria) { Id = id; Criteria = criteria; }
        public AppearanceAttribute(string id, DevExpress.ExpressApp.ConditionalAppearance.AppearanceItemType appearanceItemType, string criteria) { Id = id; AppearanceItemType = appearanceItemType.ToString(); Criteria = criteria; }
        public string Id { get; set; }
        public string AppearanceItemType { get; set; }
        public string TargetItems { get; set; }
        public string Context { get; set; }
        public string Criteria { get; set; }
        bool? enabled; DevExpress.ExpressApp.Editors.ViewItemVisibility? visibility;
        /// <summary>Enables or disables the target items (a rule that does not set it leaves them as they are).</summary>
        public bool Enabled { get { return enabled ?? true; } set { enabled = value; } }
        internal bool? EnabledSet { get { return enabled; } }
        internal DevExpress.ExpressApp.Editors.ViewItemVisibility? VisibilitySet { get { return visibility; } }
        public int Priority { get; set; }
        public string BackColor { get; set; }
        public string FontColor { get; set; }
        public System.Drawing.FontStyle FontStyle { get; set; }
        public DevExpress.ExpressApp.Editors.ViewItemVisibility Visibility { get { return visibility ?? DevExpress.ExpressApp.Editors.ViewItemVisibility.Show; } set { visibility = value; } }
        public string Method { get; set; }
    }
}
namespace DevExpress.Persistent.ConditionalAppearance { }

namespace DevExpress.ExpressApp.ConditionalAppearance
{
    /// <summary>
    /// The Appearance rules of a class (on the class, or on a property for that property) that
    /// enable, disable or hide a view's items and actions for an object: of the rules whose context
    /// and criteria fit, the one of the highest priority that sets the value decides.
    /// </summary>
    public static partial class AppearanceRules
    {
        static readonly Dictionary<Type, List<KeyValuePair<AppearanceAttribute, string>>> rules = new Dictionary<Type, List<KeyValuePair<AppearanceAttribute, string>>>();
        static List<KeyValuePair<AppearanceAttribute, string>> Rules(Type t)
        {
            List<KeyValuePair<AppearanceAttribute, string>> list;
            lock (rules) if (!rules.TryGetValue(t, out list)) rules[t] = list = ReadRules(t).ToList();
            return list;
        }
        static IEnumerable<KeyValuePair<AppearanceAttribute, string>> ReadRules(Type t)
        {
            foreach (AppearanceAttribute a in t.GetCustomAttributes(typeof(AppearanceAttribute), true)) yield return new KeyValuePair<AppearanceAttribute, string>(a, null);
            foreach (var p in t.GetProperties(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Instance))
                foreach (AppearanceAttribute a in p.GetCustomAttributes(typeof(AppearanceAttribute), true)) yield return new KeyValuePair<AppearanceAttribute, string>(a, p.Name);
        }
        static bool Targets(AppearanceAttribute a, string own, string kind, string item)
        {
            if ((a.AppearanceItemType ?? "ViewItem") != kind) return false;
            var targets = string.IsNullOrEmpty(a.TargetItems) ? own : a.TargetItems;
            return targets != null && targets.Split(',', ';').Select(x => x.Trim()).Any(x => x == "*" && kind == "ViewItem" || x == item);
        }
        static bool InContext(AppearanceAttribute a, View view)
        {
            if (string.IsNullOrEmpty(a.Context)) return true;
            return a.Context.Split(';', ',').Select(x => x.Trim()).Any(x => x == "Any" || x == "DetailView" && view is DetailView || x == "ListView" && view is ListView || x == view.Id);
        }
        static bool Fits(AppearanceAttribute a, object obj)
        {
            if (string.IsNullOrEmpty(a.Criteria)) return true;
            try { return DevExpress.Data.Filtering.Helpers.CriteriaEvaluator.Fit(CriteriaOperator.Parse(a.Criteria), obj); } catch { return false; }
        }
        static IEnumerable<AppearanceAttribute> Fitting(object obj, View view, string kind, string item)
        {
            if (obj == null || view == null) return Enumerable.Empty<AppearanceAttribute>();
            return Rules(obj.GetType()).Where(r => Targets(r.Key, r.Value, kind, item) && InContext(r.Key, view) && Fits(r.Key, obj)).Select(r => r.Key).OrderByDescending(a => a.Priority).ToList();
        }
        /// <summary>False when a rule disables the item (kind "ViewItem" or "Action") for the object, True when one enables it, Nothing when none decides.</summary>
        public static bool? Enabled(object obj, View view, string kind, string item)
        {
            var a = Fitting(obj, view, kind, item).FirstOrDefault(r => r.EnabledSet != null);
            return a == null ? null : a.EnabledSet;
        }
        /// <summary>True when a rule hides the item for the object (Hide, ShowEmptySpace), False when one shows it, Nothing when none decides.</summary>
        public static bool? Hidden(object obj, View view, string kind, string item)
        {
            var a = Fitting(obj, view, kind, item).FirstOrDefault(r => r.VisibilitySet != null);
            return a == null ? (bool?)null : a.VisibilitySet != DevExpress.ExpressApp.Editors.ViewItemVisibility.Show;
        }
        /// <summary>Whether the rules leave the action of the view's current object enabled and shown.</summary>
        public static bool ActionAllowed(string actionId, View view)
        {
            var obj = view == null ? null : view.CurrentObject;
            return Enabled(obj, view, "Action", actionId) != false && Hidden(obj, view, "Action", actionId) != true;
        }
    }
}

namespace DevExpress.ExpressApp.Xpo
{
    /// <summary>The object space over an ORM session.</summary>
    public partial class XPObjectSpace : IObjectSpace
    {
        public XPObjectSpace(UnitOfWork unitOfWork, ITypesInfo typesInfo) { Session = unitOfWork; TypesInfo = typesInfo; }
        public XPObjectSpace(ITypesInfo typesInfo, object xpoTypeInfoSource, Func<UnitOfWork> createUnitOfWork) { Session = createUnitOfWork(); TypesInfo = typesInfo; }
        public UnitOfWork Session { get; private set; }
        public ITypesInfo TypesInfo { get; private set; }
        /// <summary>The object space of the database update: the updaters' objects are not validated.</summary>
        public bool IsUpdating { get; set; }
        public event EventHandler Committed;
        public event EventHandler<CancelEventArgs> Committing;
        public event EventHandler<ObjectChangedEventArgs> ObjectChanged;
        public event EventHandler<ObjectManipulatingEventArgs> ObjectSaving;
        public event EventHandler<ObjectManipulatingEventArgs> ObjectSaved;
        public event EventHandler<ObjectsManipulatingEventArgs> ObjectDeleted;
        public event EventHandler Reloaded;
        public event EventHandler RefreshingEventStub;
        bool modified;
        public bool IsModified { get { return modified; } }
        public T CreateObject<T>() { return (T)CreateObject(typeof(T)); }
        public object CreateObject(Type type) { modified = true; return Activator.CreateInstance(type, Session); }
        public T FindObject<T>(CriteriaOperator criteria) { return (T)FindObject(typeof(T), criteria, false); }
        public T FindObject<T>(CriteriaOperator criteria, bool inTransaction) { return (T)FindObject(typeof(T), criteria, inTransaction); }
        public object FindObject(Type type, CriteriaOperator criteria) { return FindObject(type, criteria, false); }
        public object FindObject(Type type, CriteriaOperator criteria, bool inTransaction) { return Session.FindObject(inTransaction ? PersistentCriteriaEvaluationBehavior.InTransaction : PersistentCriteriaEvaluationBehavior.BeforeTransaction, type, criteria); }
        public T GetObject<T>(T obj) { return (T)GetObject((object)obj); }
        public object GetObject(object obj)
        {
            if (obj == null) return null;
            var p = obj as PersistentBase;
            if (p != null && p.Session == Session) return obj;
            var key = GetKeyValue(obj);
            return key == null ? obj : Session.GetObjectByKey(obj.GetType(), key);
        }
        public T GetObjectByKey<T>(object key) { return (T)GetObjectByKey(typeof(T), key); }
        public object GetObjectByKey(Type type, object key) { return Session.GetObjectByKey(type, key); }
        public object GetKeyValue(object obj) { return Session.GetKeyValue(obj); }
        public IList<T> GetObjects<T>() { return GetObjects<T>(null); }
        public IList<T> GetObjects<T>(CriteriaOperator criteria) { return new XPCollection(Session, typeof(T), criteria).Cast<T>().ToList(); }
        public IList GetObjects(Type type, CriteriaOperator criteria) { return new XPCollection(Session, type, criteria); }
        public IList GetObjects(Type type) { return new XPCollection(Session, type); }
        public int GetObjectsCount(Type type, CriteriaOperator criteria) { return Convert.ToInt32(Session.Evaluate(type, CriteriaOperator.Parse("Count()"), criteria)); }
        public object ReloadObject(object obj) { Session.Reload(obj); return obj; }
        public object Evaluate(Type type, CriteriaOperator expression, CriteriaOperator criteria) { return Session.Evaluate(type, expression, criteria); }
        public void CommitChanges()
        {
            var c = new CancelEventArgs();
            if (Committing != null) Committing(this, c);
            if (c.Cancel) return;
            // The rule attributes of the objects to save are checked as the validation module does on save.
            if (DevExpress.Persistent.Validation.Validator.ValidateOnCommit && !IsUpdating)
                DevExpress.Persistent.Validation.Validator.RuleSet.ValidateAll(Session.GetObjectsToSave(), DevExpress.Persistent.Validation.DefaultContexts.Save);
            Session.CommitChanges();
            modified = false;
            if (Committed != null) Committed(this, EventArgs.Empty);
        }
        public void Rollback() { Session.RollbackTransaction(); modified = false; }
        /// <summary>Drops the changes and reads the objects again from the database (an action's SQL may have changed them).</summary>
        public bool Refresh() { Session.ReloadAll(); modified = false; if (Reloaded != null) Reloaded(this, EventArgs.Empty); return true; }
        public void Delete(object obj) { Session.Delete(obj); modified = true; if (ObjectDeleted != null) ObjectDeleted(this, new ObjectsManipulatingEventArgs(new[] { obj })); }
        public void SetModified(object obj) { modified = true; if (obj != null) Session.Save(obj); }
        public bool IsNewObject(object obj) { return Session.IsNewObject(obj); }
        public IObjectSpace CreateNestedObjectSpace() { return new XPObjectSpace(Session.BeginNestedUnitOfWork(), TypesInfo); }
        public void RaiseObjectChanged(object obj, string propertyName, object oldValue, object newValue)
        { modified = true; if (ObjectChanged != null) ObjectChanged(this, new ObjectChangedEventArgs(obj, propertyName, oldValue, newValue)); }
        /// <summary>
        /// Does nothing here. The library's object space disposes its session when it is disposed.
        /// </summary>
        public void Dispose() { }
    }

    public static partial class XpoTypesInfoHelper
    {
        static readonly XpoTypeInfoSource source = new XpoTypeInfoSource();
        public static XpoTypeInfoSource GetXpoTypeInfoSource() { return source; }
    }
    public partial class XpoTypeInfoSource { public DevExpress.Xpo.Metadata.XPDictionary XPDictionary { get { return XpoDefault.Dictionary; } } }

    /// <summary>Makes object spaces over a data layer built from a connection string.</summary>
    public partial class XPObjectSpaceProvider : IObjectSpaceProvider
    {
        IDataLayer dataLayer;
        /// <summary>
        /// The connection argument is ignored, and the data layer is always built from the
        /// connection string. The library's provider uses a connection it is given.
        /// </summary>
        public XPObjectSpaceProvider(string connectionString, System.Data.IDbConnection connection) { ConnectionString = connectionString; }
        public XPObjectSpaceProvider(string connectionString) : this(connectionString, null) { }
        public string ConnectionString { get; set; }
        protected IDataLayer DataLayer
        {
            get { return dataLayer ?? (dataLayer = XpoDefault.GetDataLayer(ConnectionString, DevExpress.Xpo.DB.AutoCreateOption.DatabaseAndSchema)); }
        }
        public virtual IObjectSpace CreateObjectSpace() { return new XPObjectSpace(new UnitOfWork(DataLayer), XafTypesInfo.Instance); }
        public IObjectSpace CreateUpdatingObjectSpace(bool allowUpdateSchema) { var os = CreateObjectSpace(); var xos = os as DevExpress.ExpressApp.Xpo.XPObjectSpace; if (xos != null) xos.IsUpdating = true; return os; }
        public void UpdateSchema() { new UnitOfWork(DataLayer).UpdateSchema(); }
    }
}

namespace DevExpress.ExpressApp.Security.ClientServer
{
    public partial class SecuredObjectSpaceProvider : DevExpress.ExpressApp.Xpo.XPObjectSpaceProvider
    {
        /// <summary>
        /// The security strategy is ignored, so these object spaces check no permissions. The
        /// library's secured provider reads and saves objects through the security strategy.
        /// </summary>
        public SecuredObjectSpaceProvider(ISecurityStrategyBase security, string connectionString, System.Data.IDbConnection connection) : base(connectionString, connection) { }
        public bool AllowICommandChannelDoWithSecurityContext { get; set; }
    }
}

namespace DevExpress.ExpressApp.Reports
{
    public partial class ReportsModule : ModuleBase { public Type ReportDataType { get; set; } public bool EnableInplaceReports { get; set; } }
    /// <summary>The report class whose layout is stored in ReportData.</summary>
    public partial class XafReport : DevExpress.XtraReports.UI.XtraReport
    {
        public IObjectSpace ObjectSpace { get; set; }
        public string ReportName { get; set; }
        public Type DataType { get; set; }
        public CriteriaOperator Filtering { get; set; }
        /// <summary>
        /// Empty in this stub. The library's SetFilteringObject makes the report filter its data by
        /// the given filtering object.
        /// </summary>
        public void SetFilteringObject(object o) { }
    }
    public abstract partial class ReportParametersObjectBase
    {
        protected ReportParametersObjectBase(IObjectSpace objectSpace, Type reportDataType) { ObjectSpace = objectSpace; ReportDataType = reportDataType; }
        protected ReportParametersObjectBase(Session session) { }
        protected ReportParametersObjectBase() { }
        [Browsable(false)] public IObjectSpace ObjectSpace { get; set; }
        [Browsable(false)] public Type ReportDataType { get; set; }
        public abstract CriteriaOperator GetCriteria();
        public abstract DevExpress.Xpo.SortProperty[] GetSorting();
    }
    /// <summary>Shows a report: runs its code and opens its preview.</summary>
    public partial class ReportServiceController : ViewController
    {
        public virtual void ShowPreview(DevExpress.Persistent.BaseImpl.ReportData reportData) { ShowPreview(reportData, null); }
        public virtual void ShowPreview(DevExpress.Persistent.BaseImpl.ReportData reportData, CriteriaOperator criteria)
        {
            var os = ObjectSpace ?? (Application == null ? null : Application.CreateObjectSpace());
            var report = reportData.LoadReport(os);
            if (!ReferenceEquals(criteria, null)) report.FilterString = criteria.ToString();
            if (!OnCustomShowPreview(report)) report.ShowPreview();
        }
        /// <summary>True when a handler showed the report itself.</summary>
        protected virtual bool OnCustomShowPreview(DevExpress.XtraReports.UI.XtraReport report) { return false; }
        public virtual void ShowPreview(string reportContainerHandle) { ShowPreview(reportContainerHandle, null); }
        public virtual void ShowPreview(string reportContainerHandle, CriteriaOperator criteria)
        {
            var report = DevExpress.ExpressApp.ReportsV2.ReportDataProvider.ReportsStorage.LoadReport(reportContainerHandle, ObjectSpace);
            if (report == null) return;
            if (!ReferenceEquals(criteria, null)) report.FilterString = criteria.ToString();
            if (!OnCustomShowPreview(report)) report.ShowPreview();
        }
    }
}

namespace DevExpress.ExpressApp.ReportsV2
{
    public partial class ReportsModuleV2 : ModuleBase
    {
        public Type ReportDataType { get; set; }
        public static ReportsModuleV2 FindReportsModule(ModuleList modules) { return modules.FindModule<ReportsModuleV2>(); }
        public bool EnableInplaceReports { get; set; }
        public ReportStoreModes ReportStoreMode { get; set; }
    }
    public enum ReportStoreModes { XML, DOM }
    public partial class ReportServiceController : DevExpress.ExpressApp.Reports.ReportServiceController { }
    /// <summary>Reports by handle: the handle is the ReportDataV2 key; predefined reports are created from their class.</summary>
    public partial class ReportsStorage
    {
        public string GetReportContainerHandle(DevExpress.Persistent.BaseImpl.ReportDataV2 reportData) { return reportData == null ? null : reportData.Oid.ToString(); }
        public DevExpress.XtraReports.UI.XtraReport LoadReport(string handle, IObjectSpace objectSpace)
        {
            if (objectSpace == null || string.IsNullOrEmpty(handle)) return null;
            var data = objectSpace.GetObjectByKey<DevExpress.Persistent.BaseImpl.ReportDataV2>(new Guid(handle));
            if (data == null) return null;
            if (data.PredefinedReportType != null)
            {
                var predefined = (DevExpress.XtraReports.UI.XtraReport)Activator.CreateInstance(data.PredefinedReportType);
                // a predefined report of a data type lists that type's objects (its FilterString narrows them)
                var dataType = string.IsNullOrEmpty(data.DataTypeName) ? null : XafTypesInfo.Instance.FindTypeInfo(data.DataTypeName)?.Type;
                if (dataType != null && predefined.DataSource == null && predefined.DataAdapter == null) predefined.DataSource = objectSpace.GetObjects(dataType);
                return predefined;
            }
            var r = new DevExpress.XtraReports.UI.XtraReport();
            if (data.Content != null) r.LoadLayout(new System.IO.MemoryStream(data.Content));
            return r;
        }
        public DevExpress.XtraReports.UI.XtraReport LoadReport(DevExpress.Persistent.BaseImpl.ReportDataV2 reportData) { return reportData == null ? null : LoadReport(reportData.Oid.ToString(), XPObjectSpaceOf(reportData)); }
        static IObjectSpace XPObjectSpaceOf(DevExpress.Persistent.BaseImpl.ReportDataV2 r) { return new DevExpress.ExpressApp.Xpo.XPObjectSpace((UnitOfWork)r.Session, XafTypesInfo.Instance); }
    }
    public static partial class ReportDataProvider { public static ReportsStorage ReportsStorage { get; } = new ReportsStorage(); }
}

namespace DevExpress.ExpressApp.ViewVariantsModule { public partial class ViewVariantsModule : ModuleBase { } }
namespace DevExpress.ExpressApp.Objects { public partial class BusinessClassLibraryCustomizationModule : ModuleBase { } }
namespace DevExpress.ExpressApp.CloneObject { public partial class CloneObjectModule : ModuleBase { } }
namespace DevExpress.ExpressApp.Kpi { public partial class KpiModule : ModuleBase { } }
namespace DevExpress.ExpressApp.Chart { public partial class ChartModule : ModuleBase { } }
namespace DevExpress.ExpressApp.PivotGrid { public partial class PivotGridModule : ModuleBase { } }
namespace DevExpress.ExpressApp.Utils
{
    public partial class CaptionHelper
    {
        /// <summary>
        /// Returns the name it is given. The library returns the class's caption from the
        /// application model.
        /// </summary>
        public static string GetClassCaption(string fullName) { return fullName; }
        /// <summary>
        /// Returns the member name itself. The library returns the member's caption from the model.
        /// </summary>
        public static string GetMemberCaption(Type t, string member) { return member; }
        /// <summary>The text of a localization item the model files give (Localization), else the item's own name.</summary>
        public static string GetLocalizedText(string group, string itemName)
        {
            string text;
            return DevExpress.ExpressApp.Model.ApplicationModel.LocalizedTexts.TryGetValue(group + "/" + itemName, out text) && text != null ? text : itemName;
        }
    }
    public partial class SettingsStorage { }
}
namespace DevExpress.ExpressApp.Localization { }
namespace DevExpress.ExpressApp.Model.NodeGenerators { }
namespace DevExpress.ExpressApp.Model.DomainLogics { }
namespace DevExpress.ExpressApp.Model.Core { }
namespace DevExpress.ExpressApp.Data { }
namespace DevExpress.ExpressApp.Filtering { }
namespace DevExpress.ExpressApp.Layout { }
namespace DevExpress.ExpressApp.Templates { }

namespace DevExpress.ExpressApp.Reports.Win
{
    public partial class ReportsWindowsFormsModule : ModuleBase { }
    public partial class WinReportServiceController : DevExpress.ExpressApp.Reports.ReportServiceController
    {
        public event EventHandler<CustomShowPreviewEventArgs> CustomShowPreview;
        protected override bool OnCustomShowPreview(DevExpress.XtraReports.UI.XtraReport report)
        {
            if (CustomShowPreview == null) return false;
            var args = new CustomShowPreviewEventArgs(report);
            CustomShowPreview(this, args);
            return args.Handled;
        }
    }
    public partial class CustomShowPreviewEventArgs : System.ComponentModel.HandledEventArgs
    {
        public CustomShowPreviewEventArgs(DevExpress.XtraReports.UI.XtraReport report) { Report = report; }
        public DevExpress.XtraReports.UI.XtraReport Report { get; private set; }
    }
    public partial class ReportControlLocalizer { }
}
namespace DevExpress.ExpressApp.Localization { public partial class PreviewControlLocalizer { } }
namespace DevExpress.ExpressApp.ReportsV2.Win { public partial class ReportsWindowsFormsModuleV2 : ModuleBase { } }
namespace DevExpress.ExpressApp.ReportsV2.Web { }
namespace DevExpress.ExpressApp.Validation.Win { public partial class ValidationWindowsFormsModule : ModuleBase { } }
namespace DevExpress.ExpressApp.PivotGrid.Win { public partial class PivotGridWindowsFormsModule : ModuleBase { } }
namespace DevExpress.ExpressApp.Chart.Win { public partial class ChartWindowsFormsModule : ModuleBase { } public partial class ChartControlWithEmptyArguments { } }
namespace DevExpress.ExpressApp.FileAttachments.Win { public partial class FileAttachmentsWindowsFormsModule : ModuleBase { } }
namespace DevExpress.ExpressApp.HtmlPropertyEditor.Win { public partial class HtmlPropertyEditorWindowsFormsModule : ModuleBase { } }
namespace DevExpress.ExpressApp.TreeListEditors { public partial class TreeListEditorsModuleBase : ModuleBase { } }
namespace DevExpress.ExpressApp.TreeListEditors.Win { public partial class TreeListEditorsWindowsFormsModule : DevExpress.ExpressApp.TreeListEditors.TreeListEditorsModuleBase { } }
namespace DevExpress.ExpressApp.ScriptRecorder { public partial class ScriptRecorderModuleBase : ModuleBase { } }
namespace DevExpress.ExpressApp.ScriptRecorder.Win { public partial class ScriptRecorderWindowsFormsModule : DevExpress.ExpressApp.ScriptRecorder.ScriptRecorderModuleBase { } }
namespace DevExpress.ExpressApp.Scheduler { public partial class SchedulerModuleBase : ModuleBase { } }
namespace DevExpress.ExpressApp.Scheduler.Win { public partial class SchedulerWindowsFormsModule : DevExpress.ExpressApp.Scheduler.SchedulerModuleBase { } }
namespace DevExpress.ExpressApp.PivotChart { public partial class PivotChartModuleBase : ModuleBase { public bool ShowAdditionalNavigation { get; set; } } }
namespace DevExpress.ExpressApp.PivotChart.Win { public partial class PivotChartWindowsFormsModule : DevExpress.ExpressApp.PivotChart.PivotChartModuleBase { } }
namespace DevExpress.ExpressApp.DC.Xpo { }
namespace DevExpress.ExpressApp.Persistent.Base { }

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

namespace DevExpress.ExpressApp.Editors
{
    /// <summary>A dashboard's item: a frame that shows a view of its own.</summary>
    public partial class DashboardViewItem : ViewItem
    {
        public DashboardViewItem(Type objectType, string id) : base(objectType, id) { }
        public Frame Frame { get; set; }
        /// <summary>The view the model gives the item.</summary>
        public string ViewId { get; set; }
        /// <summary>Creates the controls of the frame's view and takes its control as the item's.</summary>
        public void CreateControl()
        {
            if (Frame != null && Frame.View != null)
            {
                var shown = Frame as DevExpress.ExpressApp.Win.DashboardItemFrame;
                if (!Frame.View.IsControlCreated && shown != null && shown.Host != null) shown.ShowControls();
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
