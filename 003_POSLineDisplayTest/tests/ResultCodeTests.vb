Imports System.IO
Imports Xunit

Public Class ResultCodeTests

    <Fact>
    Public Sub MainPrintsTheNameOfEachCode()
        Dim output As New StringWriter()
        ' Main writes to Console, so its lines are captured here.
        Console.SetOut(output)
        POSLineDisplayTest.Program.Main({"0", "101", "102", "103", "104", "105", "106", "107", "108", "109", "110", "111", "112", "113", "114"})
        ' Newlines become "|" so the check holds whatever the platform's newline is. Each code
        ' must come out beside its name in Opos order, for example 112 beside OposETimeout.
        Assert.Equal("0 OposSuccess|101 OposEClosed|102 OposEClaimed|103 OposENotclaimed|104 OposENoservice|105 OposEDisabled|106 OposEIllegal|107 OposENohardware|108 OposEOffline|109 OposENoexist|110 OposEExists|111 OposEFailure|112 OposETimeout|113 OposEBusy|114 OposEExtended|",
                     output.ToString().Replace(Environment.NewLine, "|"))
    End Sub

    <Fact>
    Public Sub AnyOtherCodeIsUnknown()
        ' 999 lies outside 0 and 101 to 114, so it gets the fallback name.
        Assert.Equal("OposUnknownResultCode", POSLineDisplayTest.OposX.ResultCodeDescription(999))
    End Sub

End Class
