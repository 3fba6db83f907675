Imports System.Text.RegularExpressions

''' <summary>The Tools and Help menus: serial communicator, logic tab, calculator and command prompt, Readme, user guide, registration.</summary>
<Collection("Main window")>
Public Class ToolsHelpTests

    ''' <summary>Starts socat with a pseudo-terminal pair and returns it with the two terminal names.</summary>
    Private Function PtyPair(ByRef Names() As String) As Process
        ' With -d -d, socat reports each pseudo-terminal it opens on standard error, and the loop
        ' reads those lines until two "PTY is" names have been matched.
        Dim Socat As Process = Process.Start(New ProcessStartInfo("socat", "-d -d pty,raw,echo=0 pty,raw,echo=0") With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim Found As New List(Of String)
        Do While Found.Count < 2
            Dim Match As Match = Regex.Match(Socat.StandardError.ReadLine(), "PTY is (\S+)")
            If Match.Success Then Found.Add(Match.Groups(1).Value)
        Loop
        ' Names(0) goes to the window and Names(1) to the test's own port, so what one side writes
        ' the other reads.
        Names = Found.ToArray()
        Return Socat
    End Function

    Private Sub WaitFor(ByVal Condition As Func(Of Boolean))
        ' Messages are pumped every 20 ms so the form's handlers can run; after five seconds it
        ' simply returns, and the caller's assertion reports the failure.
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do Until Condition() OrElse Watch.ElapsedMilliseconds > 5000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub SerialCommunicatorSendsTextAndShowsTheReplyInHexAndAscii()
        Dim Form As Main = MainWindow()
        Dim Names() As String = Nothing
        Dim Socat As Process = PtyPair(Names)
        Try
            Form.menuSerialCom.PerformClick()
            Assert.Same(Form.TabSerialCommunicator, Form.TabControl.SelectedTab)
            Form.btnInfinite.PerformClick()
            Form.CBCOMPort.Text = Names(0)
            Form.btnCOMConnect.PerformClick()
            Assert.True(Form.SerialPort1.IsOpen)
            ' ReadTimeout makes ReadByte throw after five seconds instead of blocking the test.
            Using Other As New IO.Ports.SerialPort(Names(1)) With {.ReadTimeout = 5000}
                Other.Open()
                Form.txtCOMTxD.Text = "hello"
                Form.btnSend.PerformClick()
                Dim Sent As String = ""
                ' Five ReadByte calls, each turned into a character, collect the text the window
                ' sent.
                Do While Sent.Length < 5
                    Sent &= ChrW(Other.ReadByte())
                Loop
                Assert.Equal("hello", Sent)
                Other.Write("OK")
            End Using
            ' The reply arrives asynchronously, so the wait polls until the hex form of "OK", "4F
            ' 4B", five characters long, is shown.
            WaitFor(Function() Form.txtCOMRxD.Text.Length >= 5)
            Assert.Equal("4F 4B", Form.txtCOMRxD.Text)
            Form.TabControlSerial.SelectedTab = Form.TabCom
            ' The Ascii button on the communicator page shows the same received bytes as text.
            Form.btnAscii.PerformClick()
            Assert.Equal("OK", Form.txtCOMRxD.Text)
            Form.btnRxDClear.PerformClick()
            Assert.Equal("", Form.txtCOMRxD.Text)
            Form.btnCOMExit.PerformClick()
            Assert.False(Form.SerialPort1.IsOpen)
            Assert.Equal(0, Form.TabControl.SelectedIndex)
        Finally
            ' Closing here covers an assertion that failed before Exit; socat is killed so no
            ' process is left behind.
            Form.SerialPort1.Close()
            Socat.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub SerialCommunicatorRefusesAPortItCannotOpenAndSendingWhileClosed()
        Dim Form As Main = MainWindow()
        Form.menuSerialCom.PerformClick()
        Form.CBCOMPort.Text = "/dev/no-such-port"
        Form.btnCOMConnect.PerformClick()
        ' Info holds the last message, and the port name in it is the one typed above.
        Assert.Equal("/dev/no-such-port を開けません！", Info)
        Form.btnSend.PerformClick()
        ' Sending after the failed connect gives a second, different message instead of writing to
        ' a closed port.
        Assert.Equal("シリアルポートが閉じられています。", Info)
    End Sub

    <Fact>
    Public Sub LogicMenuShowsTheLogicTab()
        Dim Form As Main = MainWindow()
        Form.menuLogic.PerformClick()
        Assert.Same(Form.TabLogic, Form.TabControl.SelectedTab)
    End Sub

    <Fact>
    Public Sub CalculatorAndCommandPromptSaySoWhereTheSystemHasNone()
        Dim Form As Main = MainWindow()
        Form.menuCalc.PerformClick()
        ' Both menus report a missing program through Info rather than failing, on systems that
        ' have neither program.
        Assert.Equal("calc.exe が見つかりません！", Info)
        Form.menuCommand.PerformClick()
        Assert.Equal("cmd.exe が見つかりません！", Info)
    End Sub

    <Fact>
    Public Sub ReadmeShowsReadmeTxt()
        Dim Form As Main = MainWindow()
        Dim Shown As String = Nothing
        WithDialogs(Sub() Form.menuReadme.PerformClick(),
                    Function(Dialog)
                        ' The answer copies the text before closing the dialog, since the form's
                        ' contents are read while it is still open.
                        Shown = CType(Dialog, Readme).TextBox.Text
                        Dialog.Close()
                        Return True
                    End Function)
        Assert.StartsWith("Readme", Shown)
        Assert.Contains("使い方", Shown)
    End Sub

    <Fact>
    Public Sub UserGuideShowsTheTextAndPictureOfTheSelectedNode()
        Dim Form As Main = MainWindow()
        Form.menuUserGuide.PerformClick()
        Dim Guide As U_Guide = My.MyProject.Forms.U_Guide
        Try
            ' Nodes(5) is the sixth top-level node; the expected title and text rest on the tree's
            ' order.
            Guide.TreeView.SelectedNode = Guide.TreeView.Nodes(5)
            Assert.Equal("ステータスバー", Guide.LabelTitle.Text)
            Assert.StartsWith("左から、プログラマ、デバイス名", Guide.Desc.Text)
            Assert.NotNull(Guide.PictureBox.Image)
            Guide.ButtonLast.PerformClick()
            Assert.Equal("よくある質問", Guide.LabelTitle.Text)
            ' Past the last topic nothing is selected, and Next and Prev then do nothing.
            Assert.Empty(WithDialogs(Sub()
                                         Guide.ButtonNext.PerformClick()
                                         Guide.ButtonNext.PerformClick()
                                         Guide.ButtonPrev.PerformClick()
                                     End Sub))
            Assert.Null(Guide.TreeView.SelectedNode)
        Finally
            Guide.Close()
        End Try
    End Sub

    ''' <summary>doc\PP4U.ann against its reader: each node finds its own section (a section ends only at a header without its title) and picture.</summary>
    <Fact>
    Public Sub EveryUserGuideNodeHasItsOwnTextAndPicture()
        Dim Form As Main = MainWindow()
        Form.menuUserGuide.PerformClick()
        Dim Guide As U_Guide = My.MyProject.Forms.U_Guide
        Try
            Dim Nodes As New List(Of TreeNode)
            ' Add walks the tree depth-first, each node before its children, so Nodes ends up
            ' holding every node.
            Dim Add As Action(Of TreeNodeCollection) = Sub(Collection)
                                                           For Each Node As TreeNode In Collection
                                                               Nodes.Add(Node)
                                                               Add(Node.Nodes)
                                                           Next
                                                       End Sub
            Add(Guide.TreeView.Nodes)
            Dim Texts As New List(Of String)
            For Each Node As TreeNode In Nodes
                Guide.TreeView.SelectedNode = Node
                ' The node's text is the failure message, naming the node whose section or picture
                ' is missing.
                Assert.True(Guide.Desc.Text.Trim() <> "" AndAlso Guide.PictureBox.Image IsNot Nothing, Node.Text)
                Texts.Add(Guide.Desc.Text)
            Next
            For i As Integer = 0 To Texts.Count - 1
                For j As Integer = 0 To Texts.Count - 1
                    ' A text ending with a newline and another node's whole text would mean one
                    ' section ran on into the next; the failure message names both nodes.
                    Assert.False(i <> j AndAlso Texts(i).EndsWith(vbLf & Texts(j)), Nodes(i).Text & " / " & Nodes(j).Text)
                Next
            Next
        Finally
            Guide.Close()
        End Try
    End Sub

    ''' <summary>Apply runs after the timer tick (its message box must be answered by the next ticks).</summary>
    <Fact>
    Public Sub RegistrationRefusesAWrongCode()
        Dim Form As Main = MainWindow()
        ' Stage tracks the dialog's progress: 0 before the form is filled, 1 while Apply is
        ' pending, and 2 once a message box has been seen, after which the next tick closes the
        ' form.
        Dim Stage As Integer = 0
        Dim Shown As List(Of String) = WithDialogs(Sub() Form.MenuRegistry.PerformClick(),
            Function(Dialog)
                Dim Dialog1 As Registry = TryCast(Dialog, Registry)
                If Dialog1 Is Nothing Then
                    Stage = 2
                    ' Returning False lets WithDialogs answer the message box with OK.
                    Return False
                ElseIf Stage = 0 Then
                    Stage = 1
                    Dialog1.ButtonRegist.PerformClick()
                    Dialog1.TextBoxMailAddr.Text = "user@example.com"
                    Dialog1.TextBoxRegCode.Text = "12345"
                    ' Apply is queued with BeginInvoke so it runs after this tick returns;
                    ' clicking it here would open its message box inside the timer handler.
                    Dialog1.BeginInvoke(New Action(AddressOf Dialog1.ButtonApply.PerformClick))
                ElseIf Stage = 2 Then
                    Dialog1.Close()
                End If
                Return True
            End Function)
        Assert.Equal({"一致しません！"}, Shown)
        Assert.False(Authorized)
    End Sub

End Class
