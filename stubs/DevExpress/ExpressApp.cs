// Stand-in for the application framework core of DevExpress (DevExpress.ExpressApp: modules,
// application, object spaces, views, frames, controllers), written from this project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using DevExpress.Data.Filtering;
using DevExpress.ExpressApp.Actions;
using DevExpress.ExpressApp.DC;
using DevExpress.ExpressApp.Model;
using DevExpress.ExpressApp.Updating;
using DevExpress.Xpo;
using DevExpress.Xpo.DB;

namespace DevExpress.ExpressApp
{
    public enum ViewType { Any, DetailView, ListView, DashboardView }
    public enum Nesting { Any, Root, Nested }
    public enum TargetWindow { Default, Current, NewWindow, NewModalWindow }
    public enum CollectionSourceMode { Normal, Proxy }
    public enum NewWindowTarget { Default, Separate, MdiChild }

    /// <summary>A list of named boolean switches; the owner is on when every switch is on.</summary>
    public partial class BoolList
    {
        readonly Dictionary<string, bool> items = new Dictionary<string, bool>();
        readonly bool defaultValue;
        public BoolList() : this(true) { }
        public BoolList(bool defaultValue) { this.defaultValue = defaultValue; }
        public event EventHandler<EventArgs> ResultValueChanged;
        public bool this[string key]
        {
            get { bool v; return items.TryGetValue(key, out v) ? v : defaultValue; }
            set { SetItemValue(key, value); }
        }
        public void SetItemValue(string key, bool value)
        {
            bool old = ResultValue; items[key] = value;
            if (old != ResultValue && ResultValueChanged != null) ResultValueChanged(this, EventArgs.Empty);
        }
        public void RemoveItem(string key) { items.Remove(key); }
        public bool Contains(string key) { return items.ContainsKey(key); }
        public void Clear() { items.Clear(); }
        public bool ResultValue { get { return items.Count == 0 ? defaultValue : items.Values.All(v => v); } }
        public static implicit operator bool(BoolList list) { return list.ResultValue; }
    }

    public class TypesInfoStub { }

    public partial class ModuleBase : Component
    {
        public ModuleBase() { }
        public List<Type> AdditionalExportedTypes { get; } = new List<Type>();
        public List<Type> RequiredModuleTypes { get; } = new List<Type>();
        public List<Type> AdditionalControllerTypes { get; } = new List<Type>();
        public List<Type> ResourcesExportedToModel { get; } = new List<Type>();
        public XafApplication Application { get; set; }
        public virtual void Setup(XafApplication application) { Application = application; }
        public virtual void Setup(ApplicationModulesManager moduleManager) { }
        public virtual IEnumerable<ModuleUpdater> GetModuleUpdaters(IObjectSpace objectSpace, Version versionFromDB) { return ModuleUpdater.EmptyModuleUpdaters; }
        public virtual void ExtendModelInterfaces(ModelInterfaceExtenders extenders) { }
        public virtual void CustomizeTypesInfo(ITypesInfo typesInfo) { }
        public virtual void AddGeneratorUpdaters(ModelNodesGeneratorUpdaters updaters) { }
        protected virtual IEnumerable<Type> GetDeclaredControllerTypes() { return Type.EmptyTypes; }
        protected virtual IEnumerable<Type> GetDeclaredExportedTypes() { return Type.EmptyTypes; }
        protected virtual IEnumerable<Type> GetRegularTypes() { return Type.EmptyTypes; }
        public virtual IList<PopupWindowShowAction> GetStartupActions() { return new List<PopupWindowShowAction>(); }
        public string Description { get; set; }
        public Type BaseModuleType { get; set; }
    }

    public partial class ApplicationModulesManager { }
    public partial class ModuleList : List<ModuleBase>
    {
        public T FindModule<T>() where T : ModuleBase { return this.OfType<T>().FirstOrDefault(); }
        public ModuleBase FindModule(Type t) { return this.FirstOrDefault(m => t.IsInstanceOfType(m)); }
    }

    public partial class ModelNodesGeneratorUpdaters { public void Add(object updater) { } }

    public partial class ObjectChangedEventArgs : EventArgs
    {
        public ObjectChangedEventArgs(object obj, string propertyName, object oldValue, object newValue)
        { Object = obj; PropertyName = propertyName; OldValue = oldValue; NewValue = newValue; }
        public object Object { get; private set; }
        public string PropertyName { get; private set; }
        public object OldValue { get; private set; }
        public object NewValue { get; private set; }
        public DevExpress.Xpo.Metadata.XPMemberInfo MemberInfo { get; set; }
    }
    public partial class ObjectManipulatingEventArgs : EventArgs
    {
        public ObjectManipulatingEventArgs(object obj) { Object = obj; }
        public object Object { get; private set; }
    }
    public partial class ObjectsManipulatingEventArgs : EventArgs
    {
        public ObjectsManipulatingEventArgs(IList objects) { Objects = objects; }
        public IList Objects { get; private set; }
    }

