// Stand-in for the DevExpress ORM (DevExpress.Xpo): persistent base classes with their life cycle,
// sessions and units of work, collections, sorting, mapping attributes and the default data layer.
// Written from this project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;
using DevExpress.Xpo.DB;
using DevExpress.Xpo.Metadata;
using DevExpress.Xpo.Metadata.Helpers;

namespace DevExpress.Xpo
{
    // ------------------------------------------------------------------ attributes
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class AssociationAttribute : Attribute
    {
        public AssociationAttribute() { }
        public AssociationAttribute(string name) { Name = name; }
        public AssociationAttribute(string name, Type elementType) { Name = name; ElementType = elementType; }
        public AssociationAttribute(Type elementType) { ElementType = elementType; }
        public string Name { get; set; }
        public Type ElementType { get; set; }
        public string ElementTypeName { get; set; }
        public string AssemblyName { get; set; }
        public bool UseAssociationNameAsIntermediateTableName { get; set; }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class AggregatedAttribute : Attribute { }

    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class PersistentAttribute : Attribute
    {
        public PersistentAttribute() { }
        public PersistentAttribute(string mapTo) { MapTo = mapTo; }
        public string MapTo { get; }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class PersistentAliasAttribute : Attribute
    {
        public PersistentAliasAttribute(string aliasExpression) { AliasExpression = aliasExpression; }
        public string AliasExpression { get; }
    }

    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Property | AttributeTargets.Field, Inherited = false)]
    public sealed partial class NonPersistentAttribute : Attribute { }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class SizeAttribute : Attribute
    {
        public const int Unlimited = -1;
        public const int DefaultStringMappingFieldSize = 100;
        public SizeAttribute(int size) { Size = size; }
        public int Size { get; }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class IndexedAttribute : Attribute
    {
        public IndexedAttribute() { }
        public IndexedAttribute(params string[] additionalFields) { AdditionalFields = additionalFields; }
        public string[] AdditionalFields { get; }
        public bool Unique { get; set; }
        public string Name { get; set; }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class KeyAttribute : Attribute
    {
        public KeyAttribute() { }
        public KeyAttribute(bool autoGenerate) { AutoGenerate = autoGenerate; }
        public bool AutoGenerate { get; set; }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class ValueConverterAttribute : Attribute
    {
        public ValueConverterAttribute(Type converterType) { ConverterType = converterType; }
        public Type ConverterType { get; }
        public ValueConverter Converter => (ValueConverter)Activator.CreateInstance(ConverterType);
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class DbTypeAttribute : Attribute
    {
        public DbTypeAttribute(string dbColumnTypeName) { DbColumnTypeName = dbColumnTypeName; }
        public string DbColumnTypeName { get; }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class DelayedAttribute : Attribute
    {
        public DelayedAttribute() { }
        public DelayedAttribute(bool updateModifiedOnly) { UpdateModifiedOnly = updateModifiedOnly; }
        public DelayedAttribute(string fieldName) { FieldName = fieldName; }
        public DelayedAttribute(string fieldName, string groupName) { FieldName = fieldName; GroupName = groupName; }
        public string FieldName { get; }
        public string GroupName { get; }
        public bool UpdateModifiedOnly { get; }
    }

    [AttributeUsage(AttributeTargets.All, AllowMultiple = true, Inherited = true)]
    public sealed partial class CustomAttribute : Attribute
    {
        public CustomAttribute(string name, string value) { Name = name; Value = value; }
        public string Name { get; }
        public string Value { get; }
    }

    public enum MapInheritanceType { ParentTable, OwnTable }

    [AttributeUsage(AttributeTargets.Class, Inherited = false)]
    public sealed partial class MapInheritanceAttribute : Attribute
    {
        public MapInheritanceAttribute(MapInheritanceType mapType) { MapType = mapType; }
        public MapInheritanceType MapType { get; }
    }

    [AttributeUsage(AttributeTargets.Class, Inherited = true)]
    public sealed partial class DeferredDeletionAttribute : Attribute
    {
        public DeferredDeletionAttribute() : this(true) { }
        public DeferredDeletionAttribute(bool enabled) { Enabled = enabled; }
        public bool Enabled { get; }
    }

    [AttributeUsage(AttributeTargets.Class, Inherited = true)]
    public sealed partial class OptimisticLockingAttribute : Attribute
    {
        public OptimisticLockingAttribute() : this(true) { }
        public OptimisticLockingAttribute(bool enabled) { Enabled = enabled; }
        public bool Enabled { get; }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class ExplicitLoadingAttribute : Attribute
    {
        public ExplicitLoadingAttribute() { }
        public ExplicitLoadingAttribute(int depth) { Depth = depth; }
        public int Depth { get; }
    }

    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true)]
    public sealed partial class NoForeignKeyAttribute : Attribute { }

    [AttributeUsage(AttributeTargets.All, Inherited = true)]
    public sealed partial class DisplayNameAttribute : System.ComponentModel.DisplayNameAttribute
    {
        public DisplayNameAttribute() { }
        public DisplayNameAttribute(string displayName) : base(displayName) { }
    }

    [AttributeUsage(AttributeTargets.All, Inherited = true)]
    public sealed partial class MemberDesignTimeVisibilityAttribute : Attribute
    {
        public MemberDesignTimeVisibilityAttribute() : this(true) { }
        public MemberDesignTimeVisibilityAttribute(bool isVisible) { IsVisible = isVisible; }
        public bool IsVisible { get; }
    }

    [AttributeUsage(AttributeTargets.Class, AllowMultiple = true, Inherited = true)]
    public sealed partial class IndicesAttribute : Attribute
    {
        public IndicesAttribute(params string[] indices) { Indices = indices; }
        public string[] Indices { get; }
    }

    // ------------------------------------------------------------------ events
    public enum ObjectChangeReason { Reset, PropertyChanged, BeginEdit, CancelEdit, EndEdit, Delete, Save, Reload }

    public partial class ObjectChangeEventArgs : EventArgs
    {
        public ObjectChangeEventArgs(Session session, object theObject, ObjectChangeReason reason, string propertyName, object oldValue, object newValue)
        {
            Session = session; Object = theObject; Reason = reason; PropertyName = propertyName; OldValue = oldValue; NewValue = newValue;
        }
        public ObjectChangeEventArgs(Session session, object theObject, ObjectChangeReason reason) : this(session, theObject, reason, null, null, null) { }
        public ObjectChangeEventArgs(Session session, object theObject, string propertyName, object oldValue, object newValue)
            : this(session, theObject, ObjectChangeReason.PropertyChanged, propertyName, oldValue, newValue) { }
        public Session Session { get; }
        public object Object { get; }
        public ObjectChangeReason Reason { get; }
        public string PropertyName { get; }
        public object OldValue { get; }
        public object NewValue { get; }
    }

    public delegate void ObjectChangeEventHandler(object sender, ObjectChangeEventArgs e);

    public partial class ObjectManipulationEventArgs : EventArgs
    {
        public ObjectManipulationEventArgs(Session session, object theObject) { Session = session; Object = theObject; }
        public Session Session { get; }
        public object Object { get; }
    }

    public delegate void ObjectManipulationEventHandler(object sender, ObjectManipulationEventArgs e);

    public partial class SessionManipulationEventArgs : EventArgs
    {
        public SessionManipulationEventArgs(Session session) { Session = session; }
        public Session Session { get; }
    }

    public delegate void SessionManipulationEventHandler(object sender, SessionManipulationEventArgs e);

    public enum PersistentCriteriaEvaluationBehavior { BeforeTransaction, InTransaction }

    // ------------------------------------------------------------------ persistent objects
    public partial interface IXPSimpleObject
    {
        Session Session { get; }
        XPClassInfo ClassInfo { get; }
    }

    public partial interface IXPObject : IXPSimpleObject { }

    public partial interface IXPClassInfoProvider
    {
        XPDictionary Dictionary { get; }
        XPClassInfo ClassInfo { get; }
    }

    /// <summary>Base of every persistent class: the object's state within its session and the life-cycle hooks.</summary>
    [NonPersistent]
    public abstract partial class PersistentBase : IXPObject, INotifyPropertyChanged
    {
        readonly Session session;
        internal int loadingCount;
        internal bool isSaving;
        internal bool isDeleted;
        internal int? gcRecord;
        internal int? optimisticLockField;
        internal readonly Dictionary<string, object> values = new Dictionary<string, object>(StringComparer.Ordinal);
        /// <summary>The value members the database holds NULL for (read as their default), until they are set.</summary>
        internal HashSet<string> storedNull;
        internal bool IsStoredNull(string member) => storedNull != null && storedNull.Contains(member);
        internal readonly Dictionary<string, XPBaseCollection> collections = new Dictionary<string, XPBaseCollection>(StringComparer.OrdinalIgnoreCase);
        XPClassInfo classInfo;

        protected PersistentBase() : this(XpoDefault.Session) { }

        protected PersistentBase(Session session)
        {
            this.session = session ?? XpoDefault.Session;
            if (this.session.Root.creatingForLoad)
            {
                loadingCount = 1;
                this.session.Root.creatingForLoad = false;
            }
            else
            {
                this.session.Root.RegisterNew(this);
                AfterConstruction();
            }
        }

        [Browsable(false)] public Session Session => session;
        [Browsable(false)] public XPClassInfo ClassInfo => classInfo ?? (classInfo = session.GetClassInfo(GetType()));
        [Browsable(false)] public bool IsLoading => loadingCount > 0;
        [Browsable(false)] public bool IsSaving => isSaving;
        [Browsable(false)] public bool IsDeleted => isDeleted;
        bool isInvalidated;
        [Browsable(false)] public bool IsInvalidated => isInvalidated;
        public void Invalidate() => Invalidate(true);
        protected virtual void Invalidate(bool disposing) { isInvalidated = true; }
        [Browsable(false)] public PersistentBase This => this;

        public virtual void AfterConstruction() { }
        protected virtual void OnLoading() { }
        protected virtual void OnLoaded() { }
        protected virtual void OnSaving() { }
        protected virtual void OnSaved() { }
        protected virtual void OnDeleting() { }
        protected virtual void OnDeleted() { }
        internal void CallOnLoaded() => OnLoaded();
        internal void CallOnLoading() => OnLoading();
        internal void CallOnSaving() => OnSaving();
        internal void CallOnSaved() => OnSaved();
        internal void CallOnDeleting() => OnDeleting();
        internal void CallOnDeleted() => OnDeleted();

        public event PropertyChangedEventHandler PropertyChanged;
        public event ObjectChangeEventHandler Changed;

        protected virtual void OnChanged(string propertyName, object oldValue, object newValue)
        {
            if (IsLoading) return;
            if (propertyName != null) storedNull?.Remove(propertyName);
            session.Root.MarkModified(this);
            TriggerObjectChanged(new ObjectChangeEventArgs(session, this, ObjectChangeReason.PropertyChanged, propertyName, oldValue, newValue));
        }

        protected void OnChanged(string propertyName) => OnChanged(propertyName, null, null);
        protected void OnChanged() => OnChanged(null, null, null);

        protected virtual void TriggerObjectChanged(ObjectChangeEventArgs args)
        {
            Changed?.Invoke(this, args);
            if (args.PropertyName != null) PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(args.PropertyName));
            session.RaiseObjectChanged(this, args);
        }

        protected void RaisePropertyChangedEvent(string propertyName) => PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));

        // ---- property helpers
        protected bool SetPropertyValue<T>(string propertyName, ref T propertyValueHolder, T newValue)
        {
            if (IsLoading) { propertyValueHolder = newValue; return true; }
            var oldValue = propertyValueHolder;
            if (ValuesEqual(oldValue, newValue)) return false;
            session.Root.BeforeChange(this);
            propertyValueHolder = newValue;
            AfterSet(propertyName, oldValue, newValue);
            return true;
        }

        protected bool SetPropertyValue<T>(string propertyName, T newValue) => SetPropertyValue(propertyName, (object)newValue);

        protected bool SetPropertyValue(string propertyName, object newValue)
        {
            values.TryGetValue(propertyName, out var oldValue);
            if (IsLoading) { values[propertyName] = newValue; return true; }
            if (ValuesEqual(oldValue, newValue)) return false;
            session.Root.BeforeChange(this);
            values[propertyName] = newValue;
            AfterSet(propertyName, oldValue, newValue);
            return true;
        }

        void AfterSet(string propertyName, object oldValue, object newValue)
        {
            session.Root.MarkModified(this);
            session.Root.SyncAssociation(this, propertyName, oldValue, newValue);
            OnChanged(propertyName, oldValue, newValue);
        }

        static bool ValuesEqual(object a, object b)
        {
            if (a == null || b == null) return a == null && b == null;
            if (a is PersistentBase || b is PersistentBase) return ReferenceEquals(a, b);
            return Equals(a, b);
        }

        protected object GetPropertyValue(string propertyName) => values.TryGetValue(propertyName, out var v) ? v : null;

        protected T GetPropertyValue<T>(string propertyName)
        {
            if (values.TryGetValue(propertyName, out var v) && v != null) return (T)v;
            return default(T);
        }

        protected T GetDelayedPropertyValue<T>(string propertyName) => GetPropertyValue<T>(propertyName);
        protected object GetDelayedPropertyValue(string propertyName) => GetPropertyValue(propertyName);
        protected bool SetDelayedPropertyValue<T>(string propertyName, T value) => SetPropertyValue(propertyName, (object)value);
        protected bool SetDelayedPropertyValue(string propertyName, object value) => SetPropertyValue(propertyName, value);

        protected XPCollection<T> GetCollection<T>(string propertyName) where T : class
        {
            if (!collections.TryGetValue(propertyName, out var c))
            {
                var member = ClassInfo.FindMember(propertyName);
                if (member == null || !member.IsCollection)
                    throw new InvalidOperationException("'" + propertyName + "' is not an association collection of " + GetType().FullName + " (the name given to GetCollection must equal the property name)");
                c = new XPCollection<T>(session, this, member);
                collections[propertyName] = c;
            }
            return (XPCollection<T>)c;
        }

        protected XPCollection GetCollection(string propertyName)
        {
            if (!collections.TryGetValue(propertyName, out var c))
            {
                var member = ClassInfo.GetMember(propertyName);
                c = new XPCollection(session, this, member);
                collections[propertyName] = c;
            }
            return c as XPCollection;
        }

        protected object EvaluateAlias(string memberName)
        {
            var member = ClassInfo.FindMember(memberName);
            var expr = member?.AliasExpression;
            if (expr == null) throw new InvalidOperationException("'" + memberName + "' has no PersistentAlias on " + GetType().FullName);
            return session.EvaluateInMemory(Session.ParseCached(expr), this);
        }

        public object Evaluate(CriteriaOperator expression) => session.EvaluateInMemory(expression, this);
        public object Evaluate(string expression) => Evaluate(CriteriaOperator.Parse(expression));

        public object GetMemberValue(string propertyName)
        {
            var m = ClassInfo.FindMember(propertyName);
            if (m != null) return m.GetValue(this);
            return EvalHelpers.GetMember(this, propertyName);
        }

        public void SetMemberValue(string propertyName, object newValue) => ClassInfo.GetMember(propertyName).SetValue(this, newValue);

        public virtual void Save() => session.Save(this);
        public virtual void Delete() => session.Delete(this);
        public void Reload() => session.Reload(this);

        public override string ToString()
        {
            var key = ClassInfo.KeyProperty;
            return GetType().Name + (key != null ? "(" + Convert.ToString(key.GetValue(this)) + ")" : "");
        }
    }

