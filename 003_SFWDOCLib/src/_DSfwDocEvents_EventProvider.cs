/*
 * Connects to a COM object's event source: the constructor stores the object as a connection-point
 * container, and Init then asks it for one connection point and creates an empty sink-helper list.
 */
namespace SFWDOCLib
{
	internal sealed partial class _DSfwDocEvents_EventProvider : _DSfwDocEvents_Event, global::System.IDisposable
	{
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            global::System.Guid eventsGuid = new global::System.Guid(new byte[] { 0x65, 0x00, 0x27, 0xea, 0x26, 0x4a, 0x6a, 0x40, 0x83, 0x43, 0xba, 0xcf, 0xe7, 0x58, 0x62, 0xd5 });
            // Uses the container set by the constructor, so construction must come first.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new global::System.Collections.ArrayList();
		}
		
		public _DSfwDocEvents_EventProvider(object container)
		{
            // The cast throws InvalidCastException when the object lacks
            // IConnectionPointContainer.
            m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}
				
        public void Dispose()
        {
            Finalize();
            // Stops the finalizer from running the same cleanup again.
            global::System.GC.SuppressFinalize(this);
        }

    }

}
