// Stand-in for the application framework's types info and application model of DevExpress
// (DevExpress.ExpressApp.DC, DevExpress.ExpressApp.Model), written from this project's calls.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Xml.Linq;

namespace DevExpress.ExpressApp.DC
{
    [AttributeUsage(AttributeTargets.All, AllowMultiple = false)]
    public partial class XafDisplayNameAttribute : DisplayNameAttribute
    {
        public XafDisplayNameAttribute(string displayName) : base(displayName) { }
    }
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Interface)]
    public partial class DomainComponentAttribute : Attribute { }
    [AttributeUsage(AttributeTargets.Class, AllowMultiple = true)]
    public partial class DomainLogicAttribute : Attribute
    {
        public DomainLogicAttribute(Type interfaceType) { InterfaceType = interfaceType; }
        public Type InterfaceType { get; private set; }
    }

    public partial interface ITypesInfo
    {
        ITypeInfo FindTypeInfo(Type type);
        ITypeInfo FindTypeInfo(string typeName);
        IEnumerable<ITypeInfo> PersistentTypes { get; }
        void RefreshInfo(Type type);
        ITypeInfo RegisterEntity(Type type);
    }
    public partial interface ITypeInfo
    {
        Type Type { get; }
        string Name { get; }
        string FullName { get; }
        ITypeInfo Base { get; }
        bool IsPersistent { get; }
        bool IsAbstract { get; }
        IMemberInfo KeyMember { get; }
        IEnumerable<IMemberInfo> Members { get; }
        IEnumerable<IMemberInfo> OwnMembers { get; }
        IMemberInfo FindMember(string name);
        IEnumerable<ITypeInfo> Descendants { get; }
        bool IsAssignableFrom(ITypeInfo other);
        T FindAttribute<T>() where T : Attribute;
        void AddAttribute(Attribute attribute);
        IMemberInfo CreateMember(string name, Type type);
    }
    public partial interface IMemberInfo
    {
        string Name { get; }
        string DisplayName { get; }
        Type MemberType { get; }
        ITypeInfo MemberTypeInfo { get; }
        ITypeInfo Owner { get; }
        bool IsPersistent { get; }
        bool IsVisible { get; }
        bool IsReadOnly { get; }
        bool IsList { get; }
        ITypeInfo ListElementTypeInfo { get; }
        Type ListElementType { get; }
        object GetValue(object obj);
        void SetValue(object obj, object value);
        T FindAttribute<T>() where T : Attribute;
        void AddAttribute(Attribute attribute);
    }

    /// <summary>Types info over reflection: a class's public properties are its members.</summary>
    public partial class TypesInfo : ITypesInfo
    {
        readonly Dictionary<Type, TypeInfo> map = new Dictionary<Type, TypeInfo>();
        public ITypeInfo FindTypeInfo(Type type)
        {
            if (type == null) return null;
            lock (map)
            {
                TypeInfo ti;
                if (!map.TryGetValue(type, out ti)) { ti = new TypeInfo(this, type); map[type] = ti; }
                return ti;
            }
        }
        public ITypeInfo FindTypeInfo(string typeName)
        {
            lock (map) { var t = map.Keys.FirstOrDefault(k => k.FullName == typeName || k.Name == typeName); if (t != null) return map[t]; }
            foreach (var asm in AppDomain.CurrentDomain.GetAssemblies())
            {
                Type t = null;
                try { t = asm.GetType(typeName); } catch { }
                if (t != null) return FindTypeInfo(t);
            }
            return null;
        }
        public IEnumerable<ITypeInfo> PersistentTypes { get { lock (map) return map.Values.Where(t => t.IsPersistent).ToList(); } }
        /// <summary>
        /// Does nothing in this stub. The library's RefreshInfo re-reads the type's metadata so
        /// that changes to it take effect.
        /// </summary>
        public void RefreshInfo(Type type) { }
        public ITypeInfo RegisterEntity(Type type) { return FindTypeInfo(type); }
        internal IEnumerable<ITypeInfo> Known { get { lock (map) return map.Values.ToList(); } }
    }
    public partial class TypeInfo : ITypeInfo
    {
        readonly TypesInfo owner;
        readonly List<Attribute> extraAttributes = new List<Attribute>();
        List<IMemberInfo> members;
        public TypeInfo(TypesInfo owner, Type type) { this.owner = owner; Type = type; }
        public Type Type { get; private set; }
        public string Name { get { return Type.Name; } }
        public string FullName { get { return Type.FullName; } }
        public ITypeInfo Base { get { return Type.BaseType == null ? null : owner.FindTypeInfo(Type.BaseType); } }
        public bool IsPersistent { get { return typeof(DevExpress.Xpo.PersistentBase).IsAssignableFrom(Type) && !Type.IsDefined(typeof(DevExpress.Xpo.NonPersistentAttribute), false); } }
        public bool IsAbstract { get { return Type.IsAbstract; } }
        /// <summary>
        /// The key is always looked up here as a member named Oid. The library takes the key member
        /// from the class's persistence metadata instead. A class keyed by another property
        /// therefore gets null from this stub, unless it also has an Oid property.
        /// </summary>
        public IMemberInfo KeyMember { get { return FindMember("Oid"); } }
        public IEnumerable<IMemberInfo> Members
        {
            get
            {
                if (members == null)
                    members = Type.GetProperties(BindingFlags.Public | BindingFlags.Instance)
                        .GroupBy(p => p.Name).Select(g => (IMemberInfo)new MemberInfo(this, g.OrderByDescending(p => Depth(p.DeclaringType)).First())).ToList();
                return members;
            }
        }
        static int Depth(Type t) { int d = 0; while (t != null) { d++; t = t.BaseType; } return d; }
        public IEnumerable<IMemberInfo> OwnMembers { get { return Members.Where(m => ((MemberInfo)m).Property.DeclaringType == Type); } }
        public IMemberInfo FindMember(string name)
        {
            if (string.IsNullOrEmpty(name)) return null;
            var parts = name.Split('.');
            ITypeInfo ti = this; IMemberInfo m = null;
            foreach (var p in parts) { if (ti == null) return null; m = ti.Members.FirstOrDefault(x => x.Name == p); if (m == null) return null; ti = m.MemberTypeInfo; }
            return m;
        }
        public IEnumerable<ITypeInfo> Descendants { get { return owner.Known.Where(t => t.Type != Type && Type.IsAssignableFrom(t.Type)); } }
        public bool IsAssignableFrom(ITypeInfo other) { return other != null && Type.IsAssignableFrom(other.Type); }
        public T FindAttribute<T>() where T : Attribute { return extraAttributes.OfType<T>().FirstOrDefault() ?? (T)Attribute.GetCustomAttribute(Type, typeof(T), true); }
        public void AddAttribute(Attribute attribute) { extraAttributes.Add(attribute); }
        /// <summary>
        /// Always returns null and adds nothing in this stub. The library's CreateMember adds a
        /// custom member to the type and returns its info.
        /// </summary>
        public IMemberInfo CreateMember(string name, Type type) { return null; }
        public override string ToString() { return FullName; }
    }
    public partial class MemberInfo : IMemberInfo
    {
        readonly List<Attribute> extraAttributes = new List<Attribute>();
        public MemberInfo(TypeInfo owner, PropertyInfo property) { Owner = owner; Property = property; }
        public PropertyInfo Property { get; private set; }
        public string Name { get { return Property.Name; } }
        public string DisplayName
        {
            get { var a = FindAttribute<DisplayNameAttribute>(); return a != null ? a.DisplayName : Name; }
        }
        public Type MemberType { get { return Property.PropertyType; } }
        public ITypeInfo MemberTypeInfo { get { return XafTypesInfo.Instance.FindTypeInfo(MemberType); } }
        public ITypeInfo Owner { get; private set; }
        public bool IsPersistent { get { return Property.CanWrite && FindAttribute<DevExpress.Xpo.NonPersistentAttribute>() == null; } }
        public bool IsVisible { get { var b = FindAttribute<BrowsableAttribute>(); return b == null || b.Browsable; } }
        public bool IsReadOnly { get { return !Property.CanWrite; } }
        public bool IsList { get { return typeof(System.Collections.IList).IsAssignableFrom(MemberType); } }
        public Type ListElementType
        {
            get { if (!IsList) return null; var t = MemberType; while (t != null) { if (t.IsGenericType) return t.GetGenericArguments()[0]; t = t.BaseType; } return null; }
        }
        public ITypeInfo ListElementTypeInfo { get { var t = ListElementType; return t == null ? null : XafTypesInfo.Instance.FindTypeInfo(t); } }
        public object GetValue(object obj) { return obj == null ? null : Property.GetValue(obj, null); }
        public void SetValue(object obj, object value) { Property.SetValue(obj, value, null); }
        public T FindAttribute<T>() where T : Attribute { return extraAttributes.OfType<T>().FirstOrDefault() ?? (T)Attribute.GetCustomAttribute(Property, typeof(T), true); }
        public void AddAttribute(Attribute attribute) { extraAttributes.Add(attribute); }
    }
}