    [NonPersistent]
    public abstract partial class XPBaseObject : PersistentBase, IEditableObject
    {
        protected XPBaseObject() { }
        protected XPBaseObject(Session session) : base(session) { }

        // called by grids editing a row (IEditableObject)
        protected virtual void BeginEdit() { }
        protected virtual void EndEdit() { }
        protected virtual void CancelEdit() { }
        void IEditableObject.BeginEdit() => BeginEdit();
        void IEditableObject.EndEdit() => EndEdit();
        void IEditableObject.CancelEdit() => CancelEdit();
    }

    /// <summary>Has GCRecord (deferred deletion) and OptimisticLockField columns.</summary>
    [NonPersistent]
    public abstract partial class XPCustomObject : XPBaseObject
    {
        protected XPCustomObject() { }
        protected XPCustomObject(Session session) : base(session) { }
    }

    /// <summary>Keyed by an integer identity Oid.</summary>
    [NonPersistent]
    public abstract partial class XPObject : XPCustomObject
    {
        int oid = -1;
        protected XPObject() { }
        protected XPObject(Session session) : base(session) { }

        [Key(true), Persistent("Oid")]
        public int Oid
        {
            get => oid;
            set => SetPropertyValue("Oid", ref oid, value);
        }
    }

    /// <summary>No deferred deletion and no optimistic locking.</summary>
    [NonPersistent, DeferredDeletion(false), OptimisticLocking(false)]
    public abstract partial class XPLiteObject : XPBaseObject
    {
        protected XPLiteObject() { }
        protected XPLiteObject(Session session) : base(session) { }
    }

    /// <summary>A row of table XPObjectType: the type id stored in ObjectType columns.</summary>
    [Persistent("XPObjectType"), DeferredDeletion(false), OptimisticLocking(false)]
    public partial class XPObjectType : XPBaseObject
    {
        int oid = -1;
        string typeName;
        string assemblyName;
        public XPObjectType(Session session) : base(session) { }
        public XPObjectType(Session session, string assemblyName, string typeName) : base(session) { this.assemblyName = assemblyName; this.typeName = typeName; }

        [Key(true), Persistent("OID")]
        public int Oid { get => oid; set => SetPropertyValue("Oid", ref oid, value); }

        [Size(254), Indexed(Unique = true)]
        public string TypeName { get => typeName; set => SetPropertyValue("TypeName", ref typeName, value); }

        [Size(254)]
        public string AssemblyName { get => assemblyName; set => SetPropertyValue("AssemblyName", ref assemblyName, value); }

        public Type GetObjectType() => XPDictionary.FindType(typeName);
    }

    // ------------------------------------------------------------------ sorting
    public partial class SortProperty
    {
        public SortProperty() { }
        public SortProperty(string propertyName, SortingDirection direction) : this(new OperandProperty(propertyName), direction) { }
        public SortProperty(CriteriaOperator property, SortingDirection direction) { Property = property; Direction = direction; }
        public CriteriaOperator Property { get; set; }
        public string PropertyName
        {
            get => (Property as OperandProperty)?.PropertyName ?? Property?.ToString();
            set => Property = new OperandProperty(value);
        }
        public SortingDirection Direction { get; set; }
    }

    public partial class SortingCollection : List<SortProperty>
    {
        public SortingCollection() { }
        public SortingCollection(params SortProperty[] sortProperties) { if (sortProperties != null) AddRange(sortProperties.Where(s => s != null)); }
        public SortingCollection(object owner, params SortProperty[] sortProperties) : this(sortProperties) { }

        internal IEnumerable<T> Apply<T>(IEnumerable<T> items, Session session)
        {
            if (Count == 0) return items;
            IOrderedEnumerable<T> ordered = null;
            var cmp = Comparer<object>.Create((a, b) =>
            {
                if (EvalHelpers.IsNull(a)) return EvalHelpers.IsNull(b) ? 0 : -1;
                if (EvalHelpers.IsNull(b)) return 1;
                return EvalHelpers.Compare(a, b);
            });
            foreach (var sp in this)
            {
                var prop = sp.Property;
                Func<T, object> key = x => session.EvaluateInMemory(prop, x);
                if (ordered == null)
                    ordered = sp.Direction == SortingDirection.Ascending ? items.OrderBy(key, cmp) : items.OrderByDescending(key, cmp);
                else
                    ordered = sp.Direction == SortingDirection.Ascending ? ordered.ThenBy(key, cmp) : ordered.ThenByDescending(key, cmp);
            }
            return ordered;
        }
    }

    // ------------------------------------------------------------------ collections
    /// <summary>Common part of XPCollection and XPCollection(Of T): a query (class + criteria + sorting) or an association collection.</summary>
    public abstract partial class XPBaseCollection : IList, IBindingList, ITypedList
    {
        readonly Session session;
        readonly XPClassInfo classInfo;
        internal readonly PersistentBase owner;
        internal readonly XPMemberInfo ownerMember;
        CriteriaOperator criteria;
        CriteriaOperator filter;
        SortingCollection sorting;
        internal List<object> items;

        protected XPBaseCollection(Session session, XPClassInfo classInfo, CriteriaOperator criteria, SortProperty[] sorting)
        {
            this.session = session ?? XpoDefault.Session;
            this.classInfo = classInfo;
            this.criteria = criteria;
            this.sorting = new SortingCollection(sorting);
        }

        internal XPBaseCollection(Session session, PersistentBase owner, XPMemberInfo ownerMember, XPClassInfo elementClass)
        {
            this.session = session;
            this.owner = owner;
            this.ownerMember = ownerMember;
            classInfo = elementClass;
            sorting = new SortingCollection();
        }

        public Session Session => session;
        public XPClassInfo ObjectClassInfo => classInfo;
        public Type ObjectType => classInfo?.ClassType;
        public object Owner => owner;
        public bool IsAssociation => owner != null;
        public bool LoadingEnabled { get; set; } = true;
        public bool DeleteObjectOnRemove { get; set; }
        public bool SelectDeleted { get; set; }
        public int TopReturnedObjects { get; set; }
        public int SkipReturnedObjects { get; set; }
        public PersistentCriteriaEvaluationBehavior CriteriaEvaluationBehavior { get; set; }
        public bool IsLoaded => items != null;
        public event XPCollectionChangedEventHandler CollectionChanged;
        public event ListChangedEventHandler ListChanged;

        public CriteriaOperator Criteria
        {
            get => criteria;
            set { criteria = value; if (!IsAssociation) items = null; FireReset(); }
        }

        public string CriteriaString
        {
            get => ReferenceEquals(criteria, null) ? null : criteria.ToString();
            set => Criteria = CriteriaOperator.Parse(value);
        }

        /// <summary>An in-memory filter over the loaded objects.</summary>
        public CriteriaOperator Filter
        {
            get => filter;
            set { filter = value; FireReset(); }
        }

        public SortingCollection Sorting
        {
            get => sorting;
            set { sorting = value ?? new SortingCollection(); FireReset(); }
        }

        void FireReset() => ListChanged?.Invoke(this, new ListChangedEventArgs(ListChangedType.Reset, -1));

        internal List<object> Loaded
        {
            get
            {
                if (items == null)
                {
                    if (!LoadingEnabled && !IsAssociation) return new List<object>();
                    items = IsAssociation ? session.Root.LoadAssociation(owner, ownerMember) : session.LoadQuery(classInfo, criteria, SelectDeleted, CriteriaEvaluationBehavior);
                }
                return items;
            }
        }

        /// <summary>What the collection shows: loaded objects minus deleted, through Filter, Sorting, Skip and Top.</summary>
        internal List<object> View
        {
            get
            {
                IEnumerable<object> v = Loaded.Where(o => SelectDeleted || !(o is PersistentBase pb && pb.isDeleted));
                // an association collection given a Criteria shows only the members that meet it
                if (IsAssociation && !ReferenceEquals(criteria, null)) v = v.Where(o => EvalHelpers.ToBool(session.EvaluateInMemory(criteria, o)));
                if (!ReferenceEquals(filter, null)) v = v.Where(o => EvalHelpers.ToBool(session.EvaluateInMemory(filter, o)));
                if (sorting != null && sorting.Count > 0) v = sorting.Apply(v, session);
                if (SkipReturnedObjects > 0) v = v.Skip(SkipReturnedObjects);
                if (TopReturnedObjects > 0) v = v.Take(TopReturnedObjects);
                return v.ToList();
            }
        }

        public int Count => View.Count;

        public void Load() { var _ = Loaded; }
        public void LoadAsync() => Load();
        /// <summary>
        /// Loading runs on the calling thread and the callback is invoked before this method
        /// returns, with the view and any error caught along the way. XPO's LoadAsync loads on a
        /// background thread and calls back later.
        /// </summary>
        public void LoadAsync(Action<ICollection[], Exception> callback) { Exception error = null; try { Load(); } catch (Exception e) { error = e; } callback?.Invoke(new ICollection[] { View }, error); }
        public void Reload() { items = null; FireReset(); }

        public object BaseGetItem(int index) => View[index];
        public int BaseIndexOf(object value) => View.IndexOf(value);

        public int BaseAdd(object newObject)
        {
            if (newObject == null) return -1;
            if (IsAssociation) session.Root.AssociationAdd(owner, ownerMember, newObject);
            else if (!Loaded.Contains(newObject)) Loaded.Add(newObject);
            OnChanged(XPCollectionChangedType.AfterAdd, newObject);
            return View.IndexOf(newObject);
        }

        public bool BaseRemove(object theObject)
        {
            if (theObject == null || !Loaded.Contains(theObject)) return false;
            if (IsAssociation) session.Root.AssociationRemove(owner, ownerMember, theObject);
            else Loaded.Remove(theObject);
            if (DeleteObjectOnRemove && theObject is PersistentBase pb) session.Delete(pb);
            OnChanged(XPCollectionChangedType.AfterRemove, theObject);
            return true;
        }

        internal void AddLoaded(object o)
        {
            if (items != null && !items.Contains(o)) { items.Add(o); OnChanged(XPCollectionChangedType.AfterAdd, o); }
        }

        internal void RemoveLoaded(object o)
        {
            if (items != null && items.Remove(o)) OnChanged(XPCollectionChangedType.AfterRemove, o);
        }

        void OnChanged(XPCollectionChangedType type, object o)
        {
            CollectionChanged?.Invoke(this, new XPCollectionChangedEventArgs(type, o));
            ListChanged?.Invoke(this, new ListChangedEventArgs(ListChangedType.Reset, -1));
        }

        public object Lookup(object key) => Loaded.FirstOrDefault(o => EvalHelpers.AreEqual(session.GetKeyValue(o), key));

        public IEnumerator GetEnumerator() => View.GetEnumerator();

        // IList
        object IList.this[int index] { get => BaseGetItem(index); set => throw new NotSupportedException(); }
        int IList.Add(object value) => BaseAdd(value);
        void IList.Clear() { foreach (var o in View) BaseRemove(o); }
        bool IList.Contains(object value) => View.Contains(value);
        int IList.IndexOf(object value) => BaseIndexOf(value);
        void IList.Insert(int index, object value) => BaseAdd(value);
        void IList.Remove(object value) => BaseRemove(value);
        void IList.RemoveAt(int index) => BaseRemove(BaseGetItem(index));
        bool IList.IsFixedSize => false;
        bool IList.IsReadOnly => false;
        void ICollection.CopyTo(Array array, int index) { foreach (var o in View) array.SetValue(o, index++); }
        bool ICollection.IsSynchronized => false;
        object ICollection.SyncRoot => this;

        // IBindingList
        object IBindingList.AddNew()
        {
            var o = classInfo.CreateNewObject(session);
            BaseAdd(o);
            return o;
        }
        void IBindingList.AddIndex(PropertyDescriptor property) { }
        void IBindingList.ApplySort(PropertyDescriptor property, ListSortDirection direction) =>
            Sorting = new SortingCollection(new SortProperty(property.Name, direction == ListSortDirection.Ascending ? SortingDirection.Ascending : SortingDirection.Descending));
        int IBindingList.Find(PropertyDescriptor property, object key) => View.FindIndex(o => EvalHelpers.AreEqual(property.GetValue(o), key));
        void IBindingList.RemoveIndex(PropertyDescriptor property) { }
        void IBindingList.RemoveSort() => Sorting = new SortingCollection();
        bool IBindingList.AllowEdit => true;
        bool IBindingList.AllowNew => true;
        bool IBindingList.AllowRemove => true;
        bool IBindingList.IsSorted => sorting.Count > 0;
        ListSortDirection IBindingList.SortDirection => ListSortDirection.Ascending;
        PropertyDescriptor IBindingList.SortProperty => null;
        bool IBindingList.SupportsChangeNotification => true;
        bool IBindingList.SupportsSearching => true;
        bool IBindingList.SupportsSorting => true;

        // ITypedList
        public PropertyDescriptorCollection GetItemProperties(PropertyDescriptor[] listAccessors) =>
            classInfo == null ? new PropertyDescriptorCollection(null) : TypeDescriptor.GetProperties(classInfo.ClassType);
        public string GetListName(PropertyDescriptor[] listAccessors) => classInfo?.ClassName ?? "";
    }

