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
        Select Case Kind
            Case "OK"
                Main.SmoothProgressBar.ForeColor = Color.DarkGreen
            Case "N"
                Main.SmoothProgressBar.ForeColor = Color.Red
            Case "C", "C+B"
                Main.SmoothProgressBar.ForeColor = Color.DarkOrange
            Case "E"
                Main.SmoothProgressBar.ForeColor = Color.Blue
            Case Else
                Main.SmoothProgressBar.ForeColor = Color.Black
        End Select
        Main.SmoothProgressBar.Text = Info
        Main.SmoothProgressBar.Refresh()
        If Information.Visible Then
            Information.LabelInfo.Text = Info
            Information.LabelInfo.Refresh()
        End If
    End Sub

End Module
End Namespace
