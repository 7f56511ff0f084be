<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own main window as a user does: a source and an output folder, an
''' operation, its controls, Start; then reads the output folder. Each test gets a new FMain.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable
    Protected ReadOnly Src As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
    Protected ReadOnly Out As String = Src & "_out"

    Protected Sub New()
        Directory.CreateDirectory(Src)
        Directory.CreateDirectory(Out)
        F.LSrc.Text = Src
        F.LOut.Text = Out
        F.Show()
        '导入操作列表 remembers every pair it took for the whole process; a new FMain starts with an empty LV
        CharsReplacer.通用.Ops = ""
    End Sub

    Protected ReadOnly Property F As CharsReplacer.FMain
        Get
            Return CharsReplacer.My.MyProject.Forms.FMain
        End Get
    End Property

    ''' <summary>Checks the control of FMain that has this name.</summary>
    Protected Sub Check(ByVal Name As String, Optional ByVal Checked As Boolean = True)
        CType(F.Controls.Find(Name, True)(0), Object).Checked = Checked
    End Sub

    ''' <summary>Writes a source file with CRLF line ends.</summary>
    Protected Sub Source(ByVal Name As String, ByVal ParamArray Lines As String())
        File.WriteAllText(Path.Combine(Src, Name), String.Join(vbCrLf, Lines) & vbCrLf)
    End Sub

    ''' <summary>Imports these lines as a find/replace list, as 导入操作列表 does with the file it is given.</summary>
    Protected Sub Import(ByVal ParamArray Lines As String())
        Dim List As String = Path.Combine(Src, "list.tsv")
        File.WriteAllText(List, String.Join(vbCrLf, Lines) & vbCrLf)
        F.ImportList(List)
    End Sub

    ''' <summary>Runs the operation over a.txt holding these lines and returns its output, with LF line ends.</summary>
    Protected Function Run(ByVal Op As Integer, ByVal ParamArray Lines As String()) As String
        Source("a.txt", Lines)
        Start(Op)
        Return Output("a.txt")
    End Function

    Protected Sub Start(ByVal Op As Integer)
        F.CmbReplType.SelectedIndex = Op
        F.BStart.PerformClick()
    End Sub

    Protected Function Output(ByVal Name As String) As String
        Return File.ReadAllText(Path.Combine(Out, Name)).Replace(vbCrLf, vbLf)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        CharsReplacer.My.MyProject.Forms.FMain = Nothing
        Directory.Delete(Src, True)
        Directory.Delete(Out, True)
    End Sub
End Class
