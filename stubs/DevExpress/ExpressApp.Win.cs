// Stand-in for the Windows Forms application of the DevExpress application framework
// (DevExpress.ExpressApp.Win and its SystemModule, Editors, Layout and Templates namespaces),
// written from this project's calls: the WinApplication life cycle (Setup, Start with the logon
// window, the database version check, LogOff, Exit), the Win system module and its controllers,
// the list editor and the property editors the project's controllers cast to.
// The plain Windows Forms shell (main window, list and detail views, tool bar, popups) is in
// ExpressApp.Win.Shell.cs.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using DevExpress.ExpressApp.Actions;
using DevExpress.ExpressApp.Model;
using DevExpress.ExpressApp.Security;
using DevExpress.ExpressApp.Updating;
using DevExpress.ExpressApp.Utils;
using DevExpress.ExpressApp.Win.Templates;
using DevExpress.Xpo;
using WinForms = System.Windows.Forms;

namespace DevExpress.ExpressApp.Win
{
    /// <summary>
    /// The Windows Forms application: Setup collects modules, business classes and controllers and
    /// builds the object space provider; Start shows the logon window, checks the database version,
    /// logs on and opens the main window; LogOff returns to the logon window; Exit closes everything.
    /// </summary>
    public partial class WinApplication : XafApplication, ISupportInitialize
    {
        readonly List<Type> controllerTypes = new List<Type>();
        readonly List<Type> exportedTypes = new List<Type>();
        readonly Dictionary<Type, ModuleBase> typeModules = new Dictionary<Type, ModuleBase>();
        readonly List<WinWindow> openWindows = new List<WinWindow>();
        WinForms.ApplicationContext loopContext;
        string providerConnectionString;
        bool exiting, loggingOff, loggedOn;

        public WinApplication()
        {
            ShowViewStrategy = new WinShowViewStrategy(this);
        }

        /// <summary>
        /// Set by a test (or any caller that runs the application without a person at the keyboard):
        /// called instead of the logon dialog with the logon parameters object and the message of the
        /// previous failed attempt (Nothing on the first); it fills the parameters and returns True
        /// for OK or False for Cancel. While it is set the application runs unattended: Start does not
        /// enter the message loop (it returns once the main window is shown) and messages go to
        /// Trace instead of message boxes.
        /// </summary>
        public Func<object, string, bool> LogonDialog { get; set; }
        bool Unattended { get { return LogonDialog != null; } }

        /// <summary>The splash screen object the program may assign; shown and hidden by the program itself.</summary>
        public object SplashScreen { get; set; }
        public bool IgnoreUserModelDiffs { get; set; }
        public bool UseOldTemplates { get; set; }

        /// <summary>Controller classes found in the modules' assemblies (filled by Setup).</summary>
        public IList<Type> ControllerTypes { get { return controllerTypes; } }
        /// <summary>Business classes exported from the modules (filled by Setup).</summary>
        public IList<Type> ExportedTypes { get { return exportedTypes; } }
        /// <summary>The module a business class was exported from.</summary>
        public ModuleBase FindModuleOf(Type businessClass) { ModuleBase m; return businessClass != null && typeModules.TryGetValue(businessClass, out m) ? m : null; }
        /// <summary>The main window's form, once the main window is shown.</summary>
        public WinForms.Form MainForm { get { var w = MainWindow as WinWindow; return w == null ? null : w.Form; } }
        /// <summary>True between a successful logon and LogOff/Exit.</summary>
        public bool IsLoggedOn { get { return loggedOn; } }

        // ---- designer initialization -------------------------------------------------------
        public event EventHandler Initialized;
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { OnInitialized(); }
        /// <summary>Raised when the designer's initialization ends (EndInit).</summary>
        protected virtual void OnInitialized() { if (Initialized != null) Initialized(this, EventArgs.Empty); }
        protected virtual void LoadUserDifferences() { }

        // ---- Setup ----------------------------------------------------------------------------
        public override void Setup(string applicationName, IObjectSpaceProvider objectSpaceProvider, ApplicationModulesManager modulesManager, ISecurityStrategyBase security)
        {
            if (applicationName != null) ApplicationName = applicationName;
            if (objectSpaceProvider != null) ObjectSpaceProvider = objectSpaceProvider;
            if (security != null) Security = security;
            Setup();
        }