    public partial interface IObjectSpace : IDisposable
    {
        T CreateObject<T>();
        object CreateObject(Type type);
        T FindObject<T>(CriteriaOperator criteria);
        T FindObject<T>(CriteriaOperator criteria, bool inTransaction);
        object FindObject(Type type, CriteriaOperator criteria);
        object FindObject(Type type, CriteriaOperator criteria, bool inTransaction);
        T GetObject<T>(T obj);
        object GetObject(object obj);
        T GetObjectByKey<T>(object key);
        object GetObjectByKey(Type type, object key);
        object GetKeyValue(object obj);
        IList<T> GetObjects<T>();
        IList<T> GetObjects<T>(CriteriaOperator criteria);
        IList GetObjects(Type type, CriteriaOperator criteria);
        IList GetObjects(Type type);
        int GetObjectsCount(Type type, CriteriaOperator criteria);
        object ReloadObject(object obj);
        void CommitChanges();
        void Rollback();
        bool Refresh();
        void Delete(object obj);
        void SetModified(object obj);
        bool IsModified { get; }
        bool IsNewObject(object obj);
        object Evaluate(Type type, CriteriaOperator expression, CriteriaOperator criteria);
        IObjectSpace CreateNestedObjectSpace();
        event EventHandler Committed;
        event EventHandler<CancelEventArgs> Committing;
        event EventHandler<ObjectChangedEventArgs> ObjectChanged;
        event EventHandler<ObjectManipulatingEventArgs> ObjectSaving;
        event EventHandler<ObjectManipulatingEventArgs> ObjectSaved;
        event EventHandler<ObjectsManipulatingEventArgs> ObjectDeleted;
        event EventHandler Reloaded;
        event EventHandler RefreshingEventStub;
        ITypesInfo TypesInfo { get; }
    }

    public partial interface IObjectSpaceProvider
    {
        IObjectSpace CreateObjectSpace();
        IObjectSpace CreateUpdatingObjectSpace(bool allowUpdateSchema);
        string ConnectionString { get; set; }
        void UpdateSchema();
    }

    public partial class CollectionSourceBase
    {
        public CollectionSourceBase() { }
        public IObjectSpace ObjectSpace { get; protected set; }
        public Type ObjectTypeInfoType { get; set; }
        public ITypeInfo ObjectTypeInfo { get; set; }
        public Dictionary<string, CriteriaOperator> Criteria { get; } = new Dictionary<string, CriteriaOperator>();
        public virtual IList List { get { return null; } }
        public virtual object Collection { get { return List; } }
        public event EventHandler CollectionChanged;
        public event EventHandler CriteriaApplied;
        /// <summary>The source reads its objects again at the next use.</summary>
        public void Reload() { ResetList(); }
        public void ResetCollection() { ResetList(); }
        public void BeginUpdateCriteria() { }
        public void EndUpdateCriteria() { ResetList(); }
        public bool AllowAdd { get; set; }
        public bool AllowRemove { get; set; }
        /// <summary>Puts the object into the loaded collection (nothing is saved).</summary>
        public void Add(object obj) { var l = List; if (l != null && !l.Contains(obj)) { l.Add(obj); Edited = true; } }
        /// <summary>Takes the object out of the loaded collection (nothing is deleted).</summary>
        public void Remove(object obj) { var l = List; if (l != null && l.Contains(obj)) { l.Remove(obj); Edited = true; } }
        internal virtual void ResetList() { Edited = false; }
        /// <summary>The program added or removed objects since the collection was loaded (a view's refresh keeps them).</summary>
        internal bool Edited { get; set; }
        public List<DevExpress.Xpo.SortProperty> Sorting { get; set; } = new List<DevExpress.Xpo.SortProperty>();
        public string DisplayableProperties { get; set; }
        public int TopReturnedObjects { get; set; }
        public bool IsServerMode { get; set; }
        public virtual void Dispose() { }
    }
    public partial class CollectionSource : CollectionSourceBase
    {
        public CollectionSource(IObjectSpace objectSpace, Type objectType) { ObjectSpace = objectSpace; ObjectTypeInfoType = objectType; ObjectTypeInfo = objectType == null ? null : XafTypesInfo.Instance.FindTypeInfo(objectType); }
        public CollectionSource(IObjectSpace objectSpace, Type objectType, bool isServerMode) : this(objectSpace, objectType) { IsServerMode = isServerMode; }
        public CollectionSource(IObjectSpace objectSpace, Type objectType, CollectionSourceMode mode) : this(objectSpace, objectType) { }
    }
    public partial class PropertyCollectionSource : CollectionSourceBase
    {
        public object MasterObject { get; set; }
        public DevExpress.ExpressApp.DC.IMemberInfo MemberInfo { get; set; }
        public event EventHandler MasterObjectChanged;
    }

    public partial class ShowViewParameters
    {
        public ShowViewParameters() { }
        public ShowViewParameters(View view) { CreatedView = view; }
        public View CreatedView { get; set; }
        public TargetWindow TargetWindow { get; set; }
        public NewWindowTarget NewWindowTarget { get; set; }
        public TemplateContext Context { get; set; }
        public List<Controller> Controllers { get; } = new List<Controller>();
        public bool CreateAllControllers { get; set; } = true;
    }
    public partial class ShowViewSource
    {
        public ShowViewSource(Frame sourceFrame, ActionBase sourceAction) { SourceFrame = sourceFrame; SourceAction = sourceAction; }
        public Frame SourceFrame { get; private set; }
        public ActionBase SourceAction { get; private set; }
    }
    public partial struct TemplateContext
    {
        readonly string name;
        public TemplateContext(string name) { this.name = name; }
        public string Name { get { return name; } }
        public static readonly TemplateContext PopupWindow = new TemplateContext("PopupWindow");
        public static readonly TemplateContext View = new TemplateContext("View");
        public static readonly TemplateContext ApplicationWindow = new TemplateContext("ApplicationWindow");
        public static readonly TemplateContext LookupWindow = new TemplateContext("LookupWindow");
        public static readonly TemplateContext LookupControl = new TemplateContext("LookupControl");
        public static readonly TemplateContext Undefined = new TemplateContext(null);
        public static readonly TemplateContext NestedFrame = new TemplateContext("NestedFrame");
        public override string ToString() { return name; }
        public static bool operator ==(TemplateContext a, TemplateContext b) { return a.name == b.name; }
        public static bool operator !=(TemplateContext a, TemplateContext b) { return a.name != b.name; }
        public override bool Equals(object obj) { return obj is TemplateContext && ((TemplateContext)obj).name == name; }
        public override int GetHashCode() { return name == null ? 0 : name.GetHashCode(); }
    }

