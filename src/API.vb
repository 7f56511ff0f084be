''' <summary>
''' Shared state used by the forms. HasDoneStr carries each step's text between ReadTxt, DeleteRows,
''' MySplitTxt and SaveTxt.
''' </summary>
Module 通用
    Public objWordP
    Private WordP
    ''' <summary>
    ''' SplitType is handed by ReadTxt to MySplitTxt as the split mode when CmbReplType index 5 is
    ''' chosen. Inside MySplitTxt, the optional parameter of the same name hides this field.
    ''' </summary>
    Public SplitType As Integer
    Public ReturnRexStr As String
    Public objWordDoc
    Private WordDoc
    ''' <summary>
    ''' As applies to every name in the list, so both are Boolean. AddList only has an effect in
    ''' ReadTxt's mode 2, where it makes the whole file be read at once instead of line by line.
    ''' </summary>
    Public AddLists, AddList As Boolean
    ''' <summary>
    ''' These are the predefined registry root handles, in the form expected by RegOpenKey's hKey
    ''' argument.
    ''' </summary>
    Public Const HKEY_LOCAL_MACHINE = &H80000002 '本地选项
    Public Const HKEY_CURRENT_USER = &H80000001
    Public Strdir As String
    Public VLD As Boolean, Win7OrAbove As Boolean '是否有效的用户及是否win7系统
    ''' <summary>
    ''' ReadTxt, SaveTxt, MySplitTxt and DeleteRows declare their own Fi or Rc, which hide these
    ''' fields inside them. In this module Nums is only read, and ReadTxt checks it for the text "0"
    ''' followed by a carriage return.
    ''' </summary>
    Public Fi As Long, Cp As Long, Rc As Long, Nums As String '循环变量 查找计数 行计数 一行的所有字符及替换动作的号码
    Public Ld, ls, L As Boolean, MeRun As Boolean '用于控制代码
    ''' <summary>
    ''' Pos is scratch space shared by ReadTxt, MyAddTxt and MySplitTxt, and each of them sets it
    ''' before reading it. Ops collects every accepted imported pair line plus CRLF, so that ReadTxt
    ''' can reject a line already present in it.
    ''' </summary>
    Public Pos As Long, ExistFiles As String, Ops As String '空格定位 导入模式置空文件 重复检查
    Public SrcFile, DestFile As String '路径
    ''' <summary>
    ''' All four are String. ReadType picks ReadTxt's per-line mode by exact text. DoneSLine carries
    ''' the replacement pattern into SearchStr and brings the replaced line back out of it.
    ''' </summary>
    Public ReadType, SaveType, HasDoneStr, DoneSLine As String
    ''' <summary>
    ''' Abort is tested once per line at the bottom of ReadTxt's loop, so a request to stop takes
    ''' effect at a line boundary. ReadTxt clears it again before returning.
    ''' </summary>
    Public Abort, Pause As Boolean '中断
    '检测Office各软件的安装情况
    Public WordInstall, OfficeVer As String, XlsInstall, PPTInstall As String
    Public OffVerNum As Integer, ObjSearch As String
    ''' <summary>
    ''' DelC is passed by reference into DeleteRows from ReadTxt, so the count of files deleted
    ''' grows across calls until something else resets it.
    ''' </summary>
    Public DelC As Long

    Public Declare Function RegOpenKey Lib "advapi32.dll" Alias _
         "RegOpenKeyA" (ByVal hKey As Long, ByVal lpSubKey As String, _
         ByVal phkResult As Long) As Long
    ''' <summary>
    ''' 创建目录
    ''' </summary>
    Public Declare Function MakeSureDirectoryPathExists Lib "imagehlp.dll " (ByVal DirPath As String) As Long
    Public Declare Function PathFileExists Lib "shlwapi" Alias "PathFileExistsA" (ByVal pszPath As String) As Long
    ''' <summary>
    ''' Each value is the VbStrConv flag itself, so a LanguageTo value can be passed straight to
    ''' Strings.StrConv as its conversion argument.
    ''' </summary>
    Public Enum LanguageTo
        SimplifiedChinese = VbStrConv.SimplifiedChinese
        TraditionnalChinese = VbStrConv.TraditionalChinese
    End Enum
    Private Declare Function LCMapString Lib "kernel32" Alias "LCMapStringA" (ByVal Locale As Integer, ByVal dwMapFlags As Integer, ByVal lpSrcStr As String, ByVal cchSrc As Integer, ByVal lpDestStr As String, ByVal cchDest As Integer) As Integer
    ' 计算字节长
    Public Declare Function lstrlenA Lib "kernel32" (ByVal lpString As Long) As Long
    Public Declare Function lstrlenW Lib "kernel32" (ByVal lpString As Long) As Long
    ''' <summary>
    ''' This alias binds to the ANSI entry point with a String argument, so it returns the byte
    ''' length of the string's ANSI form rather than its character count.
    ''' </summary>
    Public Declare Function lstrlen Lib "kernel32" Alias "lstrlenA" (ByVal lpString As String) As Integer
    ' 用于字符拷贝.
    Public Declare Function lstrcpyA Lib "kernel32" (ByVal lpString1 As Long, ByVal lpString2 As Long) As Long
    Public Declare Function lstrcpyW Lib "kernel32" (ByVal lpString1 As Long, ByVal lpString2 As Long) As Long
    ''' <summary>
    ''' 转码（如简体转繁体（暂时不准确））
    ''' </summary>
    ''' <param name="inputStr">需要转码的字符串</param>
    ''' <param name="TargetLanguage">目标语言</param>
    ''' <returns></returns>
    Public Function StrConv(ByVal inputStr As String, ByVal TargetLanguage As LanguageTo) As String
        ' Strings.StrConv is qualified so that the library function is called instead of this
        ' overload, and the fixed locale ID goes in as its third argument.
        Return Strings.StrConv(inputStr, TargetLanguage, 1033)
    End Function
    ''' <summary>
    ''' 转 简体/繁体
    ''' </summary>
    ''' <param name="StrToConvert">被转换的字符</param>
    ''' <param name="ConvertToSimpleChinese">转成简体</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SimpOrTradChinese(ByVal StrToConvert As String, Optional ByVal ConvertToSimpleChinese As Boolean = True) As String
        Dim ToStr As String
        Dim Buf As Long
        ' Buf is the ANSI byte length and serves both as the source length and as the output size.
        ' ToStr is pre-filled with that many spaces so the API has room to write, and the return
        ' value of LCMapString is not kept.
        Buf = lstrlen(StrToConvert)
        ToStr = Space(Buf)
        If ConvertToSimpleChinese = False Then
            LCMapString(2052, &H4000000, StrToConvert, Buf, ToStr, Buf)
        Else
            LCMapString(2052, &H2000000, StrToConvert, Buf, ToStr, Buf)
        End If
        SimpOrTradChinese = ToStr
    End Function
    ''' <summary>
    ''' 非阻塞等待延时
    ''' </summary>
    ''' <param name="Delay">单位毫秒(1000毫秒=1秒)</param>
    Public Sub WaitTime(ByVal Delay As Single)
    End Sub
    ''' <summary>
    ''' 读写Txt文本文件
    ''' </summary>
    ''' <param name="strFilePath">文件路径</param>
    ''' <returns>空字符串，处理结果保存在HasDoneStr中</returns>
    ''' <remarks></remarks>
    Public Function ReadTxt(ByVal strFilePath As String, ByVal TempENG As String) As String
        ' The local Rc and Ld hide the module fields. Ld is the LVAdd index where mode 2 resumes
        ' its search on the next line, and AllUsed ends that search once the last entry has been
        ' placed.
        Dim LineNo As Long, Rc As Integer, AllUsed As Boolean, ii As Integer
        Dim Found As Boolean, OwnLine As Boolean
        Dim Ld As Integer = 0
        Dim MatchStr As String, NewStr As String
        Dim LineStr As String '行内容
        Dim RtnStr As String = "" '末行内容
        ReadTxt = ""
        ' Every branch below either assigns HasDoneStr or appends to it, so it is cleared before
        ' the file is opened.
        HasDoneStr = ""
        Dim TempStrRead As System.IO.StreamReader
        ' The file is always decoded with the system default code page, whatever encoding it
        ' really has.
        TempStrRead = New System.IO.StreamReader(strFilePath, System.Text.Encoding.Default)
        '空行删除等针对整个txt文本的才不能有效一行行读
        '用readtoend 在求求效率上也好些
        If FMain.CmbReplType.SelectedIndex = 5 Or FMain.CmbReplType.SelectedIndex = 2 Or FMain.CmbReplType.SelectedIndex = 3 Or FMain.CmbReplType.SelectedIndex = 4 Or FMain.CmbReplType.SelectedIndex = 7 Then
            If FMain.ChEnd.Checked Or FMain.ChHead.Checked Or FMain.CmbReplType.SelectedIndex = 3 Or FMain.CmbReplType.SelectedIndex = 5 Or FMain.CmbReplType.SelectedIndex = 7 Then
                On Error Resume Next
                HasDoneStr = TempStrRead.ReadToEnd
                ' Op17 and Op18 are the DeleteRows options that delete sFileForDelete, so the
                ' reader is closed before that call to release the file. LineOver closes it again
                ' on every path.
                If FMain.CmbReplType.SelectedIndex = 3 Then
                    If FMain.Op17.Checked Or FMain.Op18.Checked Then
                        TempStrRead.Close()
                    End If
                    ' The return value is not needed, because DeleteRows rebuilds HasDoneStr
                    ' itself and the result stays there. SrcFile, not strFilePath, is the file it
                    ' may delete, and the module's DelC is passed so that deletions accumulate.
                    DeleteRows(HasDoneStr, SrcFile, DelC)
                    GoTo LineOver
                ElseIf FMain.CmbReplType.SelectedIndex = 5 Then
                    TempStrRead.Close()
                    ' MySplitTxt works on the module's HasDoneStr, which here holds the same text
                    ' as its first argument. In modes 1 and 3 it cuts HasDoneStr down as each
                    ' piece is written.
                    MySplitTxt(HasDoneStr, strFilePath, FMain.LOut.Text, SplitType)
                    GoTo LineOver
                ElseIf FMain.CmbReplType.SelectedIndex = 7 Then
                    ' Mode 7 only loads the file, and HasDoneStr keeps the whole text unchanged.
                    TempStrRead.Close()
                    GoTo LineOver
                End If
                ' When both ChEnd and ChHead are ticked, ChEnd wins and TAdd is added only at the
                ' end, after a CRLF.
                If FMain.ChEnd.Checked Then
                    HasDoneStr &= vbCrLf & FMain.TAdd.Text
                Else
                    HasDoneStr = FMain.TAdd.Text & vbCrLf & HasDoneStr
                End If
                GoTo LineOver
            ElseIf FMain.CmbReplType.SelectedIndex = 4 Or AddList Then
                On Error Resume Next
                HasDoneStr = TempStrRead.ReadToEnd
                GoTo LineOver
            End If
        End If
        ' The loop test sits at the bottom, so an empty file still runs the body once. ReadLine
        ' then gives Nothing, Trim turns it into an empty string, and file mode writes a single
        ' CRLF.
        Do
            On Error Resume Next
            LineStr = TempStrRead.ReadLine
            '去掉头尾所有空格
            LineStr = Trim(LineStr)
            '记录分割符并分割进行查找替换
            If LineStr <> "" And ReadType = "导入操作列表" Then
                Dim R() As String, Rn As Integer
                ' A line with two tabs has Rn = 3. Its fields 1 and 2 become the pair and field 0
                ' is not stored.
                R = Split(LineStr, vbTab)
                Rn = R.Length
                '防止2个及3个分割符号的情况同时存在
                If InStr(Ops, (LineStr & vbCrLf)) = 0 And InStr(LineStr, vbTab) = InStrRev(LineStr, vbTab) Or Rn = 3 Then
                    Pos = InStr(LineStr, vbTab)
                    ' The pair is kept only when the text before the first tab is non-empty and
                    ' differs from everything after it. For "a", tab, "b", Pos is 2, the find text
                    ' is "a" and the replacement is "b". For two-tab lines this test still looks
                    ' at field 0 against the rest of the line.
                    If Left(LineStr, Pos - 1) <> "" And Left(LineStr, Pos - 1) <> Mid(LineStr, Pos + 1) Then
                        Ops &= LineStr & vbCrLf '记录所有分组
                        ii += 1
                        FMain.Text = FMain.Tag & "已导入" & ii & "条查找替换操作对"
                        ' The item text is the 1-based row number. Columns 1 and 2 hold the find
                        ' and replacement text, which is where the file-mode loop below reads
                        ' them.
                        With FMain.LV.Items.Add(FMain.LV.Items.Count + 1)
                            If Rn = 3 Then
                                .SubItems.Add(R(1))
                                .SubItems.Add(R(2))
                            Else
                                .SubItems.Add(Left(LineStr, Pos - 1))
                                .SubItems.Add(Mid(LineStr, Pos + 1))
                            End If
                        End With
                    End If
                    '加个延时 防冻结
                    Application.DoEvents()
                End If
            ElseIf ReadType = "读取文件" Then
                ' Mode 2 inserts LVAdd entries into lines: column 0 is a 1-based target line and
                ' column 1 the text. With ChAddAll the loop starts at 0, matches at once and
                ' exits, so the first entry's text goes into every line.
                If FMain.CmbReplType.SelectedIndex = 2 Then
                    If Not AllUsed Or FMain.ChAddAll.Checked Then
                        '此来实现一次多行的加入
                        If FMain.ChAddAll.Checked Then Ld = 0
                        For Fi As Integer = Ld To FMain.LVAdd.Items.Count - 1
                            If Not FMain.ChAddAll.Checked Then
                                With FMain.LVAdd.Items(Fi)
                                    MatchStr = .SubItems(0).Text
                                    NewStr = .SubItems(1).Text
                                End With
                            Else
                                MatchStr = "0"
                                NewStr = FMain.LVAdd.Items(Fi).SubItems(1).Text
                            End If
                            ' Line numbers in LVAdd are 1-based, because LineNo is only
                            ' incremented after a line is handled. An entry "3" matches while
                            ' LineNo is 2.
                            If (MatchStr = LineNo + 1 Or FMain.ChAddAll.Checked) Then '实现一次多行
                                '此处处理下插入数据条中置\r的情况
                                OwnLine = False
                                ' A literal backslash-r in the entry is a marker, not a control
                                ' character. It is removed, and the text is then joined to the
                                ' line with CRLF instead of a space, so it sits on its own line.
                                If InStr(NewStr, "\r") <> 0 Then
                                    OwnLine = True
                                    NewStr = Replace(NewStr, "\r", "")
                                End If
                                If FMain.OpAddHead.Checked Then
                                    If OwnLine Then '空行要加上\r\n 否则就会连着上一行的内容
                                        LineStr = (NewStr & vbCrLf & LineStr)
                                    Else
                                        LineStr = (NewStr & " " & LineStr)
                                    End If
                                ElseIf FMain.OpAddEnd.Checked Then
                                    If OwnLine Then '空行要加上\r\n 否则就会连着下一行的内容
                                        LineStr = LineStr & vbCrLf & NewStr
                                    Else
                                        LineStr = LineStr & " " & NewStr
                                    End If
                                Else
                                    ' Rnd with a positive argument returns the next number in
                                    ' [0,1), and with 0 it repeats the last one. Adding 0.5 rounds
                                    ' the scaled value: a 10-character line and Rnd 0.43 give
                                    ' Int(4.8) = 4, so the text goes after the fourth character.
                                    Pos = Int(Rnd(Now.Second) * Len(LineStr) + 0.5)
                                    If OwnLine Then
                                        ' Pos 0 or 1 puts the new text in front of the line, not
                                        ' after its first character.
                                        If Pos <= 1 Then
                                            LineStr = (NewStr & vbCrLf & LineStr)
                                        Else '段中随机下 应插在中间
                                            LineStr = Left(LineStr, Pos) & vbCrLf & NewStr & vbCrLf & Mid(LineStr, Pos + 1)
                                        End If
                                    Else
                                        If Pos <= 1 Then
                                            LineStr = (NewStr & " " & LineStr)
                                        Else '段中随机下 应插在中间
                                            LineStr = Left(LineStr, Pos) & " " & NewStr & " " & Mid(LineStr, Pos + 1)
                                        End If
                                    End If
                                End If
                                '一次替换成功就退出
                                If Not (FMain.ChAddAll.Checked) Then
                                    ' Ld moves past the matched entry, and earlier entries are
                                    ' never checked again. LVAdd rows must therefore be in
                                    ' ascending line order, or some are skipped. Once the last row
                                    ' is used, AllUsed stops all further scanning.
                                    Ld = Fi + 1
                                    If Fi = FMain.LVAdd.Items.Count - 1 Then AllUsed = True
                                    Exit For
                                Else
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                    ' Every line read in mode 2 is written back, whether or not anything was
                    ' inserted into it.
                    HasDoneStr = HasDoneStr & LineStr & vbCrLf
                Else
                    ' Blank lines skip the replacement loop but are still written out as empty
                    ' lines.
                    If Trim(LineStr) <> "" Then
                        '防止最后一行空行多加替换
                        If InStr(Nums, 0 & vbCr) <> 0 Then
                            Rc = FMain.LV.Items.Count - 2
                        Else
                            Rc = FMain.LV.Items.Count - 1
                        End If
                        ' Pairs are applied in row order, so each pair sees the output of the ones
                        ' before it. With a→b followed by b→c, an "a" in the line ends up as "c".
                        For Fi As Integer = 0 To Rc
                            With FMain.LV.Items(Fi)
                                MatchStr = .SubItems(1).Text
                                NewStr = .SubItems(2).Text
                            End With
                            '行号没给 或者只给了查找串
                            If FMain.ChRex.Checked Then
                                ' DoneSLine is preset to the replacement before SearchStr. It is
                                ' read back as the new line only when Found comes back True.
                                DoneSLine = NewStr
                                ' IgnoreCase is the inverse of ChCase. WholeText False makes
                                ' SearchStr run Regex.Replace, so every match in the line is
                                ' replaced, and the replacement may use group references.
                                SearchStr(LineStr, MatchStr, Found, Not FMain.ChCase.Checked, False, 7) '不去查找正则匹配的插入
                                If Found Then LineStr = DoneSLine
                            ElseIf FMain.ChW.Checked Then
                                ' ChW replaces every occurrence (count -1). ChCase chooses a
                                ' binary, case-sensitive compare and otherwise a text compare that
                                ' ignores case.
                                LineStr = Replace(LineStr, MatchStr, NewStr, 1, -1, If(FMain.ChCase.Checked, CompareMethod.Binary, CompareMethod.Text))
                            Else
                                ' Only the first occurrence is replaced. On "abAB" with find "ab"
                                ' and case ignored, the result is the replacement followed by
                                ' "AB".
                                LineStr = Replace(LineStr, MatchStr, NewStr, 1, 1, If(FMain.ChCase.Checked, CompareMethod.Binary, CompareMethod.Text))
                            End If
                        Next
                    End If
                    HasDoneStr &= LineStr & vbCrLf
                End If
            End If
            LineNo += 1
            FMain.Text = FMain.Tag & "   正在处理第" & LineNo & "行"
            ' RtnStr keeps the last line handled, which LineOver uses for the final-line insertion
            ' after the loop.
            RtnStr = LineStr
        Loop Until TempStrRead.EndOfStream Or Abort
        '处理完毕末行的情况