        /// <summary>
        /// Instantiates the modules (Modules and, recursively, their RequiredModuleTypes, one instance
        /// per type, required modules first), runs each module's Setup, collects business classes and
        /// controllers from the module assemblies, sets the security into SecuritySystem and creates
        /// the object space provider for the ConnectionString.
        /// </summary>
        public override void Setup()
        {
            if (SetupCompleted) return;
            CollectModules();
            ApplicationModel.Load(Modules.Select(m => m.GetType().Assembly));
            foreach (var m in Modules.ToList())
            {
                m.Setup(this);
                m.ExtendModelInterfaces(new ModelInterfaceExtenders());
                m.CustomizeTypesInfo(XafTypesInfo.Instance);
            }
            CollectBusinessClasses();
            CollectControllerTypes();
            if (Security != null) SecuritySystem.SetInstance(Security);
            if (ObjectSpaceProvider == null) CreateObjectSpaceProvider();
            providerConnectionString = ObjectSpaceProvider == null ? null : ObjectSpaceProvider.ConnectionString;
            if (Model == null) Model = new ModelView { Id = "Application", Title = Title ?? ApplicationName };
            OnCustomizeLanguagesList(new CustomizeLanguagesListEventArgs(new List<string>()));
            LoadUserDifferences();
            SetupCompleted = true;
            OnSetupComplete();
        }

        void CollectModules()
        {
            var given = Modules.ToList();
            var ordered = new List<ModuleBase>();
            var visiting = new HashSet<ModuleBase>();
            Func<Type, ModuleBase> instanceOf = null;
            instanceOf = t =>
            {
                var m = given.FirstOrDefault(x => x.GetType() == t) ?? given.FirstOrDefault(x => t.IsInstanceOfType(x));
                if (m == null) { m = (ModuleBase)Activator.CreateInstance(t); given.Add(m); }
                return m;
            };
            Action<ModuleBase> visit = null;
            visit = m =>
            {
                if (ordered.Contains(m) || !visiting.Add(m)) return;
                foreach (var t in m.RequiredModuleTypes.ToList())
                    if (t != null && typeof(ModuleBase).IsAssignableFrom(t)) visit(instanceOf(t));
                ordered.Add(m);
            };
            foreach (var m in given.ToList()) visit(m);
            Modules.Clear();
            Modules.AddRange(ordered);
        }

        internal static bool IsFrameworkAssembly(Assembly a) { return a == typeof(WinApplication).Assembly; }

        static IEnumerable<Type> TypesOf(Assembly a)
        {
            try { return a.GetTypes(); }
            catch (ReflectionTypeLoadException e) { return e.Types.Where(t => t != null); }
        }

        void AddExported(Type t, ModuleBase module)
        {
            if (t == null || exportedTypes.Contains(t)) return;
            exportedTypes.Add(t);
            if (module != null) typeModules[t] = module;
            XafTypesInfo.Instance.RegisterEntity(t);
        }

        void CollectBusinessClasses()
        {
            exportedTypes.Clear(); typeModules.Clear();
            foreach (var group in Modules.Where(m => !IsFrameworkAssembly(m.GetType().Assembly)).GroupBy(m => m.GetType().Assembly))
            {
                var owner = group.Last();
                foreach (var t in TypesOf(group.Key))
                    if (typeof(PersistentBase).IsAssignableFrom(t) && !t.IsGenericTypeDefinition) AddExported(t, owner);
            }
            foreach (var m in Modules)
                foreach (var t in m.AdditionalExportedTypes) AddExported(t, m);
            var strategy = Security as SecurityStrategyBase;
            if (strategy != null)
            {
                var securityModule = Modules.OfType<SecurityModule>().FirstOrDefault();
                AddExported(strategy.UserType, securityModule);
                AddExported(strategy.RoleType, securityModule);
                if (strategy.Authentication != null)
                    foreach (var t in strategy.Authentication.GetBusinessClasses()) if (t != null) XafTypesInfo.Instance.RegisterEntity(t);
            }
            AddExported(typeof(ModuleInfo), null);
        }

        void CollectControllerTypes()
        {
            controllerTypes.Clear();
            var frameworkNamespaces = new HashSet<string>(Modules.Where(m => IsFrameworkAssembly(m.GetType().Assembly)).Select(m => m.GetType().Namespace));
            foreach (var asm in Modules.Select(m => m.GetType().Assembly).Distinct())
            {
                bool framework = IsFrameworkAssembly(asm);
                foreach (var t in TypesOf(asm))
                {
                    if (!IsControllerClass(t)) continue;
                    if (framework && !frameworkNamespaces.Contains(t.Namespace)) continue;
                    if (!controllerTypes.Contains(t)) controllerTypes.Add(t);
                }
            }
            foreach (var m in Modules)
                foreach (var t in m.AdditionalControllerTypes) if (IsControllerClass(t) && !controllerTypes.Contains(t)) controllerTypes.Add(t);
            // a framework controller the project derives from is replaced by the project's class
            controllerTypes.RemoveAll(t => IsFrameworkAssembly(t.Assembly) && controllerTypes.Any(d => d != t && !IsFrameworkAssembly(d.Assembly) && t.IsAssignableFrom(d)));
            // the framework's own controllers first, so a project controller finds them in OnFrameAssigned
            var sorted = controllerTypes.OrderBy(t => IsFrameworkAssembly(t.Assembly) ? 0 : 1).ToList();
            controllerTypes.Clear(); controllerTypes.AddRange(sorted);
        }