    public enum XPCollectionChangedType { BeforeAdd, AfterAdd, BeforeRemove, AfterRemove }

    public partial class XPCollectionChangedEventArgs : EventArgs
    {
        public XPCollectionChangedEventArgs(XPCollectionChangedType type, object changedObject) { CollectionChangedType = type; ChangedObject = changedObject; }
        public XPCollectionChangedType CollectionChangedType { get; }
        public object ChangedObject { get; }
    }

    public delegate void XPCollectionChangedEventHandler(object sender, XPCollectionChangedEventArgs e);

    public partial class XPCollection : XPBaseCollection
    {
        public XPCollection(Session session, Type objType) : this(session, objType, null) { }
        public XPCollection(Session session, Type objType, CriteriaOperator theCriteria, params SortProperty[] sortProperties)
            : base(session, (session ?? XpoDefault.Session).GetClassInfo(objType), theCriteria, sortProperties) { }
        public XPCollection(Session session, XPClassInfo objInfo) : this(session, objInfo, null) { }
        public XPCollection(Session session, XPClassInfo objInfo, CriteriaOperator theCriteria, params SortProperty[] sortProperties)
            : base(session, objInfo, theCriteria, sortProperties) { }
        public XPCollection(Type objType) : this(XpoDefault.Session, objType) { }
        public XPCollection(Type objType, CriteriaOperator theCriteria, params SortProperty[] sortProperties) : this(XpoDefault.Session, objType, theCriteria, sortProperties) { }
        internal XPCollection(Session session, PersistentBase owner, XPMemberInfo member) : base(session, owner, member, member.CollectionElementType) { }

        public object this[int index] => BaseGetItem(index);
        public int Add(object newObject) => BaseAdd(newObject);
        public void Remove(object theObject) => BaseRemove(theObject);
        public int IndexOf(object theObject) => BaseIndexOf(theObject);
        public bool Contains(object theObject) => BaseIndexOf(theObject) >= 0;
        public void AddRange(ICollection objects) { foreach (var o in objects) BaseAdd(o); }
    }

    public partial class XPCollection<T> : XPBaseCollection, IList<T>, IEnumerable<T> where T : class
    {
        public XPCollection() : this(XpoDefault.Session) { }
        public XPCollection(Session session) : this(session, (CriteriaOperator)null) { }
        public XPCollection(Session session, CriteriaOperator theCriteria, params SortProperty[] sortProperties)
            : base(session, (session ?? XpoDefault.Session).GetClassInfo(typeof(T)), theCriteria, sortProperties) { }
        public XPCollection(Session session, bool loadingEnabled) : this(session) { LoadingEnabled = loadingEnabled; }
        public XPCollection(Session session, IEnumerable originalCollection) : this(session)
        {
            LoadingEnabled = false;
            items = originalCollection.Cast<object>().ToList();
        }
        public XPCollection(CriteriaOperator theCriteria, params SortProperty[] sortProperties) : this(XpoDefault.Session, theCriteria, sortProperties) { }
        internal XPCollection(Session session, PersistentBase owner, XPMemberInfo member) : base(session, owner, member, member.CollectionElementType ?? session.GetClassInfo(typeof(T))) { }

        public T this[int index] { get => (T)BaseGetItem(index); set => throw new NotSupportedException(); }
        public void Add(T newObject) => BaseAdd(newObject);
        public bool Remove(T theObject) => BaseRemove(theObject);
        public int IndexOf(T theObject) => BaseIndexOf(theObject);
        public bool Contains(T theObject) => BaseIndexOf(theObject) >= 0;
        public void AddRange(IEnumerable<T> objects) { foreach (var o in objects.ToList()) BaseAdd(o); }
        public new IEnumerator<T> GetEnumerator() => View.Cast<T>().GetEnumerator();
        public T Lookup(object key) => (T)base.Lookup(key);
        public T Object(int index) => (T)BaseGetItem(index);
        void IList<T>.Insert(int index, T item) => BaseAdd(item);
        void IList<T>.RemoveAt(int index) => BaseRemove(BaseGetItem(index));
        void ICollection<T>.Clear() { foreach (var o in View) BaseRemove(o); }
        void ICollection<T>.CopyTo(T[] array, int arrayIndex) { foreach (var o in View) array[arrayIndex++] = (T)o; }
        bool ICollection<T>.IsReadOnly => false;
    }

    /// <summary>Server-mode grid source: here a plain loaded collection.</summary>
    public partial class XPServerCollectionSource : IListSource
    {
        readonly XPCollection collection;
        public XPServerCollectionSource(Session session, Type objectType) : this(session, objectType, null) { }
        public XPServerCollectionSource(Session session, Type objectType, CriteriaOperator fixedFilterCriteria)
        {
            Session = session; ObjectType = objectType; FixedFilterCriteria = fixedFilterCriteria;
            collection = new XPCollection(session, objectType, fixedFilterCriteria);
        }
        public Session Session { get; }
        public Type ObjectType { get; }
        public CriteriaOperator FixedFilterCriteria { get; set; }
        public void Reload() => collection.Reload();
        public bool ContainsListCollection => false;
        public IList GetList() => collection;
    }
}

namespace DevExpress.Xpo.Generators
{
    /// <summary>Passed to Session.GetObjects: whether deleted objects are selected.</summary>
    public partial class CollectionCriteriaPatcher
    {
        public CollectionCriteriaPatcher(bool selectDeleted, ObjectTypesManager typesManager)
        {
            SelectDeleted = selectDeleted; TypesManager = typesManager;
        }
        public CollectionCriteriaPatcher(bool selectDeleted, ObjectTypesManager typesManager, CriteriaOperator additionalCriteria) : this(selectDeleted, typesManager)
        {
            AdditionalCriteria = additionalCriteria;
        }
        public bool SelectDeleted { get; }
        public ObjectTypesManager TypesManager { get; }
        public CriteriaOperator AdditionalCriteria { get; }
    }
}

namespace DevExpress.Xpo.Helpers
{
    public partial interface ISessionProvider
    {
        Session Session { get; }
    }
}

namespace DevExpress.Xpo
{
    // ------------------------------------------------------------------ data layers
    public partial interface IDataLayer : IDisposable
    {
        XPDictionary Dictionary { get; }
        AutoCreateOption AutoCreateOption { get; }
        IDataStore DataStore { get; }
        System.Data.IDbConnection Connection { get; }
    }

    /// <summary>A data layer: a store plus the mapping of the dictionary's classes to its tables.</summary>
    public abstract partial class DataLayerBase : IDataLayer
    {
        readonly XPDictionary dictionary;
        readonly IDataStore store;
        readonly HashSet<string> ensured = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, int> typeIds = new Dictionary<string, int>();
        readonly Dictionary<int, XPClassInfo> typesById = new Dictionary<int, XPClassInfo>();
        readonly Dictionary<Type, bool> hasObjectType = new Dictionary<Type, bool>();
        internal readonly object Sync = new object();

        protected DataLayerBase(XPDictionary dictionary, IDataStore provider)
        {
            this.dictionary = dictionary ?? XpoDefault.GetDictionary();
            store = provider ?? throw new ArgumentNullException(nameof(provider));
        }

        public XPDictionary Dictionary => dictionary;
        public IDataStore DataStore => store;
        public AutoCreateOption AutoCreateOption => store.AutoCreateOption;
        /// <summary>
        /// Each read builds a new, unopened SqlConnection from the provider's connection string,
        /// and any store other than the SQL Server provider gives null. XPO's data layer hands back
        /// the connection object its provider already holds.
        /// </summary>
        public System.Data.IDbConnection Connection => store is MSSqlConnectionProvider p ? new System.Data.SqlClient.SqlConnection(p.ConnectionString) : null;
        public virtual void Dispose() { }

        bool MayCreate => AutoCreateOption == AutoCreateOption.DatabaseAndSchema || AutoCreateOption == AutoCreateOption.SchemaOnly || store is InMemoryDataStore;

        internal bool HasObjectType(XPClassInfo root)
        {
            lock (Sync)
            {
                if (!hasObjectType.TryGetValue(root.ClassType, out var v))
                    hasObjectType[root.ClassType] = v = root.IsPersistent && root.HasDescendants;
                return v;
            }
        }

        /// <summary>The columns of the table of class tc (one of ci's chain): key, root extras, then the class's own members.</summary>
        readonly Dictionary<XPClassInfo, List<ColumnSpec>> columnsCache = new Dictionary<XPClassInfo, List<ColumnSpec>>();

        internal List<ColumnSpec> Columns(XPClassInfo tc)
        {
            lock (Sync)
            {
                if (!columnsCache.TryGetValue(tc, out var cached)) columnsCache[tc] = cached = BuildColumns(tc);
                return cached;
            }
        }

        List<ColumnSpec> BuildColumns(XPClassInfo tc)
        {
            var cols = new List<ColumnSpec>();
            var root = tc.TableMapRoot;
            var km = root.KeyProperty ?? tc.KeyProperty;
            bool isRoot = tc == root || !tc.IsPersistent;
            if (km != null && !km.IsStruct)
                cols.Add(new ColumnSpec { Name = km.MappingField, Kind = ColumnKind.Key, Member = km, IsIdentity = isRoot && km.IsIdentity });
            foreach (var m in tc.OwnMembers)
            {
                if (!m.IsPersistent || (km != null && !km.IsStruct && (m == km || m.Name == km.Name))) continue;
                if (m.IsStruct)
                {
                    foreach (var f in m.StructFields) cols.Add(new ColumnSpec { Name = XPMemberInfo.StructFieldColumn(f), Kind = ColumnKind.StructField, Member = m, Field = f });
                    continue;
                }
                if (cols.Any(c => string.Equals(c.Name, m.MappingField, StringComparison.OrdinalIgnoreCase))) continue;
                cols.Add(new ColumnSpec { Name = m.MappingField, Kind = m.ReferenceType != null ? ColumnKind.Reference : ColumnKind.Value, Member = m });
            }
            if (isRoot)
            {
                if (root.OptimisticLocking) cols.Add(new ColumnSpec { Name = "OptimisticLockField", Kind = ColumnKind.Lock });
                if (root.IsGCRecordObject) cols.Add(new ColumnSpec { Name = "GCRecord", Kind = ColumnKind.GCRecord });
                if (HasObjectType(root)) cols.Add(new ColumnSpec { Name = "ObjectType", Kind = ColumnKind.ObjectType });
            }
            return cols;
        }

        static DBColumn DbColumn(ColumnSpec c)
        {
            switch (c.Kind)
            {
                case ColumnKind.Lock: case ColumnKind.GCRecord: return new DBColumn(c.Name, false, null, 0, DBColumnType.Int32);
                case ColumnKind.ObjectType: return new DBColumn(c.Name, false, null, 0, DBColumnType.Int32);
                case ColumnKind.StructField: return new DBColumn(c.Name, false, null, SizeAttribute.DefaultStringMappingFieldSize, DB.Helpers.DbTypeMapper.GetColumnType(c.Field.FieldType));
                case ColumnKind.Reference:
                    {
                        var rk = c.Member.ReferenceType.TableMapRoot.KeyProperty ?? c.Member.ReferenceType.KeyProperty;
                        return new DBColumn(c.Name, false, null, 0, rk == null ? DBColumnType.Guid : DB.Helpers.DbTypeMapper.GetColumnType(rk.MemberType));
                    }
            }
            var m = c.Member;
            var conv = m.Converter;
            var type = conv != null ? conv.StorageType : m.MemberType;
            var col = new DBColumn(c.Name, c.Kind == ColumnKind.Key, m.MappingFieldDBType, m.MappingFieldSize, DB.Helpers.DbTypeMapper.GetColumnType(type));
            if (col.ColumnType == DBColumnType.Unknown) col.ColumnType = DBColumnType.String;
            col.IsIdentity = c.IsIdentity;
            if (c.Kind == ColumnKind.Key) col.IsNullable = false;
            return col;
        }

        internal DBTable BuildTable(XPClassInfo tc)
        {
            var t = new DBTable(tc.TableName);
            foreach (var c in Columns(tc)) t.AddColumn(DbColumn(c));
            return t;
        }

        void Ensure(DBTable table, bool create)
        {
            lock (Sync)
            {
                if (ensured.Contains(table.Name)) return;
                store.EnsureTable(table, create && MayCreate);
                ensured.Add(table.Name);
            }
        }

        /// <summary>Tables of the class's chain (created or completed on first use), its many-to-many tables and XPObjectType.</summary>
        internal void EnsureClass(XPClassInfo ci)
        {
            lock (Sync)
            {
                if (ensured.Contains("class:" + ci.FullName)) return;
                ensured.Add("class:" + ci.FullName);
            }
            var km = ci.KeyProperty;
            bool structKey = km != null && km.IsStruct;
            foreach (var tc in ci.TableChain) Ensure(BuildTable(tc), !structKey);
            if (HasObjectType(ci.TableMapRoot)) EnsureObjectTypeTable();
            foreach (var m in ci.Members.Where(x => x.IsCollection))
                if (m.IsManyToMany) EnsureIntermediate(m);
        }

        internal void EnsureObjectTypeTable()
        {
            var t = new DBTable("XPObjectType");
            t.AddColumn(new DBColumn("OID", true, null, 0, DBColumnType.Int32) { IsIdentity = true, IsNullable = false });
            t.AddColumn(new DBColumn("TypeName", false, null, 254, DBColumnType.String));
            t.AddColumn(new DBColumn("AssemblyName", false, null, 254, DBColumnType.String));
            Ensure(t, true);
        }

        internal void EnsureIntermediate(XPMemberInfo m)
        {
            var other = m.GetAssociatedMember();
            var t = new DBTable(m.IntermediateTableName);
            t.AddColumn(new DBColumn("Oid", true, null, 0, DBColumnType.Guid) { IsNullable = false });
            t.AddColumn(new DBColumn(m.Name, false, null, 0, KeyColumnType(m.CollectionElementType)));
            t.AddColumn(new DBColumn(other.Name, false, null, 0, KeyColumnType(other.CollectionElementType)));
            t.AddColumn(new DBColumn("OptimisticLockField", false, null, 0, DBColumnType.Int32));
            t.AddColumn(new DBColumn("GCRecord", false, null, 0, DBColumnType.Int32));
            Ensure(t, true);
        }

