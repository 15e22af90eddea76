/*
 * Each of the eight classes here ties a COM object that implements IConnectionPointContainer to
 * one outgoing event interface, identified by a 16-byte GUID. The constructor only casts and
 * stores the container. Init then asks the container for the matching connection point and creates
 * an empty list for sink helpers, so both fields stay null until Init has run. Dispose runs the
 * finalization cleanup right away and then tells the garbage collector not to repeat it.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices.ComTypes;

namespace SFCSLib
{
	internal sealed partial class _DSFCSLogSnedEvents_EventProvider : _DSFCSLogSnedEvents_Event, IDisposable
	{
		/// <summary>
		/// Set only by the constructor; Init reads it to look up the connection point, so it must
		/// be non-null before Init runs.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Null until Init runs; each Init call replaces it with a new empty list, dropping any
		/// helpers held before.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Stays null until a call to FindConnectionPoint in Init succeeds.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			// Guid's byte-array constructor needs exactly 16 bytes; the resulting interface ID
			// selects which connection point the container returns.
			Guid eventsGuid = new Guid(new byte[]
			{
				221,
				247,
				182,
				102,
				162,
				209,
				216,
				76,
				136,
				126,
				203,
				0,
				127,
				56,
				63,
				127
			});
			// Through the ComTypes interop interface, a failing HRESULT (for example, when the
			// container has no point for this ID) is thrown as a COMException, so the two
			// assignments below are then skipped.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			// The list is created after the lookup, so a failed lookup leaves the list null as
			// well.
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public _DSFCSLogSnedEvents_EventProvider(object connectionPointContainer)
		{
			// A non-null object that does not implement IConnectionPointContainer throws
			// InvalidCastException here; null passes the cast and only fails later, when Init
			// dereferences the field.
			this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			// Finalization cleanup runs first and SuppressFinalize follows, so the garbage
			// collector does not run the same cleanup a second time.
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class _DSFCSLogDiffEvents_EventProvider : _DSFCSLogDiffEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			// A different 16-byte ID from the one in the Sned provider, so this instance binds to
			// its own event interface on the same kind of container.
			Guid eventsGuid = new Guid(new byte[]
			{
				152,
				47,
				99,
				36,
				43,
				204,
				124,
				74,
				132,
				116,
				60,
				223,
				101,
				154,
				111,
				16
			});
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			// Both fields are written only after the lookup returns, so they are set together or
			// not at all.
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public _DSFCSLogDiffEvents_EventProvider(object connectionPointContainer)
		{
			// The constructor does no lookup, and an incompatible container only shows up when
			// Init runs.
			this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			// The cleanup order is the same as in the other providers: cleanup now, then
			// finalization is suppressed.
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class _DSFCSEnvEvents_EventProvider : _DSFCSEnvEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid eventsGuid = new Guid(new byte[]
			{
				167,
				37,
				210,
				162,
				22,
				206,
				164,
				79,
				176,
				103,
				174,
				85,
				149,
				146,
				182,
				12
			});
			// An exception here leaves m_ConnectionPoint and m_aEventSinkHelpers as they were
			// before the call.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public _DSFCSEnvEvents_EventProvider(object connectionPointContainer)
		{
			// Only the container reference is stored; the connection point is looked up later.
			this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class _DSFCSLogRecvEvents_EventProvider : _DSFCSLogRecvEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid eventsGuid = new Guid(new byte[]
			{
				78,
				229,
				177,
				115,
				172,
				230,
				172,
				72,
				150,
				71,
				68,
				12,
				174,
				105,
				52,
				237
			});
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			// Calling Init again repeats the lookup and discards the earlier helper list.
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public _DSFCSLogRecvEvents_EventProvider(object connectionPointContainer)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class _DSFCSSendMailEvents_EventProvider : _DSFCSSendMailEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid eventsGuid = new Guid(new byte[]
			{
				63,
				210,
				23,
				125,
				133,
				54,
				128,
				73,
				146,
				140,
				50,
				136,
				211,
				172,
				220,
				250
			});
			// The connection point is searched for by interface ID alone, so a container that
			// lacks this interface fails here even if it supports the other event interfaces.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public _DSFCSSendMailEvents_EventProvider(object connectionPointContainer)
		{
			// Passing a non-null object without the container interface throws
			// InvalidCastException here.
			this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class _DSFCSSendFaxEvents_EventProvider : _DSFCSSendFaxEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid eventsGuid = new Guid(new byte[]
			{
				155,
				58,
				207,
				175,
				173,
				83,
				211,
				71,
				140,
				49,
				66,
				10,
				95,
				83,
				215,
				173
			});
			// This lookup works the same way as in the other providers and differs only in the ID
			// passed.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public _DSFCSSendFaxEvents_EventProvider(object connectionPointContainer)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class _DSFCSLogQueEvents_EventProvider : _DSFCSLogQueEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			// The ID must be exactly 16 bytes, or the Guid constructor throws ArgumentException
			// before the container is asked.
			Guid eventsGuid = new Guid(new byte[]
			{
				123,
				163,
				64,
				223,
				184,
				69,
				27,
				79,
				175,
				89,
				58,
				248,
				179,
				139,
				2,
				39
			});
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public _DSFCSLogQueEvents_EventProvider(object connectionPointContainer)
		{
			// The cast happens once, here, and Init relies on this stored reference.
			this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class _DSFCSPrtFileEvents_EventProvider : _DSFCSPrtFileEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid eventsGuid = new Guid(new byte[]
			{
				150,
				201,
				94,
				254,
				14,
				181,
				213,
				69,
				131,
				76,
				231,
				60,
				233,
				84,
				242,
				180
			});
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			// After a successful Init, the helper list is empty and the connection point is set.
			this.m_aEventSinkHelpers = new ArrayList();
		}

		public _DSFCSPrtFileEvents_EventProvider(object connectionPointContainer)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			// Finalization cleanup runs before SuppressFinalize, so if the cleanup throws, the
			// object stays registered for finalization.
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