    public partial class ShowViewStrategyBase
    {
        public XafApplication Application { get; set; }
        /// <summary>
        /// This stub only raises the application's ShowViewEvent with the parameters and source,
        /// while XAF's show-view strategy itself finds or creates the target window and shows the
        /// view in it.
        /// </summary>
        public virtual void ShowView(ShowViewParameters parameters, ShowViewSource showViewSource) { if (Application != null) Application.RaiseShowView(parameters, showViewSource); }
        /// <summary>
        /// This stub shows nothing, while XAF's strategy shows the text to the user.
        /// </summary>
        public virtual void ShowMessage(string text) { }
    }

    public partial class MessageOptions
    {
        public string Message { get; set; }
        public InformationType Type { get; set; }
        public int Duration { get; set; }
        public InformationPosition Web { get; set; }
    }
    public enum InformationType { Info, Success, Warning, Error }
    public enum InformationPosition { Top, Bottom }

    public partial class Frame : IDisposable
    {
        readonly List<Controller> controllers = new List<Controller>();
        public Frame() { }
        public Frame(XafApplication application, TemplateContext context, params Controller[] controllers)
        {
            Application = application; Context = context;
            foreach (var c in controllers) RegisterController(c);
        }
        public XafApplication Application { get; set; }
        public TemplateContext Context { get; set; }
        public View View { get; private set; }
        public object Template { get; set; }
        public event EventHandler TemplateChanged;
        public event EventHandler ViewChanged;
        public event EventHandler Disposed;
        public IEnumerable<Controller> Controllers { get { return controllers; } }
        public void RegisterController(Controller controller)
        {
            if (controller == null || controllers.Contains(controller)) return;
            controllers.Add(controller); controller.SetFrame(this);
        }
        public void RegisterControllers(IEnumerable<Controller> list) { foreach (var c in list) RegisterController(c); }
        /// <summary>Replaces the view controllers with fresh instances (the window controllers stay).</summary>
        internal void RenewViewControllers(IEnumerable<Controller> fresh)
        {
            var old = controllers.OfType<ViewController>().ToList();
            foreach (var c in old) Guarded(c.DeactivateInternal);   // all deactivate while the others are still in the frame
            foreach (var c in old) controllers.Remove(c);
            RegisterControllers(fresh.OfType<ViewController>());
        }
        public T GetController<T>() where T : Controller { return controllers.OfType<T>().FirstOrDefault(); }
        public Controller GetController(Type type) { return controllers.FirstOrDefault(c => type.IsInstanceOfType(c)); }
        public bool SetView(View view) { return ShownInWindow(view, null) || SetView(view, null); }
        /// <summary>A window already shown shows the new view in it (its controls, nested lists and tool bar).</summary>
        bool ShownInWindow(View view, Frame sourceFrame)
        {
            var item = this as DevExpress.ExpressApp.Win.DashboardItemFrame;
            if (item != null && item.Host != null && view != null) { item.Show(view); return true; }
            var w = this as DevExpress.ExpressApp.Win.WinWindow;
            if (w == null || w.Form == null || w.Form.IsDisposed || view == null) return false;
            w.ShowView(view, sourceFrame);
            return true;
        }
        public bool SetView(View view, Frame sourceFrame)
        {
            if (View != null) foreach (var c in controllers.ToArray()) Guarded(c.DeactivateInternal);
            View = view;
            if (view != null) view.Frame = this;
            // each controller on its own: one that throws is shown and the others still activate
            foreach (var c in controllers.ToArray()) Guarded(() => c.OnViewChangedInternal(view));
            if (ViewChanged != null) ViewChanged(this, EventArgs.Empty);
            return true;
        }
        internal void Guarded(Action body)
        {
            try { body(); }
            catch (Exception e) { if (Application != null) Application.HandleException(e); else throw; }
        }
        public IEnumerable<ActionBase> Actions { get { return controllers.Where(c => c.Active).SelectMany(c => c.Actions); } }
        public virtual void Dispose() { if (Disposed != null) Disposed(this, EventArgs.Empty); }
        internal void RaiseTemplateChanged() { if (TemplateChanged != null) TemplateChanged(this, EventArgs.Empty); }
    }
    public partial class Window : Frame
    {
        public Window() { }
        /// <summary>
        /// This stub ignores activateControllersImmediately, so the controllers are only registered
        /// and activate when a view is set, while XAF activates them at once when it is true.
        /// </summary>
        public Window(XafApplication application, TemplateContext context, IList<Controller> controllers, bool isMain, bool activateControllersImmediately)
            : base(application, context, controllers.ToArray()) { IsMain = isMain; }
        public bool IsMain { get; set; }
        /// <summary>
        /// Both Close overloads do nothing in this stub, and the second always answers true, while
        /// XAF's Window.Close closes the window and its view.
        /// </summary>
        public void Close() { }
        public bool Close(bool isForceRetry) { return true; }
    }
    public partial class NestedFrame : Frame { public Frame ViewItemParentFrame { get; set; } }

    public partial class ActionList : List<ActionBase>
    {
        public ActionBase this[string id] { get { return this.FirstOrDefault(a => a.Id == id); } }
    }