        static DBColumnType KeyColumnType(XPClassInfo ci)
        {
            var k = ci.TableMapRoot.KeyProperty ?? ci.KeyProperty;
            return k == null ? DBColumnType.Guid : DB.Helpers.DbTypeMapper.GetColumnType(k.MemberType);
        }

        void LoadTypeIds()
        {
            foreach (var r in store.SelectRows("XPObjectType", new[] { "OID", "TypeName" }, null, null))
            {
                if (r[0] == null || r[1] == null) continue;
                int id = Convert.ToInt32(r[0]);
                var name = Convert.ToString(r[1]);
                typeIds[name] = id;
                var t = XPDictionary.FindType(name);
                if (t != null) typesById[id] = dictionary.GetClassInfo(t);
            }
        }

        internal int GetObjectTypeId(XPClassInfo ci)
        {
            lock (Sync)
            {
                EnsureObjectTypeTable();
                if (typeIds.TryGetValue(ci.FullName, out var id)) return id;
                LoadTypeIds();
                if (typeIds.TryGetValue(ci.FullName, out id)) return id;
                var st = new ModificationStatement { Kind = ModificationKind.Insert, Table = "XPObjectType", IdentityColumn = "OID" };
                st.Columns.Add("TypeName"); st.Values.Add(ci.FullName);
                st.Columns.Add("AssemblyName"); st.Values.Add(ci.AssemblyName);
                store.Modify(new[] { st });
                if (st.IdentityResult != null) id = Convert.ToInt32(st.IdentityResult);
                else { LoadTypeIds(); id = typeIds[ci.FullName]; }
                typeIds[ci.FullName] = id;
                typesById[id] = ci;
                return id;
            }
        }

        internal XPClassInfo GetClassById(object id)
        {
            if (id == null) return null;
            int i = Convert.ToInt32(id);
            lock (Sync)
            {
                if (typesById.TryGetValue(i, out var ci)) return ci;
                EnsureObjectTypeTable();
                LoadTypeIds();
                return typesById.TryGetValue(i, out ci) ? ci : null;
            }
        }

        public void UpdateSchema(params XPClassInfo[] classes)
        {
            foreach (var c in classes) EnsureClass(c);
        }
    }

    internal enum ColumnKind { Key, Value, Reference, StructField, GCRecord, Lock, ObjectType }

    internal sealed partial class ColumnSpec
    {
        public string Name;
        public ColumnKind Kind;
        public XPMemberInfo Member;
        public System.Reflection.FieldInfo Field;
        public bool IsIdentity;
        public override string ToString() => Name;
    }

    public partial class SimpleDataLayer : DataLayerBase
    {
        public SimpleDataLayer(IDataStore provider) : base(null, provider) { }
        public SimpleDataLayer(XPDictionary dictionary, IDataStore provider) : base(dictionary, provider) { }
    }

    public partial class ThreadSafeDataLayer : DataLayerBase
    {
        public ThreadSafeDataLayer(IDataStore provider) : base(null, provider) { }
        public ThreadSafeDataLayer(XPDictionary dictionary, IDataStore provider) : base(dictionary, provider) { }
        public ThreadSafeDataLayer(XPDictionary dictionary, IDataStore provider, params System.Reflection.Assembly[] persistentObjectsAssemblies) : base(dictionary, provider) { }
    }

    /// <summary>Process-wide defaults: the dictionary, data layer, connection string and session.</summary>
    public static partial class XpoDefault
    {
        static XPDictionary dictionary;
        static Session session;
        public static IDataLayer DataLayer { get; set; }
        public static string ConnectionString { get; set; }
        public static XPDictionary Dictionary { get => GetDictionary(); set => dictionary = value; }
        public static bool TrackPropertiesModifications { get; set; }
        public static bool OptimisticLockingReadBehavior { get; set; }

        internal static XPDictionary GetDictionary() => dictionary ?? (dictionary = new ReflectionDictionary());

        public static Session Session
        {
            get => session ?? (session = new Session());
            set => session = value;
        }

        public static Guid NewGuid() => Guid.NewGuid();

        public static IDataStore GetConnectionProvider(string connectionString, AutoCreateOption autoCreateOption) =>
            DataStoreRegistry.Create(connectionString, autoCreateOption);

        public static IDataStore GetConnectionProvider(string connectionString, AutoCreateOption autoCreateOption, out IDisposable[] objectsToDisposeOnDisconnect)
        {
            // The array is always empty here, so the caller gets nothing to dispose. XPO returns
            // the connection it opened, so the caller can dispose it on disconnect.
            objectsToDisposeOnDisconnect = new IDisposable[0];
            return GetConnectionProvider(connectionString, autoCreateOption);
        }

        public static IDataLayer GetDataLayer(string connectionString, AutoCreateOption defaultAutoCreateOption) =>
            new SimpleDataLayer(GetDictionary(), GetConnectionProvider(connectionString, defaultAutoCreateOption));

        public static IDataLayer GetDataLayer(string connectionString, XPDictionary dictionary, AutoCreateOption defaultAutoCreateOption) =>
            new SimpleDataLayer(dictionary ?? GetDictionary(), GetConnectionProvider(connectionString, defaultAutoCreateOption));

        public static IDataLayer GetDataLayer(string connectionString, XPDictionary dictionary, AutoCreateOption defaultAutoCreateOption, out IDisposable[] objectsToDisposeOnDisconnect)
        {
            // As with the provider overload, the disposal list is always empty in this stub,
            // unlike XPO, which fills it with the objects the new data layer opened.
            objectsToDisposeOnDisconnect = new IDisposable[0];
            return GetDataLayer(connectionString, dictionary, defaultAutoCreateOption);
        }

        public static IDataLayer GetDataLayer(IDataStore provider) => new SimpleDataLayer(GetDictionary(), provider);
        public static IDataLayer GetDataLayer(IDataStore provider, XPDictionary dictionary) => new SimpleDataLayer(dictionary ?? GetDictionary(), provider);
    }
}

namespace DevExpress.Xpo
{
    /// <summary>Loads and saves persistent objects: identity map, change tracking, commit in reference order,
    /// deferred deletion, association collections, criteria evaluation in memory, raw SQL.</summary>
    public partial class Session : Component, IServiceProvider
    {
        static readonly Dictionary<string, CriteriaOperator> parsed = new Dictionary<string, CriteriaOperator>();
        [ThreadStatic] static Session currentEvaluating;
        static readonly Random gcRandom = new Random();

        readonly Session parent;
        IDataLayer dataLayer;
        string connectionString;
        bool explicitTransaction;
        internal bool creatingForLoad;
        ObjectTypesManager typesManager;

        // state (used on the root session only; nested units of work share their parent's)
        readonly Dictionary<Type, Dictionary<object, PersistentBase>> identityMap = new Dictionary<Type, Dictionary<object, PersistentBase>>();
        readonly List<PersistentBase> newObjects = new List<PersistentBase>();
        readonly HashSet<PersistentBase> newSet = new HashSet<PersistentBase>();
        readonly List<PersistentBase> modified = new List<PersistentBase>();
        readonly HashSet<PersistentBase> modifiedSet = new HashSet<PersistentBase>();
        readonly List<PersistentBase> deleted = new List<PersistentBase>();
        readonly List<LinkChange> links = new List<LinkChange>();

        sealed class LinkChange
        {
            public XPMemberInfo Member; // collection on Owner's class
            public PersistentBase Owner, Element;
            public bool Add;
        }

        static Session()
        {
            EvalHelpers.KeyOf = o => o is PersistentBase pb ? pb.Session.GetKeyValue(pb) : null;
            EvalHelpers.MemberReader = ReadMember;
            EvalHelpers.JoinSource = (typeName, context) =>
            {
                var s = (context as PersistentBase)?.Session ?? currentEvaluating ?? XpoDefault.Session;
                var t = XPDictionary.FindType(typeName);
                if (t == null) throw new InvalidOperationException("Free join: no persistent class named '" + typeName + "'");
                return s.LoadQuery(s.GetClassInfo(t), null, false, PersistentCriteriaEvaluationBehavior.InTransaction);
            };
        }

        static Tuple<bool, object> ReadMember(object o, string name)
        {
            if (!(o is PersistentBase pb)) return null;
            if (string.Equals(name, "GCRecord", StringComparison.OrdinalIgnoreCase)) return Tuple.Create(true, (object)pb.gcRecord);
            if (string.Equals(name, "OptimisticLockField", StringComparison.OrdinalIgnoreCase)) return Tuple.Create(true, (object)pb.optimisticLockField);
            var m = pb.ClassInfo.FindMember(name);
            if (m == null)
            {
                // the hidden type reference of classes in a hierarchy: the object's XPObjectType row
                if (string.Equals(name, "ObjectType", StringComparison.OrdinalIgnoreCase))
                    return Tuple.Create(true, (object)pb.Session.GetObjectTypeRecord(pb.ClassInfo));
                return null;
            }
            return Tuple.Create(true, m.GetValue(pb));
        }

        internal static CriteriaOperator ParseCached(string text)
        {
            lock (parsed)
            {
                if (!parsed.TryGetValue(text, out var op)) parsed[text] = op = CriteriaOperator.Parse(text);
                return op;
            }
        }

        public Session() { }
        /// <summary>
        /// The disposal list is ignored and Disconnect disposes nothing. An XPO session disposes
        /// these objects when it disconnects.
        /// </summary>
        public Session(IDataLayer layer, params IDisposable[] disposeOnDisconnect) { dataLayer = layer; }
        public Session(IContainer container) { container?.Add(this); }
        protected Session(Session parent) { this.parent = parent; dataLayer = parent.DataLayer; }

        internal Session Root => parent == null ? this : parent.Root;
        public Session ParentSession => parent;

        public IDataLayer DataLayer
        {
            get
            {
                if (parent != null) return parent.DataLayer;
                if (dataLayer == null)
                {
                    if (connectionString != null) dataLayer = XpoDefault.GetDataLayer(connectionString, XpoDefault.GetDictionary(), AutoCreateOption);
                    else dataLayer = XpoDefault.DataLayer ?? (XpoDefault.DataLayer = XpoDefault.GetDataLayer(XpoDefault.ConnectionString, AutoCreateOption.DatabaseAndSchema));
                }
                return dataLayer;
            }
        }

        DataLayerBase DL => DataLayer as DataLayerBase ?? throw new InvalidOperationException("The data layer must be a SimpleDataLayer or ThreadSafeDataLayer");
        IDataStore Store => DL.DataStore;

        public string ConnectionString
        {
            get => connectionString ?? (DataLayer.DataStore as MSSqlConnectionProvider)?.ConnectionString;
            set { connectionString = value; dataLayer = null; }
        }
        public AutoCreateOption AutoCreateOption { get; set; } = AutoCreateOption.DatabaseAndSchema;
        public System.Data.IDbConnection Connection => DataLayer.Connection;
        public XPDictionary Dictionary => DataLayer?.Dictionary ?? XpoDefault.GetDictionary();
        public bool IsConnected => dataLayer != null || parent != null;
        public bool CaseSensitive { get; set; }
        public bool TrackPropertiesModifications { get; set; }
        public bool IsObjectsLoading => Root.creatingForLoad;
        public bool IsObjectsSaving { get; private set; }
        public LockingOption LockingOption { get; set; } = LockingOption.Optimistic;
        public OptimisticLockingReadBehavior OptimisticLockingReadBehavior { get; set; }
        public ObjectTypesManager TypesManager => typesManager ?? (typesManager = new ObjectTypesManager(this));

        public void Connect() { var _ = DataLayer; }
        /// <summary>
        /// Does nothing, so the session keeps its data layer and IsConnected does not change. XPO's
        /// Disconnect releases the session's data layer.
        /// </summary>
        public void Disconnect() { }
        public object GetService(Type serviceType) => null;

        public event ObjectManipulationEventHandler ObjectLoaded, ObjectSaving, ObjectSaved, ObjectDeleting, ObjectDeleted, ObjectConstructed;
        public event ObjectChangeEventHandler ObjectChanged;
        public event SessionManipulationEventHandler BeforeCommitTransaction, AfterCommitTransaction, AfterRollbackTransaction, BeforeBeginTransaction, AfterBeginTransaction;

        internal void RaiseObjectChanged(object sender, ObjectChangeEventArgs e) { ObjectChanged?.Invoke(sender, e); if (parent != null) parent.RaiseObjectChanged(sender, e); }

        // ---------------------------------------------------------------- metadata
        public XPClassInfo GetClassInfo(Type classType) => Dictionary.GetClassInfo(classType);
        public XPClassInfo GetClassInfo(object theObject) => Dictionary.GetClassInfo(theObject);
        public XPClassInfo GetClassInfo<T>() => Dictionary.GetClassInfo(typeof(T));
        public XPClassInfo GetClassInfo(string assemblyName, string className) => Dictionary.GetClassInfo(assemblyName, className);

        public void UpdateSchema() => UpdateSchema(new Type[0]);

        public void UpdateSchema(params Type[] types)
        {
            IEnumerable<Type> list = types != null && types.Length > 0 ? types : XPDictionary.AllPersistentTypes().Where(t => !t.IsAbstract);
            foreach (var t in list)
            {
                var ci = GetClassInfo(t);
                if (ci.IsPersistent) DL.EnsureClass(ci);
            }
        }

        public void UpdateSchema(params System.Reflection.Assembly[] assemblies) =>
            UpdateSchema(assemblies.SelectMany(a => Metadata.XPDictionary.SafeTypes(a)).Where(t => typeof(PersistentBase).IsAssignableFrom(t) && !t.IsAbstract).ToArray());

        internal XPObjectType GetObjectTypeRecord(XPClassInfo ci) => GetObjectByKey<XPObjectType>(DL.GetObjectTypeId(ci));

        public void CreateObjectTypeRecords()
        {
            foreach (var t in XPDictionary.AllPersistentTypes().Where(t => !t.IsAbstract))
            {
                var ci = GetClassInfo(t);
                if (ci.IsPersistent && DL.HasObjectType(ci.TableMapRoot)) DL.GetObjectTypeId(ci);
            }
        }

