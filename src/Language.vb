Namespace PICProg4U
''' <summary>
''' Messages of the program. Info holds the current message; UpdateInfo appends it to 詳細情報
''' and UpdateMsg shows it as the one-line status over the progress bar. Neither clears it.
''' </summary>
Public Module Language

    Public Info As String

    Public Sub UpdateInfo()
        Main.詳細情報.AppendText(Info & vbCrLf)
        Main.詳細情報.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Kind: "I" information, "OK" success, "N" refusal or error, "C" communication or verify
    ''' error, "E" result worth noting, "C+B" communication error during a search.
    ''' </summary>
    Public Sub UpdateMsg(ByVal Kind As String)
        ' The kind's heading in each language of the language menu (Japanese when none was chosen).
        Dim 見出し() As String = {"情報: ", "Info: ", "Info: ", "信息: ", "Інфо: "}
        Select Case Kind
            Case "OK"
                Main.SmoothProgressBar.ForeColor = Color.DarkGreen
            Case "N"
                Main.SmoothProgressBar.ForeColor = Color.Red
                見出し = {"注意！ ", "Notice! ", "¡Nota! ", "注意! ", "Повідомлення! "}
            Case "C", "C+B"
                Main.SmoothProgressBar.ForeColor = Color.DarkOrange
                見出し = {"警告！ ", "Caution! ", "¡Cuidado! ", "警告! ", "Увага! "}
            Case "E"
                Main.SmoothProgressBar.ForeColor = Color.Blue
            Case Else
                Main.SmoothProgressBar.ForeColor = Color.Black
        End Select
        Main.SmoothProgressBar.Text = 見出し(Math.Max(0, Array.IndexOf({"ja-JP", "en-US", "es-ES", "zh-CN", "uk-UA"}, Main.システムの言語))) & Info
        Main.SmoothProgressBar.Refresh()
        If Information.Visible Then
            Information.LabelInfo.Text = Info
            Information.LabelInfo.Refresh()
        End If
    End Sub

End Module
End Namespace
