' Shows a help viewer. On load it builds a fixed tree of topics covering the menus, tab pages,
' toolbar buttons and FAQ entries, then selects the first root node. Each selection runs
' AfterSelect. AfterSelect releases the current picture and asks ReadHelpFile for the text of the
' matching section in doc\PP4U.ann. As a side effect, ReadHelpFile stores any image line it finds
' in the shared field ImgFileName. AfterSelect reads that field only after the call returns, and
' then shows or hides the picture panel. The First, Next, Prev and Last buttons only change the
' selection, so every topic change goes through this same path.
Namespace PICProg4U
Public Class U_Guide

    ''' <summary>
    ''' Written by ReadHelpFile and read by AfterSelect. AfterSelect resets it to "" before each
    ''' lookup so that a topic without an image does not keep the previous topic's file name.
    ''' </summary>
    Private ImgFileName As String = ""

    ''' <summary>
    ''' Child nodes are reached by index, so each Add depends on the order of the Adds before it.
    ''' Inserting a node earlier in a list shifts every Nodes(n) reference after it. Each node's
    ''' Text is also the key that ReadHelpFile looks for in brackets, so renaming a node also means
    ''' renaming its section header in the help file.
    ''' </summary>
    Private Sub U_Guide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With TreeView
            '.Nodes(0) = MenuName, .Nodes(0).Nodes(0) = SubMenuName, .Nodes(0).ToolTipText = ImgFile name
            .Nodes.Add("PICProg4U の概要")
            .Nodes(0).Nodes.Add("基本的な操作方法")
            ' Nothing in this file reads ToolTipText. AfterSelect takes image names from the help
            ' file instead.
            .Nodes(0).ToolTipText = "MainF.bmp"
            .Nodes.Add("メインメニュー")
            .Nodes(1).Nodes.Add("ファイル(F)")
            .Nodes(1).Nodes(0).Nodes.Add("Hexファイルを開く(O)")
            .Nodes(1).Nodes(0).Nodes.Add("保存する(S)")
            .Nodes(1).Nodes(0).Nodes.Add("空白行は保存しない(s)")
            .Nodes(1).Nodes(0).Nodes.Add("画面の印刷(P)")
            .Nodes(1).Nodes(0).Nodes.Add("最近使ったファイル(R)")
            ' Nodes(4) is "最近使ったファイル(R)", the fifth entry added under ファイル(F), so the
            ' clear-history entry nests under it.
            .Nodes(1).Nodes(0).Nodes(4).Nodes.Add("ファイル履歴をクリアする(C)")
            .Nodes(1).Nodes(0).Nodes.Add("設定を保存せずに終了する(Q)")
            .Nodes(1).Nodes(0).Nodes.Add("終了(X)")
            .Nodes(1).Nodes.Add("編集(E)")
            .Nodes(1).Nodes(1).Nodes.Add("バッファ(B)")
            .Nodes(1).Nodes(1).Nodes(0).Nodes.Add("バッファの内容をクリアする(C)")
            .Nodes(1).Nodes(1).Nodes(0).Nodes.Add("乱数で埋める(R)")
            .Nodes(1).Nodes(1).Nodes(0).Nodes.Add("‘55h’のパターンで埋める(5)")
            .Nodes(1).Nodes(1).Nodes(0).Nodes.Add("‘AAh’のパターンで埋める(A)")
            .Nodes(1).Nodes(1).Nodes.Add("コピー(C)")
            .Nodes(1).Nodes(1).Nodes.Add("貼り付け(P)")
            .Nodes(1).Nodes(1).Nodes.Add("セル内のデータの検索(S)")
            .Nodes(1).Nodes(1).Nodes.Add("セル内のデータの置換(R)")
            .Nodes(1).Nodes.Add("表示(V)")
            .Nodes(1).Nodes(2).Nodes.Add("ツールバー(T)")
            .Nodes(1).Nodes(2).Nodes.Add("ワンボタン(O")
            .Nodes(1).Nodes.Add("デバイス(D)")
            .Nodes(1).Nodes(3).Nodes.Add("PIC10F")
            .Nodes(1).Nodes(3).Nodes.Add("PIC12C")
            .Nodes(1).Nodes(3).Nodes.Add("PIC12F/12HV")
            .Nodes(1).Nodes(3).Nodes.Add("PIC16F/16HV")
            ' Nodes(3) of デバイス is "PIC16F/16HV", counting PIC10F as 0, PIC12C as 1 and PIC12F/12HV
            ' as 2.
            .Nodes(1).Nodes(3).Nodes(3).Nodes.Add("PIC16F‐14ピン")
            .Nodes(1).Nodes(3).Nodes(3).Nodes.Add("PIC16F‐18ピン")
            .Nodes(1).Nodes(3).Nodes(3).Nodes.Add("PIC16F‐20ピン")
            .Nodes(1).Nodes(3).Nodes(3).Nodes.Add("PIC16F‐28ピン")
            .Nodes(1).Nodes(3).Nodes(3).Nodes.Add("PIC16F‐40ピン")
            .Nodes(1).Nodes(3).Nodes(3).Nodes.Add("PIC16F‐64ピン")
            .Nodes(1).Nodes(3).Nodes.Add("PIC18F")
            .Nodes(1).Nodes(3).Nodes(4).Nodes.Add("PIC18F‐18ピン")
            .Nodes(1).Nodes(3).Nodes(4).Nodes.Add("PIC18F‐28ピン")
            .Nodes(1).Nodes(3).Nodes(4).Nodes.Add("PIC18F‐40ピン")
            .Nodes(1).Nodes(3).Nodes(4).Nodes.Add("PIC18F‐64ピン")
            .Nodes(1).Nodes(3).Nodes(4).Nodes.Add("PIC18F‐80ピン")
            .Nodes(1).Nodes(3).Nodes.Add("PIC18F(J)")
            .Nodes(1).Nodes(3).Nodes.Add("PIC18F(K)")
            ' Index 6 is "PIC18F(K)", because "PIC18F" (4) and "PIC18F(J)" (5) were added just
            ' before it.
            .Nodes(1).Nodes(3).Nodes(6).Nodes.Add("PIC18F1XK22")
            .Nodes(1).Nodes(3).Nodes(6).Nodes.Add("PIC18LF1XK22")
            .Nodes(1).Nodes(3).Nodes(6).Nodes.Add("PIC18F1XK50")
            .Nodes(1).Nodes(3).Nodes(6).Nodes.Add("PIC18LF1XK50")
            .Nodes(1).Nodes(3).Nodes(6).Nodes.Add("PIC18F2XK20/4XK20")
            .Nodes(1).Nodes(3).Nodes.Add("PIC24F(J)")
            .Nodes(1).Nodes(3).Nodes(7).Nodes.Add("PIC24F(J)レギュレータ (28/44-ピン)")
            .Nodes(1).Nodes(3).Nodes(7).Nodes.Add("PIC24F(J)レギュレータ (64/80/100-ピン)")
            .Nodes(1).Nodes(3).Nodes(7).Nodes.Add("PIC24F(J) - 28ピン")
            .Nodes(1).Nodes(3).Nodes(7).Nodes.Add("PIC24F(J) - 44ピン")
            .Nodes(1).Nodes(3).Nodes(7).Nodes.Add("PIC24F(J) - 64ピン")
            .Nodes(1).Nodes(3).Nodes(7).Nodes.Add("PIC24F(J) - 80ピン")
            .Nodes(1).Nodes(3).Nodes(7).Nodes.Add("PIC24F(J) - 100ピン")
            .Nodes(1).Nodes(3).Nodes.Add("PIC24F(KA)")
            .Nodes(1).Nodes(3).Nodes(8).Nodes.Add("PIC24F(KA) - 14ピン")
            .Nodes(1).Nodes(3).Nodes(8).Nodes.Add("PIC24F(KA) - 20ピン")
            .Nodes(1).Nodes(3).Nodes(8).Nodes.Add("PIC24F(KA) - 28ピン")
            .Nodes(1).Nodes(3).Nodes.Add("PIC24H")
            .Nodes(1).Nodes(3).Nodes(9).Nodes.Add("PIC24H - 18ピン")
            .Nodes(1).Nodes(3).Nodes(9).Nodes.Add("PIC24H - 28ピン")
            .Nodes(1).Nodes(3).Nodes(9).Nodes.Add("PIC24H - 44ピン")
            .Nodes(1).Nodes(3).Nodes(9).Nodes.Add("PIC24H - 64ピン")
            .Nodes(1).Nodes(3).Nodes(9).Nodes.Add("PIC24H - 100ピン")
            .Nodes(1).Nodes(3).Nodes.Add("dsPIC30F")
            .Nodes(1).Nodes(3).Nodes(10).Nodes.Add("dsPIC30F - 18ピン")
            .Nodes(1).Nodes(3).Nodes(10).Nodes.Add("dsPIC30F - 28ピン")
            .Nodes(1).Nodes(3).Nodes(10).Nodes.Add("dsPIC30F - 40ピン")
            .Nodes(1).Nodes(3).Nodes(10).Nodes.Add("dsPIC30F - 44ピン")
            .Nodes(1).Nodes(3).Nodes(10).Nodes.Add("dsPIC30F - 64ピン")
            .Nodes(1).Nodes(3).Nodes(10).Nodes.Add("dsPIC30F - 80ピン")
            .Nodes(1).Nodes(3).Nodes.Add("dsPIC33F")
            .Nodes(1).Nodes(3).Nodes(11).Nodes.Add("dsPIC33F - 18ピン")
            .Nodes(1).Nodes(3).Nodes(11).Nodes.Add("dsPIC33F - 20ピン")
            .Nodes(1).Nodes(3).Nodes(11).Nodes.Add("dsPIC33F - 28ピン")
            .Nodes(1).Nodes(3).Nodes(11).Nodes.Add("dsPIC33F - 44ピン")
            .Nodes(1).Nodes(3).Nodes(11).Nodes.Add("dsPIC33F - 64ピン")
            .Nodes(1).Nodes(3).Nodes(11).Nodes.Add("dsPIC33F - 80ピン")
            .Nodes(1).Nodes(3).Nodes(11).Nodes.Add("dsPIC33F - 100ピン")
            .Nodes(1).Nodes(3).Nodes.Add("Serial EEPROM")
            .Nodes(1).Nodes(3).Nodes(12).Nodes.Add("2-Wire(Microchip)")
            .Nodes(1).Nodes(3).Nodes(12).Nodes.Add("2-Wire(Atmel)")
            .Nodes(1).Nodes(3).Nodes.Add("最近使ったデバイス(D)")
            ' Index 13 is "最近使ったデバイス(D)", which comes after Serial EEPROM at 12.
            .Nodes(1).Nodes(3).Nodes(13).Nodes.Add("デバイス履歴をクリアする(C)")
            .Nodes(1).Nodes.Add("プログラム(P)")
            .Nodes(1).Nodes(4).Nodes.Add("すべて書き込む(A)")
            .Nodes(1).Nodes(4).Nodes.Add("選択して書き込む(W)")
            .Nodes(1).Nodes(4).Nodes(1).Nodes.Add("プログラムメモリ(P)")
            .Nodes(1).Nodes(4).Nodes(1).Nodes.Add("データEEPROM(D)")
            .Nodes(1).Nodes(4).Nodes(1).Nodes.Add("コンフィグワード(C)")
            .Nodes(1).Nodes(4).Nodes(1).Nodes.Add("ユーザーID(U)")
            .Nodes(1).Nodes(4).Nodes(1).Nodes.Add("周波数校正値(F)")
            .Nodes(1).Nodes(4).Nodes(1).Nodes.Add("プログラミング エグゼクティブ(E)")
            .Nodes(1).Nodes(4).Nodes.Add("読み取る(R)")
            .Nodes(1).Nodes(4).Nodes.Add("照合する(V)")
            .Nodes(1).Nodes(4).Nodes.Add("消去する(E)")
            .Nodes(1).Nodes(4).Nodes.Add("ブランクチェック(B)")
            .Nodes(1).Nodes(4).Nodes.Add("オプション(O))")
            .Nodes(1).Nodes.Add("ツール(T)")
            .Nodes(1).Nodes(5).Nodes.Add("シリアル通信(S)")
            .Nodes(1).Nodes(5).Nodes.Add("電卓(C)")
            .Nodes(1).Nodes(5).Nodes.Add("コマンドプロンプト(P)")
            .Nodes(1).Nodes.Add("設定(S)")
            .Nodes(1).Nodes(6).Nodes.Add("プログラマ(P)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes.Add("Writer509 / ミニPICプログラマ(W)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes.Add("JDMプログラマ(J)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes.Add("RCDライタ(R)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes.Add("JDM/RCDライタを自動検出する(D)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes.Add("ビットバンモード(FT232/FT245)ライタ (B)")
            ' Nodes(4) under プログラマ is the bit-bang writer entry added just above.
            .Nodes(1).Nodes(6).Nodes(0).Nodes(4).Nodes.Add("FTHVP (高電圧・低電圧両用プログラマ)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes(4).Nodes.Add("picburn (高電圧専用プログラマ)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes(4).Nodes.Add("ユーザー定義の高電圧専用プログラマ")
            .Nodes(1).Nodes(6).Nodes(0).Nodes(4).Nodes.Add("FTLVP (低電圧専用プログラマ)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes(4).Nodes.Add("PICPgm USB プログラマ (低電圧専用プログラマ)")
            .Nodes(1).Nodes(6).Nodes(0).Nodes(4).Nodes.Add("ユーザー定義の低電圧専用プログラマ")
            .Nodes(1).Nodes(6).Nodes(0).Nodes.Add("ハードウェアの設定 / ハードウェアチェック (H)")
            .Nodes(1).Nodes(6).Nodes.Add("言語の選択(L)")
            .Nodes(1).Nodes(6).Nodes.Add("設定の保存(S)")
            ' Nodes(2) under 設定(S) is "設定の保存(S)", after 言語の選択 at 1.
            .Nodes(1).Nodes(6).Nodes(2).Nodes.Add("オプション設定(O)")
            .Nodes(1).Nodes(6).Nodes(2).Nodes.Add("最後に使用したプログラマ(P)")
            .Nodes(1).Nodes(6).Nodes(2).Nodes.Add("最後に使用したデバイス(D)")
            .Nodes(1).Nodes(6).Nodes(2).Nodes.Add("最後に使用したファイル(F)")
            .Nodes(1).Nodes(6).Nodes.Add("拡張(E)")
            .Nodes(1).Nodes.Add("ヘルプ(H)")
            .Nodes(1).Nodes(7).Nodes.Add("PICProg4Uについて(A)")
            .Nodes(1).Nodes(7).Nodes.Add("Readme(R)")
            .Nodes(1).Nodes(7).Nodes.Add("使用方法(U)")
            .Nodes(1).Nodes(7).Nodes.Add("登録情報(G)")
            .Nodes.Add("タブウインドウ")
            .Nodes(2).Nodes.Add("デバイスのメモリ")
            .Nodes(2).Nodes(0).Nodes.Add("プログラムメモリ")
            .Nodes(2).Nodes(0).Nodes.Add("EEPROM")
            .Nodes(2).Nodes(0).Nodes.Add("ユーザーID")
            .Nodes(2).Nodes(0).Nodes.Add("ユニットID")
            .Nodes(2).Nodes(0).Nodes.Add("校正値")
            .Nodes(2).Nodes(0).Nodes.Add("プログラミング エグゼクティブ")
            .Nodes(2).Nodes(0).Nodes.Add("コンフィグワード")
            .Nodes(2).Nodes(0).Nodes.Add("メモリの保護")
            .Nodes(2).Nodes.Add("オプション - 8ビット")
            .Nodes(2).Nodes.Add("オプション - 16ビット")
            ' Nodes(2) of the tab-window node is "オプション - 16ビット". The memory node is 0 and the
            ' 8-bit options node is 1.
            .Nodes(2).Nodes(2).Nodes.Add("プログラム書き込み - 16ビット")
            .Nodes(2).Nodes(2).Nodes.Add("デバイスの消去 - 16ビット")
            .Nodes(2).Nodes(2).Nodes.Add("デバイスの照合 - 16ビット")
            .Nodes(2).Nodes.Add("ハードウェア")
            .Nodes(2).Nodes.Add("詳細情報")
            .Nodes(2).Nodes.Add("シリアル通信")
            ' Index 5 is "シリアル通信". Index 3 is ハードウェア and index 4 is 詳細情報.
            .Nodes(2).Nodes(5).Nodes.Add("シリアル通信 - シリアル通信")
            .Nodes(2).Nodes(5).Nodes.Add("シリアル通信 - ポートの設定")
            .Nodes.Add("プログレスバー")
            .Nodes.Add("ツールバー")
            ' Root 4 is ツールバー. The roots run 0 概要, 1 メインメニュー, 2 タブウインドウ, 3 プログレスバー, 4 ツールバー, 5
            ' ステータスバー, 6 よくある質問, and root 6 is used below.
            .Nodes(4).Nodes.Add("開く")
            .Nodes(4).Nodes.Add("読み取る")
            .Nodes(4).Nodes.Add("書き込む")
            .Nodes(4).Nodes.Add("照合する")
            .Nodes(4).Nodes.Add("消去する")
            .Nodes(4).Nodes.Add("空白検査")
            .Nodes.Add("ステータスバー")
            .Nodes.Add("よくある質問")
            .Nodes(6).Nodes.Add("モデムあるいは他のデバイスが使用しています")
            .Nodes(6).Nodes.Add("プログラマが見つかりません①")
            .Nodes(6).Nodes.Add("プログラマが見つかりません②")
            .Nodes(6).Nodes.Add("Writer509が見つかりません")
            .Nodes(6).Nodes.Add("コードプロテクトが解除されません")
            .Nodes(6).Nodes.Add("コンフィグ定義ファイルが見つかりません！ というエラーが表示されます")
            .Nodes(6).Nodes.Add("コンフィグビットの記述に誤りがあります！ というエラーが表示されます")

        End With
        ' Needs doc\MainF.png to exist, or OpenRead throws and the rest of Load is skipped. The
        ' file is read through a stream (File APIs take the Windows path under Mono too), which
        ' stays open while the image is in use.
        PictureBox.Image = Image.FromStream(IO.File.OpenRead(Main.カレントディレクトリ + ".\doc\MainF.png"))

        ' The picture box is sized to the image's own pixel size, so the image is shown unscaled.
        Dim h, w As Integer
        h = PictureBox.Image.Height
        w = PictureBox.Image.Width

        PictureBox.Size = New Size(w, h)
        SplitContainerR.SplitterDistance = 50
        ' Setting SelectedNode raises AfterSelect, which disposes the image loaded above at once.
        ' It then shows whatever image, if any, the help section for node 0 names.
        TreeView.SelectedNode = TreeView.Nodes(0)
    End Sub

    ''' <summary>
    ''' Clears the previous topic's state first: image name, picture and splitter position. It then
    ''' fills the title and text, and finally decides whether the picture panel is shown.
    ''' </summary>
    Private Sub TreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterSelect
        Dim Title As String = e.Node.Text
        ImgFileName = ""
        ' Disposes the old image before dropping the reference to it, because each selection loads
        ' a fresh image.
        If PictureBox.Image IsNot Nothing Then PictureBox.Image.Dispose()
        PictureBox.Image = Nothing
        LabelTitle.Text = Title
        SplitContainerR.SplitterDistance = 50

        ' Must run before the ImgFileName test below, because ReadHelpFile is what sets that
        ' field.
        Desc.Text = ReadHelpFile(Title)

        If ImgFileName = "" Or ImgFileName = Nothing Then
            SplitContainerRL.Panel1Collapsed = True
        Else
            ' When the named file is absent, nothing changes here. The panel keeps its previous
            ' collapsed state and the picture box stays empty.
            If Not IO.File.Exists(Main.カレントディレクトリ + ".\doc\" + ImgFileName) Then
            Else
                SplitContainerRL.Panel1Collapsed = False
                PictureBox.Image = Image.FromStream(IO.File.OpenRead(Main.カレントディレクトリ + ".\doc\" + ImgFileName))
                Dim h, w As Integer
                h = PictureBox.Image.Height
                w = PictureBox.Image.Width
                PictureBox.Size = New Size(w, h)
                SplitContainerR.SplitterDistance = 50
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans the help file line by line. Collection starts at the first line containing "[title]".
    ''' From then on, every line that does not start with "[" is appended with a line break, except
    ''' lines containing "png", which go to ImgFileName. Collection stops at the next header that
    ''' does not contain "title]". It returns "" when the file is missing, the title is not found,
    ''' or reading fails.
    ''' </summary>
    Private Function ReadHelpFile(ByVal sTitle As String) As String
        Dim FPath As String
        Dim reader As System.IO.StreamReader
        Dim s As String
        Dim ReadAfterFlg As Boolean
        Dim EndFlg As Boolean
        Dim wStrArr As String = ""

        ' This path is built from the process's current directory, while the images use
        ' Main.カレントディレクトリ.
        FPath = My.Computer.FileSystem.CurrentDirectory.ToString + "\doc\PP4U.ann"

        ReadHelpFile = Nothing
        ' A missing help file is reported through Info, UpdateInfo and UpdateMsg, and the topic
        ' then shows an empty text.
        If Not IO.File.Exists(FPath) Then
            [Info] = "ヘルプファイルが見つかりません！"
            UpdateInfo()
            UpdateMsg("N")
            Return ""
        End If

        ReadAfterFlg = False
        EndFlg = False

        Try
            reader = New System.IO.StreamReader(FPath)

            s = ""
            ' Ends at end of file or once EndFlg marks the end of the matched section.
            While (s IsNot Nothing) And (Not EndFlg)
                s = reader.ReadLine
                If s Is Nothing Then
                    Exit While
                End If
                ' This is tested on every line, not only on headers. Because the bracket is
                ' included, the title "開く" matches "[開く]" but not "[Hexファイルを開く(O)]". Once set,
                ' ReadAfterFlg is never cleared.
                If s.Contains("[" + sTitle + "]") Then
                    ReadAfterFlg = True
                End If
                ' Header lines are never added to the text, including the matched header itself.
                If ReadAfterFlg = True And Not s.StartsWith("[") Then
                    ' Any body line containing "png" becomes the image name, taken as the whole
                    ' line. If a section has several such lines, the last one wins.
                    If s.Contains("png") Then
                        ImgFileName = s
                    Else
                        wStrArr = wStrArr + s + vbNewLine
                    End If
                End If
                ' For the title "開く", the following header "[読み取る]" ends reading. A following
                ' header "[ファイルを開く]" does not, because it contains "開く]", so that section's lines
                ' are appended too.
                If s.StartsWith("[") Then
                    If ReadAfterFlg = True And Not s.Contains(sTitle + "]") Then
                        EndFlg = True
                    End If
                End If
            End While
            reader.Close()
            Return wStrArr
        Catch ex As Exception
            Info = ex.ToString
            UpdateInfo()
            Info = "ヘルプファイルの読み込みに失敗しました！"
            UpdateInfo()
            UpdateMsg("N")
            Return ""
        End Try
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub ButtonFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFirst.Click
        ' Selecting the first root raises AfterSelect. Focus returns keyboard focus to the tree so
        ' that the selection stays visible.
        TreeView.SelectedNode = TreeView.Nodes(0)
        TreeView.Focus()
    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim OriginalNode As TreeNode = TreeView.SelectedNode
        If OriginalNode Is Nothing Then Exit Sub

        ' NextNode is the next sibling at the same level, so this never steps into child nodes. At
        ' the last sibling it is Nothing, which clears the selection, and the next click then
        ' exits at the guard above.
        TreeView.SelectedNode = OriginalNode.NextNode
        TreeView.Focus()
    End Sub

    Private Sub ButtonPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrev.Click
        Dim OriginalNode As TreeNode = TreeView.SelectedNode
        If OriginalNode Is Nothing Then Exit Sub

        ' PrevNode is the previous sibling. At the first sibling it is Nothing, which clears the
        ' selection in the same way as Next does.
        TreeView.SelectedNode = OriginalNode.PrevNode
        TreeView.Focus()
    End Sub

    Private Sub ButtonLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLast.Click
        ' Selects the last root node, which is "よくある質問" in the order built in Load.
        TreeView.SelectedNode = TreeView.Nodes(TreeView.Nodes.Count - 1)
        TreeView.Focus()
    End Sub
End Class
End Namespace