        public void CreateObjectTypeRecords(params XPClassInfo[] classes)
        {
            foreach (var ci in classes) if (ci.IsPersistent) DL.GetObjectTypeId(ci);
        }

        // ---------------------------------------------------------------- keys and identity map
        static object NormKey(object key)
        {
            switch (key)
            {
                case null: return null;
                case DBNull _: return null;
                case Guid g: return g;
                case string s: return Guid.TryParse(s, out var g2) ? (object)g2 : s;
                case int _: case long _: case short _: case byte _: case uint _: case ulong _: case ushort _: case decimal _: case double _: case float _:
                    return Convert.ToInt64(key);
            }
            var t = key.GetType();
            if (t.IsValueType && !t.IsPrimitive && !t.IsEnum)
                return string.Join("\u0001", t.GetFields(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                    .Select(f => Convert.ToString(f.GetValue(key), System.Globalization.CultureInfo.InvariantCulture)));
            return key;
        }

        public object GetKeyValue(object theObject)
        {
            if (theObject == null) return null;
            if (!(theObject is PersistentBase pb)) return null;
            return pb.ClassInfo.KeyProperty?.GetValue(pb);
        }

        Dictionary<object, PersistentBase> MapFor(XPClassInfo ci)
        {
            var root = ci.TableMapRoot.ClassType;
            if (!identityMap.TryGetValue(root, out var map)) identityMap[root] = map = new Dictionary<object, PersistentBase>();
            return map;
        }

        void RegisterInMap(PersistentBase o)
        {
            var k = NormKey(GetKeyValue(o));
            if (k != null) MapFor(o.ClassInfo)[k] = o;
        }

        public bool IsNewObject(object theObject) => theObject is PersistentBase pb && Root.newSet.Contains(pb);
        public bool IsObjectToSave(object theObject) => theObject is PersistentBase pb && (Root.newSet.Contains(pb) || Root.modifiedSet.Contains(pb));
        public bool IsObjectToDelete(object theObject) => theObject is PersistentBase pb && Root.deleted.Contains(pb);
        public ICollection GetObjectsToSave() => Root.newObjects.Concat(Root.modified).Where(o => !o.isDeleted).Distinct().ToList();
        public ICollection GetObjectsToDelete() => Root.deleted.ToList();
        public ICollection GetObjectsToSave(bool includeParent) => GetObjectsToSave();
        public ICollection GetObjectsToDelete(bool includeParent) => GetObjectsToDelete();
        public bool IsObjectMarkedDeleted(object theObject) => theObject is PersistentBase pb && pb.isDeleted;
        public ICollection GetLoadedObjects(XPClassInfo classInfo) =>
            Root.MapFor(classInfo).Values.Where(o => classInfo.ClassType.IsInstanceOfType(o)).ToList();

        // ---------------------------------------------------------------- nested units of work (undo scopes)
        readonly List<NestedUnitOfWork> scopes = new List<NestedUnitOfWork>();
        NestedUnitOfWork ActiveScope => scopes.Count > 0 ? scopes[scopes.Count - 1] : null;

        internal void OpenScope(NestedUnitOfWork scope)
        {
            scopes.Add(scope);
            scope.linksAtStart = links.ToList();
        }

        internal void BeforeChange(PersistentBase o)
        {
            var scope = ActiveScope;
            if (scope == null || scope.snapshots.ContainsKey(o) || scope.created.Contains(o)) return;
            var st = new NestedUnitOfWork.ObjectState
            {
                Values = new Dictionary<string, object>(o.values),
                GCRecord = o.gcRecord,
                IsDeleted = o.isDeleted,
                WasModified = modifiedSet.Contains(o),
                WasDeleted = deleted.Contains(o)
            };
            for (var t = o.GetType(); t != null && t != typeof(PersistentBase); t = t.BaseType)
                foreach (var f in t.GetFields(System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.DeclaredOnly))
                    if (!f.IsInitOnly && !typeof(XPBaseCollection).IsAssignableFrom(f.FieldType))
                        st.Fields.Add(new KeyValuePair<System.Reflection.FieldInfo, object>(f, f.GetValue(o)));
            scope.snapshots[o] = st;
        }

        internal void CloseScope(NestedUnitOfWork scope, bool undo)
        {
            if (!scopes.Remove(scope)) return;
            if (undo)
            {
                foreach (var o in scope.created)
                {
                    if (newSet.Remove(o)) newObjects.Remove(o);
                    if (modifiedSet.Remove(o)) modified.Remove(o);
                    deleted.Remove(o);
                    o.isDeleted = true;
                }
                foreach (var kv in scope.snapshots)
                {
                    var o = kv.Key; var st = kv.Value;
                    foreach (var f in st.Fields) f.Key.SetValue(o, f.Value);
                    o.values.Clear();
                    foreach (var v in st.Values) o.values[v.Key] = v.Value;
                    o.gcRecord = st.GCRecord;
                    o.isDeleted = st.IsDeleted;
                    if (!st.WasModified && modifiedSet.Remove(o)) modified.Remove(o);
                    if (!st.WasDeleted) deleted.Remove(o);
                }
                links.Clear();
                links.AddRange((List<LinkChange>)scope.linksAtStart);
                // collections are worked out again from the restored objects
                foreach (var o in identityMap.Values.SelectMany(m => m.Values).Concat(newObjects).ToList())
                    foreach (var c in o.collections.Values) c.items = null;
            }
            scope.snapshots.Clear();
            scope.created.Clear();
        }

        internal void RegisterNew(PersistentBase o)
        {
            ActiveScope?.created.Add(o);
            newObjects.Add(o);
            newSet.Add(o);
            var km = o.ClassInfo.KeyProperty;
            if (km != null && km.MemberType == typeof(Guid) && (km.GetValue(o) as Guid?) == Guid.Empty)
                km.SetValueDirect(o, XpoDefault.NewGuid());
            ObjectConstructed?.Invoke(this, new ObjectManipulationEventArgs(this, o));
        }

        internal void MarkModified(PersistentBase o)
        {
            // a plain Session outside a transaction remembers them too: Save() of one writes it
            if (o.IsLoading || o.isDeleted || newSet.Contains(o) || modifiedSet.Contains(o)) return;
            modified.Add(o); modifiedSet.Add(o);
        }

        // ---------------------------------------------------------------- transactions
        protected virtual bool AlwaysInTransaction => false;
        public bool InTransaction => Root.AlwaysInTransaction || Root.explicitTransaction;

        public void BeginTransaction()
        {
            BeforeBeginTransaction?.Invoke(this, new SessionManipulationEventArgs(this));
            Root.explicitTransaction = true;
            AfterBeginTransaction?.Invoke(this, new SessionManipulationEventArgs(this));
        }

        public virtual void CommitTransaction()
        {
            var r = Root;
            BeforeCommitTransaction?.Invoke(this, new SessionManipulationEventArgs(this));
            r.Flush(null);
            r.explicitTransaction = false;
            AfterCommitTransaction?.Invoke(this, new SessionManipulationEventArgs(this));
        }

        public virtual void RollbackTransaction()
        {
            var r = Root;
            foreach (var o in r.newObjects) { o.isDeleted = true; var k = NormKey(GetKeyValue(o)); if (k != null) r.MapFor(o.ClassInfo).Remove(k); }
            var toReload = r.modified.Concat(r.deleted).Distinct().ToList();
            r.newObjects.Clear(); r.newSet.Clear(); r.modified.Clear(); r.modifiedSet.Clear(); r.deleted.Clear(); r.links.Clear();
            r.scopes.Clear();
            foreach (var o in toReload) { o.isDeleted = o.gcRecord != null; r.ReloadObject(o); }
            foreach (var o in r.identityMap.Values.SelectMany(m => m.Values).ToList()) foreach (var c in o.collections.Values) c.items = null;
            r.explicitTransaction = false;
            AfterRollbackTransaction?.Invoke(this, new SessionManipulationEventArgs(this));
        }

        /// <summary>Drops the changes and reads every loaded object again from the store (the object space's Refresh).</summary>
        internal void ReloadAll()
        {
            RollbackTransaction();
            var r = Root;
            foreach (var o in r.identityMap.Values.SelectMany(m => m.Values).ToList()) { r.ReloadObject(o); foreach (var c in o.collections.Values) c.items = null; }
        }

        public void DropIdentityMap()
        {
            var r = Root;
            r.identityMap.Clear();
        }

        public void DropChanges() => RollbackTransaction();

        // ---------------------------------------------------------------- save / delete
        public void Save(object theObject)
        {
            if (!(theObject is PersistentBase o) || o.isDeleted) return;
            var r = Root;
            if (!r.newSet.Contains(o) && !r.modifiedSet.Contains(o)) { r.modified.Add(o); r.modifiedSet.Add(o); }
            if (!InTransaction) r.Flush(new HashSet<PersistentBase> { o });
        }

        public void Save(ICollection objects)
        {
            foreach (var o in objects.Cast<object>().ToList()) Save(o);
        }

        public void Delete(object theObject)
        {
            if (!(theObject is PersistentBase o) || o.isDeleted) return;
            var r = Root;
            r.BeforeChange(o);
            ObjectDeleting?.Invoke(this, new ObjectManipulationEventArgs(this, o));
            o.CallOnDeleting();
            var ci = o.ClassInfo;
            var touched = new HashSet<PersistentBase> { o };
            o.isDeleted = true;
            o.gcRecord = gcRandom.Next(1, int.MaxValue);
            foreach (var m in ci.Members.Where(x => x.IsCollection && x.IsAssociation).ToList())
            {
                var items = r.LoadAssociation(o, m).Cast<PersistentBase>().ToList();
                if (m.IsAggregated) { foreach (var child in items) Delete(child); continue; }
                if (m.IsManyToMany) { foreach (var child in items) r.AssociationRemove(o, m, child); continue; }
                var back = m.GetAssociatedMember();
                // deferred deletion keeps the row, so the objects referring to it keep their reference
                if (back == null || ci.IsGCRecordObject) continue;
                foreach (var child in items)
                    if (ReferenceEquals(back.GetValue(child), o)) { back.SetValue(child, null); touched.Add(child); }
            }
            foreach (var m in ci.Members.Where(x => x.Kind == XPMemberKind.Reference && x.IsAssociation).ToList())
            {
                var value = m.GetValue(o) as PersistentBase;
                if (value == null) continue;
                if (m.IsAggregated) Delete(value);
                // the object leaves its owner's collection
                var coll = m.GetAssociatedMember();
                if (coll != null && value.collections.TryGetValue(coll.Name, out var c)) c.RemoveLoaded(o);
            }
            if (r.newSet.Remove(o)) r.newObjects.Remove(o);
            else if (!r.deleted.Contains(o)) r.deleted.Add(o);
            if (r.modifiedSet.Remove(o)) r.modified.Remove(o);
            o.CallOnDeleted();
            ObjectDeleted?.Invoke(this, new ObjectManipulationEventArgs(this, o));
            if (!InTransaction) r.Flush(touched);
        }

        public void Delete(ICollection objects)
        {
            foreach (var o in objects.Cast<object>().ToList()) Delete(o);
        }

        /// <summary>
        /// Does nothing in this stub, so rows marked through GCRecord stay in the store. XPO
        /// physically deletes the objects marked for deferred deletion.
        /// </summary>
        public void PurgeDeletedObjects() { }

        static object ToStorage(XPMemberInfo m, object v)
        {
            if (v == null) return null;
            var conv = m.Converter;
            if (conv != null) return conv.ConvertToStorageType(v);
            if (v is Enum) return Convert.ToInt32(v);
            if (v is TimeSpan ts) return ts.TotalSeconds;
            if (v is DateTime d && d == DateTime.MinValue) return null; // an unset date is stored as NULL
            return v;
        }

        static object FromStorage(XPMemberInfo m, object v)
        {
            if (v == null || v is DBNull) return null;
            var conv = m.Converter;
            if (conv != null) return conv.ConvertFromStorageType(v);
            var t = Nullable.GetUnderlyingType(m.MemberType) ?? m.MemberType;
            if (t == typeof(TimeSpan) && !(v is TimeSpan) && !(v is string)) return TimeSpan.FromSeconds(Convert.ToDouble(v));
            return v;
        }

        // the key of an object whose identity the store assigns during this very batch
        sealed class DeferredKey
        {
            public PersistentBase Target;
        }

        bool PendingIdentity(PersistentBase o)
        {
            if (!newSet.Contains(o)) return false;
            var km = o.ClassInfo.TableMapRoot.KeyProperty ?? o.ClassInfo.KeyProperty;
            return km != null && km.IsIdentity;
        }

        object StoredKey(PersistentBase o) => o == null ? null : PendingIdentity(o) ? new DeferredKey { Target = o } : GetKeyValue(o);

        // run inside the store's transaction: only the identities assigned meanwhile are filled in
        void ResolveDeferred(ModificationStatement s)
        {
            for (int i = 0; i < s.Values.Count; i++)
                if (s.Values[i] is DeferredKey d) s.Values[i] = GetKeyValue(d.Target);
            for (int i = 0; i < s.Where.Count; i++)
                if (s.Where[i].Value is DeferredKey d) s.Where[i] = new KeyValuePair<string, object>(s.Where[i].Key, GetKeyValue(d.Target));
        }

        void FillColumns(ModificationStatement st, PersistentBase o, List<ColumnSpec> cols, bool isNew, bool skipIdentity)
        {
            st.Columns.Clear(); st.Values.Clear();
            foreach (var c in cols)
            {
                object v;
                switch (c.Kind)
                {
                    case ColumnKind.Key:
                        if (skipIdentity && c.IsIdentity) continue;
                        if (!isNew) continue; // the key is in the where clause
                        v = StoredKey(o);
                        break;
                    case ColumnKind.Value: v = ToStorage(c.Member, c.Member.GetValue(o)); break;
                    case ColumnKind.Reference: v = StoredKey(c.Member.GetValue(o) as PersistentBase); break;
                    case ColumnKind.StructField: v = c.Field.GetValue(c.Member.GetValue(o)); break;
                    case ColumnKind.GCRecord: v = o.gcRecord; break;
                    case ColumnKind.Lock: v = isNew ? 0 : (o.optimisticLockField ?? 0) + 1; break;
                    case ColumnKind.ObjectType: v = DL.GetObjectTypeId(o.ClassInfo); break;
                    default: continue;
                }
                st.Columns.Add(c.Name);
                st.Values.Add(v);
            }
        }