        static bool IsControllerClass(Type t)
        {
            // every controller class of a module, Friend ones too (FundAccountingSysModule's ctrDocStatus)
            return t != null && t.IsClass && !t.IsAbstract && !t.IsGenericTypeDefinition && !t.IsNestedPrivate
                && typeof(Controller).IsAssignableFrom(t) && t.GetConstructor(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, Type.EmptyTypes, null) != null
                && t != typeof(DialogController);
        }

        void CreateObjectSpaceProvider()
        {
            var cs = ConnectionString;
            if (string.IsNullOrEmpty(cs) && Connection != null) cs = Connection.ConnectionString;
            var args = new CreateCustomObjectSpaceProviderEventArgs(cs) { Connection = Connection };
            OnCreateCustomObjectSpaceProvider(args);
            if (args.ObjectSpaceProvider == null && args.ObjectSpaceProviders.Count == 0) CreateDefaultObjectSpaceProvider(args);
            if (args.ObjectSpaceProvider == null && args.ObjectSpaceProviders.Count == 0)
                args.ObjectSpaceProvider = new DevExpress.ExpressApp.Xpo.XPObjectSpaceProvider(args.ConnectionString, args.Connection);
            ObjectSpaceProvider = args.ObjectSpaceProvider ?? args.ObjectSpaceProviders[0];
            ObjectSpaceProviders.Clear();
            if (args.ObjectSpaceProvider != null) ObjectSpaceProviders.Add(args.ObjectSpaceProvider);
            foreach (var p in args.ObjectSpaceProviders) if (!ObjectSpaceProviders.Contains(p)) ObjectSpaceProviders.Add(p);
        }

        /// <summary>Creates one instance of every controller class for a new window.</summary>
        public virtual List<Controller> CreateControllers(bool isMain)
        {
            var list = new List<Controller>();
            foreach (var t in controllerTypes)
            {
                try { list.Add((Controller)Activator.CreateInstance(t, true)); }
                catch (Exception e) { Trace.WriteLine("Controller " + t.FullName + " could not be created: " + Inner(e).Message); }
            }
            return list;
        }

        // ---- object space provider and its connection string ------------------------------------
        /// <summary>Gives the provider the application's ConnectionString (after OnLoggingOn has chosen it).</summary>
        void PushConnectionString()
        {
            if (ObjectSpaceProvider == null || string.IsNullOrEmpty(ConnectionString)) return;
            if (ObjectSpaceProvider.ConnectionString != ConnectionString) ObjectSpaceProvider.ConnectionString = ConnectionString;
            RefreshProviderDataLayer();
        }
        /// <summary>The provider keeps the data layer it built; when its connection string has changed since, the data layer is dropped so the next object space uses the new database.</summary>
        void RefreshProviderDataLayer()
        {
            var p = ObjectSpaceProvider;
            if (p == null || p.ConnectionString == providerConnectionString) return;
            providerConnectionString = p.ConnectionString;
            for (var t = p.GetType(); t != null; t = t.BaseType)
                foreach (var f in t.GetFields(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.DeclaredOnly))
                    if (typeof(IDataLayer).IsAssignableFrom(f.FieldType)) f.SetValue(p, null);
        }
        public override IObjectSpace CreateObjectSpace()
        {
            RefreshProviderDataLayer();
            return base.CreateObjectSpace();
        }

        // ---- Start, logon ----------------------------------------------------------------------------
        /// <summary>
        /// Runs the application: logon window, database check, logon, main window, then the message
        /// loop until Exit (not entered while LogonDialog is set).
        /// </summary>
        public void Start()
        {
            if (!SetupCompleted) Setup();
            exiting = false;
            if (!LogonAndShowStartupWindow()) { Exit(); return; }
            if (Unattended || exiting) return;
            loopContext = new WinForms.ApplicationContext();
            // an exception in an event the program handles (a choice, a setter, a repaint) is shown and the program goes on
            System.Threading.ThreadExceptionEventHandler shown = (s, e) => HandleException(e.Exception);
            WinForms.Application.ThreadException += shown;
            try { WinForms.Application.Run(loopContext); }
            finally { WinForms.Application.ThreadException -= shown; }
            loopContext = null;
        }

        AuthenticationBase Authentication { get { var s = Security as SecurityStrategyBase; return s == null ? null : s.Authentication; } }

