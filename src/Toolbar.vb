' A small floating window that runs the main window's device commands: open file, read, verify,
' erase, blank check, write, reload-and-write, and open-then-write. It can shrink to a single
' button. Each command handler checks ProgType, shows the Information window, calls the matching
' routine on Main, passes through ms(5000), and then hides Information. Load and btnSmall_Click
' both flip the same compact flag. The window is dragged by its btnMove grip, and closing it makes
' Main visible again.
Namespace PICProg4U
Public Class Toolbar

    ''' <summary>
    ''' True means compact layout. Load and btnSmall_Click both invert it, so the layout shown after
    ''' Load is the opposite of the value held before it. A fresh instance starts False and
    ''' therefore opens compact at width 57.
    ''' </summary>
    Public ツールバー As Boolean = False
    ''' <summary>
    ''' Set True only at the end of Load and False only in btnClose_Click. menuClose_Click closes
    ''' the window without clearing it.
    ''' </summary>
    Public ツールバー表示中 As Boolean = False

    ''' <summary>
    ''' Press position within btnMove, used by the MouseMove handler as the fixed point to drag
    ''' from.
    ''' </summary>
    Dim mousePoint As Point

    Private Sub Toolbar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStrip.Cursor = Cursors.Hand
        Me.StartPosition = FormStartPosition.CenterParent
        ' Same toggle as btnSmall_Click. Load always changes the layout instead of just restoring
        ' the stored one.
        If ツールバー = False Then
            ツールバー = True
            btnSmall.Image = My.Resources.large8
            btnOpen.Visible() = False
            btnRead.Visible() = False
            btnVerify.Visible() = False
            btnErase.Visible() = False
            btnBlank.Visible() = False
            Separator.Visible() = False
            ' Width 57 leaves room for the buttons still visible in compact mode, and 180 fits the
            ' full row below.
            Me.Width = 57
            btnSmall.ToolTipText = "ツールバーを元のサイズにもどします"
        Else
            ツールバー = False
            btnSmall.Image = My.Resources.small8
            btnOpen.Visible() = True
            btnRead.Visible() = True
            btnVerify.Visible() = True
            btnErase.Visible() = True
            btnBlank.Visible() = True
            Separator.Visible() = True
            Me.Width = 180
            btnSmall.ToolTipText = "ツールバーを「書き込む」ボタン１つだけにします"
        End If
        ツールバー表示中 = True
    End Sub

    ''' <summary>Keeps where the drag grip was pressed; MouseMove moves the window by the distance from it.</summary>
    Private Sub btnMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseDown
        mousePoint = e.Location
    End Sub

    Private Sub Toolbar_MouseMove(ByVal sender As Object, _
           ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMove.MouseMove
        ' Tests only the left-button bit, so the drag continues even if other buttons are held at
        ' the same time.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Example: pressed at X=10, the pointer now at X=25 shifts the window right by 15. The
            ' grip moves with the window, so the next event's e.X is measured from the new spot
            ' and offsets do not build up.
            Me.Left = Me.Left + (e.X - mousePoint.X)
            Me.Top = Me.Top + (e.Y - mousePoint.Y)
        End If
    End Sub

    Private Sub menuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unlike btnClose_Click, this leaves ツールバー表示中 True after closing.
        Me.Close()
        Main.Visible = True
    End Sub

    Private Sub btnMove_Hover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMove.MouseHover
        ToolStrip.Cursor = Cursors.SizeAll
    End Sub

    Private Sub btnMove_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMove.MouseLeave
        ToolStrip.Cursor = Cursors.Hand
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ツールバー表示中 = False
        Me.Close()
        Main.Visible = True
    End Sub

    Private Sub btnSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSmall.Click
        ' Same toggle and two layouts as Load. Keep both blocks in step when changing widths or
        ' buttons.
        If ツールバー = False Then
            ツールバー = True
            btnSmall.Image = My.Resources.large8
            btnOpen.Visible() = False
            btnRead.Visible() = False
            btnVerify.Visible() = False
            btnErase.Visible() = False
            btnBlank.Visible() = False
            Separator.Visible() = False
            Me.Width = 57
            btnSmall.ToolTipText = "ツールバーを元のサイズにもどします"
        Else
            ツールバー = False
            btnSmall.Image = My.Resources.small8
            btnOpen.Visible() = True
            btnRead.Visible() = True
            btnVerify.Visible() = True
            btnErase.Visible() = True
            btnBlank.Visible() = True
            Separator.Visible() = True
            Me.Width = 180
            btnSmall.ToolTipText = "ツールバーを「書き込む」ボタン１つだけにします"
        End If
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' Commands run only when ProgType is W509, JDM, RCD, LVP or HVP. Any other value makes the click do
        ' nothing, with no message.
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Or ProgType = LVP Or ProgType = HVP Then
            Main.ファイルを読み込む()
        End If
    End Sub

    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRead.Click
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Or ProgType = LVP Or ProgType = HVP Then
            ' Information stays shown through the command and the ms(5000) call after it returns,
            ' and is hidden only after both.
            Information.Show()
            Main.デバイスから読み取る()
            ms(5000)
            Information.Hide()
        End If
    End Sub

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Or ProgType = LVP Or ProgType = HVP Then
            Information.Show()
            Main.デバイスを照合する()
            ms(5000)
            Information.Hide()
        End If
    End Sub

    Private Sub btnErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErase.Click
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Or ProgType = LVP Or ProgType = HVP Then
            Information.Show()
            Main.デバイスを消去する()
            ms(5000)
            Information.Hide()
        End If
    End Sub

    Private Sub btnBlank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlank.Click
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Or ProgType = LVP Or ProgType = HVP Then
            Information.Show()
            Main.ブランクチェック()
            ms(5000)
            Information.Hide()
        End If
    End Sub

    Private Sub ToolStripMenuWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuWrite.Click
        ' Writes whatever data Main already holds, without loading a file first, unlike
        ' ToolStripMenuNew.
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Or ProgType = LVP Or ProgType = HVP Then
            Information.Show()
            Main.デバイスに書き込む()
            ms(5000)
            Information.Hide()
        End If
    End Sub

    Private Sub ToolStripMenuReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuReload.Click
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Or ProgType = LVP Or ProgType = HVP Then
            Information.Show()
            Main.再度読み込んで書き込む()
            ms(5000)
            Information.Hide()
        End If
    End Sub

    Private Sub ToolStripMenuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuNew.Click
        If ProgType = W509 Or ProgType = JDM Or ProgType = RCD Or ProgType = LVP Or ProgType = HVP Then
            Information.Show()
            ' If loading returns False, the write is skipped, but Information is still hidden
            ' after the same ms(5000) call, as on the success path.
            If Main.ファイルを読み込む() = False Then
                ms(5000)
                Information.Hide()
                Exit Sub
            End If
            ' Reached only when ファイルを読み込む returned True, so the write uses the freshly loaded
            ' file.
            Main.デバイスに書き込む()
            ms(5000)
            Information.Hide()
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnWrite.MouseDown

    End Sub
End Class
End Namespace