        IEnumerable<ModificationStatement> BuildSave(PersistentBase o, bool isNew)
        {
            var ci = o.ClassInfo;
            var dl = DL;
            dl.EnsureClass(ci);
            var km = ci.KeyProperty;
            if (isNew && km != null && km.MemberType == typeof(Guid) && (km.GetValue(o) as Guid?) == Guid.Empty)
                km.SetValueDirect(o, XpoDefault.NewGuid());
            var chain = ci.TableChain;
            // type ids are read or added before the batch's transaction opens
            if (dl.HasObjectType(chain[0])) dl.GetObjectTypeId(ci);
            foreach (var tc in chain)
            {
                var cols = dl.Columns(tc);
                var st = new ModificationStatement { Kind = isNew ? ModificationKind.Insert : ModificationKind.Update, Table = tc.TableName };
                bool identityInsert = isNew && tc == chain[0] && cols.Any(c => c.IsIdentity);
                if (identityInsert)
                {
                    st.IdentityColumn = cols.First(c => c.IsIdentity).Name;
                    st.Done = s => { if (s.IdentityResult != null) km.SetValueDirect(o, s.IdentityResult); };
                }
                var keyName = cols.FirstOrDefault(c => c.Kind == ColumnKind.Key)?.Name ?? km?.MappingField;
                // values are read now, before the store's transaction opens (getters may query)
                FillColumns(st, o, cols, isNew, identityInsert);
                if (!isNew) st.Where.Add(new KeyValuePair<string, object>(keyName, GetKeyValue(o)));
                st.Prepare = ResolveDeferred;
                if (!isNew && tc == chain[0] && cols.Any(c => c.Kind == ColumnKind.Lock)) LockCheck(st, o);
                yield return st;
            }
        }

        IEnumerable<ModificationStatement> BuildDelete(PersistentBase o)
        {
            var ci = o.ClassInfo;
            var dl = DL;
            dl.EnsureClass(ci);
            var chain = ci.TableChain;
            var root = chain[0];
            var keyName = (root.KeyProperty ?? ci.KeyProperty).MappingField;
            var key = GetKeyValue(o);
            if (root.IsGCRecordObject)
            {
                var st = new ModificationStatement { Kind = ModificationKind.Update, Table = root.TableName };
                st.Columns.Add("GCRecord"); st.Values.Add(o.gcRecord);
                st.Where.Add(new KeyValuePair<string, object>(keyName, key));
                if (root.OptimisticLocking) { st.Columns.Add("OptimisticLockField"); st.Values.Add((o.optimisticLockField ?? 0) + 1); LockCheck(st, o); }
                yield return st;
                yield break;
            }
            for (int i = chain.Count - 1; i >= 0; i--)
            {
                var st = new ModificationStatement { Kind = ModificationKind.Delete, Table = chain[i].TableName };
                st.Where.Add(new KeyValuePair<string, object>(keyName, key));
                yield return st;
            }
        }

        // the row is written only while it holds the lock value the object was read with; else another session changed it
        static void LockCheck(ModificationStatement st, PersistentBase o)
        {
            st.Where.Add(new KeyValuePair<string, object>("OptimisticLockField", o.optimisticLockField));
            st.Done = s => { if (s.RecordsAffected == 0) throw new DevExpress.Xpo.DB.Exceptions.LockingException(); };
        }

        List<PersistentBase> ReferenceOrder(List<PersistentBase> toSave)
        {
            var set = new HashSet<PersistentBase>(toSave);
            var done = new HashSet<PersistentBase>();
            var visiting = new HashSet<PersistentBase>();
            var result = new List<PersistentBase>();
            void Visit(PersistentBase o)
            {
                if (done.Contains(o) || visiting.Contains(o)) return;
                visiting.Add(o);
                if (newSet.Contains(o))
                    foreach (var m in o.ClassInfo.Members.Where(x => x.IsPersistent && x.ReferenceType != null))
                        if (m.GetValue(o) is PersistentBase r && set.Contains(r) && newSet.Contains(r)) Visit(r);
                visiting.Remove(o);
                done.Add(o);
                result.Add(o);
            }
            foreach (var o in toSave) Visit(o);
            return result;
        }

        /// <summary>Writes new, changed and deleted objects (all of them, or those in subset and the new objects they reference).</summary>
        internal void Flush(HashSet<PersistentBase> subset)
        {
            // a commit asked for from OnSaving (or anything the commit calls) joins the running one
            if (IsObjectsSaving) return;
            bool Included(PersistentBase o) => subset == null || subset.Contains(o);
            if (subset != null)
            {
                // new objects referenced by the saved ones go first
                var stack = new Stack<PersistentBase>(subset);
                while (stack.Count > 0)
                {
                    var o = stack.Pop();
                    foreach (var m in o.ClassInfo.Members.Where(x => x.IsPersistent && x.ReferenceType != null))
                        if (m.GetValue(o) is PersistentBase r && newSet.Contains(r) && subset.Add(r)) stack.Push(r);
                }
            }
            var processed = new HashSet<PersistentBase>();
            IsObjectsSaving = true;
            try
            {
                while (true)
                {
                    var pending = newObjects.Concat(modified).Where(o => !o.isDeleted && Included(o) && !processed.Contains(o)).Distinct().ToList();
                    if (pending.Count == 0) break;
                    foreach (var o in pending)
                    {
                        processed.Add(o);
                        o.isSaving = true;
                        ObjectSaving?.Invoke(this, new ObjectManipulationEventArgs(this, o));
                        o.CallOnSaving();
                    }
                }
                var toSave = ReferenceOrder(newObjects.Concat(modified).Where(o => !o.isDeleted && Included(o)).Distinct().ToList());
                var toDelete = deleted.Where(Included).ToList();
                var statements = new List<ModificationStatement>();
                foreach (var o in toSave) statements.AddRange(BuildSave(o, newSet.Contains(o)));
                var savedLinks = links.Where(l => (subset == null || Included(l.Owner) || Included(l.Element))
                    && (!newSet.Contains(l.Owner) || toSave.Contains(l.Owner)) && (!newSet.Contains(l.Element) || toSave.Contains(l.Element))).ToList();
                foreach (var l in savedLinks) statements.Add(BuildLink(l));
                foreach (var o in toDelete) statements.AddRange(BuildDelete(o));
                Store.Modify(statements);
                foreach (var l in savedLinks) links.Remove(l);
                foreach (var o in toSave)
                {
                    bool wasNew = newSet.Remove(o);
                    if (wasNew) newObjects.Remove(o);
                    if (modifiedSet.Remove(o)) modified.Remove(o);
                    RegisterInMap(o);
                    if (o.ClassInfo.TableChain[0].OptimisticLocking) o.optimisticLockField = wasNew ? 0 : (o.optimisticLockField ?? 0) + 1;
                }
                foreach (var o in toDelete) deleted.Remove(o);
                foreach (var o in processed) o.isSaving = false;
                foreach (var o in toSave)
                {
                    ObjectSaved?.Invoke(this, new ObjectManipulationEventArgs(this, o));
                    o.CallOnSaved();
                }
            }
            finally
            {
                foreach (var o in processed) o.isSaving = false;
                IsObjectsSaving = false;
            }
        }

        ModificationStatement BuildLink(LinkChange l)
        {
            DL.EnsureIntermediate(l.Member);
            var other = l.Member.GetAssociatedMember();
            var table = l.Member.IntermediateTableName;
            var st = new ModificationStatement { Kind = l.Add ? ModificationKind.Insert : ModificationKind.Delete, Table = table };
            if (l.Add)
            {
                st.Columns.Add("Oid"); st.Values.Add(XpoDefault.NewGuid());
                st.Columns.Add(l.Member.Name); st.Values.Add(StoredKey(l.Element));
                st.Columns.Add(other.Name); st.Values.Add(StoredKey(l.Owner));
                st.Columns.Add("OptimisticLockField"); st.Values.Add(0);
            }
            else
            {
                st.Where.Add(new KeyValuePair<string, object>(l.Member.Name, GetKeyValue(l.Element)));
                st.Where.Add(new KeyValuePair<string, object>(other.Name, GetKeyValue(l.Owner)));
            }
            st.Prepare = ResolveDeferred;
            return st;
        }

        // ---------------------------------------------------------------- loading
        PersistentBase FindInSession(XPClassInfo ci, object normKey)
        {
            var map = MapFor(ci);
            if (map.TryGetValue(normKey, out var o) && ci.ClassType.IsInstanceOfType(o)) return o;
            foreach (var n in newObjects)
                if (ci.ClassType.IsInstanceOfType(n) && Equals(NormKey(GetKeyValue(n)), normKey)) return n;
            return null;
        }

        /// <summary>Objects of class ci from the store (whole table, or rows whose column equals value), in the identity map.</summary>
        internal List<PersistentBase> LoadWhere(XPClassInfo ci, XPClassInfo filterClass, string column, object value, bool selectDeleted)
        {
            var r = Root;
            var dl = DL;
            dl.EnsureClass(ci);
            var chain = ci.TableChain;
            var root = chain[0];
            var rootCols = dl.Columns(root);
            var names = rootCols.Select(c => c.Name).ToList();
            var keyIdx = rootCols.FindIndex(c => c.Kind == ColumnKind.Key);
            var gcIdx = rootCols.FindIndex(c => c.Kind == ColumnKind.GCRecord);
            var otIdx = rootCols.FindIndex(c => c.Kind == ColumnKind.ObjectType);
            var keyName = keyIdx >= 0 ? rootCols[keyIdx].Name : null;
            List<object[]> rows;
            if (column == null || keyName == null) rows = Store.SelectRows(root.TableName, names, null, null);
            else if (filterClass == null || filterClass.TableName == root.TableName) rows = Store.SelectRows(root.TableName, names, column, value);
            else
            {
                var keys = Store.SelectRows(filterClass.TableName, new[] { keyName }, column, value).Select(x => NormKey(x[0])).ToList();
                if (keys.Count <= 10)
                    rows = keys.SelectMany(k => Store.SelectRows(root.TableName, names, keyName, k)).ToList();
                else
                {
                    var set = new HashSet<object>(keys);
                    rows = Store.SelectRows(root.TableName, names, null, null).Where(x => set.Contains(NormKey(x[keyIdx]))).ToList();
                }
            }
            var cache = new Dictionary<string, Dictionary<object, object[]>>(StringComparer.OrdinalIgnoreCase);
            var result = new List<PersistentBase>();
            HashSet<object> own = null;
            Func<object, bool> ownKeys = k =>
            {
                if (keyIdx < 0 || k == null) return false;
                if (own == null) own = new HashSet<object>(Store.SelectRows(chain[chain.Count - 1].TableName, new[] { keyName }, null, null).Select(x => NormKey(x[0])));
                return own.Contains(NormKey(k));
            };
            foreach (var row in rows)
            {
                var gc = gcIdx >= 0 ? row[gcIdx] : null;
                if (gc != null && !selectDeleted) continue;
                var actual = ci;
                if (otIdx >= 0)
                {
                    // a row written without its ObjectType (raw SQL) is of the class queried when that class's own table holds it
                    var byId = row[otIdx] != null ? dl.GetClassById(row[otIdx]) : ci == root || ownKeys(row[keyIdx]) ? ci : root;
                    if (byId != null) actual = byId;
                }
                if (!ci.ClassType.IsAssignableFrom(actual.ClassType)) continue;
                object nk = keyIdx >= 0 ? NormKey(row[keyIdx]) : null;
                if (keyIdx < 0)
                {
                    var sk = new List<object>();
                    for (int i = 0; i < row.Length; i++) sk.Add(row[i]);
                    nk = string.Join("\u0001", sk.Select(x => Convert.ToString(x, System.Globalization.CultureInfo.InvariantCulture)));
                }
                if (nk != null && r.MapFor(ci).TryGetValue(nk, out var existing))
                {
                    if (ci.ClassType.IsInstanceOfType(existing) && (!existing.isDeleted || selectDeleted)) result.Add(existing);
                    continue;
                }
                var obj = r.Materialize(actual, row, rootCols, nk, cache, rows.Count);
                if (obj != null) result.Add(obj);
            }
            return result;
        }

        object[] ChainRow(XPClassInfo tc, List<ColumnSpec> cols, object key, Dictionary<string, Dictionary<object, object[]>> cache, int expected)
        {
            var names = cols.Select(c => c.Name).ToList();
            var keyName = cols.First(c => c.Kind == ColumnKind.Key).Name;
            if (expected <= 5) return Store.SelectRows(tc.TableName, names, keyName, key).FirstOrDefault();
            if (!cache.TryGetValue(tc.TableName, out var byKey))
            {
                byKey = new Dictionary<object, object[]>();
                var ki = cols.FindIndex(c => c.Kind == ColumnKind.Key);
                foreach (var row in Store.SelectRows(tc.TableName, names, null, null)) byKey[NormKey(row[ki])] = row;
                cache[tc.TableName] = byKey;
            }
            return byKey.TryGetValue(NormKey(key), out var rr) ? rr : null;
        }

