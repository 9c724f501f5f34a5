/*
 * Receives the line display's COM event callbacks and forwards each one to the parent
 * AxOPOSLineDisplay. Each call's arguments are wrapped in an event object, and the parent is
 * passed as the sender. DirectIO's by-ref values make a round trip through that object.
 */
using System.Runtime.InteropServices;
using System.Windows.Forms;

using OposLineDisplay_1_11_Lib;

namespace AxOposLineDisplay_1_11_Lib
{
    /// <summary>
    /// With no class interface generated, COM reaches this object only through the event interface
    /// it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxOPOSLineDisplayEventMulticaster :
        _IOPOSLineDisplayEvents {

        AxOPOSLineDisplay parent;

        public  AxOPOSLineDisplayEventMulticaster(AxOPOSLineDisplay parent) {
            this.parent = parent;
        }

        public virtual void DirectIOEvent(int eventNumber, ref int pData, ref string pString) {
            _IOPOSLineDisplayEvents_DirectIOEventEvent e = new _IOPOSLineDisplayEvents_DirectIOEventEvent(eventNumber, pData, pString);
            parent.RaiseOnDirectIOEvent(parent, e);
            // Copies back any values handlers changed, so they reach the caller; for example, a
            // handler that sets e.pData to 5 makes pData 5.
            pData  = e.pData;
            pString = e.pString;
        }
        public virtual void StatusUpdateEvent(int data) {
            _IOPOSLineDisplayEvents_StatusUpdateEventEvent e = new _IOPOSLineDisplayEvents_StatusUpdateEventEvent(data);
            parent.RaiseOnStatusUpdateEvent(parent, e);
        }

    }

    
    public delegate void _IOPOSLineDisplayEvents_DirectIOEventEventHandler(object sender, _IOPOSLineDisplayEvents_DirectIOEventEvent e);
    public delegate void _IOPOSLineDisplayEvents_StatusUpdateEventEventHandler(object sender, _IOPOSLineDisplayEvents_StatusUpdateEventEvent e);
}
