// Stand-in for the application framework's actions of DevExpress (DevExpress.ExpressApp.Actions,
// DevExpress.ExpressApp.Templates), written from this project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using DevExpress.ExpressApp.Templates;

namespace DevExpress.ExpressApp.Templates
{
    public enum ActionItemPaintStyle { Default, Caption, Image, CaptionAndImage }
}

namespace DevExpress.ExpressApp.Actions
{
    public enum SelectionDependencyType { Independent, RequireSingleObject, RequireMultipleObjects }
    public enum SingleChoiceActionItemType { ItemIsMode, ItemIsOperation }
    public enum ActionMeaning { Unknown, Accept, Cancel }
    public enum TargetObjectsCriteriaMode { TrueAtLeastForOne, TrueForAll }

    public partial class ActionBaseEventArgs : EventArgs
    {
        public ActionBaseEventArgs(ActionBase action) { Action = action; ShowViewParameters = new ShowViewParameters(); }
        public ActionBase Action { get; private set; }
        public ShowViewParameters ShowViewParameters { get; private set; }
    }
    public partial class CancelActionBaseEventArgs : CancelEventArgs { public CancelActionBaseEventArgs(ActionBase action) { Action = action; } public ActionBase Action { get; private set; } }
    public partial class SimpleActionExecuteEventArgs : ActionBaseEventArgs
    {
        public SimpleActionExecuteEventArgs(ActionBase action, object currentObject) : base(action) { CurrentObject = currentObject; }
        public object CurrentObject { get; private set; }
        public IList SelectedObjects { get; set; } = new ArrayList();
    }
    public partial class SingleChoiceActionExecuteEventArgs : SimpleActionExecuteEventArgs
    {
        public SingleChoiceActionExecuteEventArgs(ActionBase action, object currentObject, ChoiceActionItem item) : base(action, currentObject) { SelectedChoiceActionItem = item; }
        public ChoiceActionItem SelectedChoiceActionItem { get; private set; }
    }
    public partial class ParametrizedActionExecuteEventArgs : SimpleActionExecuteEventArgs
    {
        public ParametrizedActionExecuteEventArgs(ActionBase action, object currentObject, object value) : base(action, currentObject) { ParameterCurrentValue = value; }
        public object ParameterCurrentValue { get; private set; }
    }
    public partial class CustomizePopupWindowParamsEventArgs : EventArgs
    {
        public CustomizePopupWindowParamsEventArgs(XafApplication application, PopupWindowShowAction action) { Application = application; Action = action; }
        public XafApplication Application { get; private set; }
        public PopupWindowShowAction Action { get; private set; }
        public View View { get; set; }
        public DialogController DialogController { get; set; }
        public bool Maximized { get; set; }
        public bool IsSizeable { get; set; } = true;
        public System.Drawing.Size Size { get; set; }
        public TemplateContext Context { get; set; }
    }
    public partial class PopupWindowShowActionExecuteEventArgs : SimpleActionExecuteEventArgs
    {
        public PopupWindowShowActionExecuteEventArgs(ActionBase action, Window popupWindow) : base(action, null) { PopupWindow = popupWindow; }
        public Window PopupWindow { get; private set; }
        public View PopupWindowView { get { return PopupWindow == null ? null : PopupWindow.View; } }
        public IList PopupWindowViewSelectedObjects { get { return PopupWindowView == null ? new ArrayList() : PopupWindowView.SelectedObjects; } }
        public object PopupWindowViewCurrentObject { get { return PopupWindowView == null ? null : PopupWindowView.CurrentObject; } }
        public bool CanCloseWindow { get; set; } = true;
    }

    public delegate void SimpleActionExecuteEventHandler(object sender, SimpleActionExecuteEventArgs e);
    public delegate void SingleChoiceActionExecuteEventHandler(object sender, SingleChoiceActionExecuteEventArgs e);
    public delegate void ParametrizedActionExecuteEventHandler(object sender, ParametrizedActionExecuteEventArgs e);
    public delegate void PopupWindowShowActionExecuteEventHandler(object sender, PopupWindowShowActionExecuteEventArgs e);
    public delegate void CustomizePopupWindowParamsEventHandler(object sender, CustomizePopupWindowParamsEventArgs e);

