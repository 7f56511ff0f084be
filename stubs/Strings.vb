' Stand-in for Microsoft.VisualBasic.Strings.StrConv where Mono refuses VbStrConv.SimplifiedChinese and
' TraditionalChinese (PlatformNotSupportedException). src/CharsReplacer.vbproj compiles it only when the
' build is not on Windows, so that API.vb's Strings.StrConv calls bind to it. Those two conversions go
' through a short table of common character pairs and leave other characters as they are; every other
' conversion is handed to Microsoft.VisualBasic.Strings.StrConv.
Public Class Strings
    Private Const Simplified As String = "简体国语说话这个们来时对开关门问间东车马鸟鱼书学习电脑网络头万与业两乐买卖乱产亲从众会传儿写军农则刚创别动劳区医华单双变号吗员听园图场坏声处备够妈实宝将导层岁带帮广应张当总战护报换无旧显机杂权条样欢气汉没满灯点热爱现环画种经结给统线练组终续维义联节艺药虽见观规视觉计认让记讲论设许证识词译试请读课谁调谈谢贵费质进远运还过选钱铁银长队阳际陆难题风飞饭馆龙"
    Private Const Traditional As String = "簡體國語說話這個們來時對開關門問間東車馬鳥魚書學習電腦網絡頭萬與業兩樂買賣亂產親從眾會傳兒寫軍農則剛創別動勞區醫華單雙變號嗎員聽園圖場壞聲處備夠媽實寶將導層歲帶幫廣應張當總戰護報換無舊顯機雜權條樣歡氣漢沒滿燈點熱愛現環畫種經結給統線練組終續維義聯節藝藥雖見觀規視覺計認讓記講論設許證識詞譯試請讀課誰調談謝貴費質進遠運還過選錢鐵銀長隊陽際陸難題風飛飯館龍"

    Public Shared Function StrConv(ByVal str As String, ByVal Conversion As VbStrConv, Optional ByVal LocaleID As Integer = 0) As String
        If Conversion = VbStrConv.SimplifiedChinese Then Return Map(str, Traditional, Simplified)
        If Conversion = VbStrConv.TraditionalChinese Then Return Map(str, Simplified, Traditional)
        Return Microsoft.VisualBasic.Strings.StrConv(str, Conversion, LocaleID)
    End Function

    Private Shared Function Map(ByVal str As String, ByVal FromChars As String, ByVal ToChars As String) As String
        Dim Chars() As Char = str.ToCharArray()
        For i As Integer = 0 To Chars.Length - 1
            Dim k As Integer = FromChars.IndexOf(Chars(i))
            If k >= 0 Then Chars(i) = ToChars(k)
        Next
        Return New String(Chars)
    End Function
End Class
