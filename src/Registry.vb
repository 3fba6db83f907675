Namespace PICProg4U
Public Class Registry

    ''' <summary>
    ''' Sets the status label and info text from the Authorized and BB flags. In the unregistered
    ''' state it clears the three input boxes and enables ButtonRegist. In the registered state it
    ''' disables ButtonRegist, so the registration panel cannot be opened again. Only the registered
    ''' branch without BB shows UserName.
    ''' </summary>
    Private Sub Registry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Authorized = False Then
            If BB = True Then
                LabelUserName.Text = "登録済み(ハードウェアキーは未接続)"
                TextBoxInfo.Text = "FTLVP のユーザーです" & ControlChars.CrLf & "FTLVP は接続されていません。"
            Else
                LabelUserName.Text = "未登録"
                TextBoxInfo.Text = "未登録でも付加機能以外のPICProg4Uの機能はすべて利用可能です。"
            End If
            TextBoxName.Text = ""
            TextBoxMailAddr.Text = ""
            TextBoxRegCode.Text = ""
            ButtonRegist.Enabled = True
        Else
            If BB = True Then
                LabelUserName.Text = "登録済み(ハードウェアキー)"
                TextBoxInfo.Text = "登録済みです。" & ControlChars.CrLf & "付加機能がご利用できます。"
            Else
                LabelUserName.Text = UserName & " (登録済み)"
                TextBoxInfo.Text = "登録済みです。" & ControlChars.CrLf & "付加機能がご利用できます。"
            End If
            ButtonRegist.Enabled = False
        End If
    End Sub

    Private Sub Registry_Loaded(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shown fires after Load, once the form is visible, so focus set here sticks to ButtonOK.
        ButtonOK.Focus()
    End Sub

    Private Sub ButtonRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRegist.Click
        ' Opens the input panel and disables OK while it is open, leaving Cancel as the on-form
        ' way back.
        GroupBoxRegist.Visible = True
        ButtonRegist.Enabled = False
        ButtonOK.Enabled = False
        ButtonCancel.Enabled = True
        TextBoxName.Focus()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Reverses everything ButtonRegist_Click changed and also discards anything typed.
        TextBoxName.Text = ""
        TextBoxMailAddr.Text = ""
        TextBoxRegCode.Text = ""
        GroupBoxRegist.Visible = False
        ButtonRegist.Enabled = True
        ButtonOK.Enabled = True
        ButtonCancel.Enabled = False
        ButtonOK.Focus()
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        ' The order matters: the code is verified first, then the "PIC18F8413" CSV is ensured,
        ' then the file is checked and corrected. Registration data is stored only after
        ' Correct_CSV_File_Error succeeds.
        If CheckID() = True Then
            If FileOpenSave.Check_CSV_File_Exists("PIC18F8413") = False Then
                ' A missing "PIC18F8413" file is rebuilt by copying "PIC18F8313". If neither file
                ' exists, the user is asked to reinstall.
                If FileOpenSave.Check_CSV_File_Exists("PIC18F8313") = False Then
                    Dim MsgToShow As String = "ファイルが一部破損しているか、見つかりません。" & ControlChars.CrLf & _
                                              "PICProg4Uをダウンロードしてインストールしなおしてください。"
                    MsgBox(MsgToShow)
                    Exit Sub
                End If
                FileOpenSave.Copy_CSV_File("PIC18F8313", "PIC18F8413")
            End If
            ' A True result here sets Authorized but leaves UserName, MailAddress and SerialNumber
            ' untouched.
            If FileOpenSave.Check_CSV_File_NoError(Main.カレントディレクトリ) = True Then
                Authorized = True
                MsgBox("すでに登録済みです。")
                Exit Sub
            End If
            If FileOpenSave.Correct_CSV_File_Error = False Then
                Dim MsgToShow As String = "なんらかのエラーが発生しました。" & ControlChars.CrLf & _
                          "PICProg4Uをダウンロードしてインストールしなおしてください。"
                MsgBox(MsgToShow)
                Exit Sub
            Else
                Authorized = True
                UserName = TextBoxName.Text
                MailAddress = TextBoxMailAddr.Text
                SerialNumber = TextBoxRegCode.Text
                MsgBox("登録しました。")
                ' GroupBoxRegist stays visible and ButtonRegist stays disabled, so OK is the
                ' expected exit after success.
                ButtonOK.Enabled = True
                ButtonCancel.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler is also attached to TextBoxRegCode.KeyPress. There, a key must pass both
    ''' AddrATCheck and the digit test below.
    ''' </summary>
    Private Sub TextBoxMailAddr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxMailAddr.KeyPress, TextBoxRegCode.KeyPress
        '---与えられた文字列を検査し、文字列：アドレスの @入力を許す
        e.Handled = Not AddrATCheck(Asc(e.KeyChar))
    End Sub

    Private Sub TextBoxRegCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxRegCode.KeyPress
        e.Handled = Not Char.IsDigit(e.KeyChar)
    End Sub

    Private Sub ID_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMailAddr.TextChanged
        'テキストから全角を除く
        Dim sb As New System.Text.StringBuilder(Text.Length)
        ' Pasted text bypasses KeyPress, so the whole text is rebuilt from the characters
        ' AddrATCheck accepts.
        For Each c As Char In TextBoxMailAddr.Text
            If AddrATCheck(Asc(c)) Then
                sb.Append(c)
            End If
        Next
        '違っていれば、データを入れなおす
        If TextBoxMailAddr.TextLength <> sb.Length Then
            '書き換え前の選択開始位置と選択文字数をメモリ
            Dim pos As Integer = TextBoxMailAddr.SelectionStart
            ' Assigning Text moves the caret, so the selection is saved before the assignment and
            ' restored after it.
            Dim length As Integer = TextBoxMailAddr.SelectionLength
            'データを入れなおす
            TextBoxMailAddr.Text = sb.ToString
            '選択開始位置が0以上の場合のみ
            If 0 <= pos And 0 <= length Then
                '書き換え前の選択開始位置と選択文字数を再設定
                TextBoxMailAddr.SelectionStart = pos
                TextBoxMailAddr.SelectionLength = length
            End If
        End If
    End Sub

    ''' <summary>
    ''' Char.IsDigit also accepts non-ASCII digits such as full-width ones, so those survive this
    ''' filter. They can never match the ASCII digits CheckID compares against.
    ''' </summary>
    Private Sub TextBoxRegCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxRegCode.TextChanged
        'テキストから全角を除く
        Dim sb As New System.Text.StringBuilder(Text.Length)
        For Each c As Char In TextBoxRegCode.Text
            If Char.IsDigit(c) Then
                sb.Append(c)
            End If
        Next
        '違っていれば、データを入れなおす
        If TextBoxRegCode.TextLength <> sb.Length Then
            '書き換え前の選択開始位置と選択文字数をメモリ
            Dim pos As Integer = TextBoxRegCode.SelectionStart
            Dim length As Integer = TextBoxRegCode.SelectionLength
            'データを入れなおす
            TextBoxRegCode.Text = sb.ToString
            '選択開始位置が0以上の場合のみ
            If 0 <= pos And 0 <= length Then
                '書き換え前の選択開始位置と選択文字数を再設定
                TextBoxRegCode.SelectionStart = pos
                TextBoxRegCode.SelectionLength = length
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both fields must be filled in before the code is computed. The registration code is derived
    ''' from the mail address alone, and the name field plays no part.
    ''' </summary>
    Private Function CheckID() As Boolean
        If TextBoxMailAddr.Text = "" Then
            MsgBox("メールアドレス欄が未記入です！")
            Return False
        End If
        If TextBoxRegCode.Text = "" Then
            MsgBox("登録番号欄が未記入です！")
            Return False
        End If
        Dim n As Integer
        Dim u, v As String
        u = TextBoxMailAddr.Text
        v = TextBoxRegCode.Text
        Dim d As Integer = 0
        Dim hexstr As String = ""
        For n = 1 To u.Length
            ' Not binds tighter than And, so each character's code is inverted and then masked to
            ' 16 bits. For example, "a" has Asc 97, Not gives -98, and the mask gives 65438. These
            ' values are summed into d.
            Dim p As Integer = Not Asc(Mid(u, n, 1)) And &HFFFF
            d += p
            hexstr = Dec2Hex(p, 6) & hexstr
        Next
        Dim hexstr2 As String
        ' Val reads the Dec2Hex output back as hexadecimal, and ToString renders it in decimal.
        ' This is why the code box accepts only digits.
        hexstr2 = Val("&H" & Dec2Hex(d, 5)).ToString
        ' The comparison is an exact string match, so extra leading zeros in the entered code make
        ' it fail.
        If v = hexstr2 Then
            Return True
        End If
        MsgBox("一致しません！")
        Return False
    End Function
End Class
End Namespace
