Imports System.IO
Imports System.Threading
Imports SCD122USample
Imports Xunit

' Drives Form1 against stand-in card readers (stubs/scd122u/reader.py) linked as COM1 and COM2 in a
' folder of its own. The test run preloads stubs/scd122u/ptyioctl.so, so that the ports open.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so each Fact gets a fresh form, a
    ''' fresh folder and its own list of readers.
    ''' </summary>
    Private ReadOnly form As New Form1()
    ''' <summary>
    ''' Every reader started through StartReader is added here so that Dispose can kill it.
    ''' </summary>
    Private ReadOnly readers As New List(Of Process)

    Public Sub New()
        ' A random name under the temp folder keeps each test's port files apart from those of
        ' other tests.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' The readers inherit this as their working directory and create their port files in it,
        ' and StartReader checks for the same relative name.
        Directory.SetCurrentDirectory(folder)
        ' The form is shown before any test drives it, because PerformClick only clicks a button
        ' that is visible and enabled.
        form.Show()
    End Sub

    Private Function StartReader(port As String, Optional card As String = "") As Process
        ' The script path climbs five folders from the test binaries' folder.
        Dim script = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/scd122u/reader.py")
        ' The card text is wrapped in double quotes so that one with a space, such as "Card 1",
        ' arrives as one argument. Standard output is redirected so Received can read the bytes
        ' the reader logs.
        Dim reader = Process.Start(New ProcessStartInfo("python3", script & " " & port & " """ & card & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        readers.Add(reader)
        ' Waits until the reader has created the port file, so the form never opens a port that is
        ' not there yet.
        Do Until File.Exists(port)
            Thread.Sleep(50)
        Loop
        Return reader
    End Function

    ''' <summary>
    ''' Reads count lines, one byte value per line, and joins them with spaces. Each line may take
    ''' ten seconds, and a failed wait reports the bytes gathered so far.
    ''' </summary>
    Private Shared Function Received(reader As Process, count As Integer) As String
        Dim bytes As New List(Of String)
        For i = 1 To count
            Dim line = reader.StandardOutput.ReadLineAsync()
            Assert.True(line.Wait(10000), "the reader got only: " & String.Join(" ", bytes))
            bytes.Add(line.Result)
        Next
        Return String.Join(" ", bytes)
    End Function

    Private Sub Send(text As String)
        form.txtSend.Text = text
        form.cmdSend.PerformClick()
    End Sub

    <Fact>
    Public Sub StartListsCom1ToCom255WithCom1Chosen()
        Assert.Equal(255, form.cboComport.Items.Count)
        Assert.Equal("COM255", form.cboComport.Items(254))
        Assert.Equal("COM1", form.cboComport.Text)
    End Sub

    <Fact>
    Public Sub SendTextSendsOneBytePerCharacterAndNothingForEmptyText()
        Dim reader = StartReader("COM1")
        ' The empty send must add no byte, so the three lines read next are exactly "Hi!": H=72,
        ' i=105, !=33.
        Send("")
        Send("Hi!")
        Assert.Equal("72 105 33", Received(reader, 3))
    End Sub

    <Fact>
    Public Sub SendWithBinaryConversionSendsTheNumbers()
        Dim reader = StartReader("COM1")
        ' With the box checked, each %n in the text is sent as the byte n, so "%4%1%84%23" gives
        ' 4, 1, 84, 23.
        form.CheckBox1.Checked = True
        Send("%4%1%84%23")
        Assert.Equal("4 1 84 23", Received(reader, 4))
    End Sub

    <Fact>
    Public Sub GetShowsTheCardDataAsTextOrAsNumbers()
        Dim reader = StartReader("COM1", "Card 1")
        form.cmdGet.PerformClick()
        Assert.Equal("4 1 84 23", Received(reader, 4))
        Assert.Equal("Card 1", form.txtGet.Text)
        form.CheckBox1.Checked = True
        form.cmdGet.PerformClick()
        ' As numbers, each answer byte is shown as %n: "Card 1" gives %67%97%114%100%32%49,
        ' followed by 35 zero bytes, 41 in all.
        Assert.Equal("%67%97%114%100%32%49" & String.Concat(Enumerable.Repeat("%0", 35)), form.txtGet.Text)
    End Sub

    <Fact>
    Public Sub GetShowsATimeoutWhenTheReaderDoesNotAnswer()
        Dim reader = StartReader("COM1", "Card 1")
        ' SIGSTOP freezes the reader so that Get gets no answer.
        Process.Start("kill", "-STOP " & reader.Id).WaitForExit()
        ' Should Get still be waiting after ten seconds, the reader answers and no box is shown.
        Dim answerLate As New Timer(Sub() Process.Start("kill", "-CONT " & reader.Id), Nothing, 10000, Timeout.Infinite)
        Dim shown As String = Nothing
        ' A UI-thread timer still ticks while a modal box runs inside the click, so it can read
        ' that box and close it.
        Dim closeBox As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler closeBox.Tick,
            Sub()
                For Each box As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                    If box IsNot form Then
                        ' All the box's private string fields are joined, so the error text is
                        ' found in whichever field holds it.
                        shown = String.Concat(From field In box.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                              Select TryCast(field.GetValue(box), String))
                        box.Close()
                        Return
                    End If
                Next
            End Sub
        closeBox.Start()
        form.cmdGet.PerformClick()
        closeBox.Dispose()
        answerLate.Dispose()
        Assert.Contains("TimeoutException", shown)
        Assert.Equal("", form.txtGet.Text)
    End Sub

    <Fact>
    Public Sub ChoosingAnotherPortSendsToIt()
        Dim first = StartReader("COM1")
        Dim second = StartReader("COM2")
        Send("a")
        Assert.Equal("97", Received(first, 1))
        ' Index 1 is COM2, so the next byte must reach the second reader.
        form.cboComport.SelectedIndex = 1
        Send("b")
        Assert.Equal("98", Received(second, 1))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        For Each reader In readers
            ' Kill also ends a reader that is still stopped.
            reader.Kill()
        Next
    End Sub

End Class
