using System;

using AxOposLineDisplay_1_11_Lib;

// Plays the host's part: the ActiveX control's events are fired by hand into the multicaster.
// Usage: AxOposLineDisplayExample.exe eventNumber pData pString statusData
static class Program {

    [STAThread]
    static void Main(string[] args) {
        AxOPOSLineDisplay display = new AxOPOSLineDisplay();
        display.DirectIOEvent += (sender, e) => {
            Console.WriteLine("DirectIOEvent handler got {0} {1} \"{2}\"", e.eventNumber, e.pData, e.pString);
            e.pData += 1;
            e.pString += " read";
        };
        display.StatusUpdateEvent += (sender, e) => Console.WriteLine("StatusUpdateEvent handler got {0}", e.data);

        AxOPOSLineDisplayEventMulticaster control = new AxOPOSLineDisplayEventMulticaster(display);
        int eventNumber = int.Parse(args[0]);
        int pData = int.Parse(args[1]);
        string pString = args[2];
        control.DirectIOEvent(eventNumber, ref pData, ref pString);
        Console.WriteLine("came back: {0} {1} \"{2}\"", eventNumber, pData, pString);
        control.StatusUpdateEvent(int.Parse(args[3]));
    }
}
