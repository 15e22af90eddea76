/*
 * Hosts a COM ActiveX control in Windows Forms and passes calls through to it; the control is
 * named by the class id given to the base constructor. AxHost calls AttachInterfaces once the
 * control exists, and that stores the control's interface in ocx. Each public method checks ocx
 * and then passes its arguments, and the control's result, through unchanged. CreateSink and
 * DetachSink connect and release an event sink on the control's event interface.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxSFCSLib
{
	/// <summary>
	/// Wrapper class for the ActiveX control.  This file should not be modified.
	/// </summary>
    [ClsidAttribute("{68789a01-2565-4306-9bdd-203493d6d57c}")]
	[DesignTimeVisible(true)]
	public partial class AxSFCSPrtFile : System.Windows.Forms.AxHost
	{
        /// <summary>
        /// Stays null until AttachInterfaces succeeds; while it is null, every public method throws
        /// InvalidActiveXStateException instead of reaching the control.
        /// </summary>
        private SFCSLib._DSFCSPrtFile ocx = null;
		private AxSFCSPrtFileEventMulticaster eventMulticaster = null;
		/// <summary>
		/// Handle returned by CreateSink; it stays null if that call failed, and DetachSink then
		/// throws on Disconnect and discards the exception.
		/// </summary>
		private ConnectionPointCookie cookie = null;

		public AxSFCSPrtFile() : 
			base("68789a01-2565-4306-9bdd-203493d6d57c")
		{
            this.SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

		public virtual void ResetDocInfo()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResetDocInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ResetDocInfo();
			return;
		}

		public virtual int AddDocInfo(string pDocName)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddDocInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The int comes straight from the control; the wrapper gives it no meaning and does
			// not check the name.
			int returnValue = ocx.AddDocInfo(pDocName);
			return returnValue;
		}

		public virtual int MakePrintMission()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MakePrintMission", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.MakePrintMission();
			return returnValue;
		}

		public virtual void AboutBox()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.AboutBox();
			return;
		}

		protected override void CreateSink()
		{
			try
			{
				eventMulticaster = new AxSFCSPrtFileEventMulticaster(this);
				cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(SFCSLib._DSFCSPrtFileEvents));
			}
			catch (Exception)
			{
			}
		}

		protected override void DetachSink()
		{
			try
			{
				cookie.Disconnect();
			}
			catch (Exception)
			{
			}
		}

		protected override void AttachInterfaces()
		{
			try
			{
				// If GetOcx or the cast fails, the exception is discarded and ocx stays null, so
				// later calls fail with InvalidActiveXStateException.
				ocx = (SFCSLib._DSFCSPrtFile)GetOcx();
			}
			catch (Exception)
			{
			}
		}

	}
    /// <summary>
    /// Sink object handed to ConnectionPointCookie; it keeps a reference to its host control in
    /// parent.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
	public class AxSFCSPrtFileEventMulticaster : SFCSLib._DSFCSPrtFileEvents
	{
        private AxSFCSPrtFile parent;

        public AxSFCSPrtFileEventMulticaster(AxSFCSPrtFile parent)
        {
            this.parent = parent;
        }


	}
}
