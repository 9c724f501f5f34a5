<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdGet = New System.Windows.Forms.Button
        Me.cmdSend = New System.Windows.Forms.Button
        Me.cboComport = New System.Windows.Forms.ComboBox
        Me.txtGet = New System.Windows.Forms.TextBox
        Me.txtSend = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.sp = New System.IO.Ports.SerialPort(Me.components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(11, 164)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(81, 25)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdGet
        '
        Me.cmdGet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGet.Location = New System.Drawing.Point(243, 164)
        Me.cmdGet.Name = "cmdGet"
        Me.cmdGet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGet.Size = New System.Drawing.Size(81, 25)
        Me.cmdGet.TabIndex = 16
        Me.cmdGet.Text = "Get"
        Me.cmdGet.UseVisualStyleBackColor = False
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSend.Location = New System.Drawing.Point(155, 164)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSend.Size = New System.Drawing.Size(81, 25)
        Me.cmdSend.TabIndex = 15
        Me.cmdSend.Text = "Send"
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'cboComport
        '
        Me.cboComport.BackColor = System.Drawing.SystemColors.Window
        Me.cboComport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboComport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboComport.Location = New System.Drawing.Point(91, 12)
        Me.cboComport.Name = "cboComport"
        Me.cboComport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboComport.Size = New System.Drawing.Size(137, 20)
        Me.cboComport.TabIndex = 14
        '
        'txtGet
        '
        Me.txtGet.AcceptsReturn = True
        Me.txtGet.BackColor = System.Drawing.SystemColors.Control
        Me.txtGet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGet.Location = New System.Drawing.Point(91, 92)
        Me.txtGet.MaxLength = 0
        Me.txtGet.Name = "txtGet"
        Me.txtGet.ReadOnly = True
        Me.txtGet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGet.Size = New System.Drawing.Size(241, 19)
        Me.txtGet.TabIndex = 12
        '
        'txtSend
        '
        Me.txtSend.AcceptsReturn = True
        Me.txtSend.BackColor = System.Drawing.SystemColors.Window
        Me.txtSend.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSend.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSend.Location = New System.Drawing.Point(90, 67)
        Me.txtSend.MaxLength = 0
        Me.txtSend.Name = "txtSend"
        Me.txtSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSend.Size = New System.Drawing.Size(241, 19)
        Me.txtSend.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(19, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "COMM. Port:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(19, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 25)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Receive:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(19, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 25)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Send"
        '
        'sp
        '
        Me.sp.BaudRate = 19200
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(91, 45)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(118, 16)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = "Binary Conversion"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 195)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdGet)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.cboComport)
        Me.Controls.Add(Me.txtGet)
        Me.Controls.Add(Me.txtSend)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sample program for VB.NET Ver1.0.0"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdGet As System.Windows.Forms.Button
    Public WithEvents cmdSend As System.Windows.Forms.Button
    Public WithEvents cboComport As System.Windows.Forms.ComboBox
    Public WithEvents txtGet As System.Windows.Forms.TextBox
    Public WithEvents txtSend As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sp As System.IO.Ports.SerialPort
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

End Class
