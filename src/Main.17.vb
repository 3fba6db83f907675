Option Strict Off
Option Explicit On
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "シリアルコミュニケータ"
    ''' <summary>
    ''' SerialPort1 raises no DataReceived under Mono, so while the port is open this timer reads
    ''' what has arrived and shows the line states.
    ''' </summary>
    Private WithEvents 受信タイマー As New System.Windows.Forms.Timer With {.Interval = 100}
    ''' <summary>False shows the received bytes in hex, True as text.</summary>
    Private ASCII表示 As Boolean

    Private Sub menuSerialCom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSerialCom.Click
        TabControl.SelectedTab = TabSerialCommunicator
    End Sub

    Private Sub btnSearchCOMPort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchCOMPort.Click
        Writer.ポート検索()
    End Sub

    ''' <summary>SerialPort's own defaults: 9600 bit/s, 8 data bits, no parity, one stop bit, no flow control.</summary>
    Private Sub 通信設定を規定値に戻す() Handles btnInfinite.Click
        CBBaudRate.Text = "9600"
        CBDataBit.Text = "8"
        CBParity.SelectedIndex = 0
        CBStopBit.SelectedIndex = 1
        CBFlow.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens the port named in CBCOMPort (a listed name, or one typed in such as /dev/pts/3).
    ''' Parity and flow control are the list positions of the Parity and Handshake values.
    ''' </summary>
    Private Sub btnCOMConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOMConnect.Click
        Try
            SerialPort1.PortName = CBCOMPort.Text
            SerialPort1.BaudRate = CInt(CBBaudRate.Text)
            SerialPort1.DataBits = CInt(CBDataBit.Text)
            SerialPort1.Parity = CType(CBParity.SelectedIndex, IO.Ports.Parity)
            SerialPort1.StopBits = {IO.Ports.StopBits.None, IO.Ports.StopBits.One, IO.Ports.StopBits.OnePointFive, IO.Ports.StopBits.Two}(CBStopBit.SelectedIndex)
            SerialPort1.Handshake = CType(CBFlow.SelectedIndex, IO.Ports.Handshake)
            SerialPort1.Open()
        Catch ex As Exception
            Info = CBCOMPort.Text & " を開けません！"
            UpdateInfo()
            UpdateMsg("N")
            Exit Sub
        End Try
        受信タイマー.Start()
    End Sub

    Private Sub btnDisconnectCOMPort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisconnectCOMPort.Click
        受信タイマー.Stop()
        SerialPort1.Close()
        回線表示()
    End Sub

    Private Function 通信ポートが開いている() As Boolean
        If SerialPort1.IsOpen Then Return True
        Info = "シリアルポートが閉じられています。"
        UpdateInfo()
        UpdateMsg("N")
        Return False
    End Function

    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If 通信ポートが開いている() Then SerialPort1.Write(txtCOMTxD.Text)
    End Sub

    ''' <summary>Holds the break for NumUDBreak milliseconds.</summary>
    Private Sub btnBreak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBreak.Click
        If Not 通信ポートが開いている() Then Exit Sub
        BreakTiming = CInt(NumUDBreak.Value)
        SerialPort1.BreakState = True
        Threading.Thread.Sleep(BreakTiming)
        SerialPort1.BreakState = False
    End Sub

    ''' <summary>Adds the bytes that have arrived to ReadString, one character a byte.</summary>
    Private Sub 受信タイマー_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 受信タイマー.Tick
        回線表示()
        If SerialPort1.BytesToRead = 0 Then Exit Sub
        Dim Buffer(SerialPort1.BytesToRead - 1) As Byte
        Dim Count As Integer = SerialPort1.Read(Buffer, 0, Buffer.Length)
        ReadString &= System.Text.Encoding.GetEncoding(28591).GetString(Buffer, 0, Count)
        受信表示()
    End Sub

    Private Sub 受信表示()
        Dim Received As String = If(ReadString, "")
        txtCOMRxD.Text = If(ASCII表示, Received, String.Join(" ", Received.Select(Function(c) Dec2Hex(AscW(c), 2))))
        txtCOMRxD.SelectionStart = txtCOMRxD.TextLength
        txtCOMRxD.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' The two buttons lie on each other: the one clicked picks the view and puts the other in
    ''' front, to switch back.
    ''' </summary>
    Private Sub btnAscii_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAscii.Click, btnHex.Click
        ASCII表示 = sender Is btnAscii
        If ASCII表示 Then btnHex.BringToFront() Else btnAscii.BringToFront()
        受信表示()
    End Sub

    Private Sub btnRxDClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRxDClear.Click
        ReadString = ""
        txtCOMRxD.Clear()
    End Sub

    ''' <summary>
    ''' Green for each line the open port reports as set (RxD, TxD: bytes waiting); grey while it
    ''' is closed. RI has no state in SerialPort and stays as it is.
    ''' </summary>
    Private Sub 回線表示()
        Dim Lamps() As Label = {StatusDCD, StatusRxD, StatusTxD, StatusDTR, StatusDSR, StatusRTS, StatusCTS, StatusBreak}
        Dim States(Lamps.Length - 1) As Boolean
        If SerialPort1.IsOpen Then
            States = {SerialPort1.CDHolding, SerialPort1.BytesToRead > 0, SerialPort1.BytesToWrite > 0, SerialPort1.DtrEnable, SerialPort1.DsrHolding,
                      SerialPort1.Handshake >= IO.Ports.Handshake.RequestToSend OrElse SerialPort1.RtsEnable, SerialPort1.CtsHolding, SerialPort1.BreakState}
        End If
        For i As Integer = 0 To Lamps.Length - 1
            Lamps(i).ImageIndex = If(States(i), 2, 0)
        Next
    End Sub

    ''' <summary>Closes the port and goes back to the first tab.</summary>
    Private Sub btnCOMExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOMExit.Click, menuCOMExit.Click
        btnDisconnectCOMPort_Click(sender, e)
        TabControl.SelectedIndex = 0
    End Sub

    Private Sub menuCOMQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuCOMQuit.Click
        btnDisconnectCOMPort_Click(sender, e)
        Close()
    End Sub
#End Region

#Region "ツール"
    Private Sub menuLogic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuLogic.Click
        TabControl.SelectedTab = TabLogic
    End Sub

    ''' <summary>Starts the system's calculator or command prompt; where it has none, says so.</summary>
    Private Sub menuCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuCalc.Click, menuCommand.Click
        Dim Program As String = If(sender Is menuCalc, "calc.exe", "cmd.exe")
        Try
            Process.Start(Program)
        Catch ex As ComponentModel.Win32Exception
            Info = Program & " が見つかりません！"
            UpdateInfo()
            UpdateMsg("N")
        End Try
    End Sub
#End Region

#Region "ヘルプ"
    Private Sub menuReadme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReadme.Click
        Readme.ShowDialog()
    End Sub

    Private Sub menuUserGuide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuUserGuide.Click, menuHelpHelp.Click
        U_Guide.Show()
    End Sub

    Private Sub MenuRegistry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuRegistry.Click
        Registry.ShowDialog()
    End Sub
#End Region

End Class
End Namespace
