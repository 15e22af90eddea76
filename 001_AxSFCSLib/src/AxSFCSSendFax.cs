/*
 * Hosts a COM ActiveX control in Windows Forms and forwards fax-related calls to it: recipient
 * entries, document entries, a document parameter, printer setup and teardown, and several ways to
 * build a mission. AxHost calls AttachInterfaces after the control is created, and that sets ocx;
 * until then every public method throws InvalidActiveXStateException. Each method passes its
 * arguments in the same order, and the control's result, through unchanged. The wrapper keeps no
 * state of its own between calls, so any required order among the Reset, Add, Setup and Make calls
 * is enforced only by the control. CreateSink and DetachSink attach and release an event sink on
 * the control's event interface.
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
    [ClsidAttribute("{d073e414-9992-4c02-9c5b-bf771408804c}")]
	[DesignTimeVisible(true)]
	public partial class AxSFCSSendFax : System.Windows.Forms.AxHost
	{
        private SFCSLib._DSFCSSendFax ocx = null;
		private AxSFCSSendFaxEventMulticaster eventMulticaster = null;
		/// <summary>
		/// Set by CreateSink and used only by DetachSink; it stays null if the connection failed.
		/// </summary>
		private ConnectionPointCookie cookie = null;

		public AxSFCSSendFax() : 
			base("d073e414-9992-4c02-9c5b-bf771408804c")
		{
            // Routes the AxHost about-box request to AboutBox below, which forwards to the control
            // and throws if ocx is still null.
            this.SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

		public virtual void ResetSendInfo()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResetSendInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ResetSendInfo();
			return;
		}

		/// <summary>
		/// All fifteen values go to the control positionally, so the argument order here must match
		/// the control's interface exactly; the three short values travel as 16-bit integers.
		/// </summary>
		public virtual int AddSendInfo(string pFax, string pCompany, string pDivision, string pPosition, string pName, string pTitle, string pTelephone, string pZipCode, string pAddress1, string pAddress2, string pFCode, string pFreeArea, short sSpeed, short sComp, short sEcm)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddSendInfo", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.AddSendInfo(pFax, pCompany, pDivision, pPosition, pName, pTitle, pTelephone, pZipCode, pAddress1, pAddress2, pFCode, pFreeArea, sSpeed, sComp, sEcm);
			return returnValue;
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
			int returnValue = ocx.AddDocInfo(pDocName);
			return returnValue;
		}

		/// <summary>
		/// The short is forwarded as is, with no range check on this side.
		/// </summary>
		public virtual void SetDocInfoParam(short sParam)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetDocInfoParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetDocInfoParam(sParam);
			return;
		}

		public virtual int MakeSendMission(string pCoverName, string pUserInfo, string pUserID, string pAcount)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MakeSendMission", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.MakeSendMission(pCoverName, pUserInfo, pUserID, pAcount);
			return returnValue;
		}

		/// <summary>
		/// Same first fifteen arguments as AddSendInfo, followed by sLine, sPriority and pTime, all
		/// forwarded in this order.
		/// </summary>
		public virtual int AddSendInfoEx(string pFax, string pCompany, string pDivision, string pPosition, string pName, string pTitle, string pTelephone, string pZipCode, string pAddress1, string pAddress2, string pFCode, string pFreeArea, short sSpeed, short sComp, short sEcm, short sLine, short sPriority, string pTime)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddSendInfoEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.AddSendInfoEx(pFax, pCompany, pDivision, pPosition, pName, pTitle, pTelephone, pZipCode, pAddress1, pAddress2, pFCode, pFreeArea, sSpeed, sComp, sEcm, sLine, sPriority, pTime);
			return returnValue;
		}

		public virtual int SetupPrinter(string pFolder, string pFileName)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetupPrinter", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.SetupPrinter(pFolder, pFileName);
			return returnValue;
		}

		/// <summary>
		/// The only method here that returns a string; it is whatever the control returns, with no
		/// check for null or empty.
		/// </summary>
		public virtual string TerminatePrinter()
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TerminatePrinter", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string returnValue = ocx.TerminatePrinter();
			return returnValue;
		}

		/// <summary>
		/// Differs from MakeSendMission by the font name and size placed after pCoverName; the int
		/// result is passed back unchanged.
		/// </summary>
		public virtual int MakeSendMissionEx(string pCoverName, string pFontName, short sFontSize, string pUserInfo, string pUserID, string pAcount)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MakeSendMissionEx", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.MakeSendMissionEx(pCoverName, pFontName, sFontSize, pUserInfo, pUserID, pAcount);
			return returnValue;
		}

		public virtual int MakeTransFileForMailToFax(string pTransFile, string pCoverName, string pFontName, short sFontSize, string pUserInfo, string pUserID)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MakeTransFileForMailToFax", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.MakeTransFileForMailToFax(pTransFile, pCoverName, pFontName, sFontSize, pUserInfo, pUserID);
			return returnValue;
		}

		/// <summary>
		/// Takes the same arguments as MakeSendMissionEx, with pSharedFolder added in front.
		/// </summary>
		public virtual int MakeSendMissionToSharedFolder(string pSharedFolder, string pCoverName, string pFontName, short sFontSize, string pUserInfo, string pUserID, string pAcount)
		{
			if (ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MakeSendMissionToSharedFolder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int returnValue = ocx.MakeSendMissionToSharedFolder(pSharedFolder, pCoverName, pFontName, sFontSize, pUserInfo, pUserID, pAcount);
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
				eventMulticaster = new AxSFCSSendFaxEventMulticaster(this);
				// If ocx is null or the control exposes no such connection point, the exception is
				// discarded and no events reach the sink.
				cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(SFCSLib._DSFCSSendFaxEvents));
			}
			catch (Exception)
			{
			}
		}

		protected override void DetachSink()
		{
			try
			{
				// Runs even when CreateSink failed; the resulting exception from a null cookie is
				// discarded.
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
				// A failed cast is discarded, leaving ocx null, so the public methods keep
				// throwing InvalidActiveXStateException.
				ocx = (SFCSLib._DSFCSSendFax)GetOcx();
			}
			catch (Exception)
			{
			}
		}

	}
    /// <summary>
    /// Receives the control's events through the connection made in CreateSink and keeps a
    /// reference to the hosting control.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
	public class AxSFCSSendFaxEventMulticaster : SFCSLib._DSFCSSendFaxEvents
	{
        private AxSFCSSendFax parent;

        public AxSFCSSendFaxEventMulticaster(AxSFCSSendFax parent)
        {
            this.parent = parent;
        }


	}
}