        /// <summary>Shows the logon window until a logon succeeds or is cancelled; then the main window.</summary>
        bool LogonAndShowStartupWindow()
        {
            var auth = Authentication;
            if (Security == null || auth == null)
            {
                OnLoggingOn(new LogonEventArgs(null));
                PushConnectionString();
                CheckCompatibility();
                loggedOn = true;
                OnLoggedOn(new LogonEventArgs(null));
                ShowStartupWindow();
                return true;
            }
            object parameters = auth.LogonParameters;
            ReadLastLogonParameters(parameters);
            string error = null;
            while (true)
            {
                if (exiting) return false;
                RefreshProviderDataLayer();
                IObjectSpace logonObjectSpace = null;
                try { logonObjectSpace = CreateLogonWindowObjectSpace(parameters); }
                catch (Exception e) { Trace.WriteLine("The logon window's object space could not be created: " + Inner(e).Message); }
                var view = CreateDetailView(logonObjectSpace, parameters, true);
                var window = CreatePopupWindow(TemplateContext.PopupWindow, "Logon");
                window.SetView(view);
                if (auth.AskLogonParametersViaUI || error != null)
                {
                    bool ok = Unattended ? LogonDialog(parameters, error) : LogonForm.Ask(this, parameters, error);
                    if (!ok) return false;
                }
                try
                {
                    var logonAction = new PopupWindowShowAction(null, "Logon", "PopupActions") { Caption = "Log On" };
                    Logon(new PopupWindowShowActionExecuteEventArgs(logonAction, window));
                    break;
                }
                catch (Exception e)
                {
                    if (exiting) return false;
                    var ex = Inner(e);
                    bool handled = OnLogonFailed(parameters, ex);
                    error = ex.Message;
                    if (!handled && !Unattended) ShowMessage(ex.Message, true);
                    if (!auth.AskLogonParametersViaUI && handled) return false;
                }
            }
            ShowStartupWindow();
            return true;
        }

        /// <summary>The object space of the logon window (lookups in the logon parameters).</summary>
        protected virtual IObjectSpace CreateLogonWindowObjectSpace(object logonParameters)
        {
            return ObjectSpaceProvider == null ? null : ObjectSpaceProvider.CreateObjectSpace();
        }

        SettingsStorage logonSettings;
        SettingsStorage LogonSettings { get { return logonSettings ?? (logonSettings = new SettingsStorage(Path.Combine(SettingsDirectory, "LogonParameters.txt"))); } }
        string SettingsDirectory
        {
            get
            {
                var root = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData);
                if (string.IsNullOrEmpty(root)) root = Path.GetTempPath();
                return Path.Combine(root, string.IsNullOrEmpty(ApplicationName) ? "WinApplication" : ApplicationName);
            }
        }
        void ReadLastLogonParameters(object logonParameters)
        {
            try { ReadLastLogonParametersCore(LogonSettings, logonParameters); }
            catch (Exception e) { Trace.WriteLine("Last logon parameters not read: " + e.Message); }
        }
        /// <summary>Fills the logon parameters' public string properties (never the password) from the values stored at the last logon.</summary>
        protected virtual void ReadLastLogonParametersCore(SettingsStorage storage, object logonObject)
        {
            if (storage == null || logonObject == null) return;
            foreach (var p in StoredLogonProperties(logonObject))
            {
                var v = storage.LoadOption("LastLogonParameters", p.Name);
                if (v != null) p.SetValue(logonObject, v, null);
            }
        }
        protected virtual void WriteLastLogonParametersCore(SettingsStorage storage, object logonObject)
        {
            if (storage == null || logonObject == null) return;
            foreach (var p in StoredLogonProperties(logonObject)) storage.SaveOption("LastLogonParameters", p.Name, (string)p.GetValue(logonObject, null));
        }
        static IEnumerable<PropertyInfo> StoredLogonProperties(object o)
        {
            return LogonForm.Fields(o).Where(p => !LogonForm.IsPassword(p));
        }

        /// <summary>
        /// The logon itself: OnLoggingOn (the application may choose another database there), the new
        /// connection string goes to the object space provider, the database version check, then the
        /// security system checks the user and password. Throws when the logon is refused.
        /// </summary>
        protected virtual void Logon(PopupWindowShowActionExecuteEventArgs logonWindowArgs)
        {
            var parameters = Security != null && Security.LogonParameters != null ? Security.LogonParameters
                : logonWindowArgs == null ? null : logonWindowArgs.PopupWindowViewCurrentObject;
            OnLoggingOn(new LogonEventArgs(parameters));
            PushConnectionString();
            CheckCompatibility();
            var os = ObjectSpaceProvider.CreateObjectSpace();
            Security.Logon(os);
            SecuritySystem.SetInstance(Security);
            SecuritySystem.LogonObjectSpace = os;
            try { WriteLastLogonParametersCore(LogonSettings, parameters); }
            catch (Exception e) { Trace.WriteLine("Last logon parameters not written: " + e.Message); }
            var auth = Authentication;
            if (auth != null) auth.ClearSecuredLogonParameters();
            loggedOn = true;
            OnLoggedOn(new LogonEventArgs(parameters));
        }

