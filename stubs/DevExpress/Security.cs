// Stand-in for the security system of DevExpress (DevExpress.ExpressApp.Security and its Strategy
// and ClientServer namespaces), written from this project's calls: users and roles stored through
// the ORM, logon that checks the password, and permission requests answered by the registered
// processors.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using DevExpress.Data.Filtering;
using DevExpress.ExpressApp.Security.Strategy;
using DevExpress.Xpo;

namespace DevExpress.ExpressApp.Security
{
    public partial interface IOperationPermission { string Operation { get; } }
    public partial interface IPermissionRequest { object GetHashObject(); }
    public partial interface IPermissionRequestProcessor { bool IsGranted(IPermissionRequest permissionRequest); }
    public partial interface IPermissionDictionary
    {
        T FindFirst<T>() where T : IOperationPermission;
        IEnumerable<T> GetPermissions<T>() where T : IOperationPermission;
    }
    public partial class TypeOperationPermission : IOperationPermission
    {
        public TypeOperationPermission(Type objectType, string operation) { ObjectType = objectType; Operation = operation; }
        public Type ObjectType { get; private set; }
        public string Operation { get; private set; }
    }
    public partial class PermissionDictionary : IPermissionDictionary
    {
        readonly List<IOperationPermission> list;
        public PermissionDictionary(IEnumerable<IOperationPermission> permissions) { list = permissions.ToList(); }
        public T FindFirst<T>() where T : IOperationPermission { return list.OfType<T>().FirstOrDefault(); }
        public IEnumerable<T> GetPermissions<T>() where T : IOperationPermission { return list.OfType<T>(); }
    }
    public abstract partial class PermissionRequestProcessorBase<T> : IPermissionRequestProcessor where T : IPermissionRequest
    {
        public abstract bool IsGranted(T permissionRequest);
        bool IPermissionRequestProcessor.IsGranted(IPermissionRequest permissionRequest) { return IsGranted((T)permissionRequest); }
    }
    public partial class CustomizeRequestProcessorsEventArgs : EventArgs
    {
        public CustomizeRequestProcessorsEventArgs(Dictionary<Type, IPermissionRequestProcessor> processors, IPermissionDictionary permissions) { Processors = processors; Permissions = permissions; }
        public Dictionary<Type, IPermissionRequestProcessor> Processors { get; private set; }
        public IPermissionDictionary Permissions { get; private set; }
    }
    public static partial class SecurityOperations
    {
        public const string Read = "Read"; public const string Write = "Write"; public const string Create = "Create";
        public const string Delete = "Delete"; public const string Navigate = "Navigate";
    }

    public partial class SecurityModule : ModuleBase { }

    public partial class AuthenticationStandardLogonParameters : INotifyPropertyChanged
    {
        string userName; string password;
        public AuthenticationStandardLogonParameters() { }
        public AuthenticationStandardLogonParameters(string userName, string password) { this.userName = userName; this.password = password; }
        public string UserName { get { return userName; } set { userName = value; Raise("UserName"); } }
        [PasswordPropertyText(true)]
        public string Password { get { return password; } set { password = value; Raise("Password"); } }
        public event PropertyChangedEventHandler PropertyChanged;
        void Raise(string n) { if (PropertyChanged != null) PropertyChanged(this, new PropertyChangedEventArgs(n)); }
    }

    public partial class AuthenticationFailedException : Exception { public AuthenticationFailedException(string message) : base(message) { } }

