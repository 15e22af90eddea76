using AxComponents;

namespace AxSFCSLib
{
	/// <summary>
	/// Where there is no COM, the control is made from the component class in the program's folder
	/// that carries its CLSID (see AxComponentStart); on Windows AxHost makes it as usual.
	/// </summary>
	public partial class AxSFCSSendFax
	{
		protected override void CreateHandle()
		{
			if (!AxComponentStart.OffWindows)
			{
				base.CreateHandle();
				return;
			}
			if (ocx == null)
			{
				ocx = (SFCSLib._DSFCSSendFax)AxComponentStart.Create(this);
				eventMulticaster = new AxSFCSSendFaxEventMulticaster(this);
				AxComponentStart.Advise(ocx, eventMulticaster, typeof(SFCSLib._DSFCSSendFaxEvents));
			}
		}

		/// <summary>
		/// Off Windows the control has no mnemonic (the form asks each child for one when a character
		/// key reaches no other control, and AxHost's own answer throws there); on Windows as usual.
		/// </summary>
		protected override bool ProcessMnemonic(char charCode)
		{
			return !AxComponentStart.OffWindows && base.ProcessMnemonic(charCode);
		}
	}
}
