Imports System.IO.Ports
Friend Class Form1
	Inherits System.Windows.Forms.Form
'**********************************************************
'**  Outline : Sample program for SCD122U IC interface   **
'**  Date    : 2009/07/08                                **
'**  Version : Ver1.0.0                                  **
'**********************************************************
	Private Sub InitComport()
		Dim ComCount As Short
		
		cboComport.Items.Clear()
		' Every name from COM1 to COM255 is listed whether or not the port exists. A missing port
		' fails at Open.
		For ComCount = 1 To 255
			cboComport.Items.Add("COM" & CStr(ComCount))
		Next ComCount
		cboComport.SelectedIndex = 0
	End Sub
	
	Private Sub cboComport_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboComport.SelectedIndexChanged

        On Error GoTo cboComport_Change_Error

        ' Closing here lets the next Send or Get reopen the port under the newly chosen name,
        ' because PortName can only be set while the port is closed.
        If sp.IsOpen Then
            sp.Close()
        End If
        Exit Sub
cboComport_Change_Error:
        MsgBox(Err.Description, , CStr(Err.Number))
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        End
    End Sub
	
    Private Sub cmdGet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGet.Click
        Dim buf(256) As Byte
        Dim i As Integer
        Dim j As Short
        Dim received As String
        Dim deadline As Date

        Try
            txtGet.Text = ""

            'Port Open
            If Not sp.IsOpen Then
                sp.PortName = cboComport.Text
                sp.Open()
            End If

            'IC Reset Command write
            buf(0) = &H4
            buf(1) = &H1
            buf(2) = &H54
            buf(3) = &H17

            sp.Write(buf, 0, 4)

            'Wait until the Receive Buffer is fully loaded, or fail after two seconds.
            deadline = Now.AddSeconds(2)
            Do Until (sp.BytesToRead >= &H29)
                If Now > deadline Then Throw New TimeoutException()
            Loop

            'Reading the Received  Buffer
            i = sp.BytesToRead
            If i > 0 Then
                received = ""
                sp.Read(buf, 0, i)
                If CheckBox1.Checked Then
                    ' if Bynaly check box = True, displaying the Received buff ersin decimal on Text Get Ariea
                    For j = 0 To i - 1
                        ' Each byte gets a "%" prefix, the same format Send reads when the box is
                        ' checked. For example, bytes 59 and 0 show as "%59%0".
                        received = received & "%" & CStr(buf(j))
                    Next j
                    txtGet.Text = received
                Else
                    ' if Bynaly check box = False, displaying the buffers in ASCII on Text Get Ariea
                    For j = 0 To i - 1
                        ' Only bytes 0x20 to 0x7E and 0xA0 to 0xDF are shown; others are dropped,
                        ' so the text can be shorter than the byte count.
                        If ((buf(j) >= &H20 And buf(j) < &H7F) Or (buf(j) >= &HA0 And buf(j) <= &HDF)) Then
                            received = received & Chr(buf(j))
                        End If
                    Next j
                    txtGet.Text = received
                End If
            End If

        Catch ex As Exception
            'Err Display
            'if error occur, send the massage to MessageBox in Windows form
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
        Dim i As Integer
        Dim WCmd(Len(txtSend.Text)) As Byte
        Dim n1 As Integer
        Dim values As String()

        Try
            'Port Open
            If Not sp.IsOpen Then
                sp.PortName = cboComport.Text
                sp.Open()
            End If

            'If Check Box1 is True, converting string to decimal that user input in txtSend, then send out 
            If CheckBox1.Checked = True Then
                values = Split(txtSend.Text, "%")
                i = 0
                For n1 = 0 To UBound(values)
                    'if n1 string is empty, to do nothing
                    If values(n1) <> "" Then
                        ' Val reads the leading number of each piece, so "%4%1%84" gives bytes 4,
                        ' 1, 84. Values outside 0 to 255 make CByte throw, and the error is shown
                        ' by the catch below.
                        WCmd(i) = CByte(Val(values(n1)))
                        'counter up
                        i = i + 1
                    End If
                Next n1
                sp.Write(WCmd, 0, i)
            Else
                'If Check Box1 is False, converting each character that user input in txtSend to its code, then send out 
                For n1 = 0 To Len(txtSend.Text) - 1
                    ' After this loop n1 equals the text length, so exactly one byte per character
                    ' is sent. Empty text sends nothing.
                    WCmd(n1) = CByte(Asc(Mid(txtSend.Text, n1 + 1, 1)))
                Next n1
                sp.Write(WCmd, 0, n1)
            End If

        Catch ex As Exception

            'Err Display
            'if error occur, send the massage to MessageBox in Windows form
            MsgBox(ex.ToString)

        End Try
    End Sub

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        InitComport()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub
End Class
