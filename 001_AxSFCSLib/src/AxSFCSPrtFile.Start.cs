using AxComponents;

namespace AxSFCSLib
{
	/// <summary>
	/// Where there is no COM, the control is made from the component class in the program's folder
	/// that carries its CLSID (see AxComponentStart); on Windows AxHost makes it as usual.
	/// </summary>
	public partial class AxSFCSPrtFile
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
				ocx = (SFCSLib._DSFCSPrtFile)AxComponentStart.Create(GetType());
				eventMulticaster = new AxSFCSPrtFileEventMulticaster(this);
				AxComponentStart.Advise(ocx, eventMulticaster, typeof(SFCSLib._DSFCSPrtFileEvents));
			}
		}
	}
}
