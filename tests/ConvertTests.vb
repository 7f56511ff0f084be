Imports System.Text

Public Class ConvertTests
    Inherits FormTest

    <Theory>
    <InlineData("Unicode", 1200)>
    <InlineData("Unicode big endian", 1201)>
    <InlineData("Utf-8", 65001)>
    <InlineData("ANSI", 0)>
    Sub TextsAreWrittenInTheChosenEncoding(ByVal Name As String, ByVal CodePage As Integer)
        ' ANSI maps to code page 0, which Encoding.GetEncoding treats as the system default.
        F.CmbEncode.SelectedItem = Name
        Source("a.txt", "中文")
        Start(1)
        Dim Target As Encoding = Encoding.GetEncoding(CodePage)
        ' The expected bytes are the encoding's preamble, for example EF BB BF for UTF-8, then the
        ' text and two newlines.
        Assert.Equal(Target.GetPreamble().Concat(Target.GetBytes("中文" & Environment.NewLine & Environment.NewLine)), File.ReadAllBytes(Path.Combine(Out, "a.txt")))
    End Sub

    <Theory>
    <InlineData("中文繁体", "简体中文", "簡體中文")>
    <InlineData("中文简体", "簡體中文", "简体中文")>
    <InlineData("全角", "ab1", "ａｂ１")>
    <InlineData("半角", "ａｂ１", "ab1")>
    <InlineData("全小写", "AbC", "abc")>
    <InlineData("全大写", "AbC", "ABC")>
    Sub TextsAreConverted(ByVal Name As String, ByVal Text As String, ByVal Expected As String)
        F.CmbConvert.SelectedItem = Name
        ' Operation 6 applies the CmbConvert choice, and the output gains two LFs.
        Assert.Equal(Expected & vbLf & vbLf, Run(6, Text))
    End Sub
End Class
