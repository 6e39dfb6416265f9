/*
 * Stand-in for the SLCOPYGD licensing component (the COM licence server behind SLCOPYGDLib's
 * _DSLCopyGd). There is no COM and no licence server here: this plain stand-in always refuses.
 * It is not allowed to run anywhere, it takes and validates no key, makes no key, and after a
 * refusal GetDenialReason and GetLastError tell why. It also is the connection point container
 * that _DSLCopyGdEvents_EventProvider looks up, with one connection point for _DSLCopyGdEvents.
 */
namespace Slcopygd
{
    using System;
    using System.Collections.Generic;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using SLCOPYGDLib;

    public class SLCopyGdServer : _DSLCopyGd, IConnectionPointContainer
    {
        /// <summary>Denial reason: no licence for this data ID on this computer.</summary>
        public const int DenialNoLicence = 1;
        /// <summary>Last error: the stand-in refused the call.</summary>
        public const int ErrorRefused = 1;

        private int denialReason;
        private int lastError;
        private readonly EventsConnectionPoint eventsPoint;

        public SLCopyGdServer()
        {
            this.eventsPoint = new EventsConnectionPoint(this);
        }

        private bool Refuse()
        {
            this.lastError = ErrorRefused;
            return false;
        }

        public bool AllowedToRunOnThisComputer(string szDataID)
        {
            this.denialReason = DenialNoLicence;
            return this.Refuse();
        }

        public int GetDenialReason() { return this.denialReason; }

        public bool StoreLicenseKeyAndReplyKey(string szDataID, string szLicenseKey, string szReplyKey) { return this.Refuse(); }

        public bool GetLicenseKeyAndReplyKey(string szDataID, ref string szLicenseKey, ref string szReplyKey)
        {
            szLicenseKey = string.Empty;
            szReplyKey = string.Empty;
            return this.Refuse();
        }

        public bool OpenRegistrationPage(string szURL, string szLicenseKey) { return this.Refuse(); }

        public int GetLastError() { return this.lastError; }

        public string AddComputerIDToLicenseKey(string szLicenseKey) { this.Refuse(); return string.Empty; }

        public bool ValidateLicenseKey(string szLicenseKey) { return this.Refuse(); }

        public bool ValidateLicenseKeyX(string szLicenseKey, string szPrefix) { return this.Refuse(); }

        public bool InitializeDemoHandling(string szDataID) { return this.Refuse(); }

        public short GetNoOfElapsedDays() { return 0; }

        public bool IncreaseRunCount() { return this.Refuse(); }

        public short GetNoOfRuns() { return 0; }

        public bool SystemTimeNotAltered() { return this.Refuse(); }

        public string CreateLicenseKey(string szPrefix, string szKeyCreationPassword) { this.Refuse(); return string.Empty; }

        public string GetPrefix(string szLicenseKey) { this.Refuse(); return string.Empty; }

        public bool ValidateReplyKey(string szLicenseKey, string szReplyKey) { return this.Refuse(); }

        public bool ResetDemoHandling(string szDataID, string szResetPassword) { return this.Refuse(); }

        public string GetReplyKeyFromClipboard() { return string.Empty; }

        // Not Windows, and no browser is asked.
        public bool IsWindowsVista() { return false; }
        public bool WebBrowserIsFirefox() { return false; }
        public bool WebBrowserIsChrome() { return false; }
        public bool WebBrowserIsInternetExplorer() { return false; }
        public bool IsWindows7() { return false; }
        public bool IsWindows8() { return false; }

        public void AboutBox()
        {
            Console.WriteLine("SLCOPYGD stand-in licence server: always refuses.");
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(_DSLCopyGdEvents).GUID)
            {
                // CONNECT_E_NOCONNECTION
                throw new COMException("No connection point for this interface.", unchecked((int)0x80040200));
            }
            ppCP = this.eventsPoint;
        }

        /// <summary>The connection point for _DSLCopyGdEvents: keeps the advised sinks by cookie.</summary>
        private sealed class EventsConnectionPoint : IConnectionPoint
        {
            private readonly SLCopyGdServer container;
            private readonly Dictionary<int, object> sinks = new Dictionary<int, object>();
            private int nextCookie = 1;

            public EventsConnectionPoint(SLCopyGdServer container)
            {
                this.container = container;
            }

            public void GetConnectionInterface(out Guid pIID)
            {
                pIID = typeof(_DSLCopyGdEvents).GUID;
            }

            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
            {
                ppCPC = this.container;
            }

            public void Advise(object pUnkSink, out int pdwCookie)
            {
                pdwCookie = this.nextCookie++;
                this.sinks.Add(pdwCookie, pUnkSink);
            }

            public void Unadvise(int dwCookie)
            {
                if (!this.sinks.Remove(dwCookie))
                {
                    throw new COMException("No connection for this cookie.", unchecked((int)0x80040200));
                }
            }

            public void EnumConnections(out IEnumConnections ppEnum)
            {
                throw new NotImplementedException();
            }
        }
    }
}
