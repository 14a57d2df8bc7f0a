// Stand-in for the DevExpress ORM's metadata (DevExpress.Xpo.Metadata): class and member infos read
// from the persistent classes by reflection, and the mapping to tables and columns.
// Written from this project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using DevExpress.Data.Filtering;

namespace DevExpress.Xpo.Metadata
{
    public abstract partial class ValueConverter
    {
        public abstract Type StorageType { get; }
        public abstract object ConvertToStorageType(object value);
        public abstract object ConvertFromStorageType(object value);
    }

    /// <summary>Stores an Image as its PNG bytes.</summary>
    public partial class ImageValueConverter : ValueConverter
    {
        public override Type StorageType => typeof(byte[]);
        public override object ConvertToStorageType(object value)
        {
            if (!(value is System.Drawing.Image img)) return null;
            using (var ms = new System.IO.MemoryStream())
            {
                img.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                return ms.ToArray();
            }
        }
        public override object ConvertFromStorageType(object value)
        {
            if (!(value is byte[] bytes) || bytes.Length == 0) return null;
            try { return System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes)); }
            catch (Exception) { return null; }
        }
    }

    public partial class EnumsConverter : ValueConverter
    {
        readonly Type enumType;
        public EnumsConverter(Type enumType) { this.enumType = enumType; }
        public override Type StorageType => typeof(int);
        public override object ConvertToStorageType(object value) => value == null ? null : (object)Convert.ToInt32(value);
        public override object ConvertFromStorageType(object value) => value == null || value is DBNull ? null : Enum.ToObject(enumType, Convert.ToInt64(value));
    }

    /// <summary>The set of class infos (one per persistent class).</summary>
    public partial class XPDictionary
    {
        readonly Dictionary<Type, XPClassInfo> classes = new Dictionary<Type, XPClassInfo>();
        static List<Type> allPersistentTypes;
        static readonly object sync = new object();

        public XPClassInfo GetClassInfo(Type classType)
        {
            if (classType == null) return null;
            lock (sync)
            {
                if (!classes.TryGetValue(classType, out var ci))
                {
                    ci = new XPClassInfo(this, classType);
                    classes[classType] = ci;
                }
                return ci;
            }
        }

        public XPClassInfo GetClassInfo(object theObject) => theObject == null ? null : GetClassInfo(theObject.GetType());

        public XPClassInfo QueryClassInfo(Type classType) => classType != null && typeof(PersistentBase).IsAssignableFrom(classType) ? GetClassInfo(classType) : null;

        /// <summary>
        /// The assemblyName argument is ignored in this stub: the class is looked up by name among
        /// the persistent types in the loaded assemblies, trying the full name first, then the
        /// short name, then the short name ignoring case. XPO matches on both the assembly name and
        /// the class name. A name that is not found gives null here.
        /// </summary>
        public XPClassInfo GetClassInfo(string assemblyName, string className)
        {
            var t = FindType(className);
            return t == null ? null : GetClassInfo(t);
        }

        /// <summary>
        /// In XPO, QueryClassInfo is the variant of GetClassInfo that does not throw. In this stub
        /// the two are the same call, so neither throws, and an unknown class gives null from both.
        /// </summary>
        public XPClassInfo QueryClassInfo(string assemblyName, string className) => GetClassInfo(assemblyName, className);

        public ICollection Classes { get { lock (sync) return classes.Values.ToList(); } }

        public void CollectClassInfos(params Assembly[] assemblies)
        {
            foreach (var a in assemblies)
                foreach (var t in SafeTypes(a))
                    if (typeof(PersistentBase).IsAssignableFrom(t)) GetClassInfo(t);
        }

        public XPClassInfo[] CollectClassInfos(IEnumerable<Type> types) => types.Select(GetClassInfo).ToArray();

        internal static IEnumerable<Type> SafeTypes(Assembly a)
        {
            try { return a.GetTypes(); }
            catch (ReflectionTypeLoadException e) { return e.Types.Where(t => t != null); }
            catch (Exception) { return new Type[0]; }
        }

        /// <summary>Every class deriving from PersistentBase in the loaded assemblies.</summary>
        internal static List<Type> AllPersistentTypes()
        {
            lock (sync)
            {
                var asms = AppDomain.CurrentDomain.GetAssemblies();
                if (allPersistentTypes == null || loadedAssemblyCount != asms.Length)
                {
                    loadedAssemblyCount = asms.Length;
                    allPersistentTypes = asms.Where(a => !a.IsDynamic).SelectMany(SafeTypes)
                        .Where(t => t.IsClass && typeof(PersistentBase).IsAssignableFrom(t)).ToList();
                }
                return allPersistentTypes;
            }
        }
        static int loadedAssemblyCount;

        /// <summary>Finds a persistent class by its short or full name (free joins name classes so).</summary>
        public static Type FindType(string name)
        {
            if (string.IsNullOrEmpty(name)) return null;
            var all = AllPersistentTypes();
            return all.FirstOrDefault(t => t.FullName == name)
                ?? all.FirstOrDefault(t => t.Name == name)
                ?? all.FirstOrDefault(t => string.Equals(t.Name, name, StringComparison.OrdinalIgnoreCase));
        }
    }

    public partial class ReflectionDictionary : XPDictionary
    {
        public ReflectionDictionary() { }
    }

    /// <summary>Metadata of one persistent class.</summary>
    public partial class XPClassInfo
    {
        readonly XPDictionary dictionary;
        readonly Type classType;
        List<XPMemberInfo> ownMembers;
        List<XPMemberInfo> allMembers;

        internal XPClassInfo(XPDictionary dictionary, Type classType)
        {
            this.dictionary = dictionary;
            this.classType = classType;
        }

        public XPDictionary Dictionary => dictionary;
        public Type ClassType => classType;
        public string FullName => classType.FullName;
        public string ClassName => classType.Name;
        public string AssemblyName => classType.Assembly.GetName().Name;
        public override string ToString() => FullName;

        /// <summary>True for a class that has its own table (not NonPersistent, not one of the ORM's base classes).</summary>
        bool? isPersistent;
        public bool IsPersistent => isPersistent ?? (isPersistent = ComputeIsPersistent()).Value;

        bool ComputeIsPersistent()
        {
            {
                if (!typeof(PersistentBase).IsAssignableFrom(classType)) return false;
                if (IsFrameworkBase(classType)) return false;
                return !classType.GetCustomAttributes(typeof(NonPersistentAttribute), false).Any();
            }
        }

        static bool IsFrameworkBase(Type t) =>
            t == typeof(PersistentBase) || t == typeof(XPBaseObject) || t == typeof(XPCustomObject) ||
            t == typeof(XPObject) || t == typeof(XPLiteObject) || t.FullName == "DevExpress.Persistent.BaseImpl.BaseObject";

        public XPClassInfo BaseClass
        {
            get
            {
                var b = classType.BaseType;
                return b != null && typeof(PersistentBase).IsAssignableFrom(b) ? dictionary.GetClassInfo(b) : null;
            }
        }

        /// <summary>Nearest ancestor with a table of its own.</summary>
        public XPClassInfo PersistentBaseClass
        {
            get
            {
                for (var b = BaseClass; b != null; b = b.BaseClass)
                    if (b.IsPersistent) return b;
                return null;
            }
        }

        /// <summary>Topmost class with a table: holds GCRecord, OptimisticLockField and ObjectType.</summary>
        XPClassInfo tableMapRoot;
        public XPClassInfo TableMapRoot => tableMapRoot ?? (tableMapRoot = ComputeRoot());

        XPClassInfo ComputeRoot()
        {
            {
                XPClassInfo root = IsPersistent ? this : null;
                for (var b = PersistentBaseClass; b != null; b = b.PersistentBaseClass) root = b;
                return root ?? this;
            }
        }

        /// <summary>Classes with tables from the root down to this class.</summary>
        List<XPClassInfo> tableChain;
        public List<XPClassInfo> TableChain => tableChain ?? (tableChain = ComputeChain());

        List<XPClassInfo> ComputeChain()
        {
            {
                var chain = new List<XPClassInfo>();
                for (var c = this; c != null; c = c.BaseClass) if (c.IsPersistent) chain.Insert(0, c);
                if (chain.Count == 0) chain.Add(this);
                return chain;
            }
        }

        string tableName;
        public string TableName => tableName ?? (tableName = ComputeTableName());

        string ComputeTableName()
        {
            {
                var pa = (PersistentAttribute)classType.GetCustomAttributes(typeof(PersistentAttribute), false).FirstOrDefault();
                return !string.IsNullOrEmpty(pa?.MapTo) ? pa.MapTo : classType.Name;
            }
        }

        public bool IsAbstract => classType.IsAbstract;

        public bool IsAssignableTo(XPClassInfo other) => other != null && other.classType.IsAssignableFrom(classType);

        /// <summary>Persistent classes (with tables) deriving from this one, found in the loaded assemblies.</summary>
        public IEnumerable<XPClassInfo> PersistentDescendants =>
            XPDictionary.AllPersistentTypes().Where(t => t != classType && classType.IsAssignableFrom(t))
                .Select(t => dictionary.GetClassInfo(t)).Where(c => c.IsPersistent);

        public bool HasDescendants => PersistentDescendants.Any();

        bool HasAttr<T>() where T : Attribute => classType.GetCustomAttributes(typeof(T), true).Any();

        /// <summary>Deleting sets GCRecord instead of removing the row (off for XPLiteObject and XPObjectType).</summary>
        public bool IsGCRecordObject
        {
            get
            {
                var a = (DeferredDeletionAttribute)classType.GetCustomAttributes(typeof(DeferredDeletionAttribute), true).FirstOrDefault();
                if (a != null) return a.Enabled;
                return typeof(XPCustomObject).IsAssignableFrom(classType);
            }
        }

        public bool OptimisticLocking
        {
            get
            {
                var a = (OptimisticLockingAttribute)classType.GetCustomAttributes(typeof(OptimisticLockingAttribute), true).FirstOrDefault();
                if (a != null) return a.Enabled;
                return typeof(XPCustomObject).IsAssignableFrom(classType);
            }
        }

        /// <summary>Members declared by this class that are stored in its table, plus those of non-persistent ancestors above it.</summary>
        public List<XPMemberInfo> OwnMembers
        {
            get
            {
                if (ownMembers != null) return ownMembers;
                var list = new List<XPMemberInfo>();
                var chainTypes = new List<Type> { classType };
                if (IsPersistent)
                {
                    // non-persistent ancestors up to the next persistent one hand their members down to this table
                    for (var b = BaseClass; b != null && !b.IsPersistent; b = b.BaseClass) chainTypes.Add(b.classType);
                }
                foreach (var t in chainTypes) list.AddRange(ReadMembers(t));
                ownMembers = list;
                return list;
            }
        }

        IEnumerable<XPMemberInfo> ReadMembers(Type t)
        {
            const BindingFlags flags = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.DeclaredOnly;
            foreach (var p in t.GetProperties(flags))
            {
                if (p.GetIndexParameters().Length > 0) continue;
                var getter = p.GetGetMethod(true);
                if (getter == null) continue;
                bool isPublic = getter.IsPublic;
                bool hasPersistent = p.IsDefined(typeof(PersistentAttribute), true);
                if (!isPublic && !hasPersistent) continue;
                if (getter.IsVirtual && getter.GetBaseDefinition() != getter) continue; // overrides: declared higher up
                var m = new XPMemberInfo(this, p, null);
                if (m.Kind != XPMemberKind.Skip) yield return m;
            }
            foreach (var f in t.GetFields(flags))
            {
                if (f.IsDefined(typeof(System.Runtime.CompilerServices.CompilerGeneratedAttribute), false)) continue;
                bool hasPersistent = f.IsDefined(typeof(PersistentAttribute), true);
                if (!f.IsPublic && !hasPersistent) continue;
                if (f.IsInitOnly || f.IsLiteral) continue;
                var m = new XPMemberInfo(this, null, f);
                if (m.Kind != XPMemberKind.Skip) yield return m;
            }
        }

        /// <summary>All members of the class and its ancestors.</summary>
        public IList<XPMemberInfo> Members
        {
            get
            {
                if (allMembers != null) return allMembers;
                var list = new List<XPMemberInfo>();
                for (var c = this; c != null; c = c.BaseClass)
                    foreach (var m in c.ReadMembersCached())
                        if (!list.Any(x => x.Name == m.Name)) list.Add(m);
                allMembers = list;
                return list;
            }
        }

        List<XPMemberInfo> declared;
        List<XPMemberInfo> ReadMembersCached() => declared ?? (declared = ReadMembers(classType).ToList());

        public IEnumerable<XPMemberInfo> PersistentProperties => Members.Where(m => m.IsPersistent);
        public IEnumerable<XPMemberInfo> CollectionProperties => Members.Where(m => m.IsCollection);
        public IEnumerable<XPMemberInfo> AssociationListProperties => Members.Where(m => m.IsAssociationList);
        public IEnumerable<XPMemberInfo> ObjectProperties => Members.Where(m => m.ReferenceType != null && m.IsPersistent);

        XPMemberInfo keyProperty;
        public XPMemberInfo KeyProperty => keyProperty ?? (keyProperty = ComputeKey());

        XPMemberInfo ComputeKey()
        {
            {
                var k = Members.FirstOrDefault(m => m.IsKey);
                if (k != null) return k;
                return Members.FirstOrDefault(m => m.Name == "Oid" && m.IsPersistent)
                    ?? Members.FirstOrDefault(m => string.Equals(m.Name, "Oid", StringComparison.OrdinalIgnoreCase));
            }
        }

        /// <summary>
        /// XPO looks a member up by its exact name. This stub is looser: if no exact match exists,
        /// it retries ignoring case, and then tries the column name of a persistent member. As a
        /// result, a name that XPO would not find can still return a member here.
        /// </summary>
        public XPMemberInfo FindMember(string memberName)
        {
            if (memberName == null) return null;
            return Members.FirstOrDefault(m => m.Name == memberName)
                ?? Members.FirstOrDefault(m => string.Equals(m.Name, memberName, StringComparison.OrdinalIgnoreCase))
                ?? Members.FirstOrDefault(m => m.MappingField == memberName && m.IsPersistent);
        }

        public XPMemberInfo GetMember(string memberName)
        {
            var m = FindMember(memberName);
            // XPO reports a missing member with its own PropertyMissingException. This stub throws
            // InvalidOperationException instead, so code that catches XPO's exception type will
            // not catch this one.
            if (m == null) throw new InvalidOperationException("Member '" + memberName + "' not found in " + FullName);
            return m;
        }

        public object CreateNewObject(Session session) => Activator.CreateInstance(classType, session);

        public object GetId(object theObject) => KeyProperty?.GetValue(theObject);

        public Attribute FindAttributeInfo(Type attributeType) => (Attribute)classType.GetCustomAttributes(attributeType, true).FirstOrDefault();

        public bool HasAttribute(Type attributeType) => classType.IsDefined(attributeType, true);
    }

    public enum XPMemberKind { Skip, Value, Reference, Struct, Collection, ManyToMany, Alias, Other }

    /// <summary>Metadata of one member (property or field) of a persistent class.</summary>
    public partial class XPMemberInfo
    {
        readonly XPClassInfo owner;
        readonly PropertyInfo property;
        readonly FieldInfo fieldInfo;
        readonly Type memberType;
        XPMemberKind kind;

        internal XPMemberInfo(XPClassInfo owner, PropertyInfo property, FieldInfo fieldInfo)
        {
            this.owner = owner; this.property = property; this.fieldInfo = fieldInfo;
            memberType = property != null ? property.PropertyType : fieldInfo.FieldType;
            kind = Classify();
        }

        MemberInfo Member => (MemberInfo)property ?? fieldInfo;
        readonly Dictionary<Type, Attribute> attrCache = new Dictionary<Type, Attribute>();
        T Attr<T>() where T : Attribute
        {
            lock (attrCache)
            {
                if (!attrCache.TryGetValue(typeof(T), out var a))
                    attrCache[typeof(T)] = a = (T)Member.GetCustomAttributes(typeof(T), true).FirstOrDefault();
                return (T)a;
            }
        }

        public XPClassInfo Owner => owner;
        public string Name => Member.Name;
        public Type MemberType => memberType;
        public XPMemberKind Kind => kind;
        public override string ToString() => owner.ClassName + "." + Name;

        internal static bool IsSimpleType(Type t)
        {
            t = Nullable.GetUnderlyingType(t) ?? t;
            return t.IsPrimitive || t.IsEnum || t == typeof(string) || t == typeof(decimal) || t == typeof(DateTime) ||
                   t == typeof(Guid) || t == typeof(TimeSpan) || t == typeof(byte[]) || t == typeof(char[]) ||
                   typeof(System.Drawing.Image).IsAssignableFrom(t) || t == typeof(DateTimeOffset);
        }

        XPMemberKind Classify()
        {
            if (Member.IsDefined(typeof(NonPersistentAttribute), true))
            {
                if (Attr<PersistentAliasAttribute>() != null) return XPMemberKind.Alias;
                return IsCollectionType(memberType) && Attr<AssociationAttribute>() != null ? XPMemberKind.Collection : XPMemberKind.Other;
            }
            if (Attr<PersistentAliasAttribute>() != null) return XPMemberKind.Alias;
            bool writable = fieldInfo != null || (property.GetSetMethod(true) != null);
            bool explicitPersistent = Member.IsDefined(typeof(PersistentAttribute), true);
            if (IsCollectionType(memberType))
                return Attr<AssociationAttribute>() != null ? XPMemberKind.Collection : XPMemberKind.Other;
            if (!writable && !explicitPersistent) return XPMemberKind.Other;
            if (typeof(PersistentBase).IsAssignableFrom(memberType)) return XPMemberKind.Reference;
            if (IsSimpleType(memberType)) return XPMemberKind.Value;
            if (memberType.IsValueType && !memberType.IsPrimitive && explicitPersistent) return XPMemberKind.Struct;
            if (Attr<ValueConverterAttribute>() != null) return XPMemberKind.Value;
            return XPMemberKind.Other;
        }

        bool HasBackingField() => FindBackingField() != null;

        FieldInfo backing;
        FieldInfo FindBackingField()
        {
            if (backing != null) return backing;
            var pa = Attr<PersistentAttribute>();
            var names = new List<string>();
            if (!string.IsNullOrEmpty(pa?.MapTo)) names.Add(pa.MapTo);
            names.Add(Name); names.Add("_" + Name); names.Add("f" + Name); names.Add("m_" + Name);
            for (var t = owner.ClassType; t != null; t = t.BaseType)
                foreach (var n in names)
                {
                    var f = t.GetField(n, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.IgnoreCase | BindingFlags.DeclaredOnly);
                    if (f != null && f.FieldType == memberType) return backing = f;
                }
            return null;
        }

        internal static bool IsCollectionType(Type t) =>
            t != typeof(string) && t != typeof(byte[]) && typeof(XPBaseCollection).IsAssignableFrom(t);

        public bool IsPersistent => kind == XPMemberKind.Value || kind == XPMemberKind.Reference || kind == XPMemberKind.Struct;
        public bool IsCollection => kind == XPMemberKind.Collection;
        public bool IsAssociationList => kind == XPMemberKind.Collection;
        public bool IsAssociation => Attr<AssociationAttribute>() != null;
        public bool IsAggregated => Attr<AggregatedAttribute>() != null;
        public bool IsDelayed => Attr<DelayedAttribute>() != null;
        public bool IsAliased => kind == XPMemberKind.Alias;
        public bool IsStruct => kind == XPMemberKind.Struct;
        public bool IsReadOnly => property != null && property.GetSetMethod(true) == null;
        public bool IsPublic => property != null ? property.GetGetMethod(true).IsPublic : fieldInfo.IsPublic;

        public bool IsKey => Attr<KeyAttribute>() != null;
        public bool IsAutoGenerate
        {
            get
            {
                var k = Attr<KeyAttribute>();
                if (k != null) return k.AutoGenerate;
                return false;
            }
        }
        public bool IsIdentity => IsKey && IsAutoGenerate && (memberType == typeof(int) || memberType == typeof(long));

        public string AssociationName => Attr<AssociationAttribute>()?.Name;
        public string AliasExpression => Attr<PersistentAliasAttribute>()?.AliasExpression;
        public bool UseAssociationNameAsIntermediateTableName => Attr<AssociationAttribute>()?.UseAssociationNameAsIntermediateTableName ?? false;

        /// <summary>Column name: the Persistent("name") or the member name.</summary>
        public string MappingField
        {
            get
            {
                var pa = Attr<PersistentAttribute>();
                return !string.IsNullOrEmpty(pa?.MapTo) ? pa.MapTo : Name;
            }
        }

        public int MappingFieldSize
        {
            get
            {
                var s = Attr<SizeAttribute>();
                return s?.Size ?? SizeAttribute.DefaultStringMappingFieldSize;
            }
        }

        public string MappingFieldDBType => Attr<DbTypeAttribute>()?.DbColumnTypeName;

        public ValueConverter Converter
        {
            get
            {
                var vc = Attr<ValueConverterAttribute>();
                if (vc != null) return vc.Converter;
                if (typeof(System.Drawing.Image).IsAssignableFrom(memberType)) return new ImageValueConverter();
                return null;
            }
        }

        /// <summary>Referenced class for object references (or the element class for collections).</summary>
        public XPClassInfo ReferenceType => kind == XPMemberKind.Reference ? owner.Dictionary.GetClassInfo(memberType) : null;

        public XPClassInfo CollectionElementType
        {
            get
            {
                if (kind != XPMemberKind.Collection) return null;
                var at = Attr<AssociationAttribute>();
                if (at?.ElementType != null) return owner.Dictionary.GetClassInfo(at.ElementType);
                for (var t = memberType; t != null; t = t.BaseType)
                    if (t.IsGenericType && t.GetGenericTypeDefinition() == typeof(XPCollection<>))
                        return owner.Dictionary.GetClassInfo(t.GetGenericArguments()[0]);
                return null;
            }
        }

        /// <summary>The member at the other end of the association (a reference or a collection).</summary>
        XPMemberInfo associated;
        bool associatedDone;
        public XPMemberInfo GetAssociatedMember()
        {
            if (!associatedDone) { associated = FindAssociatedMember(); associatedDone = true; }
            return associated;
        }

        XPMemberInfo FindAssociatedMember()
        {
            var name = AssociationName;
            if (name == null) return null;
            XPClassInfo other = kind == XPMemberKind.Collection ? CollectionElementType : ReferenceType;
            if (other == null) return null;
            return other.Members.FirstOrDefault(m => m != this && m.AssociationName == name &&
                (m.kind == XPMemberKind.Collection ? m.CollectionElementType != null && m.CollectionElementType.ClassType.IsAssignableFrom(owner.ClassType)
                                                  : m.memberType.IsAssignableFrom(owner.ClassType)))
                ?? other.Members.FirstOrDefault(m => m != this && m.AssociationName == name);
        }

        public bool IsManyToMany => kind == XPMemberKind.Collection && GetAssociatedMember()?.IsCollection == true;

        /// <summary>Intermediate table of a many-to-many association, e.g. WorkPeriodWorkPeriods_WorkingTableWorkingTables.</summary>
        public string IntermediateTableName
        {
            get
            {
                var other = GetAssociatedMember();
                if (UseAssociationNameAsIntermediateTableName || other?.UseAssociationNameAsIntermediateTableName == true) return AssociationName;
                var a = CollectionElementType.ClassName + Name;
                var b = other.CollectionElementType.ClassName + other.Name;
                return string.Compare(a, b, StringComparison.OrdinalIgnoreCase) >= 0 ? a + "_" + b : b + "_" + a;
            }
        }

        /// <summary>Members of a struct (XPLiteObject struct keys): columns named by the struct fieldInfo's Persistent name or fieldInfo name.</summary>
        public IEnumerable<FieldInfo> StructFields =>
            kind == XPMemberKind.Struct ? memberType.GetFields(BindingFlags.Public | BindingFlags.Instance | BindingFlags.NonPublic).Where(f => !f.IsDefined(typeof(NonPersistentAttribute), true)) : Enumerable.Empty<FieldInfo>();

        public static string StructFieldColumn(FieldInfo f)
        {
            var pa = (PersistentAttribute)f.GetCustomAttributes(typeof(PersistentAttribute), true).FirstOrDefault();
            return !string.IsNullOrEmpty(pa?.MapTo) ? pa.MapTo : f.Name;
        }

        public bool CanWrite => fieldInfo != null || property.GetSetMethod(true) != null || FindBackingField() != null;

        public object GetValue(object theObject)
        {
            if (theObject == null) return null;
            try { return property != null ? property.GetValue(theObject, null) : fieldInfo.GetValue(theObject); }
            catch (TargetInvocationException e) when (e.InnerException != null)
            {
                System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                throw;
            }
        }

        public void SetValue(object theObject, object theValue)
        {
            if (theValue is DBNull) theValue = null;
            theValue = ConvertTo(theValue, memberType);
            if (fieldInfo != null) { fieldInfo.SetValue(theObject, theValue); return; }
            var setter = property.GetSetMethod(true);
            if (setter != null)
            {
                try { setter.Invoke(theObject, new[] { theValue }); }
                catch (TargetInvocationException e) when (e.InnerException != null)
                {
                    System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                }
                return;
            }
            var bf = FindBackingField();
            if (bf != null) bf.SetValue(theObject, theValue);
        }

        /// <summary>Writes straight to a fieldInfo when there is one (used for keys).</summary>
        internal void SetValueDirect(object theObject, object theValue)
        {
            theValue = ConvertTo(theValue is DBNull ? null : theValue, memberType);
            if (fieldInfo != null) { fieldInfo.SetValue(theObject, theValue); return; }
            var bf = FindBackingField();
            if (bf != null) { bf.SetValue(theObject, theValue); return; }
            SetValue(theObject, theValue);
        }

        public static object ConvertTo(object value, Type type)
        {
            if (value == null || value is DBNull)
                return type.IsValueType && Nullable.GetUnderlyingType(type) == null ? Activator.CreateInstance(type) : null;
            var t = Nullable.GetUnderlyingType(type) ?? type;
            if (t.IsInstanceOfType(value)) return value;
            if (t.IsEnum)
            {
                if (value is string es) return Enum.Parse(t, es, true);
                return Enum.ToObject(t, Convert.ToInt64(value));
            }
            if (t == typeof(Guid))
            {
                if (value is string gs) return new Guid(gs);
                if (value is byte[] gb) return new Guid(gb);
            }
            if (t == typeof(TimeSpan))
            {
                if (value is string ts) return TimeSpan.Parse(ts);
                if (value is DateTime dt) return dt.TimeOfDay;
                if (value is long || value is int) return TimeSpan.FromTicks(Convert.ToInt64(value));
                return TimeSpan.FromDays(Convert.ToDouble(value));
            }
            if (t == typeof(DateTime) && value is string ds) return DateTime.Parse(ds, System.Globalization.CultureInfo.InvariantCulture);
            if (t == typeof(bool) && value is string bs) return bs == "1" || string.Equals(bs, "true", StringComparison.OrdinalIgnoreCase);
            if (t == typeof(string)) return Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture);
            if (value is IConvertible && typeof(IConvertible).IsAssignableFrom(t))
                return Convert.ChangeType(value, t, System.Globalization.CultureInfo.InvariantCulture);
            return value;
        }

        public Attribute FindAttributeInfo(Type attributeType) => (Attribute)Member.GetCustomAttributes(attributeType, true).FirstOrDefault();
        public bool HasAttribute(Type attributeType) => Member.IsDefined(attributeType, true);
    }
}

namespace DevExpress.Xpo.Metadata.Helpers
{
    /// <summary>Type ids of persistent classes (the XPObjectType table).</summary>
    public partial class ObjectTypesManager
    {
        internal ObjectTypesManager(Session session) { Session = session; }
        public Session Session { get; }
    }
}