namespace DevExpress.ExpressApp.Model
{
    public partial interface IModelNode
    {
        IModelApplication Application { get; }
        string Id { get; }
    }
    public partial interface IModelApplication : IModelNode { IModelOptions Options { get; } string Title { get; set; } }
    public partial interface IModelOptions : IModelNode { }
    public partial interface IModelView : IModelNode { bool AllowEdit { get; set; } string Caption { get; set; } }
    public partial interface IModelObjectView : IModelView { bool AllowNew { get; set; } bool AllowDelete { get; set; } }
    public partial interface IModelDetailView : IModelObjectView { }
    public partial interface IModelListView : IModelObjectView { }
    public partial interface IModelNavigationItem : IModelNode { string Caption { get; set; } string ImageName { get; set; } }

    /// <summary>The plain model node every view and item carries: settings kept as values.</summary>
    public partial class ModelView : IModelDetailView, IModelListView, IModelNavigationItem, IModelApplication, IModelOptions
    {
        /// <summary>
        /// Each node here is its own application node. In the library, Application leads to the
        /// root node of the model tree.
        /// </summary>
        public IModelApplication Application { get { return this; } }
        public IModelOptions Options { get { return this; } }
        public string Id { get; set; }
        public string Title { get; set; }
        public bool AllowEdit { get; set; } = true;
        public bool AllowNew { get; set; } = true;
        public bool AllowDelete { get; set; } = true;
        public string Caption { get; set; }
        public string ImageName { get; set; }
    }

