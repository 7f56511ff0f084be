''' <summary>
''' Runs the main window: it picks the source and output folders, imports a find/replace list, adds
''' rows to insert, and runs the chosen operation over each *.txt in the source folder. Start clears
''' the shared counters and the stop flag. For each file it either converts the encoding directly or
''' reads the text into HasDoneStr with ReadTxt and writes it out with SaveTxt or MyAddTxt. ReadType
''' is shared state that tells ReadTxt what to do with the file it reads. Stop only sets Abort, and
''' the loop checks that flag between files.
''' </summary>
Public Class FMain
    Private Sub BFolder_Click(sender As Object, e As EventArgs) Handles BSrc.Click, BOut.Click
        If FBD.ShowDialog() <> DialogResult.OK Then Return
        ' Both folder buttons share this handler, so sender decides which label gets the path.
        If sender Is BSrc Then LSrc.Text = FBD.SelectedPath Else LOut.Text = FBD.SelectedPath
    End Sub

    Private Sub BImport_Click(sender As Object, e As EventArgs) Handles BImport.Click
        If OFD.ShowDialog() = DialogResult.OK Then ImportList(OFD.FileName)
    End Sub

    ''' <summary>
    ''' 导入操作列表 每行"查找[Tab]替换"填入LV
    ''' </summary>
    Friend Sub ImportList(ByVal FileName As String)
        '先选查找替换 ReadTxt按操作分支
        CmbReplType.SelectedIndex = 0
        ReadType = "导入操作列表"
        ReadTxt(FileName, "Utf-8")
        ' Putting "读取文件" back makes later ReadTxt calls treat their file as text to process, not
        ' as a list.
        ReadType = "读取文件"
    End Sub

    Private Sub BAdd_Click(sender As Object, e As EventArgs) Handles BAdd.Click
        ' The row number becomes the item's text and the insertion text becomes its subitem.
        LVAdd.Items.Add(TAddRow.Text).SubItems.Add(TAddText.Text)
    End Sub

    Private Sub BStop_Click(sender As Object, e As EventArgs) Handles BStop.Click
        Abort = True
    End Sub

    Private Sub BStart_Click(sender As Object, e As EventArgs) Handles BStart.Click
        Dim Done As Long
        ReadType = "读取文件"
        DelC = 0
        Abort = False
        ' The combo index starts at 0 and SplitType starts at 1, so the first entry gives 1.
        SplitType = CmbSplit.SelectedIndex + 1
        '先取得所有文件名 SaveTxt和MySplitTxt也会调用Dir
        For Each FilePath As String In IO.Directory.GetFiles(LSrc.Text, "*.txt")
            ' DoEvents lets a queued Stop click run, so Abort is seen before the next file.
            Application.DoEvents()
            If Abort Then Exit For
            Dim FileName As String = IO.Path.GetFileName(FilePath)
            SrcFile = LSrc.Text & "\" & FileName
            DestFile = LOut.Text & "\" & FileName
            Select Case CmbReplType.SelectedIndex
                Case 1
                    TxtConvertEncoding(SrcFile, DestFile, CmbEncode.Text)
                Case 6
                    TxtConvertEncoding(SrcFile, DestFile, CmbConvert.Text)
                Case Else
                    ReadTxt(SrcFile, "Utf-8")
                    ' And binds tighter than Or here, so ChReserve only spares Op18. Op18 with
                    ' ChReserve still saves its kept characters.
                    If CmbReplType.SelectedIndex = 7 Then
                        MyAddTxt(HasDoneStr, SrcFile, DestFile)
                    ElseIf CmbReplType.SelectedIndex <> 5 And Not (CmbReplType.SelectedIndex = 3 And (Op17.Checked Or Op18.Checked And Not ChReserve.Checked)) Then
                        '分割文件由MySplitTxt保存 删除文件时不输出
                        SaveTxt(DestFile, HasDoneStr, "Utf-8")
                    End If
            End Select
            ' Deleted files are counted too: two files with one deleted show 已处理2 and 删除1.
            Done += 1
        Next
        '同ReadTxt 停止后不留待处理的中断
        Abort = False
        Text = Tag & "   已处理" & Done & "个文件，删除" & DelC & "个文件"
    End Sub
End Class
