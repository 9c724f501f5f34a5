/*
 * Argument holders for the line display's DirectIO and StatusUpdate events, passed to managed
 * handlers as objects with public fields.
 */
namespace AxOposLineDisplay_1_11_Lib
{
    public class _IOPOSLineDisplayEvents_DirectIOEventEvent {
        public int eventNumber;
        /// <summary>
        /// pData and pString stay writable because the multicaster copies them back into its ref
        /// parameters after handlers run.
        /// </summary>
        public int pData;
        public string pString;

        public _IOPOSLineDisplayEvents_DirectIOEventEvent(int eventNumber, int pData, string pString) {
            this.eventNumber = eventNumber;
            this.pData = pData;
            this.pString = pString;
        }
    }

    public class _IOPOSLineDisplayEvents_StatusUpdateEventEvent {
        public int data;

        public _IOPOSLineDisplayEvents_StatusUpdateEventEvent(int data) {
            this.data = data;
        }
    }
}
