/*
 * Lets managed code create the fax COM component and handle its events. STARFAX joins the default
 * interface with the event interface, which declares three events. The provider's explicit event
 * accessors pass each subscription to its add_ and remove_ methods. The finalizer takes the
 * provider's monitor, unadvises each sink helper's cookie on the connection point, and then
 * releases that connection point.
 */
namespace SFW95Lib
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface: it carries the default interface's IID, and CoClass lets "new STARFAX()"
    /// create STARFAXClass.
    /// </summary>
    [ComImport, Guid("A7E33DE9-B7CD-11CF-85CD-0000E8CD7025"), CoClass(typeof(STARFAXClass))]
    public interface STARFAX : _DSFW95, _DSFW95Events_Event
    {
    }

    /// <summary>
    /// Managed view of the _DSFW95Events source interface; the provider advises one sink helper per
    /// handler.
    /// </summary>
    [ComEventInterface(typeof(_DSFW95Events), typeof(_DSFW95Events_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DSFW95Events_Event
    {
        event _DSFW95Events_QueRenewalEventHandler QueRenewal;
        event _DSFW95Events_LogRenewalEventHandler LogRenewal;
        event _DSFW95Events_EndConnectionEventHandler EndConnection;
    }

    internal sealed partial class _DSFW95Events_EventProvider
    {
        /// <summary>
        /// Because these accessors are explicit interface implementations, the events can be
        /// reached only through _DSFW95Events_Event.
        /// </summary>
        event _DSFW95Events_QueRenewalEventHandler _DSFW95Events_Event.QueRenewal
        {
            add { this.add_QueRenewal(value); }
            remove { this.remove_QueRenewal(value); }
        }

        event _DSFW95Events_LogRenewalEventHandler _DSFW95Events_Event.LogRenewal
        {
            add { this.add_LogRenewal(value); }
            remove { this.remove_LogRenewal(value); }
        }

        event _DSFW95Events_EndConnectionEventHandler _DSFW95Events_Event.EndConnection
        {
            add { this.add_EndConnection(value); }
            remove { this.remove_EndConnection(value); }
        }

        /// <summary>
        /// Unadvises every sink helper and releases the connection point; Dispose runs it through
        /// reflection.
        /// </summary>
        ~_DSFW95Events_EventProvider()
        {
            // The provider's monitor is held for the whole teardown. Exit sits in finally so the
            // monitor is released even when Unadvise throws; the empty catch swallows that
            // exception.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint != null))
                {
                    // Count is read once, and the do-while runs only when it is above zero. With a
                    // count of 3, the cookies of helpers 0, 1 and 2 are unadvised in that order.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            _DSFW95Events_SinkHelper helper = ((_DSFW95Events_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                    // The connection point is released only after every helper has been unadvised,
                    // and only when one was obtained.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                }
            }
            catch (Exception)
            {
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
