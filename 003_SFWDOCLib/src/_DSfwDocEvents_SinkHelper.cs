/*
 * Hidden event sink that implements the event interface and holds one public int field starting at
 * 0.
 */
namespace SFWDOCLib
{
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSfwDocEvents_SinkHelper : _DSfwDocEvents
    {
        
        public int m_dwCookie;
        
        internal _DSfwDocEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