    public abstract partial class AuthenticationBase
    {
        public Type LogonParametersType { get; set; } = typeof(AuthenticationStandardLogonParameters);
        public Type UserType { get; set; }
        object logonParameters;
        public virtual object LogonParameters { get { return logonParameters ?? (logonParameters = Activator.CreateInstance(LogonParametersType)); } }
        public virtual void SetLogonParameters(object parameters) { logonParameters = parameters; }
        public virtual void ClearSecuredLogonParameters() { var p = logonParameters as AuthenticationStandardLogonParameters; if (p != null) p.Password = ""; }
        public abstract object Authenticate(IObjectSpace objectSpace);
        public virtual bool AskLogonParametersViaUI { get { return true; } }
        public virtual bool IsLogoffEnabled { get { return true; } }
        public virtual void Logoff() { }
        public virtual IList<Type> GetBusinessClasses() { return new List<Type> { LogonParametersType }; }
    }
    public partial class AuthenticationStandard : AuthenticationBase
    {
        public AuthenticationStandard() { }
        public AuthenticationStandard(Type userType, Type logonParametersType) { UserType = userType; LogonParametersType = logonParametersType; }
        /// <summary>Finds the active user by name and checks the password against the stored hash.</summary>
        public override object Authenticate(IObjectSpace objectSpace)
        {
            var p = LogonParameters as AuthenticationStandardLogonParameters;
            if (p == null) throw new ArgumentException("The logon parameters are not standard logon parameters.");
            if (string.IsNullOrEmpty(p.UserName)) throw new ArgumentException("The user name must not be empty.");
            var type = UserType ?? typeof(SecuritySystemUser);
            var user = objectSpace.FindObject(type, new BinaryOperator("UserName", p.UserName)) as SecuritySystemUser;
            if (user == null || !user.ComparePassword(p.Password))
                throw new AuthenticationFailedException("Login failed for '" + p.UserName + "'. Make sure your user name is correct and retype the password in the correct case.");
            if (!user.IsActive) throw new AuthenticationFailedException("The user '" + p.UserName + "' is not active.");
            return user;
        }
    }

    public partial class SecurityStrategyBase : Component, ISecurityStrategyBase
    {
        public AuthenticationBase Authentication { get; set; }
        public Type UserType { get; set; } = typeof(SecuritySystemUser);
        public Type RoleType { get; set; } = typeof(SecuritySystemRole);
        public object User { get; protected set; }
        public object UserId { get { var u = User as SecuritySystemUser; return u == null ? null : (object)u.Oid; } }
        public string UserName { get { var u = User as SecuritySystemUser; return u == null ? "" : u.UserName; } }
        public object LogonParameters { get { return Authentication == null ? null : Authentication.LogonParameters; } }
        public event EventHandler<CustomizeRequestProcessorsEventArgs> CustomizeRequestProcessors;
        public virtual void Logon(IObjectSpace objectSpace)
        {
            if (Authentication.UserType == null) Authentication.UserType = UserType;
            User = Authentication.Authenticate(objectSpace);
            SecuritySystem.SetInstance(this);
        }
        public virtual void Logoff() { User = null; if (Authentication != null) Authentication.Logoff(); }
        /// <summary>Administrators may do anything; other requests go to the processor registered for their type.</summary>
        public virtual bool IsGranted(IPermissionRequest request)
        {
            // This stub builds the permission dictionary and processors again on every call and
            // raises CustomizeRequestProcessors each time. The library sets up its processors when
            // the user logs on, not per request.
            var user = User as SecuritySystemUser;
            if (user == null) return false;
            var roles = user.Roles.Cast<SecuritySystemRole>().ToList();
            if (roles.Any(r => r.IsAdministrative)) return true;
            var permissions = new PermissionDictionary(roles.SelectMany(r => r.GetPermissions()));
            var processors = new Dictionary<Type, IPermissionRequestProcessor>();
            processors[typeof(ClientPermissionRequest)] = new ClientPermissionRequestProcessor(permissions);
            var args = new CustomizeRequestProcessorsEventArgs(processors, permissions);
            if (CustomizeRequestProcessors != null) CustomizeRequestProcessors(this, args);
            IPermissionRequestProcessor processor;
            if (request != null && processors.TryGetValue(request.GetType(), out processor)) return processor.IsGranted(request);
            return false;
        }
    }
    public partial class SecurityStrategyComplex : SecurityStrategyBase
    {
        public SecurityStrategyComplex() { }
        public SecurityStrategyComplex(Type userType, Type roleType, AuthenticationBase authentication) { UserType = userType; RoleType = roleType; Authentication = authentication; }
        /// <summary>
        /// In this stub AllowAnonymousAccess and NewUserRoleName are only stored and change
        /// nothing. In the library, AllowAnonymousAccess lets the application run without a
        /// logged-on user.
        /// </summary>
        public bool AllowAnonymousAccess { get; set; }
        public string NewUserRoleName { get; set; }
    }
}

