''' <summary>
''' Checks operation 4, which lays lines out TRows to a row, or TRows to a column with ChVertical.
''' </summary>
Public Class ColumnTests
    Inherits FormTest

    ''' <summary>
    ''' Every item is followed by two tabs, the last one in a row as well.
    ''' </summary>
    Private ReadOnly T As String = vbTab & vbTab

    <Fact>
    Sub LinesAreArrangedTRowsItemsARowAndTheLastRowIsKept()
        F.TRows.Text = "4"
        Assert.Equal("1" & T & "2" & T & "3" & T & "4" & T & vbLf & "5" & T & T & vbLf, Run(4, "1", "2", "3", "4", "5"))
    End Sub

    <Fact>
    Sub VerticallyEachColumnHoldsTRowsLines()
        F.TRows.Text = "3"
        Check("ChVertical")
        ' Ten lines with TRows 3 fill four columns, so the last column holds only 10.
        Assert.Equal("1" & T & "4" & T & "7" & T & "10" & T & vbLf & "2" & T & "5" & T & "8" & T & T & vbLf & "3" & T & "6" & T & "9" & T & T & vbLf,
                     Run(4, "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"))
    End Sub
End Class
