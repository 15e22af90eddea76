/*
 * Wraps the STARFAX ActiveX control as a Windows Forms control. Each read-only property and each
 * method forwards to the control interface held in ocx. While ocx is null, each one throws an
 * InvalidActiveXStateException that names it. Events run the other way. AxSTARFAXEventMulticaster
 * is advised on the control's _DSFW95Events connection point. Each of its callbacks builds an
 * event object and calls the matching RaiseOn method, which fires the public event with the
 * wrapper as sender. AttachInterfaces must set ocx before CreateSink connects the multicaster. Off
 * Windows, the CreateHandle in AxSTARFAX.Start.cs sets ocx and advises the multicaster itself.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace AxSFW95Lib
{
	/// <summary>
	/// This class contains the Ax wrapper class for the ActiveX control represented by 682ea883-92c3-11cf-85cd-0000e8cd7025
	/// </summary>
	[System.Windows.Forms.AxHost.ClsidAttribute("{682ea883-92c3-11cf-85cd-0000e8cd7025}")]
	[DesignTimeVisible(true)]
	[DefaultEvent("QueRenewal")]
	public partial class AxSTARFAX : AxHost
	{
		/// <summary>
		/// Null until the control is created. Every public member checks it first.
		/// </summary>
		private SFW95Lib._DSFW95 ocx;
		/// <summary>
		/// Set by CreateSink or by the off-Windows CreateHandle. It holds the parent reference
		/// through which the control's callbacks reach the public events.
		/// </summary>
		private AxSTARFAXEventMulticaster eventMulticaster;
		/// <summary>
		/// Set only when CreateSink connects. The off-Windows CreateHandle advises without storing
		/// a cookie, so this can stay null, and DetachSink's catch then absorbs the failed
		/// Disconnect.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// This constructor will call AxHost's constructor passing as a parameter the Guid that represents the ActiveX control.
		/// </summary>
		public AxSTARFAX() : base("682ea883-92c3-11cf-85cd-0000e8cd7025") 
		{ 
		}

		// 
		// properties exposed by the ActiveX control
		// 
		[DispId(1)]
		public virtual short LogType 
		{
			// Reading this before ocx exists throws a PropertyGet state exception instead of
			// returning a default. The getters below follow the same pattern.
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("LogType", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LogType;
			}
		}
		[DispId(2)]
		public virtual short LogResult 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("LogResult", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LogResult;
			}
		}
		[DispId(3)]
		public virtual string LogDateTime 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("LogDateTime", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LogDateTime;
			}
		}
		[DispId(4)]
		public virtual string LogSendName 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("LogSendName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LogSendName;
			}
		}
		[DispId(5)]
		public virtual string LogTelNumber 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("LogTelNumber", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LogTelNumber;
			}
		}
		[DispId(6)]
		public virtual string LogFileName 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("LogFileName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LogFileName;
			}
		}
		/// <summary>
		/// Like the Log properties, each Que getter reads the value from the control on every get,
		/// and the wrapper caches nothing.
		/// </summary>
		[DispId(7)]
		public virtual string QueDateTime 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("QueDateTime", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.QueDateTime;
			}
		}
		[DispId(8)]
		public virtual string QueSendName 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("QueSendName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.QueSendName;
			}
		}
		[DispId(9)]
		public virtual string QueTelNumber 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("QueTelNumber", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.QueTelNumber;
			}
		}
		[DispId(10)]
		public virtual string QueFileName 
		{
			get 
			{
				if (this.ocx == null) 
				{
					throw new AxHost.InvalidActiveXStateException("QueFileName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.QueFileName;
			}
		}

		// 
		// events raised by the ActiveX control
		// 
		public event System.EventHandler QueRenewal;
		public event System.EventHandler LogRenewal;
		/// <summary>
		/// EndConnection carries the control's integer result in a
		/// _DSFW95Events_EndConnectionEvent, while the other two events carry empty EventArgs.
		/// </summary>
		public event _DSFW95Events_EndConnectionEventHandler EndConnection;

		// 
		// methods exposed by the ActiveX control
		// 
		public virtual void EventCheckStart() 
		{
			// Like every method below, this throws a MethodInvoke state exception while ocx is
			// null and otherwise only forwards to the control.
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("EventCheckStart", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.EventCheckStart();
		}
		public virtual void EventCheckEnd() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("EventCheckEnd", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.EventCheckEnd();
		}
		public virtual short MonExec(short mode) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("MonExec", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The short result is the control's own code, returned unchanged.
			short retVal = this.ocx.MonExec(mode);
			return retVal;
		}
		public virtual short MonExit() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("MonExit", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.MonExit();
			return retVal;
		}
		public virtual short MonStatus() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("MonStatus", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.MonStatus();
			return retVal;
		}
		public virtual short FaxBreak() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("FaxBreak", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.FaxBreak();
			return retVal;
		}
		public virtual short FaxSendEx(string sendName, string fileName, string telNumber, string dateTime) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("FaxSendEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.FaxSendEx(sendName, fileName, telNumber, dateTime);
			return retVal;
		}
		public virtual short QueCount() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("QueCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.QueCount();
			return retVal;
		}
		/// <summary>
		/// nQue is a short, so an index above 32767 cannot be passed.
		/// </summary>
		public virtual int QueReadEx(short nQue) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("QueReadEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.QueReadEx(nQue);
			return retVal;
		}
		/// <summary>
		/// lDocID is an int, wider than the short index that QueReadEx takes.
		/// </summary>
		public virtual short QueDeleteEx(int lDocID) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("QueDeleteEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.QueDeleteEx(lDocID);
			return retVal;
		}
		public virtual short LogCount() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("LogCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.LogCount();
			return retVal;
		}
		public virtual int LogReadEx(short nLog) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("LogReadEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.LogReadEx(nLog);
			return retVal;
		}
		public virtual short LogDeleteEx(int lDocID) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("LogDeleteEx", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.LogDeleteEx(lDocID);
			return retVal;
		}
		public virtual short SetupPrinter(string fileName, string docName) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("SetupPrinter", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.SetupPrinter(fileName, docName);
			return retVal;
		}
		public virtual short TerminatePrinter() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("TerminatePrinter", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.TerminatePrinter();
			return retVal;
		}

		// 
		// methods exposed by AxHost that this sub-class can override
		// 
		/// <summary>
		/// Hooks up the events of the ActiveX control.
		/// AttachInterfaces is guaranteed to be called prior to this method.
		/// </summary>
		protected override void CreateSink() 
		{
			try 
			{
				// Built before the cookie so that the connection point gets a live sink. If the
				// cookie constructor then throws, the multicaster stays set but nothing calls it.
				this.eventMulticaster = new AxSTARFAXEventMulticaster(this);
				// Advises the multicaster on the _DSFW95Events connection point of ocx. Any
				// failure, including a null ocx, is swallowed, and then QueRenewal, LogRenewal and
				// EndConnection never fire.
				this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(SFW95Lib._DSFW95Events));
			}
			catch (System.Exception) 
			{
			}
		}

		/// <summary>
		/// This method handles any errors caused when trying to remove the control from the container.
		/// </summary>
		protected override void DetachSink() 
		{
			try 
			{
				// Throws NullReferenceException when cookie is null. The catch keeps removal of
				// the control from its container from throwing.
				this.cookie.Disconnect();
			} 
			catch (System.Exception) 
			{
			}
		}

		/// <summary>
		/// This method attaches the COM object to the .NET control
		/// </summary>
		protected override void AttachInterfaces() 
		{
			try 
			{
				// A failed cast is swallowed and leaves ocx null, so every property and method
				// then throws InvalidActiveXStateException.
				this.ocx = (SFW95Lib._DSFW95) this.GetOcx();
			}
			catch (System.Exception) 
			{
			}
		}

		internal void RaiseOnQueRenewal(object sender, System.EventArgs e) 
		{
			// With no subscriber attached, the control's notification is simply dropped.
			if (this.QueRenewal != null) 
			{
				this.QueRenewal(sender, e);
			}
		}

		internal void RaiseOnLogRenewal(object sender, System.EventArgs e) 
		{
			if (this.LogRenewal != null) 
			{
				this.LogRenewal(sender, e);
			}
		}

		/// <summary>
		/// Passes on the event object exactly as the multicaster built it, so handlers read
		/// nRetCode from it.
		/// </summary>
		internal void RaiseOnEndConnection(object sender, _DSFW95Events_EndConnectionEvent e) 
		{
			if (this.EndConnection != null) 
			{
				this.EndConnection(sender, e);
			}
		}
	}

	/// <summary>
	/// Handler of the control's EndConnection event; e.nRetCode holds the connection's result.
	/// </summary>
	public delegate void _DSFW95Events_EndConnectionEventHandler(object sender, _DSFW95Events_EndConnectionEvent e);

	public class _DSFW95Events_EndConnectionEvent 
	{
		/// <summary>
		/// A public field set by the constructor. Nothing in the wrapper reads it back after the
		/// event is raised.
		/// </summary>
		public int nRetCode;

		public _DSFW95Events_EndConnectionEvent(int nRetCode) 
		{
			this.nRetCode = nRetCode;
		}
	}

	/// <summary>
	/// This class represents the coclass to be hooked up to the connection point.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxSTARFAXEventMulticaster : SFW95Lib._DSFW95Events
	{
		/// <summary>
		/// Set once in the constructor. Each callback uses it both to reach a RaiseOn method and as
		/// the sender.
		/// </summary>
		private AxSTARFAX parent;

		/// <summary>
		/// Constructor for the event multicaster which will help raise events.
		/// </summary>
		/// <param name="parent">class AxSTARFAX</param>
		public AxSTARFAXEventMulticaster(AxSTARFAX parent) 
		{
			this.parent = parent;
		}

		/// <summary>
		/// The control calls this through the connection point. Handlers receive the wrapper, not
		/// this multicaster, as sender.
		/// </summary>
		public virtual void QueRenewal() 
		{
			System.EventArgs querenewalEvent = new System.EventArgs();
			this.parent.RaiseOnQueRenewal(this.parent, querenewalEvent);
		}

		public virtual void LogRenewal() 
		{
			System.EventArgs logrenewalEvent = new System.EventArgs();
			this.parent.RaiseOnLogRenewal(this.parent, logrenewalEvent);
		}

		/// <summary>
		/// Copies nRetCode into a new event object on each call before forwarding.
		/// </summary>
		public virtual void EndConnection(int nRetCode) 
		{
			_DSFW95Events_EndConnectionEvent endconnectionEvent = new _DSFW95Events_EndConnectionEvent(nRetCode);
			this.parent.RaiseOnEndConnection(this.parent, endconnectionEvent);
		}
	}
}