namespace DevExpress.ExpressApp.Security.Strategy
{
    public static partial class PasswordCryptographer
    {
        /// <summary>
        /// This stub hashes with plain SHA-256 and no salt, so equal passwords always give equal
        /// stored strings. The library stores a salted hash instead, which gives different stored
        /// strings for the same password.
        /// </summary>
        public static string Hash(string password)
        {
            if (string.IsNullOrEmpty(password)) return null;
            using (var sha = SHA256.Create()) return Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes(password)));
        }
    }

    /// <summary>The stored user: name, password hash and state; its table is its descendant's.</summary>
    [NonPersistent]
    public partial class SecuritySystemUserBase : DevExpress.Persistent.BaseImpl.BaseObject
    {
        public SecuritySystemUserBase(Session session) : base(session) { }
        string userName; string storedPassword; bool isActive = true; bool changePasswordOnFirstLogon;
        public string UserName { get { return userName; } set { SetPropertyValue("UserName", ref userName, value); } }
        [Browsable(false), Size(SizeAttribute.Unlimited)]
        public string StoredPassword { get { return storedPassword; } set { SetPropertyValue("StoredPassword", ref storedPassword, value); } }
        public bool IsActive { get { return isActive; } set { SetPropertyValue("IsActive", ref isActive, value); } }
        public bool ChangePasswordOnFirstLogon { get { return changePasswordOnFirstLogon; } set { SetPropertyValue("ChangePasswordOnFirstLogon", ref changePasswordOnFirstLogon, value); } }
        public void SetPassword(string password) { StoredPassword = PasswordCryptographer.Hash(password); }
        public bool ComparePassword(string password) { return PasswordCryptographer.Hash(password) == (string.IsNullOrEmpty(storedPassword) ? null : storedPassword); }
        public override string ToString() { return UserName; }
    }

    [DevExpress.Persistent.Base.DefaultClassOptions]
    public partial class SecuritySystemUser : SecuritySystemUserBase
    {
        public SecuritySystemUser(Session session) : base(session) { }
        [Association("Users-Roles")]
        public XPCollection<SecuritySystemRole> Roles { get { return GetCollection<SecuritySystemRole>("Roles"); } }
    }

    /// <summary>A role's name and administrative flag; its table is its descendant's.</summary>
    [NonPersistent]
    public partial class SecuritySystemRoleBase : DevExpress.Persistent.BaseImpl.BaseObject
    {
        public SecuritySystemRoleBase(Session session) : base(session) { }
        string name; bool isAdministrative; bool canEditModel;
        public string Name { get { return name; } set { SetPropertyValue("Name", ref name, value); } }
        public bool IsAdministrative { get { return isAdministrative; } set { SetPropertyValue("IsAdministrative", ref isAdministrative, value); } }
        public bool CanEditModel { get { return canEditModel; } set { SetPropertyValue("CanEditModel", ref canEditModel, value); } }
        public override string ToString() { return Name; }
    }

    [DevExpress.Persistent.Base.DefaultClassOptions]
    public partial class SecuritySystemRole : SecuritySystemRoleBase
    {
        public SecuritySystemRole(Session session) : base(session) { }
        [Association("Users-Roles")]
        public XPCollection<SecuritySystemUser> Users { get { return GetCollection<SecuritySystemUser>("Users"); } }
        [Association("Role-TypePermissions"), DevExpress.Xpo.Aggregated]
        public XPCollection<SecuritySystemTypePermissionObject> TypePermissions { get { return GetCollection<SecuritySystemTypePermissionObject>("TypePermissions"); } }
        public IEnumerable<IOperationPermission> GetPermissions() { return GetPermissionsCore(); }
        /// <summary>The type permissions' operations: a TypeOperationPermission for each Allow* flag set.</summary>
        protected virtual IEnumerable<IOperationPermission> GetPermissionsCore()
        {
            // Only the type-level Allow flags become permissions here. The library's role also
            // turns its member and object permissions into permissions.
            var list = new List<IOperationPermission>();
            foreach (var p in TypePermissions)
            {
                var t = p.TargetType;
                if (t == null) continue;
                if (p.AllowRead) list.Add(new TypeOperationPermission(t, SecurityOperations.Read));
                if (p.AllowWrite) list.Add(new TypeOperationPermission(t, SecurityOperations.Write));
                if (p.AllowCreate) list.Add(new TypeOperationPermission(t, SecurityOperations.Create));
                if (p.AllowDelete) list.Add(new TypeOperationPermission(t, SecurityOperations.Delete));
                if (p.AllowNavigate) list.Add(new TypeOperationPermission(t, SecurityOperations.Navigate));
            }
            return list;
        }
    }

    public partial class SecuritySystemTypePermissionObject : DevExpress.Persistent.BaseImpl.BaseObject
    {
        public SecuritySystemTypePermissionObject(Session session) : base(session) { }
        string targetTypeName; bool allowRead, allowWrite, allowCreate, allowDelete, allowNavigate; SecuritySystemRole owner;
        [Browsable(false)]
        public string TargetTypeFullName { get { return targetTypeName; } set { SetPropertyValue("TargetTypeFullName", ref targetTypeName, value); } }
        [NonPersistent]
        public Type TargetType
        {
            get { var ti = targetTypeName == null ? null : XafTypesInfo.Instance.FindTypeInfo(targetTypeName); return ti == null ? null : ti.Type; }
            set { TargetTypeFullName = value == null ? null : value.FullName; }
        }
        public bool AllowRead { get { return allowRead; } set { SetPropertyValue("AllowRead", ref allowRead, value); } }
        public bool AllowWrite { get { return allowWrite; } set { SetPropertyValue("AllowWrite", ref allowWrite, value); } }
        public bool AllowCreate { get { return allowCreate; } set { SetPropertyValue("AllowCreate", ref allowCreate, value); } }
        public bool AllowDelete { get { return allowDelete; } set { SetPropertyValue("AllowDelete", ref allowDelete, value); } }
        public bool AllowNavigate { get { return allowNavigate; } set { SetPropertyValue("AllowNavigate", ref allowNavigate, value); } }
        [Association("Role-TypePermissions")]
        public SecuritySystemRole Owner { get { return owner; } set { SetPropertyValue("Owner", ref owner, value); } }
    }
}

