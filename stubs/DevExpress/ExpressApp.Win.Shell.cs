// Stand-in for the Windows Forms templates and editors of the DevExpress application framework
// (DevExpress.ExpressApp.Win windows, DevExpress.ExpressApp.Win.Editors), written from this
// project's calls: a plain Windows Forms shell. The main window has a navigation list (one item per
// navigable business class, grouped by module), the list view of the chosen class and a tool bar
// with the actions of the active controllers; a detail view (an editor a property, references as
// lookups, collections as nested lists) opens in its own window with Save; popups are modal dialogs
// with OK and Cancel; the logon window asks for the logon parameters' string properties.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using DevExpress.ExpressApp.Actions;
using DevExpress.ExpressApp.DC;
using DevExpress.ExpressApp.Editors;
using DevExpress.ExpressApp.Model;
using DevExpress.ExpressApp.SystemModule;
using DevExpress.ExpressApp.Win.Editors;
using DevExpress.ExpressApp.Win.Layout;
using DevExpress.Persistent.Base;
using WinForms = System.Windows.Forms;

namespace DevExpress.ExpressApp.Win
{
    /// <summary>A window of the Windows Forms application: a frame shown in a form.</summary>
    public partial class WinWindow : Window
    {
        WinForms.Panel viewHost;
        ActionBar bar;

        public WinWindow(XafApplication application, TemplateContext context, IList<Controller> controllers, bool isMain)
            : base(application, context, FilterControllers(controllers, isMain), isMain, true) { }

        static IList<Controller> FilterControllers(IList<Controller> controllers, bool isMain)
        {
            var list = (controllers ?? new List<Controller>()).ToList();
            if (!isMain) list.RemoveAll(c => c is ShowNavigationItemController);
            return list;
        }

        public WinApplication App { get { return (WinApplication)Application; } }
        /// <summary>The form that shows this window.</summary>
        public WinForms.Form Form { get; private set; }
        /// <summary>The window's tool bar.</summary>
        public ActionBar ActionBar { get { return bar; } }

        // ---- controllers ---------------------------------------------------------------------------
        internal static bool IsActivated(Controller c) { return c.isActive && c.Active; }

        /// <summary>Window controllers are active in the windows their TargetWindowType names (Frame.SetView deactivates them, so this runs after it too).</summary>
        internal static void ActivateWindowControllers(Frame frame, bool isMain)
        {
            var app = frame.Application as WinApplication;
            foreach (var wc in frame.Controllers.OfType<WindowController>().ToList())
            {
                bool fits = wc.TargetWindowType == WindowType.Any || (wc.TargetWindowType == WindowType.Main) == isMain;
                wc.Active.SetItemValue("Window type", fits);
                if (fits) Guard(app, wc.ActivateInternal);
            }
        }

        internal static void Guard(WinApplication app, Action body)
        {
            try { body(); }
            catch (Exception e) { if (app != null) app.HandleException(e); else throw; }
        }
        void Guard(Action body) { Guard(App, body); }

        /// <summary>The form a frame is shown in (a nested frame's is its parent's).</summary>
        internal static WinForms.Form FormOf(Frame frame)
        {
            for (int i = 0; frame != null && i < 20; i++)
            {
                var w = frame as WinWindow;
                if (w != null) return w.Form;
                var nf = frame as NestedFrame;
                frame = nf == null ? null : nf.ViewItemParentFrame;
            }
            return null;
        }

        // ---- main window ---------------------------------------------------------------------------
        ShowNavigationItemController navigation;
        WinForms.TreeView navigationTree;

        internal void ShowAsMain()
        {
            ActivateWindowControllers(this, true);
            BuildNavigation();
            var form = new WinForms.Form
            {
                Text = App.Title ?? App.ApplicationName ?? "",
                Size = new Size(1000, 680),
                StartPosition = WinForms.FormStartPosition.CenterScreen,
            };
            var split = new WinForms.SplitContainer { Dock = WinForms.DockStyle.Fill, FixedPanel = WinForms.FixedPanel.Panel1 };
            navigationTree = new WinForms.TreeView { Dock = WinForms.DockStyle.Fill, HideSelection = false };
            navigationTree.AfterSelect += (s, e) =>
            {
                var item = e.Node == null ? null : e.Node.Tag as ChoiceActionItem;
                if (item != null && item.Data != null) Guard(() => ShowNavigationItem(item));
            };
            split.Panel1.Controls.Add(navigationTree);
            BuildViewArea(split.Panel2, true);
            form.Controls.Add(split);
            try { split.SplitterDistance = 240; } catch (Exception) { }
            FillNavigationTree();
            AttachForm(form);
            form.Show();
            var first = navigationTree.Nodes.Cast<WinForms.TreeNode>().SelectMany(n => n.Nodes.Cast<WinForms.TreeNode>()).FirstOrDefault();
            if (first != null) navigationTree.SelectedNode = first;
        }

        void AttachForm(WinForms.Form form)
        {
            Form = form;
            Template = form;
            RaiseTemplateChanged();
            App.RegisterWindow(this);
            form.FormClosed += (s, e) => { if (bar != null) bar.Detach(); App.UnregisterWindow(this); };
        }

        /// <summary>The navigation items: a group a module, an item a navigable business class.</summary>
        void BuildNavigation()
        {
            navigation = GetController<ShowNavigationItemController>();
            if (navigation == null) { navigation = new ShowNavigationItemController(); RegisterController(navigation); }
            var items = navigation.ShowNavigationItemAction.Items;
            items.Clear();
            var created = new List<ChoiceActionItem>();
            // the project's modules first, the framework's own (security) after them
            foreach (var module in App.Modules.OrderBy(m => WinApplication.IsFrameworkAssembly(m.GetType().Assembly) ? 1 : 0))
            {
                // Each module's navigable classes form a group named after the module's class
                // without its "Module" suffix (a SalesModule gives "Sales"), and IsNavigable only
                // checks that NavigationItemAttribute is present, so the group name it carries is
                // never read; in the framework, classes with DefaultClassOptions go into its
                // "Default" navigation group, and a NavigationItem attribute's group name is
                // honoured.
                var types = App.ExportedTypes.Where(t => App.FindModuleOf(t) == module && IsNavigable(t)).OrderBy(t => ClassCaption(t)).ToList();
                if (types.Count == 0) continue;
                var name = module.GetType().Name;
                string groupId = name.EndsWith("Module") && name.Length > 6 ? name.Substring(0, name.Length - 6) : name;
                var group = new ChoiceActionItem(groupId, groupId, null) { Model = new ModelView { Id = groupId, Caption = groupId } };
                created.Add(group);
                foreach (var t in types)
                {
                    string id = NavigationItemId(t), caption = ClassCaption(t), listViewId = App.FindListViewId(t);
                    var classNode = new ModelView { Id = t.FullName, Name = t.FullName, TypeInfoType = t, Caption = caption };
                    var listModel = new ModelView { Id = listViewId, Caption = caption, ModelClass = classNode };
                    var item = new ChoiceActionItem(id, caption, t) { Model = new ModelView { Id = id, Caption = caption, View = listModel } };
                    group.Items.Add(item);
                    created.Add(item);
                }
                items.Add(group);
            }
            // the navigation items of the model files: an item a view the code names (a list, a detail view, a dashboard)
            foreach (var g in App.ApplicationModel.NavigationGroups)
            {
                var group = items.FirstOrDefault(i => i.Id == g.Key.Id);
                if (group == null) { group = new ChoiceActionItem(g.Key.Id, g.Key.Caption, null) { Model = g.Key }; items.Add(group); created.Add(group); }
                foreach (var node in g.Value)
                {
                    var type = App.ApplicationModel.FindViewClass(node.Name);
                    var view = App.ApplicationModel.FindView(node.Name) ?? new ModelView { Id = node.Name };
                    if (view.ModelClass == null && type != null) view.ModelClass = new ModelView { Id = type.FullName, Name = type.FullName, TypeInfoType = type, Caption = ClassCaption(type) };
                    if (view.Caption == null) view.Caption = node.Caption;
                    IModelView shown = view.Kind == "DashboardView" ? (IModelView)new ModelDashboardView { Id = view.Id, Caption = view.Caption } : view;
                    var item = new ChoiceActionItem(node.Id, node.Caption, node.Name) { Model = new ModelView { Id = node.Id, Caption = node.Caption, View = shown } };
                    group.Items.Add(item);
                    created.Add(item);
                }
            }
            foreach (var item in created) Guard(() => navigation.RaiseNavigationItemCreated(item));
            Guard(navigation.RaiseItemsInitialized);
        }

        static bool IsNavigable(Type t)
        {
            return !t.IsAbstract && (t.IsDefined(typeof(DefaultClassOptionsAttribute), false) || t.IsDefined(typeof(NavigationItemAttribute), false));
        }

        string NavigationItemId(Type t)
        {
            var s = App.Security as DevExpress.ExpressApp.Security.SecurityStrategyBase;
            if (s != null && t == s.UserType) return "Users";
            if (s != null && t == s.RoleType) return "Roles";
            return App.FindListViewId(t);
        }

        /// <summary>The class's own display name (a base class's names the base: EstablishmentInfo is not a second "Supplier"), else its name.</summary>
        internal static string ClassCaption(Type t)
        {
            var dn = (DisplayNameAttribute)Attribute.GetCustomAttribute(t, typeof(DisplayNameAttribute), false);
            return dn != null && !string.IsNullOrEmpty(dn.DisplayName) ? dn.DisplayName : t.Name;
        }

        void FillNavigationTree()
        {
            navigationTree.BeginUpdate();
            navigationTree.Nodes.Clear();
            foreach (var group in navigation.ShowNavigationItemAction.Items.Where(i => i.Active && i.Enabled))
            {
                var children = group.Items.Where(i => i.Active && i.Enabled).ToList();
                if (children.Count == 0) continue;
                var node = new WinForms.TreeNode(group.Caption) { Tag = group };
                foreach (var c in children) node.Nodes.Add(new WinForms.TreeNode(c.Caption) { Tag = c });
                navigationTree.Nodes.Add(node);
            }
            navigationTree.ExpandAll();
            navigationTree.EndUpdate();
        }

        /// <summary>Shows the list view of the navigation item's class in this window.</summary>
        public void ShowNavigationItem(ChoiceActionItem item)
        {
            if (item == null || item.Data == null) return;
            // the view left with unsaved changes asks first, as closing its window would
            var left = View;
            if (left != null && left.ObjectSpace != null && left.ObjectSpace.IsModified && !App.IsUnattended)
            {
                var r = WinForms.MessageBox.Show(Form, "Do you want to save the changes?", Form.Text, WinForms.MessageBoxButtons.YesNoCancel, WinForms.MessageBoxIcon.Question);
                if (r == WinForms.DialogResult.Cancel || r == WinForms.DialogResult.Yes && !bar.Save()) return;
            }
            navigation.ShowNavigationItemAction.SelectedItem = item;
            var os = App.CreateObjectSpace();
            var model = item.Model as ModelView;
            var viewId = item.Data as string;
            var type = item.Data as Type ?? App.ApplicationModel.FindViewClass(viewId);
            var kind = viewId == null ? "ListView" : (App.ApplicationModel.FindView(viewId) ?? new ModelView()).Kind ?? (viewId.Contains("_DetailView") ? "DetailView" : "ListView");
            View view;
            if (kind == "DashboardView") view = App.CreateDashboardView(os, viewId, true);
            else if (type == null) return;
            else if (kind == "DetailView") view = App.CreateDetailView(os, viewId, true, os.CreateObject(type));
            else view = App.CreateListView(viewId ?? App.FindListViewId(type), App.CreateCollectionSource(os, type, viewId ?? App.FindListViewId(type)), true);
            if (model != null && model.View != null && !string.IsNullOrEmpty(model.View.Caption)) view.Caption = model.View.Caption;
            if (view is DetailView) App.ShowViewStrategy.ShowView(new ShowViewParameters { CreatedView = view, TargetWindow = TargetWindow.Default }, new ShowViewSource(this, null));
            else
            {
                // each view of the navigation works with controllers of its own, as in a window of its own
                RenewViewControllers(App.CreateControllers(true));
                ShowView(view, null);
            }
        }