    public partial class Controller : Component
    {
        public Controller() { }
        public Controller(IContainer container) { container?.Add(this); }
        public string Id { get { return GetType().FullName; } }
        public string Name { get; set; }
        public BoolList Active { get; } = new BoolList();
        public ActionList Actions { get; } = new ActionList();
        public Frame Frame { get; private set; }
        public XafApplication Application { get { return Frame != null ? Frame.Application : null; } }
        public string TargetViewId { get; set; }
        public Type TargetObjectType { get; set; }
        public ViewType TargetViewType { get; set; }
        public Nesting TargetViewNesting { get; set; }
        public event EventHandler Activated;
        public event EventHandler Deactivated;
        public event EventHandler FrameAssigned;
        public event EventHandler AfterConstruction;
        protected virtual void OnActivated() { if (Activated != null) Activated(this, EventArgs.Empty); }
        protected virtual void OnDeactivated() { if (Deactivated != null) Deactivated(this, EventArgs.Empty); }
        protected virtual void OnFrameAssigned() { if (FrameAssigned != null) FrameAssigned(this, EventArgs.Empty); }
        protected virtual void OnAfterConstruction() { if (AfterConstruction != null) AfterConstruction(this, EventArgs.Empty); }
        protected virtual void OnViewControlsCreated() { }
        protected virtual void OnViewChanging(View view) { }
        protected virtual void OnViewChanged() { }
        public void RegisterActions(IContainer container)
        {
            if (container == null) return;
            foreach (var a in container.Components.OfType<ActionBase>()) if (!Actions.Contains(a)) { Actions.Add(a); a.Controller = this; }
        }
        public void RegisterActions(params ActionBase[] actions) { foreach (var a in actions) if (!Actions.Contains(a)) { Actions.Add(a); a.Controller = this; } }
        internal bool isActive;
        internal void SetFrame(Frame frame) { Frame = frame; OnFrameAssigned(); }
        internal virtual void OnViewChangedInternal(View view) { }
        internal void DeactivateInternal() { if (isActive) { isActive = false; OnDeactivated(); } }
        internal void ActivateInternal() { if (!isActive && Active) { isActive = true; OnActivated(); } }
    }

    public partial class ViewController : Controller
    {
        public ViewController() { }
        public ViewController(IContainer container) : base(container) { }
        public View View { get; private set; }
        public Type TypeOfView { get; set; }
        public IObjectSpace ObjectSpace { get { return View != null ? View.ObjectSpace : null; } }
        public event EventHandler ViewControlsCreated;
        protected override void OnViewControlsCreated() { if (ViewControlsCreated != null) ViewControlsCreated(this, EventArgs.Empty); }
        internal override void OnViewChangedInternal(View view)
        {
            OnViewChanging(view);
            View = view;
            OnViewChanged();
            if (view == null) return;
            bool fits = FitsView(view);
            Active.SetItemValue("View fits", fits);
            if (Active) { isActive = true; OnActivated(); if (view.IsControlCreated) OnViewControlsCreated(); else view.ControlsCreated += (s, e) => OnViewControlsCreated(); }
        }
        protected virtual bool FitsView(View view)
        {
            if (TypeOfView != null && !TypeOfView.IsInstanceOfType(view)) return false;
            if (TargetViewType == ViewType.DetailView && !(view is DetailView)) return false;
            if (TargetViewType == ViewType.ListView && !(view is ListView)) return false;
            if (TargetViewNesting == Nesting.Root && !view.IsRoot) return false;
            if (TargetViewNesting == Nesting.Nested && view.IsRoot) return false;
            if (!string.IsNullOrEmpty(TargetViewId) && !TargetViewId.Split(';').Any(id => id.Trim() == view.Id)) return false;
            var ov = view as ObjectView;
            if (TargetObjectType != null && (ov == null || ov.ObjectTypeInfo == null || !TargetObjectType.IsAssignableFrom(ov.ObjectTypeInfo.Type))) return false;
            return true;
        }
        internal virtual Type ViewTypeFilter { get { return null; } }
    }
    public partial class ViewController<ViewType> : ViewController where ViewType : View
    {
        public ViewController() { }
        public new ViewType View { get { return base.View as ViewType; } }
        protected override bool FitsView(View view) { return view is ViewType && base.FitsView(view); }
    }
    public partial class ObjectViewController : ViewController
    {
        public ObjectViewController() { }
        public ObjectViewController(IContainer container) : base(container) { }
        public new ObjectView View { get { return base.View as ObjectView; } }
    }
    public partial class ObjectViewController<ViewType, ObjectType> : ViewController<ViewType> where ViewType : ObjectView
    {
        public ObjectViewController() { TargetObjectType = typeof(ObjectType); }
    }
    public partial class WindowController : Controller
    {
        public WindowController() { }
        public WindowController(IContainer container) : base(container) { }
        public Window Window { get { return Frame as Window; } }
        public bool TargetWindowType_IsMain { get; set; }
        public WindowType TargetWindowType { get; set; }
    }
    public enum WindowType { Any, Main, Child }