        PersistentBase Materialize(XPClassInfo actual, object[] rootRow, List<ColumnSpec> rootCols, object normKey, Dictionary<string, Dictionary<object, object[]>> cache, int expected)
        {
            if (actual.ClassType.IsAbstract) return null;
            var dl = DL;
            dl.EnsureClass(actual);
            PersistentBase obj;
            creatingForLoad = true;
            try { obj = (PersistentBase)Activator.CreateInstance(actual.ClassType, this); }
            catch (System.Reflection.TargetInvocationException e) when (e.InnerException != null)
            {
                System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                throw;
            }
            finally { creatingForLoad = false; }
            obj.loadingCount = 1;
            try
            {
                var keyIdx = rootCols.FindIndex(c => c.Kind == ColumnKind.Key);
                object key = keyIdx >= 0 ? rootRow[keyIdx] : null;
                var km = actual.KeyProperty;
                if (keyIdx >= 0 && km != null) km.SetValueDirect(obj, key);
                if (normKey != null) MapFor(actual)[normKey] = obj;
                obj.CallOnLoading();
                var chain = actual.TableChain;
                foreach (var tc in chain)
                {
                    List<ColumnSpec> cols; object[] row;
                    if (tc == chain[0]) { cols = rootCols; row = rootRow; }
                    else
                    {
                        cols = dl.Columns(tc);
                        row = ChainRow(tc, cols, key, cache, expected);
                        if (row == null) continue;
                    }
                    var structs = new Dictionary<XPMemberInfo, object>();
                    for (int i = 0; i < cols.Count; i++)
                    {
                        var c = cols[i];
                        var raw = row[i] is DBNull ? null : row[i];
                        switch (c.Kind)
                        {
                            case ColumnKind.GCRecord:
                                obj.gcRecord = raw == null ? (int?)null : Convert.ToInt32(raw);
                                obj.isDeleted = raw != null;
                                break;
                            case ColumnKind.Lock: obj.optimisticLockField = raw == null ? (int?)null : Convert.ToInt32(raw); break;
                            case ColumnKind.Value:
                                if (c.Member.CanWrite) c.Member.SetValue(obj, FromStorage(c.Member, raw));
                                if (raw == null && c.Member.MemberType.IsValueType && Nullable.GetUnderlyingType(c.Member.MemberType) == null) (obj.storedNull ?? (obj.storedNull = new HashSet<string>(StringComparer.OrdinalIgnoreCase))).Add(c.Member.Name);
                                else obj.storedNull?.Remove(c.Member.Name);
                                break;
                            case ColumnKind.Reference:
                                if (!c.Member.CanWrite) break;
                                c.Member.SetValue(obj, raw == null ? null : GetObjectByKeyCore(c.Member.ReferenceType, raw, true));
                                break;
                            case ColumnKind.StructField:
                                if (!structs.TryGetValue(c.Member, out var sv)) structs[c.Member] = sv = Activator.CreateInstance(c.Member.MemberType);
                                c.Field.SetValue(sv, typeof(PersistentBase).IsAssignableFrom(c.Field.FieldType) ? (raw == null ? null : GetObjectByKeyCore(GetClassInfo(c.Field.FieldType), raw, true)) : XPMemberInfo.ConvertTo(raw, c.Field.FieldType));
                                break;
                        }
                    }
                    foreach (var kv in structs) if (kv.Key.CanWrite) kv.Key.SetValue(obj, kv.Value);
                }
            }
            finally { obj.loadingCount = 0; }
            obj.CallOnLoaded();
            ObjectLoaded?.Invoke(this, new ObjectManipulationEventArgs(this, obj));
            return obj;
        }

        internal PersistentBase GetObjectByKeyCore(XPClassInfo ci, object key, bool allowDeleted)
        {
            var r = Root;
            var km = ci.KeyProperty;
            if (km == null || key == null) return null;
            object typedKey;
            try { typedKey = XPMemberInfo.ConvertTo(key is PersistentBase pb ? GetKeyValue(pb) : key, km.MemberType); }
            catch (Exception) { return null; }
            var nk = NormKey(typedKey);
            var found = r.FindInSession(ci, nk);
            if (found != null) return !found.isDeleted || allowDeleted ? found : null;
            var root = ci.TableChain[0];
            var loaded = LoadWhere(ci, root, (root.KeyProperty ?? km).MappingField, typedKey, allowDeleted);
            return loaded.FirstOrDefault();
        }

        public void Reload(object theObject)
        {
            if (theObject is PersistentBase o) Root.ReloadObject(o);
        }

        void ReloadObject(PersistentBase o)
        {
            if (newSet.Contains(o)) return;
            var ci = o.ClassInfo;
            var k = NormKey(GetKeyValue(o));
            if (k == null) return;
            var map = MapFor(ci);
            map.Remove(k);
            var fresh = GetObjectByKeyCore(ci, GetKeyValue(o), true);
            map[k] = o;
            if (fresh == null || ReferenceEquals(fresh, o)) return;
            o.loadingCount = 1;
            try
            {
                foreach (var m in ci.Members.Where(x => x.IsPersistent && x.CanWrite && !x.IsKey)) m.SetValue(o, m.GetValue(fresh));
                foreach (var kv in fresh.values) o.values[kv.Key] = kv.Value;
                o.gcRecord = fresh.gcRecord; o.optimisticLockField = fresh.optimisticLockField; o.isDeleted = fresh.isDeleted;
            }
            finally { o.loadingCount = 0; }
            foreach (var c in o.collections.Values) c.items = null;
        }

        /// <summary>The objects of a query: from the store (or with InTransaction also the new ones), minus deleted, through the criteria.</summary>
        internal List<object> LoadQuery(XPClassInfo ci, CriteriaOperator criteria, bool selectDeleted, PersistentCriteriaEvaluationBehavior behavior)
        {
            var r = Root;
            IEnumerable<PersistentBase> objs = LoadWhere(ci, null, null, null, selectDeleted);
            if (behavior == PersistentCriteriaEvaluationBehavior.InTransaction)
                objs = objs.Concat(r.newObjects.Where(o => ci.ClassType.IsInstanceOfType(o)));
            if (!selectDeleted) objs = objs.Where(o => !o.isDeleted);
            var list = objs.Distinct().ToList();
            if (ReferenceEquals(criteria, null)) return list.Cast<object>().ToList();
            // as the database evaluates it: a value member stored NULL is null, not its default
            var prevNulls = CriteriaEvaluator.StoredNulls;
            CriteriaEvaluator.StoredNulls = true;
            try { return list.Where(o => EvalHelpers.ToBool(EvaluateInMemory(criteria, o))).Cast<object>().ToList(); }
            finally { CriteriaEvaluator.StoredNulls = prevNulls; }
        }

        internal object EvaluateInMemory(CriteriaOperator op, object obj)
        {
            var prev = currentEvaluating;
            currentEvaluating = this;
            try { return CriteriaEvaluator.Evaluate(op, obj); }
            finally { currentEvaluating = prev; }
        }

        // ---------------------------------------------------------------- associations
        internal List<object> LoadAssociation(PersistentBase owner, XPMemberInfo member)
        {
            if (owner.collections.TryGetValue(member.Name, out var existing) && existing.items != null) return existing.items;
            var elemCi = member.CollectionElementType;
            var result = new List<object>();
            if (member.IsManyToMany)
            {
                var other = member.GetAssociatedMember();
                if (!newSet.Contains(owner))
                {
                    DL.EnsureIntermediate(member);
                    foreach (var row in Store.SelectRows(member.IntermediateTableName, new[] { member.Name, "GCRecord" }, other.Name, GetKeyValue(owner)))
                    {
                        if (row[1] != null || row[0] == null) continue;
                        var e = GetObjectByKeyCore(elemCi, row[0], false);
                        if (e != null && !result.Contains(e)) result.Add(e);
                    }
                }
                foreach (var l in links)
                {
                    if (l.Member == member && ReferenceEquals(l.Owner, owner))
                    {
                        if (l.Add) { if (!result.Contains(l.Element)) result.Add(l.Element); }
                        else result.Remove(l.Element);
                    }
                    else if (l.Member == other && ReferenceEquals(l.Element, owner))
                    {
                        if (l.Add) { if (!result.Contains(l.Owner)) result.Add(l.Owner); }
                        else result.Remove(l.Owner);
                    }
                }
            }
            else
            {
                var back = member.GetAssociatedMember();
                if (back == null) throw new InvalidOperationException("Association '" + member.AssociationName + "' of " + member + " has no reference on " + elemCi?.FullName);
                IEnumerable<PersistentBase> candidates = newSet.Contains(owner)
                    ? Enumerable.Empty<PersistentBase>()
                    : LoadWhere(elemCi, TableOf(elemCi, back), back.MappingField, GetKeyValue(owner), false);
                var inSession = MapFor(elemCi).Values.Concat(newObjects).Where(o => elemCi.ClassType.IsInstanceOfType(o));
                foreach (var o in candidates.Concat(inSession))
                    if (!o.isDeleted && ReferenceEquals(back.GetValue(o), owner) && !result.Contains(o)) result.Add(o);
            }
            if (existing != null) existing.items = result;
            return result;
        }

        // the class (of ci's chain) whose table holds the member's column
        static XPClassInfo TableOf(XPClassInfo ci, XPMemberInfo m) =>
            ci.TableChain.FirstOrDefault(tc => tc.OwnMembers.Any(x => x.Name == m.Name && x.IsPersistent)) ?? ci.TableChain[0];

        XPBaseCollection LoadedCollection(PersistentBase o, XPMemberInfo m) =>
            m != null && o.collections.TryGetValue(m.Name, out var c) && c.items != null ? c : null;

        // a pending link change between owner and e, recorded from either side
        LinkChange FindLink(XPMemberInfo member, PersistentBase owner, PersistentBase e, bool add)
        {
            var other = member.GetAssociatedMember();
            return links.FirstOrDefault(l => l.Add == add &&
                ((l.Member == member && ReferenceEquals(l.Owner, owner) && ReferenceEquals(l.Element, e)) ||
                 (l.Member == other && ReferenceEquals(l.Owner, e) && ReferenceEquals(l.Element, owner))));
        }

        internal void AssociationAdd(PersistentBase owner, XPMemberInfo member, object item)
        {
            var e = item as PersistentBase ?? throw new ArgumentException("Only persistent objects go into an association collection");
            var coll = owner.collections.TryGetValue(member.Name, out var cc) ? cc : null;
            var items = LoadAssociation(owner, member);
            if (member.IsManyToMany)
            {
                if (items.Contains(e)) return;
                items.Add(e);
                LoadedCollection(e, member.GetAssociatedMember())?.AddLoaded(owner);
                var pendingRemove = FindLink(member, owner, e, false);
                if (pendingRemove != null) links.Remove(pendingRemove);
                else links.Add(new LinkChange { Member = member, Owner = owner, Element = e, Add = true });
                return;
            }
            var back = member.GetAssociatedMember();
            if (!ReferenceEquals(back.GetValue(e), owner)) back.SetValue(e, owner);
            if (!items.Contains(e)) items.Add(e);
        }

        internal void AssociationRemove(PersistentBase owner, XPMemberInfo member, object item)
        {
            var e = item as PersistentBase;
            if (e == null) return;
            var items = LoadAssociation(owner, member);
            if (member.IsManyToMany)
            {
                if (!items.Remove(e)) return;
                LoadedCollection(e, member.GetAssociatedMember())?.RemoveLoaded(owner);
                var pendingAdd = FindLink(member, owner, e, true);
                if (pendingAdd != null) links.Remove(pendingAdd);
                else links.Add(new LinkChange { Member = member, Owner = owner, Element = e, Add = false });
                return;
            }
            var back = member.GetAssociatedMember();
            if (ReferenceEquals(back.GetValue(e), owner)) back.SetValue(e, null);
            items.Remove(e);
        }

        /// <summary>After a reference with an Association changes: the old owner's loaded collection drops the object, the new one's gets it.</summary>
        internal void SyncAssociation(PersistentBase o, string propertyName, object oldValue, object newValue)
        {
            if (!(oldValue is PersistentBase) && !(newValue is PersistentBase)) return;
            var m = o.ClassInfo.FindMember(propertyName);
            if (m == null || m.Kind != XPMemberKind.Reference || !m.IsAssociation) return;
            var coll = m.GetAssociatedMember();
            if (coll == null || !coll.IsCollection) return;
            if (oldValue is PersistentBase po) LoadedCollection(po, coll)?.RemoveLoaded(o);
            if (newValue is PersistentBase pn && !o.isDeleted) LoadedCollection(pn, coll)?.AddLoaded(o);
        }

        public ICollection CollectReferencingObjects(object target)
        {
            var result = new List<object>();
            if (!(target is PersistentBase t)) return result;
            foreach (var type in XPDictionary.AllPersistentTypes().Where(x => !x.IsAbstract))
            {
                var ci = GetClassInfo(type);
                if (!ci.IsPersistent) continue;
                foreach (var m in ci.Members.Where(x => x.Kind == XPMemberKind.Reference && x.Owner == ci && x.MemberType.IsInstanceOfType(t)))
                    foreach (var o in LoadQuery(ci, null, false, PersistentCriteriaEvaluationBehavior.InTransaction))
                        if (ReferenceEquals(m.GetValue(o), t) && !result.Contains(o)) result.Add(o);
            }
            return result;
        }

        // ---------------------------------------------------------------- public queries
        public T GetObjectByKey<T>(object id) => (T)(object)GetObjectByKeyCore(GetClassInfo(typeof(T)), id, false);
        /// <summary>
        /// The flag is ignored: an object already in the session's identity map is returned as it
        /// is. XPO with alwaysGetFromDb set to true reads the object's values from the database
        /// again.
        /// </summary>
        public T GetObjectByKey<T>(object id, bool alwaysGetFromDb) => GetObjectByKey<T>(id);
        public object GetObjectByKey(Type classType, object id) => GetObjectByKeyCore(GetClassInfo(classType), id, false);
        public object GetObjectByKey(Type classType, object id, bool alwaysGetFromDb) => GetObjectByKey(classType, id);
        public object GetObjectByKey(XPClassInfo classInfo, object id) => GetObjectByKeyCore(classInfo, id, false);
        public object GetObjectByKey(XPClassInfo classInfo, object id, bool alwaysGetFromDb) => GetObjectByKey(classInfo, id);
        public T GetLoadedObjectByKey<T>(object id) => (T)(object)Root.FindInSession(GetClassInfo(typeof(T)), NormKey(id));