        // ---- views -----------------------------------------------------------------------------------
        void BuildViewArea(WinForms.Control parent, bool withLogoff)
        {
            viewHost = new WinForms.Panel { Dock = WinForms.DockStyle.Fill };
            var strip = new WinForms.ToolStrip { Dock = WinForms.DockStyle.Top, GripStyle = WinForms.ToolStripGripStyle.Hidden, LayoutStyle = WinForms.ToolStripLayoutStyle.Flow };
            parent.Controls.Add(viewHost);
            parent.Controls.Add(strip);
            bar = new ActionBar(App, this, strip) { ShowLogOff = withLogoff && IsMain };
        }

        /// <summary>Puts the view in this window: the controllers are activated for it (Frame.SetView), its controls are created, the tool bar shows the actions.</summary>
        public void ShowView(View view, Frame sourceFrame)
        {
            if (view.Application == null) view.Application = Application;
            SafeSetView(App, this, view, sourceFrame);
            ActivateWindowControllers(this, IsMain);
            Guard(() => CreateViewControls(App, this, view));
            var control = view.Control as WinForms.Control;
            if (viewHost != null)
            {
                viewHost.Controls.Clear();
                if (control != null) { control.Dock = WinForms.DockStyle.Fill; viewHost.Controls.Add(control); }
            }
            if (Form != null && !IsMain) Form.Text = ViewCaption(view);
            if (bar != null) bar.Rebuild();
            Guard(() => App.RaiseViewShown(new ViewShownEventArgs { TargetFrame = this, SourceFrame = sourceFrame }));
        }

        /// <summary>Frame.SetView, so the controllers activate for the view (each on its own: an error is shown, the others go on); a detail view gets its layout manager first (controllers read it when they activate).</summary>
        internal static void SafeSetView(WinApplication app, Frame frame, View view, Frame sourceFrame)
        {
            var cv = view as CompositeView;
            if (view is DetailView && cv.LayoutManager == null) cv.LayoutManager = new WinLayoutManager();
            frame.SetView(view, sourceFrame);
        }

        internal static string ViewCaption(View view)
        {
            if (!string.IsNullOrEmpty(view.Caption)) return view.Caption;
            var ov = view as ObjectView;
            if (view is DetailView && view.CurrentObject != null) return ClassCaption(view.CurrentObject.GetType()) + " - " + view.CurrentObject;
            return ov != null && ov.ObjectTypeInfo != null ? ClassCaption(ov.ObjectTypeInfo.Type) : view.Id;
        }

        /// <summary>The view's controls: a grid for a list view, a layout of editors for a detail view.</summary>
        internal static void CreateViewControls(WinApplication app, Frame frame, View view)
        {
            if (view.IsControlCreated) return;
            var lv = view as ListView;
            var dv = view as DetailView;
            if (lv != null)
            {
                var editor = lv.Editor as GridListEditor;
                if (editor == null) { editor = new GridListEditor(lv); lv.Editor = editor; }
                editor.CreateControls();
                // a double-click: the list view's ProcessSelectedItem (the program's handlers), then the row's detail view (not in a popup, where rows are chosen)
                editor.ProcessSelectedItem += (s, e) => Guard(app, () => { lv.RaiseProcessSelectedItem(); if (frame.Context != TemplateContext.PopupWindow) ProcessCurrentObject(app, frame, lv); });
                lv.Control = editor.Control;
            }
            else if (dv != null)
            {
                var layout = dv.LayoutManager as WinLayoutManager ?? new WinLayoutManager();
                dv.LayoutManager = layout;
                if (dv.CurrentObject != null)
                {
                    var ti = dv.ObjectTypeInfo ?? XafTypesInfo.Instance.FindTypeInfo(dv.CurrentObject.GetType());
                    // the class's visible members, and those the view's model names
                    var model = dv.Model as ModelView;
                    var named = model == null ? Enumerable.Empty<IMemberInfo>() : model.DetailItems.Select(n => ti.FindMember(n)).Where(m => m != null && !m.IsList);
                    foreach (var m in GridListEditor.VisibleMembers(ti, false).Concat(named))
                        if (!dv.Items.OfType<PropertyEditor>().Any(p => p.PropertyName == m.Name)) dv.Items.Add(new WinPropertyEditor(ti.Type, m) { View = dv });
                    foreach (var m in NestedListPropertyEditor.ListMembers(ti))
                        if (!dv.Items.OfType<PropertyEditor>().Any(p => p.PropertyName == m.Name)) dv.Items.Add(new NestedListPropertyEditor(ti.Type, m) { View = dv });
                }
                foreach (var item in dv.Items.ToList())
                {
                    var pe = item as WinPropertyEditor;
                    if (pe != null) Guard(app, () => pe.CreateControl(dv.ObjectSpace, dv.CurrentObject));
                    var ne = item as NestedListPropertyEditor;
                    if (ne != null) Guard(app, () => ne.CreateControl(app, frame, dv.ObjectSpace, dv.CurrentObject));
                }
                dv.Control = layout.LayoutControls(dv.Items);
            }
            else if (view is DashboardView && ((DashboardView)view).Items.Count > 0) view.Control = DashboardControls(app, frame, (DashboardView)view);
            else view.Control = new WinForms.Label { Text = view.Caption ?? view.Id, Dock = WinForms.DockStyle.Fill };
            view.CreateControls();
            // a dashboard's item views make their controls after the dashboard's (handlers hung on them in its ControlsCreated run)
            var dash = view as DashboardView;
            if (dash != null) foreach (var di in dash.Items.OfType<DashboardViewItem>().Where(i => i.Frame != null && i.Frame.View != null && !i.Frame.View.IsControlCreated).ToList()) Guard(app, di.CreateControl);
        }

        /// <summary>A dashboard's items one under the other: each view item's view in a frame of its own (with the controllers), each static text a label.</summary>
        static WinForms.Control DashboardControls(WinApplication app, Frame frame, DashboardView dashboard)
        {
            var table = new WinForms.TableLayoutPanel { ColumnCount = 1, Dock = WinForms.DockStyle.Fill, AutoScroll = true };
            table.ColumnStyles.Add(new WinForms.ColumnStyle(WinForms.SizeType.Percent, 100));
            foreach (var item in dashboard.Items)
            {
                var host = new WinForms.Panel { Dock = WinForms.DockStyle.Fill, Height = 40 };
                var di = item as DashboardViewItem;
                if (di != null && di.Frame == null && di.ViewId != null)
                {
                    var type = app.ApplicationModel.FindViewClass(di.ViewId);
                    var os = app.CreateObjectSpace();
                    var kind = (app.ApplicationModel.FindView(di.ViewId) ?? new ModelView()).Kind;
                    // an item's view is nested in the dashboard
                    View v = kind == "DetailView" ? (View)app.CreateDetailView(os, di.ViewId, false, type == null ? null : os.CreateObject(type)) : app.CreateListView(di.ViewId, app.CreateCollectionSource(os, type, di.ViewId), false);
                    var f = new DashboardItemFrame { Application = app, Context = TemplateContext.NestedFrame, ViewItemParentFrame = frame, Host = host };
                    f.RegisterControllers(app.CreateControllers(false).Where(c => !(c is ShowNavigationItemController)));
                    di.Frame = f;
                    f.Attach(v);
                    host.Height = v is ListView ? 260 : 160;
                }
                var st = item as StaticText;
                var label = st == null ? null : new WinForms.Label { Text = st.Text, Dock = WinForms.DockStyle.Fill };
                if (st != null) { host.Controls.Add(label); st.Control = host; }
                if (di != null) di.Control = di.Frame == null || di.Frame.View == null ? null : di.Frame.View.Control;
                int row = table.RowCount++;
                // the lists share the height left by the other items
                bool list = di != null && di.Frame != null && di.Frame.View is ListView;
                table.RowStyles.Add(list ? new WinForms.RowStyle(WinForms.SizeType.Percent, 100) : new WinForms.RowStyle(WinForms.SizeType.AutoSize));
                table.Controls.Add(host, 0, row);
                if (st != null) st.RaiseControlCreatedInternal();
                // the text the program gives the item (its markup is not shown)
                if (st != null) label.Text = System.Text.RegularExpressions.Regex.Replace(st.Text ?? "", "<[^>]*>", "").Trim();
            }
            return table;
        }

        /// <summary>Opens the list view's current object (the project's CustomProcessSelectedItem handler may take over): its detail view in a new window.</summary>
        internal static void ProcessCurrentObject(WinApplication app, Frame frame, ListView lv)
        {
            var pc = frame.GetController<ListViewProcessCurrentObjectController>();
            if (pc != null && IsActivated(pc) && pc.RaiseCustomProcessSelectedItem()) return;
            var obj = lv.CurrentObject;
            if (obj == null) return;
            var os = lv.IsRoot ? app.CreateObjectSpace() : lv.ObjectSpace;
            object target = null;
            try { target = os.GetObject(obj); } catch { }
            if (target == null) { os = lv.ObjectSpace; target = obj; }
            var dv = app.CreateDetailView(os, DetailViewIdOf(app, lv, target.GetType()), true, target);
            dv.HandsToMaster = lv.CollectionSource is MemberCollectionSource && os == lv.ObjectSpace;
            app.ShowViewStrategy.ShowView(new ShowViewParameters { CreatedView = dv, TargetWindow = TargetWindow.Default }, new ShowViewSource(frame, null));
        }
        public void ProcessCurrentObject(ListView lv) { ProcessCurrentObject(App, this, lv); }
        /// <summary>The detail view a list view opens: its model's, else the class's.</summary>
        internal static string DetailViewIdOf(XafApplication app, ListView lv, Type type)
        {
            var m = lv == null ? null : lv.Model as ModelView;
            return m != null && !string.IsNullOrEmpty(m.DetailViewId) ? m.DetailViewId : app.FindDetailViewId(type);
        }

        // ---- child windows -------------------------------------------------------------------------
        /// <summary>Shows the view in a new window with the tool bar (Save for a detail view).</summary>
        internal void ShowInNewWindow(View view, Frame sourceFrame)
        {
            var form = new WinForms.Form { Size = new Size(760, 600), StartPosition = WinForms.FormStartPosition.CenterParent, Text = ViewCaption(view) };
            BuildViewArea(form, false);
            ActivateWindowControllers(this, false);
            AttachForm(form);
            form.FormClosing += (s, e) => AskToSave(form, e);
            ShowView(view, sourceFrame);
            var owner = FormOf(sourceFrame) ?? App.MainForm;
            if (owner != null && !owner.IsDisposed) form.Show(owner); else form.Show();
        }