        /// <summary>Raises LogonFailed; True when a handler has handled the failure (no message is shown then).</summary>
        protected virtual bool OnLogonFailed(object logonParameters, Exception e)
        {
            var args = new LogonFailedEventArgs(logonParameters, e);
            RaiseLogonFailed(args);
            return args.Handled;
        }

        // ---- database version ------------------------------------------------------------------
        static string ModuleName(ModuleBase m) { return m.GetType().Name; }
        static Version ModuleVersion(ModuleBase m) { return m.GetType().Assembly.GetName().Version ?? new Version(0, 0); }

        /// <summary>
        /// Compares the module versions stored in the database with the modules' versions. A database
        /// without the version information (no schema, or never updated) raises DatabaseVersionMismatch
        /// with a DatabaseUpdater; when no handler handles it, the update runs here. The versions are
        /// then stored.
        /// </summary>
        protected virtual void CheckCompatibility()
        {
            if (ObjectSpaceProvider == null) return;
            string reason = null;
            try
            {
                var os = ObjectSpaceProvider.CreateObjectSpace();
                var infos = os.GetObjects(typeof(ModuleInfo)).Cast<ModuleInfo>().ToList();
                foreach (var m in Modules)
                {
                    var info = infos.FirstOrDefault(i => i.Name == ModuleName(m));
                    Version v;
                    if (info == null || !Version.TryParse(info.Version ?? "", out v)) { reason = "The database has no version information for the module '" + ModuleName(m) + "'."; break; }
                    if (v < ModuleVersion(m)) { reason = "The database version of the module '" + ModuleName(m) + "' (" + v + ") is older than the module (" + ModuleVersion(m) + ")."; break; }
                }
            }
            catch (Exception e) { reason = "The database schema could not be read: " + Inner(e).Message; }
            if (reason == null) return;
            var updater = new DatabaseUpdater(ObjectSpaceProvider, Modules);
            var args = new DatabaseVersionMismatchEventArgs(updater, new CompatibilityDatabaseIsOldError { Message = reason });
            int posted = PostedMessages();
            OnDatabaseVersionMismatch(args);
            if (!args.Handled) updater.Update();
            WriteModuleVersions();
            // The application may end itself here (Application.Exit posts its quit message).
            if (posted >= 0 && PostedMessages() > posted) { exiting = true; throw new OperationCanceledException("The application is exiting."); }
        }

        /// <summary>The messages posted to this thread's Windows Forms queue, or -1 where that cannot be read.</summary>
        static int PostedMessages()
        {
            try
            {
                const BindingFlags all = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Static | BindingFlags.Instance;
                var driver = typeof(WinForms.Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetField("driver", all).GetValue(null);
                var queue = driver.GetType().GetMethod("ThreadQueue", all).Invoke(driver, new object[] { System.Threading.Thread.CurrentThread });
                var posted = queue.GetType().GetField("lqueue", all).GetValue(queue);
                return (int)posted.GetType().GetProperty("Count", all).GetValue(posted, null);
            }
            catch (Exception) { return -1; }
        }

        void WriteModuleVersions()
        {
            try
            {
                var os = ObjectSpaceProvider.CreateObjectSpace();
                var infos = os.GetObjects(typeof(ModuleInfo)).Cast<ModuleInfo>().ToList();
                foreach (var m in Modules)
                {
                    var info = infos.FirstOrDefault(i => i.Name == ModuleName(m)) ?? (ModuleInfo)os.CreateObject(typeof(ModuleInfo));
                    info.Name = ModuleName(m);
                    info.Version = ModuleVersion(m).ToString();
                    info.AssemblyFileName = Path.GetFileName(m.GetType().Assembly.Location);
                    info.IsMain = m == Modules.LastOrDefault();
                }
                os.CommitChanges();
            }
            catch (Exception e) { Trace.WriteLine("Module versions not stored: " + Inner(e).Message); }
        }

        // ---- main window, log off, exit ---------------------------------------------------------
        /// <summary>Creates and shows the main window: navigation, the list view of the chosen class, the tool bar.</summary>
        protected virtual void ShowStartupWindow()
        {
            var window = new WinWindow(this, TemplateContext.ApplicationWindow, CreateControllers(true), true);
            MainWindow = window;
            window.ShowAsMain();
        }

        internal void RegisterWindow(WinWindow w) { if (!openWindows.Contains(w)) openWindows.Add(w); }
        internal void UnregisterWindow(WinWindow w)
        {
            openWindows.Remove(w);
            if (w == MainWindow && !loggingOff && !exiting) { MainWindow = null; Exit(); }
        }
        /// <summary>The windows that are open now (main window first).</summary>
        public IList<WinWindow> Windows { get { return openWindows.ToList(); } }

        void CloseAllWindows()
        {
            foreach (var w in openWindows.ToList().AsEnumerable().Reverse()) w.CloseForm();
            openWindows.Clear();
            MainWindow = null;
        }

        /// <summary>Closes the windows, logs the user off and shows the logon window again.</summary>
        public override void LogOff()
        {
            var cancel = new CancelEventArgs();
            RaiseLoggingOff(cancel);
            if (cancel.Cancel) return;
            loggingOff = true;
            try
            {
                CloseAllWindows();
                if (Security != null) Security.Logoff();
                loggedOn = false;
                OnLoggedOff();
            }
            finally { loggingOff = false; }
            if (!LogonAndShowStartupWindow()) Exit();
        }

        /// <summary>Closes every window and ends the message loop.</summary>
        public override void Exit()
        {
            if (exiting) return;
            exiting = true;
            CloseAllWindows();
            loggedOn = false;
            if (loopContext != null) loopContext.ExitThread();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && openWindows.Count > 0) { exiting = true; CloseAllWindows(); }
            base.Dispose(disposing);
        }

