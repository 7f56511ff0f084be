''' <summary>
''' Checks operation 7 with each OpAdd option on the lines "ab" and "cd", and compares the result
''' with '|' standing for LF.
''' </summary>
Public Class AddLineTests
    Inherits FormTest

    <Theory>
    <InlineData("OpAdd1", "N", "", "ab|N|cd|||")>
    <InlineData("OpAdd2", "N", "", "ab|cd|N|||")>
    <InlineData("OpAdd3", "a", "N", "ab|N|cd|||")>
    <InlineData("OpAdd4", "c", "N", "ab|N|cd|||")>
    <InlineData("OpAdd5", "c", "N", "ab|cNd|||")>
    <InlineData("OpAdd6", "c", "N", "ab|Ncd|||")>
    <InlineData("OpAdd7", "", "", "a|ab|cd|||")>
    <InlineData("OpAdd8", "", "", "ab|cd||a|")>
    <InlineData("OpAdd9", "H", "T", "H|ab|cd|||T|")>
    <InlineData("OpAdd12", "1", "3", "001 ab|002 cd|003 ||")>
    <InlineData("OpAdd12", "5", "0", "5 ab|6 cd|7 ||")>
    Sub LinesAreAdded(ByVal Op As String, ByVal Add1 As String, ByVal Add2 As String, ByVal Expected As String)
        Check(Op)
        F.TAdd1.Text = Add1
        F.TAdd2.Text = Add2
        F.TAdd3.Text = "1"
        F.TAdd4.Text = "1"
        ' For OpAdd12, Add1 "1" and Add2 "3" give "001 ab", padded to three digits. Add1 "5" with
        ' Add2 "0" starts at 5 with no padding.
        Assert.Equal(Expected.Replace("|", vbLf), Run(7, "ab", "cd"))
    End Sub

    <Theory>
    <InlineData("OpAdd10")>
    <InlineData("OpAdd11")>
    Sub TextAtARandomPlace(ByVal Op As String)
        Check(Op)
        F.TAdd1.Text = "N"
        Dim Result As String = Run(7, "ab", "cd")
        Assert.Contains("N", Result)
        ' The place is random, so the test only checks that N appears and that removing N gives
        ' back the plain output.
        Assert.Equal("ab" & vbLf & "cd" & vbLf & vbLf & vbLf, Result.Replace("N", ""))
    End Sub
End Class
