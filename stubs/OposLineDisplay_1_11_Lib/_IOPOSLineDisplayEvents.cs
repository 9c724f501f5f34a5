// Stand-in for the interop assembly that Windows makes from the OPOS LineDisplay ActiveX control:
// only the event interface, with the two events that AxOPOSLineDisplayEventMulticaster implements.
namespace OposLineDisplay_1_11_Lib
{
    public interface _IOPOSLineDisplayEvents {
        void DirectIOEvent(int EventNumber, ref int pData, ref string pString);
        void StatusUpdateEvent(int Data);
    }
}
