Module Program

    ' Prints each result code given on the command line beside its OPOS name.
    Sub Main(ByVal args() As String)
        For Each code As String In args
            Console.WriteLine(code & " " & ResultCodeDescription(code))
        Next
    End Sub

End Module
