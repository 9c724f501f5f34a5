/*
 * Hosts the ActiveX control named by the CLSID and exposes its two events as .NET events. When
 * AxHost asks for a sink, the control's _IOPOSLineDisplayEvents connection point is connected to
 * an event multicaster that wraps this control, and the multicaster turns the COM calls into the
 * public events. The cookie kept from that connection is what DetachSink later uses to disconnect.
 */
using System.Windows.Forms;

using OposLineDisplay_1_11_Lib;

namespace AxOposLineDisplay_1_11_Lib
{
    /// <summary>
    /// Hosts the OPOS LineDisplay ActiveX control and hands its events to .NET handlers.
    /// </summary>
    [AxHost.Clsid("{ccb90102-b81e-11d2-ab74-0040054c3719}")]
    public class AxOPOSLineDisplay : AxHost {

        AxHost.ConnectionPointCookie cookie;

        public AxOPOSLineDisplay() : base("ccb90102-b81e-11d2-ab74-0040054c3719") {
        }

        public event _IOPOSLineDisplayEvents_DirectIOEventEventHandler DirectIOEvent;
        public event _IOPOSLineDisplayEvents_StatusUpdateEventEventHandler StatusUpdateEvent;

        /// <summary>
        /// Handlers run in subscription order on one shared args object, so a later handler sees an
        /// earlier one's writes; with no subscriber the args keep what the caller put in.
        /// </summary>
        internal void RaiseOnDirectIOEvent(object sender, _IOPOSLineDisplayEvents_DirectIOEventEvent e) {
            if (DirectIOEvent != null) {
                DirectIOEvent(sender, e);
            }
        }

        internal void RaiseOnStatusUpdateEvent(object sender, _IOPOSLineDisplayEvents_StatusUpdateEventEvent e) {
            if (StatusUpdateEvent != null) {
                StatusUpdateEvent(sender, e);
            }
        }

        protected override void CreateSink() {
            cookie = new AxHost.ConnectionPointCookie(GetOcx(), new AxOPOSLineDisplayEventMulticaster(this), typeof(_IOPOSLineDisplayEvents));
        }

        /// <summary>
        /// Setting the cookie to null after disconnecting makes a second detach do nothing instead
        /// of disconnecting again.
        /// </summary>
        protected override void DetachSink() {
            if (cookie != null) {
                cookie.Disconnect();
                cookie = null;
            }
        }
    }
}