    public partial class View : IDisposable
    {
        protected View() { }
        public string Id { get; set; }
        public string Caption { get; set; }
        public IObjectSpace ObjectSpace { get; set; }
        public virtual object CurrentObject { get; set; }
        public virtual IList SelectedObjects { get { return CurrentObject == null ? new object[0] : new[] { CurrentObject }; } }
        public bool IsRoot { get; set; } = true;
        public Frame Frame { get; set; }
        public bool IsControlCreated { get; protected set; }
        public object Control { get; set; }
        public BoolList AllowEdit { get; } = new BoolList();
        public BoolList AllowNew { get; } = new BoolList();
        public BoolList AllowDelete { get; } = new BoolList();
        public event EventHandler CurrentObjectChanged;
        public event EventHandler SelectionChanged;
        public event EventHandler ControlsCreated;
        public event EventHandler Closing;
        public event EventHandler Closed;
        public event EventHandler QueryCanClose;
        public virtual void Refresh() { }
        /// <summary>
        /// This stub writes nothing, while XAF stores the view's current settings into its model.
        /// </summary>
        public void SaveModel() { }
        /// <summary>The view applies its model's settings again (AllowEdit...): its items are refreshed.</summary>
        public void LoadModel() { Refresh(); }
        public void Close() { if (Closing != null) Closing(this, EventArgs.Empty); if (Closed != null) Closed(this, EventArgs.Empty); }
        public virtual void CreateControls()
        {
            IsControlCreated = true;
            if (ControlsCreated == null) return;
            // each handler on its own, as the controllers' activation: an error is shown, the others run
            foreach (EventHandler h in ControlsCreated.GetInvocationList())
                if (Frame != null) Frame.Guarded(() => h(this, EventArgs.Empty)); else h(this, EventArgs.Empty);
        }
        public virtual void Dispose() { }
        public virtual void BreakLinksToControls() { }
        protected void RaiseCurrentObjectChanged() { if (CurrentObjectChanged != null) CurrentObjectChanged(this, EventArgs.Empty); }
        protected void RaiseSelectionChanged() { if (SelectionChanged != null) SelectionChanged(this, EventArgs.Empty); }
        public XafApplication Application { get; set; }
    }
    public partial class CompositeView : View
    {
        public List<DevExpress.ExpressApp.Editors.ViewItem> Items { get; } = new List<DevExpress.ExpressApp.Editors.ViewItem>();
        public IList<T> GetItems<T>() { return Items.OfType<T>().ToList(); }
        public DevExpress.ExpressApp.Editors.ViewItem FindItem(string id) { return Items.FirstOrDefault(i => i.Id == id); }
        /// <summary>The items show the current values again.</summary>
        public override void Refresh() { foreach (var i in Items.ToList()) i.Refresh(); }
    }
    public partial class ObjectView : CompositeView
    {
        public ITypeInfo ObjectTypeInfo { get; set; }
        public IModelObjectView Model { get; set; }
    }
    public partial class DetailView : ObjectView
    {
        public DetailView() { }
        public DetailView(IModelDetailView model, IObjectSpace objectSpace, object obj, XafApplication application, bool isRoot)
        { base.Model = model; Model = model; ObjectSpace = objectSpace; IsRoot = isRoot; Application = application; CurrentObject = obj; if (obj != null) ObjectTypeInfo = XafTypesInfo.Instance.FindTypeInfo(obj.GetType()); }
        object current;
        public override object CurrentObject { get { return current; } set { current = value; RaiseCurrentObjectChanged(); } }
        public new IModelDetailView Model { get; set; }
        public ViewEditMode ViewEditMode { get; set; }
        public DevExpress.ExpressApp.Editors.PropertyEditor FindPropertyEditor(string id) { return Items.OfType<DevExpress.ExpressApp.Editors.PropertyEditor>().FirstOrDefault(p => p.Id == id || p.PropertyName == id); }
    }
    public enum ViewEditMode { View, Edit }
    public partial class ListView : ObjectView
    {
        public ListView() { }
        public ListView(IModelListView model, CollectionSourceBase collectionSource, XafApplication application, bool isRoot)
        { base.Model = model; Model = model; CollectionSource = collectionSource; ObjectSpace = collectionSource != null ? collectionSource.ObjectSpace : null; Application = application; IsRoot = isRoot; ObjectTypeInfo = collectionSource != null ? collectionSource.ObjectTypeInfo : null; }
        public CollectionSourceBase CollectionSource { get; set; }
        public new IModelListView Model { get; set; }
        public DevExpress.ExpressApp.Editors.ListEditor Editor { get; set; }
        IList selected = new ArrayList();
        public override IList SelectedObjects { get { return selected; } }
        public void SetSelection(IList objects) { selected = objects ?? new ArrayList(); RaiseSelectionChanged(); CurrentObject = selected.Count > 0 ? selected[0] : null; }
        public event EventHandler ProcessSelectedItem;
        public void RaiseProcessSelectedItem() { if (ProcessSelectedItem != null) ProcessSelectedItem(this, EventArgs.Empty); }
        public event EventHandler EditorChanged;
        /// <summary>The list shows its objects again.</summary>
        public override void Refresh() { if (Editor != null) Editor.Refresh(); }
    }
    public partial class CustomizeViewItemControlEventArgs : EventArgs { }
    public partial class DashboardView : CompositeView { }


    public partial class CreateCustomObjectSpaceProviderEventArgs : EventArgs
    {
        public CreateCustomObjectSpaceProviderEventArgs(string connectionString) { ConnectionString = connectionString; }
        public string ConnectionString { get; set; }
        public System.Data.IDbConnection Connection { get; set; }
        public IObjectSpaceProvider ObjectSpaceProvider { get; set; }
        public List<IObjectSpaceProvider> ObjectSpaceProviders { get; } = new List<IObjectSpaceProvider>();
    }
    public partial class DatabaseVersionMismatchEventArgs : EventArgs
    {
        public DatabaseVersionMismatchEventArgs(DatabaseUpdater updater, CompatibilityError error) { Updater = updater; CompatibilityError = error; }
        public DatabaseUpdater Updater { get; private set; }
        public CompatibilityError CompatibilityError { get; private set; }
        public bool Handled { get; set; }
    }
    public partial class CompatibilityError { public string Message { get; set; } }
    public partial class CompatibilityDatabaseIsOldError : CompatibilityError { }
    public partial class LogonEventArgs : EventArgs { public LogonEventArgs(object logonParameters) { LogonParameters = logonParameters; } public object LogonParameters { get; private set; } }
    public partial class LogonFailedEventArgs : HandledEventArgs { public LogonFailedEventArgs(object p, Exception e) { LogonParameters = p; Exception = e; } public object LogonParameters { get; private set; } public Exception Exception { get; private set; } }
    public partial class CustomizeLanguagesListEventArgs : EventArgs { public CustomizeLanguagesListEventArgs(IList<string> languages) { Languages = languages; } public IList<string> Languages { get; private set; } }
    public partial class CustomCheckCompatibilityEventArgs : HandledEventArgs { }
    public partial class ViewShownEventArgs : EventArgs { public Frame TargetFrame { get; set; } public Frame SourceFrame { get; set; } }
    public partial class ShowViewEventArgs : EventArgs { public ShowViewParameters ShowViewParameters { get; set; } public ShowViewSource ShowViewSource { get; set; } }
    public partial class ApplicationInfo { public string DirectoryPath { get; set; } = AppDomain.CurrentDomain.BaseDirectory; public string Name { get; set; } public string Version { get; set; } }
    public partial class ExpressAppOptions { public bool UseServerMode { get; set; } }