        /// <summary>A modified detail view's window asks whether to save its changes before it closes.</summary>
        void AskToSave(WinForms.Form form, WinForms.FormClosingEventArgs e)
        {
            var os = View == null ? null : View.ObjectSpace;
            if (!(View is DetailView) || os == null || !os.IsModified) return;
            // an object of a nested list stays with its master (saved by the master's Save); only a new one not handed over yet is asked for
            if (View.HandsToMaster && View.DropUnsaved == null) return;
            if (App.IsUnattended && View.DropUnsaved == null) return;
            var r = App.IsUnattended ? WinForms.DialogResult.No : WinForms.MessageBox.Show(form, "Do you want to save the changes?", form.Text, WinForms.MessageBoxButtons.YesNoCancel, WinForms.MessageBoxIcon.Question);
            if (r == WinForms.DialogResult.Cancel) e.Cancel = true;
            else if (r == WinForms.DialogResult.Yes && !bar.Save()) e.Cancel = true;
            // a nested list's new object is dropped, the master's changes stay
            else if (r == WinForms.DialogResult.No && View.DropUnsaved != null) { var drop = View.DropUnsaved; View.DropUnsaved = null; Guard(drop); }
            else if (r == WinForms.DialogResult.No) Guard(os.Rollback);
        }

        /// <summary>Shows the view in a modal dialog with OK and Cancel (accept/cancel, or the window's DialogController); with neither, it closes as the other detail windows do.</summary>
        internal bool ShowModal(View view, Frame sourceFrame, Action accept = null, Action cancel = null)
        {
            var form = new WinForms.Form
            {
                Size = new Size(680, 500), StartPosition = WinForms.FormStartPosition.CenterParent, Text = ViewCaption(view),
                MinimizeBox = false, MaximizeBox = false, ShowInTaskbar = false,
            };
            var buttons = new WinForms.FlowLayoutPanel { Dock = WinForms.DockStyle.Bottom, FlowDirection = WinForms.FlowDirection.RightToLeft, Height = 40, Padding = new WinForms.Padding(6) };
            var dc = Controllers.OfType<DialogController>().FirstOrDefault();
            var ok = new WinForms.Button { Text = dc != null && dc.AcceptAction.Caption != null ? dc.AcceptAction.Caption : "OK", Width = 90 };
            var cancelButton = new WinForms.Button { Text = dc != null && dc.CancelAction.Caption != null ? dc.CancelAction.Caption : "Cancel", Width = 90, DialogResult = WinForms.DialogResult.Cancel };
            buttons.Controls.Add(cancelButton);
            buttons.Controls.Add(ok);
            if (dc == null && accept == null && cancel == null) form.FormClosing += (s, e) => AskToSave(form, e);
            else { form.CancelButton = cancelButton; form.Controls.Add(buttons); }
            var area = new WinForms.Panel { Dock = WinForms.DockStyle.Fill };
            form.Controls.Add(area);
            area.BringToFront();
            BuildViewArea(area, false);
            AttachForm(form);
            ShowView(view, sourceFrame);
            bool accepted = false;
            ok.Click += (s, e) =>
            {
                try
                {
                    WinPropertyEditor.PostAll(App);
                    if (accept != null) accept();
                    else if (dc != null)
                    {
                        dc.AcceptAction.DoExecute();
                        if (dc.SaveOnAccept && View is DetailView && View.ObjectSpace != null && View.ObjectSpace.IsModified) View.ObjectSpace.CommitChanges();
                    }
                    accepted = true;
                    form.DialogResult = WinForms.DialogResult.OK;
                    form.Close();
                }
                catch (Exception ex) { App.HandleException(ex); }
            };
            form.FormClosed += (s, e) =>
            {
                if (accepted) return;
                Guard(() => { if (cancel != null) cancel(); else if (dc != null) dc.CancelAction.DoExecute(); });
            };
            if (App.IsUnattended) { form.Show(); return false; }
            var owner = FormOf(sourceFrame) ?? App.MainForm;
            if (owner != null && !owner.IsDisposed) form.ShowDialog(owner); else form.ShowDialog();
            RefreshAll(App);
            return accepted;
        }

        internal void CloseForm()
        {
            if (Form != null && !Form.IsDisposed) { Form.Close(); if (!Form.IsDisposed) Form.Dispose(); }
        }

        /// <summary>Reloads the list views (and nested lists) of the open windows and re-reads the detail views' editors.</summary>
        internal static void RefreshAll(WinApplication app)
        {
            foreach (var w in app.Windows)
            {
                var lv = w.View as ListView;
                var ge = lv == null ? null : lv.Editor as GridListEditor;
                if (ge != null) w.Guard(ge.Reload);
                else if (lv != null && lv.Editor != null) w.Guard(lv.Editor.Refresh);
                var dv = w.View as DetailView;
                if (dv != null)
                {
                    foreach (var pe in dv.Items.OfType<WinPropertyEditor>()) pe.ReadValue();
                    foreach (var ne in dv.Items.OfType<NestedListPropertyEditor>()) w.Guard(ne.Refresh);
                }
                if (w.bar != null) w.bar.UpdateState();
            }
        }

        // the tool bar's work, for callers that hold the window
        public IList<ActionBase> VisibleActions() { return bar == null ? new List<ActionBase>() : bar.VisibleActions(); }
        public void Execute(ActionBase a, Action body) { bar.Execute(a, body); }
        public void ShowPopupAction(PopupWindowShowAction a) { bar.ShowPopupAction(a); }
        public bool Save() { return bar.Save(); }
    }

    /// <summary>The frame of a dashboard's item: the view set in it (by the dashboard, or the program's SetView) shows in the item's place.</summary>
    public partial class DashboardItemFrame : NestedFrame
    {
        internal WinForms.Panel Host { get; set; }
        internal void Show(View view) { Attach(view); ShowControls(); }
        /// <summary>The view in the item's frame, its controllers active (its controls are made later, when the item's are).</summary>
        internal void Attach(View view)
        {
            var app = (WinApplication)Application;
            if (view.Application == null) view.Application = app;
            WinWindow.SafeSetView(app, this, view, ViewItemParentFrame);
            WinWindow.ActivateWindowControllers(this, false);
        }
        internal void ShowControls()
        {
            var app = (WinApplication)Application;
            var view = View;
            WinWindow.Guard(app, () => WinWindow.CreateViewControls(app, this, view));
            Host.Controls.Clear();
            var c = view.Control as WinForms.Control;
            if (c != null) { c.Dock = WinForms.DockStyle.Fill; Host.Controls.Add(c); }
            // the item's tool bar: the actions of its frame's controllers for its view
            var strip = new WinForms.ToolStrip { Dock = WinForms.DockStyle.Top, GripStyle = WinForms.ToolStripGripStyle.Hidden, LayoutStyle = WinForms.ToolStripLayoutStyle.Flow };
            Host.Controls.Add(strip);
            if (bar != null) bar.Detach();
            bar = new ActionBar(app, this, strip);
            bar.Rebuild();
        }
        ActionBar bar;
    }

    /// <summary>
    /// The tool bar of a frame: New, Delete and Save (while the project leaves those actions active),
    /// then the actions of the frame's active controllers that fit its view.
    /// </summary>
    public partial class ActionBar
    {
        readonly WinApplication app;
        readonly Frame frame;
        readonly WinForms.ToolStrip strip;
        readonly List<Action> unsubscribe = new List<Action>();
        readonly List<KeyValuePair<WinForms.ToolStripItem, Func<bool>>> states = new List<KeyValuePair<WinForms.ToolStripItem, Func<bool>>>();
        View subscribedView;

        public ActionBar(WinApplication app, Frame frame, WinForms.ToolStrip strip) { this.app = app; this.frame = frame; this.strip = strip; }
        public bool ShowLogOff { get; set; }
        public WinForms.ToolStrip ToolStrip { get { return strip; } }
        View View { get { return frame.View; } }

        /// <summary>The actions of the active controllers that fit the current view.</summary>
        public IList<ActionBase> VisibleActions()
        {
            return frame.Controllers.Where(WinWindow.IsActivated).SelectMany(c => c.Actions).Where(a => a.Active && Fits(a, View)).Distinct().ToList();
        }

        static bool Fits(ActionBase a, View view)
        {
            if (view == null) return a.TargetViewType == ViewType.Any && a.TargetObjectType == null && string.IsNullOrEmpty(a.TargetViewId);
            if (a.TargetViewType == ViewType.DetailView && !(view is DetailView)) return false;
            if (a.TargetViewType == ViewType.ListView && !(view is ListView)) return false;
            if (a.TargetViewType == ViewType.DashboardView && !(view is DashboardView)) return false;
            if (a.TargetViewNesting == Nesting.Root && !view.IsRoot) return false;
            if (a.TargetViewNesting == Nesting.Nested && view.IsRoot) return false;
            if (!string.IsNullOrEmpty(a.TargetViewId) && !a.TargetViewId.Split(';', ',').Any(id => id.Trim() == view.Id)) return false;
            var ov = view as ObjectView;
            if (a.TargetObjectType != null && (ov == null || ov.ObjectTypeInfo == null || !a.TargetObjectType.IsAssignableFrom(ov.ObjectTypeInfo.Type))) return false;
            return true;
        }

        /// <summary>
        /// The action's TargetObjectsCriteria over the selected objects (true for one of them, or for
        /// all, as its mode says): True enables it; Nothing where the view's class lacks a member the
        /// criteria names (the action is not for this view).
        /// </summary>
        static bool? CriteriaAllows(ActionBase a, View view)
        {
            if (string.IsNullOrEmpty(a.TargetObjectsCriteria)) return true;
            var objects = view == null ? new List<object>() : view.SelectedObjects.Cast<object>().Where(o => o != null).ToList();
            DevExpress.Data.Filtering.CriteriaOperator criteria;
            try { criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse(a.TargetObjectsCriteria); } catch { return true; }
            if (objects.Count == 0) return false;
            try
            {
                var fits = objects.Select(o => DevExpress.Data.Filtering.Helpers.CriteriaEvaluator.Fit(criteria, o)).ToList();
                return a.TargetObjectsCriteriaMode == TargetObjectsCriteriaMode.TrueForAll ? fits.All(f => f) : fits.Any(f => f);
            }
            catch (DevExpress.Data.Filtering.Helpers.InvalidPropertyPathException) { return null; }
            catch { return false; }
        }

        /// <summary>The action can run now: enabled, its selection and criteria met, no appearance rule of the current object against it.</summary>
        bool Allows(ActionBase a)
        {
            return a.Enabled && SelectionAllows(a, View) && CriteriaAllows(a, View) == true && DevExpress.ExpressApp.ConditionalAppearance.AppearanceRules.ActionAllowed(a.Id, View);
        }

        static bool SelectionAllows(ActionBase a, View view)
        {
            int n = view == null ? 0 : view.SelectedObjects.Count;
            if (a.SelectionDependencyType == SelectionDependencyType.RequireSingleObject) return n == 1;
            if (a.SelectionDependencyType == SelectionDependencyType.RequireMultipleObjects) return n >= 1;
            return true;
        }

        internal void Detach()
        {
            foreach (var u in unsubscribe) u();
            unsubscribe.Clear();
            if (subscribedView != null) { subscribedView.SelectionChanged -= View_SelectionChanged; subscribedView.CurrentObjectChanged -= View_SelectionChanged; subscribedView = null; }
        }
        void View_SelectionChanged(object sender, EventArgs e) { UpdateState(); }

