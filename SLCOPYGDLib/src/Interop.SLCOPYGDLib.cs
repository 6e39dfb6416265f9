/*
 * Gives .NET code a typed COM view of a licensing component, and turns off warning 1591 so its
 * public members need no XML doc comments. _DSLCopyGd is the dispatch interface. SLCopyGdClass is
 * the creatable coclass whose extern methods the runtime routes to the native object using the
 * same DispIds, so a DispId changed on one side must be changed on the other. Strings cross as
 * BSTRs, and every result comes back as a plain bool, short, int or string. Events are reached
 * through _DSLCopyGdEvents_EventProvider, which finds a connection point on the object and keeps
 * sink helpers in a list, and the two enums give fixed numbers for registry hives and states.
 */
#pragma warning disable 1591

namespace SLCOPYGDLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    /// Calls through this interface are late bound: InterfaceIsIDispatch makes the runtime go
    /// through IDispatch::Invoke with each member's DispId. Member order therefore does not matter,
    /// but every DispId must match the component's type library. FHidden asks type library browsers
    /// not to show the interface, and the GUID is the interface ID the runtime queries for when a
    /// COM object is cast to this type.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("4251F084-8D61-4BF5-B4E6-EB783D0330F9")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSLCopyGd
    {
        
        /// <summary>
        /// Takes a data ID as a BSTR and returns a bool marshaled as a VARIANT_BOOL. A false result
        /// carries no reason with it; GetDenialReason and GetLastError are the interface's only
        /// int-returning members and its only channels for more detail.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool AllowedToRunOnThisComputer([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID);
        
        /// <summary>
        /// Has no arguments, so the code it returns can only reflect state held by the component,
        /// and its value depends on calls already made on the same instance.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int GetDenialReason();
        
        /// <summary>
        /// Takes all three strings by value, so nothing comes back to the caller except the bool
        /// that reports whether the store worked.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool StoreLicenseKeyAndReplyKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szReplyKey);
        
        /// <summary>
        /// Both key parameters are ref BSTRs: the marshaler passes the current strings in and
        /// copies whatever the component writes back into the caller's variables. Callers must pass
        /// assignable variables, and the bool result reports success separately from the strings.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool GetLicenseKeyAndReplyKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string szLicenseKey, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string szReplyKey);
        
        /// <summary>
        /// Receives the page address and a license key together and returns true or false for the
        /// attempt; neither string is changed for the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool OpenRegistrationPage([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szURL, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey);
        
        /// <summary>
        /// Like GetDenialReason it takes no argument, so the int it returns depends only on state
        /// the component holds from earlier calls on this object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int GetLastError();
        
        /// <summary>
        /// Returns a new string for the given key. The argument is passed by value, so the caller's
        /// string is never changed and only the return value carries the result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string AddComputerIDToLicenseKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey);
        
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool ValidateLicenseKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey);
        
        /// <summary>
        /// Differs from ValidateLicenseKey only by the extra prefix argument; GetPrefix returns a
        /// prefix string for a key, and CreateLicenseKey takes one, so the three share the same
        /// notion of prefix.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool ValidateLicenseKeyX([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szPrefix);
        
        /// <summary>
        /// The only demo method that takes a data ID. GetNoOfElapsedDays, IncreaseRunCount and
        /// GetNoOfRuns take none, so the record they work on must come from state held in the
        /// component or fixed inside it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool InitializeDemoHandling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID);
        
        /// <summary>
        /// The count comes back as a 16-bit short, so it can only range from -32768 to 32767; widen
        /// it before arithmetic that could go past that.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetNoOfElapsedDays();
        
        /// <summary>
        /// Reports only success or failure as a bool; the count itself is read separately through
        /// GetNoOfRuns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool IncreaseRunCount();
        
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetNoOfRuns();
        
        /// <summary>
        /// Like the other parameterless checks, its answer rests only on state kept by the
        /// component and on the machine, not on anything the caller passes in.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool SystemTimeNotAltered();
        
        /// <summary>
        /// Takes a prefix and a creation password as plain BSTRs and returns the created key as a
        /// new string, which has the type that GetPrefix, ValidateLicenseKey and
        /// ValidateLicenseKeyX accept.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CreateLicenseKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szPrefix, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szKeyCreationPassword);
        
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetPrefix([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey);
        
        /// <summary>
        /// Needs both keys at once, matching the pair that StoreLicenseKeyAndReplyKey writes and
        /// GetLicenseKeyAndReplyKey reads back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool ValidateReplyKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szReplyKey);
        
        /// <summary>
        /// Requires a reset password as well as the data ID, so it cannot be invoked with the data
        /// ID alone the way InitializeDemoHandling can.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool ResetDemoHandling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szResetPassword);
        
        /// <summary>
        /// Takes no input from the caller and returns a plain string, so any check of that string
        /// is left to a separate call such as ValidateReplyKey.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetReplyKeyFromClipboard();
        
        /// <summary>
        /// The Windows and browser checks each answer one yes-or-no question as a VARIANT_BOOL
        /// rather than returning a version or a name, so telling several cases apart takes several
        /// calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool IsWindowsVista();
        
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool WebBrowserIsFirefox();
        
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool WebBrowserIsChrome();
        
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool WebBrowserIsInternetExplorer();
        
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool IsWindows7();
        
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool IsWindows8();
        
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX that ActiveX containers invoke to show a
        /// control's About dialog; the method returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void AboutBox();
    }


    /// <summary>
    /// ClassInterfaceType.None means COM sees only the interfaces this class implements and no
    /// generated class interface; m_dwCookie is the only state it carries.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _DSLCopyGdEvents_SinkHelper : _DSLCopyGdEvents
    {
        
        /// <summary>
        /// Public so the event provider can store and read the connection cookie that
        /// IConnectionPoint.Advise hands out and Unadvise takes back.
        /// </summary>
        public int m_dwCookie;
        
        internal _DSLCopyGdEvents_SinkHelper()
        {
            // The constructor is internal, so only code in this assembly creates helpers, and each
            // one starts with a zero cookie.
            this.m_dwCookie = 0;
        }
    }

    internal sealed partial class _DSLCopyGdEvents_EventProvider : _DSLCopyGdEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor; Init calls FindConnectionPoint on it, so the object given
        /// to the constructor must implement IConnectionPointContainer.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Non-generic list that stays null until Init has run.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Holds the connection point Init finds for the event interface; it is null until then.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the event interface ID and resets the sink helper
        /// list. The constructor does not call it, so it must run before either field is used, and
        /// calling it again replaces the list with an empty one.
        /// </summary>
        private void Init()
        {
            Guid gg;
            IConnectionPoint tp = null;
            // The Guid(byte[]) constructor needs exactly 16 bytes and throws ArgumentException
            // otherwise; this is the interface ID whose connection point is requested.
            gg = new Guid(new byte[] { 217, 129, 38, 25, 95, 165, 188, 64, 166, 221, 188, 66, 66, 59, 201, 51 });
            // FindConnectionPoint is declared void in ComTypes, so a container with no connection
            // point for this ID raises a COMException from its failure HRESULT instead of
            // returning null.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref gg, out tp);
            // Assigned only after the lookup returns, so a lookup that throws leaves the field as
            // it was.
            this.m_ConnectionPoint = tp;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public _DSLCopyGdEvents_EventProvider(object container)
        {
            // The explicit cast throws InvalidCastException at construction when the container
            // does not implement IConnectionPointContainer, before any connection is attempted.
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }

        public void Dispose()
        {
            // Runs the Finalize cleanup at once instead of waiting for the garbage collector.
            this.Finalize();
            // Tells the GC not to finalize this object later, so the same cleanup is not done a
            // second time.
            GC.SuppressFinalize(this);
        }
    }
    
    
    /// <summary>
    /// ComImport with FCanCreate means new SLCopyGdClass() asks COM to create the object registered
    /// under this class GUID, and that throws a COMException when no such class is registered on
    /// the machine. FControl marks the class as an ActiveX control, and ComSourceInterfaces names
    /// the event interface in a string ended by two nulls.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("SLCOPYGDLib._DSLCopyGdEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.GuidAttribute("1CB049CA-7F48-45E3-8211-B0C0BE73B167")]
    public class SLCopyGdClass : _DSLCopyGd, SLCopyGd, _DSLCopyGdEvents_Event
    {
        /// <summary>
        /// Each method is extern with InternalCall and has no managed body: the runtime forwards
        /// the call to the COM object. These signatures and DispIds must therefore stay identical
        /// to the matching _DSLCopyGd members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool AllowedToRunOnThisComputer([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID);

        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetDenialReason();

        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool StoreLicenseKeyAndReplyKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szReplyKey);

        /// <summary>
        /// Uses the same ref BSTR marshaling as the interface, so values the component writes come
        /// back in the caller's variables.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool GetLicenseKeyAndReplyKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string szLicenseKey, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string szReplyKey);

        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool OpenRegistrationPage([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szURL, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey);

        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetLastError();

        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string AddComputerIDToLicenseKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey);

        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateLicenseKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey);

        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateLicenseKeyX([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szPrefix);

        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool InitializeDemoHandling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID);

        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern short GetNoOfElapsedDays();

        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IncreaseRunCount();

        /// <summary>
        /// Returns a 16-bit short like GetNoOfElapsedDays, with the same -32768 to 32767 range.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern short GetNoOfRuns();

        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool SystemTimeNotAltered();

        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string CreateLicenseKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szPrefix, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szKeyCreationPassword);

        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetPrefix([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey);

        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateReplyKey([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szLicenseKey, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szReplyKey);

        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ResetDemoHandling([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szDataID, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szResetPassword);

        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetReplyKeyFromClipboard();

        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsWindowsVista();

        [System.Runtime.InteropServices.DispIdAttribute(28)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool WebBrowserIsFirefox();

        [System.Runtime.InteropServices.DispIdAttribute(29)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool WebBrowserIsChrome();

        [System.Runtime.InteropServices.DispIdAttribute(30)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool WebBrowserIsInternetExplorer();

        [System.Runtime.InteropServices.DispIdAttribute(31)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsWindows7();

        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsWindows8();

        /// <summary>
        /// Uses the stock about-box DispId, as the interface member does.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// Names registry hives by number. No member has the value 0, so default(enumRHK) matches
    /// neither name.
    /// </summary>
    public enum enumRHK
    {
        /// <summary>
        /// Per-user hive: what is written here is seen only by the current user.
        /// </summary>
        Registry_HKEY_CURRENT_USER = 1,
        /// <summary>
        /// Machine-wide hive shared by all users; writing under it usually needs administrator
        /// rights.
        /// </summary>
        Registry_HKEY_LOCAL_MACHINE = 2,
    }

    /// <summary>
    /// States are numbered 0 to 5. Enum fields default to 0, so an enumST that was never set reads
    /// as StNoValue.
    /// </summary>
    public enum enumST
    {
        StNoValue = 0,
        StDemo = 1,
        StHire = 2,
        StFull = 3,
        StBlocked = 4,
        StUninstalled = 5,
    }
}
