// Asks the licence server (here the stand-in, stubs/Slcopygd) through SLCOPYGDLib's typed
// interface whether this program may run on this computer, and prints the answer and its reason.
using System;
using SLCOPYGDLib;

static class Program
{
    static int Main()
    {
        _DSLCopyGd licence = new Slcopygd.SLCopyGdServer();
        bool allowed = licence.AllowedToRunOnThisComputer("Regul5");
        Console.WriteLine("Allowed to run on this computer: " + allowed);
        if (!allowed)
            Console.WriteLine("Refused, denial reason " + licence.GetDenialReason() + ", last error " + licence.GetLastError());
        return 0;
    }
}