        void Watch(BoolList list)
        {
            if (list == null) return;
            EventHandler<EventArgs> changed = (s, e) => { if (!strip.IsDisposed) strip.BeginInvokeIfNeeded(Rebuild); };
            list.ResultValueChanged += changed;
            unsubscribe.Add(() => list.ResultValueChanged -= changed);
        }

        T ActiveController<T>() where T : Controller
        {
            var c = frame.GetController<T>();
            return c != null && WinWindow.IsActivated(c) ? c : null;
        }

        /// <summary>Builds the buttons again (after the view or an action's Active/Enabled changed).</summary>
        public void Rebuild()
        {
            if (strip.IsDisposed) return;
            Detach();
            states.Clear();
            strip.Items.Clear();
            var view = View;
            if (view != null) { view.SelectionChanged += View_SelectionChanged; view.CurrentObjectChanged += View_SelectionChanged; subscribedView = view; }
            // a value written may change what the appearance rules allow
            if (view != null && view.ObjectSpace != null)
            {
                var os = view.ObjectSpace;
                EventHandler<ObjectChangedEventArgs> changed = (s, e) => UpdateState();
                os.ObjectChanged += changed;
                unsubscribe.Add(() => os.ObjectChanged -= changed);
            }
            var ov = view as ObjectView;
            if (ov != null)
            {
                var nc = ActiveController<NewObjectViewController>();
                if (nc != null) { Watch(nc.NewObjectAction.Active); Watch(nc.NewObjectAction.Enabled); }
                Watch(view.AllowNew);
                // New gets a button only in a list view, unlike the framework, whose New action
                // also shows in a detail view's tool bar.
                if (nc != null && nc.NewObjectAction.Active && view.AllowNew && (view is ListView))
                    AddSystemButton("New", () => nc.NewObjectAction.Enabled && DevExpress.ExpressApp.ConditionalAppearance.AppearanceRules.ActionAllowed("New", View), () => NewObject(nc));
                var dc = ActiveController<DeleteObjectsViewController>();
                if (dc != null) { Watch(dc.DeleteAction.Active); Watch(dc.DeleteAction.Enabled); }
                Watch(view.AllowDelete);
                if (dc != null && dc.DeleteAction.Active && view.AllowDelete)
                    AddSystemButton("Delete", () => dc.DeleteAction.Enabled && View != null && View.SelectedObjects.Count > 0 && DevExpress.ExpressApp.ConditionalAppearance.AppearanceRules.ActionAllowed("Delete", View), () => DeleteSelected(dc));
                // a root detail view, or a root list edited in its cells, saves its object space
                var lm = view is ListView ? ((ListView)view).Model : null;
                if (view.IsRoot && (view is DetailView || lm != null && lm.AllowEdit))
                {
                    // Save is the modifications controller's and the detail view controller's (the program hides either)
                    var mc = ActiveController<ModificationsController>();
                    var dvc = ActiveController<DetailViewController>();
                    if (mc != null) Watch(mc.SaveAction.Active);
                    if (dvc != null) Watch(dvc.SaveAction.Active);
                    if ((mc == null || mc.SaveAction.Active) && (dvc == null || dvc.SaveAction.Active))
                        AddSystemButton("Save", () => (mc == null || mc.SaveAction.Enabled) && (dvc == null || dvc.SaveAction.Enabled), () => Save());
                }
                if (strip.Items.Count > 0) strip.Items.Add(new WinForms.ToolStripSeparator());
            }
            foreach (var a in frame.Controllers.Where(WinWindow.IsActivated).SelectMany(c => c.Actions).Distinct())
            {
                Watch(a.Active); Watch(a.Enabled);
                if (!a.Active || !Fits(a, view) || CriteriaAllows(a, view) == null) continue;
                var action = a;
                var items = CreateToolItems(a);
                if (items == null) continue;
                foreach (var i in items) { strip.Items.Add(i); states.Add(new KeyValuePair<WinForms.ToolStripItem, Func<bool>>(i, () => Allows(action))); }
            }
            if (ShowLogOff)
            {
                var logoff = new WinForms.ToolStripButton("Log Off") { Alignment = WinForms.ToolStripItemAlignment.Right };
                logoff.Click += (s, e) => WinWindow.Guard(app, app.LogOff);
                strip.Items.Add(logoff);
            }
            strip.Visible = strip.Items.Count > 0;
            UpdateState();
        }

        void AddSystemButton(string caption, Func<bool> enabled, Action run)
        {
            var b = new WinForms.ToolStripButton(caption);
            b.Click += (s, e) => { if (enabled()) WinWindow.Guard(app, run); };
            strip.Items.Add(b);
            states.Add(new KeyValuePair<WinForms.ToolStripItem, Func<bool>>(b, enabled));
        }

        public void UpdateState()
        {
            foreach (var p in states) { bool e = false; try { e = p.Value(); } catch { } p.Key.Enabled = e; }
        }

        static string CaptionOf(ActionBase a) { return string.IsNullOrEmpty(a.Caption) ? a.Id : a.Caption; }

        IEnumerable<WinForms.ToolStripItem> CreateToolItems(ActionBase a)
        {
            var tip = a.ToolTip;
            if (a is SingleChoiceAction)
            {
                var sca = (SingleChoiceAction)a;
                var dd = new WinForms.ToolStripDropDownButton(CaptionOf(a)) { ToolTipText = tip };
                dd.DropDownOpening += (s, e) => { dd.DropDownItems.Clear(); AddChoiceItems(sca, dd.DropDownItems, sca.Items); };
                AddChoiceItems(sca, dd.DropDownItems, sca.Items);
                return new[] { dd };
            }
            if (a is ParametrizedAction)
            {
                var pa = (ParametrizedAction)a;
                var box = new WinForms.ToolStripTextBox { ToolTipText = pa.NullValuePrompt ?? tip, AutoSize = false, Width = 110 };
                var go = new WinForms.ToolStripButton(CaptionOf(a)) { ToolTipText = tip };
                Action run = () => Execute(a, () => pa.DoExecute(ConvertValue(box.Text, pa.ValueType)));
                go.Click += (s, e) => run();
                box.KeyDown += (s, e) => { if (e.KeyCode == WinForms.Keys.Enter) run(); };
                return new WinForms.ToolStripItem[] { box, go };
            }
            var button = new WinForms.ToolStripButton(CaptionOf(a)) { ToolTipText = tip };
            if (a is PopupWindowShowAction) button.Click += (s, e) => Execute(a, () => ShowPopupAction((PopupWindowShowAction)a));
            else if (a is SimpleAction) button.Click += (s, e) => Execute(a, ((SimpleAction)a).DoExecute);
            else return null;
            return new[] { button };
        }

        void AddChoiceItems(SingleChoiceAction a, WinForms.ToolStripItemCollection target, IEnumerable<ChoiceActionItem> items)
        {
            foreach (var item in items.Where(i => i.Active))
            {
                var mi = new WinForms.ToolStripMenuItem(item.Caption ?? item.Id) { Enabled = item.Enabled };
                var choice = item;
                if (item.Items.Count > 0) AddChoiceItems(a, mi.DropDownItems, item.Items);
                else mi.Click += (s, e) => Execute(a, () => a.DoExecute(choice));
                target.Add(mi);
            }
        }

        static object ConvertValue(string text, Type type)
        {
            if (type == null || type == typeof(string) || type == typeof(object)) return text;
            if (string.IsNullOrEmpty(text)) return null;
            var t = Nullable.GetUnderlyingType(type) ?? type;
            return TypeDescriptor.GetConverter(t).ConvertFromString(null, CultureInfo.CurrentCulture, text);
        }

        WinForms.Form Owner { get { return WinWindow.FormOf(frame) ?? app.MainForm; } }

        /// <summary>Runs an action as its button does: confirmation, execution, errors shown, views refreshed.</summary>
        public void Execute(ActionBase a, Action body)
        {
            WinPropertyEditor.PostAll(app);
            if (!Allows(a)) return;
            if (!string.IsNullOrEmpty(a.ConfirmationMessage) && !app.IsUnattended &&
                WinForms.MessageBox.Show(Owner, a.ConfirmationMessage, CaptionOf(a), WinForms.MessageBoxButtons.YesNo, WinForms.MessageBoxIcon.Question) != WinForms.DialogResult.Yes) return;
            try { body(); }
            catch (Exception e) { app.HandleException(e); }
            WinWindow.RefreshAll(app);
        }

        /// <summary>PopupWindowShowAction: the controller gives the popup's view (ShowPopup); OK calls Accept with the popup window, Cancel calls DoCancel.</summary>
        public void ShowPopupAction(PopupWindowShowAction a)
        {
            var args = a.ShowPopup();
            if (args == null || args.View == null) return;
            var controllers = app.CreateControllers(false);
            if (args.DialogController != null) controllers.Add(args.DialogController);
            var popup = new WinWindow(app, TemplateContext.PopupWindow, controllers, false);
            popup.ShowModal(args.View, frame, () => a.Accept(popup), a.DoCancel);
        }

        /// <summary>
        /// New: the controller creates the object (its ObjectCreated handlers fill it) in an object
        /// space of its own for a root list, in the master's for a nested list (whose collection gets
        /// it at once, and loses it again when its window closes unsaved); its detail view opens.
        /// </summary>
        public void NewObject(NewObjectViewController controller)
        {
            WinPropertyEditor.PostAll(app);
            var ov = View as ObjectView;
            if (ov == null || ov.ObjectTypeInfo == null) return;
            var lv = View as ListView;
            var os = View.IsRoot ? app.CreateObjectSpace() : View.ObjectSpace;
            var obj = controller.CreateObject(ov.ObjectTypeInfo.Type, os);
            var member = lv == null ? null : lv.CollectionSource as MemberCollectionSource;
            var dv = app.CreateDetailView(os, WinWindow.DetailViewIdOf(app, lv, obj.GetType()), true, obj);
            if (member != null)
            {
                // linked at once (the lines' code reads its master while it is edited), dropped if its window closes unsaved
                member.AddToMaster(obj);
                dv.DropUnsaved = () => { os.Delete(obj); member.RemoveFromMaster(obj); };
                dv.HandsToMaster = true;
            }
            app.ShowViewStrategy.ShowView(new ShowViewParameters { CreatedView = dv, TargetWindow = TargetWindow.Default }, new ShowViewSource(frame, null));
            WinWindow.RefreshAll(app);
        }

        /// <summary>Delete: the controller's Delete (the project may override it) when it has one, otherwise the object space deletes the selected objects and commits.</summary>
        public void DeleteSelected(DeleteObjectsViewController controller)
        {
            var view = View;
            var selected = view == null ? new ArrayList() : new ArrayList(view.SelectedObjects);
            if (selected.Count == 0) return;
            if (!app.IsUnattended && WinForms.MessageBox.Show(Owner, "Delete the selected object(s)?", "Delete", WinForms.MessageBoxButtons.YesNo, WinForms.MessageBoxIcon.Question) != WinForms.DialogResult.Yes) return;
            var delete = controller.GetType().GetMethod("Delete", BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new[] { typeof(SimpleActionExecuteEventArgs) }, null);
            if (delete != null)
            {
                try { delete.Invoke(controller, new object[] { new SimpleActionExecuteEventArgs(controller.DeleteAction, view.CurrentObject) { SelectedObjects = selected } }); }
                catch (TargetInvocationException e) { throw WinApplication.Inner(e); }
            }
            else
            {
                foreach (var o in selected) view.ObjectSpace.Delete(o);
                if (view.IsRoot) view.ObjectSpace.CommitChanges();
            }
            WinWindow.RefreshAll(app);
            if (view is DetailView && view.IsRoot)
            {
                var w = frame as WinWindow;
                if (w != null) w.CloseForm();
            }
        }

