namespace SFWDOCLib
{
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Coclass interface: it carries the default interface's IID, and CoClass lets "new SfwDoc()"
    /// create SfwDocClass.
    /// </summary>
    [ComImport()]
    [Guid("6FA87E05-8B0E-4FBF-AB5C-8BD3CB37413D")]
    [CoClass(typeof(SfwDocClass))]
    public interface SfwDoc : _DSfwDoc, _DSfwDocEvents_Event
    {
    }
    
    /// <summary>
    /// Outgoing event interface of the control. It declares no events.
    /// </summary>
    [ComImport()]
    [Guid("EA270065-4A26-406A-8343-BACFE75862D5")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSfwDocEvents
    {
    }
    
    [ComEventInterface(typeof(_DSfwDocEvents), typeof(_DSfwDocEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DSfwDocEvents_Event
    {
    }
}
