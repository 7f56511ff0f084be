''' <summary>
''' Checks operation 0 with pairs imported through ImportList, covering first or all occurrences,
''' regex matching and case.
''' </summary>
Public Class ReplaceTests
    Inherits FormTest

    <Fact>
    Sub EveryPairReplacesItsFirstOccurrenceOnEveryLine()
        Import("cat" & vbTab & "dog", "red" & vbTab & "blue")
        ' Without ChW, only the first "cat" on each line changes. An empty line stays empty.
        Assert.Equal("dog cat blue" & vbLf & vbLf & "blue" & vbLf & vbLf, Run(0, "cat cat red", "", "red"))
    End Sub

    <Fact>
    Sub ImportTakesTheLastTwoOfThreeFieldsAndDropsAnEmptyFind()
        Import("1" & vbTab & "a" & vbTab & "b", vbTab & "x", "c" & vbTab & "d")
        ' The item text is a running count: the pair with an empty find is dropped, and c d
        ' becomes item 2.
        Assert.Equal({"1 a b", "2 c d"}, From Item As ListViewItem In F.LV.Items
                                         Select String.Join(" ", From S As ListViewItem.ListViewSubItem In Item.SubItems Select S.Text))
    End Sub

    <Theory>
    <InlineData("cat", False, False, False, "dog cat cat")>
    <InlineData("cat", False, False, True, "Cat dog cat")>
    <InlineData("cat", True, False, True, "Cat dog dog")>
    <InlineData("c.t", False, True, False, "dog dog dog")>
    <InlineData("c.t", False, True, True, "Cat dog dog")>
    Sub AllOccurrencesRegexAndCase(ByVal Find As String, ByVal All As Boolean, ByVal Rex As Boolean, ByVal MatchCase As Boolean, ByVal Expected As String)
        Import(Find & vbTab & "dog")
        Check("ChW", All)
        Check("ChRex", Rex)
        Check("ChCase", MatchCase)
        ' Without ChCase, "Cat" matches too. With ChRex, "c.t" is a pattern.
        Assert.Equal(Expected & vbLf & vbLf, Run(0, "Cat cat cat"))
    End Sub
End Class