        /// <summary>Save: the editors' values go to the object, the object space commits; False (after showing why) when the commit fails.</summary>
        public bool Save()
        {
            try
            {
                WinPropertyEditor.PostAll(app);
                // the row being edited in the list's grid is ended first: a row its ValidateRow refuses is not saved
                var grid = View is ListView ? ((ListView)View).Editor as GridListEditor : null;
                if (grid != null && grid.GridView != null && !grid.GridView.UpdateCurrentRow()) return false;
                if (View != null && View.HandsToMaster)
                {
                    // the object goes to its master: its own rules are checked, the master's Save stores it
                    if (DevExpress.Persistent.Validation.Validator.ValidateOnCommit) DevExpress.Persistent.Validation.Validator.RuleSet.Validate(View.CurrentObject, DevExpress.Persistent.Validation.DefaultContexts.Save);
                    View.DropUnsaved = null;
                    WinWindow.RefreshAll(app);
                    return true;
                }
                if (View != null) View.DropUnsaved = null;
                if (View != null && View.ObjectSpace != null) View.ObjectSpace.CommitChanges();
                WinWindow.RefreshAll(app);
                return true;
            }
            catch (Exception e) { app.HandleException(e); return false; }
        }
    }

    /// <summary>The objects of a collection property of a master object (a nested list view's source).</summary>
    public partial class MemberCollectionSource : CollectionSourceBase
    {
        public MemberCollectionSource(IObjectSpace objectSpace, Type elementType, object masterObject, IMemberInfo member)
        {
            ObjectSpace = objectSpace; ObjectTypeInfoType = elementType; MasterObject = masterObject; MemberInfo = member;
            ObjectTypeInfo = XafTypesInfo.Instance.FindTypeInfo(elementType);
        }
        public object MasterObject { get; private set; }
        public IMemberInfo MemberInfo { get; private set; }
        public override IList List
        {
            get
            {
                object v = null;
                try { v = MasterObject == null ? null : MemberInfo.GetValue(MasterObject); } catch { }
                var e = v as IEnumerable;
                return e == null ? new ArrayList() : new ArrayList(e.Cast<object>().ToList());
            }
        }
        /// <summary>Takes an object out of the master's collection.</summary>
        public void RemoveFromMaster(object obj)
        {
            var list = MasterObject == null ? null : MemberInfo.GetValue(MasterObject) as IList;
            if (list != null && list.Contains(obj)) list.Remove(obj);
        }
        /// <summary>Adds a new object to the master's collection.</summary>
        public void AddToMaster(object obj)
        {
            var list = MasterObject == null ? null : MemberInfo.GetValue(MasterObject) as IList;
            if (list != null && !list.Contains(obj)) list.Add(obj);
        }
    }
    static class ToolStripExtensions
    {
        public static void BeginInvokeIfNeeded(this WinForms.Control c, Action a)
        {
            if (c.IsHandleCreated) c.BeginInvoke(a); else a();
        }
    }

    /// <summary>The logon window: a text box for every public writable string property of the logon parameters.</summary>
    public static class LogonForm
    {
        public static IEnumerable<PropertyInfo> Fields(object parameters)
        {
            return parameters.GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance)
                .Where(p => p.PropertyType == typeof(string) && p.CanRead && p.GetSetMethod() != null && p.GetIndexParameters().Length == 0)
                .Where(p => { var b = (BrowsableAttribute)Attribute.GetCustomAttribute(p, typeof(BrowsableAttribute), true); return b == null || b.Browsable; })
                .OrderBy(p => p.Name == "UserName" ? 0 : IsPassword(p) ? 1 : 2);
        }
        public static bool IsPassword(PropertyInfo p)
        {
            var a = (PasswordPropertyTextAttribute)Attribute.GetCustomAttribute(p, typeof(PasswordPropertyTextAttribute), true);
            return (a != null && a.Password) || p.Name.IndexOf("Password", StringComparison.OrdinalIgnoreCase) >= 0;
        }
        static string[] PredefinedValues(PropertyInfo p)
        {
            foreach (ModelDefaultAttribute a in Attribute.GetCustomAttributes(p, typeof(ModelDefaultAttribute), true))
                if (a.PropertyName == "PredefinedValues" && !string.IsNullOrEmpty(a.PropertyValue)) return a.PropertyValue.Split(';');
            return null;
        }

        /// <summary>Shows the dialog; on OK the fields go back into the parameters.</summary>
        public static bool Ask(WinApplication app, object parameters, string error)
        {
            using (var form = new WinForms.Form
            {
                Text = "Log On" + (string.IsNullOrEmpty(app.Title ?? app.ApplicationName) ? "" : " - " + (app.Title ?? app.ApplicationName)),
                FormBorderStyle = WinForms.FormBorderStyle.FixedDialog, MinimizeBox = false, MaximizeBox = false,
                StartPosition = WinForms.FormStartPosition.CenterScreen, ClientSize = new Size(380, 60), AutoSize = true,
            })
            {
                var table = new WinForms.TableLayoutPanel { ColumnCount = 2, Dock = WinForms.DockStyle.Top, AutoSize = true, Padding = new WinForms.Padding(10) };
                table.ColumnStyles.Add(new WinForms.ColumnStyle(WinForms.SizeType.AutoSize));
                table.ColumnStyles.Add(new WinForms.ColumnStyle(WinForms.SizeType.Absolute, 240));
                var editors = new List<KeyValuePair<PropertyInfo, WinForms.Control>>();
                foreach (var p in Fields(parameters))
                {
                    WinForms.Control editor;
                    var values = PredefinedValues(p);
                    var value = (string)p.GetValue(parameters, null) ?? "";
                    if (values != null)
                    {
                        var combo = new WinForms.ComboBox { DropDownStyle = WinForms.ComboBoxStyle.DropDown, Width = 230 };
                        combo.Items.AddRange(values);
                        combo.Text = value;
                        editor = combo;
                    }
                    else editor = new WinForms.TextBox { Text = value, Width = 230, UseSystemPasswordChar = IsPassword(p) };
                    editor.Name = p.Name;
                    int row = table.RowCount++;
                    table.Controls.Add(new WinForms.Label { Text = SplitWords(p.Name) + ":", AutoSize = true, Anchor = WinForms.AnchorStyles.Left, Margin = new WinForms.Padding(3, 7, 8, 3) }, 0, row);
                    table.Controls.Add(editor, 1, row);
                    editors.Add(new KeyValuePair<PropertyInfo, WinForms.Control>(p, editor));
                }
                var buttons = new WinForms.FlowLayoutPanel { Dock = WinForms.DockStyle.Top, FlowDirection = WinForms.FlowDirection.RightToLeft, AutoSize = true, Padding = new WinForms.Padding(8) };
                var cancel = new WinForms.Button { Text = "Cancel", DialogResult = WinForms.DialogResult.Cancel, Width = 90 };
                var ok = new WinForms.Button { Text = "Log On", DialogResult = WinForms.DialogResult.OK, Width = 90 };
                buttons.Controls.Add(cancel);
                buttons.Controls.Add(ok);
                form.Controls.Add(buttons);
                form.Controls.Add(table);
                form.AcceptButton = ok;
                form.CancelButton = cancel;
                var focus = editors.FirstOrDefault(e => string.IsNullOrEmpty(e.Value.Text)).Value ?? (editors.Count > 0 ? editors[0].Value : null);
                if (focus != null) form.Shown += (s, e) => focus.Focus();
                if (form.ShowDialog() != WinForms.DialogResult.OK) return false;
                foreach (var e in editors) e.Key.SetValue(parameters, e.Value.Text, null);
                return true;
            }
        }

        internal static string SplitWords(string name)
        {
            var sb = new System.Text.StringBuilder();
            for (int i = 0; i < name.Length; i++)
            {
                if (i > 0 && char.IsUpper(name[i]) && !char.IsUpper(name[i - 1])) sb.Append(' ');
                sb.Append(name[i]);
            }
            return sb.ToString();
        }
    }
}

namespace DevExpress.ExpressApp.Win.Editors
{
    /// <summary>The list editor of a list view: a grid (GridControl with a GridView) over the objects the view's object space gives.</summary>
    public partial class GridListEditor : ListEditor
    {
        public GridListEditor() { }
        public GridListEditor(ListView listView) { ListView = listView; }
        public ListView ListView { get; set; }
        /// <summary>The grid's view: its columns are the shown members (the project formats them).</summary>
        public DevExpress.XtraGrid.Views.Grid.GridView GridView { get; private set; }
        public DevExpress.XtraGrid.GridControl Grid { get { return Control as DevExpress.XtraGrid.GridControl; } }
        public event EventHandler ProcessSelectedItem;
        /// <summary>Members not shown as columns (a nested list hides the reference back to its master).</summary>
        public HashSet<string> HiddenMembers { get; } = new HashSet<string>();

        /// <summary>The members shown: visible, not the ORM's own, not collections.</summary>
        public static IEnumerable<IMemberInfo> VisibleMembers(ITypeInfo typeInfo, bool forList)
        {
            if (typeInfo == null) yield break;
            foreach (var m in typeInfo.Members)
            {
                var mi = m as DevExpress.ExpressApp.DC.MemberInfo;
                if (mi != null)
                {
                    if (mi.Property.GetIndexParameters().Length > 0) continue;
                    var ns = mi.Property.DeclaringType.Namespace ?? "";
                    if (ns.StartsWith("DevExpress.Xpo")) continue;
                }
                if (!m.IsVisible || m.Name == "Oid" || m.Name == "This") continue;
                if (m.IsList || typeof(IEnumerable).IsAssignableFrom(m.MemberType) && m.MemberType != typeof(string) && m.MemberType != typeof(byte[])) continue;
                if (forList) { var a = m.FindAttribute<VisibleInListViewAttribute>(); if (a != null && !a.Value) continue; }
                else { var a = m.FindAttribute<VisibleInDetailViewAttribute>(); if (a != null && !a.Value) continue; }
                yield return m;
            }
        }

        Type ObjectType { get { return ListView != null && ListView.ObjectTypeInfo != null ? ListView.ObjectTypeInfo.Type : ListView != null && ListView.CollectionSource != null ? ListView.CollectionSource.ObjectTypeInfoType : null; } }

        /// <summary>The repository item a column of this type edits with.</summary>
        static DevExpress.XtraEditors.Repository.RepositoryItem RepositoryItemFor(Type t)
        {
            t = Nullable.GetUnderlyingType(t) ?? t;
            if (t == typeof(bool)) return new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
            if (t == typeof(DateTime)) return new DevExpress.XtraEditors.Repository.RepositoryItemDateEdit();
            if (t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte) || t == typeof(decimal) || t == typeof(double) || t == typeof(float))
                return new DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit();
            if (typeof(DevExpress.Xpo.PersistentBase).IsAssignableFrom(t)) return new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            return new DevExpress.XtraEditors.Repository.RepositoryItemTextEdit();
        }

