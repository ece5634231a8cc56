Imports Xunit
Imports SerialNumbers

' The rules the jobs rest on: the splash's stored wait and the registration key check.
Public Class RuleTests
    Inherits KeepsStoredSettings

    <Fact>
    Public Sub WaitIsStoredScrambledAndKeptBetween10And120Seconds()
        ' Reads the raw stored wait straight from the registry, to check that it is kept scrambled
        ' rather than as the number itself.
        Dim Stored As Func(Of Object) = Function() Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\Galleria Computer Solutions\\Serial Numbers").GetValue("Startup Data 2")
        SetTimer(25)
        Assert.Equal({"BMF", "25"}, {Stored(), GetTimer().ToString()})
        SetTimer(115)
        Assert.Equal({"YLF", "115"}, {Stored(), GetTimer().ToString()})
        ' Values outside 10 to 120 seconds are clamped: 200 reads back as 120 and 5 as 10.
        SetTimer(200)
        Assert.Equal(120S, GetTimer())
        SetTimer(5)
        Assert.Equal(10S, GetTimer())
    End Sub

    <Fact>
    Public Sub VerifyKeyRefusesMalformedKeys()
        Dim Check As New Galleria.SymRegAppClt
        ' Refused: an empty key, a single group, five groups of letters, and six groups. The same
        ' five-group key is also refused with the two-letter second argument.
        For Each Key As String In {"", "ABCDE", "ABCDE-FGHIJ-KLMNO-PQRST-UVWXY", "00000-00000-00000-00000-00000-00000"}
            Assert.False(Check.VerifyKey(Key, "RHY"), Key)
        Next
        Assert.False(Check.VerifyKey("ABCDE-FGHIJ-KLMNO-PQRST-UVWXY", "RH"))
    End Sub

End Class