        /// <summary>Shows an error to the user (a message box; Trace while running unattended).</summary>
        public override void HandleException(Exception e)
        {
            if (e == null) return;
            ShowMessage(Inner(e).Message, true);
        }

        internal void ShowMessage(string text, bool error)
        {
            if (Unattended) { Trace.WriteLine((error ? "Error: " : "") + text); return; }
            WinForms.MessageBox.Show(MainForm, text, Title ?? ApplicationName ?? "", WinForms.MessageBoxButtons.OK,
                error ? WinForms.MessageBoxIcon.Error : WinForms.MessageBoxIcon.Information);
        }
        internal bool IsUnattended { get { return Unattended; } }

        internal static Exception Inner(Exception e)
        {
            while ((e is TargetInvocationException || e is TypeInitializationException) && e.InnerException != null) e = e.InnerException;
            return e;
        }
    }

    /// <summary>The version of a module stored in the database (table ModuleInfo).</summary>
    public partial class ModuleInfo : DevExpress.Persistent.BaseImpl.BaseObject
    {
        public ModuleInfo(Session session) : base(session) { }
        string name, version, assemblyFileName; bool isMain;
        public string Name { get { return name; } set { SetPropertyValue("Name", ref name, value); } }
        public string Version { get { return version; } set { SetPropertyValue("Version", ref version, value); } }
        public string AssemblyFileName { get { return assemblyFileName; } set { SetPropertyValue("AssemblyFileName", ref assemblyFileName, value); } }
        public bool IsMain { get { return isMain; } set { SetPropertyValue("IsMain", ref isMain, value); } }
    }

    /// <summary>Opens a view put in ShowViewParameters.CreatedView: in a modal dialog for popups, otherwise in a new window.</summary>
    public partial class WinShowViewStrategy : ShowViewStrategyBase
    {
        public WinShowViewStrategy(XafApplication application) { Application = application; }
        public override void ShowView(ShowViewParameters parameters, ShowViewSource showViewSource)
        {
            base.ShowView(parameters, showViewSource);
            var app = Application as WinApplication;
            if (parameters == null || parameters.CreatedView == null || app == null) return;
            var view = parameters.CreatedView;
            var controllers = parameters.CreateAllControllers ? app.CreateControllers(false) : new List<Controller>();
            controllers.AddRange(parameters.Controllers.Where(c => c != null && !controllers.Contains(c)));
            bool modal = parameters.TargetWindow == TargetWindow.NewModalWindow || parameters.Context == TemplateContext.PopupWindow
                || parameters.Controllers.OfType<DialogController>().Any();
            var window = new WinWindow(app, modal ? TemplateContext.PopupWindow : TemplateContext.View, controllers, false);
            if (modal) window.ShowModal(view, showViewSource == null ? null : showViewSource.SourceFrame);
            else window.ShowInNewWindow(view, showViewSource == null ? null : showViewSource.SourceFrame);
        }
        public override void ShowMessage(string text)
        {
            var app = Application as WinApplication;
            if (app != null) app.ShowMessage(text, false); else WinForms.MessageBox.Show(text);
        }
    }
}