    public partial class ModelInterfaceExtenders
    {
        readonly List<KeyValuePair<Type, Type>> list = new List<KeyValuePair<Type, Type>>();
        public void Add<TTarget, TExtension>() { list.Add(new KeyValuePair<Type, Type>(typeof(TTarget), typeof(TExtension))); }
        public void Add(Type target, Type extension) { list.Add(new KeyValuePair<Type, Type>(target, extension)); }
        public IEnumerable<Type> GetInterfaceExtenders(Type target) { return list.Where(p => p.Key == target).Select(p => p.Value); }
    }
    [AttributeUsage(AttributeTargets.All, AllowMultiple = true)]
    public partial class ModelDefaultAttribute : Attribute
    {
        public ModelDefaultAttribute(string propertyName, string propertyValue) { PropertyName = propertyName; PropertyValue = propertyValue; }
        public string PropertyName { get; private set; }
        public string PropertyValue { get; private set; }
    }
}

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

namespace DevExpress.ExpressApp.Model
{
    public partial class ModelView
    {
        /// <summary>ListView, DetailView or DashboardView (a view node of a model file).</summary>
        public string Kind { get; set; }
        /// <summary>The detail view a list view opens.</summary>
        public string DetailViewId { get; set; }
        /// <summary>The filter of a list view's objects.</summary>
        public string Criteria { get; set; }
        /// <summary>A detail view's nested list views, by the collection member they show.</summary>
        public Dictionary<string, string> NestedListViews { get; } = new Dictionary<string, string>();
        /// <summary>A detail view's editors of members the class hides from detail views (VisibleInDetailView(False)).</summary>
        public List<string> DetailItems { get; } = new List<string>();
        /// <summary>A list view's columns, in order (any member, one hidden from lists too); none: the class's visible members.</summary>
        public List<string> Columns { get; } = new List<string>();
        /// <summary>A dashboard's items: a DashboardViewItem (Id, ViewId) shows a view, a StaticText (Id, Text) a text (the view id is Nothing).</summary>
        public List<KeyValuePair<string, string>> DashboardItems { get; } = new List<KeyValuePair<string, string>>();
        public Dictionary<string, string> StaticTexts { get; } = new Dictionary<string, string>();
        /// <summary>The columns the model does not let the user edit in the grid.</summary>
        public HashSet<string> ReadOnlyColumns { get; } = new HashSet<string>();
        public ModelView Clone()
        {
            var c = (ModelView)MemberwiseClone();
            return c;
        }
    }