namespace DevExpress.ExpressApp.Security.ClientServer { }

namespace DevExpress.ExpressApp.Security
{
    /// <summary>
    /// Asks whether the current user may perform an operation ("Read", "UpdateStatus"...) on a type,
    /// optionally on one object or member of it. It is answered by the processor the security
    /// strategy has registered for it.
    /// </summary>
    public partial class ClientPermissionRequest : IPermissionRequest
    {
        public ClientPermissionRequest(Type objectType, object targetObject, string memberName, string operation)
        {
            ObjectType = objectType; TargetObject = targetObject; MemberName = memberName; Operation = operation;
        }
        public Type ObjectType { get; private set; }
        public object TargetObject { get; private set; }
        public string MemberName { get; private set; }
        public string Operation { get; private set; }
        public object GetHashObject()
        {
            return string.Format("{0} - {1} - {2} - {3}", ObjectType == null ? "" : ObjectType.FullName, TargetObject, MemberName, Operation);
        }
    }
    /// <summary>The strategy's own answer to a ClientPermissionRequest: a type operation permission of the request's type (or a base of it) and operation.</summary>
    public partial class ClientPermissionRequestProcessor : PermissionRequestProcessorBase<ClientPermissionRequest>
    {
        readonly IPermissionDictionary permissions;
        public ClientPermissionRequestProcessor(IPermissionDictionary permissions) { this.permissions = permissions; }
        public override bool IsGranted(ClientPermissionRequest request)
        {
            // This stub ignores TargetObject and MemberName, so only type operation permissions
            // decide the answer. The library also weighs object and member permissions for a
            // request that names an object or member.
            return permissions.GetPermissions<TypeOperationPermission>().Any(p => p.ObjectType != null && request.ObjectType != null
                && p.ObjectType.IsAssignableFrom(request.ObjectType) && p.Operation == request.Operation);
        }
    }
}
