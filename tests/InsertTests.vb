''' <summary>
''' Checks operation 2, which inserts the rows listed through BAdd into the lines at their row
''' numbers, at the line end, at random, or as a header or footer.
''' </summary>
Public Class InsertTests
    Inherits FormTest

    ''' <summary>
    ''' Clicking BAdd sends each row through BAdd_Click, as a user would.
    ''' </summary>
    Private Sub AddRow(ByVal Row As String, ByVal Text As String)
        F.TAddRow.Text = Row
        F.TAddText.Text = Text
        F.BAdd.PerformClick()
    End Sub

    <Fact>
    Sub EachRowGoesToItsLineAndBackslashRPutsItOnItsOwnLine()
        AddRow("2", "X")
        AddRow("3", "Y\r")
        AddRow("4", "Z")
        ' "Y\r" is a literal backslash and r, which puts Y on its own line before c. The other
        ' rows prefix their line with a space.
        Assert.Equal("a" & vbLf & "X b" & vbLf & "Y" & vbLf & "c" & vbLf & "Z d" & vbLf & vbLf, Run(2, "a", "b", "c", "d"))
    End Sub

    <Fact>
    Sub EveryLineGetsTheListedText()
        AddRow("1", "X")
        Check("ChAddAll")
        Assert.Equal("X a" & vbLf & "X b" & vbLf & vbLf, Run(2, "a", "b"))
    End Sub

    <Fact>
    Sub AtTheLineEndOrARandomPlace()
        AddRow("2", "X")
        Check("OpAddEnd")
        Assert.Equal("a" & vbLf & "bc X" & vbLf & vbLf, Run(2, "a", "bc"))
        Check("OpAddRnd")
        Dim Result As String = Run(2, "a", "bc")
        Assert.Contains("X", Result)
        ' The place is random, so X and spaces are removed before the result is compared with the
        ' input.
        Assert.Equal("a" & vbLf & "bc" & vbLf & vbLf, Result.Replace("X", "").Replace(" ", ""))
    End Sub

    <Theory>
    <InlineData("ChHead", "H|a|b|")>
    <InlineData("ChEnd", "a|b||T")>
    Sub HeaderOrFooterLine(ByVal Box As String, ByVal Expected As String)
        Check(Box)
        F.TAdd.Text = If(Box = "ChHead", "H", "T")
        ' The footer comes after the blank line that ends the output.
        Assert.Equal(Expected.Replace("|", vbLf) & vbLf, Run(2, "a", "b"))
    End Sub
End Class