    /// <summary>
    /// The application model the modules define in their model files (Model.DesignedDiffs.xafml,
    /// embedded in each module's assembly): the views with their ids and classes, the default views
    /// of a class, and the navigation items. Views a file does not name get the generated ids
    /// (Class_ListView, Class_DetailView, Class_Member_ListView).
    /// </summary>
    public partial class ApplicationModel
    {
        readonly Dictionary<string, ModelView> views = new Dictionary<string, ModelView>();
        readonly Dictionary<string, string> defaultListViews = new Dictionary<string, string>();
        readonly Dictionary<string, string> defaultDetailViews = new Dictionary<string, string>();
        /// <summary>The navigation items: a group node (Id, Caption) holding item nodes (Id, Caption, View).</summary>
        public List<KeyValuePair<ModelView, List<ModelView>>> NavigationGroups { get; } = new List<KeyValuePair<ModelView, List<ModelView>>>();
        /// <summary>The texts of the model files' Localization groups ("Messages", "Texts"), by "group/item".</summary>
        public static Dictionary<string, string> LocalizedTexts { get; } = new Dictionary<string, string>();
        /// <summary>The BOModel class nodes' DefaultProperty (the member an object is shown and picked by), by class name.</summary>
        static readonly Dictionary<string, string> defaultProperties = new Dictionary<string, string>();
        /// <summary>The default property the model gives the class or the nearest of its bases, or Nothing.</summary>
        public static string DefaultProperty(Type t)
        {
            string name;
            for (; t != null; t = t.BaseType) if (defaultProperties.TryGetValue(t.FullName, out name)) return name;
            return null;
        }

        /// <summary>Reads the model files embedded in the assemblies.</summary>
        public void Load(IEnumerable<Assembly> assemblies)
        {
            foreach (var asm in assemblies.Distinct())
            {
                string[] names;
                try { names = asm.GetManifestResourceNames(); } catch { continue; }
                foreach (var name in names.Where(n => n.EndsWith(".xafml", StringComparison.OrdinalIgnoreCase)))
                    using (var s = asm.GetManifestResourceStream(name)) Load(System.Xml.Linq.XDocument.Load(s).Root);
            }
        }

        static string A(System.Xml.Linq.XElement e, string name) { var a = e.Attribute(name); return a == null ? null : a.Value; }
        static Type FindType(string name)
        {
            if (string.IsNullOrEmpty(name)) return null;
            foreach (var asm in AppDomain.CurrentDomain.GetAssemblies())
            {
                Type t = null;
                try { t = asm.GetType(name); } catch { }
                if (t != null) return t;
            }
            return null;
        }
        static ModelView ClassNode(Type t) { return t == null ? null : new ModelView { Id = t.FullName, Name = t.FullName, TypeInfoType = t, Caption = t.Name }; }

