/*
 * Wraps a COM ActiveX control in a Windows Forms AxHost so .NET code can place it on a form and
 * call its methods. AxHost drives the setup: AttachInterfaces stores the control's dispatch
 * interface in a field, CreateSink connects an event sink object to the control's event connection
 * point, and DetachSink cuts that link. Each public method checks that the interface has been
 * stored, then forwards its arguments unchanged and returns the control's result as is. The sink
 * class keeps a back-reference to its wrapper.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace AxSFWDOCLib
{
	/// <summary>
	/// This class contains the Ax wrapper class for the ActiveX control represented by 116df9b1-7209-47ca-88d4-4ecbf29fd1aa
	/// </summary>
	[System.Windows.Forms.AxHost.ClsidAttribute("{116df9b1-7209-47ca-88d4-4ecbf29fd1aa}")]
	[DesignTimeVisible(true)]
	public partial class AxSfwDoc : AxHost
	{
		/// <summary>
		/// Set only in AttachInterfaces. It stays null before that runs, or if the cast there
		/// fails, because the exception is swallowed. That is why every forwarding method tests it
		/// first.
		/// </summary>
		private SFWDOCLib._DSfwDoc ocx;
		/// <summary>
		/// Created in CreateSink and handed to the connection point as the object the control calls
		/// back for events.
		/// </summary>
		private AxSfwDocEventMulticaster eventMulticaster;
		/// <summary>
		/// Returned when the sink is connected, and used by DetachSink to disconnect. It stays null
		/// if CreateSink failed before the assignment.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// This constructor will call AxHost's constructor passing as a parameter the Guid that represents the ActiveX control.
		/// </summary>
		public AxSfwDoc() : base("116df9b1-7209-47ca-88d4-4ecbf29fd1aa") 
		{ 
			// Registers AboutBox as AxHost's about-box handler, so an about-box request reaches
			// the control through the same null check as the other methods.
			SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
		}

		// 
		// methods exposed by the ActiveX control
		// 
		public virtual short GetFileType(string fileName, ref short tiffComp) 
		{
			// Same guard as in every method below: calling before the control's interface is
			// attached throws InvalidActiveXStateException instead of a NullReferenceException.
			// The exception names the method and marks it as a method call.
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetFileType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// tiffComp is passed by reference, so any value the control writes to it lands in the
			// caller's variable when the call returns.
			short retVal = this.ocx.GetFileType(fileName, ref tiffComp);
			return retVal;
		}

		/// <summary>
		/// Plain pass-through. The page count comes straight from the control as a short.
		/// </summary>
		public virtual short GetFilePageCnt(string fileName) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetFilePageCnt", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			short retVal = this.ocx.GetFilePageCnt(fileName);
			return retVal;
		}
		/// <summary>
		/// The control fills color, width, height and both resolutions through the ref parameters.
		/// The int return is whatever status the control gives back.
		/// </summary>
		public virtual int GetPageInfo(string fileName, short page, ref short color, ref int width, ref int height, ref int resoX,
										ref int resoY) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetPageInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The arguments reach the control in the same order as declared here, so reordering
			// parameters would silently swap values of the same type.
			int retVal = this.ocx.GetPageInfo(fileName, page, ref color, ref width, ref height, ref resoX, ref resoY);
			return retVal;
		}
		public virtual int CheckStarfaxDocFile(string fileName) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("CheckStarfaxDocFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.CheckStarfaxDocFile(fileName);
			return retVal;
		}
		public virtual int IsCoverColor(string coverName) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("IsCoverColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.IsCoverColor(coverName);
			return retVal;
		}
		/// <summary>
		/// Every argument goes to the control as given. The wrapper does no range or null checking
		/// of names or modes.
		/// </summary>
		public virtual int ConvertStarFaxFile(string exiFileName, string newFileName, short mode, short page, short jquality,
											short dlg) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("ConvertStarFaxFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.ConvertStarFaxFile(exiFileName, newFileName, mode, page, jquality, dlg);
			return retVal;
		}
		/// <summary>
		/// The wrapper keeps no list of its own. Any state built up by the reset, add and combine
		/// calls lives inside the control between calls, and the wrapper forwards them in whatever
		/// order the caller makes them.
		/// </summary>
		public virtual void ResetCombineStarFaxList() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("ResetCombineStarFaxList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.ResetCombineStarFaxList();
		}
		/// <summary>
		/// Forwards one file name per call. The returned int is the control's own status.
		/// </summary>
		public virtual int AddCombineStarFaxList(string addFileName) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("AddCombineStarFaxList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.AddCombineStarFaxList(addFileName);
			return retVal;
		}
		/// <summary>
		/// Combines whatever the control has accumulated from the earlier add calls. Nothing here
		/// checks that any were made.
		/// </summary>
		public virtual int CombineStarFaxFile(string cmbFileName, short mode, short jquality, short dlg) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("CombineStarFaxFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.CombineStarFaxFile(cmbFileName, mode, jquality, dlg);
			return retVal;
		}
		/// <summary>
		/// Like the combine lists, the user details set below are not stored in the wrapper. Only
		/// the control holds them.
		/// </summary>
		public virtual void ResetUserInfoForCover() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("ResetUserInfoForCover", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.ResetUserInfoForCover();
		}
		/// <summary>
		/// Ten strings are forwarded positionally, so their order must match the control's
		/// signature exactly.
		/// </summary>
		public virtual void SetUserInfoForCover(string country, string area, string company, 
											string section, string post, string name, 
											string iD, string pFaxNumber, 
											string pZip, string address) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("SetUserInfoForCover", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SetUserInfoForCover(country, area, company, section, post, name, iD, pFaxNumber, pZip, address);
		}
		/// <summary>
		/// Fifteen arguments, mostly strings, go straight through in declared order, with the int
		/// result returned unchanged.
		/// </summary>
		public virtual int CoverToSendFile(string srcFileName, string disFileName, short mode, string company, 
									string division, string position, string name, 
									string zipCode, string address1, string address2, 
									string telephone, string fax, string title, 
									string page, string memo) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("CoverToSendFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.CoverToSendFile(srcFileName, disFileName, mode, company, division, position, name,
										zipCode, address1, address2, telephone, fax, title, page, memo);
			return retVal;
		}
		/// <summary>
		/// Pass-through of three file names. The wrapper does not touch the files itself.
		/// </summary>
		public virtual int MakeStarFaxLnkFile(string coverName, string docName, string lnkFileName) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("MakeStarFaxLnkFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.MakeStarFaxLnkFile(coverName, docName, lnkFileName);
			return retVal;
		}
		/// <summary>
		/// Sixteen arguments are forwarded unchanged. Because many share the short type, a swapped
		/// argument compiles without error.
		/// </summary>
		public virtual int ConvertFile(string exiFileName, string newFileName, short page, short type, short tiffComp, 
			short color, short jquality, short saveMode, short paper, short fitPage,
			short rotate, int width, int height, int resoX, int resoY, short dlg) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("ConvertFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.ConvertFile(exiFileName, newFileName, page, type, tiffComp, 
							color, jquality,
							saveMode, paper, fitPage, rotate, width, height, resoX, resoY, dlg);
			return retVal;
		}
		/// <summary>
		/// Second reset, add and combine trio, separate from the one above. It likewise keeps its
		/// state only in the control.
		/// </summary>
		public virtual void ResetCombineList() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("ResetCombineList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.ResetCombineList();
		}
		public virtual int AddCombineList(string addFileName) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("AddCombineList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.AddCombineList(addFileName);
			return retVal;
		}
		/// <summary>
		/// Combines the files added through AddCombineList, using the format settings passed here.
		/// </summary>
		public virtual int CombineFile(string cmbFileName, short type, short tiffComp, short color,  
			short jquality, short saveMode,	short paper, int resoX, int resoY, short dlg) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("CombineFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.CombineFile(cmbFileName, type, tiffComp, color, 
							jquality, saveMode, paper, resoX, resoY, dlg);
			return retVal;
		}
		/// <summary>
		/// Forwards to the control, which does the acquisition itself. The int result is returned
		/// unchanged.
		/// </summary>
		public virtual int GetStarFaxFileFromTWAIN(string saveFileName, short mode, short jquality) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetStarFaxFileFromTWAIN", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.GetStarFaxFileFromTWAIN(saveFileName, mode, jquality);
			return retVal;
		}
		/// <summary>
		/// Pass-through with no arguments. The result is the control's own int.
		/// </summary>
		public virtual int SelectTWAIN() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("SelectTWAIN", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.SelectTWAIN();
			return retVal;
		}
		/// <summary>
		/// Nine format and resolution arguments are forwarded in declared order.
		/// </summary>
		public virtual int GetFileFromTWAIN(string saveFileName, short type, short tiffComp, short color, 
										short jquality, short saveMode, 
										short paper, int resoX, int resoY) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetFileFromTWAIN", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.GetFileFromTWAIN(saveFileName, type, tiffComp, color, jquality, saveMode,
										paper, resoX, resoY);
			return retVal;
		}
		/// <summary>
		/// Pass-through of the cover name. The int comes straight from the control.
		/// </summary>
		public virtual int GetCoverLangMode(string coverName) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetCoverLangMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.GetCoverLangMode(coverName);
			return retVal;
		}
		/// <summary>
		/// All ten strings are ref, so whatever the control writes into them replaces the caller's
		/// values after the call.
		/// </summary>
		public virtual int GetStarFaxUserInfo(short mode, ref string country, ref string area, ref string company, 
											ref string section, ref string post, ref string name, 
											ref string iD, ref string faxNumber, 
											ref string zip, ref string address) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetStarFaxUserInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.GetStarFaxUserInfo(mode, ref country, ref area, ref company, ref section, ref post, ref name, 
												ref iD, ref faxNumber, ref zip, ref address);
			return retVal;
		}
		/// <summary>
		/// The folder string is written back through ref. The return value is the control's status.
		/// </summary>
		public virtual int GetStarFaxSendFolder(ref string folder) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetStarFaxSendFolder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.GetStarFaxSendFolder(ref folder);
			return retVal;
		}
		/// <summary>
		/// Mirrors the method above, with the folder written back through ref.
		/// </summary>
		public virtual int GetStarFaxRecvFolder(ref string folder) 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("GetStarFaxRecvFolder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int retVal = this.ocx.GetStarFaxRecvFolder(ref folder);
			return retVal;
		}
		/// <summary>
		/// Also reached through the delegate set in the constructor, so an about-box request before
		/// attachment throws.
		/// </summary>
		public virtual void AboutBox() 
		{
			if (this.ocx == null) 
			{
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AboutBox();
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
			// Any failure here is swallowed. The control then raises no events into .NET, and
			// cookie may be left null.
			try 
			{
				this.eventMulticaster = new AxSfwDocEventMulticaster(this);
				// Connects the sink to the control's connection point for the events interface
				// type. The link lasts until the cookie is disconnected.
				this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(SFWDOCLib._DSfwDocEvents));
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
				// If CreateSink failed, cookie is null and this throws. The catch swallows that
				// along with any disconnect error.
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
				// If the object from GetOcx does not implement this interface, the cast throws and
				// the catch leaves ocx null. Later method calls then throw
				// InvalidActiveXStateException.
				this.ocx = (SFWDOCLib._DSfwDoc) this.GetOcx();
			}
			catch (System.Exception) 
			{
			}
		}
	}
}

namespace AxSFWDOCLib
{
	/// <summary>
	/// This class represents the coclass to be hooked up to the connection point.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxSfwDocEventMulticaster : SFWDOCLib._DSfwDocEvents
	{
		private AxSfwDoc parent;

		/// <summary>
		/// Constructor for the event multicaster which will help raise events.
		/// </summary>
		/// <param name="parent">class AxSfwDoc</param>
		public AxSfwDocEventMulticaster(AxSfwDoc parent) 
		{
			// Stores the owning wrapper, giving the sink a reference back to the control it
			// serves.
			this.parent = parent;
		}
	}
}