    public abstract partial class ActionBase : Component
    {
        protected ActionBase() { }
        protected ActionBase(IContainer container) { if (container != null) container.Add(this); }
        protected ActionBase(Controller owner, string id, string category) { Id = id; Category = category; if (owner != null) owner.RegisterActions(this); }
        public string Id { get; set; }
        public string Caption { get; set; }
        public string ShortCaption { get; set; }
        public string Category { get; set; }
        public string ConfirmationMessage { get; set; }
        public string ImageName { get; set; }
        public string ToolTip { get; set; }
        public string Shortcut { get; set; }
        public object Tag { get; set; }
        public object Model { get; set; }
        public Type TargetObjectType { get; set; }
        public string TargetViewId { get; set; }
        public ViewType TargetViewType { get; set; }
        public Nesting TargetViewNesting { get; set; }
        public Type TypeOfView { get; set; }
        public string TargetObjectsCriteria { get; set; }
        public TargetObjectsCriteriaMode TargetObjectsCriteriaMode { get; set; }
        public SelectionDependencyType SelectionDependencyType { get; set; }
        public ActionItemPaintStyle PaintStyle { get; set; }
        public ActionMeaning ActionMeaning { get; set; }
        public BoolList Active { get; } = new BoolList();
        public BoolList Enabled { get; } = new BoolList();
        public Controller Controller { get; set; }
        public bool QuickAccess { get; set; }
        public event EventHandler<CancelEventArgs> Executing;
        public event EventHandler<ActionBaseEventArgs> Executed;
        public event EventHandler<ActionBaseEventArgs> ExecuteCompleted;
        public event EventHandler<ActionBaseEventArgs> ProcessCreatedView;
        public SelectionContext SelectionContext { get; set; }
        public IList SelectedObjects
        {
            get
            {
                var v = Controller is ViewController ? ((ViewController)Controller).View : Controller != null && Controller.Frame != null ? Controller.Frame.View : null;
                return v == null ? new ArrayList() : v.SelectedObjects;
            }
        }
        /// <summary>
        /// This stub takes the first selected object as the current object, while the framework
        /// uses the view's own current object, which in a list view need not be the first one
        /// selected.
        /// </summary>
        protected object CurrentObject { get { var s = SelectedObjects; return s.Count > 0 ? s[0] : null; } }
        /// <summary>Runs the action as a click on its tool bar button would.</summary>
        protected void RunExecution(ActionBaseEventArgs args, Action<ActionBaseEventArgs> raise)
        {
            var c = new CancelEventArgs();
            if (Executing != null) Executing(this, c);
            if (c.Cancel) return;
            raise(args);
            if (Executed != null) Executed(this, args);
            if (ProcessCreatedView != null) ProcessCreatedView(this, args);
            if (args.ShowViewParameters.CreatedView != null)
            {
                var app = Controller != null ? Controller.Application : null;
                if (app != null && app.ShowViewStrategy != null) app.ShowViewStrategy.ShowView(args.ShowViewParameters, new ShowViewSource(Controller.Frame, this));
            }
            if (ExecuteCompleted != null) ExecuteCompleted(this, args);
        }
        public bool Available { get { return Active && Enabled; } }
    }
    public partial class SelectionContext { }

    public partial class SimpleAction : ActionBase
    {
        public SimpleAction() { }
        public SimpleAction(IContainer container) : base(container) { }
        public SimpleAction(Controller owner, string id, string category) : base(owner, id, category) { }
        public SimpleAction(Controller owner, string id, DevExpress.Persistent.Base.PredefinedCategory category) : base(owner, id, category.ToString()) { }
        public event SimpleActionExecuteEventHandler Execute;
        public void DoExecute()
        {
            var args = new SimpleActionExecuteEventArgs(this, CurrentObject) { SelectedObjects = SelectedObjects };
            RunExecution(args, a => { if (Execute != null) Execute(this, (SimpleActionExecuteEventArgs)a); });
        }
    }

    public partial class ChoiceActionItem
    {
        public ChoiceActionItem() { }
        public ChoiceActionItem(string caption, object data) { Caption = caption; Data = data; Id = caption; }
        public ChoiceActionItem(string id, string caption, object data) { Id = id; Caption = caption; Data = data; }
        public string Id { get; set; }
        public string Caption { get; set; }
        public object Data { get; set; }
        public string ImageName { get; set; }
        public string ToolTip { get; set; }
        public BoolList Active { get; } = new BoolList();
        public BoolList Enabled { get; } = new BoolList();
        public ChoiceActionItemCollection Items { get; } = new ChoiceActionItemCollection();
        public object Model { get; set; }
        public string Shortcut { get; set; }
        public override string ToString() { return Caption; }
    }
    public partial class ChoiceActionItemCollection : List<ChoiceActionItem>
    {
        public ChoiceActionItem FindItemByID(string id) { return this.FirstOrDefault(i => i.Id == id); }
        public ChoiceActionItem Find(object data) { return this.FirstOrDefault(i => Equals(i.Data, data)); }
    }