    public abstract partial class XafApplication : Component
    {
        protected XafApplication() { }
        public string ApplicationName { get; set; }
        public string Title { get; set; }
        public string ConnectionString { get; set; }
        public System.Data.IDbConnection Connection { get; set; }
        public ModuleList Modules { get; } = new ModuleList();
        public object Model { get; set; }
        public ApplicationInfo Info { get; } = new ApplicationInfo();
        public ExpressAppOptions Options { get; } = new ExpressAppOptions();
        public ISecurityStrategyBase Security { get; set; }
        public IObjectSpaceProvider ObjectSpaceProvider { get; set; }
        public List<IObjectSpaceProvider> ObjectSpaceProviders { get; } = new List<IObjectSpaceProvider>();
        public ShowViewStrategyBase ShowViewStrategy { get; set; }
        public Window MainWindow { get; protected set; }
        public CheckCompatibilityType CheckCompatibilityType { get; set; }
        public bool DelayedViewItemsInitialization { get; set; }
        public bool LinkNewObjectToParentImmediately { get; set; }
        public event EventHandler<CreateCustomObjectSpaceProviderEventArgs> CreateCustomObjectSpaceProvider;
        public event EventHandler<DatabaseVersionMismatchEventArgs> DatabaseVersionMismatch;
        public event EventHandler<CustomizeLanguagesListEventArgs> CustomizeLanguagesList;
        public event EventHandler<LogonEventArgs> LoggingOn;
        public event EventHandler<LogonEventArgs> LoggedOn;
        public event EventHandler<LogonFailedEventArgs> LogonFailed;
        public event EventHandler LoggedOff;
        public event EventHandler<CancelEventArgs> LoggingOff;
        public event EventHandler<ViewShownEventArgs> ViewShown;
        public event EventHandler<ShowViewEventArgs> ShowViewEvent;
        public event EventHandler SetupComplete;
        internal void RaiseShowView(ShowViewParameters p, ShowViewSource s) { if (ShowViewEvent != null) ShowViewEvent(this, new ShowViewEventArgs { ShowViewParameters = p, ShowViewSource = s }); }
        protected virtual void OnCreateCustomObjectSpaceProvider(CreateCustomObjectSpaceProviderEventArgs args) { if (CreateCustomObjectSpaceProvider != null) CreateCustomObjectSpaceProvider(this, args); }
        protected virtual void CreateDefaultObjectSpaceProvider(CreateCustomObjectSpaceProviderEventArgs args) { }
        protected virtual void OnDatabaseVersionMismatch(DatabaseVersionMismatchEventArgs args) { if (DatabaseVersionMismatch != null) DatabaseVersionMismatch(this, args); }
        protected virtual void OnCustomizeLanguagesList(CustomizeLanguagesListEventArgs args) { if (CustomizeLanguagesList != null) CustomizeLanguagesList(this, args); }
        protected virtual void OnLoggedOn(LogonEventArgs args) { if (LoggedOn != null) LoggedOn(this, args); }
        protected virtual void OnLoggingOn(LogonEventArgs args) { if (LoggingOn != null) LoggingOn(this, args); }
        protected virtual void OnLoggedOff() { if (LoggedOff != null) LoggedOff(this, EventArgs.Empty); }
        protected virtual void OnSetupComplete() { if (SetupComplete != null) SetupComplete(this, EventArgs.Empty); }
        protected virtual string GetDcAssemblyFilePath() { return null; }
        protected virtual string GetModelAssemblyFilePath() { return null; }
        protected virtual string GetModelCacheFileLocationPath() { return null; }
        protected virtual string GetModulesVersionInfoFilePath() { return null; }
        protected virtual LayoutManager CreateLayoutManagerCore(bool simple) { return null; }
        protected virtual ListEditorStub CreateListEditorCore(IModelListView modelListView, CollectionSourceBase collectionSource) { return null; }
        /// <summary>
        /// Both Setup overloads do nothing in this stub, while XAF sets up the modules, the
        /// application model, the object space providers and security here before the application
        /// can run.
        /// </summary>
        public virtual void Setup() { }
        public virtual void Setup(string applicationName, IObjectSpaceProvider objectSpaceProvider, ApplicationModulesManager modulesManager, ISecurityStrategyBase security) { }
        public virtual void Dispose2() { }
        public virtual IObjectSpace CreateObjectSpace()
        {
            if (ObjectSpaceProvider == null) throw new InvalidOperationException("The application has no object space provider: call Setup first.");
            return ObjectSpaceProvider.CreateObjectSpace();
        }
        /// <summary>
        /// This stub ignores objectType and serves every type from the single ObjectSpaceProvider,
        /// while XAF picks the provider among its providers that handles the given type.
        /// </summary>
        public virtual IObjectSpace CreateObjectSpace(Type objectType) { return CreateObjectSpace(); }
        public T CreateController<T>() where T : Controller, new() { return new T(); }
        public Controller CreateController(Type controllerType) { return (Controller)Activator.CreateInstance(controllerType); }
        /// <summary>The views, default views and navigation items of the modules' model files.</summary>
        public ApplicationModel ApplicationModel { get; } = new ApplicationModel();
        public string FindListViewId(Type type) { return ApplicationModel.DefaultListView(type) ?? type.Name + "_ListView"; }
        public string FindDetailViewId(Type type) { return ApplicationModel.DefaultDetailView(type) ?? type.Name + "_DetailView"; }
        /// <summary>
        /// This stub always builds the id from the type's name without looking at the model, while
        /// XAF takes the default lookup list view of the type's model class.
        /// </summary>
        public string FindLookupListViewId(Type type) { return type.Name + "_LookupListView"; }
        public string GetDetailViewId(Type type) { return FindDetailViewId(type); }
        /// <summary>The id of a nested list view of the class's member: the class's prefix (that of its default detail view) and the member.</summary>
        public string FindNestedListViewId(Type type, string member)
        {
            var dv = FindDetailViewId(type);
            var prefix = dv.EndsWith("_DetailView") ? dv.Substring(0, dv.Length - "_DetailView".Length) : type.Name;
            return prefix + "_" + member + "_ListView";
        }
        /// <summary>The model node of a view: the model file's node when it names the view, else a plain node.</summary>
        ModelView ViewModel(string id, Type type)
        {
            var m = ApplicationModel.FindView(id) ?? new ModelView { Id = id };
            if (m.ModelClass == null && type != null) m.ModelClass = new ModelView { Id = type.FullName, Name = type.FullName, TypeInfoType = type, Caption = type.Name };
            return m;
        }
        public CollectionSourceBase CreateCollectionSource(IObjectSpace objectSpace, Type objectType, string listViewId)
        {
            var cs = new CollectionSource(objectSpace, objectType);
            var m = ApplicationModel.FindView(listViewId);
            if (m != null && !string.IsNullOrEmpty(m.Criteria)) cs.Criteria["Model"] = CriteriaOperator.Parse(m.Criteria);
            return cs;
        }
        public CollectionSourceBase CreateCollectionSource(IObjectSpace objectSpace, Type objectType, string listViewId, CollectionSourceMode mode) { return CreateCollectionSource(objectSpace, objectType, listViewId); }
        public CollectionSourceBase CreateCollectionSource(IObjectSpace objectSpace, Type objectType, string listViewId, bool isServerMode, CollectionSourceMode mode) { return CreateCollectionSource(objectSpace, objectType, listViewId); }
        public ListView CreateListView(string listViewId, CollectionSourceBase collectionSource, bool isRoot)
        {
            var model = ViewModel(listViewId, collectionSource == null ? null : collectionSource.ObjectTypeInfoType);
            if (model.Kind == null) model.AllowEdit = false;   // a list is edited in its cells only where the model says so
            return new ListView(model, collectionSource, this, isRoot) { Id = listViewId };
        }
        public ListView CreateListView(IObjectSpace objectSpace, Type objectType, bool isRoot)
        { var id = FindListViewId(objectType); return CreateListView(id, CreateCollectionSource(objectSpace, objectType, id), isRoot); }
        public ListView CreateListView(Type objectType, bool isRoot) { return CreateListView(CreateObjectSpace(), objectType, isRoot); }
        public DetailView CreateDetailView(IObjectSpace objectSpace, object obj) { return CreateDetailView(objectSpace, obj, true); }
        public DetailView CreateDetailView(IObjectSpace objectSpace, object obj, bool isRoot) { return CreateDetailView(objectSpace, FindDetailViewId(obj.GetType()), isRoot, obj); }
        public DetailView CreateDetailView(IObjectSpace objectSpace, string detailViewId, bool isRoot, object obj)
        { return new DetailView(ViewModel(detailViewId, obj == null ? ApplicationModel.FindViewClass(detailViewId) : obj.GetType()), objectSpace, obj, this, isRoot) { Id = detailViewId }; }
        public DetailView CreateDetailView(IObjectSpace objectSpace, string detailViewId, bool isRoot) { return CreateDetailView(objectSpace, detailViewId, isRoot, null); }
        public DetailView CreateDetailView(IObjectSpace objectSpace, object obj, View sourceView) { return CreateDetailView(objectSpace, obj, true); }
        /// <summary>A dashboard with the items its model gives (each item's view is made when the dashboard's controls are).</summary>
        public DashboardView CreateDashboardView(IObjectSpace objectSpace, string dashboardViewId, bool isRoot)
        {
            var model = ViewModel(dashboardViewId, null);
            var d = new DashboardView { Id = dashboardViewId, ObjectSpace = objectSpace, IsRoot = isRoot, Application = this, Caption = model.Caption };
            foreach (var i in model.DashboardItems)
                d.Items.Add(i.Value == null ? (DevExpress.ExpressApp.Editors.ViewItem)new DevExpress.ExpressApp.Editors.StaticText(null, i.Key) { Text = model.StaticTexts[i.Key], View = d }
                    : new DevExpress.ExpressApp.Editors.DashboardViewItem(null, i.Key) { ViewId = i.Value, View = d });
            return d;
        }
        public virtual void ShowViewStrategy_ShowView(ShowViewParameters p, ShowViewSource s) { ShowViewStrategy?.ShowView(p, s); }
        /// <summary>
        /// This stub does nothing, while XAF closes the application's windows and ends it.
        /// </summary>
        public virtual void Exit() { }
        /// <summary>
        /// This stub only raises LoggedOff, while XAF also logs off the security strategy and
        /// closes the windows.
        /// </summary>
        public virtual void LogOff() { OnLoggedOff(); }
        public void Shutdown() { Exit(); }
        public bool SaveMySettingsOnExit { get; set; }
        public virtual Window CreateWindow(TemplateContext context, ICollection<Controller> controllers, bool isMain) { return new Window(this, context, controllers == null ? new List<Controller>() : controllers.ToList(), isMain, true); }
        public virtual Window CreatePopupWindow(TemplateContext context, string id, params Controller[] controllers) { return new Window(this, context, controllers.ToList(), false, true); }
        public Frame CreateFrame(TemplateContext context) { return new Frame(this, context); }
        public virtual bool SetupCompleted { get; protected set; }
        /// <summary>Shows an error as the framework shows it (the Windows Forms application: a message box).</summary>
        public virtual void HandleException(Exception e) { if (e != null) throw e; }
    }
    public enum CheckCompatibilityType { DatabaseSchema, ModuleInfo }
    public partial class LayoutManager { }
    public partial class ListEditorStub { }

