' Dialog that fills its text box with Readme.txt, read as UTF-8, when it loads, and closes with an
' OK or Cancel result depending on the button clicked.
Imports System.Exception
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Namespace PICProg4U
Public Class Readme

    ' ダイアログ ボックスの OK ボタンがクリックされた時の処理

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before closing lets a caller using ShowDialog tell which button
        ' ended the dialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ' ダイアログ ボックスの CANCEL ボタンがクリックされた時の処理

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' ダイアログ ボックスのロード時の処理

    Private Sub Readme_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The relative path resolves against the current directory; any read failure, such as
            ' a missing file, is caught and ignored, leaving the text box unchanged.
            TextBox.Text = File.ReadAllText("Readme.txt", Encoding.GetEncoding("UTF-8"))
        Catch ex As Exception

        End Try
    End Sub

    ' ダイアログ ボックスのクローズ時の処理

    Private Sub Readme_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub

End Class
End Namespace
