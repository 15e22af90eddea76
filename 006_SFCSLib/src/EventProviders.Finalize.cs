#pragma warning disable 0465
using System;
using System.Runtime.InteropServices;
using System.Threading;

namespace SFCSLib
{
	// The rest of each event provider: Finalize unadvises every sink helper and releases the
	// connection point. Dispose calls it by name, so it is a method and not a destructor.

	internal sealed partial class _DSFCSEnvEvents_EventProvider
	{
		public void Finalize()
		{
			// The monitor is entered before the try, so the finally only exits a monitor that is
			// actually held. The lock is on the provider object itself.
			Monitor.Enter(this);
			try
			{
				// When this is null there is nothing to unadvise from or release, and the helper
				// list is never read.
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DSFCSEnvEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						// Unadvise ends the one connection that the helper's cookie identifies.
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					// The release comes only after the loop, because every Unadvise call goes
					// through this connection point.
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}


	internal sealed partial class _DSFCSLogDiffEvents_EventProvider
	{
		/// <summary>
		/// Same teardown as the environment provider's, for the _DSFCSLogDiffEvents sinks.
		/// </summary>
		public void Finalize()
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DSFCSLogDiffEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}


	internal sealed partial class _DSFCSLogQueEvents_EventProvider
	{
		/// <summary>
		/// Same teardown, for the _DSFCSLogQueEvents sinks.
		/// </summary>
		public void Finalize()
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DSFCSLogQueEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}


	internal sealed partial class _DSFCSLogRecvEvents_EventProvider
	{
		/// <summary>
		/// Same teardown, for the _DSFCSLogRecvEvents sinks.
		/// </summary>
		public void Finalize()
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DSFCSLogRecvEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}


	internal sealed partial class _DSFCSLogSnedEvents_EventProvider
	{
		/// <summary>
		/// Same teardown, for the _DSFCSLogSnedEvents sinks.
		/// </summary>
		public void Finalize()
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DSFCSLogSnedEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}


	internal sealed partial class _DSFCSPrtFileEvents_EventProvider
	{
		/// <summary>
		/// Same teardown, for the _DSFCSPrtFileEvents sinks.
		/// </summary>
		public void Finalize()
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DSFCSPrtFileEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}


	internal sealed partial class _DSFCSSendFaxEvents_EventProvider
	{
		/// <summary>
		/// Same teardown, for the _DSFCSSendFaxEvents sinks.
		/// </summary>
		public void Finalize()
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DSFCSSendFaxEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}


	internal sealed partial class _DSFCSSendMailEvents_EventProvider
	{
		/// <summary>
		/// Same teardown, for the _DSFCSSendMailEvents sinks.
		/// </summary>
		public void Finalize()
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DSFCSSendMailEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}
}