    public partial class DialogController : WindowController
    {
        public DialogController()
        {
            AcceptAction = new SimpleAction(this, "DialogOK", "PopupActions") { Caption = "OK" };
            CancelAction = new SimpleAction(this, "DialogCancel", "PopupActions") { Caption = "Cancel" };
        }
        public SimpleAction AcceptAction { get; private set; }
        public SimpleAction CancelAction { get; private set; }
        public bool SaveOnAccept { get; set; } = true;
        public bool CanCloseWindow { get; set; } = true;
        public event EventHandler<CancelEventArgs> Accepting;
        public event EventHandler Cancelling;
    }

    public static partial class SecuritySystem
    {
        static ISecurityStrategyBase instance;
        public static ISecurityStrategyBase Instance { get { return instance; } }
        public static void SetInstance(ISecurityStrategyBase strategy) { instance = strategy; }
        public static object CurrentUser { get { return instance == null ? null : instance.User; } }
        public static object CurrentUserId { get { return instance == null ? null : instance.UserId; } }
        public static string CurrentUserName { get { return instance == null ? "" : instance.UserName; } }
        public static Type UserType { get { return instance == null ? null : instance.UserType; } }
        public static bool IsGranted(DevExpress.ExpressApp.Security.IPermissionRequest request)
        { return instance == null || instance.IsGranted(request); }
        public static void Demand(DevExpress.ExpressApp.Security.IPermissionRequest request)
        {
            if (!IsGranted(request)) throw new System.Security.SecurityException("Access is denied: " + request.GetType().Name);
        }
        public static IObjectSpace LogonObjectSpace { get; set; }
    }
    public partial interface ISecurityStrategyBase
    {
        object User { get; }
        object UserId { get; }
        string UserName { get; }
        Type UserType { get; }
        bool IsGranted(DevExpress.ExpressApp.Security.IPermissionRequest request);
        object LogonParameters { get; }
        void Logon(IObjectSpace objectSpace);
        void Logoff();
    }