        public virtual void CreateControls()
        {
            var grid = new DevExpress.XtraGrid.GridControl
            {
                ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false, AutoGenerateColumns = false,
                SelectionMode = WinForms.DataGridViewSelectionMode.FullRowSelect, MultiSelect = true, RowHeadersVisible = false,
                Dock = WinForms.DockStyle.Fill, BackgroundColor = SystemColors.Window,
            };
            GridView = new DevExpress.XtraGrid.Views.Grid.GridView();
            var ti = ListView == null ? null : ListView.ObjectTypeInfo ?? XafTypesInfo.Instance.FindTypeInfo(ObjectType);
            // a list whose model allows editing is edited in its cells (its rows often open no detail view)
            var model = ListView == null ? null : ListView.Model as ModelView;
            bool editable = model != null && model.AllowEdit;
            grid.ReadOnly = !editable;
            int index = 0;
            var columns = model != null && model.Columns.Count > 0 && ti != null ? model.Columns.Select(n => ti.FindMember(n)).Where(m => m != null) : VisibleMembers(ti, true);
            foreach (var m in columns)
            {
                if (HiddenMembers.Contains(m.Name)) continue;
                var t = Nullable.GetUnderlyingType(m.MemberType) ?? m.MemberType;
                WinForms.DataGridViewColumn col = t == typeof(bool) ? (WinForms.DataGridViewColumn)new WinForms.DataGridViewCheckBoxColumn()
                    : editable && !m.IsReadOnly && !model.ReadOnlyColumns.Contains(m.Name) && typeof(DevExpress.Xpo.PersistentBase).IsAssignableFrom(t) ? LookupColumn(t)
                    : new WinForms.DataGridViewTextBoxColumn();
                col.Name = m.Name;
                col.HeaderText = m.DisplayName ?? m.Name;
                col.DataPropertyName = m.Name;
                col.ValueType = m.MemberType;
                if (t == typeof(decimal) || t == typeof(double) || t == typeof(float)) col.DefaultCellStyle.Format = "N2";
                grid.Columns.Add(col);
                col.ReadOnly = m.IsReadOnly || model != null && model.ReadOnlyColumns.Contains(m.Name);
                var gc = new DevExpress.XtraGrid.Columns.GridColumn { FieldName = m.Name, Name = "col" + m.Name, Caption = col.HeaderText, ColumnType = m.MemberType, ColumnEdit = RepositoryItemFor(m.MemberType) };
                gc.OptionsColumn.ReadOnly = col.ReadOnly;
                GridView.Columns.Add(gc);
                gc.Visible = true;
                gc.VisibleIndex = index++;
            }
            grid.MainView = GridView;
            grid.DataError += (s, e) => { e.ThrowException = false; };
            // a cell whose appearance rule disables it for its row is not edited
            grid.CellBeginEdit += (s, e) =>
            {
                var obj = e.RowIndex < 0 ? null : grid.Rows[e.RowIndex].DataBoundItem;
                if (obj != null && DevExpress.ExpressApp.ConditionalAppearance.AppearanceRules.Enabled(obj, ListView, "ViewItem", grid.Columns[e.ColumnIndex].DataPropertyName) == false) e.Cancel = true;
            };
            // a reference cell's box opens on the cell's object (Mono's would start at the first one and post it)
            grid.EditingControlShowing += (s, e) =>
            {
                var cb = e.Control as WinForms.ComboBox;
                if (cb == null || !(grid.CurrentCell is LookupCell)) return;
                var value = grid.CurrentCell.Value;
                cb.SelectedIndex = cb.Items.Cast<object>().ToList().FindIndex(i => i is KeyValuePair<object, string> && Equals(((KeyValuePair<object, string>)i).Key, value));
            };
            grid.CurrentCellDirtyStateChanged += (s, e) => { if (grid.IsCurrentCellDirty && !(grid.CurrentCell is WinForms.DataGridViewTextBoxCell)) grid.CommitEdit(WinForms.DataGridViewDataErrorContexts.Commit); };
            grid.CellValueChanged += (s, e) =>
            {
                if (e.RowIndex < 0 || e.ColumnIndex < 0 || ListView == null || ListView.ObjectSpace == null) return;
                var obj = grid.Rows[e.RowIndex].DataBoundItem;
                if (obj == null) return;
                ListView.ObjectSpace.SetModified(obj);
                var xos = ListView.ObjectSpace as DevExpress.ExpressApp.Xpo.XPObjectSpace;
                if (xos != null) xos.RaiseObjectChanged(obj, grid.Columns[e.ColumnIndex].DataPropertyName, null, grid.Rows[e.RowIndex].Cells[e.ColumnIndex].Value);
            };
            grid.CellFormatting += (s, e) =>
            {
                if (e.ColumnIndex >= 0 && grid.Columns[e.ColumnIndex] is WinForms.DataGridViewComboBoxColumn && (e.Value == null || e.Value is string)) return;
                // an enum value that is not a member is shown as its number
                if (e.Value is Enum && !Enum.IsDefined(e.Value.GetType(), e.Value)) { e.Value = Convert.ToInt64(e.Value).ToString(CultureInfo.CurrentCulture); e.FormattingApplied = true; return; }
                if (e.Value == null || e.Value is string || e.Value.GetType().IsValueType) return;
                e.Value = DisplayText.Of(e.Value);
                e.FormattingApplied = true;
            };
            grid.SelectionChanged += (s, e) => OnSelectionChanged();
            grid.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) RaiseProcessSelectedItem(); };
            grid.KeyDown += (s, e) => { if (e.KeyCode == WinForms.Keys.Enter) { e.Handled = true; RaiseProcessSelectedItem(); } };
            Control = grid;
            Refresh();
        }

        void RaiseProcessSelectedItem() { if (ProcessSelectedItem != null) ProcessSelectedItem(this, EventArgs.Empty); }

        /// <summary>An editable reference column: the objects of the class (and no object) to choose from.</summary>
        WinForms.DataGridViewComboBoxColumn LookupColumn(Type t)
        {
            var col = new WinForms.DataGridViewComboBoxColumn { CellTemplate = new LookupCell(), ValueMember = "Key", DisplayMember = "Value", DisplayStyle = WinForms.DataGridViewComboBoxDisplayStyle.ComboBox, FlatStyle = WinForms.FlatStyle.Flat };
            var items = new List<KeyValuePair<object, string>>();
            try
            {
                var os = ListView == null ? null : ListView.ObjectSpace;
                if (os != null) foreach (var o in os.GetObjects(t)) items.Add(new KeyValuePair<object, string>(o, DisplayText.Of(o)));
            }
            catch { }
            col.DataSource = items;
            return col;
        }

        /// <summary>A reference cell posts the chosen object (Mono's combo cell would post its text).</summary>
        class LookupCell : WinForms.DataGridViewComboBoxCell
        {
            public override object ParseFormattedValue(object formattedValue, WinForms.DataGridViewCellStyle cellStyle, TypeConverter formattedValueTypeConverter, TypeConverter valueTypeConverter)
            {
                var cb = DataGridView == null ? null : DataGridView.EditingControl as WinForms.ComboBox;
                if (cb != null && cb.SelectedItem is KeyValuePair<object, string>) return ((KeyValuePair<object, string>)cb.SelectedItem).Key;
                var items = DataSource as IEnumerable<KeyValuePair<object, string>>;
                if (items != null) foreach (var i in items) if (i.Value == formattedValue as string) return i.Key;
                return null;
            }
        }

        static readonly System.Runtime.CompilerServices.ConditionalWeakTable<object, object> begun = new System.Runtime.CompilerServices.ConditionalWeakTable<object, object>();
        /// <summary>A new row is edited as the grid edits it: BeginEdit once for each new object (the lines number themselves there).</summary>
        void BeginEditNew(object o)
        {
            var ed = o as IEditableObject;
            var os = ListView == null ? null : ListView.ObjectSpace;
            object mark;
            if (ed == null || os == null || begun.TryGetValue(o, out mark)) return;
            bool isNew = false;
            try { isNew = os.IsNewObject(o); } catch { }
            if (!isNew) return;
            begun.Add(o, o);
            ed.BeginEdit();
        }

        /// <summary>The objects of the view: the collection source's criteria through its object space.</summary>
        public virtual IList LoadObjects()
        {
            var type = ObjectType;
            var os = ListView == null ? null : ListView.ObjectSpace;
            if (type == null || os == null) return new ArrayList();
            var cs = ListView.CollectionSource;
            var own = cs == null ? null : cs.List;
            if (own != null) return own;
            var criteria = cs == null ? null : cs.Criteria.Values.Where(c => !ReferenceEquals(c, null)).ToArray();
            DevExpress.Data.Filtering.CriteriaOperator combined = criteria == null || criteria.Length == 0 ? null : criteria.Length == 1 ? criteria[0] : DevExpress.Data.Filtering.CriteriaOperator.And(criteria);
            return os.GetObjects(type, combined) ?? new ArrayList();
        }

        /// <summary>Reads the shown objects again from the database (another object space may have changed them), then the list.</summary>
        public void Reload()
        {
            var os = ListView == null ? null : ListView.ObjectSpace;
            var cs = ListView == null ? null : ListView.CollectionSource;
            if (cs != null && !cs.Edited) cs.Reload();
            var grid = Grid;
            if (os != null && !os.IsModified && grid != null && grid.DataSource is IList)
                foreach (var o in ((IList)grid.DataSource).Cast<object>().ToList())
                {
                    try { os.ReloadObject(o); } catch { }
                }
            Refresh();
        }

        bool refreshing;
        public override void Refresh()
        {
            var grid = Grid;
            if (grid == null) return;
            refreshing = true;
            try
            {
                var type = ObjectType ?? typeof(object);
                var list = (IList)Activator.CreateInstance(typeof(BindingList<>).MakeGenericType(type));
                foreach (var o in LoadObjects()) if (o != null && type.IsInstanceOfType(o)) { BeginEditNew(o); list.Add(o); }
                grid.DataSource = list;
                try { grid.AutoResizeColumns(WinForms.DataGridViewAutoSizeColumnsMode.AllCells); } catch (Exception) { }
                foreach (WinForms.DataGridViewColumn c in grid.Columns) if (c.Width < 80) c.Width = 80;
                int total = grid.Columns.Cast<WinForms.DataGridViewColumn>().Sum(c => c.Width);
                if (grid.Columns.Count > 0 && total < grid.ClientSize.Width) grid.Columns[grid.Columns.Count - 1].AutoSizeMode = WinForms.DataGridViewAutoSizeColumnMode.Fill;
            }
            finally { refreshing = false; }
            OnSelectionChanged();
        }

        void OnSelectionChanged()
        {
            var grid = Grid;
            if (grid == null || refreshing) return;
            var selected = new ArrayList();
            foreach (WinForms.DataGridViewRow r in grid.SelectedRows) if (r.DataBoundItem != null) selected.Add(r.DataBoundItem);
            if (selected.Count == 0 && grid.CurrentRow != null && grid.CurrentRow.DataBoundItem != null) selected.Add(grid.CurrentRow.DataBoundItem);
            SelectedObjects = selected;
            FocusedObject = grid.CurrentRow == null ? null : grid.CurrentRow.DataBoundItem;
            if (ListView != null) ListView.SetSelection(selected);
        }
    }

    /// <summary>A property editor of a detail view: the editor control for the member's type, read from and written to the current object.</summary>
    public partial class WinPropertyEditor : PropertyEditor
    {
        IObjectSpace objectSpace;
        bool reading;
        public WinPropertyEditor(Type objectType, IMemberInfo member) : base(objectType, null)
        {
            MemberInfo = member;
            PropertyName = member.Name;
            Id = member.Name;
            Caption = member.DisplayName ?? member.Name;
            AllowEdit = !member.IsReadOnly;
        }

        public Type ValueType { get { return Nullable.GetUnderlyingType(MemberInfo.MemberType) ?? MemberInfo.MemberType; } }
        bool IsNullable { get { return !MemberInfo.MemberType.IsValueType || Nullable.GetUnderlyingType(MemberInfo.MemberType) != null; } }
        public DevExpress.XtraEditors.BaseEdit Editor { get { return Control as DevExpress.XtraEditors.BaseEdit; } }

        public void CreateControl(IObjectSpace objectSpace, object currentObject)
        {
            this.objectSpace = objectSpace;
            CurrentObject = currentObject;
            var t = ValueType;
            DevExpress.XtraEditors.BaseEdit c;
            bool immediate = true;
            // A type not matched below (such as Color or an image) falls to a read-only text box,
            // unlike the framework, which has property editors for such types.
            if (t == typeof(bool)) c = new BooleanEdit();
            else if (t.IsEnum) { var e = new EnumEdit(); e.SetItems(Enum.GetValues(t).Cast<object>()); c = e; }
            else if (t == typeof(DateTime)) c = new DateTimeEdit();
            else if (t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte)) { c = new IntegerEdit { ValueType = t }; immediate = false; }
            else if (t == typeof(double) || t == typeof(float)) { c = new DoubleEdit { ValueType = t }; immediate = false; }
            else if (t == typeof(decimal)) { c = new DecimalEdit { ValueType = t }; immediate = false; }
            else if (typeof(DevExpress.Xpo.PersistentBase).IsAssignableFrom(t)) c = new LookupEdit();
            else if (t == typeof(TimeSpan)) { c = new StringEdit(); immediate = false; }   // a time typed as h:mm[:ss]
            else { c = new StringEdit(); immediate = false; if (t != typeof(string)) AllowEdit = false; }
            c.Name = PropertyName + "(" + c.EditorTypeName + ")";
            c.Enabled = AllowEdit;
            Control = c;
            ReadValue();
            // a choice is written at once; typed text when the editor is left, or before a button runs (PostPending);
            // a Tab leaves it before the message loop's guard, so its error is shown here
            if (immediate) c.EditValueChanged += (s, e) => { if (!reading) WriteValue(); };
            else { c.EditValueChanged += (s, e) => { if (!reading) pending = true; }; c.Leave += (s, e) => WinWindow.Guard(View == null ? null : View.Application as WinApplication, PostPending); }
            RaiseControlCreated();
        }

        /// <summary>
        /// The objects a lookup offers: the collection its DataSourceProperty names (the class's
        /// objects when that is empty), else the class's objects that meet its DataSourceCriteria
        /// ('@This.Member' is the current object's member).
        /// </summary>
        IEnumerable LookupObjects()
        {
            if (objectSpace == null) return null;
            var dsp = MemberInfo.FindAttribute<DataSourcePropertyAttribute>();
            if (dsp != null && !string.IsNullOrEmpty(dsp.DataSourceProperty))
            {
                object list = null;
                var owner = XafTypesInfo.Instance.FindTypeInfo(CurrentObject.GetType()).FindMember(dsp.DataSourceProperty);
                try { list = owner == null ? null : owner.GetValue(CurrentObject); } catch { }
                var e = list as IEnumerable;
                if (e != null && e.Cast<object>().Any()) return e;
            }
            var dsc = MemberInfo.FindAttribute<DataSourceCriteriaAttribute>();
            if (dsc != null && !string.IsNullOrEmpty(dsc.Criteria))
            {
                var values = new List<object>();
                var text = System.Text.RegularExpressions.Regex.Replace(dsc.Criteria, @"'@This\.([\w.]+)'", m =>
                {
                    var member = XafTypesInfo.Instance.FindTypeInfo(CurrentObject.GetType()).FindMember(m.Groups[1].Value);
                    object v = null;
                    try { v = member == null ? null : member.GetValue(CurrentObject); } catch { }
                    values.Add(v);
                    return "?";
                });
                return objectSpace.GetObjects(ValueType, DevExpress.Data.Filtering.CriteriaOperator.Parse(text, values.ToArray()));
            }
            return objectSpace.GetObjects(ValueType);
        }

        public override void ReadValue()
        {
            var c = Editor;
            if (c == null || CurrentObject == null) return;
            reading = true;
            try
            {
                object v = null;
                try { v = MemberInfo.GetValue(CurrentObject); } catch { }
                PropertyValue = v;
                var lookup = c as LookupEdit;
                if (lookup != null)
                {
                    // the objects offered are read when the list is opened, not at each value written
                    lookup.ItemsSource = () =>
                    {
                        IEnumerable objects = null;
                        try { objects = LookupObjects(); } catch { }
                        return objects == null ? new List<object>() : objects.Cast<object>().Where(o => o != null && ValueType.IsInstanceOfType(o)).ToList();
                    };
                    lookup.ShowValue(v);
                }
                c.EditValue = v;
            }
            finally { reading = false; }
            ApplyAppearance();
        }

        bool disabledByRule, hiddenByRule;
        public override void Refresh() { ReadValue(); }
        /// <summary>The editor and its input (which then shows it is disabled).</summary>
        static void SetEnabled(WinForms.Control c, bool value) { c.Enabled = value; foreach (WinForms.Control i in c.Controls) i.Enabled = value; }
        /// <summary>The class's Appearance rules for the current object disable or hide the editor (and give it back when they no longer do).</summary>
        void ApplyAppearance()
        {
            var c = Editor;
            var enabled = DevExpress.ExpressApp.ConditionalAppearance.AppearanceRules.Enabled(CurrentObject, View, "ViewItem", PropertyName);
            // a detail view whose model the program made read-only (View.Model.AllowEdit) edits nothing
            var model = View is ObjectView ? ((ObjectView)View).Model : null;
            if (enabled == false || model != null && !model.AllowEdit) { SetEnabled(c, false); disabledByRule = true; }
            else if (disabledByRule) { SetEnabled(c, AllowEdit); disabledByRule = false; }
            var hidden = DevExpress.ExpressApp.ConditionalAppearance.AppearanceRules.Hidden(CurrentObject, View, "ViewItem", PropertyName);
            if (hidden == true) { c.Visible = false; hiddenByRule = true; }
            else if (hiddenByRule) { c.Visible = true; hiddenByRule = false; }
        }

        bool pending;
        /// <summary>Writes the value the user typed and has not yet left.</summary>
        public void PostPending() { if (pending) WriteValue(); }
        /// <summary>Writes the typed values of every open detail view (before a button of any tool bar runs).</summary>
        internal static void PostAll(WinApplication app)
        {
            foreach (var w in app.Windows)
            {
                var dv = w.View as DetailView;
                if (dv != null) foreach (var pe in dv.Items.OfType<WinPropertyEditor>().ToList()) WinWindow.Guard(app, pe.PostPending);
                // the grids' open cell editors too (a tick toggled in a cell reaches its object)
                foreach (var g in Grids(w.Form)) WinWindow.Guard(app, () =>
                {
                    var cv = g.MainView as DevExpress.XtraGrid.Views.Base.ColumnView;
                    if (cv != null) cv.CloseEditor();
                    if (g.IsCurrentCellInEditMode) g.EndEdit();
                });
            }
        }
        static IEnumerable<DevExpress.XtraGrid.GridControl> Grids(WinForms.Control c)
        {
            if (c == null) yield break;
            foreach (WinForms.Control child in c.Controls)
            {
                var g = child as DevExpress.XtraGrid.GridControl;
                if (g != null) yield return g;
                foreach (var inner in Grids(child)) yield return inner;
            }
        }

        public override void WriteValue()
        {
            pending = false;
            var c = Editor;
            if (reading || c == null || CurrentObject == null || !AllowEdit || MemberInfo.IsReadOnly) return;
            object v = c.EditValue;
            var t = ValueType;
            TimeSpan time;
            if (v is string && t == typeof(TimeSpan)) { if (!TimeSpan.TryParse((string)v, CultureInfo.InvariantCulture, out time)) { ReadValue(); return; } v = time; }
            if (v is string && t != typeof(string)) return;
            if (v == null && !IsNullable) v = Activator.CreateInstance(t);
            if (v != null && !t.IsInstanceOfType(v))
            {
                try { v = Convert.ChangeType(v, t, CultureInfo.CurrentCulture); }
                catch { ReadValue(); return; }
            }
            object old = null;
            try { old = MemberInfo.GetValue(CurrentObject); } catch { }
            if (Equals(old, v)) return;
            MemberInfo.SetValue(CurrentObject, v);
            PropertyValue = v;
            if (objectSpace != null)
            {
                objectSpace.SetModified(CurrentObject);
                var xos = objectSpace as DevExpress.ExpressApp.Xpo.XPObjectSpace;
                if (xos != null) xos.RaiseObjectChanged(CurrentObject, PropertyName, old, v);
            }
            if (View is DetailView)
            {
                foreach (var pe in ((DetailView)View).Items.OfType<WinPropertyEditor>()) if (pe != this) pe.ReadValue();
                ApplyAppearance();
                // the master's code may have replaced or filtered a collection the view shows
                foreach (var ne in ((DetailView)View).Items.OfType<NestedListPropertyEditor>()) ne.Refresh();
            }
        }
    }

    /// <summary>A collection property of a detail view: a nested list view in its own frame (with the controllers and a tool bar).</summary>
    public partial class NestedListPropertyEditor : ListPropertyEditor
    {
        GridListEditor editor;
        ActionBar bar;
        public NestedListPropertyEditor(Type objectType, IMemberInfo member) : base(objectType, null)
        {
            MemberInfo = member; PropertyName = member.Name; Id = member.Name; Caption = member.DisplayName ?? member.Name;
        }

        /// <summary>The collections a detail view shows: visible lists of persistent objects.</summary>
        public static IEnumerable<IMemberInfo> ListMembers(ITypeInfo typeInfo)
        {
            if (typeInfo == null) yield break;
            foreach (var m in typeInfo.Members)
            {
                if (!m.IsList || !m.IsVisible) continue;
                var t = m.ListElementType;
                if (t == null || !typeof(DevExpress.Xpo.PersistentBase).IsAssignableFrom(t)) continue;
                var a = m.FindAttribute<VisibleInDetailViewAttribute>();
                if (a != null && !a.Value) continue;
                var mi = m as DevExpress.ExpressApp.DC.MemberInfo;
                if (mi != null && (mi.Property.DeclaringType.Namespace ?? "").StartsWith("DevExpress.Xpo")) continue;
                yield return m;
            }
        }

        public void CreateControl(WinApplication app, Frame parentFrame, IObjectSpace objectSpace, object masterObject)
        {
            CurrentObject = masterObject;
            var source = new MemberCollectionSource(objectSpace, MemberInfo.ListElementType, masterObject, MemberInfo);
            string id = null;
            var masterModel = View == null ? null : ((ObjectView)View).Model as ModelView;
            if (masterModel == null || !masterModel.NestedListViews.TryGetValue(PropertyName, out id)) id = app.FindNestedListViewId(ObjectType, PropertyName);
            ListView = app.CreateListView(id, source, false);
            if (ListView.ObjectTypeInfo == null) ListView.ObjectTypeInfo = source.ObjectTypeInfo;
            var hidden = new GridListEditor(ListView);
            foreach (var m in GridListEditor.VisibleMembers(source.ObjectTypeInfo, true))
                if (masterObject != null && !m.MemberType.IsValueType && m.MemberType != typeof(string) && m.MemberType.IsAssignableFrom(masterObject.GetType())) hidden.HiddenMembers.Add(m.Name);
            ListView.Editor = hidden;
            var frame = new NestedFrame { Application = app, Context = TemplateContext.NestedFrame, ViewItemParentFrame = parentFrame };
            frame.RegisterControllers(app.CreateControllers(false).Where(c => !(c is ShowNavigationItemController)));
            Frame = frame;
            var panel = new WinForms.Panel { Height = 220 };
            var strip = new WinForms.ToolStrip { Dock = WinForms.DockStyle.Top, GripStyle = WinForms.ToolStripGripStyle.Hidden, LayoutStyle = WinForms.ToolStripLayoutStyle.Flow };
            WinWindow.SafeSetView(app, frame, ListView, parentFrame);
            WinWindow.ActivateWindowControllers(frame, false);
            WinWindow.CreateViewControls(app, frame, ListView);
            editor = ListView.Editor as GridListEditor;
            var grid = ListView.Control as WinForms.Control;
            if (grid != null) { grid.Dock = WinForms.DockStyle.Fill; panel.Controls.Add(grid); }
            panel.Controls.Add(strip);
            bar = new ActionBar(app, frame, strip);
            bar.Rebuild();
            Control = panel;
            RaiseControlCreated();
        }

        public override void Refresh()
        {
            if (editor != null) editor.Refresh();
            if (bar != null) bar.UpdateState();
        }
    }

    /// <summary>How an object is shown in a cell or a lookup: its default property (DefaultProperty or XafDefaultProperty), its own ToString, its Name, or its first text property.</summary>
    public static class DisplayText
    {
        public static string Of(object o)
        {
            if (o == null) return "";
            var t = o.GetType();
            // the application model's default property of the class first (a BOModel class node's DefaultProperty), then its attributes
            string prop = DevExpress.ExpressApp.Model.ApplicationModel.DefaultProperty(t);
            foreach (Attribute a in prop != null ? new object[0] : t.GetCustomAttributes(true))
            {
                var dp = a as DefaultPropertyAttribute;
                if (dp != null) { prop = dp.Name; break; }
                if (a.GetType().Name == "XafDefaultPropertyAttribute")
                {
                    var p = a.GetType().GetProperty("Name") ?? a.GetType().GetProperty("PropertyName");
                    prop = p == null ? null : p.GetValue(a, null) as string;
                    if (prop != null) break;
                }
            }
            if (prop == null)
            {
                var ts = t.GetMethod("ToString", Type.EmptyTypes);
                if (ts != null && ts.DeclaringType != typeof(object) && ts.DeclaringType.Assembly != typeof(DisplayText).Assembly) return o.ToString();
                var name = t.GetProperty("Name", BindingFlags.Public | BindingFlags.Instance);
                if (name != null && name.PropertyType == typeof(string)) prop = "Name";
                else
                {
                    var first = t.GetProperties(BindingFlags.Public | BindingFlags.Instance).FirstOrDefault(p => p.PropertyType == typeof(string) && p.GetIndexParameters().Length == 0 && p.DeclaringType.Assembly != typeof(DisplayText).Assembly);
                    if (first != null) prop = first.Name;
                }
            }
            if (prop != null)
            {
                try
                {
                    var p = t.GetProperty(prop, BindingFlags.Public | BindingFlags.Instance);
                    if (p != null) { var v = p.GetValue(o, null); return v == null ? "" : v is string ? (string)v : Of(v); }
                }
                catch { }
            }
            return o.ToString();
        }
    }

    // The editor controls are the editors of the stand-in's XtraEditors (so the project's casts to
    // TextEdit, CheckEdit... hold), each with a Windows Forms input inside that follows EditValue.

    /// <summary>Keeps a Windows Forms input and the editor's EditValue in step.</summary>
    sealed class InputLink
    {
        bool busy;
        readonly DevExpress.XtraEditors.BaseEdit owner;
        readonly Func<object> read;
        readonly Action<object> write;
        public InputLink(DevExpress.XtraEditors.BaseEdit owner, WinForms.Control input, Func<object> read, Action<object> write)
        {
            this.owner = owner; this.read = read; this.write = write;
            input.Dock = WinForms.DockStyle.Fill;
            owner.Controls.Add(input);
            owner.Height = Math.Max(input.PreferredSize.Height, 22);
            owner.GotFocus += (s, e) => input.Focus();
            // the keys typed in the input are the editor's (the program hangs KeyDown on the editor: F1 help)
            input.KeyDown += (s, e) => owner.RaiseKeyDown(e);
            input.KeyUp += (s, e) => owner.RaiseKeyUp(e);
        }
        /// <summary>The input changed: EditValue takes its value.</summary>
        public void InputChanged() { if (busy) return; busy = true; try { owner.EditValue = read(); } finally { busy = false; } }
        /// <summary>EditValue changed: the input shows it.</summary>
        public void ValueChanged(object value) { if (busy) return; busy = true; try { write(value); } finally { busy = false; } }
    }

    static class EditFormat
    {
        public static string Text(object v) { return v == null ? "" : v is IFormattable ? ((IFormattable)v).ToString(v is decimal || v is double || v is float ? "N2" : null, CultureInfo.CurrentCulture) : v.ToString(); }
        public static object Number(string text, Type t)
        {
            text = (text ?? "").Trim();
            if (text.Length == 0) return null;
            decimal d;
            if (!decimal.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, out d)) return text;
            try { return Convert.ChangeType(d, t ?? typeof(decimal), CultureInfo.CurrentCulture); } catch { return text; }
        }
    }

    public partial class StringEdit : DevExpress.XtraEditors.TextEdit
    {
        readonly WinForms.TextBox input = new WinForms.TextBox();
        readonly InputLink link;
        public StringEdit() { link = new InputLink(this, input, () => input.Text, v => input.Text = v == null ? "" : v.ToString()); input.TextChanged += (s, e) => link.InputChanged(); }
        protected override void OnEditValueChanged() { base.OnEditValueChanged(); if (link != null) link.ValueChanged(EditValue); }
        public WinForms.TextBox InputControl { get { return input; } }
    }

    /// <summary>A number typed as text (the SpinEdit's box); EditValue is the number (of ValueType) once it parses.</summary>
    public partial class NumericEdit : DevExpress.XtraEditors.SpinEdit { }
    public partial class IntegerEdit : NumericEdit { }
    public partial class DoubleEdit : NumericEdit { }
    public partial class DecimalEdit : NumericEdit { }

    public partial class BooleanEdit : DevExpress.XtraEditors.CheckEdit
    {
        readonly WinForms.CheckBox input = new WinForms.CheckBox();
        readonly InputLink link;
        public BooleanEdit() { link = new InputLink(this, input, () => input.Checked, v => input.Checked = v is bool && (bool)v); input.CheckedChanged += (s, e) => link.InputChanged(); }
        protected override void OnEditValueChanged() { base.OnEditValueChanged(); if (link != null) link.ValueChanged(EditValue); }
    }

    /// <summary>A date; an unchecked box is no date.</summary>
    public partial class DateTimeEdit : DevExpress.XtraEditors.DateEdit
    {
        readonly WinForms.DateTimePicker input = new WinForms.DateTimePicker { ShowCheckBox = true, Format = WinForms.DateTimePickerFormat.Short };
        readonly InputLink link;
        public DateTimeEdit()
        {
            link = new InputLink(this, input, () => input.Checked ? (object)input.Value : null, v =>
            {
                if (v is DateTime && (DateTime)v >= input.MinDate && (DateTime)v <= input.MaxDate) { input.Value = (DateTime)v; input.Checked = true; }
                else input.Checked = false;
            });
            input.ValueChanged += (s, e) => link.InputChanged();
            // ticking the box stores the date it shows
            input.MouseUp += (s, e) => link.InputChanged();
            input.KeyUp += (s, e) => link.InputChanged();
        }
        protected override void OnEditValueChanged() { base.OnEditValueChanged(); if (link != null) link.ValueChanged(EditValue); }
    }

    /// <summary>A choice among fixed items (EditValue is the chosen item).</summary>
    public partial class EnumEdit : DevExpress.XtraEditors.ComboBoxEdit
    {
        readonly WinForms.ComboBox input = new WinForms.ComboBox { DropDownStyle = WinForms.ComboBoxStyle.DropDownList };
        readonly InputLink link;
        public EnumEdit()
        {
            link = new InputLink(this, input, () => input.SelectedItem, v => input.SelectedItem = v);
            input.SelectedIndexChanged += (s, e) => link.InputChanged();   // a choice made with the keyboard too
        }
        public void SetItems(IEnumerable<object> items)
        {
            input.Items.Clear();
            Properties.Items.Clear();
            foreach (var i in items) { input.Items.Add(i); Properties.Items.Add(i); }
        }
        protected override void OnEditValueChanged() { base.OnEditValueChanged(); if (link != null) link.ValueChanged(EditValue); }
    }

    /// <summary>A reference: the objects of the member's class to choose from (the empty item is no object).</summary>
    public partial class LookupEdit : DevExpress.XtraEditors.PopupBaseEdit
    {
        static readonly object Empty = new EmptyItem();
        sealed class EmptyItem { public override string ToString() { return ""; } }
        readonly WinForms.ComboBox input = new WinForms.ComboBox { DropDownStyle = WinForms.ComboBoxStyle.DropDownList };
        readonly InputLink link;
        public LookupEdit()
        {
            link = new InputLink(this, input, () => input.SelectedItem == Empty ? null : input.SelectedItem, v => input.SelectedItem = v ?? Empty);
            input.SelectedIndexChanged += (s, e) => { if (!filling) link.InputChanged(); };   // a choice made with the keyboard too
            input.DropDown += (s, e) => LoadItems();
            input.KeyDown += (s, e) => { if (e.KeyCode == WinForms.Keys.Up || e.KeyCode == WinForms.Keys.Down) LoadItems(); };
            input.FormattingEnabled = true;
            input.Format += (s, e) => { e.Value = e.ListItem == Empty ? "" : DisplayText.Of(e.ListItem); };
        }
        /// <summary>The objects to offer, read when the list is opened or walked with the arrow keys (as the framework reads a lookup's data source).</summary>
        public Func<IEnumerable<object>> ItemsSource { get; set; }
        bool loaded;
        void LoadItems()
        {
            if (loaded || ItemsSource == null) return;
            var items = ItemsSource().ToList();
            if (EditValue != null && !items.Contains(EditValue)) items.Add(EditValue);
            SetItems(items);
            loaded = true;
        }
        /// <summary>Shows the value alone until the list is opened again.</summary>
        public void ShowValue(object value) { loaded = false; SetItems(value == null ? new object[0] : new[] { value }); }
        /// <summary>The objects offered.</summary>
        bool filling;
        public void SetItems(IEnumerable<object> items)
        {
            filling = true;
            try
            {
                input.Items.Clear();
                input.Items.Add(Empty);
                foreach (var i in items) input.Items.Add(i);
                input.SelectedItem = EditValue ?? Empty;
            }
            finally { filling = false; }
        }
        public IList Items { get { return input.Items.Cast<object>().Where(i => i != Empty).ToList(); } }
        protected override void OnEditValueChanged() { base.OnEditValueChanged(); if (link != null) link.ValueChanged(EditValue); }
    }
}
