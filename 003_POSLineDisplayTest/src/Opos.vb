''' <summary>
''' Holds fifteen Integer result codes as named constants: zero for success and the error codes 101
''' to 114, one apart, which other code can compare results against.
''' </summary>
Module Opos

    ' OPOS result codes, with the values of the OPOS standard.
    Public Const OPOS_SUCCESS As Integer = 0
    Public Const OPOS_E_CLOSED As Integer = 101
    Public Const OPOS_E_CLAIMED As Integer = 102
    Public Const OPOS_E_NOTCLAIMED As Integer = 103
    Public Const OPOS_E_NOSERVICE As Integer = 104
    Public Const OPOS_E_DISABLED As Integer = 105
    Public Const OPOS_E_ILLEGAL As Integer = 106
    Public Const OPOS_E_NOHARDWARE As Integer = 107
    Public Const OPOS_E_OFFLINE As Integer = 108
    Public Const OPOS_E_NOEXIST As Integer = 109
    Public Const OPOS_E_EXISTS As Integer = 110
    Public Const OPOS_E_FAILURE As Integer = 111
    Public Const OPOS_E_TIMEOUT As Integer = 112
    Public Const OPOS_E_BUSY As Integer = 113
    Public Const OPOS_E_EXTENDED As Integer = 114

End Module
