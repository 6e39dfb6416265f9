/*
 * The rest of the typed COM view in Interop.SLCOPYGDLib.cs: the event dispatch interface that
 * _DSLCopyGdEvents_SinkHelper implements, the event interface that SLCopyGdClass and
 * _DSLCopyGdEvents_EventProvider implement, the coclass interface SLCopyGd, and the other part of
 * _DSLCopyGdEvents_EventProvider (the Finalize cleanup that Dispose runs).
 */
#pragma warning disable 1591, 0465

namespace SLCOPYGDLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// The event dispatch interface: its ID is the one _DSLCopyGdEvents_EventProvider.Init asks
    /// the connection point container for. The sink helper implements it without members, so the
    /// component raises no events through it.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("192681D9-A55F-40BC-A6DD-BC42423BC933")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSLCopyGdEvents
    {
    }

    /// <summary>
    /// The .NET event view of _DSLCopyGdEvents, served by _DSLCopyGdEvents_EventProvider.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(_DSLCopyGdEvents), typeof(_DSLCopyGdEvents_EventProvider))]
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface _DSLCopyGdEvents_Event
    {
    }

    /// <summary>
    /// The coclass interface: _DSLCopyGd with its events, created as SLCopyGdClass.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("4251F084-8D61-4BF5-B4E6-EB783D0330F9")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(SLCopyGdClass))]
    public interface SLCopyGd : _DSLCopyGd, _DSLCopyGdEvents_Event
    {
    }

    internal sealed partial class _DSLCopyGdEvents_EventProvider
    {
        /// <summary>
        /// Unadvises every sink helper from the connection point and lets the connection point go.
        /// Nothing to do when Init never ran.
        /// </summary>
        public void Finalize()
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    return;
                }
                foreach (_DSLCopyGdEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                {
                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                }
                this.m_aEventSinkHelpers.Clear();
                if (Marshal.IsComObject(this.m_ConnectionPoint))
                {
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                }
                this.m_ConnectionPoint = null;
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
