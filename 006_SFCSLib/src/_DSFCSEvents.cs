/*
 * Declares three linked interfaces for each of eight components. The first is a coclass interface
 * that joins the component's dispatch interface with an event view. The second is the outgoing
 * event dispinterface, which the matching _SinkHelper class implements. The third is that event
 * view, which ComEventInterface binds to both the dispinterface and the _EventProvider class whose
 * Finalize unadvises those helpers. None of these interfaces declares members of its own; they
 * only tie types and GUIDs together.
 */
namespace SFCSLib
{
    using System.Runtime.InteropServices;

    // Coclass interfaces carry their default interface's IID, and CoClass lets "new SFCSxxx()"
    // create the class. The event dispinterfaces declare no events, so their _Event views are empty.

    [ComImport, Guid("B53308B5-639F-4983-8B18-00D3115C5F1D"), CoClass(typeof(SFCSEnvClass))]
    public interface SFCSEnv : _DSFCSEnv, _DSFCSEnvEvents_Event
    {
    }

    /// <summary>
    /// The component calls this outgoing interface through IDispatch, so a sink is reached by
    /// DispId. Under COM connection point rules, its GUID is the IID used to find the source's
    /// connection point for these events.
    /// </summary>
    [ComImport, Guid("A2D225A7-CE16-4FA4-B067-AE559592B60C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSFCSEnvEvents
    {
    }

    /// <summary>
    /// ComVisible(false) keeps this view on the .NET side only. The attribute's second type names
    /// the event provider class that carries out the view's members.
    /// </summary>
    [ComEventInterface(typeof(_DSFCSEnvEvents), typeof(_DSFCSEnvEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFCSEnvEvents_Event
    {
    }

    /// <summary>
    /// Because it inherits both interfaces, one variable of this type can call the component's
    /// methods and also reach its event view. The same pattern repeats for each component below.
    /// </summary>
    [ComImport, Guid("EAB19EB2-D5F3-4FA8-A166-C1BD8E0BF705"), CoClass(typeof(SFCSLogDiffClass))]
    public interface SFCSLogDiff : _DSFCSLogDiff, _DSFCSLogDiffEvents_Event
    {
    }

    /// <summary>
    /// Each event dispinterface has a GUID different from its component's dispatch interface. One
    /// names the incoming calls, the other the outgoing notices.
    /// </summary>
    [ComImport, Guid("24632F98-CC2B-4A7C-8474-3CDF659A6F10"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSFCSLogDiffEvents
    {
    }

    [ComEventInterface(typeof(_DSFCSLogDiffEvents), typeof(_DSFCSLogDiffEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFCSLogDiffEvents_Event
    {
    }

    [ComImport, Guid("06158AA7-4ACD-4B7B-AC50-2BBC2968A5E4"), CoClass(typeof(SFCSLogQueClass))]
    public interface SFCSLogQue : _DSFCSLogQue, _DSFCSLogQueEvents_Event
    {
    }

    [ComImport, Guid("DF40A37B-45B8-4F1B-AF59-3AF8B38B0227"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSFCSLogQueEvents
    {
    }

    [ComEventInterface(typeof(_DSFCSLogQueEvents), typeof(_DSFCSLogQueEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFCSLogQueEvents_Event
    {
    }

    [ComImport, Guid("59E3A4A5-0915-42A7-9110-33CEC34ABE06"), CoClass(typeof(SFCSLogRecvClass))]
    public interface SFCSLogRecv : _DSFCSLogRecv, _DSFCSLogRecvEvents_Event
    {
    }

    [ComImport, Guid("73B1E54E-E6AC-48AC-9647-440CAE6934ED"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSFCSLogRecvEvents
    {
    }

    [ComEventInterface(typeof(_DSFCSLogRecvEvents), typeof(_DSFCSLogRecvEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFCSLogRecvEvents_Event
    {
    }

    /// <summary>
    /// The spelling Sned is shared with the sink helper and provider classes. Renaming only one of
    /// them breaks the typeof references that tie them together.
    /// </summary>
    [ComImport, Guid("0912EA94-EADD-4314-9915-C23ADDC24EAE"), CoClass(typeof(SFCSLogSnedClass))]
    public interface SFCSLogSned : _DSFCSLogSned, _DSFCSLogSnedEvents_Event
    {
    }

    [ComImport, Guid("66B6F7DD-D1A2-4CD8-887E-CB007F383F7F"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSFCSLogSnedEvents
    {
    }

    [ComEventInterface(typeof(_DSFCSLogSnedEvents), typeof(_DSFCSLogSnedEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFCSLogSnedEvents_Event
    {
    }

    [ComImport, Guid("722A433F-4DF8-4AF1-928D-FF54DE010F5F"), CoClass(typeof(SFCSPrtFileClass))]
    public interface SFCSPrtFile : _DSFCSPrtFile, _DSFCSPrtFileEvents_Event
    {
    }

    [ComImport, Guid("FE5EC996-B50E-45D5-834C-E73CE954F2B4"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSFCSPrtFileEvents
    {
    }

    [ComEventInterface(typeof(_DSFCSPrtFileEvents), typeof(_DSFCSPrtFileEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFCSPrtFileEvents_Event
    {
    }

    [ComImport, Guid("9801C84B-3996-48BD-8B35-ADA426060816"), CoClass(typeof(SFCSSendFaxClass))]
    public interface SFCSSendFax : _DSFCSSendFax, _DSFCSSendFaxEvents_Event
    {
    }

    [ComImport, Guid("AFCF3A9B-53AD-47D3-8C31-420A5F53D7AD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSFCSSendFaxEvents
    {
    }

    [ComEventInterface(typeof(_DSFCSSendFaxEvents), typeof(_DSFCSSendFaxEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFCSSendFaxEvents_Event
    {
    }

    /// <summary>
    /// A new component needs all three interfaces, because the typeof references in each one link
    /// it to its own sink helper and provider classes.
    /// </summary>
    [ComImport, Guid("74EEFEC5-A6F5-4E12-8927-3B19947EFC50"), CoClass(typeof(SFCSSendMailClass))]
    public interface SFCSSendMail : _DSFCSSendMail, _DSFCSSendMailEvents_Event
    {
    }

    [ComImport, Guid("7D17D23F-3685-4980-928C-3288D3ACDCFA"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSFCSSendMailEvents
    {
    }

    [ComEventInterface(typeof(_DSFCSSendMailEvents), typeof(_DSFCSSendMailEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFCSSendMailEvents_Event
    {
    }
}
