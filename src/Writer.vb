' Drives chip programmers from the main form. It finds a programmer either on a serial port (W509,
' JDM and RCD, through Rs232) or as an FTDI USB device in bit-bang mode (LVP and HVP), opens and
' closes it, moves the target into and out of ICSP mode, and exchanges the W509's echoed command
' bytes. ProgType picks the branch in 接続, 切断, SendCommand, スタート and エンド, and a value of 0 makes
' 接続, 切断, SendCommand and スタート report that no programmer is chosen. The routines share module
' fields instead of passing values: ポートオープン and 発見 hold connection state, 受信データ, 受信テキスト, Lsb and
' Msb hold the latest data, and the _xxx masks and PinMode describe the bit-bang wiring. A session
' lists ports with ポート検索, runs a search routine, then calls スタート, the device commands and エンド, and
' the pin setters reopen a closed port on their own. Results and errors reach the user through
' Info with UpdateInfo and UpdateMsg, and through controls on Main.
Namespace PICProg4U
Module Writer
    ''' <summary>
    ''' Single serial port object shared by the W509, JDM and RCD routines. 接続 sets its port, rate
    ''' and timeout and opens it, and 切断 closes it. The pin setters drive the programmer by setting
    ''' its Txd, Dtr and Rts properties and read Cts back, while the W509 routines exchange bytes
    ''' through Write, Read and InputStream. Its open state is mirrored in ポートオープン, which callers
    ''' test before opening it again.
    ''' </summary>
    Private WithEvents Rs232 As New SerialPort.Rs232
    '  ************ *****************************************
    '  LVP, HVP ハードウェアの設定種類
    '  ************ *****************************************
    Public ProgType As Byte                                 ' ライター種類 (JDM, W509, LVP or HVP)
    Public HW_Name As String                                ' ハードウェア名称
    ''' <summary>
    ''' The programmer kinds are the single-bit values 1, 4, 8, 16 and 32, and the aliases and enums
    ''' below reuse them. Every test of ProgType in this module is an equality test, never a bit
    ''' test, so ProgType must hold exactly one of these values or 0. A combination such as JDM +
    ''' LVP would match no branch and would, for example, make 接続 return False.
    ''' </summary>
    Public Const W509 As Byte = 1                           ' W509
    Public Const JDM As Byte = 4                            ' JDM
    Public Const RCD As Byte = 8                            ' 旧Pickit2, GPIB, Pickit1, PICstartPlus
    Public Const LVP As Byte = 16                           ' LVP
    Public Const HVP As Byte = 32                           ' HVP

    ''' <summary>
    ''' Other names for the same ProgType values, used by the PIC18, PIC24 and programming
    ''' executive routines.
    ''' </summary>
    Public Const STK200 As Byte = JDM
    Public Const STK500 As Byte = LVP
    Public Const LVP_StartLV As Byte = HVP
    ''' <summary>
    ''' Each member equals one of the ProgType constants, so a member cast to Byte can be stored in
    ''' ProgType and is accepted by the same equality tests.
    ''' </summary>
    Public Enum WriterM As Byte
        LPT = JDM
        FT_01b = RCD
        FT = LVP
        FT_GR_CNV = HVP
    End Enum
    Public Enum WriterB As Byte
        ProgTypeA_1 = W509
        ProgTypeA = JDM
        ProgTypeB = RCD
        ProgTypeA_ft2 = LVP
        ProgTypeA_S = HVP
    End Enum
    Public Enum EnumType As Byte
        PIC24_Int_4Pin_HI = LVP
        PIC24_Int_5Pin_Full = HVP
    End Enum
    Public Enum ProgFam As Byte
        PPpic = LVP
        ICSPpic = HVP
    End Enum

    ''' <summary>
    ''' The programmer as HardwareSetting numbers it: 3 JDM, 4 RCD, 5 ICSP (LVP), 0 for the others.
    ''' </summary>
    Public ReadOnly Property Programmer As Integer
        Get
            ' W509 (1) and HVP (32) have no number of their own here and fall to Case Else, so
            ' they read 0 just like an unset ProgType.
            Select Case ProgType
                Case JDM
                    Return 3
                Case RCD
                    Return 4
                Case LVP
                    Return 5
                Case Else
                    Return 0
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Registration state. Authorized is also set by an LV programmer found by SearchLVP, BB when
    ''' that programmer supports bit-bang mode.
    ''' </summary>
    Public Authorized As Boolean
    Public BB As Boolean
    Public UserName As String
    Public MailAddress As String
    Public SerialNumber As String

    ' ************ ****************************************
    ' ＳＴＦ、ＬＶＰ－ＯＴＰ変換プログラマ関連
    ' ************ ****************************************
    Public MySerialNumber As String
    ''' <summary>
    ''' MySerialNumber and MyDeviceDescription are overwritten for every device a search loop lists,
    ''' so afterwards they hold the last device's values; once the single-device checks pass, that
    ''' is the only device. FT_Open_LVP, FT_Open_HVP and HVP_Exist open by MySerialNumber and
    ''' LVP_Exist opens by MyDeviceDescription, so a search must have run first.
    ''' </summary>
    Public MyDeviceDescription As String
    ''' <summary>
    ''' Holds one row per device index listed by the search routines, rows 0 to 15: column 0 holds
    ''' the description and column 1 the serial number. The searches reject a count above 15 before
    ''' the loop, so the index never leaves the array. Rows above the current count keep values from
    ''' earlier searches.
    ''' </summary>
    Public DSC(15, 1) As String
    ''' <summary>
    ''' Filled by the same loops; each entry takes the value of the shared FT_Handle at the moment
    ''' its index is listed.
    ''' </summary>
    Public MyFT_Handle(15) As Integer
    Public AutoDetect As Boolean = True

    ' *************************************************************************************
    ' ＵＳＢ－ＣＯＭポート＆ＪＤＭ、ＲＣＤ、W509の入出力関連変数
    ' *************************************************************************************
    Public ポート名(255) As String                   'USB-COMポート名称の入れ物
    Public 検出ポート名 As String                    '検出できたUSB-COMポート名称
    ''' <summary>
    ''' Set by 接続 from 接続ポート名 on the W509, JDM and RCD paths, and used by ＪＤＭを検索 in its found
    ''' message.
    ''' </summary>
    Public ポート番号 As Integer                     '検出できたポートの番号
    Public 接続ポート名 As String                      '仮に接続（開く）操作をしたCOMポート名称
    Public 保存ポート名 As String
    Public 接続ポート番号 As Integer                  '仮に接続（開く）した操作をしたポート番号
    Public ポート数 As Integer                       '発見できたポート数
    Public 発見 As Boolean = False                   'ハードウェアが発見されたらTrue
    ''' <summary>
    ''' Set True by 接続 and the FTDI open routines on success, and cleared by 切断, FT_Device_Close and
    ''' the failure paths. The pin setters and the start and end routines open the port only when
    ''' this is False, so it has to follow the real state of the port.
    ''' </summary>
    Public ポートオープン As Boolean = False         'シリアルポートが開いていたらTrue
    Public 送信テキスト As String
    Public 受信テキスト As String
    ''' <summary>
    ''' Holds the byte left by the last successful 受信; the W509 routines send a byte and compare
    ''' this field with it to check the echo.
    ''' </summary>
    Public 受信データ As Byte
    ''' <summary>
    ''' Shared between routines: SendData and ReceiveDataPN/DN fill them from a value before sending
    ''' it low byte first, ReceiveDataP/D fill them with a received word, and Check560Config reads
    ''' them as Msb * 256 + Lsb after CommandReadProg.
    ''' </summary>
    Public Msb As Byte
    Public Lsb As Byte
    Public ファームウェアバージョン As String
    ''' <summary>
    ''' Cleared by PIC18Fサポート確認 when the programmer does not echo the support command.
    ''' </summary>
    Public PIC18FSupport As Boolean                  'PIC18Fサポートファームウェアのフラグ

    ' *************************************************************************************
    ' その他フラグ
    ' *************************************************************************************
    Public AdvWrite As Byte
    Public 作業中止 As Boolean = False

    ' *************************************************************************************
    ' VBメニュー(VBM)関連定数
    ' *************************************************************************************
    Public PinMode As Byte = &H0                     'ビットバンモードの設定  (JDM, W509, RCD, LVP, HVP)
    Public LVP_PinMode As Byte = &H0                 'ビットバンモードの設定  (LVP)
    Public HVP_PinMode As Byte = &H0                 'ビットバンモードの設定  (HVP)
    Public LVP_U_PinMode As Byte = &H0               'LVP ビットバンモードの設定（ユーザー指定）
    Public HVP_U_PinMode As Byte = &H0               'HVP　ビットバンモードの設定（ユーザー指定）
    Public ProgMode As Byte = &H0                    'プログラムモードの設定 (W509, RCD, JDM, LVP, HVP)
    ''' <summary>
    ''' Passed as the first argument of Write_Data_Bits, together with &amp;H1, right after the FTDI
    ''' opens in SearchHVP, FT_Open_LVP and FT_Open_HVP.
    ''' </summary>
    Public All_Off As Byte = &H0
    Public LVP_T_Mode As Byte = &H0
    Public LVP_V_Mode As Byte = &H0
    Public HVP_T_Mode As Byte = &H0
    Public HVP_V_Mode As Byte = &H0
    Public PGM_T_Mode As Byte = &H0
    Public PGM_V_Mode As Byte = &H0

    '  *************************************************************************************
    '  サポート 12, 14-16Family 定数
    '  *************************************************************************************
    Public _Vdd_On As Byte = &H0                     'ラインのパターン設定
    Public _Vdd_Off As Byte = &H0                    '同上
    Public _Vpp_On As Byte = &H0                     '同上
    Public _Vpp_Off As Byte = &H0                    '同上
    Public _MCLR_Hi As Byte = &H0                    '同上
    Public _MCLR_Lo As Byte = &H0                    '同上
    Public _Data_Hi As Byte = &H0                    '同上
    Public _Data_Lo As Byte = &H0                    '同上
    Public _Data_Out_Hi As Byte = &H0                '同上
    Public _Data_Out_Lo As Byte = &H0                '同上
    Public _Clock_Hi As Byte = &H0                   '同上
    Public _Clock_Lo As Byte = &H0                   '同上
    Public _PGM_Hi As Byte = &H0                     '同上
    Public _PGM_Lo As Byte = &H0                     '同上
    Public _HVP_En As Byte = &H0                     '同上
    Public _HVP_Dis As Byte = &H0                    '同上

    ' *************************************************************************************
    ' その他定数
    ' *************************************************************************************
    Public PIC_Signal() As String = {"Undefined, Hi-Z ←", _
                                 "Undefined, Hi-Z ←", _
                                 "Hi → _Vpp_On", _
                                 "Hi → _Vpp_Off", _
                                 "Hi → _MCLR_Hi", _
                                 "Hi → _MCLR_Lo", _
                                 "Hi → _Vdd_On", _
                                 "Hi → _Vdd_Off", _
                                 "Hi → _Data_Hi", _
                                 "Hi → _Data_Lo", _
                                 "Hi ← _Data_Out_Hi", _
                                 "Hi ← _Data_Out_Lo", _
                                 "Hi → _Clock_Hi", _
                                 "Hi → _Clock_Lo", _
                                 "Hi → _PGM_Hi", _
                                 "Hi → _PGM_Lo", _
                                 "Hi → _HVP_En", _
                                 "Hi → _HVP_Dis"}

    '  **************************************************************************************
    '  その他変数
    '  **************************************************************************************
    Public Undefined1 As Byte
    Public Undefined2 As Byte
    Public Undefined3 As Byte
    Public Undefined4 As Byte
    ''' <summary>
    ''' Delay in milliseconds between the Vpp pulses of RCDStart's first core-14 pattern. A value of
    ''' 0 means not yet found; RCDStart then fills it with the first value from 1 to 100 for which
    ''' Check560Config succeeds, and keeps reusing it.
    ''' </summary>
    Public TimingRCD As Integer

    Public Sub FT_LVP_SignalDef1()
        Info = ProgMode.ToString
        UpdateInfo()
    End Sub

    ''' <summary>
    ''' Loads the HVP wiring: _Data_Out on bit 0, _Clock on 1, _PGM on 2, _MCLR on 3, _Data on 4,
    ''' _Vpp on 5, _Vdd on 6 and _HVP on 7, with PinMode &amp;HFE. The bit is set for _MCLR_Lo,
    ''' _Vdd_Off and _HVP_Dis rather than for the opposite state. All sixteen fields are assigned,
    ''' so no clearing is needed first. PinMode is read when 接続 opens the HVP device, so the map has
    ''' to be loaded before that call.
    ''' </summary>
    Public Sub FT_HVP_SignalDef()

        ' ************************************************************************************
        ' 使用するBit Bang Mode を指定
        ' ************************************************************************************
        PinMode = &HFE
        _Data_Out_Hi = &H1                          'In (Hi まで)
        _Data_Out_Lo = &H0                          'In (Lo まで)
        _Clock_Hi = &H2                             'ライン名定義（各マスクの条件もこれに従っている）
        _Clock_Lo = &H0                             'ライン名定義
        _PGM_Hi = &H4                               'ライン名定義
        _PGM_Lo = &H0                               'ライン名定義
        _MCLR_Hi = &H0                              'ライン名定義
        _MCLR_Lo = &H8                              'ライン名定義
        _Data_Hi = &H10                             'ライン名定義
        _Data_Lo = &H0                              'ライン名定義
        _Vpp_On = &H20                              'ライン名定義
        _Vpp_Off = &H0                              'ライン名定義
        _Vdd_On = &H0                               'ライン名定義
        _Vdd_Off = &H40                             'ライン名定義
        _HVP_En = &H0                               'ライン名定義
        _HVP_Dis = &H80                             'ライン名定義
    End Sub

    ''' <summary>Clears every line of the bit-bang map, so that a map set next holds only its own lines.</summary>
    Public Sub ピン定義消去()
        _Vdd_On = 0 : _Vdd_Off = 0 : _Vpp_On = 0 : _Vpp_Off = 0 : _MCLR_Hi = 0 : _MCLR_Lo = 0 : _Data_Hi = 0 : _Data_Lo = 0
        _Data_Out_Hi = 0 : _Data_Out_Lo = 0 : _Clock_Hi = 0 : _Clock_Lo = 0 : _PGM_Hi = 0 : _PGM_Lo = 0 : _HVP_En = 0 : _HVP_Dis = 0
    End Sub


    ''' <summary>
    ''' The six setters share one pattern: open the port at 115200 if ポートオープン is False, return
    ''' silently if that fails, then set one line. Vpp is Txd, Data is Dtr and Clock is Rts, and
    ''' Data_Input reads Cts, so an entry pattern is just a series of these calls with ms waits
    ''' between them. After 切断 clears ポートオープン, the next setter reopens the port on its own.
    ''' </summary>
    Public Sub Vpp_High()
        If Not ポートオープン Then
            If 接続(115200) = False Then
                Exit Sub
            End If
        End If
        Rs232.Txd = True    'Set pin  to high state; +12 Volts
    End Sub

    Public Sub Vpp_Low()
        If Not ポートオープン Then
            If 接続(115200) = False Then
                Exit Sub
            End If
        End If
        Rs232.Txd = False   'Set pin  to low state; near 0 Volts       
    End Sub

    Public Sub Data_High()
        If Not ポートオープン Then
            If 接続(115200) = False Then
                Exit Sub
            End If
        End If
        Rs232.Dtr = True    'Set pin  to high state; +12 Volts
    End Sub


    Public Sub Data_Low()
        If Not ポートオープン Then
            If 接続(115200) = False Then
                Exit Sub
            End If
        End If
        Rs232.Dtr = False   'Set pin  to low state; near 0 Volts
    End Sub

    Public Sub Clock_High()
        If Not ポートオープン Then
            If 接続(115200) = False Then
                Exit Sub
            End If
        End If
        Rs232.Rts = True    'Set pin  to high state; +12 Volts
    End Sub


    Public Sub Clock_Low()
        If Not ポートオープン Then
            If 接続(115200) = False Then
                Exit Sub
            End If
        End If
        Rs232.Rts = False   'Set pin  to low state; near 0 Volts
    End Sub


    '***********************************************************************************************
    ' Function:         Function Data_Input() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         ある時点でDATAラインが High = +5 Voltsならば True を返す
    '***********************************************************************************************
    Public Function Data_Input() As Boolean
        ' Reads Cts without any open check, so the port must already be open; the result is the
        ' line level at the moment of the call.
        If Rs232.Cts Then Return True Else Return False
    End Function


    '***********************************************************************************************
    ' Function:         Public Sub ポート検索()
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           None
    '
    ' Side Effects:     None
    '
    ' Overview:         シリアルポートの検索
    '***********************************************************************************************
    Public Sub ポート検索()

        Dim I As Integer
        Dim strName As String

        Main.ComPortListBox.Items.Clear()                                   'コンボボックスを消去
        Main.CBCOMPort.Items.Clear()                                        'コンボボックスを消去

        For Each strName In My.Computer.Ports.SerialPortNames
            Main.ComPortListBox.Items.Add(strName)
            Main.CBCOMPort.Items.Add(strName)
        Next strName

        Try
            Main.cbComN.Items.Clear()
            ポート数 = My.Computer.Ports.SerialPortNames.Count                      'シリアルポートの数

            ' With no ports, cbComN shows なし and the sub returns before ポート名 is written, so names
            ' from an earlier scan stay in the array. The search routines test ポート数 < 1 first and
            ' never read them.
            If ポート数 <> 0 Then
                Info = "このコンピュータには合計" & ポート数 & "個のシリアルポートがあります。"
                UpdateInfo()
            Else
                Info = "このコンピュータには利用可能な状態のシリアルポートがありません。"
                UpdateInfo()
                Main.cbComN.Text = "なし"                                           'テキストを表示
                Exit Sub
            End If

            Main.cbComN.Items.Clear()                                   'コンボボックスを消去
            Main.cbComN.Text = ""                                       'Initialize

            ' ポート名 has slots 0 to 255. Each name is stored, passed to IsModem and reported; 検出ポート名
            ' ends up holding the last port scanned, and cbComN shows 選択 once any port is reported
            ' usable.
            For I = 0 To ポート数 - 1
                Main.cbComN.Items.Add(My.Computer.Ports.SerialPortNames(I))
                ポート名(I) = My.Computer.Ports.SerialPortNames(I).ToString

                If IsModem(ポート名(I)) = True Then
                    検出ポート名 = ポート名(I)
                    Info = 検出ポート名 & "はモデムあるいは他のデバイスが使用しています。"
                    UpdateInfo()
                Else
                    検出ポート名 = ポート名(I)
                    Info = 検出ポート名 & "は有効です。"
                    Main.cbComN.Text = "選択"                                           'テキストを表示
                    UpdateInfo()
                End If
            Next
        Catch eX As Exception
            ' An exception here, for instance from the port list, ends the scan with a message
            ' box; names already added stay in the lists.
            MessageBox.Show(eX.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    '***********************************************************************************************
    ' Function:          Public Function ポートは開いているか() As Boolean
    '
    ' PreCondition:      None
    '
    ' Input:             None
    '
    ' Output:            Boolean
    '
    ' Side Effects:      シリアルポートが開かれていれば True を返す
    '
    ' Overview:          シリアルポートが開かれているかを確認
    '***********************************************************************************************
    Public Function ポートは開いているか() As Boolean
        ' Asks Rs232.IsOpen instead of trusting ポートオープン, so Send_W509 and 文字受信, which call it, go
        ' by the real port state.
        If Rs232.IsOpen = False Then Return False
        Return True
    End Function

    '***********************************************************************************************
    ' Function:          Public Function 接続(Integer) As Boolean
    '
    ' PreCondition:      None
    '
    ' Input:             Integer
    '
    ' Output:            Boolean
    '
    ' Side Effects:      接続ポート名のポートが Rs232.Open() できればTrueを返す
    '
    ' Overview:          シリアルポートを開く
    '***********************************************************************************************
    Public Function 接続(ByVal BaudRate As Integer) As Boolean
        ' Opens the programmer chosen by ProgType at the given rate. On success it sets ポートオープン,
        ' hides the connect button and shows HW_Name on a green status label. The MCLR check box
        ' on Main is cleared first on every call, whether the open succeeds or not.
        Main.CheckBoxMCLR.Checked = False                           'MCLR Chekbox Uncheck
        ' Only ProgType W509, JDM, RCD, LVP and HVP are handled. Any other nonzero value falls through and
        ' returns False.
        If ProgType = 0 Then
            Info = "プログラマが指定されていません。"
            UpdateInfo()
            UpdateMsg("N")
            接続 = False
            Exit Function

        ElseIf ProgType = W509 Then
            ポート番号 = Val(Mid$(接続ポート名, 4, Len(接続ポート名) - 3))
            Try                                                            'ポートオープン
                With Rs232
                    .WorkingMode = SerialPort.Rs232.Mode.Overlapped
                    .Port = ポート番号
                    .BaudRate = BaudRate
                    .Parity = SerialPort.Rs232.DataParity.Parity_None
                    .StopBit = SerialPort.Rs232.DataStopBit.StopBit_1
                    .BufferSize = 4096
                    ' W509 gets a Timeout of 300, against 100 for JDM and RCD. This value bounds
                    ' how long Read waits before the exception that 受信 and 文字受信 catch, so it sets
                    ' how long a missing reply stalls each exchange.
                    .Timeout = 300
                    .Open()
                End With
                ポートオープン = True
                Main.btnConnect.Visible = False
                Main.StatusProgrammer.Enabled = True
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Main.StatusProgrammer.Text = HW_Name & "(" & 接続ポート名 & ")"
                Main.ActiveControl = Nothing

                接続 = True
            Catch eX As Exception
                ' On failure 接続ポート名 is reported, ポートオープン is cleared and False is returned; the
                ' status controls on Main keep their previous look.
                Info = 接続ポート名 & " を開けません！"
                UpdateInfo()
                UpdateMsg("N")

                ポートオープン = False
                接続 = False
            End Try

        ElseIf ProgType = JDM Or ProgType = RCD Then
            ポート番号 = Val(Mid$(接続ポート名, 4, Len(接続ポート名) - 3))
            ' JDM and RCD share this branch. It differs from W509 only in the shorter timeout, and
            ' both show the port name in the status label.
            Try                                                            'ポートオープン
                With Rs232
                    .WorkingMode = SerialPort.Rs232.Mode.Overlapped
                    .Port = ポート番号
                    .BaudRate = BaudRate
                    .Parity = SerialPort.Rs232.DataParity.Parity_None
                    .StopBit = SerialPort.Rs232.DataStopBit.StopBit_1
                    .BufferSize = 4096
                    .Timeout = 100
                    .Open()
                End With
                ポートオープン = True
                Main.btnConnect.Visible = False
                Main.StatusProgrammer.Enabled = True
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Main.StatusProgrammer.Text = HW_Name & "(" & 接続ポート名 & ")"
                Main.ActiveControl = Nothing

                接続 = True
            Catch eX As Exception
                Info = 接続ポート名 & " を開けません！"
                UpdateInfo()
                UpdateMsg("N")

                ポートオープン = False
                接続 = False
            End Try

        ElseIf ProgType = LVP Then                                       'LVP

            ' LVP and HVP ignore 接続ポート名: FT_Open_LVP and FT_Open_HVP open the FTDI device whose
            ' serial number is in MySerialNumber, with PinMode as the bit mask and BaudRate as the
            ' rate, and the status label shows HW_Name alone.
            If (FT_Open_LVP(PinMode, BaudRate) = False) Then
                ポートオープン = False
                Return False
            Else
                ポートオープン = True
                Main.btnConnect.Visible = False
                Main.StatusProgrammer.Enabled = True
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Main.StatusProgrammer.Text = HW_Name
                Main.ActiveControl = Nothing
                Return True
            End If

        ElseIf ProgType = HVP Then                                       'HVP
            If (FT_Open_HVP(PinMode, BaudRate) = False) Then
                ポートオープン = False
                Return False
            Else
                ポートオープン = True
                Main.btnConnect.Visible = False
                Main.StatusProgrammer.Enabled = True
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Main.StatusProgrammer.Text = HW_Name
                Main.ActiveControl = Nothing
                Return True
            End If

        End If

    End Function

    '***********************************************************************************************
    ' Sub:         Public Function SearchHVP() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:
    '***********************************************************************************************
    Public Function SearchHVP() As Boolean
        ' Scans the FTDI devices and accepts only a single attached device whose serial number
        ' starts with HV. Every device is listed in ListBoxFTDI and DSC; the match is then opened,
        ' given baud, latency and the PinMode bit mode, driven to All_Off and closed again.
        ' Success leaves 発見 True with the device closed, so 接続 opens it later. The rate 1843200
        ' and latency 1 go into shared fields first, because Set_USB_Device_Baud_Rate takes no
        ' argument.
        FT_Current_Baud = 1843200                           'BAUDレート設定
        FT_Latency = 1

        ' A nonzero status means the count call itself failed; FT_Device_Count is read only after
        ' a zero status.
        FT_Status = GetFTDeviceCount()                      ' FTDIデバイスの検索 (FT_ListDevicesラッパー関数)
        If (FT_Status <> 0) Then                            'デバイスが見つからないならエラー処理
            Info = "FTDIデバイスの検索失敗！(エラーコード = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        Dim デバイス数 As Integer
        デバイス数 = FT_Device_Count
        Dim HitCount As Integer = 0

        Main.ListBoxFTDI.Items.Clear()                      'コンボボックスを消去

        If (デバイス数 = 0) Then                            'デバイスが0なら通告
            ' Only a zero status gets this far, so FT_Status is 0 on this path and on the too-many
            ' path, and both messages show code 0.
            Info = "FTDIデバイスは接続されていません！(エラーコード = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        ElseIf (デバイス数 > 15) Then                           '有効なデバイス数以上ならエラー処理
            Info = "接続されているFTDIデバイスの数が多すぎます！(エラーコード = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        Else
            Dim L As Integer
            ' For each index the description and serial number are fetched and stored in DSC and
            ' in the My fields. Because the My fields are overwritten each time, after the loop
            ' they describe the last device, which is the only one when the single-device test
            ' below passes.
            For L = 0 To デバイス数 - 1                             'Lは0からスタートなのにデバイス数は1からカウントしていることに注意
                MyFT_Handle(L) = FT_Handle
                GetFTDeviceDescription(L)                           'オブジェクト指向的な関数なのでハンドルは不要
                MyDeviceDescription = FT_Description
                DSC(L, 0) = MyDeviceDescription
                GetFTDeviceSerialNumber(L)                          'オブジェクト指向的な関数なのでハンドルは不要
                MySerialNumber = FT_Serial_Number
                DSC(L, 1) = MySerialNumber

                ' Only the first two characters of the serial are compared, so any serial starting
                ' with HV counts; other devices are listed with their raw serial number.
                If (Mid(MySerialNumber, 1, 2) = "HV") Then
                    Main.ListBoxFTDI.Items.Add(L.ToString & ": " & MyDeviceDescription & "; " & "FTHVP (高電圧・低電圧両用プログラマ)")
                    HitCount += 1
                Else
                    Main.ListBoxFTDI.Items.Add(L.ToString & ": " & MyDeviceDescription & "; " & MySerialNumber)
                End If
            Next L
        End If

        ' The count test comes first, so two devices give the warning dialog and False even if one
        ' is an HV programmer. One device with no HV serial returns False without a message.
        If (デバイス数 > 1) Then
            Info = "FTDIデバイスが複数存在します！"
            UpdateInfo()
            UpdateMsg("I")

            Dim message As String
            message = "FTDIデバイスが複数検出されました。" & vbCrLf & vbCrLf
            message = message & "パソコンに接続されているFTDIデバイスを1つだけにして PICProg4U を" & vbCrLf
            message = message & "再起動するか、あるいは[ハードウェア]のタブをクリックし、[FTDI]の" & vbCrLf
            message = message & "タブページに表示された一覧の中から目的のFTDIデバイスを選択して" & vbCrLf
            message = message & "ください。" & vbCrLf & vbCrLf
            message = message & "注意： 目的外のFTDIデバイスを選択・操作すると、FTDIデバイスの" & vbCrLf
            message = message & "予期せぬ動作によって接続機器その他が故障することがあります。"

            MsgBox(message)
            発見 = False
            Return False

        ElseIf (HitCount < 1) Then
            発見 = False
            Return False
        ElseIf (HitCount = 1) Then
            ' There is one list entry here, so index 0 is the match, and the open below uses
            ' MySerialNumber, which holds its serial.
            Main.ListBoxFTDI.SelectedIndex = 0

            Info = MyDeviceDescription & " が見つかりました。"
            UpdateInfo()
            UpdateMsg("I")

            ' Each setup step stops at the first nonzero status, with 発見 False and the code in
            ' Info. Latency is set here by FT_SetLatencyTimer on the shared FT_Handle, not by the
            ' wrapper the open routines use.
            FT_Status = Open_USB_Device_By_Serial_Number(MySerialNumber)                ' FTDIデバイスをオープン
            If (FT_Status <> 0) Then                                                    'オープン失敗
                Info = "接続失敗！(エラーコード = " & FT_Status.ToString & ")"
                UpdateInfo()
                UpdateMsg("I")
                発見 = False
                Return False
            End If

            FT_Status = Set_USB_Device_Baud_Rate()                                      ' SetBaudRate
            If (FT_Status <> 0) Then                                                    'セットボーレート失敗
                Info = "ボーレート設定失敗！(エラーコード = " & FT_Status.ToString & ")"
                UpdateInfo()
                UpdateMsg("I")
                発見 = False
                Return False
            End If

            FT_Status = FT_SetLatencyTimer(FT_Handle, FT_Latency)                       ' Latencyの設定
            If (FT_Status <> 0) Then                                                    'Latencyの設定失敗
                Info = "レイテンシータイマ設定失敗！(エラーコード = " & FT_Status.ToString & ")"
                UpdateInfo()
                UpdateMsg("I")
                発見 = False
                Return False
            End If

            ' SetBitBangMode applies PinMode, so the pin map must be loaded before this search for
            ' the bit mode to match the wiring.
            If (SetBitBangMode() = False) Then                                          'CBus Bit Bang Mode の作成とセット
                発見 = False
                Return False
            End If

            Write_Data_Bits(All_Off, &H1)                                               'MCLR_Out(ピン5)にHigh

            ' FT_Device_Close also shows the connect button and clears ポートオープン, so a successful
            ' search ends in the found-but-closed state.
            FT_Device_Close()

            発見 = True
            Return True

        End If
    End Function


    '***********************************************************************************************
    ' Sub:         Public Function Search_picburn() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:
    '***********************************************************************************************
    Public Function Search_picburn() As Boolean
        ' Scans the same way as SearchHVP, but every device counts as a hit whatever its serial; a
        ' serial starting with LV only changes the list label. A lone device is accepted, opened,
        ' given the rate and latency, set to bit mode with mask &H0 and mode &H4 instead of
        ' PinMode, and closed. The decision block sits inside the Else, after the loop.
        FT_Current_Baud = 1843200                           'BAUDレート設定
        FT_Latency = 1

        FT_Status = GetFTDeviceCount()                      ' FTDIデバイスの検索 (FT_ListDevicesラッパー関数)
        If (FT_Status <> 0) Then                            'デバイスが見つからないならエラー処理
            Info = "FTDIデバイスの検索失敗！(エラーコード = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        Dim デバイス数 As Integer
        デバイス数 = FT_Device_Count
        Dim HitCount As Integer = 0

        Main.ListBoxFTDI.Items.Clear()                      'コンボボックスを消去

        If (デバイス数 = 0) Then                            'デバイスが0なら通告
            Info = "FTDIデバイスは接続されていません！(エラーコード = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        ElseIf (デバイス数 > 15) Then                           '有効なデバイス数以上ならエラー処理
            Info = "接続されているFTDIデバイスの数が多すぎます！(エラーコード = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        Else
            Dim L As Integer
            For L = 0 To デバイス数 - 1                             'Lは0からスタートなのにデバイス数は1からカウントしていることに注意
                MyFT_Handle(L) = FT_Handle
                GetFTDeviceDescription(L)                           'オブジェクト指向的な関数なのでハンドルは不要
                MyDeviceDescription = FT_Description
                DSC(L, 0) = MyDeviceDescription
                GetFTDeviceSerialNumber(L)                          'オブジェクト指向的な関数なのでハンドルは不要
                MySerialNumber = FT_Serial_Number
                DSC(L, 1) = MySerialNumber

                If (Mid(MySerialNumber, 1, 2) = "LV") Then
                    Main.ListBoxFTDI.Items.Add(L.ToString & ": " & MyDeviceDescription & "; " & "FTLVP (低電圧専用プログラマ)")
                Else
                    Main.ListBoxFTDI.Items.Add(L.ToString & ": " & MyDeviceDescription & "; " & MySerialNumber)
                End If

                ' HitCount rises for every device listed, so after the loop it equals the device
                ' count.
                HitCount += 1
            Next L

            If (デバイス数 > 1) Then
                Info = "FTDIデバイスが複数存在します！"
                UpdateInfo()
                UpdateMsg("I")

                Dim message As String
                message = "FTDIデバイスが複数検出されました。" & vbCrLf & vbCrLf
                message = message & "パソコンに接続されているFTDIデバイスを1つだけにして PICProg4U を" & vbCrLf
                message = message & "再起動するか、あるいは[ハードウェア]のタブをクリックし、[FTDI]の" & vbCrLf
                message = message & "タブページに表示された一覧の中から目的のFTDIデバイスを選択して" & vbCrLf
                message = message & "ください。" & vbCrLf & vbCrLf
                message = message & "注意： 目的外のFTDIデバイスを選択・操作すると、FTDIデバイスの" & vbCrLf
                message = message & "予期せぬ動作によって接続機器その他が故障することがあります。"

                MsgBox(message)
                発見 = False
                Return False

            ElseIf (HitCount < 1) Then
                発見 = False
                Return False

            ElseIf (HitCount = 1) Then
                Main.ListBoxFTDI.SelectedIndex = 0

                Info = MyDeviceDescription & " が見つかりました。"
                UpdateInfo()
                UpdateMsg("I")

                FT_Status = Open_USB_Device_By_Serial_Number(MySerialNumber)                'FTDIデバイスをオープン
                If (FT_Status <> 0) Then                                                    'オープン失敗
                    Info = "接続失敗！(エラーコード = " & FT_Status.ToString & ")"
                    UpdateInfo()
                    UpdateMsg("I")
                    発見 = False
                    Return False
                End If

                FT_Status = Set_USB_Device_Baud_Rate()                                      ' SetBaudRate
                If (FT_Status <> 0) Then                                                    'セットボーレート失敗
                    Info = "ボーレート設定失敗！(エラーコード = " & FT_Status.ToString & ")"
                    UpdateInfo()
                    UpdateMsg("I")
                    発見 = False
                    Return False
                End If

                FT_Status = FT_SetLatencyTimer(FT_Handle, FT_Latency)                       ' Latencyの設定
                If (FT_Status <> 0) Then                                                    'Latencyの設定失敗
                    Info = "レイテンシータイマ設定失敗！(エラーコード = " & FT_Status.ToString & ")"
                    UpdateInfo()
                    UpdateMsg("I")
                    発見 = False
                    Return False
                End If

                FT_Status = Set_USB_Device_Bit_Mode(&H0, &H4)                               'Bit Bang Mode 設定
                If (FT_Status <> 0) Then                                                    'Bit Bang Mode 設定失敗
                    Info = "ビットバンモード設定失敗！"
                    UpdateInfo()
                    UpdateMsg("I")
                    Return False
                End If

                FT_Device_Close()

                発見 = True
                Return True
            End If
        End If
    End Function


    '***********************************************************************************************
    ' Sub:         Public Function SearchLVP() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         　PICprgにFTDIデバイスのデバイスリストのデバイス数をカウントする
    '                   　機能はないため、デバイス数は確実にわかっているということが前提
    '                   　のコード。
    '***********************************************************************************************
    Public Function SearchLVP() As Boolean
        ' BB is cleared first, and BB and Authorized are then set by any device whose serial
        ' starts with LV. Here the hit test comes before the count test. No LV device returns
        ' False without a message. An LV device among several gives the warning and False, with
        ' Authorized and BB already True. A lone LV device is opened, set to mask &H0 and mode
        ' &H4, and closed.
        BB = False
        FT_Current_Baud = 1843200                           'BAUDレート設定
        FT_Latency = 1

        FT_Status = GetFTDeviceCount()                      ' FTDIデバイスの検索 (FT_ListDevicesラッパー関数)
        If (FT_Status <> 0) Then                            'デバイスが見つからないならエラー処理
            Info = "FTDIデバイスの検索失敗！(GetFTDeviceCount = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        Dim デバイス数 As Integer
        デバイス数 = FT_Device_Count
        Dim HitCount As Integer = 0

        Main.ListBoxFTDI.Items.Clear()                      'コンボボックスを消去

        If (デバイス数 = 0) Then                            'デバイスが0なら通告
            Info = "FTDIデバイスは接続されていません！(GetFTDeviceCount = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        ElseIf (デバイス数 > 15) Then                           '有効なデバイス数以上ならエラー処理
            Info = "接続されているFTDIデバイスの数が多すぎます！(GetFTDeviceCount = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        Else
            Dim L As Integer
            For L = 0 To デバイス数 - 1                             'Lは0からスタートなのにデバイス数は1からカウントしていることに注意
                MyFT_Handle(L) = FT_Handle
                GetFTDeviceDescription(L)                           'オブジェクト指向的な関数なのでハンドルは不要
                MyDeviceDescription = FT_Description
                DSC(L, 0) = MyDeviceDescription
                GetFTDeviceSerialNumber(L)                          'オブジェクト指向的な関数なのでハンドルは不要
                MySerialNumber = FT_Serial_Number
                DSC(L, 1) = MySerialNumber

                If (Mid(MySerialNumber, 1, 2) = "LV") Then
                    Authorized = True                           'デフォルトプログラマーとする
                    BB = True                                   'Bit Bang Mode対応を表す
                    Main.ListBoxFTDI.Items.Add(L.ToString & ": " & MyDeviceDescription & "; " & "FTLVP (低電圧専用プログラマ)")
                    HitCount += 1
                Else
                    Main.ListBoxFTDI.Items.Add(L.ToString & ": " & MyDeviceDescription & "; " & MySerialNumber)
                End If
            Next L
        End If

        If (HitCount < 1) Then
            発見 = False
            Return False

        ElseIf (デバイス数 > 1) Then
            Info = "FTDIデバイスが複数存在します！"
            UpdateInfo()
            UpdateMsg("I")

            Dim message As String
            message = "FTDIデバイスが複数検出されました。" & vbCrLf & vbCrLf
            message = message & "パソコンに接続されているFTDIデバイスを1つだけにして PICProg4U を" & vbCrLf
            message = message & "再起動するか、あるいは[ハードウェア]のタブをクリックし、[FTDI]の" & vbCrLf
            message = message & "タブページに表示された一覧の中から目的のFTDIデバイスを選択して" & vbCrLf
            message = message & "ください。" & vbCrLf & vbCrLf
            message = message & "注意： 目的外のFTDIデバイスを選択・操作すると、FTDIデバイスの" & vbCrLf
            message = message & "予期せぬ動作によって接続機器その他が故障することがあります。"

            MsgBox(message)
            発見 = False
            Return False

        ElseIf (HitCount = 1) Then
            Main.ListBoxFTDI.SelectedIndex = 0

            Info = MyDeviceDescription & " が見つかりました。"
            UpdateInfo()
            UpdateMsg("I")

            FT_Status = Open_USB_Device_By_Serial_Number(MySerialNumber)                'FTDIデバイスをオープン
            If (FT_Status <> 0) Then                                                    'オープン失敗
                Info = "接続失敗！(Open_USB_Device_By_Serial_Number = " & FT_Status.ToString & ")"
                UpdateInfo()
                UpdateMsg("I")
                発見 = False
                Return False
            End If

            FT_Status = Set_USB_Device_Baud_Rate()                                      ' SetBaudRate
            If (FT_Status <> 0) Then                                                    'セットボーレート失敗
                Info = "ボーレート設定失敗！(Set_USB_Device_Baud_Rate = " & FT_Status.ToString & ")"
                UpdateInfo()
                UpdateMsg("I")
                発見 = False
                Return False
            End If

            FT_Status = FT_SetLatencyTimer(FT_Handle, FT_Latency)                       ' Latencyの設定
            If (FT_Status <> 0) Then                                                    'Latencyの設定失敗
                Info = "レイテンシータイマ設定失敗！(FT_SetLatencyTimer = " & FT_Status.ToString & ")"
                UpdateInfo()
                UpdateMsg("I")
                発見 = False
                Return False
            End If

            FT_Status = Set_USB_Device_Bit_Mode(&H0, &H4)                               'Bit Bang Mode 設定
            If (FT_Status <> 0) Then                                                    'Bit Bang Mode 設定失敗
                Info = "ビットバンモード設定失敗！"
                UpdateInfo()
                UpdateMsg("I")
                Return False
            End If

            FT_Device_Close()

            発見 = True
            Return True
        End If
    End Function

    '***********************************************************************************************
    ' Sub:         Public Function SearchLVP_User() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         　ユーザーのデバイスが使える可能性を信じてデバイスすべてをLVPソフトに渡すためのコード。
    '                   　LVPは実質のところFTLVPとLPT-USB変換器のユーザーを対象としているため
    '                   　こうしておく。
    '***********************************************************************************************
    Public Function SearchLVP_User() As Boolean
        ' Works like SearchLVP, except that every device counts as a hit. Any single FTDI device
        ' is therefore opened, configured and closed, while Authorized and BB are still set only
        ' for a serial starting with LV.
        BB = False
        FT_Current_Baud = 1843200                           'BAUDレート設定
        FT_Latency = 1

        FT_Status = GetFTDeviceCount()                      ' FTDIデバイスの検索 (FT_ListDevicesラッパー関数)
        If (FT_Status <> 0) Then                            'デバイスが見つからないならエラー処理
            Info = "FTDIデバイスの検索失敗！(GetFTDeviceCount = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        Dim デバイス数 As Integer
        デバイス数 = FT_Device_Count
        Dim HitCount As Integer = 0

        Main.ListBoxFTDI.Items.Clear()                      'コンボボックスを消去

        If (デバイス数 = 0) Then                            'デバイスが0なら通告
            Info = "FTDIデバイスは接続されていません！(GetFTDeviceCount = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        ElseIf (デバイス数 > 15) Then                           '有効なデバイス数以上ならエラー処理
            Info = "接続されているFTDIデバイスの数が多すぎます！(GetFTDeviceCount = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        Else
            Dim L As Integer
            For L = 0 To デバイス数 - 1                             'Lは0からスタートなのにデバイス数は1からカウントしていることに注意
                MyFT_Handle(L) = FT_Handle
                GetFTDeviceDescription(L)                           'オブジェクト指向的な関数なのでハンドルは不要
                MyDeviceDescription = FT_Description
                DSC(L, 0) = MyDeviceDescription
                GetFTDeviceSerialNumber(L)                          'オブジェクト指向的な関数なのでハンドルは不要
                MySerialNumber = FT_Serial_Number
                DSC(L, 1) = MySerialNumber

                If (Mid(MySerialNumber, 1, 2) = "LV") Then
                    Authorized = True                           'デフォルトプログラマーとする
                    BB = True                                   'Bit Bang Mode対応を表す
                    Main.ListBoxFTDI.Items.Add(L.ToString & ": " & MyDeviceDescription & "; " & "FTLVP (低電圧専用プログラマ)")
                    HitCount += 1
                Else
                    Main.ListBoxFTDI.Items.Add(L.ToString & ": " & MyDeviceDescription & "; " & MySerialNumber)
                    HitCount += 1
                End If
            Next L

            If (HitCount < 1) Then
                発見 = False
                Return False

            ElseIf (デバイス数 > 1) Then
                Info = "FTDIデバイスが複数存在します！"
                UpdateInfo()
                UpdateMsg("I")

                Dim message As String
                message = "FTDIデバイスが複数検出されました。" & vbCrLf & vbCrLf
                message = message & "パソコンに接続されているFTDIデバイスを1つだけにして PICProg4U を" & vbCrLf
                message = message & "再起動するか、あるいは[ハードウェア]のタブをクリックし、[FTDI]の" & vbCrLf
                message = message & "タブページに表示された一覧の中から目的のFTDIデバイスを選択して" & vbCrLf
                message = message & "ください。" & vbCrLf & vbCrLf
                message = message & "注意： 目的外のFTDIデバイスを選択・操作すると、FTDIデバイスの" & vbCrLf
                message = message & "予期せぬ動作によって接続機器その他が故障することがあります。"

                MsgBox(message)
                発見 = False
                Return False

            ElseIf (HitCount = 1) Then
                Main.ListBoxFTDI.SelectedIndex = 0

                Info = MyDeviceDescription & " が見つかりました。"
                UpdateInfo()
                UpdateMsg("I")

                FT_Status = Open_USB_Device_By_Serial_Number(MySerialNumber)                'FTDIデバイスをオープン
                If (FT_Status <> 0) Then                                                    'オープン失敗
                    Info = "接続失敗！(Open_USB_Device_By_Serial_Number = " & FT_Status.ToString & ")"
                    UpdateInfo()
                    UpdateMsg("I")
                    発見 = False
                    Return False
                End If

                FT_Status = Set_USB_Device_Baud_Rate()                                      ' SetBaudRate
                If (FT_Status <> 0) Then                                                    'セットボーレート失敗
                    Info = "ボーレート設定失敗！(Set_USB_Device_Baud_Rate = " & FT_Status.ToString & ")"
                    UpdateInfo()
                    UpdateMsg("I")
                    発見 = False
                    Return False
                End If

                FT_Status = FT_SetLatencyTimer(FT_Handle, FT_Latency)                       ' Latencyの設定
                If (FT_Status <> 0) Then                                                    'Latencyの設定失敗
                    Info = "レイテンシータイマ設定失敗！(FT_SetLatencyTimer = " & FT_Status.ToString & ")"
                    UpdateInfo()
                    UpdateMsg("I")
                    発見 = False
                    Return False
                End If

                FT_Status = Set_USB_Device_Bit_Mode(&H0, &H4)                               'Bit Bang Mode 設定
                If (FT_Status <> 0) Then                                                    'Bit Bang Mode 設定失敗
                    Info = "ビットバンモード設定失敗！"
                    UpdateInfo()
                    UpdateMsg("I")
                    Return False
                End If

                FT_Device_Close()

                発見 = True
                Return True
            End If
        End If
    End Function

    '***********************************************************************************************
    ' Function:         Public Function FT_Open_LVP(ByVal ioMode As Integer, ByVal BaudRate As Integer) As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            Integer, Integer
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         なるべくすべてを一関数でコントロールして設定の重複を避けるためのシリアルオープン。
    '***********************************************************************************************
    Public Function FT_Open_LVP(ByVal ioMode As Integer, ByVal BaudRate As Integer) As Boolean
        ' Only requires that some entry is selected in ListBoxFTDI; the device opened is the one
        ' named by MySerialNumber from the last search. Unlike the searches, the device stays open
        ' on success with 発見 True, ready for later writes until FT_Device_Close. The warning path
        ' returns False without touching 発見.
        If (Main.ListBoxFTDI.SelectedItem = Nothing) Then
            Info = "FTDIデバイスが選択されていません！"
            UpdateInfo()
            UpdateMsg("I")
            MsgBox(Info, MsgBoxStyle.Exclamation)
            Return False
        End If

        FT_Current_Baud = BaudRate                          'BAUDレート　設定
        ' LVP uses latency 2, where HVP and the searches use 1. Set_USB_Device_Latency_Timer and
        ' Set_USB_Device_Baud_Rate take no arguments, so both fields are set before the calls.
        FT_Latency = 2

        FT_Status = Open_USB_Device_By_Serial_Number(MySerialNumber)                'FTDIデバイスをオープン
        If (FT_Status <> 0) Then                                                    'オープン失敗
            Info = "接続失敗！(Open_USB_Device_By_Serial_Number = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        FT_Status = Set_USB_Device_Baud_Rate()                                      ' SetBaudRate
        If (FT_Status <> 0) Then                                                    'セットボーレート失敗
            Info = "ボーレート設定失敗！(Set_USB_Device_Baud_Rate = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        FT_Status = Set_USB_Device_Latency_Timer()                                  ' Latencyの設定
        If (FT_Status <> 0) Then                                                    'Latencyの設定失敗
            Info = "レイテンシータイマ設定失敗！(FT_SetLatencyTimer = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        ' 接続 passes PinMode, which is already a Byte, so CByte never meets a value above 255 from
        ' that caller.
        FT_Status = Set_USB_Device_Bit_Mode(CByte(ioMode), &H4)                     'Bit Bang Mode 設定
        If (FT_Status <> 0) Then                                                    'Bit Bang Mode 設定失敗
            Info = "ビットバンモード設定失敗！"
            UpdateInfo()
            UpdateMsg("I")

            発見 = False
            Return False
        End If

        Write_Data_Bits(All_Off, &H1)                                               'MCLR_Out(ピン5)にHigh

        発見 = True                                                                 'LVPハードウェア発見

        Return True
    End Function

    '***********************************************************************************************
    ' Function:         Public Function FT_Open_HVP(ByVal ioMode As Integer, ByVal BaudRate As Integer) As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            Integer, Integer
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         なるべくすべてを一関数でコントロールして設定の重複を避けるためのシリアルオープン。
    '***********************************************************************************************
    Public Function FT_Open_HVP(ByVal ioMode As Integer, ByVal BaudRate As Integer) As Boolean
        ' Same steps as FT_Open_LVP, but with latency 1; both leave the device open, drive All_Off
        ' and set 発見 True.
        If (Main.ListBoxFTDI.SelectedItem = Nothing) Then
            Info = "FTDIデバイスが選択されていません！"
            UpdateInfo()
            UpdateMsg("I")
            MsgBox(Info, MsgBoxStyle.Exclamation)
            Return False
        End If

        FT_Current_Baud = BaudRate                          'BAUDレート　設定
        FT_Latency = 1

        FT_Status = Open_USB_Device_By_Serial_Number(MySerialNumber)                            'FTDIデバイスをオープン
        If (FT_Status <> 0) Then                                                                'オープン失敗
            Info = "接続失敗！(Open_USB_Device_By_Serial_Number = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        FT_Status = Set_USB_Device_Baud_Rate()                                                  ' SetBaudRate
        If (FT_Status <> 0) Then                                                                'セットボーレート失敗
            Info = "ボーレート設定失敗！(Set_USB_Device_Baud_Rate = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        FT_Status = Set_USB_Device_Latency_Timer()                                              ' Latencyの設定
        If (FT_Status <> 0) Then                                                                'Latencyの設定失敗
            Info = "レイテンシータイマ設定失敗！(FT_SetLatencyTimer = " & FT_Status.ToString & ")"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        FT_Status = Set_USB_Device_Bit_Mode(CByte(ioMode), &H4) ' Set the device to CBus Bit Bang Mode
        If (FT_Status <> 0) Then                                                                'Bit Bang Mode 設定失敗
            Info = "ビットバンモード設定失敗！"
            UpdateInfo()
            UpdateMsg("I")
            発見 = False
            Return False
        End If

        Write_Data_Bits(All_Off, &H1)                                                           'MCLR_Out(ピン5)にHigh

        発見 = True

        Return True
    End Function

    ''
    ''    Sub     FT_Device_Close()
    ''
    ''    FTDIデバイスを閉じる
    ''
    Public Sub FT_Device_Close()
        ' Runs after every successful search and from エンド and the Exist checks, so each call
        ' returns the UI to the not-connected look: connect button shown, status label disabled
        ' with HW_Name. If Close_USB_Device throws, the UI reset is skipped, ポートオープン keeps its
        ' value and the description is reported.
        Try
            Close_USB_Device()
            Main.btnConnect.Visible = True
            Main.StatusProgrammer.Enabled = False
            Main.StatusProgrammer.BackColor = Color.LightGreen
            Main.StatusProgrammer.Text = HW_Name
            ポートオープン = False
        Catch ex As Exception
            Info = FT_Description & " を閉じれません！"
            UpdateInfo()
            UpdateMsg("N")
        End Try
    End Sub

    Public Function SetBitBangMode() As Boolean
        ' Applies PinMode as the mask, with mode &H4, to the device already open; in this module
        ' only SearchHVP calls it.
        FT_Status = Set_USB_Device_Bit_Mode(PinMode, &H4)                       'Bit Bang Mode 設定
        If (FT_Status <> 0) Then                                                'Bit Bang Mode 設定失敗
            Info = "ビットバンモード設定失敗！"
            UpdateInfo()
            UpdateMsg("I")
            Return False
        End If
        Return True
    End Function

    Public Sub 切断()                                               ' シリアルポートを閉じる
        ' Closes the serial port for W509, JDM and RCD and restores the not-connected look. If
        ' Close throws, the message names 接続ポート名, the status label turns yellow and ポートオープン stays
        ' True. For every ProgType other than 0, focus is cleared at the end.
        If ProgType = 0 Then
            Info = "プログラマが指定されていません。"
            UpdateInfo()
            UpdateMsg("N")
            Exit Sub
        ElseIf ProgType = W509 Then
            Try
                Rs232.Close()
                Main.btnConnect.Visible = True
                Main.StatusProgrammer.Enabled = False
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Main.StatusProgrammer.Text = HW_Name
                ポートオープン = False
            Catch ex As Exception
                Info = 接続ポート名 & " を閉じれません！"
                UpdateInfo()
                UpdateMsg("N")
                Main.StatusProgrammer.BackColor = Color.Yellow
            End Try
        End If

        ' LVP and HVP are not closed here; エンド closes them with FT_Device_Close.
        If ProgType = JDM Or ProgType = RCD Then '  JDM or RCD
            Try
                Rs232.Close()
                Main.btnConnect.Visible = True
                Main.StatusProgrammer.Enabled = False
                Main.StatusProgrammer.BackColor = Color.LightGreen
                Main.StatusProgrammer.Text = HW_Name
                ポートオープン = False
            Catch ex As Exception
                Info = 接続ポート名 & " を閉じれません！"
                UpdateInfo()
                UpdateMsg("N")
                Main.StatusProgrammer.BackColor = Color.Yellow

            End Try
        End If
        Main.ActiveControl = Nothing                                    'フォーカスを移動(Nothing)
    End Sub

    Public Sub FT_Reset()
        ' Only LVP and HVP are touched: the device behind the shared FT_Handle is reset and both
        ' its buffers are purged, dropping data left from earlier transfers. The LVP and HVP start
        ' paths and エンド call it right after making sure the device is open and before building a
        ' new pattern.
        If ProgType = LVP Or ProgType = HVP Then                          'LVP/HVP
            FT_Status = FT_ResetDevice(FT_Handle)                       'FTDIデバイスをリセットする
            Purge_USB_Device_In()
            Purge_USB_Device_Out()
        End If
    End Sub

    Public Function IsModem(ByVal ComNameStr As String) As Boolean

        If ComNameStr = "COM??" Then
            Return False
        Else
            Return False
        End If
    End Function

    Public Sub miWrite(ByVal Buffer() As Byte)
        ' Writes the whole buffer without checking that the port is open and without reading any
        ' echo.
        Rs232.Write(Buffer)
    End Sub

    Public Sub Writer509を検索()
        ' Tries each listed port at 38400 until one answers as a W509. Command 0 must come back as
        ' 0; a second 0 then asks for the version text, and 13 characters of it are read and
        ' searched for W509. A port that fails to open or returns a wrong echo ends the search,
        ' while a missing reply or an exception moves on to the next port. On a match the port is
        ' selected on Main, the version and PIC18F support are read, the port is closed and its
        ' number is kept in 接続ポート番号.
        If ポート数 < 1 Then Exit Sub

        Dim Text As String
        Dim I As Integer
        Dim Index As Integer = 0
        Text = "W509"

        For I = 0 To ポート数 - 1
            接続ポート名 = ポート名(I)

            Try
                If (接続(38400) = False) Then                           'ポートが開かれなかった
                    Exit For
                End If

                Send_W509(0)                                            'バージョンを調べる
                ' A False from 受信 is a timeout, taken to mean no W509 on this port; the Else below
                ' closes the port and the loop goes on.
                If 受信() = True Then                                   '受信を確認
                    If 受信データ <> 0 Then
                        Info = "通信エラー！　command 00h, SearchWriter509"
                        UpdateInfo()
                        UpdateMsg("C+B")
                        発見 = False
                        切断()
                        Exit For
                    Else
                        ' The echo of this second 0 is not read separately, unlike in W509Version,
                        ' so it arrives among the 13 characters. InStr searches the whole text, so
                        ' the match does not depend on where W509 sits in it.
                        Send_W509(&H0)
                        文字受信(受信テキスト, 13)
                        Index = InStr(受信テキスト, Text, CompareMethod.Binary)
                        If Index > 0 Then
                            Info = "Writer509は " & 接続ポート名 & " に接続されています。"
                            UpdateInfo()
                            UpdateMsg("E")
                            発見 = True
                            Main.cbComN.SelectedIndex = I
                            Main.ComPortListBox.SelectedIndex = I
                            Main.StatusProgrammer.BackColor = Color.LightGreen

                            W509Version()
                            If Not PIC18Fサポート確認() Then           'PIC18Fサポートチェック
                                Info = "このファームウェアはPIC18F系列には未対応です。"
                                UpdateInfo()
                                Main.LabelSupport.Text = "PIC18F未対応"
                            Else
                                Main.LabelSupport.Text = "PIC18F対応"
                            End If

                            切断()
                            接続ポート番号 = Val(Mid$(接続ポート名, 4, Len(接続ポート名) - 3))
                            Exit For
                        Else
                            Info = "Writer509は " & 接続ポート名 & " には見つかりません。"
                            UpdateInfo()

                            ' The not-found notice is raised only for the last port, so a failed
                            ' scan ends with a single notice instead of one per port.
                            If I = ポート数 - 1 Then
                                UpdateMsg("I")
                            End If

                            発見 = False
                            切断()

                            接続ポート番号 = 0
                        End If
                    End If
                Else
                    Info = "Writer509は " & 接続ポート名 & " には見つかりません。"
                    UpdateInfo()

                    If I = ポート数 - 1 Then
                        UpdateMsg("I")
                    End If

                    発見 = False
                    切断()
                    接続ポート番号 = 0
                End If

            Catch ex As Exception
                Info = "Writer509は " & 接続ポート名 & " には見つかりません。"
                UpdateInfo()
                UpdateMsg("I")
            End Try
        Next
    End Sub


    Public Function PIC18Fサポート確認() As Boolean
        ' Uses the port Writer509を検索 left open. Command &HA must be echoed as &HA; otherwise
        ' PIC18FSupport is cleared and False is returned. The reply to the following &H2 is then
        ' read into 受信データ.
        Send_W509(&HA)                              '0Ah サポートコマンド
        受信()
        If 受信データ <> &HA Then
            PIC18FSupport = False               'PIC18F Non Support
            Return False
        End If

        Send_W509(&H2)                              'Supported?
        受信()
        If 受信データ = -1 Then
            PIC18FSupport = False                   'PIC18F 未対応
            Return False
        Else
            Return True
        End If
    End Function

    '***********************************************************************************************
    ' Function:         Public Function LVP_Exist() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         LVPプログラマーの存在確認
    '***********************************************************************************************
    Public Function LVP_Exist() As Boolean
        ' Checks, by description, that the previously found device can still be opened, then
        ' closes it again through FT_Device_Close, which also restores the not-connected look.
        ' Returns False at once when 発見 is False.
        If Not 発見 Then
            Return False
        End If

        FT_Current_Baud = 1843200                   'BAUDレート設定
        FT_Latency = 1

        FT_Status = FT_OpenByDescription(MyDeviceDescription, 2, FT_Handle)         'デバイス記述によるFTDIデバイス指定オープン
        If (FT_Status <> 0) Then                                                    'オープン失敗
            Info = HW_Name & " が見つかりません！"
            UpdateInfo()
            UpdateMsg("I")
            Info = MyDeviceDescription
            UpdateInfo()
            Return False
        End If

        FT_Device_Close()
        Return True

    End Function

    '***********************************************************************************************
    ' Function:         Public Function HVP_Exist() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         HVPプログラマーの存在確認
    '***********************************************************************************************
    Public Function HVP_Exist() As Boolean
        ' Same check by serial number, without the 発見 test; on failure the message names HW_Name.
        FT_Current_Baud = 1843200                   'BAUDレート設定
        FT_Latency = 1

        FT_Status = FT_OpenBySerialNumber(MySerialNumber, 1, FT_Handle)             'シリアル番号によるFTDIデバイス指定オープン
        If (FT_Status <> 0) Then                                                    'オープン失敗
            Info = HW_Name & " が見つかりません！"
            UpdateInfo()
            UpdateMsg("I")
            Return False
        End If

        FT_Device_Close()
        Return True

    End Function


    Public Sub ＪＤＭを検索()
        ' Tries each port at 115200 and asks JDMexist whether the data line loops back. JDMexist
        ' closes the port through 切断, and the Rs232.Close here follows that. A port that can't be
        ' opened returns from the whole search at once. An exception from any port ends the search
        ' with a message box, since one Try covers the whole loop.
        If ポート数 < 1 Then Exit Sub

        Dim I As Integer

        Try
            For I = 0 To ポート数 - 1                   ' シリアル接続先のポートの数だけ検索実行

                接続ポート名 = ポート名(I)

                If (接続(115200) = False) Then          ' ポートが開かれなかった
                    Exit Sub
                End If


                If (JDMexist()) = True Then

                    Info = HW_Name & "は COM" & ポート番号 & " に接続されています。"
                    UpdateMsg("E")
                    UpdateInfo()
                    Rs232.Close()
                    発見 = True
                    Main.cbComN.Text = Main.cbComN.SelectedIndex.ToString
                    Main.cbComN.SelectedIndex = Main.cbComN.Items.IndexOf(ポート名(I))
                    Main.ComPortListBox.SelectedIndex = I
                    Exit Sub
                Else
                    Info = HW_Name & " は " & 接続ポート名 & " には見つかりません。"
                    UpdateInfo()

                    If I = ポート数 - 1 Then
                        UpdateMsg("N")
                    End If

                    Rs232.Close()
                    発見 = False
                    ポートオープン = False
                End If

            Next

            接続ポート番号 = 0                              ' 各ポート検索終了後、ポート番号の初期化

        Catch eX As Exception
            Info = 接続ポート名 & " を開けません！"
            UpdateMsg("N")
            UpdateInfo()
            MsgBox(Info)
            接続ポート番号 = 0                              ' 各ポート検索終了後、ポート番号の初期化
        End Try
    End Sub

    Public Function JDMexist() As Boolean

        ' Detects JDM wiring by loopback: with Txd (Vpp) and Dtr (Data) high, Cts must read high,
        ' and after both go low, Cts must read low. Only that pair of readings gives True; Cts
        ' high in both states, or low while Data is high, gives False. Each path that reaches the
        ' port ends with 切断, and a port that can't be opened gives False without driving any line.
        If Not ポートオープン AndAlso 接続(115200) = False Then          ' ポートが開かれなかった
        Else
            Rs232.Txd = True   'VPP =  HI(12V)
            Rs232.Dtr = True   'Data = HI

            If Rs232.Cts = True Then    'CTS = HI
                Rs232.Txd = False     'VPP =  LO(0V)
                Rs232.Dtr = False     'Data = LO

                If Rs232.Cts = True Then    'CTS = HI
                    切断()
                    Return False
                Else
                    切断()
                    Return True
                End If
            Else
                Rs232.Txd = False     'VPP =  LO(0V)
                Rs232.Dtr = False     'Data = LO
                切断()
                Return False
            End If
        End If
    End Function


    '***********************************************************************************************
    ' Function:         Public Function Send_W509( Byte ) As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            Byte
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         バイトサイズの１文字送信アクションのためいかなるバッファもなし
    '***********************************************************************************************
    Public Function Send_W509(ByVal 送信データ As Byte) As Boolean
        ' Sends one byte and reads nothing; each W509 exchange reads the echo with a separate 受信
        ' call. With the port closed it returns without sending.
        Dim Snd(0) As Byte
        Dim ErrMessage As System.Exception

        If ポートは開いているか() = False Then Exit Function

        Try
            Snd(0) = 送信データ                 'ポート出力
            Rs232.Write(Snd)
        Catch ErrMessage
            Send_W509 = False                   'Time Out
            Exit Function
        End Try
    End Function

    '***********************************************************************************************
    ' Function:         Public Function 受信() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         バイトサイズの送信に対しては返信１文字のみバッファなし
    '***********************************************************************************************
    Public Function 受信() As Boolean
        ' Reads one byte into 受信データ and returns True. When Read throws, as on a timeout, it
        ' returns False and 受信データ keeps the value from the previous read. Many callers use it as a
        ' statement and judge the exchange only by comparing 受信データ with the byte they sent.
        Dim ErrMessage As System.Exception

        Try
            Rs232.Read(1)                   'Time Outによる例外が発生するまで戻らない
            受信データ = Rs232.InputStream(0)
            受信 = True
        Catch ErrMessage
            受信 = False                    'Time Out
            Exit Function
        End Try
    End Function

    '***********************************************************************************************
    ' Function:         Public Sub 文字受信(ByRef 受信テキスト As String, 文字数 As Integer)
    '
    ' PreCondition:     None
    '
    ' Input:            文字数 数値
    '
    ' Output:           ByRef 受信テキスト 文字列
    '
    ' Overview:         バッファに格納した応答の読み込み
    '***********************************************************************************************
    Public Sub 文字受信(ByRef 受信テキスト As String, 文字数 As Integer)
        ' The ByRef parameter shares the module field's name and callers pass that field, so the
        ' text lands there. Each byte read becomes one character through Chr, in order, so 13
        ' bytes give 13 characters. On a timeout Read fails before the loop, and the text stays
        ' empty.
        Dim Index As Integer
        受信テキスト = ""                                       'Initialize

        If ポートは開いているか() = False Then
            Info = "シリアルポートが閉じられています。"
            UpdateInfo()
            UpdateMsg("N")
            Exit Sub
        End If

        Try
            Rs232.Read(文字数)
            For Index = 0 To 文字数 - 1
                受信テキスト = 受信テキスト & Chr(Rs232.InputStream(Index)).ToString
            Next

        Catch ex As Exception
            Info = "このポートからはしばらく待っても応答がありませんでした。"
            UpdateInfo()
            Exit Sub
        End Try
    End Sub

    Public Sub SendCommand(ByVal CmdByte As Byte)
        受信テキスト = ""

        If ProgType = 0 Then
            Info = "プログラマが選択されていません！"
            UpdateInfo()
            UpdateMsg("N")
            Exit Sub

        ElseIf ProgType = W509 Then        'W509 commands
            ' For W509 a command is two echoed bytes: 1 selects command execution, then CmdByte
            ' follows. A wrong echo of either stops with a message that shows CmdByte in hex.
            Send_W509(1)                'ExecCmd
            受信()
            If 受信データ <> 1 Then
                Info = "コマンド送信時の通信エラー！  01h = SendCommand"
                UpdateInfo()
                UpdateMsg("C")
                Exit Sub
            End If

            Send_W509(CmdByte)          'Execute CmdByte
            受信()
            If 受信データ <> CmdByte Then
                Info = "コマンド送信時の通信エラー！ SendCommand(" & Dec2Hex(CmdByte, 2) & "h)"
                UpdateInfo()
                UpdateMsg("C")
                Exit Sub
            End If
        Else
            ' Every other nonzero ProgType, JDM and RCD included, goes to Send_ICSP_Command.
            Send_ICSP_Command(CmdByte)  'LVP, HVP


        End If

    End Sub

    '***********************************************************************************************
    ' Function:         Public Function VddVppOn() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         Vdd、Vpp電圧印加
    '***********************************************************************************************
    Public Function VddVppOn() As Boolean
        ' The power commands are command 0 followed by one echoed parameter: 1 here, 2 in
        ' VppVddOff, 3 in VppVddOn and 4 in VddVppOff. W509Start uses 1 for Vdd1st and 3 for
        ' Vpp1st, and エンド uses 2 for Vdd1st and 4 for Vpp1st, so each algorithm switches off in
        ' the reverse of the order it switched on.
        Send_W509(0)                    'command 00h, ExecCmd
        受信()
        If 受信データ <> 0 Then
            Info = "Communication error(00h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(1)                    'Parameter, Vdd - Vpp On
        受信()
        If 受信データ <> 1 Then
            Info = "Communication error(00h - 01h)."
            UpdateInfo()
            Return False
        End If
        Return True
    End Function

    '***********************************************************************************************
    ' Function:         Public Function VppVddOff() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         Vpp先落とし
    '***********************************************************************************************
    Public Function VppVddOff() As Boolean  'command 00h, ExecCmd
        Send_W509(0)
        受信()
        If 受信データ <> 0 Then
            Info = "Communication error(00h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(2)                    'Parameter, Vdd - Vpp Off
        受信()
        If 受信データ <> 2 Then
            Info = "Communication error(00h - 02h)."
            UpdateInfo()
            Return False
        End If
        Return True
    End Function

    '***********************************************************************************************
    ' Function:         Public Function VppVddOn() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         Vpp、Vdd電圧印加
    '***********************************************************************************************
    Public Function VppVddOn() As Boolean
        Send_W509(0)                    'command 00h, ExecCmd
        受信()
        If 受信データ <> 0 Then
            Info = "Communication error(00h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(3)                    'Parameter, Vpp - Vdd On
        受信()
        If 受信データ <> 3 Then
            Info = "Communication error(00h - 03h)."
            UpdateInfo()
            Return False
        End If
        Return True
    End Function

    '***********************************************************************************************
    ' Function:         Public Function VddVppOff() As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         Vdd先落とし
    '***********************************************************************************************
    Public Function VddVppOff() As Boolean      'command 00h, ExecCmd
        Send_W509(0)
        受信()
        If 受信データ <> 0 Then
            Info = "Communication error(00h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(4)                    'Parameter, Vdd - Vpp Off
        受信()
        If 受信データ <> 4 Then
            Info = "Communication error(00h - 04h)."
            UpdateInfo()
            Return False
        End If
        Return True
    End Function
    '***********************************************************************************************
    ' Function:         Public Function SendData(Byte, Integer) As Boolean
    '
    ' PreCondition:     None
    '
    ' Input:            byte, num Integer
    '                   10進数(Dec)を16進数(Hex)に変換し、
    '                   LSB、MSBの順にW509に送る
    '                   （常に２Byte送る）
    '
    ' Output:           Boolean
    '
    ' Side Effects:     None
    '
    ' Overview:         コマンドと２バイト値の送信
    '***********************************************************************************************
    Public Function SendData(ByVal cmd As Byte, ByVal data As Integer) As Boolean
        Dim SendBuffer As String

        ' Sends command 4, then cmd, then data as two bytes, low byte first, each echoed. Lsb and
        ' Msb are cut from the four-character text of Dec2Hex(data, 4): for 300 with text 012C,
        ' Lsb is &H2C = 44 and Msb is &H01. The module fields keep these values after the call.
        Send_W509(4)                                        'ExecCmd
        受信()
        If 受信データ <> 4 Then
            Info = "Communication error(04h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(cmd)                                      'コマンド送信
        受信()
        If 受信データ <> cmd Then
            Info = "Communication error(04h - data)."
            UpdateInfo()
            Return False
        End If

        SendBuffer = Dec2Hex(data, 4)                       'LSB->MSB で送信
        Lsb = Val("&H" & Mid$(SendBuffer, 3, 2))
        Msb = Val("&H" & Mid$(SendBuffer, 1, 2))

        Send_W509(Lsb)
        受信()
        If 受信データ <> Lsb Then
            Info = "Communication error(04h - LSB)."
            UpdateInfo()
            Return False
        End If

        Send_W509(Msb)
        受信()
        If 受信データ <> Msb Then
            Info = "Communication error(04h - MSB)."
            UpdateInfo()
            Return False
        End If

        Return True

    End Function

    Public Function SendData16(ByVal Command As Byte, _
                               ByVal DataH As Byte, _
                               ByVal DataL As Byte, _
                               ByVal CommandID As Byte, _
                               ByVal WaitT As Byte) As Boolean

        ' Builds a six-byte frame: command, low data byte, high data byte, command ID, wait value,
        ' and a checksum equal to the low eight bits of the sum of the first five. For example, 1,
        ' 2, 3, 4 and 250 add up to 260, and 260 And &HFF is 4.
        Dim x As Integer
        Dim sum As Integer = 0
        Dim Zaagsun() As Byte = New Byte(5) {}    'フォーマット　Header1 = 6Byte

        Zaagsun(0) = Command
        Zaagsun(1) = DataL
        Zaagsun(2) = DataH
        Zaagsun(3) = CommandID
        Zaagsun(4) = WaitT
        Zaagsun(5) = 0

        For x = 0 To 4
            sum = sum + Zaagsun(x)
        Next

        Zaagsun(5) = sum And &HFF

        Send_W509(9)            'ExecCmd
        受信()

        If 受信データ <> 9 Then
            Info = "Communication error(09h)."
            UpdateInfo()
            Return False
        End If

        Try                     'Send the buffer
            For x = 0 To 4
                Send_W509(Zaagsun(x))
            Next

        Catch eX As Exception
            Info = "Communication error(09h - buffer)."
            UpdateInfo()
            Return False
        End Try

        受信()
        ' After command 9 is echoed, only the five fields are sent, with no echo read between
        ' them; the one reply that follows must equal the checksum.
        If 受信データ <> (sum And &HFF) Then
            Info = "Communication error(09h - checksum)."
            UpdateInfo()
            Return False
        End If
        Return True

    End Function

    Public Function TableReadNbyte(ByVal ByteCount As Integer) As Boolean
        Dim Lsb, Msb As Byte, Text As String

        ' These locals hide the module's Lsb and Msb, which stay unchanged. The local Msb takes
        ' characters 3 and 4 of the hex text, the low byte, and is sent first, so the count goes
        ' out low byte first as in SendData: for text 012C, &H2C then &H01. No echo is read for
        ' these two bytes.
        Text = Dec2Hex(ByteCount, 4)
        Msb = Val("&H" & Mid$(Text, 3, 2))
        Lsb = Val("&H" & Mid$(Text, 1, 2))

        Send_W509(12)           'ExecCmd
        受信()
        If 受信データ <> 12 Then
            Info = "Communication error(0Ch)."
            UpdateInfo()
            Return False
        End If

        Send_W509(Msb)          'Parameter
        Send_W509(Lsb)          'Parameter
        Return True
    End Function

    Public Function SetEEPROMAddr(ByVal address As Integer) As Boolean
        Dim Lsb, Msb As Byte, Text As String

        ' Uses the same split and order as TableReadNbyte, again in locals. After command 14 is
        ' echoed, the two address bytes are sent without echoes, and the single reply must equal
        ' their sum: for text 0105, 5 and 1 are sent and the reply must be 6.
        Text = Dec2Hex(address, 4)
        Msb = Val("&H" & Mid$(Text, 3, 2))
        Lsb = Val("&H" & Mid$(Text, 1, 2))

        Send_W509(14)           'ExecCmd
        受信()
        If 受信データ <> 14 Then
            Info = "Communication error(0Eh)."
            UpdateInfo()
            Return False
        End If

        Send_W509(Msb)          'send MSB
        Send_W509(Lsb)          'send LSB

        受信()

        If 受信データ <> Lsb + Msb Then
            Info = "Communication error(0Eh - address)."
            UpdateInfo()
            Return False
        End If
        Return True
    End Function

    Public Function EEReadNbyte(ByVal ByteCount As Integer) As Boolean
        Dim Lsb, Msb As Byte

        ' Sends command 15 followed by the byte count, in the same way as TableReadNbyte: low byte
        ' first, with no echo for the count.
        Dim Text As String = Dec2Hex(ByteCount, 4)
        Msb = Val("&H" & Mid$(Text, 3, 2))
        Lsb = Val("&H" & Mid$(Text, 1, 2))

        Send_W509(15)                                   'ExecCmd
        受信()
        If 受信データ <> 15 Then
            Info = "Communication error(0Fh)."
            UpdateInfo()
            Return False
        End If

        Send_W509(Msb)                                  'send Byte Count MSB
        Send_W509(Lsb)                                  'send Byte Count LSB
        Return True
    End Function

    Public Function EEWrite(ByVal Data As Byte) As Boolean
        ' Sends command 16 and one data byte, each echoed; one call handles one byte.
        Send_W509(16)           'ExecCmd
        受信()
        If 受信データ <> 16 Then
            Info = "Communication error(10h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(Data)             'Parameter
        受信()
        If 受信データ <> Data Then
            Info = "Communication error(10h - data)."
            UpdateInfo()
            Return False
        End If
        Return True
    End Function

    '  *************************************************************************************
    '  関数名     Public Function ReceiveDataP() As Boolean
    '  PreCondition:     なし
    '  入力:      なし
    '  出力:      Boolean
    '  副作用：   Lsb, Msb を更新
    '  概要：     プログラムメモリのデータ受信
    '  *************************************************************************************
    Public Function ReceiveDataP() As Boolean
        ' Reads one word: command 2 with sub-command 4, each echoed, then two reply bytes, low
        ' first. The high byte is masked to the core's word width: core 12 keeps 4 bits, core 14
        ' keeps six and core 16 keeps all eight. For example, a high reply of &HFF on core 14
        ' gives Msb &H3F, so Msb * 256 + Lsb is at most &H3FFF.
        Send_W509(2)
        受信()
        If 受信データ <> 2 Then
            Info = "Communication error(02h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(4)
        受信()
        If 受信データ <> 4 Then
            Info = "Communication error(02h - 04h)."
            UpdateInfo()
            Return False
        End If

        受信()
        Lsb = 受信データ
        受信()
        If Device.Core = 12 Then
            Msb = 受信データ And &HF
        End If

        If Device.Core = 14 Then
            Msb = 受信データ And &H3F
        End If

        If Device.Core = 16 Then
            Msb = 受信データ And &HFF
        End If
        Return True
    End Function

    Public Function ReceiveDataPN(ByVal n As Integer) As Boolean

        ' Sends command 7 with sub-command 4, then the count n as a low and a high byte, each
        ' echoed and left in the module's Lsb and Msb. It reads no data bytes itself.
        Send_W509(7)
        受信()

        If 受信データ <> 7 Then
            Info = "Communication error(07h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(4)
        受信()
        If 受信データ <> 4 Then
            Info = "Communication error(07h - 04h)."
            UpdateInfo()
            Return False
        End If

        Dim Text As String = Dec2Hex(n, 4)
        Lsb = Val("&H" & Mid$(Text, 3, 2))
        Msb = Val("&H" & Mid$(Text, 1, 2))
        Send_W509(Lsb)
        受信()
        ' A wrong echo of the count returns False without setting Info, unlike ReceiveDataDN.
        If 受信データ <> Lsb Then
            Return False
        End If

        Send_W509(Msb)
        受信()
        If 受信データ <> Msb Then
            Return False
        End If
        Return True
    End Function

    Public Function ReceiveDataD() As Boolean

        ' Counterpart of ReceiveDataP, with sub-command 5 and the same masks for the high byte.
        Send_W509(2)
        受信()
        If 受信データ <> 2 Then
            Info = "Communication error(02h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(5)
        受信()
        If 受信データ <> 5 Then
            Info = "Communication error(02h - 05h)."
            UpdateInfo()
            Return False
        End If

        受信()
        Lsb = 受信データ

        受信()
        If Device.Core = 12 Then
            Msb = 受信データ And &HF
        End If

        If Device.Core = 14 Then
            Msb = 受信データ And &H3F
        End If

        If Device.Core = 16 Then
            Msb = 受信データ And &HFF
        End If
        Return True

    End Function

    Public Function ReceiveDataDN(ByVal n As Integer) As Boolean

        ' Counterpart of ReceiveDataPN, with sub-command 5; every wrong echo here also sets Info.
        Send_W509(7)
        受信()
        If 受信データ <> 7 Then
            Info = "Communication error(07h)."
            UpdateInfo()
            Return False
        End If

        Send_W509(5)
        受信()
        If 受信データ <> 5 Then
            Info = "Communication error(07h - 05h)."
            UpdateInfo()
            Return False
        End If

        Dim Text As String = Dec2Hex(n, 4)
        Lsb = Val("&H" & Mid$(Text, 3, 2))
        Msb = Val("&H" & Mid$(Text, 1, 2))

        Send_W509(Lsb)
        受信()
        If 受信データ <> Lsb Then
            Info = "Communication error(07h - LSB)."
            UpdateInfo()
            Return False
        End If

        Send_W509(Msb)
        受信()
        If 受信データ <> Msb Then
            Info = "Communication error(07h - MSB)."
            UpdateInfo()
            Return False
        End If
        Return True
    End Function

    Public Function Receive8(ByVal command As Byte) As Boolean

        ' Sends command 10 followed by the given byte; the reply to that byte is not compared and
        ' stays in 受信データ for the caller.
        Send_W509(10)
        受信()

        If 受信データ <> 10 Then
            Info = "Communication error(0Ah)."
            UpdateInfo()
            Return False
        End If

        Send_W509(command)
        受信()
        Return True

    End Function
    '***********************************************************************************************
    ' Function:         Public  W509Version() As String
    '
    ' PreCondition:     None
    '
    ' Input:            None
    '
    ' Output:           String
    '
    ' Side Effects:     None
    '
    ' Overview:         バージョン情報の入手
    '***********************************************************************************************
    Public Function W509Version() As String

        '
        '   1100600<CR><LF>
        '   order of display    c b a
        '   ハード         Codeの数値
        '   Version number 4桁
        '   order of display    0 6 0
        Dim Index As Integer = 0
        ' Command 0 with parameter 0 asks for the version text. Both echoes are read first, so the
        ' 13 characters that follow are the text alone, and characters 6 to 13 are taken as the
        ' version. 発見 becomes True when W509 is found in the text and False otherwise, and the
        ' firmware label on Main changes only on success.
        W509Version = ""
        Send_W509(0)                    'ExecCmd
        受信()
        If 受信データ <> 0 Then
            Info = "Communication error(00h)."
            UpdateInfo()
            Return ""
        End If

        Send_W509(0)                    'バージョンを調べる
        受信()
        If 受信データ <> 0 Then
            Info = "Communication error(00h-00h)."
            UpdateInfo()
            Return ""                   'Error
        End If

        文字受信(受信テキスト, 13)
        W509Version = "W509"
        Index = InStr(受信テキスト, W509Version, CompareMethod.Binary)
        If Index > 0 Then
            ファームウェアバージョン = Mid$(受信テキスト, 6, 8)
            Info = "ファームウェアは " & ファームウェアバージョン & " です。"
            UpdateInfo()
            Main.LabelFirmWare.Text = ファームウェアバージョン
            発見 = True
            Return ファームウェアバージョン
        Else
            発見 = False
            Return ""
        End If
    End Function

    Public Function W509exist() As Boolean
        Dim Text As String
        Dim Index As Integer

        ' Opens at 38400 if needed and repeats the probe of Writer509を検索 on the current port,
        ' closing the port through 切断 whether or not W509 is found.
        If Not ポートオープン AndAlso 接続(38400) = False Then          ' ポートが開かれなかった
        Else
            Index = 0
            Text = ""

            Send_W509(0)
            受信()
            If 受信データ <> 0 Then
                Info = "Communication error(00h)."
                UpdateInfo()
                Return False
            End If

            Send_W509(0)
            文字受信(受信テキスト, 13)

            Text = "W509"
            Index = InStr(受信テキスト, Text, CompareMethod.Binary)
            If Index > 0 Then
                切断()
                Return True
            Else
                切断()
                Return False
            End If
        End If

    End Function

    '  *************************************************************************************
    '  関数名     Private Sub FTLVP_Send_One_Byte()
    '  *************************************************************************************
    Private Sub FTLVP_Send_One_Byte()

    End Sub

    '  *************************************************************************************
    '  関数定義:   Public Function スタート() As Boolean
    '  PreCondition:   None
    '  Input:      ProgType
    '  Output:     Boolean
    '  Side Effects:   None
    '  Overview:   Decide Algorithm of Start before entering ICSP Mode
    '  *************************************************************************************
    Public Function スタート() As Boolean

        ' ProgType picks the entry routine, whose result is returned. A ProgType of 0 or an unknown
        ' value runs none of them.
        Select Case ProgType
            Case W509
                Return W509Start()         'W509 Entering ICSP Mode
            Case JDM
                Return JDMStart()          'JDM Entering ICSP Mode
            Case RCD
                Return RCDStart()          'RCD Entering ICSP Mode
            Case LVP
                Return LVPStart()          'LVP Entering ICSP Mode
            Case HVP
                Return HVPStart()          'HVP Entering ICSP Mode
        End Select
        Info = "プログラマが指定されていません。"
        UpdateInfo()
        UpdateMsg("N")
        Return False

    End Function

    '*******************************************************************************************
    ' Function:  Public Function W509Start() As Boolean
    '*******************************************************************************************
    Public Function W509Start() As Boolean
        ' Opens at 38400 when closed, turns the status label coral (エンド turns it back to light
        ' green), waits 100 ms and sends the power-up command for Device.Algo. An Algo other than
        ' Vdd1st or Vpp1st sends no command and still returns True.
        If Not ポートオープン Then
            If (接続(38400) = False) Then       ' ポートが開かれなかった
                Return False
            End If
        End If

        Main.StatusProgrammer.BackColor = Color.Coral
        ms(100)

        If (Device.Algo = "Vdd1st") Then    '   W509 commands
            If (VddVppOn() = False) Then
                Info = "an error occurred while entering ICSP mode (W509Start)."
                UpdateInfo()
                UpdateMsg("C")
                Return False
            End If
        End If

        If (Device.Algo = "Vpp1st") Then    '   W509 commands
            If (VppVddOn() = False) Then
                Info = "an error occurred while entering ICSP mode (W509Start)."
                UpdateInfo()
                UpdateMsg("C")
                Return False
            End If
        End If
        Return True
    End Function

    '*******************************************************************************************
    ' Function:  Public Function LVPStart() As Boolean
    '*******************************************************************************************
    Public Function LVPStart() As Boolean
        ' Family PIC18FK sends the same three states as the other families, but writes each state
        ' three times, so every step is held for three output samples instead of one. Family PIC18FJ
        ' uses the key sequence instead.
        Select Case Device.Family
            Case PIC18FK
                ' Opens at 921600 when closed; for LVP, 接続 opens the FTDI device with PinMode, and
                ' FT_Reset then discards anything queued before these samples.
                If Not ポートオープン Then
                    If (接続(921600) = False) Then
                        Return False
                    End If
                End If

                FT_Reset()

                FT_Out_Buffer(0) = _Vdd_On + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _Vdd_On + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _Vdd_On + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(3) = _Vdd_On + _MCLR_Lo + _PGM_Hi + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(4) = _Vdd_On + _MCLR_Lo + _PGM_Hi + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(5) = _Vdd_On + _MCLR_Lo + _PGM_Hi + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(6) = _Vdd_On + _MCLR_Hi + _PGM_Hi + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(7) = _Vdd_On + _MCLR_Hi + _PGM_Hi + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(8) = _Vdd_On + _MCLR_Hi + _PGM_Hi + _Clock_Lo + _Data_Lo

                Write_Data_Bytes(9)

            Case PIC18FJ
                ' Enter_ICSP_Mode_18FJ opens the device itself when it is closed, at 57600 rather
                ' than 921600.
                Enter_ICSP_Mode_18FJ()

            Case Else
                If Not ポートオープン Then
                    If (接続(921600) = False) Then
                        Return False
                    End If
                End If

                FT_Reset()

                ' Each buffer byte is one output sample. Index 0 raises Vdd with PGM, MCLR, clock
                ' and data low, index 1 adds PGM and index 2 adds MCLR. Write_Data_Bytes(3) sends
                ' indexes 0 to 2 in one burst, so PGM rises one sample before MCLR.
                FT_Out_Buffer(0) = _Vdd_On + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _Vdd_On + _MCLR_Lo + _PGM_Hi + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _Vdd_On + _MCLR_Hi + _PGM_Hi + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(3)

        End Select

        Return True

    End Function

    '*******************************************************************************************
    ' Function:  Public Function HVPStart() As Boolean
    '*******************************************************************************************
    Public Function HVPStart() As Boolean
        ' Opens at 1843200 when closed and resets the device. Both orders begin with Vdd and Vpp
        ' off for 20 ms. With the FT_HVP_SignalDef map, Vpp1st sends &H40, waits, then sends &H60
        ' (Vpp on) and &H20 (Vdd on too). Any other Algo sends &H40, waits, then sends &H00 twice
        ' (Vdd on) and &H20 (Vpp added). _HVP_En is 0 in that map, so the HVP switch line stays at
        ' its enabled level.
        If Not ポートオープン Then
            If (接続(1843200) = False) Then
                Return False
            End If
        End If

        FT_Reset()

        If Device.Algo = "Vpp1st" Then

            FT_Out_Buffer(0) = _HVP_En + _Vdd_Off + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
            Write_Data_Bytes(1)
            ms(20)

            FT_Out_Buffer(0) = _HVP_En + _Vdd_Off + _Vpp_On + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
            FT_Out_Buffer(1) = _HVP_En + _Vdd_On + _Vpp_On + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
            Write_Data_Bytes(2)

        Else
            FT_Out_Buffer(0) = _HVP_En + _Vdd_Off + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
            Write_Data_Bytes(1)
            ms(20)                                                                  'MCLR_In must be low for 20ms or more

            FT_Out_Buffer(0) = _HVP_En + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
            FT_Out_Buffer(1) = _HVP_En + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
            FT_Out_Buffer(2) = _HVP_En + _Vdd_On + _Vpp_On + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
            Write_Data_Bytes(3)
        End If
        Return True

    End Function

    '*******************************************************************************************
    ' Function:         Public Function RCDStart() As Boolean
    '
    ' Overview:         デバイスに応じたパターンでICSPモードに入る (RCD)
    '*******************************************************************************************
    Public Function RCDStart() As Boolean
        Dim I As Integer
        ' Opens at 115200 when closed, then picks an entry pattern by Device.Core and, for cores
        ' 12 and 14, by Device.DevName; each pattern is built from the pin setters and ms waits. A
        ' Vpp_Low followed at once by Vpp_High gives a low pulse only as long as the two calls
        ' take. Names are tested in branch order, so a name in several lists takes the first
        ' branch, and a core-14 name in no list ends with the undefined message and False.
        If Not ポートオープン Then
            If (接続(115200) = False) Then                      ' ポートが開かれなかった
                Return False
            End If
        End If

        Try
            If Device.Core = 8 Then

                Clock_Low()                                    ' Place 1byte pattern
                Data_Low()
                Vpp_High()
                ms(10)
                Data_High()
                Clock_High()
            End If

            If Device.Core = 12 Then

                ' Names matching PIC16F* get the pulsed pattern with clock and data high. Any
                ' other core-12 name gets data high, a 100 ms wait, Vpp high for 350 ms and one
                ' short Vpp low pulse.
                If Device.DevName Like "PIC16F*" Then

                    Clock_High()                                ' Place 6byte pattern
                    Data_High()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Clock_Low()
                    Data_Low()
                    Vpp_Low()
                    Vpp_High()

                Else

                    Data_High()
                    ms(100)     'wait 100 milliseconds
                    Vpp_High()
                    ms(350)                                     'wait 350 milliseconds
                    Vpp_Low()
                    Vpp_High()
                End If

                Return True

            End If

            If Device.Core = 14 Then

                If Device.DevName Like "PIC16F84*" Then

                    ' On the first entry the delay is searched from 1 to 100 ms with
                    ' Check560Config. The first delay that reads back the expected value is kept
                    ' in TimingRCD, so later entries skip the search. Each try ends with エンド,
                    ' which closes the port for RCD, and the next pin setter reopens it. If no
                    ' delay works, TimingRCD stays 0, the pattern runs with 0 ms waits and the
                    ' search repeats next time.
                    If TimingRCD = 0 Then                           ' PIC16F84のICSP進入タイミングを検出
                        For I = 1 To 100
                            If Check560Config(I) Then
                                TimingRCD = I
                                Exit For
                            End If
                        Next
                    End If

                    ' Sends five Vpp pulses, each TimingRCD long, with clock and data high, then
                    ' sets clock and data low before the last rise of Vpp.
                    ms(300)                                     ' wait 300 milliseconds
                    Clock_High()                                ' Place 7byte pattern
                    Data_High()
                    Vpp_High()
                    ms(TimingRCD)
                    Vpp_Low()
                    Vpp_High()
                    ms(TimingRCD)
                    Vpp_Low()
                    Vpp_High()
                    ms(TimingRCD)
                    Vpp_Low()
                    Vpp_High()
                    ms(TimingRCD)
                    Vpp_Low()
                    Vpp_High()
                    ms(TimingRCD)
                    Vpp_Low()
                    Clock_Low()
                    Data_Low()
                    Vpp_High()

                    Return True

                ElseIf Device.DevName = "PIC12F609" Or _
                    Device.DevName = "PIC12F615" Or _
                    Device.DevName = "PIC12HV609" Or _
                    Device.DevName = "PIC12HV615" Or _
                    Device.DevName = "PIC16F610" Or _
                    Device.DevName = "PIC16F616" Or _
                    Device.DevName = "PIC16HV610" Or _
                    Device.DevName = "PIC16HV616" Then

                    JDMPowerUpSequence()                        ' P_U_S
                    Return True

                ElseIf Device.DevName = "PIC16F873A" Or _
                        Device.DevName = "PIC16F874A" Or _
                        Device.DevName = "PIC16F876A" Or _
                        Device.DevName = "PIC16F877A" Or _
                        Device.DevName = "PIC16F870" Or _
                        Device.DevName = "PIC16F871" Or _
                        Device.DevName = "PIC16F872" Or _
                        Device.DevName = "PIC16F873" Or _
                        Device.DevName = "PIC16F874" Or _
                        Device.DevName = "PIC16F876" Or _
                        Device.DevName = "PIC16F877" Then

                    JDMPowerUpSequence()                        ' P_U_S
                    Return True

                ElseIf Device.DevName = "PIC12F629" Or _
                        Device.DevName = "PIC12F675" Or _
                        Device.DevName = "PIC16F630" Or _
                        Device.DevName = "PIC16F676" Then

                    ' Vpp is pulsed low five times: four pulses 100 ms apart, then a fifth with
                    ' clock and data set low, leaving Vpp high. Clock and data are not raised
                    ' first in this branch.
                    Vpp_Low()                                       'Place 7byte pattern
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Clock_Low()
                    Data_Low()
                    Vpp_Low()
                    Vpp_High()
                    Return True

                ElseIf Device.DevName = "PIC12F635" Or _
                        Device.DevName = "PIC12F683" Or _
                        Device.DevName = "PIC12F609" Or _
                        Device.DevName = "PIC12F615" Or _
                        Device.DevName = "PIC16F610" Or _
                        Device.DevName = "PIC16F616" Or _
                        Device.DevName = "PIC16F636" Or _
                        Device.DevName = "PIC16F639" Or _
                        Device.DevName = "PIC16F690" Or _
                        Device.DevName Like "PIC16F68*" Or _
                        Device.DevName = "PIC16F631" Or _
                        Device.DevName = "PIC16F677" Then

                    JDMPowerUpSequence()                        ' P_U_S
                    Return True

                ElseIf Device.DevName = "PIC16F627" Or _
                        Device.DevName = "PIC16F628" Then

                    ' Only Vpp is driven here: after 100 ms it is held high for 350 ms, then given
                    ' one short low pulse, while clock and data keep their previous levels.
                    ms(100)
                    Vpp_High()
                    ms(350)
                    Vpp_Low()
                    Vpp_High()
                    Return True

                ElseIf Device.DevName = "PIC16F627A" Or _
                        Device.DevName = "PIC16F628A" Or _
                        Device.DevName = "PIC16F648A" Then

                    Vpp_Low()                                   ' start pattern RCD

                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Clock_Low()
                    Data_Low()
                    Vpp_Low()
                    Vpp_High()
                    Return True

                ElseIf Device.DevName = "PIC16F716" Or _
                        Device.DevName Like "PIC16F7*" Or _
                        Device.DevName Like "PIC16F7?7" Then

                    Vpp_Low()                                       'Place 7byte pattern
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Clock_Low()
                    Data_Low()
                    Vpp_Low()
                    Vpp_High()
                    Return True

                ElseIf Device.DevName = "PIC16F87" Or _
                        Device.DevName = "PIC16F88" Or _
                        Device.DevName Like "PIC16F88*" Then

                    Clock_High()                                    ' Place 6byte pattern
                    Data_High()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Vpp_Low()
                    Vpp_High()
                    ms(100)
                    Clock_Low()
                    Data_Low()
                    Vpp_Low()
                    Vpp_High()
                    Return True

                ElseIf Device.DevName = "PIC16F818" Or _
                        Device.DevName = "PIC16F819" Then

                    ' Holds Vpp high for one 500 ms period with clock and data high, then sets Vpp
                    ' low, clock and data low, and Vpp high again.
                    Clock_High()                                    ' Place 2byte pattern
                    Data_High()
                    Vpp_High()
                    ms(500)
                    Vpp_Low()
                    Clock_Low()
                    Data_Low()
                    Vpp_High()
                    Return True

                ElseIf Device.DevName Like "PIC16F91*" Or _
                    Device.DevName = "PIC16F946" Then
                    JDMPowerUpSequence()                                'P_U_S
                    Return True

                End If
            End If

            If Device.Core = 16 Then

                ms(350)                                             ' wait 350ms
                JDMPowerUpSequence()                                ' Place P_U_S
                Return True
            End If

            Info = Device.DevName & " undefined in RCDStart"
            UpdateInfo()
            Return False
        Catch eX As Exception
            ' Any exception from a setter or wait is reported and turns into False.
            Info = "Error at Starting RCD"
            UpdateInfo()
            Return False
        End Try
    End Function

    '*******************************************************************************************
    ' Function:         Public Function JDMStart() As Boolean
    '
    ' Overview:         デバイスに応じたパターンでICSPモードに入る (JDM)
    '*******************************************************************************************
    Public Function JDMStart() As Boolean
        ' Opens at 115200 when closed and sends the entry pattern for Device.Core through the pin
        ' setters; the timing is the ms waits plus the time the calls themselves take.
        If Not ポートオープン Then
            If (接続(115200) = False) Then
                Return False
            End If
        End If

        Try
            ' Core 24 and core 16 (except family PIC18FJ) share JDMPowerUpSequence. A core not listed
            ' sends nothing and still returns True.
            Select Case Device.Core

                Case 8                                              'Single Special Sequence for every family of 8 core
                    ' Core 8: clock and data go low, Vpp goes high, and 10 ms later data and clock
                    ' are raised; no Vpp pulse is sent for this core.
                    Clock_Low()                                     ' Place 1byte pattern
                    Data_Low()
                    Vpp_High()
                    ms(10)
                    Data_High()
                    Clock_High()

                Case 12
                    ' Core 12: all three lines go high with Vpp held for 350 ms, then clock and
                    ' data drop, and 20 ms later one short Vpp low pulse is followed by 20 ms of
                    ' settling.
                    Clock_High()                                    'Place 10byte pattern
                    Data_High()
                    Vpp_High()
                    ms(350)
                    Clock_Low()
                    Data_Low()
                    ms(20)
                    Vpp_Low()
                    Vpp_High()
                    ms(20)

                Case 14

                    Select Case Device.DevName

                        Case "PIC12F609", _
                            "PIC12F615", _
                            "PIC16F610", _
                            "PIC16F616", _
                            "PIC16F636", _
                            "PIC16F639", _
                            "PIC16F631", _
                            "PIC16F677", _
                            "PIC16F684", _
                            "PIC16F685", _
                            "PIC16F687", _
                            "PIC16F688", _
                            "PIC16F689", _
                            "PIC16F690"

                            ' Vpp is held high for 700 ms as two 350 ms waits, then dropped. Clock
                            ' and data then go low, and Vpp rises, pulses low once and rises
                            ' again.
                            Vpp_High()
                            ms(350)
                            ms(350)
                            Vpp_Low()
                            Clock_Low()
                            Data_Low()
                            Vpp_High()
                            Vpp_Low()
                            Vpp_High()

                        Case "PIC12F635", "PIC12F683"           'P_U_S

                            JDMPowerUpSequence()
                            Exit Select

                        Case Else

                            JDMPowerUpSequence()                'P_U_S

                    End Select

                Case 16

                    ' Family PIC18FJ uses the key entry instead of the plain power-up sequence.
                    If Device.Family = PIC18FJ Then
                        Enter_ICSP_Mode_18FJ()
                    Else
                        JDMPowerUpSequence()                    'P_U_S
                    End If

                Case 24

                    JDMPowerUpSequence()                    'P_U_S

            End Select
            Return True

        Catch eX As Exception
            Info = "Error at Starting JDM"
            UpdateInfo()
            Return False
        End Try
    End Function

    '*******************************************************************************************
    ' Private Sub JDMPowerUpSequence()
    '*******************************************************************************************
    Private Sub JDMPowerUpSequence()

        ' Raises clock, data and Vpp for 350 ms, drops clock and data, and after 20 ms pulses Vpp
        ' low six times. Pulses 1 and 2 come back to back; pulses 3, 4 and 5 each have 100 ms
        ' before them and 100 ms follow the fifth. Pulse 6 comes with clock and data set low again
        ' and leaves Vpp high.
        Clock_High()                                    ' Place 7byte pattern
        Data_High()
        Vpp_High()
        ms(350)
        Clock_Low()
        Data_Low()
        ms(20)
        Vpp_Low()
        Vpp_High()
        Vpp_Low()
        Vpp_High()
        ms(100)
        Vpp_Low()
        Vpp_High()
        ms(100)
        Vpp_Low()
        Vpp_High()
        ms(100)
        Vpp_Low()
        Vpp_High()
        ms(100)                                         'Now place 2byte pattern at bottom
        Clock_Low()
        Data_Low()
        Vpp_Low()
        Vpp_High()
    End Sub

    '*******************************************************************************************
    ' Private Function Enter_ICSP_Mode_18FJ() As Boolean
    '*******************************************************************************************
    Private Function Enter_ICSP_Mode_18FJ() As Boolean
        Dim I As Integer
        Dim D As Integer
        Dim Text As String

        ' Sends the 32-bit entry key in the form each programmer kind needs: JDM sends it bit by
        ' bit on the serial lines at 115200, and LVP and HVP build whole sample patterns in
        ' FT_Out_Buffer and write them in bursts. Any other ProgType sends nothing and returns
        ' True.
        Select Case ProgType

            Case JDM

                If Not ポートオープン Then
                    If (接続(115200) = False) Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.Coral

                Clock_High()                                    ' Place 7byte pattern
                Vpp_High()
                ms(350)
                Clock_Low()
                Data_Low()
                ms(20)
                Vpp_Low()

                D = &H4D434850                                ' Format of four ASCII key characters
                For I = 31 To 0 Step -1                        ' "MCHP" = 4D434850
                    If (D And (2 ^ I)) = 2 ^ I Then
                        Data_High()
                        Clock_High()
                        Clock_Low()
                    Else
                        Data_Low()
                        Clock_High()
                        Clock_Low()
                    End If
                Next

                ' Vpp rises again only after the last key bit.
                Vpp_High()

            Case LVP
                If Not ポートオープン Then
                    ' LVP opens at 57600 here, unlike the 921600 that LVPStart uses.
                    If (接続(57600) = False) Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.Coral

                Text = "01001101010000110100100001010000"

                FT_Reset()

                ' Indexes 0 to 2 give MCLR a one-sample high pulse between two low samples before
                ' the key begins at index 3.
                FT_Out_Buffer(0) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo         ' Place 133byte pattern
                FT_Out_Buffer(1) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo

                For I = 0 To 31
                    If Mid(Text, I + 1, 1) = "1" Then
                        ' Each bit takes four samples: data set with clock low, clock high for two
                        ' samples, then clock and data low. Bit I = 31 ends at index 130, just
                        ' before the tail at 131.
                        FT_Out_Buffer(I * 4 + 3) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Hi
                        FT_Out_Buffer(I * 4 + 4) = _MCLR_Lo + _PGM_Lo + _Clock_Hi + _Data_Hi
                        FT_Out_Buffer(I * 4 + 5) = _MCLR_Lo + _PGM_Lo + _Clock_Hi + _Data_Hi
                        FT_Out_Buffer(I * 4 + 6) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                    Else
                        ' A 0 bit has the same clock shape with data low in all four samples; for
                        ' I = 0 that fills indexes 3 to 6.
                        FT_Out_Buffer(I * 4 + 3) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                        FT_Out_Buffer(I * 4 + 4) = _MCLR_Lo + _PGM_Lo + _Clock_Hi + _Data_Lo
                        FT_Out_Buffer(I * 4 + 5) = _MCLR_Lo + _PGM_Lo + _Clock_Hi + _Data_Lo
                        FT_Out_Buffer(I * 4 + 6) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                    End If
                Next

                FT_Out_Buffer(131) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo       ' Place at buffer bottom 2byte pattern
                FT_Out_Buffer(132) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo

                ' Sends samples 0 to 132.
                Write_Data_Bytes(133)

                ' After 30 ms, five more clock pulses of four samples each follow with MCLR high
                ' and data low, filling indexes 0 to 19, hence 20 bytes.
                ms(30)
                For I = 0 To 4
                    FT_Out_Buffer(4 * I) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                    FT_Out_Buffer(4 * I + 1) = _MCLR_Hi + _PGM_Lo + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer(4 * I + 2) = _MCLR_Hi + _PGM_Lo + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer(4 * I + 3) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                Next

                Write_Data_Bytes(20)

            Case HVP
                If Not ポートオープン Then
                    If (接続(1843200) = False) Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.Coral

                ' Uses the same key layout as LVP, but every sample also carries _HVP_Dis and Vdd
                ' on, and MCLR stays high through the key. Vpp is raised only in the one-sample
                ' pulse at index 1, after Vdd has been on for 10 ms.
                Text = "01001101010000110100100001010000"

                FT_Reset()

                FT_Out_Buffer(0) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                Write_Data_Bytes(1)

                ms(10)

                FT_Out_Buffer(0) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _HVP_Dis + _Vdd_On + _Vpp_On + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo

                For I = 0 To 31
                    If Mid(Text, I + 1, 1) = "1" Then
                        FT_Out_Buffer(I * 4 + 3) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Hi
                        FT_Out_Buffer(I * 4 + 4) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Hi + _Data_Hi
                        FT_Out_Buffer(I * 4 + 5) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Hi + _Data_Hi
                        FT_Out_Buffer(I * 4 + 6) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                    Else
                        FT_Out_Buffer(I * 4 + 3) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                        FT_Out_Buffer(I * 4 + 4) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Hi + _Data_Lo
                        FT_Out_Buffer(I * 4 + 5) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Hi + _Data_Lo
                        FT_Out_Buffer(I * 4 + 6) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                    End If
                Next

                ' Only index 131 follows the key here, so 132 samples (indexes 0 to 131) are sent,
                ' one fewer than for LVP.
                FT_Out_Buffer(131) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo

                Write_Data_Bytes(132)

                ms(30)
                For I = 0 To 4
                    FT_Out_Buffer(4 * I) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                    FT_Out_Buffer(4 * I + 1) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer(4 * I + 2) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Hi + _Data_Lo
                    FT_Out_Buffer(4 * I + 3) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                Next

                Write_Data_Bytes(20)

        End Select

        Return True
    End Function

    Private Function Exit_ICSP_Mode_18FJ() As Boolean

        Select Case ProgType
            Case JDM
                If Not ポートオープン Then
                    If (接続(115200) = False) Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen

                Clock_Low()                                    ' Place 3byte pattern
                Data_Low()
                Vpp_Low()

            Case LVP

                If Not ポートオープン Then
                    If (接続(921600) = False) Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen

                FT_Out_Buffer(0) = _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo         ' Place 3byte pattern
                FT_Out_Buffer(1) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo

                Write_Data_Bytes(3)
                Set_USB_Device_Bit_Mode(&H0, &H4)
                FT_Device_Close()
                ms(100)

            Case HVP
                If Not ポートオープン Then
                    If (接続(1843200) = False) Then
                        Return False
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen

                FT_Out_Buffer(0) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo         ' Place 3byte pattern
                FT_Out_Buffer(1) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo

                Write_Data_Bytes(3)

                Set_USB_Device_Bit_Mode(&H0, &H4)
                FT_Device_Close()

            Case Else
                Return False
        End Select

        Return True

    End Function

    Public Sub エンド()
        ' Leaves ICSP mode for the current ProgType and closes the connection. W509 uses its
        ' power-off command and 切断, JDM drops all three lines, RCD drops only Vpp, and LVP and HVP
        ' write a short pattern and call FT_Device_Close. Each branch first opens a closed port at
        ' 38400, 115200 or 1843200 and returns silently if that fails; ProgType 0 does nothing.
        Dim ErrInfo As String
        ErrInfo = "an error occurred while exiting ICSP mode ("

        Select Case ProgType
            Case W509

                If Not ポートオープン Then
                    If (接続(38400) = False) Then                                           '  ポートが開かれなかった
                        Exit Sub
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen

                If (Device.Algo = "Vdd1st") Then
                    If VppVddOff() = False Then
                        Info = ErrInfo & "W509).": UpdateInfo()
                    End If
                End If

                If (Device.Algo = "Vpp1st") Then
                    If VddVppOff() = False Then
                        Info = ErrInfo & "W509).": UpdateInfo()
                    End If
                End If

                ' The port is closed 10 ms after the power command. Names matching PIC18F??20,
                ' where each ? is one character, wait an extra 100 ms before the common 100 ms.
                ms(10)
                切断()
                If Device.DevName Like "PIC18F??20" Then
                    ms(100)
                End If
                ms(100)

            Case JDM
                If Not ポートオープン Then
                    If (接続(115200) = False) Then                                          '  ポートが開かれなかった
                        Exit Sub
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen
                ' Clock, data and Vpp are dropped in that order, and the port is closed 10 ms
                ' later.
                Clock_Low()
                Data_Low()
                Vpp_Low()
                ms(10)
                切断()

            Case RCD
                If Not ポートオープン Then
                    If (接続(115200) = False) Then                                          '  ポートが開かれなかった
                        Exit Sub
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen

                ' RCD drops only Vpp before closing.
                Vpp_Low()
                ms(10)
                切断()

            Case LVP
                If Not ポートオープン Then
                    If (接続(1843200) = False) Then                                         '  ポートが開かれなかった
                        Exit Sub
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen

                FT_Reset()

                ' PGM is lowered one sample after the start of the pattern, with MCLR already low,
                ' and the final state is held for one more sample. After FT_Device_Close, 10 ms
                ' pass before a following LVPStart.
                FT_Out_Buffer(0) = _MCLR_Lo + _PGM_Hi + _Clock_Lo + _Data_Lo         ' Place 3byte pattern
                FT_Out_Buffer(1) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo

                Write_Data_Bytes(3)
                FT_Device_Close()
                ms(10)                                                                  'LVPStartに向けて

            Case HVP
                If Not ポートオープン Then
                    If (接続(1843200) = False) Then                                         '  ポートが開かれなかった
                        Exit Sub
                    End If
                End If
                Main.StatusProgrammer.BackColor = Color.LightGreen

                FT_Reset()

                ' With the FT_HVP_SignalDef map the four samples are &H20, &H80, &HC0 and &HC8:
                ' Vpp and the HVP switch go off first, then Vdd, and then MCLR is pulled low.
                FT_Out_Buffer(0) = _HVP_En + _Vdd_On + _Vpp_On + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(1) = _HVP_Dis + _Vdd_On + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(2) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Hi + _PGM_Lo + _Clock_Lo + _Data_Lo
                FT_Out_Buffer(3) = _HVP_Dis + _Vdd_Off + _Vpp_Off + _MCLR_Lo + _PGM_Lo + _Clock_Lo + _Data_Lo

                Write_Data_Bytes(4)
                FT_Device_Close()
                ms(10)                                                                  'HVPStartに向けて

        End Select
    End Sub

    Public Function Check560Config(ByVal Timing As Integer) As Boolean
        ' Tries one entry delay: five Vpp pulses Timing ms long with clock and data high, then
        ' clock and data low and Vpp high, then CommandLoadConfig(0). It then calls
        ' CommandReadProg seven times, with CommandIncrement after each of the first six, so the
        ' word checked at I = 6 is six addresses past the start. Msb * 256 + Lsb, masked with
        ' Device.DeviceIDmask, must equal &H560; for example, Msb &H05 and Lsb &H60 give &H500 +
        ' &H60 = &H560. Every outcome of that check ends with エンド.
        Dim I As Integer, D As Integer

        Clock_High()                                    ' Place 7byte pattern
        Data_High()
        Vpp_High()
        PICProg4U.Timing.ms(Timing)
        Vpp_Low()

        Vpp_High()
        PICProg4U.Timing.ms(Timing)
        Vpp_Low()

        Vpp_High()
        PICProg4U.Timing.ms(Timing)
        Vpp_Low()

        Vpp_High()
        PICProg4U.Timing.ms(Timing)
        Vpp_Low()

        Vpp_High()
        PICProg4U.Timing.ms(Timing)
        Vpp_Low()

        Clock_Low()
        Data_Low()
        Vpp_High()

        If CommandLoadConfig(&H0) = False Then Return False                '  Cmd-0

        For I = 0 To 6
            CommandReadProg()

            If I = 6 Then
                D = Msb * 256 + Lsb
                D = D And Device.DeviceIDmask

                If D <> &H560 Then
                    エンド()
                    Return False
                Else
                    エンド()
                    Return True
                End If
            End If

            If CommandIncrement() = False Then
                Info = "Incrementing PC error.": UpdateInfo()
                Return False
            End If
        Next

        エンド()

    End Function

    Public Sub test()               ' 起動と同時にCOMポートを開かないようにせよ
        ' Opens at 115200 when closed, raises Txd and reports the Ri line in a message box, then
        ' closes the port through 切断 and once more with Rs232.Close.
        If Not ポートオープン Then
            If 接続(115200) = False Then
                Exit Sub
            End If
        End If
        Rs232.Txd = True
        If Rs232.Ri Then
            MsgBox("Rs232.Ri=True！")
            ポートオープン = False
            切断()
        Else
            MsgBox("Rs232.Ri=False！")
            切断()

        End If

        Rs232.Close()
        ポートオープン = False
    End Sub

End Module
End Namespace
