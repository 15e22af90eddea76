#pragma warning disable 0465
namespace SFWDOCLib
{
	internal sealed partial class _DSfwDocEvents_EventProvider
	{
		/// <summary>
		/// Unadvises every sink helper and releases the connection point. Dispose calls it by name,
		/// so it is a method and not a destructor.
		/// </summary>
		public void Finalize()
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							_DSfwDocEvents_SinkHelper helper = (_DSfwDocEvents_SinkHelper)m_aEventSinkHelpers[index];
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							index = index + 1;
						}
						while (index < count);
					}
					global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
				}
			}
			catch (global::System.Exception)
			{
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
	}
}
