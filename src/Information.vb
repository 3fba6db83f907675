Namespace PICProg4U
''' <summary>
''' Status window shown by the toolbar while a job runs with the main window hidden. UpdateMsg
''' writes each message into it while it is visible.
''' </summary>
Public Class Information
    Inherits System.Windows.Forms.Form

    Friend LabelInfo As New Label

    Public Sub New()
        Text = "Information"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        ShowInTaskbar = False
        ClientSize = New Size(360, 60)
        LabelInfo.Dock = DockStyle.Fill
        LabelInfo.TextAlign = ContentAlignment.MiddleCenter
        Controls.Add(LabelInfo)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        LabelInfo.Text = Info
        Refresh()
    End Sub

End Class
End Namespace