LineOver:
        ' Every early GoTo lands here, so the reader is closed on every path. Closing a reader
        ' that is already closed does nothing further.
        TempStrRead.Close()
        ' Booleans mixed with InStr's position make And work bitwise, with True as -1. The result
        ' is the position when every flag holds and 0 otherwise, and If treats any non-zero value
        ' as True.
        If Not Abort And InStr(Nums, 0 & vbCr) And Not FMain.ChHead.Checked And Not FMain.ChEnd.Checked And Not FMain.ChAddAll.Checked Then
            With FMain.LVAdd.Items(Rc + 1)
                NewStr = .SubItems(1).Text
            End With
            If FMain.OpAddHead.Checked Then
                RtnStr = (NewStr & " " & RtnStr)
            ElseIf FMain.OpAddEnd.Checked Then
                RtnStr = (RtnStr & " " & NewStr)
            Else
                ' Unlike the loop, this final-line insertion always joins with spaces and ignores
                ' the backslash-r marker.
                Pos = Int(Rnd(Now.Second) * Len(RtnStr) + 0.5)
                If Pos <= 1 Then
                    RtnStr = (NewStr & " " & RtnStr)
                Else '段中随机下 应插在中间
                    RtnStr = Left(RtnStr, Pos) & " " & NewStr & " " & Mid(RtnStr, Pos + 1)
                End If
            End If
            HasDoneStr &= RtnStr & vbCrLf
        End If
        ' Abort is cleared so the next call starts afresh, and the title drops the progress text
        ' by going back to Tag.
        Abort = False
        FMain.Text = FMain.Tag '若结束时正在处理中注意
    End Function
    ''' <summary>
    ''' 保存内容为
    ''' </summary>
    ''' <param name="strFilePath"></param>
    ''' <param name="strText"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveTxt(ByVal strFilePath As String, ByVal strText As String, ByVal TempENG As String) As Boolean
        Dim Rc As Long, Fi As Integer
        If Dir(strFilePath) <> "" Then '防止末尾出现空白行 删除源文件 保证新文件全新
            System.IO.File.Delete(strFilePath)
        End If
        Dim TempStrMW As System.IO.StreamWriter
        ' TempENG is the name passed to Encoding.GetEncoding. The callers in this module pass
        ' "Utf-8", which is matched without regard to case, and that encoding writes a byte order
        ' mark at the start of the file.
        TempStrMW = New System.IO.StreamWriter(strFilePath, False, System.Text.Encoding.GetEncoding(TempENG))
        '转行后给一行出几个
        Dim a As String(), TempSaveStr As String, B As Long, C As Long
        ' Each piece is written with WriteLine, which restores the line breaks. A text that ends
        ' in CRLF leaves an empty last element, so the file gets one more line break at its end.
        a = Split(strText, vbCrLf)
        TempSaveStr = "" '清空
        Rc = 0
        ' C is the column count for vertical mode: the item count divided by TRows plus 0.5,
        ' rounded on assignment to Long. With 10 items and TRows 3 this is 3.83, stored as 4.
        C = (UBound(a) + 1) / FMain.TRows.Text + 0.5
        For Fi = 0 To UBound(a)
            If FMain.CmbReplType.SelectedIndex = 4 Then
                If FMain.ChVertical.Checked Then
                    For B = 0 To C - 1
                        On Error Resume Next
                        ' Row Fi takes a(Fi), a(Fi+TRows), a(Fi+2*TRows) and so on. An index past
                        ' the end raises an error and is padded with two tabs, so the columns stay
                        ' aligned. With TRows 3 and C = 4, row 0 is a(0), a(3), a(6) and a(9).
                        TempSaveStr = TempSaveStr & a(Fi + FMain.TRows.Text * B) & vbTab & vbTab
                        ' On Error Resume Next stays in force, so a failed lookup leaves
                        ' TempSaveStr unchanged, and this branch adds the two tabs in place of the
                        ' missing item.
                        If Err.Number <> 0 Then
                            On Error Resume Next
                            TempSaveStr &= vbTab & vbTab
                        End If
                    Next
GoRT:
                    On Error Resume Next
                    TempStrMW.WriteLine(TempSaveStr)
                    ' Only error 61, which the message reports as a full disk, is handled. The
                    ' drive letter shown is the first character of the path.
                    Select Case Err.Number
                        Case 61
                            ' Only Retry repeats the write.
                            If MsgBox(Left(strFilePath, 1) & "磁盘空间已满，请清理释放空间后重试保存！", vbRetryCancel Or vbExclamation, "消息") = vbRetry Then
                                GoTo GoRT '程序回到发生错误的那一行
                            Else
                                ' Cancel ends the whole save: LabTR closes the writer with
                                ' whatever was already written, and SaveTxt still returns True.
                                GoTo LabTR
                            End If
                    End Select
                    TempSaveStr = ""
                    ' Vertical mode writes exactly TRows rows, since each row already gathered its
                    ' columns by stride. The loop stops once Fi reaches TRows - 1.
                    If Fi >= FMain.TRows.Text - 1 Then
                        Exit For
                    Else
                        Continue For
                    End If
                Else
                    On Error Resume Next
                    ' Each item is followed by two tabs, the last item of a row included, so every
                    ' written row ends in two tabs.
                    TempSaveStr = TempSaveStr & a(Fi) & vbTab & vbTab
                    Rc += 1
                    ' In horizontal mode TRows is the number of items per written row; the
                    ' last row is written with the items that are left.
                    If Rc >= Val(FMain.TRows.Text) Or Fi = UBound(a) Then
                        Rc = 0
OLEWrite:
                        On Error Resume Next
                        TempStrMW.WriteLine(TempSaveStr)
                        Select Case Err.Number
                            Case 61
                                If MsgBox(Left(strFilePath, 1) & "磁盘空间已满，请清理释放空间后重试保存！", vbRetryCancel Or vbExclamation, "消息") = vbRetry Then
                                    GoTo OLEWrite '程序回到发生错误的那一行
                                Else
                                    GoTo LabTR
                                End If
                        End Select
                        TempSaveStr = ""
                    End If
                End If
            Else
OLENR:
                On Error Resume Next
                ' Every mode other than 4 writes the pieces back one per line, unchanged.
                TempStrMW.WriteLine(a(Fi))
                Select Case Err.Number
                    Case 61
                        If MsgBox(Left(strFilePath, 1) & "磁盘空间已满，请清理释放空间后重试保存！", vbRetryCancel Or vbExclamation, "消息") = vbRetry Then
                            GoTo OLENR '程序回到发生错误的那一行
                        Else
                            GoTo LabTR
                        End If
                End Select
            End If
        Next
LabTR:
        TempStrMW.Close()
        Return True
    End Function
    ''' <summary>
    ''' 文本文件编码转换
    ''' </summary>
    ''' <param name="SourceFile">要编码的文件。</param>
    ''' <param name="OutFile">生成的文件</param>
    ''' <param name="Encoding">编码</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TxtConvertEncoding(ByVal SourceFile As String, ByVal OutFile As String, Optional ByVal Encoding As String = "Utf-8") As Boolean
        Dim strText As String, BaseEncoding As System.Text.Encoding = System.Text.Encoding.Default, i As Integer
        ' Four names select the output encoding. Any other name leaves BaseEncoding at the system
        ' default and is handled instead by the per-line conversion in the loop below.
        If Encoding = "ANSI" Then
            ' "ANSI" is the system's default code page.
            BaseEncoding = System.Text.Encoding.Default
        ElseIf Encoding = "Unicode" Then
            BaseEncoding = System.Text.Encoding.Unicode
        ElseIf Encoding = "Unicode big endian" Then
            BaseEncoding = System.Text.Encoding.BigEndianUnicode
        ElseIf Encoding = "Utf-8" Then
            BaseEncoding = System.Text.Encoding.UTF8
        ElseIf Encoding = "中文简体" Then
        ElseIf Encoding = "中文繁体" Then
        End If
        ' The source is always read with the system default code page, so the conversion is always
        ' from that code page into BaseEncoding.
        Dim StrRead As System.IO.StreamReader = New System.IO.StreamReader(SourceFile, System.Text.Encoding.Default)
        Dim StrWriter As System.IO.StreamWriter = New System.IO.StreamWriter(OutFile, False, BaseEncoding)
        strText = StrRead.ReadToEnd
        StrRead.Close()
        Dim StrArry() As String = Split(strText, vbCrLf)
        For i = 0 To UBound(StrArry)
GoRT:
            ' The two Chinese conversions go through this module's LanguageTo overload of StrConv.
            ' Width and case changes call Strings.StrConv directly with a VbStrConv flag.
            If Encoding = "中文简体" Then
                StrArry(i) = StrConv(StrArry(i), LanguageTo.SimplifiedChinese)
            ElseIf Encoding = "中文繁体" Then
                StrArry(i) = StrConv(StrArry(i), LanguageTo.TraditionnalChinese)
            ElseIf Encoding = "半角" Then
                StrArry(i) = Strings.StrConv(StrArry(i), VbStrConv.Narrow)
            ElseIf Encoding = "全角" Then
                StrArry(i) = Strings.StrConv(StrArry(i), VbStrConv.Wide)
            ElseIf Encoding = "全小写" Then
                StrArry(i) = Strings.StrConv(StrArry(i), VbStrConv.Lowercase)
            ElseIf Encoding = "全大写" Then
                StrArry(i) = Strings.StrConv(StrArry(i), VbStrConv.Uppercase)
            End If
            On Error Resume Next
            StrWriter.WriteLine(StrArry(i))
            Select Case Err.Number
                Case 61
                    ' Retry jumps back to GoRT, which is above the conversion, so the line is
                    ' converted again before the write is repeated.
                    If MsgBox(Left(OutFile, 1) & "磁盘空间已满，请清理释放空间后重试保存！", vbRetryCancel Or vbExclamation, "消息") = vbRetry Then
                        GoTo GoRT
                    Else
                        GoTo LabTR
                    End If
            End Select
        Next
LabTR:
        StrWriter.Close()
    End Function
    ''' <summary>
    ''' 台标繁体转换有问题 暂时用这个函数 实际上还是中文简体转繁体
    ''' </summary>
    ''' <param name="source"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ToBig5(ByVal source As String) As String
        Dim s As System.Text.Encoding = System.Text.Encoding.GetEncoding("gb2312")
        Dim g As System.Text.Encoding = System.Text.Encoding.GetEncoding("big5")
        ' The text is first turned into traditional characters, then encoded as GB2312 bytes.
        ' Encoding.Convert re-maps those bytes to Big5, and they are decoded as Big5. A character
        ' that GB2312 cannot hold becomes the encoder's replacement character before the Big5
        ' step.
        Dim bin As Byte() = s.GetBytes(StrConv(source, LanguageTo.TraditionnalChinese))
        bin = System.Text.Encoding.Convert(s, g, bin)
        Return g.GetString(bin)
    End Function
    Public Function MyAddTxt(ByVal SourceStr As String, ByVal Filename As String, ByVal Outdir As String) As Boolean
        Dim Fi As Long, StrArry() As String, ArryMax As Long, TempStr As String, Rci As Long, CRow As Long
        '读取原始文本的数据 行的总数 加到首行或者末行
        StrArry = Split(SourceStr, vbCrLf)
        ArryMax = UBound(StrArry) '行数
        HasDoneStr = ""
        If FMain.OpAdd1.Checked Then
            '第一行的前面
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                ' TAdd3 is a zero-based index, and TAdd1 goes on its own line before that element.
                ' With 0 it comes before the first line; with 2, before the third.
                If Fi = Val(FMain.TAdd3.Text) Then
                    HasDoneStr = HasDoneStr & FMain.TAdd1.Text & vbCrLf & StrArry(Fi) & vbCrLf
                Else
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
                End If
            Next
            ' When TAdd3 is past the last index no element matched, so TAdd1 is appended at the
            ' end instead.
            If ArryMax < Val(FMain.TAdd3.Text) Then
                HasDoneStr = HasDoneStr & FMain.TAdd1.Text & vbCrLf
            End If
        ElseIf FMain.OpAdd2.Checked Then
            '倒数第几行
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                ' TAdd4 counts back from the last element: 0 puts TAdd1 after the last element,
                ' and 1 after the one before it. With ArryMax 5 and TAdd4 1, it follows element 4.
                If Fi = ArryMax - Val(FMain.TAdd4.Text) Then
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf & FMain.TAdd1.Text & vbCrLf
                Else
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
                End If
            Next
            ' When TAdd4 exceeds ArryMax no element matched, so TAdd1 goes to the top instead.
            If ArryMax < Val(FMain.TAdd4.Text) Then
                HasDoneStr = FMain.TAdd1.Text & vbCrLf & HasDoneStr
            End If
        ElseIf FMain.OpAdd3.Checked Then
            '含有指定内容时加行
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                ' Each line containing TAdd1 gets TAdd2 as a new line after it; OpAdd4 below puts
                ' it before instead. An empty TAdd1 matches every non-empty line, because InStr
                ' then returns 1.
                If InStr(StrArry(Fi), FMain.TAdd1.Text) <> 0 Then
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf & FMain.TAdd2.Text & vbCrLf
                Else
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
                End If
            Next
        ElseIf FMain.OpAdd4.Checked Then
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                If InStr(StrArry(Fi), FMain.TAdd1.Text) <> 0 Then
                    HasDoneStr = HasDoneStr & FMain.TAdd2.Text & vbCrLf & StrArry(Fi) & vbCrLf
                Else
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
                End If
            Next
        ElseIf FMain.OpAdd5.Checked Then
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                ' Only the first match counts. Pos is moved to the match's last character, so
                ' TAdd2 lands right after it. For "abcd" with "bc", InStr gives 2, Pos becomes 3,
                ' and the result is "abc", then TAdd2, then "d".
                Pos = InStr(StrArry(Fi), FMain.TAdd1.Text)
                If Pos <> 0 Then
                    Pos = Pos + Len(FMain.TAdd1.Text) - 1
                    HasDoneStr = HasDoneStr & Left(StrArry(Fi), Pos) & FMain.TAdd2.Text & Mid(StrArry(Fi), Pos + 1) & vbCrLf
                Else
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
                End If
            Next
        ElseIf FMain.OpAdd6.Checked Then
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                ' TAdd2 goes just before the first match. For "abcd" with "bc", Pos is 2, and the
                ' result is "a", then TAdd2, then "bcd".
                Pos = InStr(StrArry(Fi), FMain.TAdd1.Text)
                If Pos <> 0 Then
                    HasDoneStr = HasDoneStr & Left(StrArry(Fi), Pos - 1) & FMain.TAdd2.Text & Mid(StrArry(Fi), Pos) & vbCrLf
                Else
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
                End If
            Next
        ElseIf FMain.OpAdd7.Checked Then
            ' The first new line is the output name without its extension: the text after the last
            ' backslash of Outdir, cut at its last dot. For a path ending in "\notes.txt" this is
            ' "notes".
            Pos = InStrRev(Outdir, "\")
            HasDoneStr = Mid(Outdir, Pos + 1)
            Pos = InStrRev(HasDoneStr, ".")
            HasDoneStr = Left(HasDoneStr, Pos - 1) & vbCrLf
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
            Next
        ElseIf FMain.OpAdd8.Checked Then
            Pos = InStrRev(Outdir, "\")
            TempStr = Mid(Outdir, Pos + 1)
            Pos = InStrRev(TempStr, ".")
            TempStr = Left(TempStr, Pos - 1)
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
            Next
            ' The name is appended after the last line's CRLF and gets no line break of its own.
            HasDoneStr &= TempStr
        ElseIf FMain.OpAdd10.Checked Then
            '插入在文本的随机行
            CRow = Int(Rnd() * (ArryMax + 1))
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                ' CRow was drawn once before the loop as a random index from 0 to ArryMax, so
                ' exactly one line receives TAdd1, at a random character position.
                If Fi = CRow Then
                    '插入的行在插入位置
                    Pos = Int(Len(StrArry(Fi)) * Rnd())
                    If Pos = 0 Then
                        HasDoneStr &= FMain.TAdd1.Text & StrArry(Fi) & vbCrLf
                    Else
                        ' Left keeps Pos - 1 characters, so TAdd1 goes before character Pos. Pos 1
                        ' gives the same result as Pos 0, and "abcd" with Pos 2 gives "a", then
                        ' TAdd1, then "bcd".
                        HasDoneStr = HasDoneStr & Left(StrArry(Fi), Pos - 1) & FMain.TAdd1.Text & Mid(StrArry(Fi), Pos) & vbCrLf
                    End If
                Else
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
                End If
            Next
        ElseIf FMain.OpAdd9.Checked Then
            '插入在文本的首尾
            HasDoneStr = FMain.TAdd1.Text & vbCrLf
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
            Next
            ' The extra CRLF comes after the last line's own CRLF, so a blank line separates the
            ' text from TAdd2.
            HasDoneStr &= vbCrLf & FMain.TAdd2.Text
        ElseIf FMain.OpAdd11.Checked Then
            '插入在文本的随机行
            Rci = Int(Rnd() * (ArryMax + 1))
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                ' Rci picks one random line, and TAdd1 is put directly in front of it with no
                ' separator.
                If Fi = Rci Then
                    HasDoneStr = HasDoneStr & FMain.TAdd1.Text & StrArry(Fi) & vbCrLf
                Else
                    HasDoneStr = HasDoneStr & StrArry(Fi) & vbCrLf
                End If
            Next
        ElseIf FMain.OpAdd12.Checked Then
            For Fi = 0 To ArryMax
                FMain.Text = FMain.Tag & "   正在处理" & (Fi + 1) & "/" & (ArryMax + 1) & "行"
                ' TAdd1 is the starting number and TAdd2 the width. "0" writes plain numbers; any
                ' other width uses that many "0" characters as the Format pattern, up to 32. Start
                ' 1 with width 3 gives "001 ", "002 " and so on.
                If FMain.TAdd2.Text = "0" Then
                    HasDoneStr = HasDoneStr & (Fi + Val(FMain.TAdd1.Text)) & " " & StrArry(Fi) & vbCrLf
                Else
                    HasDoneStr = HasDoneStr & Format(Fi + Val(FMain.TAdd1.Text), Left("00000000000000000000000000000000", FMain.TAdd2.Text)) & " " & StrArry(Fi) & vbCrLf
                End If
            Next
        End If
        ' The result is always saved as UTF-8 to Outdir, whatever the source encoding was.
        SaveTxt(Outdir, HasDoneStr, "Utf-8")
    End Function
    ''' <summary>
    ''' 分行24TXT
    ''' </summary>
    ''' <param name="SourceStr">需要分行的txt内容 文件必要</param>
    ''' <param name="Filename">源文件的名称 可以作为输出的目录名</param>
    ''' <param name="Outdir">输出文件的结果目录</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MySplitTxt(ByVal SourceStr As String, ByVal Filename As String, ByVal Outdir As String, Optional ByVal SplitType As Integer = 2) As Boolean
        '2 按分行请求分行 1指定符号分 3按字换的
        Dim Rc As Long, Fi As Long, FileLength As Long
        Dim TempStr As String, a() As String, B As Long, CurrentStr As String, i As Integer
        Dim bData() As Byte
        Dim bFileStream, bFileStream2 As System.IO.FileStream
        Dim bBinaryReader As System.IO.BinaryReader
        Dim bBinaryWriter As System.IO.BinaryWriter
        '取得文件大小
        FileLength = FileLen(Filename)
        ' TempStr keeps the full source path for mode 5's byte copy, because Filename is cut down
        ' to a bare name next. FileLength, from the file on disk, serves only mode 5.
        TempStr = Filename
        B = 1
        '用文件的本名来做文件夹名字 再隔开
        Rc = InStrRev(Filename, "\")
        ' From here on, Filename holds only the part after the last backslash.
        Filename = Mid(Filename, Rc + 1)
        ' Mode 4 writes a single file whose name is the full source name with its extension, under
        ' a prefix folder part. For "a.txt" this gives Outdir, then "\(按字数重新分段)a.txt".
        If SplitType = 4 Then
            Outdir &= "\(按字数重新分段)" & Filename
        Else
            ' The other modes cut the extension, make a folder named after the file, and number
            ' their pieces from 1, so the files are name_分割1.txt, name_分割2.txt and so on.
            Rc = InStrRev(Filename, ".")
            Filename = Left(Filename, Rc - 1)
            '创建文件夹
            If Dir(Outdir & "\" & Filename, vbDirectory) = "" Then
                ' The trailing backslash makes the call treat the last name as a folder to create,
                ' not as a file name.
                MakeSureDirectoryPathExists(Outdir & "\" & Filename & "\")
            End If
            Outdir &= "\" & Filename & "\" & Filename & "_分割"
            If SplitType <> 5 And SplitType <> 1 Then
                ' Only mode 2 reads the line array a and its highest index Rc.
                a = Split(HasDoneStr, vbCrLf)
                Rc = UBound(a)
            End If
        End If
        Select Case SplitType
            Case 1
                ' Mode 1 cuts HasDoneStr at each occurrence of TSplit. When none is left, the
                ' remainder becomes the last file, even if it is empty.
                Pos = InStr(HasDoneStr, FMain.TSplit.Text)
                Do While (Pos <> 0)
                    FMain.Text = FMain.Tag & "  已分切" & B
                    ' Each piece ends with the delimiter. For example, "ab|cd|e" split on "|"
                    ' gives "ab|" first and leaves "cd|e".
                    CurrentStr = Left(HasDoneStr, Pos - 1 + Len(FMain.TSplit.Text))
                    HasDoneStr = Mid(HasDoneStr, Pos + Len(FMain.TSplit.Text))
                    SaveTxt(Outdir & B & ".txt", CurrentStr, "Utf-8")
                    B += 1
                    Pos = InStr(HasDoneStr, FMain.TSplit.Text)
                Loop
                SaveTxt(Outdir & B & ".txt", HasDoneStr, "Utf-8")
            Case 2
                ' Each file gets TSToken lines. With 25 pieces and TSToken 10, files 1 and 2 get
                ' 10 lines and file 3 gets 5.
                For i = 0 To Rc
                    CurrentStr &= a(i) & vbCrLf
                    Fi += 1 '行数加1 当行数到阈值时分行开始
                    If Fi >= Val(FMain.TSToken.Text) Then
                        FMain.Text = FMain.Tag & "  正在处理" & (i + 1) & "/" & (Rc + 1) & "，已分切" & B
                        SaveTxt(Outdir & B & ".txt", CurrentStr, "Utf-8")
                        Fi = 0
                        CurrentStr = ""
                        B += 1
                    End If
                Next
                ' CurrentStr is empty only when the lines divided evenly, and then no extra empty
                ' file is written.
                If Len(CurrentStr) > 1 Then
                    SaveTxt(Outdir & B & ".txt", CurrentStr, "Utf-8")
                End If
            Case 3
LabV3:
                FMain.Text = FMain.Tag & "  已分切" & B
                ' Mode 3 cuts TSToken characters at a time, with the text box converted to a
                ' number. Mid past the end returns an empty string, which ends the loop. 25
                ' characters with TSToken 10 give pieces of 10, 10 and 5; an empty text still
                ' writes one empty file.
                CurrentStr = Left(HasDoneStr, FMain.TSToken.Text)
                SaveTxt(Outdir & B & ".txt", CurrentStr, "Utf-8")
                B += 1
                HasDoneStr = Mid(HasDoneStr, FMain.TSToken.Text + 1)
                If HasDoneStr = vbCrLf Or Len(HasDoneStr) > 0 Then GoTo LabV3
            Case 4
                ' Mode 4 re-wraps the text into lines of TSToken characters. Existing line breaks
                ' stay inside the slices and count toward the width, so "abcdefg" with 3 gives
                ' "abc", "def" and "g", each followed by CRLF.
                Fi = 1
                Do
                    On Error Resume Next
                    CurrentStr &= Mid(HasDoneStr, Fi, FMain.TSToken.Text) & vbCrLf
                    Fi += FMain.TSToken.Text
                Loop While Fi <= Len(HasDoneStr)
                SaveTxt(Outdir, CurrentStr, "Utf-8")
            Case 5 '按大小 字面上 50.00KB就近似50KB了 实际是正好整的
                '注意程序中的计数单位是字节
                Pos = 0
                ' Mode 5 copies raw bytes, with TSToken in KB and Pos as the byte offset. The
                ' source is reopened for every piece, and the last piece holds whatever is left: a
                ' 2500-byte file with TSToken 1 gives 1024, 1024 and 452 bytes. An empty file
                ' still yields one empty piece.
                Do
                    FMain.Text = FMain.Tag & "  已分切" & B
                    bFileStream = New System.IO.FileStream(TempStr, IO.FileMode.Open)
                    bBinaryReader = New System.IO.BinaryReader(bFileStream)
                    bBinaryReader.BaseStream.Position = Pos
                    bData = bBinaryReader.ReadBytes(FMain.TSToken.Text * 1024)
                    bBinaryReader.Close()
                    bFileStream.Close()
                    Pos += (FMain.TSToken.Text * 1024)
                    ' FileMode.Create overwrites a piece file of the same name left from an
                    ' earlier run.
                    bFileStream2 = New System.IO.FileStream(Outdir & B & ".txt", IO.FileMode.Create)
                    bBinaryWriter = New System.IO.BinaryWriter(bFileStream2)
                    bBinaryWriter.BaseStream.Position = 0
                    bBinaryWriter.Write(bData)
                    bBinaryWriter.Close()
                    bFileStream2.Close()
                    B += 1
                Loop Until Pos >= FileLength
        End Select
    End Function
    ''' <summary>
    ''' GB2312的TXT转成GB5中文简体转繁体
    ''' </summary>
    ''' <returns>转换后的txt正文</returns>
    ''' <remarks></remarks>
    Private Function ToGb2312(ByVal source As String) As String
        Dim s As System.Text.Encoding = System.Text.Encoding.GetEncoding("gb2312")
        Dim g As System.Text.Encoding = System.Text.Encoding.GetEncoding("big5")
        ' This runs the reverse of ToBig5: the text is encoded as Big5 bytes, re-mapped to GB2312,
        ' decoded, and then converted to simplified characters.
        Dim bin As Byte() = g.GetBytes(source) ' source是要转换的文本字符串
        bin = System.Text.Encoding.Convert(g, s, bin)
        Return StrConv(s.GetString(bin), LanguageTo.SimplifiedChinese)
    End Function
    ''' <summary>
    ''' 正则查找 找到时DoneSLine(调用前存放替换内容)成为把所有匹配替换后的文本
    ''' </summary>
    ''' <param name="Found">是否匹配</param>
    ''' <param name="WholeText">整个文本 只查找不替换</param>
    Public Sub SearchStr(ByVal Str As String, ByVal Pattern As String, ByRef Found As Boolean, ByVal IgnoreCase As Boolean, ByVal WholeText As Boolean, ByVal SearchType As Integer)
        Dim Opt As System.Text.RegularExpressions.RegexOptions
        ' Opt keeps its default of no options unless IgnoreCase is set. An invalid pattern makes
        ' IsMatch throw an ArgumentException.
        If IgnoreCase Then Opt = System.Text.RegularExpressions.RegexOptions.IgnoreCase
        Found = System.Text.RegularExpressions.Regex.IsMatch(Str, Pattern, Opt)
        ' Regex.Replace replaces every match, using DoneSLine as the replacement pattern. With
        ' WholeText True only Found is set, and DoneSLine is left as it was.
        If Found And Not WholeText Then DoneSLine = System.Text.RegularExpressions.Regex.Replace(Str, Pattern, DoneSLine, Opt)
    End Sub
    ''' <summary>
    ''' 检测是否已经安装了Office(代码中sGrpSubKey(要检测的键值))
    ''' </summary>
    ''' <param name="MyUser">是否是用户注册表(false则是Everyone所有人的注册表)</param>
    ''' <param name="MyMachine">本机权限</param>
    ''' <param name="SubKey">子键名称</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OfficeInstall(ByVal MyUser As Boolean, ByVal MyMachine As Boolean, ByVal SubKey As String) As Boolean
        Dim k As Microsoft.Win32.RegistryKey
        ' MyUser alone picks HKEY_CURRENT_USER or HKEY_LOCAL_MACHINE. The result is True only when
        ' SubKey opens there for reading, and the key is closed at once.
        If MyUser Then
            k = Microsoft.Win32.Registry.CurrentUser
            Dim K1 As Microsoft.Win32.RegistryKey
            K1 = k.OpenSubKey(SubKey, False)
            If Not K1 Is Nothing Then
                K1.Close()
                Return True
            End If
        Else
            k = Microsoft.Win32.Registry.LocalMachine
            Dim K1 As Microsoft.Win32.RegistryKey
            K1 = k.OpenSubKey(SubKey, False)
            If Not K1 Is Nothing Then
                K1.Close()
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' 删除指定对象 可以是文本任何格式文件==删除行
    ''' </summary>
    ''' <param name="s">源文本</param>
    ''' <param name="sFileForDelete">为删除的文件名 空则不执行删除文件操作此参数</param>
    ''' <param name="DelC">删除的文件个数使用地址引用</param>
    ''' <returns>处理后的文本</returns>
    ''' <remarks></remarks>
    Public Function DeleteRows(ByVal s As String, Optional ByVal sFileForDelete As String = "", Optional ByRef DelC As Long = 0) As String
        Dim Row() As String, Cc As String, L1 As Long, L2 As Integer, i As Long, Ecdl As String, Found As Boolean, PrevBlank As Boolean
        Dim Kks As Long, ll4 As Long, r1 As Long, r2 As Long
        '将文本分割为数组 方便处理删除行
        Row = Split(s, vbCrLf)
        ' Only the first ticked option in this ElseIf chain applies. Every kept line is appended
        ' with CRLF, and a text ending in CRLF has an empty element at L2.
        HasDoneStr = ""
        L2 = UBound(Row)
        If FMain.Op1.Checked Then '单空行删除
            For L1 = 0 To L2
                ' PrevBlank is set when the line before was blank, so the first blank line of each
                ' run is dropped: a lone blank line goes and a longer run keeps one line less.
                If Trim(Row(L1)) = "" And Not PrevBlank Then
                    PrevBlank = True
                Else
                    ' For the lines "a", "", "b", "", "", "c" the result is "a", "b", "", "c".
                    HasDoneStr &= Row(L1) & vbCrLf
                    PrevBlank = Trim(Row(L1)) = ""
                End If
            Next
        ElseIf FMain.OP2.Checked Then '末尾空行删除
            ' Kks becomes the index of the last non-blank line, and everything after it is
            ' dropped. If every line is blank, Kks stays 0 and only the first line is kept.
            For L1 = L2 To 0 Step -1
                If Not Trim(Row(L1)) = "" Then
                    Kks = L1
                    Exit For
                End If
            Next
            For L1 = 0 To L2
                If L1 <= Kks Then
                    HasDoneStr &= Row(L1) & vbCrLf
                End If
            Next
        ElseIf FMain.Op3.Checked Then '单双空行删除
            HasDoneStr = ""
            ' A blank line survives only when the next line is non-blank, so each run of blanks
            ' shrinks to its last line: "a", "", "", "b" becomes "a", "", "b".
            For L1 = 0 To L2 - 1
                '以前的双空行 再次运行后会呈现为单行 最后1个双空行退化为单行
                If (Trim(Row(L1)) = "" And Not Trim(Row(L1 + 1)) = "") Or (Not Trim(Row(L1)) = "") Then
                    HasDoneStr &= Row(L1) & vbCrLf
                End If
            Next
            '处理最后一行 因为当l1=l2-1的时候L+1所在行不存在而溢出错误
            If (Trim(Row(L2)) = "" AndAlso L2 > 0 AndAlso Not Trim(Row(L2 - 1)) = "") Or (Not Trim(Row(L2)) = "") Then
                ' The last element has no successor. The test above keeps it when it is non-blank,
                ' or when it is blank and follows a non-blank line, and AndAlso stops Row(L2 - 1)
                ' being read when L2 is 0.
                HasDoneStr &= Row(L2) & vbCrLf
            End If
        ElseIf FMain.Op4.Checked Then '删除所有的空行
            HasDoneStr = ""
            For L1 = 0 To L2
                If Not Trim(Row(L1)) = "" Then
                    HasDoneStr &= Row(L1) & vbCrLf
                End If
            Next
        ElseIf FMain.Op5.Checked Then '删除无用的空行-头尾空行
            HasDoneStr = ""
            ' Kks ends one past the last leading blank line and ll4 one before the first trailing
            ' blank, and only Kks..ll4 is copied. For "", "a", "b", "" this gives 1 and 2; if
            ' every line is blank nothing is copied.
            For L1 = 0 To L2
                If Trim(Row(L1)) = "" Then
                    Kks = L1 + 1
                Else
                    Exit For
                End If
            Next
            ll4 = L2
            For L1 = L2 To 0 Step -1
                If Trim(Row(L1)) = "" Then
                    ll4 = L1 - 1
                Else
                    Exit For
                End If
            Next
            For L1 = Kks To ll4
                HasDoneStr &= Row(L1) & vbCrLf
            Next
        ElseIf FMain.Op6.Checked Then '删除前或者后的几行
            Ecdl = vbCr '用空字符来存储删除的结果 若出现行号则实现删除
            ' Counting from the end, the last TDeleteRows non-blank lines are removed, and blank
            ' lines among them stay.
            If (FMain.ChRevert.Checked) Then
                For i = L2 To 0 Step -1
                    If Not Trim(Row(i)) = "" And L1 < Val(FMain.TDeleteRows.Text) Then
                        L1 += 1
                        Ecdl &= i & vbCr '将行号  如 14 7 5 得到数组(0)=14 (1)=7 (2)=5 用于删除的函数
                    ElseIf L1 >= Val(FMain.TDeleteRows.Text) Then
                        Exit For
                    End If
                Next
                For i = 0 To L2
                    ' Every index in Ecdl is wrapped in carriage returns, so the lookup matches
                    ' whole numbers only: index 1 does not match inside 14.
                    If Not (InStr(Ecdl, vbCr & i & vbCr) <> 0) Then
                        HasDoneStr &= Row(i) & vbCrLf
                    End If
                Next
            Else
                ' Counting from the start, the first TDeleteRows non-blank lines are removed.
                ' Blank lines always stay, and once the count is reached every later line is kept.
                For i = 0 To L2
                    If Not Trim(Row(i)) = "" And L1 < Val(FMain.TDeleteRows.Text) Then
                        L1 += 1
                    Else
                        HasDoneStr &= Row(i) & vbCrLf
                    End If
                Next
            End If
        ElseIf FMain.Op7.Checked Then '删除指定区域的行
            '倒
            If (FMain.ChRevert.Checked) Then
                For i = 0 To L2
                    ' The range is counted from the end; element L2 is the empty one after the
                    ' last line break. With L2 = 10, TDelete2 = 1 and TDelete3 = 2, elements 8
                    ' and 9, the last two lines, are removed.
                    If i >= (L2 - Val(FMain.TDelete3.Text)) And i <= (L2 - Val(FMain.TDelete2.Text)) Then
                        Continue For
                    End If
                    HasDoneStr &= Row(i) & vbCrLf
                Next
            Else
                '实现常规删除
                For i = 0 To L2
                    ' TDelete2 and TDelete3 are 1-based first and last line numbers, both
                    ' inclusive. Values 2 and 4 remove elements 1 to 3.
                    If i >= (Val(FMain.TDelete2.Text) - 1) And i <= (Val(FMain.TDelete3.Text) - 1) Then
                        Continue For
                    End If
                    HasDoneStr &= Row(i) & vbCrLf
                Next
            End If
        ElseIf FMain.Op8.Checked Or FMain.Op17.Checked Then '删除包含指定内容的行，此行不留 通配符
            Found = False
            ' Op17 tests the whole text once against TDelete5 and acts on the file, not the text.
            ' It deletes the file when it matches, or when it does not match if ChContEx is
            ' ticked. DelC counts only deletions that raised no error, and the returned text stays
            ' empty.
            If FMain.Op17.Checked Then
                SearchStr(s, FMain.TDelete5.Text, Found, Not FMain.ChCase.Checked, True, 7) '查找包含字符串的文
                If Found Then
                    If Not FMain.ChContEx.Checked Then
                        On Error Resume Next
                        System.IO.File.Delete(sFileForDelete)
                        If Err.Number = 0 Then DelC += 1
                    End If
                Else
                    If FMain.ChContEx.Checked Then
                        On Error Resume Next
                        System.IO.File.Delete(sFileForDelete)
                        If Err.Number = 0 Then DelC += 1
                    End If
                End If
            Else
                ' Each line is tested against TDelete4 as a regular expression. DoneSLine is
                ' cleared first, so SearchStr's Replace removes every match from the line.
                For i = 0 To L2
                    DoneSLine = ""
                    Found = False
                    SearchStr(Row(i), FMain.TDelete4.Text, Found, Not FMain.ChCase.Checked, False, 7) '查找包含字符串的文本做行删除
                    If Found Then
                        ' ChDelEx keeps only the matching lines, with their matches removed.
                        ' Otherwise ChDelRow drops matching lines entirely, and without it they
                        ' stay with their matches removed.
                        If (Not FMain.ChDelRow.Checked) Or FMain.ChDelEx.Checked Then
                            HasDoneStr &= DoneSLine & vbCrLf
                        End If
                    Else
                        If Not FMain.ChDelEx.Checked Then
                            HasDoneStr &= Row(i) & vbCrLf
                        End If
                    End If
                Next
            End If
        ElseIf FMain.Op9.Checked Then '删除数字
            For L1 = 0 To L2
                For i = 1 To Len(Row(L1))
                    Cc = Mid(Row(L1), i, 1)
                    ' The character tests are one-character string comparisons. The survivors of
                    ' each line collect in Ecdl, which is reset after every line so that nothing
                    ' carries over to the next.
                    If Cc > "9" Or Cc < "0" Then
                        Ecdl &= Cc
                    End If
                Next
                HasDoneStr &= Ecdl & vbCrLf
                Ecdl = ""
            Next
        ElseIf FMain.Op10.Checked Then '删除英文字母
            For L1 = 0 To L2
                For i = 1 To Len(Row(L1))
                    Cc = Mid(Row(L1), i, 1)
                    ' LCase folds capitals first, so a single range test removes letters of both
                    ' cases.
                    If LCase(Cc) > "z" Or LCase(Cc) < "a" Then
                        Ecdl &= Cc
                    End If
                Next
                HasDoneStr &= Ecdl & vbCrLf
                Ecdl = ""
            Next
        ElseIf FMain.Op11.Checked Then '删除英文大小写和数字
            For L1 = 0 To L2
                For i = 1 To Len(Row(L1))
                    Cc = Mid(Row(L1), i, 1)
                    If (LCase(Cc) > "z" Or LCase(Cc) < "a") And (Cc > "9" Or Cc < "0") Then
                        Ecdl &= Cc
                    End If
                Next
                HasDoneStr &= Ecdl & vbCrLf
                Ecdl = ""
            Next
        ElseIf FMain.Op12.Checked Then '保留英文a~z(大小写)
            For L1 = 0 To L2
                For i = 1 To Len(Row(L1))
                    Cc = Mid(Row(L1), i, 1)
                    If LCase(Cc) <= "z" And LCase(Cc) >= "a" Then
                        Ecdl &= Cc
                    End If
                Next
                HasDoneStr &= Ecdl & vbCrLf
                Ecdl = ""
            Next
        ElseIf FMain.Op13.Checked Then '保留数字0~9
            For L1 = 0 To L2
                For i = 1 To Len(Row(L1))
                    Cc = Mid(Row(L1), i, 1)
                    If Cc <= "9" And Cc >= "0" Then
                        Ecdl &= Cc
                    End If
                Next
                HasDoneStr &= Ecdl & vbCrLf
                Ecdl = ""
            Next
        ElseIf FMain.Op14.Checked Then '保留英文数字
            For L1 = 0 To L2
                For i = 1 To Len(Row(L1))
                    Cc = Mid(Row(L1), i, 1)
                    If (LCase(Cc) <= "z" And LCase(Cc) >= "a") Or (Cc <= "9" And Cc >= "0") Then
                        Ecdl &= Cc
                    End If
                Next
                HasDoneStr &= Ecdl & vbCrLf
                Ecdl = ""
            Next
        ElseIf FMain.Op15.Checked Then '删除中文
            For L1 = 0 To L2
                For i = 1 To Len(Row(L1))
                    '取汉字范围的AscW范围为 -40870~-19967这个范围是连续的
                    Cc = Mid(Row(L1), i, 1)
                    If ((AscW(Cc) > -40870 And AscW(Cc) < -19967) Or (AscW(Cc) < 40870 And AscW(Cc) > 19967)) Then
                        Continue For
                    End If
                    Ecdl &= Cc
                Next
                HasDoneStr &= Ecdl & vbCrLf
                Ecdl = ""
            Next
        ElseIf FMain.Op16.Checked Then '保留中文
            For L1 = 0 To L2
                For i = 1 To Len(Row(L1))
                    '取汉字范围的AscW范围为 -40870~-19967这个范围是连续的
                    Cc = Mid(Row(L1), i, 1)
                    If ((AscW(Cc) > -40870 And AscW(Cc) < -19967) Or (AscW(Cc) < 40870 And AscW(Cc) > 19967)) Then
                        Ecdl &= Cc
                    End If
                Next
                HasDoneStr &= Ecdl & vbCrLf
                Ecdl = ""
            Next
        ElseIf FMain.Op18.Checked Then '保留字节的个数
            If FMain.ChReserve.Checked Then
                ' r2 is the overall budget from TDeleteW. It counts characters, or bytes in the
                ' system code page when ChByte is ticked, and r1 measures each line in the same
                ' unit.
                r2 = FMain.TDeleteW.Text
                For L1 = 0 To L2
                    If FMain.ChByte.Checked Then
                        '取得一个GB2312编码的字节数
                        r1 = System.Text.Encoding.Default.GetByteCount(Row(L1))
                    Else
                        r1 = Len(Row(L1))
                    End If
                    On Error Resume Next
                    ' Each line is cut to the remaining budget, and the budget then shrinks by the
                    ' line's length. A budget of 10 with 4-character lines keeps 4, 4, then 2
                    ' characters and stops. With ChByte the budget counts bytes, so Kks keeps the
                    ' first characters whose bytes, summed in ll4, fit in it.
                    Kks = r2
                    If FMain.ChByte.Checked Then
                        ll4 = 0
                        For Kks = 1 To Len(Row(L1))
                            ll4 += System.Text.Encoding.Default.GetByteCount(Mid(Row(L1), Kks, 1))
                            If ll4 > r2 Then Exit For
                        Next
                        ' After Exit For, Kks is the first character that overflowed, so stepping
                        ' back one gives the count that fits. When the whole line fits, the For
                        ' leaves Kks at Len + 1, and the step back gives Len.
                        Kks -= 1
                    End If
                    HasDoneStr &= Left(Row(L1), Kks) & vbCrLf
                    r2 -= r1
                    ' Once the budget is spent, the remaining lines are left out of the text
                    ' altogether.
                    If r2 <= 0 Then Exit For
                Next
            Else
                If FMain.ChByte.Checked Then
                    ' Without ChReserve the text is left empty. The whole text is measured, in
                    ' byte mode as one less than its encoded size, and the file is deleted when
                    ' that is below TDeleteW.
                    r1 = System.Text.Encoding.Default.GetByteCount(s) - 1
                    If r1 < Val(FMain.TDeleteW.Text) Then
                        On Error Resume Next
                        My.Computer.FileSystem.DeleteFile(sFileForDelete)
                        If Err.Number = 0 Then DelC += 1
                    End If
                Else
                    On Error Resume Next
                    If Len(s) < Val(FMain.TDeleteW.Text) Then
                        On Error Resume Next
                        My.Computer.FileSystem.DeleteFile(sFileForDelete)
                        If Err.Number = 0 Then DelC += 1
                    End If
                End If
            End If
        End If
        ' The result is both returned and left in HasDoneStr, which is how ReadTxt picks it up.
        Return HasDoneStr
    End Function
End Module