namespace DevExpress.ExpressApp
{
    // Additions to the framework core for the Windows Forms application (raising the core's events
    // from the application, the model nodes navigation reads, the layout of composite views).
    public abstract partial class XafApplication
    {
        internal void RaiseLogonFailed(LogonFailedEventArgs args) { if (LogonFailed != null) LogonFailed(this, args); }
        internal void RaiseLoggingOff(CancelEventArgs args) { if (LoggingOff != null) LoggingOff(this, args); }
        internal void RaiseViewShown(ViewShownEventArgs args) { if (ViewShown != null) ViewShown(this, args); }
    }
    public partial class CompositeView
    {
        /// <summary>Arranges the view's items in its control (a WinLayoutManager in the Windows Forms application).</summary>
        public LayoutManager LayoutManager { get; set; }
    }
    public partial class LayoutManager
    {
        /// <summary>The control that holds the items' controls.</summary>
        public object Container { get; protected set; }
    }
}

namespace DevExpress.ExpressApp.Model
{
    public partial interface IModelClass : IModelNode { string Name { get; } Type TypeInfoType { get; } string Caption { get; } }
    public partial interface IModelObjectView { IModelClass ModelClass { get; } }
    public partial interface IModelNavigationItem { IModelView View { get; } }
    public partial class ModelView : IModelClass
    {
        /// <summary>The class node of an object view (Name is the class's full name).</summary>
        public IModelClass ModelClass { get; set; }
        /// <summary>The view a navigation item opens.</summary>
        public IModelView View { get; set; }
        public string Name { get; set; }
        public Type TypeInfoType { get; set; }
    }
}

namespace DevExpress.ExpressApp.SystemModule
{
    public partial class ListViewProcessCurrentObjectController
    {
        /// <summary>Raises CustomProcessSelectedItem; True when a handler took over.</summary>
        internal bool RaiseCustomProcessSelectedItem()
        {
            var args = new CustomProcessListViewSelectedItemEventArgs(new SimpleActionExecuteEventArgs(ProcessCurrentObjectAction, View == null ? null : View.CurrentObject) { SelectedObjects = View == null ? new ArrayList() : View.SelectedObjects });
            if (CustomProcessSelectedItem != null) CustomProcessSelectedItem(this, args);
            return args.Handled;
        }
    }
}

namespace DevExpress.ExpressApp.Utils
{
    /// <summary>Options kept in a small text file (one "path/name=value" a line).</summary>
    public partial class SettingsStorage
    {
        readonly string file;
        public SettingsStorage() { }
        public SettingsStorage(string file) { this.file = file; }
        Dictionary<string, string> Read()
        {
            var d = new Dictionary<string, string>();
            if (file == null || !File.Exists(file)) return d;
            foreach (var line in File.ReadAllLines(file))
            {
                int i = line.IndexOf('=');
                if (i > 0) d[line.Substring(0, i)] = Uri.UnescapeDataString(line.Substring(i + 1));
            }
            return d;
        }
        public virtual string LoadOption(string optionPath, string optionName)
        {
            string v; return Read().TryGetValue(optionPath + "/" + optionName, out v) ? v : null;
        }
        public virtual void SaveOption(string optionPath, string optionName, string optionValue)
        {
            if (file == null) return;
            var d = Read();
            d[optionPath + "/" + optionName] = optionValue ?? "";
            Directory.CreateDirectory(Path.GetDirectoryName(file));
            File.WriteAllLines(file, d.Select(p => p.Key + "=" + Uri.EscapeDataString(p.Value)).ToArray());
        }
    }
}

namespace DevExpress.ExpressApp.Win.SystemModule
{
    /// <summary>The Windows Forms system module: requires the system module; its controllers are in this namespace.</summary>
    [ToolboxItemFilter("Xaf.Platform.Win")]
    public partial class SystemWindowsFormsModule : ModuleBase
    {
        public SystemWindowsFormsModule() { RequiredModuleTypes.Add(typeof(DevExpress.ExpressApp.SystemModule.SystemModule)); }
    }

    /// <summary>How the Windows Forms views handle unsaved changes; the project switches ModificationsHandlingMode.</summary>
    public partial class WinModificationsController : DevExpress.ExpressApp.SystemModule.ModificationsController
    {
        public WinModificationsController() { }
    }

    /// <summary>Commits or asks before the current object of a view changes.</summary>
    public partial class WinDetailViewController : ViewController
    {
        public WinDetailViewController() { }
        /// <summary>When True, changes are kept without the save prompt.</summary>
        public bool SuppressConfirmation { get; set; }
        /// <summary>When True, a list view's changes are committed when its current object changes.</summary>
        public bool AutoCommitListView { get; set; }
        protected override void OnActivated()
        {
            base.OnActivated();
            var lv = View as ListView;
            if (lv != null) lv.SelectionChanged += View_SelectionChanged;
        }
        protected override void OnDeactivated()
        {
            var lv = View as ListView;
            if (lv != null) lv.SelectionChanged -= View_SelectionChanged;
            base.OnDeactivated();
        }
        void View_SelectionChanged(object sender, EventArgs e)
        {
            if (View != null && View.ObjectSpace != null && View.ObjectSpace.IsModified) OnViewQueryCanChangeCurrentObject(new CancelEventArgs());
        }
        /// <summary>Runs before the current object changes: commits the pending changes when AutoCommitListView is set or the confirmation is suppressed.</summary>
        protected virtual void OnViewQueryCanChangeCurrentObject(CancelEventArgs e)
        {
            if (View == null || View.ObjectSpace == null || !View.ObjectSpace.IsModified) return;
            if (AutoCommitListView || SuppressConfirmation) View.ObjectSpace.CommitChanges();
        }
    }

