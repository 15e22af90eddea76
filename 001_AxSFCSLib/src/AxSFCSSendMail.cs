/*
 * Hosts a COM ActiveX control in Windows Forms and forwards mail-related calls to it: three
 * reset/add pairs for recipient, copy and attachment entries, plus MakeEMailMission. AxHost calls
 * AttachInterfaces after the control is created, and that fills ocx; before that every public
 * method throws InvalidActiveXStateException. Arguments and results pass through unchanged. The
 * wrapper holds no list of its own, so the entries exist only inside the control.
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
    [ClsidAttribute("{f19c3906-e2e7-4e89-91bf-2909f8503f3b}")]
	[DesignTimeVisible(true)]
	public partial class AxSFCSSendMail : System.Windows.Forms.AxHost
	{
        private SFCSLib._DSFCSSendMail ocx = null;
		private AxSFCSSendMailEventMulticaster eventMulticaster = null;
		private ConnectionPointCookie cookie = null;

		public AxSFCSSendMail() : 
			base("f19c3906-e2e7-4e89-91bf-2909f8503f3b")
		{
            this.SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

		/// <summary>
		/// Reset and Add calls keep no state in this class, so clearing or accumulating entries
		/// happens only inside the control.
		/// </summary>
		public virtual void ResetToInfo()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResetToInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ResetToInfo();
			return;
		}

		/// <summary>
		/// The address string goes to the control without any format or null check here; the
		/// returned int is the control's own result.
		/// </summary>
		public virtual int AddToInfo(string pToAddress)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddToInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.AddToInfo(pToAddress);
			return returnValue;
		}

		public virtual void ResetCcInfo()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResetCcInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ResetCcInfo();
			return;
		}

		public virtual int AddCcInfo(string pCcAddress)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddCcInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.AddCcInfo(pCcAddress);
			return returnValue;
		}

		public virtual void ResetAttachInfo()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResetAttachInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ResetAttachInfo();
			return;
		}

		public virtual int AddAttachInfo(string pAttachName)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddAttachInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.AddAttachInfo(pAttachName);
			return returnValue;
		}

		/// <summary>
		/// Subject and body are forwarded as given; this wrapper does not check whether any
		/// addresses were added first.
		/// </summary>
		public virtual int MakeEMailMission(string pSubject, string pTheBody)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MakeEMailMission", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.MakeEMailMission(pSubject, pTheBody);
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
				eventMulticaster = new AxSFCSSendMailEventMulticaster(this);
				// If ocx is null or the connection fails, the exception is discarded and the sink
				// stays unconnected.
				cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(SFCSLib._DSFCSSendMailEvents));
			}
			catch (Exception)
			{
			}
		}

		protected override void DetachSink()
		{
			try
			{
				// With a null cookie this throws, and the exception is discarded.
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
				// A failure here leaves ocx null, so later public calls throw
				// InvalidActiveXStateException.
				ocx = (SFCSLib._DSFCSSendMail)GetOcx();
			}
			catch (Exception)
			{
			}
		}

	}
    /// <summary>
    /// Sink passed to ConnectionPointCookie for the control's event interface; it keeps a reference
    /// to its host control.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
	public class AxSFCSSendMailEventMulticaster : SFCSLib._DSFCSSendMailEvents
	{
        private AxSFCSSendMail parent;

        public AxSFCSSendMailEventMulticaster(AxSFCSSendMail parent)
        {
            this.parent = parent;
        }


	}
}