        void Load(System.Xml.Linq.XElement root)
        {
            if (root == null) return;
            foreach (var c in root.Elements("BOModel").Elements("Class"))
            {
                var name = A(c, "Name");
                if (A(c, "DefaultListView") != null) defaultListViews[name] = A(c, "DefaultListView");
                if (A(c, "DefaultDetailView") != null) defaultDetailViews[name] = A(c, "DefaultDetailView");
                if (A(c, "DefaultProperty") != null) defaultProperties[name] = A(c, "DefaultProperty");
            }
            foreach (var v in root.Elements("Views").Elements())
            {
                var node = new ModelView { Kind = v.Name.LocalName, Id = A(v, "Id"), Caption = A(v, "Caption"), DetailViewId = A(v, "DetailViewID"), Criteria = A(v, "Criteria") };
                node.ModelClass = ClassNode(FindType(A(v, "ClassName")));
                bool b;
                node.AllowEdit = node.Kind != "ListView";
                if (bool.TryParse(A(v, "AllowEdit") ?? "", out b)) node.AllowEdit = b;
                if (bool.TryParse(A(v, "AllowNew") ?? "", out b)) node.AllowNew = b;
                if (bool.TryParse(A(v, "AllowDelete") ?? "", out b)) node.AllowDelete = b;
                foreach (var ci in v.Elements("Columns").Elements("ColumnInfo"))
                {
                    var name = A(ci, "PropertyName") ?? A(ci, "Id");
                    node.Columns.Add(name);
                    if (A(ci, "AllowEdit") == "False") node.ReadOnlyColumns.Add(name);
                }
                foreach (var di in v.Elements("Items").Elements("DashboardViewItem")) node.DashboardItems.Add(new KeyValuePair<string, string>(A(di, "Id"), A(di, "ViewId") ?? A(di, "View")));
                foreach (var st in v.Elements("Items").Elements("StaticText")) { node.DashboardItems.Add(new KeyValuePair<string, string>(A(st, "Id"), null)); node.StaticTexts[A(st, "Id")] = A(st, "Text"); }
                foreach (var pe in v.Elements("Items").Elements("PropertyEditor"))
                    if (A(pe, "View") != null) node.NestedListViews[A(pe, "PropertyName") ?? A(pe, "Id")] = A(pe, "View");
                    else node.DetailItems.Add(A(pe, "PropertyName") ?? A(pe, "Id"));
                views[node.Id] = node;
            }
            foreach (var g in root.Elements("Localization").Elements("LocalizationGroup"))
                foreach (var i in g.Elements("LocalizationItem")) LocalizedTexts[A(g, "Name") + "/" + A(i, "Name")] = A(i, "Value");
            foreach (var g in root.Elements("NavigationItems").Elements("Items").Elements("Item"))
            {
                var group = new ModelView { Id = A(g, "Id"), Caption = A(g, "Caption") ?? A(g, "Id") };
                var items = g.Elements("Items").Elements("Item")
                    .Select(i => new ModelView { Id = A(i, "Id"), Caption = A(i, "Caption") ?? A(i, "Id"), Name = A(i, "ViewId") }).ToList();
                NavigationGroups.Add(new KeyValuePair<ModelView, List<ModelView>>(group, items));
            }
        }

        /// <summary>The view node of the id (a copy: a view changes its own), or Nothing when no model file names it.</summary>
        public ModelView FindView(string id)
        {
            ModelView v;
            return id != null && views.TryGetValue(id, out v) ? v.Clone() : null;
        }
        /// <summary>The class a view the model names shows.</summary>
        public Type FindViewClass(string id)
        {
            ModelView v;
            if (id != null && views.TryGetValue(id, out v) && v.ModelClass != null) return v.ModelClass.TypeInfoType;
            var list = defaultListViews.FirstOrDefault(p => p.Value == id).Key ?? defaultDetailViews.FirstOrDefault(p => p.Value == id).Key;
            return FindType(list);
        }
        public string DefaultListView(Type t) { string id; return t != null && defaultListViews.TryGetValue(t.FullName, out id) ? id : null; }
        public string DefaultDetailView(Type t) { string id; return t != null && defaultDetailViews.TryGetValue(t.FullName, out id) ? id : null; }
    }
}

namespace DevExpress.ExpressApp.Model
{
    /// <summary>The model node of a dashboard view (not an object view: it shows no class).</summary>
    public partial class ModelDashboardView : IModelView
    {
        /// <summary>
        /// Null in this stub. In the library, every model node reaches the application root of its
        /// model.
        /// </summary>
        public IModelApplication Application { get { return null; } }
        public string Id { get; set; }
        public string Caption { get; set; }
        public bool AllowEdit { get; set; } = true;
    }
}
