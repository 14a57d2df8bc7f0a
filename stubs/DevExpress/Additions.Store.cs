// Stand-in additions for DevExpress members that the store part (Store) calls and the other
// stand-in files lack: the client permission request of the security system and the frame's
// SetView with its update-controllers flag. Written from this project's calls.
using System;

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
}

namespace DevExpress.ExpressApp
{
    public partial class Frame
    {
        /// <summary>Puts the view in the frame; the controllers are always updated for it here.</summary>
        public bool SetView(View view, bool updateControllers, Frame sourceFrame)
        {
            return SetView(view, sourceFrame);
        }
    }
}