    public partial class XafTypesInfo
    {
        static readonly XafTypesInfo instance = new XafTypesInfo();
        public static ITypesInfo Instance { get { return instance.info; } }
        readonly TypesInfo info = new TypesInfo();
        /// <summary>
        /// This stub ignores t and returns the whole types info, while XAF's method gives the type
        /// info of t.
        /// </summary>
        public static ITypesInfo CastTypeToTypeInfo(Type t) { return Instance; }
    }

    public partial class ApplicationStatusUpdater
    {
        public static void Notify(string context, string message) { Notifying?.Invoke(null, new ApplicationStatusEventArgs(context, message)); }
        public static event EventHandler<ApplicationStatusEventArgs> Notifying;
    }
    public partial class ApplicationStatusEventArgs : EventArgs
    {
        public ApplicationStatusEventArgs(string c, string m) { Context = c; Message = m; }
        public string Context { get; set; }
        public string Message { get; set; }
    }
    public partial class Tracing { public static Tracing Tracer { get; } = new Tracing(); public void LogText(string s, params object[] a) { } public void LogError(Exception e) { } }
    public partial class UserFriendlyException : Exception
    {
        public UserFriendlyException(string message) : base(message) { }
        public UserFriendlyException(Exception inner) : base(inner.Message, inner) { }
    }
}

namespace DevExpress.ExpressApp
{
    public partial class Frame
    {
        /// <summary>Puts the view in the frame; the controllers are always updated for it here.</summary>
        public bool SetView(View view, bool updateControllers, Frame sourceFrame)
        {
            return ShownInWindow(view, sourceFrame) || SetView(view, sourceFrame);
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
        IList loaded; string loadedCriteria;
        /// <summary>The objects of the source's type in its object space that meet all its criteria: loaded at the first use and kept (Add / Remove change it) until Reload or another criteria.</summary>
        public override IList List
        {
            get
            {
                if (ObjectSpace == null || ObjectTypeInfoType == null) return null;
                var key = string.Join(";", Criteria.Select(kv => kv.Key + "=" + (ReferenceEquals(kv.Value, null) ? "" : kv.Value.ToString())).ToArray());
                if (loaded != null && key == loadedCriteria) return loaded;
                var criteria = Criteria.Values.Where(c => !ReferenceEquals(c, null)).ToArray();
                CriteriaOperator combined = criteria.Length == 0 ? null : criteria.Length == 1 ? criteria[0] : CriteriaOperator.And(criteria);
                loaded = new ArrayList(ObjectSpace.GetObjects(ObjectTypeInfoType, combined));
                loadedCriteria = key;
                Edited = false;
                return loaded;
            }
        }
        internal override void ResetList() { base.ResetList(); loaded = null; }
    }

    public partial class View
    {
        /// <summary>Any object the code keeps with the view.</summary>
        public object Tag { get; set; }
        /// <summary>A new object's detail view opened from a nested list: takes the object out of its master again when the view is closed unsaved.</summary>
        internal Action DropUnsaved { get; set; }
        /// <summary>A detail view opened from a nested list works in its master's object space: its Save hands the object to the master (whose Save stores it).</summary>
        internal bool HandsToMaster { get; set; }
    }
}
