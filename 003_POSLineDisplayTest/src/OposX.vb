Option Explicit On

Imports System.Diagnostics


Module OposX

    ' ------------------------------------------------------------------------
    ' Program:  OposX.mod
    ' Function: ResultCodeDescription
    '
    '       Maintains the correspondence between OPOS result codes
    '       and their textual representation.
    '
    '       The OPOS result code is passed to ResultCodeDescription().
    '       The textual OPOS constant is returned to the caller. For
    '       example, if OPOS_SUCCESS is passed to ResultCodeDescription(),
    '       "OposSuccess" is returned.
    ' ------------------------------------------------------------------------
    Public Function ResultCodeDescription(ByVal i_lResultCode As Object) As String

        ' The code arrives as Object, so each case is compared at run time, and the first matching
        ' case wins.
        Select Case i_lResultCode

            Case OPOS_SUCCESS : Return ("OposSuccess")
            Case OPOS_E_CLOSED : Return ("OposEClosed")
            Case OPOS_E_CLAIMED : Return ("OposEClaimed")
            Case OPOS_E_NOTCLAIMED : Return ("OposENotclaimed")
            Case OPOS_E_NOSERVICE : Return ("OposENoservice")
            Case OPOS_E_DISABLED : Return ("OposEDisabled")
            Case OPOS_E_ILLEGAL : Return ("OposEIllegal")
            Case OPOS_E_NOHARDWARE : Return ("OposENohardware")
            Case OPOS_E_OFFLINE : Return ("OposEOffline")
            Case OPOS_E_NOEXIST : Return ("OposENoexist")
            Case OPOS_E_EXISTS : Return ("OposEExists")
            Case OPOS_E_FAILURE : Return ("OposEFailure")
            Case OPOS_E_TIMEOUT : Return ("OposETimeout")
            Case OPOS_E_BUSY : Return ("OposEBusy")
            ' Only the name is returned; any extended detail code is not decoded here.
            Case OPOS_E_EXTENDED : Return ("OposEExtended")

            Case Else

                ' Debug.Assert only fires in Debug builds, flagging a code missing from this list;
                ' Release builds skip it and return the fallback name.
                Debug.Assert(False, "")
                Return ("OposUnknownResultCode")

        End Select

    End Function

End Module