    public partial class ChoiceActionBase : ActionBase
    {
        public ChoiceActionBase() { }
        public ChoiceActionBase(IContainer container) : base(container) { }
        public ChoiceActionBase(Controller owner, string id, string category) : base(owner, id, category) { }
        public ChoiceActionItemCollection Items { get; } = new ChoiceActionItemCollection();
        public SingleChoiceActionItemType ItemType { get; set; }
        public bool ShowItemsOnClick { get; set; }
        public ChoiceActionItem SelectedItem { get; set; }
        /// <summary>
        /// In this stub nothing raises ItemsChanged, because Items is a plain list with no change
        /// notification; in the framework the event fires when the item collection changes.
        /// </summary>
        public event EventHandler ItemsChanged;
    }
    public partial class SingleChoiceAction : ChoiceActionBase
    {
        public SingleChoiceAction() { }
        public SingleChoiceAction(IContainer container) : base(container) { }
        public SingleChoiceAction(Controller owner, string id, string category) : base(owner, id, category) { }
        public SingleChoiceAction(Controller owner, string id, DevExpress.Persistent.Base.PredefinedCategory category) : base(owner, id, category.ToString()) { }
        public event SingleChoiceActionExecuteEventHandler Execute;
        public void DoExecute(ChoiceActionItem item)
        {
            SelectedItem = item;
            var args = new SingleChoiceActionExecuteEventArgs(this, CurrentObject, item) { SelectedObjects = SelectedObjects };
            RunExecution(args, a => { if (Execute != null) Execute(this, (SingleChoiceActionExecuteEventArgs)a); });
        }
    }
    public partial class ParametrizedAction : ActionBase
    {
        public ParametrizedAction() { }
        public ParametrizedAction(IContainer container) : base(container) { }
        public ParametrizedAction(Controller owner, string id, string category, Type valueType) : base(owner, id, category) { ValueType = valueType; }
        public Type ValueType { get; set; }
        public object Value { get; set; }
        public string NullValuePrompt { get; set; }
        public event ParametrizedActionExecuteEventHandler Execute;
        public void DoExecute(object value)
        {
            Value = value;
            var args = new ParametrizedActionExecuteEventArgs(this, CurrentObject, value) { SelectedObjects = SelectedObjects };
            RunExecution(args, a => { if (Execute != null) Execute(this, (ParametrizedActionExecuteEventArgs)a); });
        }
    }
    public partial class PopupWindowShowAction : ActionBase
    {
        public PopupWindowShowAction() { }
        public PopupWindowShowAction(IContainer container) : base(container) { }
        public PopupWindowShowAction(Controller owner, string id, string category) : base(owner, id, category) { }
        public PopupWindowShowAction(Controller owner, string id, DevExpress.Persistent.Base.PredefinedCategory category) : base(owner, id, category.ToString()) { }
        public string AcceptButtonCaption { get; set; }
        public string CancelButtonCaption { get; set; }
        public event CustomizePopupWindowParamsEventHandler CustomizePopupWindowParams;
        public event PopupWindowShowActionExecuteEventHandler Execute;
        public event EventHandler Cancel;
        /// <summary>Asks the controller for the popup's view; the shell shows it and calls Accept.</summary>
        public CustomizePopupWindowParamsEventArgs ShowPopup()
        {
            var app = Controller != null ? Controller.Application : null;
            var args = new CustomizePopupWindowParamsEventArgs(app, this);
            if (CustomizePopupWindowParams != null) CustomizePopupWindowParams(this, args);
            return args;
        }
        public void Accept(Window popupWindow)
        {
            var args = new PopupWindowShowActionExecuteEventArgs(this, popupWindow) { SelectedObjects = SelectedObjects };
            RunExecution(args, a => { if (Execute != null) Execute(this, (PopupWindowShowActionExecuteEventArgs)a); });
        }
        public void DoCancel() { if (Cancel != null) Cancel(this, EventArgs.Empty); }
    }
}
