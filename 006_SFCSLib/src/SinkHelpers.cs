namespace SFCSLib {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    ///SinkHelper Class for _DSFCSLogSnedEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSLogSnedEvents_SinkHelper : _DSFCSLogSnedEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSLogSnedEvents_SinkHelper() {
            // The cookie starts at zero, before this sink is tied to any connection point. Under
            // the COM connection point rules, Advise hands back a cookie and Unadvise needs that
            // same cookie to end the connection. This field must therefore keep the value exactly
            // as it was given. If it is overwritten, that connection can no longer be ended.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSLogDiffEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSLogDiffEvents_SinkHelper : _DSFCSLogDiffEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSLogDiffEvents_SinkHelper() {
            // An int field is already zero when the object is created, so this line only states
            // the starting value explicitly. Keep every sink starting from the same zero state so
            // that a sink which was never connected can be told apart by its cookie alone.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSEnvEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSEnvEvents_SinkHelper : _DSFCSEnvEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSEnvEvents_SinkHelper() {
            // The constructor is internal, so only code in this assembly can create a sink.
            // Outside callers reach these notices through the event interface on the coclass, here
            // SFCSEnvClass implementing _DSFCSEnvEvents_Event, not by building a sink themselves.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSLogRecvEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSLogRecvEvents_SinkHelper : _DSFCSLogRecvEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSLogRecvEvents_SinkHelper() {
            // With ClassInterfaceType.None, COM sees no generated class interface on this sink.
            // Its callable surface is exactly _DSFCSLogRecvEvents. Adding public members to this
            // class does not expose them to the component.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSSendMailEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSSendMailEvents_SinkHelper : _DSFCSSendMailEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSSendMailEvents_SinkHelper() {
            // A cookie only has meaning for the connection point that issued it. A value taken
            // from one source object cannot be used to disconnect this sink from another.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSSendFaxEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSSendFaxEvents_SinkHelper : _DSFCSSendFaxEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSSendFaxEvents_SinkHelper() {
            // FHidden only marks the type as hidden from type-browsing tools. It does not restrict
            // access; the class stays public and can still be referenced by name.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSLogQueEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSLogQueEvents_SinkHelper : _DSFCSLogQueEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSLogQueEvents_SinkHelper() {
            // One field holds one cookie, so one sink instance can track only one connection at a
            // time. Each separate connection needs its own sink if every one of them must later be
            // ended.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///SinkHelper Class for _DSFCSPrtFileEvents
    ///</summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DSFCSPrtFileEvents_SinkHelper : _DSFCSPrtFileEvents {
        
        /// <summary>
        ///current Cookie value
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///SinkHelper Constructor
        ///</summary>
        internal _DSFCSPrtFileEvents_SinkHelper() {
            // All eight sink classes differ only in the event interface they implement. Any change
            // to how the cookie is set or kept here should be made the same way in each of them,
            // or the sinks will no longer behave alike.
            this.m_dwCookie = 0;
        }
    }
}
