''' <summary>
''' Checks that Stop ends the run before any file is processed, and that Abort does not stay set
''' afterwards.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Sub StopEndsTheRunBeforeTheNextFileAndLeavesNoStopPending()
        Source("a.txt", "a")
        ' BeginInvoke queues the Stop click, which runs during Start's DoEvents before the first
        ' file.
        F.BeginInvoke(New MethodInvoker(AddressOf F.BStop.PerformClick))
        F.BStart.PerformClick()
        Assert.Empty(Directory.GetFiles(Out))
        Assert.EndsWith("已处理0个文件，删除0个文件", F.Text)
        ' The import still fills LV, so Abort was reset at the end of Start.
        Import("a" & vbTab & "b", "c" & vbTab & "d")
        Assert.Equal(2, F.LV.Items.Count)
    End Sub
End Class
