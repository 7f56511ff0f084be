''' <summary>
''' Checks operation 5, which splits a.txt using CmbSplit way 1 to 5. The way takes its amount from
''' TSToken and its delimiter ",".
''' </summary>
Public Class SplitTests
    Inherits FormTest

    Private Sub Split(ByVal Way As Integer, ByVal Token As String, ByVal ParamArray Lines As String())
        ' Start adds 1 to the index to get SplitType, so a way of 1 selects index 0.
        F.CmbSplit.SelectedIndex = Way - 1
        F.TSToken.Text = Token
        F.TSplit.Text = ","
        Source("a.txt", Lines)
        Start(5)
    End Sub

    ''' <summary>The pieces LOut\a\a_分割1.txt, _分割2.txt … in order.</summary>
    Private Function Pieces() As IEnumerable(Of String)
        Return Directory.GetFiles(Path.Combine(Out, "a")).OrderBy(Function(P) P)
    End Function

    <Theory>
    <InlineData(1, "ab,cd,e", "ab,|/cd,|/e||")>
    <InlineData(2, "1|2|3|4|5", "1|2||/3|4||/5|||")>
    <InlineData(3, "abcdefg", "abc|/def|/g||")>
    <InlineData(3, "abcdefgh", "abc|/def|/gh|/||")>
    Sub ByDelimiterLinesOrCharacters(ByVal Way As Integer, ByVal Text As String, ByVal Expected As String)
        ' Way 2 splits every two lines, and the other ways use 3. A piece keeps its delimiter.
        ' Eight characters split by 3 leave a fourth piece that holds only the source's trailing
        ' line end.
        Split(Way, If(Way = 2, "2", "3"), Text.Split("|"c))
        Assert.Equal(Expected.Replace("|", vbLf).Split("/"c), Pieces().Select(Function(P) File.ReadAllText(P).Replace(vbCrLf, vbLf)))
    End Sub

    <Fact>
    Sub RewrapWritesOneFileOfShortLines()
        Split(4, "3", "abcdefg")
        ' Way 4 writes a single file into Out, and its name is prefixed.
        Assert.Equal("abc" & vbLf & "def" & vbLf & "g" & vbLf & vbLf & vbLf, Output("(按字数重新分段)a.txt"))
    End Sub

    <Fact>
    Sub BySizeInKB()
        Split(5, "1", New String("x"c, 2498))
        ' The 2498 x's plus CRLF make 2500 bytes. Pieces of 1 KB are 1024, 1024 and the remaining
        ' 452.
        Assert.Equal({1024L, 1024L, 452L}, Pieces().Select(Function(P) New FileInfo(P).Length))
    End Sub
End Class
