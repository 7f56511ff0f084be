''' <summary>
''' Checks the deletion options of operation 3: blank lines, head and tail lines, line ranges,
''' pattern matches and character classes. It also checks deleting whole source files.
''' </summary>
Public Class DeleteTests
    Inherits FormTest

    <Fact>
    Sub BlankLinesAreDeleted()
        Check("Op4")
        Assert.Equal("a" & vbLf & "b" & vbLf & vbLf, Run(3, "a", "", "b", ""))
    End Sub

    <Theory>
    <InlineData("Op1", "a||b|||c|", "a|b||c||")>
    <InlineData("OP2", "a||b|||", "a||b||")>
    <InlineData("Op3", "a|||b|", "a||b|||")>
    <InlineData("Op3", "a", "a||")>
    <InlineData("Op5", "|a||b||", "a||b||")>
    Sub RunsOfBlankLinesOrHeadAndTailBlankLines(ByVal Op As String, ByVal Text As String, ByVal Expected As String)
        Check(Op)
        ' The text is written without the final CRLF that Source adds, so blank runs are exact.
        ' For example, Op3 turns "a" into "a" followed by two LFs.
        File.WriteAllText(Path.Combine(Src, "a.txt"), Text.Replace("|", vbCrLf))
        Start(3)
        Assert.Equal(Expected.Replace("|", vbLf), Output("a.txt"))
    End Sub

    <Theory>
    <InlineData("Op6", False, "c|d|e")>
    <InlineData("Op6", True, "a|b|c")>
    <InlineData("Op7", False, "a|d|e")>
    <InlineData("Op7", True, "a|b|e")>
    Sub FirstOrLastLinesOrARange(ByVal Op As String, ByVal FromEnd As Boolean, ByVal Expected As String)
        Check(Op)
        ' With TDeleteRows 2, Op6 drops a and b, or d and e from the end. Op7 with the range 2 to
        ' 3 drops b and c, or c and d from the end.
        Check("ChRevert", FromEnd)
        F.TDeleteRows.Text = "2"
        F.TDelete2.Text = "2"
        F.TDelete3.Text = "3"
        Assert.Equal(Expected.Replace("|", vbLf) & vbLf & vbLf & vbLf, Run(3, "a", "b", "c", "d", "e"))
    End Sub

    <Theory>
    <InlineData(True, False, False, "xyz||")>
    <InlineData(False, False, False, "ac|xyz|||")>
    <InlineData(False, True, False, "ac||")>
    <InlineData(True, False, True, "xyz|B||")>
    Sub LinesOrTextMatchingAPattern(ByVal DelRow As Boolean, ByVal DelEx As Boolean, ByVal MatchCase As Boolean, ByVal Expected As String)
        Check("Op8")
        F.TDelete4.Text = "b+"
        Check("ChDelRow", DelRow)
        Check("ChDelEx", DelEx)
        Check("ChCase", MatchCase)
        ' With ChDelRow, lines that match b+ are removed. Without it only the match goes, so
        ' "abbc" becomes "ac". ChCase stops b+ from matching "B".
        Assert.Equal(Expected.Replace("|", vbLf) & vbLf, Run(3, "abbc", "xyz", "B"))
    End Sub

    <Theory>
    <InlineData("Op9", "a中B文")>
    <InlineData("Op10", "中1文2")>
    <InlineData("Op11", "中文")>
    <InlineData("Op12", "aB")>
    <InlineData("Op13", "12")>
    <InlineData("Op14", "aB12")>
    <InlineData("Op15", "aB12")>
    <InlineData("Op16", "中文")>
    Sub DigitsLettersOrChineseAreDeletedOrKept(ByVal Op As String, ByVal Expected As String)
        Check(Op)
        Assert.Equal(Expected & vbLf & vbLf & vbLf, Run(3, "a中B1文2"))
    End Sub

    <Theory>
    <InlineData(False, "abcd|e")>
    <InlineData(True, "中")>
    Sub KeepTheFirstCharactersOrBytes(ByVal Bytes As Boolean, ByVal Expected As String)
        Check("Op18")
        Check("ChReserve")
        Check("ChByte", Bytes)
        ' Without ChByte, five characters span lines: "abcd" is 4 and "e" is 1, and line ends are
        ' not counted. In byte mode, 3 keeps only 中, so each of these characters counts for more
        ' than one byte.
        F.TDeleteW.Text = If(Bytes, "3", "5")
        Assert.Equal(Expected.Replace("|", vbLf) & vbLf & vbLf, Run(3, If(Bytes, "中文字", "abcd"), "efgh", "ijkl"))
    End Sub

    <Theory>
    <InlineData("Op17", False, "b.txt")>
    <InlineData("Op17", True, "a.txt")>
    <InlineData("Op18", False, "a.txt")>
    Sub WholeFilesAreDeletedByContentOrSize(ByVal Op As String, ByVal Unless As Boolean, ByVal Remaining As String)
        Source("a.txt", "first", "a secret line")
        Source("b.txt", "tiny")
        Check(Op)
        Check("ChContEx", Unless)
        F.TDelete5.Text = "A SECRET"
        F.TDeleteW.Text = "8"
        Start(3)
        ' The content test ignores case, so "A SECRET" matches "a secret line". ChContEx deletes
        ' the files that don't match instead. With TDeleteW 8, Op18 removes b.txt. The files are
        ' deleted from Src and nothing is written to Out.
        Assert.Equal({Remaining}, Directory.GetFiles(Src, "*.txt").Select(AddressOf Path.GetFileName))
        Assert.Empty(Directory.GetFiles(Out))
        Assert.EndsWith("已处理2个文件，删除1个文件", F.Text)
    End Sub
End Class