        public T FindObject<T>(CriteriaOperator criteria) => (T)FindObject(GetClassInfo(typeof(T)), criteria, false);
        public T FindObject<T>(CriteriaOperator criteria, bool selectDeleted) => (T)FindObject(GetClassInfo(typeof(T)), criteria, selectDeleted);
        public T FindObject<T>(PersistentCriteriaEvaluationBehavior behavior, CriteriaOperator criteria) => (T)FindObject(behavior, GetClassInfo(typeof(T)), criteria, false);
        public T FindObject<T>(PersistentCriteriaEvaluationBehavior behavior, CriteriaOperator criteria, bool selectDeleted) => (T)FindObject(behavior, GetClassInfo(typeof(T)), criteria, selectDeleted);
        public object FindObject(Type classType, CriteriaOperator criteria) => FindObject(GetClassInfo(classType), criteria, false);
        public object FindObject(Type classType, CriteriaOperator criteria, bool selectDeleted) => FindObject(GetClassInfo(classType), criteria, selectDeleted);
        public object FindObject(XPClassInfo classInfo, CriteriaOperator criteria) => FindObject(classInfo, criteria, false);
        public object FindObject(XPClassInfo classInfo, CriteriaOperator criteria, bool selectDeleted) =>
            FindObject(PersistentCriteriaEvaluationBehavior.BeforeTransaction, classInfo, criteria, selectDeleted);
        public object FindObject(PersistentCriteriaEvaluationBehavior behavior, Type classType, CriteriaOperator criteria) => FindObject(behavior, GetClassInfo(classType), criteria, false);
        public object FindObject(PersistentCriteriaEvaluationBehavior behavior, Type classType, CriteriaOperator criteria, bool selectDeleted) => FindObject(behavior, GetClassInfo(classType), criteria, selectDeleted);
        public object FindObject(PersistentCriteriaEvaluationBehavior behavior, XPClassInfo classInfo, CriteriaOperator criteria, bool selectDeleted) =>
            LoadQuery(classInfo, criteria, selectDeleted, behavior).FirstOrDefault();

        public ICollection GetObjects(XPClassInfo classInfo, CriteriaOperator criteria, SortingCollection sorting, int topSelectedRecords, bool selectDeleted, bool force)
        {
            IEnumerable<object> list = LoadQuery(classInfo, criteria, selectDeleted, PersistentCriteriaEvaluationBehavior.BeforeTransaction);
            if (sorting != null && sorting.Count > 0) list = sorting.Apply(list, this);
            if (topSelectedRecords > 0) list = list.Take(topSelectedRecords);
            return list.ToList();
        }

        public ICollection GetObjects(XPClassInfo classInfo, CriteriaOperator criteria, SortingCollection sorting, int topSelectedRecords, Generators.CollectionCriteriaPatcher patcher, bool force) =>
            GetObjects(classInfo, GroupOperator.Combine(GroupOperatorType.And, criteria, patcher?.AdditionalCriteria), sorting, topSelectedRecords, patcher != null && patcher.SelectDeleted, force);

        public ICollection GetObjects(XPClassInfo classInfo, CriteriaOperator criteria, SortingCollection sorting, int skipSelectedRecords, int topSelectedRecords, bool selectDeleted, bool force)
        {
            IEnumerable<object> list = GetObjects(classInfo, criteria, sorting, 0, selectDeleted, force).Cast<object>();
            if (skipSelectedRecords > 0) list = list.Skip(skipSelectedRecords);
            if (topSelectedRecords > 0) list = list.Take(topSelectedRecords);
            return list.ToList();
        }

        public ICollection GetObjects(Type classType, CriteriaOperator criteria) => GetObjects(GetClassInfo(classType), criteria, null, 0, false, false);
        public ICollection<T> GetObjects<T>(CriteriaOperator criteria) => GetObjects(GetClassInfo(typeof(T)), criteria, null, 0, false, false).Cast<T>().ToList();
        public ICollection<T> GetObjectsInTransaction<T>(CriteriaOperator criteria) =>
            LoadQuery(GetClassInfo(typeof(T)), criteria, false, PersistentCriteriaEvaluationBehavior.InTransaction).Cast<T>().ToList();
        public ICollection GetObjectsInTransaction(XPClassInfo classInfo, CriteriaOperator criteria, bool selectDeleted) =>
            LoadQuery(classInfo, criteria, selectDeleted, PersistentCriteriaEvaluationBehavior.InTransaction);

        public object Evaluate(Type objectType, CriteriaOperator expression, CriteriaOperator criteria) =>
            Evaluate(GetClassInfo(objectType), expression, criteria);

        public object Evaluate<T>(CriteriaOperator expression, CriteriaOperator criteria) => Evaluate(GetClassInfo(typeof(T)), expression, criteria);

        public object Evaluate(XPClassInfo classInfo, CriteriaOperator expression, CriteriaOperator criteria) =>
            Evaluate(classInfo, expression, criteria, PersistentCriteriaEvaluationBehavior.BeforeTransaction);

        public object Evaluate(XPClassInfo classInfo, CriteriaOperator expression, CriteriaOperator criteria, PersistentCriteriaEvaluationBehavior behavior)
        {
            if (behavior == PersistentCriteriaEvaluationBehavior.BeforeTransaction && TryEvaluateInStore(classInfo, expression, criteria, out var stored))
                return stored;
            var objs = LoadQuery(classInfo, criteria, false, behavior);
            var prev = currentEvaluating;
            currentEvaluating = this;
            try { return CriteriaEvaluator.EvaluateOverSet(expression, objs); }
            finally { currentEvaluating = prev; }
        }

        // "Max(SerialNo)", "Count()" ... over one table with no or simple "Column = value" criteria:
        // the store works it out from the stored rows, without loading the objects
        bool TryEvaluateInStore(XPClassInfo ci, CriteriaOperator expression, CriteriaOperator criteria, out object result)
        {
            result = null;
            if (!(expression is AggregateOperand ag) || !ag.IsTopLevel || !ReferenceEquals(ag.Condition, null)) return false;
            string function;
            switch (ag.AggregateType)
            {
                case Aggregate.Count: function = "COUNT"; break;
                case Aggregate.Max: function = "MAX"; break;
                case Aggregate.Min: function = "MIN"; break;
                case Aggregate.Sum: function = "SUM"; break;
                case Aggregate.Avg: function = "AVG"; break;
                default: return false;
            }
            if (!ci.IsPersistent || ci.TableChain.Count != 1 || ci.KeyProperty == null || ci.KeyProperty.IsStruct) return false;
            var dl = DL;
            if (dl.HasObjectType(ci.TableChain[0])) return false;
            var cols = dl.Columns(ci);
            string column = null;
            if (function != "COUNT" || !ReferenceEquals(ag.AggregatedExpression, null))
            {
                if (!(ag.AggregatedExpression is OperandProperty p)) return false;
                var m = ci.FindMember(p.PropertyName);
                var spec = cols.FirstOrDefault(c => c.Member == m && (c.Kind == ColumnKind.Value || c.Kind == ColumnKind.Key));
                if (spec == null || m.Converter != null) return false;
                var t = Nullable.GetUnderlyingType(m.MemberType) ?? m.MemberType;
                bool numeric = t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte) || t == typeof(decimal) || t == typeof(double) || t == typeof(float);
                if (!numeric && !(t == typeof(DateTime) && (function == "MAX" || function == "MIN"))) return false;
                if (t == typeof(DateTime)) return false; // unset dates are stored as NULL: leave dates to the objects
                column = spec.Name;
            }
            var equals = new List<KeyValuePair<string, object>>();
            if (!CollectEquals(ci, cols, criteria, equals)) return false;
            dl.EnsureClass(ci);
            var gc = cols.FirstOrDefault(c => c.Kind == ColumnKind.GCRecord)?.Name;
            result = Store.SelectAggregate(ci.TableName, function, column, equals, gc);
            if (result != null && function == "COUNT") result = Convert.ToInt32(result);
            return true;
        }

        bool CollectEquals(XPClassInfo ci, List<ColumnSpec> cols, CriteriaOperator criteria, List<KeyValuePair<string, object>> equals)
        {
            switch (criteria)
            {
                case null: return true;
                case GroupOperator g when g.OperatorType == GroupOperatorType.And:
                    return g.Operands.All(o => CollectEquals(ci, cols, o, equals));
                case BinaryOperator b when b.OperatorType == BinaryOperatorType.Equal && b.LeftOperand is OperandProperty p && b.RightOperand is OperandValue v && !(v is OperandParameter):
                    {
                        var m = ci.FindMember(p.PropertyName);
                        var spec = cols.FirstOrDefault(c => c.Member == m && c.Kind != ColumnKind.StructField);
                        if (spec == null || m.Converter != null) return false;
                        object value = v.Value;
                        if (value == null || value is DBNull) return false;
                        if (spec.Kind == ColumnKind.Reference)
                        {
                            var rk = m.ReferenceType.TableMapRoot.KeyProperty ?? m.ReferenceType.KeyProperty;
                            if (rk == null) return false;
                            try { value = XPMemberInfo.ConvertTo(value is PersistentBase pb ? GetKeyValue(pb) : value, rk.MemberType); } catch (Exception) { return false; }
                        }
                        else
                        {
                            var t = Nullable.GetUnderlyingType(m.MemberType) ?? m.MemberType;
                            if (t == typeof(string) || t == typeof(DateTime) || t == typeof(TimeSpan) || t == typeof(bool)) return false; // collation, NULL dates: leave to the objects
                            try { value = ToStorage(m, XPMemberInfo.ConvertTo(value, m.MemberType)); } catch (Exception) { return false; }
                        }
                        equals.Add(new KeyValuePair<string, object>(spec.Name, value));
                        return true;
                    }
            }
            return false;
        }

        public object EvaluateInTransaction(Type objectType, CriteriaOperator expression, CriteriaOperator criteria) =>
            Evaluate(GetClassInfo(objectType), expression, criteria, PersistentCriteriaEvaluationBehavior.InTransaction);

        // ---------------------------------------------------------------- raw SQL (passed straight to the store)
        public SelectedData ExecuteQuery(string sql) => Store.ExecuteQuery(sql, null);
        public SelectedData ExecuteQuery(string sql, QueryParameterCollection parameters) => Store.ExecuteQuery(sql, parameters);
        /// <summary>
        /// The parameter names are dropped and only the values are passed, so the store binds them
        /// by position. XPO pairs each value with its given name.
        /// </summary>
        public SelectedData ExecuteQuery(string sql, string[] parameterNames, object[] parameterValues) =>
            Store.ExecuteQuery(sql, new QueryParameterCollection(parameterValues.Select(v => new OperandValue(v)).ToArray()));
        public object ExecuteScalar(string sql) => Store.ExecuteScalar(sql, null);
        public object ExecuteScalar(string sql, QueryParameterCollection parameters) => Store.ExecuteScalar(sql, parameters);
        public int ExecuteNonQuery(string sql) => Store.ExecuteNonQuery(sql, null);
        public int ExecuteNonQuery(string sql, QueryParameterCollection parameters) => Store.ExecuteNonQuery(sql, parameters);
        public SelectedData ExecuteSproc(string sprocName, params OperandValue[] parameters) => Store.ExecuteSproc(sprocName, parameters);

        public UnitOfWork BeginNestedUnitOfWork() => new NestedUnitOfWork(this);

        protected override void Dispose(bool disposing) { base.Dispose(disposing); }
    }

    public enum LockingOption { None, Optimistic }
    public enum OptimisticLockingReadBehavior { Default, Ignore, ReloadObject, Mixed, ThrowException, MergeCollisionIgnore, MergeCollisionThrowException, MergeCollisionReload }

    /// <summary>A session whose changes are written only by CommitChanges.</summary>
    public partial class UnitOfWork : Session
    {
        public UnitOfWork() { }
        public UnitOfWork(IDataLayer layer, params IDisposable[] disposeOnDisconnect) : base(layer, disposeOnDisconnect) { }
        /// <summary>
        /// The dictionary argument is ignored: this unit of work takes its dictionary from its data
        /// layer or the process default. XPO builds the session on the given dictionary.
        /// </summary>
        public UnitOfWork(XPDictionary dictionary) { }
        public UnitOfWork(IContainer container) : base(container) { }
        protected UnitOfWork(Session parent) : base(parent) { }
        protected override bool AlwaysInTransaction => true;
        public virtual void CommitChanges() => CommitTransaction();
        /// <summary>
        /// Does nothing here, so changed objects keep their in-memory values. XPO's
        /// ReloadChangedObjects reads them again from the data store.
        /// </summary>
        public void ReloadChangedObjects() { }
    }

    /// <summary>A unit of work inside another: shares the parent's objects; its commit hands the changes to the parent, which writes them.</summary>
    public partial class NestedUnitOfWork : UnitOfWork
    {
        // what changed while this unit of work was open, so that its rollback can undo it
        internal sealed class ObjectState
        {
            public List<KeyValuePair<System.Reflection.FieldInfo, object>> Fields = new List<KeyValuePair<System.Reflection.FieldInfo, object>>();
            public Dictionary<string, object> Values;
            public int? GCRecord;
            public bool IsDeleted, WasModified, WasDeleted;
        }
        internal readonly Dictionary<PersistentBase, ObjectState> snapshots = new Dictionary<PersistentBase, ObjectState>();
        internal readonly List<PersistentBase> created = new List<PersistentBase>();
        internal object linksAtStart;

        public NestedUnitOfWork(Session parent) : base(parent) { Root.OpenScope(this); }
        public Session Parent => ParentSession;
        // the objects are the parent's: committing hands the changes over (the parent writes them)
        public override void CommitChanges() => Root.CloseScope(this, false);
        public override void CommitTransaction() => Root.CloseScope(this, false);
        // undoes what was created, changed or deleted while this unit of work was open
        public override void RollbackTransaction() => Root.CloseScope(this, true);
        protected override void Dispose(bool disposing) { Root.CloseScope(this, false); base.Dispose(disposing); }
        /// <summary>
        /// Returns the same instance, because this nested unit of work edits the parent's objects
        /// directly. XPO returns the nested session's own copy of the parent's object.
        /// </summary>
        public T GetNestedObject<T>(T obj) => obj;
        public object GetNestedObject(object obj) => obj;
        /// <summary>
        /// Returns the argument itself. XPO maps a nested session's copy back to the parent
        /// session's instance of that object.
        /// </summary>
        public T GetParentObject<T>(T obj) => obj;
        public object GetParentObject(object obj) => obj;
    }
}

namespace DevExpress.Xpo
{
    public partial class PersistentBase
    {
        /// <summary>Ends the object's current edit: its pending changes stay for the next commit.</summary>
        protected void DoEndEditAction() { }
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

namespace DevExpress.Xpo
{
    public partial class Session
    {
        /// <summary>Runs the SQL with its parameters, given in the order of their names (@p0, @p1…).</summary>
        public SelectedData ExecuteQuery(string sql, QueryParameterCollection parameters, string[] parameterNames)
        {
            // The names are ignored and the values are bound in the order they appear in the
            // collection. XPO binds each value to the name at the same position.
            return ExecuteQuery(sql, parameters);
        }
    }
}
