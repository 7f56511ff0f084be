Public Class ColumnTests
    Inherits FormTest

    <Fact>
    Sub LinesAreArrangedTRowsItemsARow()
        F.TRows.Text = "3"
        Dim T As String = vbTab & vbTab
        Assert.Equal("1" & T & "2" & T & "3" & T & vbLf & "4" & T & "5" & T & T & vbLf, Run(4, "1", "2", "3", "4", "5"))
    End Sub
End Class