    /// <summary>Printing of the current view; the project guards its Print action by a permission.</summary>
    public partial class PrintingController : ViewController
    {
        public PrintingController()
        {
            PrintAction = new SimpleAction(this, "Print", "Print") { Caption = "Print" };
            PrintPreviewAction = new SimpleAction(this, "PrintPreview", "Print") { Caption = "Print Preview" };
            PageSetupAction = new SimpleAction(this, "PageSetup", "Print") { Caption = "Page Setup" };
            foreach (var a in new[] { PrintAction, PrintPreviewAction, PageSetupAction }) a.Active.SetItemValue("Shell", false);
        }
        public SimpleAction PrintAction { get; private set; }
        public SimpleAction PrintPreviewAction { get; private set; }
        public SimpleAction PageSetupAction { get; private set; }
    }
}

namespace DevExpress.ExpressApp.Win.Layout
{
    /// <summary>The control of a detail view: the stand-in's layout control, its items a caption and an editor a row.</summary>
    public partial class XafLayoutControl : DevExpress.XtraLayout.LayoutControl
    {
        readonly WinForms.TableLayoutPanel table = new WinForms.TableLayoutPanel
        {
            ColumnCount = 2, AutoScroll = true, Dock = WinForms.DockStyle.Fill, Padding = new WinForms.Padding(6),
        };
        public XafLayoutControl()
        {
            table.ColumnStyles.Add(new WinForms.ColumnStyle(WinForms.SizeType.AutoSize));
            table.ColumnStyles.Add(new WinForms.ColumnStyle(WinForms.SizeType.Percent, 100));
            Dock = WinForms.DockStyle.Fill;
            AutoScroll = false;   // the rows' table scrolls
            Controls.Add(table);
        }
        /// <summary>Adds a row: the caption and the editor's control (a layout item names it).</summary>
        public void AddRow(string caption, WinForms.Control control)
        {
            int row = table.RowCount++;
            table.RowStyles.Add(new WinForms.RowStyle(WinForms.SizeType.AutoSize));
            var label = new WinForms.Label { Text = caption, AutoSize = true, Anchor = WinForms.AnchorStyles.Left | WinForms.AnchorStyles.Top, Margin = new WinForms.Padding(3, 6, 6, 3) };
            control.Anchor = WinForms.AnchorStyles.Left | WinForms.AnchorStyles.Right | WinForms.AnchorStyles.Top;
            table.Controls.Add(label, 0, row);
            table.Controls.Add(control, 1, row);
            control.VisibleChanged += (s, e) => { if (table.Visible) label.Visible = control.Visible; };
            Root.AddItem(caption, control);
        }
        /// <summary>Ends the rows: the space left stays below them.</summary>
        public void EndRows()
        {
            table.RowCount++;
            table.RowStyles.Add(new WinForms.RowStyle(WinForms.SizeType.Percent, 100));
        }
        public override string ToString() { return GetType().FullName; }
    }

    /// <summary>Lays out a detail view's property editors in an XafLayoutControl.</summary>
    public partial class WinLayoutManager : LayoutManager
    {
        public WinLayoutManager() { Container = new XafLayoutControl(); base.Container = Container; }
        public new XafLayoutControl Container { get; private set; }
        public XafLayoutControl LayoutControl { get { return Container; } }
        public object LayoutControls(IEnumerable<DevExpress.ExpressApp.Editors.ViewItem> items)
        {
            foreach (var item in items)
            {
                var c = item.Control as WinForms.Control;
                if (c != null) Container.AddRow(item.Caption ?? item.Id, c);
            }
            Container.EndRows();
            return Container;
        }
    }
}

namespace DevExpress.ExpressApp.Win.Templates
{
    /// <summary>The template of a nested frame (a view inside another view).</summary>
    public partial class NestedFrameTemplate : WinForms.UserControl { }
}
namespace DevExpress.ExpressApp.Win.Templates.Bars { }
namespace DevExpress.ExpressApp.Win.Utils { }
namespace DevExpress.ExpressApp.Win.Controls { }
namespace DevExpress.ExpressApp.Win.Screens { }
namespace DevExpress.ExpressApp.Win.Win32 { }
