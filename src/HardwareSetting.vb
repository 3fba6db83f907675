' Maps each of eight port bits to a programmer signal and stores the result as bit masks in the
' shared Writer fields. Every row's combo box and Inv check box call BitDefine with that row's
' mask, so Writer changes the moment a row changes, not when OK is pressed. Choosing a programmer
' in ComboBoxWriter clears Writer's pin map, relabels the rows, and sets each row, whose events
' fill Writer again. It then disables the row controls. The search and connect buttons list serial
' port names, call Writer.ＪＤＭを検索 and show Language.Info.
Namespace PICProg4U
Public Class HardwareSetting
    Private fn0 As Byte
    Private fn1 As Byte
    Private fn2 As Byte
    Private fn3 As Byte
    Private fn4 As Byte
    Private fn5 As Byte
    Private fn6 As Byte
    Private fn7 As Byte

    Dim ポート数 As Integer
    Dim ポート名(255) As String
    Dim 検出ポート名 As String ' シリアルポートの閲覧を行なう際に、作業用に使用するポート名
    Dim ポート番号 As Integer
    Dim 接続ポート名 As String
    Dim 接続ポート番号 As Integer

    ''' <summary>
    ''' Only Programmer values 3, 4 and 5 pick a preset; for 1, 2 or any other value the selection
    ''' is left as designed. Assigning SelectedItem raises ComboBoxWriter_SelectedIndexChanged when
    ''' the index changes, so opening the dialog can also rewrite Writer's pin map and lock the
    ''' rows.
    ''' </summary>
    Private Sub dialog3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case Writer.Programmer
            Case 1 'NA
            Case 2 'NA
            Case 3 'JDM
                ComboBoxWriter.SelectedItem = "JDM Programmer"
            Case 4 'RCD
                ComboBoxWriter.SelectedItem = "RCD Programmer"
            Case 5 'ICSP
                ComboBoxWriter.SelectedItem = "LVP-245"
        End Select

    End Sub

    ' OKボタンがクリックされたときの処理
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The rows have already written their masks into Writer, so OK only closes the dialog with
        ' a result the caller can read.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ' キャンセルボタンがクリックされたときの処理
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel does not restore Writer's earlier masks; any row change made while the dialog was
        ' open stays in effect.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The mask of row n is 2^n. Here row 0 gives 1, and CB7 gives 128. A change of the selection
    ''' or of the row's Inv box defines the row again.
    ''' </summary>
    Private Sub CB0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB0.SelectedIndexChanged, Inv0.CheckedChanged
        Dim SelectedIndex As String
        SelectedIndex = CB0.SelectedItem

        If Inv0.CheckState = CheckState.Checked Then
            BitDefine(SelectedIndex, 1, True)
        Else
            BitDefine(SelectedIndex, 1, False)
        End If
    End Sub

    ''' <summary>
    ''' Row 1 uses mask 2; rows 2 to 7 follow the same pattern with masks 4, 8, 16, 32, 64 and 128.
    ''' </summary>
    Private Sub CB1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB1.SelectedIndexChanged, Inv1.CheckedChanged
        Dim SelectedIndex As String
        SelectedIndex = CB1.SelectedItem

        If Inv1.CheckState = CheckState.Checked Then
            BitDefine(SelectedIndex, 2, True)
        Else
            BitDefine(SelectedIndex, 2, False)
        End If
    End Sub

    Private Sub CB2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB2.SelectedIndexChanged, Inv2.CheckedChanged
        Dim SelectedIndex As String
        SelectedIndex = CB2.SelectedItem

        If Inv2.CheckState = CheckState.Checked Then
            BitDefine(SelectedIndex, 4, True)
        Else
            BitDefine(SelectedIndex, 4, False)
        End If
    End Sub

    Private Sub CB3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB3.SelectedIndexChanged, Inv3.CheckedChanged
        Dim SelectedIndex As String
        SelectedIndex = CB3.SelectedItem

        If Inv3.CheckState = CheckState.Checked Then
            BitDefine(SelectedIndex, 8, True)
        Else
            BitDefine(SelectedIndex, 8, False)
        End If
    End Sub

    Private Sub CB4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB4.SelectedIndexChanged, Inv4.CheckedChanged
        Dim SelectedIndex As String
        SelectedIndex = CB4.SelectedItem

        If Inv4.CheckState = CheckState.Checked Then
            BitDefine(SelectedIndex, 16, True)
        Else
            BitDefine(SelectedIndex, 16, False)
        End If
    End Sub

    Private Sub CB5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB5.SelectedIndexChanged, Inv5.CheckedChanged
        Dim SelectedIndex As String
        SelectedIndex = CB5.SelectedItem

        If Inv5.CheckState = CheckState.Checked Then
            BitDefine(SelectedIndex, 32, True)
        Else
            BitDefine(SelectedIndex, 32, False)
        End If
    End Sub

    Private Sub CB6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB6.SelectedIndexChanged, Inv6.CheckedChanged
        Dim SelectedIndex As String
        SelectedIndex = CB6.SelectedItem

        If Inv6.CheckState = CheckState.Checked Then
            BitDefine(SelectedIndex, 64, True)
        Else
            BitDefine(SelectedIndex, 64, False)
        End If
    End Sub

    Private Sub CB7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB7.SelectedIndexChanged, Inv7.CheckedChanged
        Dim SelectedIndex As String
        SelectedIndex = CB7.SelectedItem

        If Inv7.CheckState = CheckState.Checked Then
            BitDefine(SelectedIndex, 128, True)
        Else
            BitDefine(SelectedIndex, 128, False)
        End If
    End Sub

    Private Sub BitDefine(ByVal SelectedIndex As String, ByVal BitValue As Byte, ByVal Inverted As Boolean)
        ' The rows pass the item text. "Serial Data In" is the line to the chip (_Data_…), "Serial
        ' Data Out" the line from it (_Data_Out_…), "Serial Data( Bi-Dir. )" both; any other text is -1.
        Dim Item As String = SelectedIndex
        ' Any text starting with "Serial Data" collapses to index 1, so the In, Out and Bi-Dir.
        ' entries share one case; "Undefined" gives 6, and text not in the list gives -1. The
        ' index is stored back into the String parameter, and the Case tests below compare that
        ' text as a number. Example: "Serial Data Out" gives 1 and "Vdd" gives 5.
        SelectedIndex = Array.IndexOf({"Serial Clock", "Serial Data", "Vpp", "PGM", "MCLR", "Vdd", "Undefined"}, If(Item Like "Serial Data*", "Serial Data", Item))
        ' Inverted rows put the mask in the Lo/Off field and zero in the Hi/On field; the Else
        ' branch does the reverse. This method always leaves one field of a pair at zero.
        ' Assigning a signal to another row overwrites its pair rather than adding bits to it.
        If Inverted = True Then
            Select Case SelectedIndex
                Case 0 'Clock
                    Writer._Clock_Hi = 0
                    Writer._Clock_Lo = BitValue
                Case 1 'Data (In/Out)
                    ' In the single-line If form, the statement after the colon belongs to the
                    ' Then part, so both fields of a pair are set or neither is. "Serial Data Out"
                    ' skips this line, "Serial Data In" skips the next one, and "Serial Data(
                    ' Bi-Dir. )" sets both pairs to the same mask.
                    If Item <> "Serial Data Out" Then Writer._Data_Hi = 0 : Writer._Data_Lo = BitValue
                    If Item <> "Serial Data In" Then Writer._Data_Out_Hi = 0 : Writer._Data_Out_Lo = BitValue
                Case 2 'Vpp
                    Writer._Vpp_On = 0
                    Writer._Vpp_Off = BitValue
                Case 3 'PGM
                    Writer._PGM_Hi = 0
                    Writer._PGM_Lo = BitValue
                Case 4 'MCLR
                    Writer._MCLR_Hi = 0
                    Writer._MCLR_Lo = BitValue
                Case 5 'Vdd
                    Writer._Vdd_On = 0
                    Writer._Vdd_Off = BitValue
                Case 6 '未使用
                    ' Every row set to "Undefined" lands in this case, so Undefined1 keeps the
                    ' value from whichever such row was defined last. Inverted rows store their
                    ' mask here, and non-inverted rows store zero.
                    Writer.Undefined1 = BitValue
                Case 7 '未使用
                    Writer.Undefined2 = BitValue
                Case 8 '未使用
                    Writer.Undefined3 = BitValue
                Case 9 '未使用
                    Writer.Undefined4 = BitValue
                Case -1
                    ' The row's text was outside the list, so no Writer field changes for it.
                    MsgBox("Invalid Value!", MsgBoxStyle.Exclamation)
            End Select
        Else
            Select Case SelectedIndex
                Case 0 'Clock
                    Writer._Clock_Hi = BitValue
                    Writer._Clock_Lo = 0
                Case 1 'Data (In/Out)
                    ' Example: the serial preset's row 3 is "Serial Data Out" with mask 8 and Inv
                    ' clear. It skips this line, and the next line sets _Data_Out_Hi = 8 and
                    ' _Data_Out_Lo = 0.
                    If Item <> "Serial Data Out" Then Writer._Data_Hi = BitValue : Writer._Data_Lo = 0
                    If Item <> "Serial Data In" Then Writer._Data_Out_Hi = BitValue : Writer._Data_Out_Lo = 0
                Case 2 'Vpp
                    Writer._Vpp_On = BitValue
                    Writer._Vpp_Off = 0
                Case 3 'PGM
                    Writer._PGM_Hi = BitValue
                    Writer._PGM_Lo = 0
                Case 4 'MCLR
                    Writer._MCLR_Hi = BitValue
                    Writer._MCLR_Lo = 0
                Case 5 'Vdd
                    Writer._Vdd_On = BitValue
                    Writer._Vdd_Off = 0
                Case 6 '未使用
                    Writer.Undefined1 = 0
                Case 7 '未使用
                    Writer.Undefined2 = 0
                Case 8 '未使用
                    Writer.Undefined3 = 0
                Case 9 '未使用
                    Writer.Undefined4 = 0
                Case -1
                    MsgBox("Invalid Value!", MsgBoxStyle.Exclamation)
            End Select
        End If
    End Sub

#Region "物理ポートの検索"
    ''' <summary>
    ''' Only the two serial-port programmers have a search. LVP-245 and picburn match a Case but do
    ''' nothing, and any other text falls through.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim T As String = ComboBoxWriter.SelectedItem
        Select Case T
            Case "JDM Programmer"
                SearchCOMPort()
            Case "RCD Programmer"
                SearchCOMPort()
            Case "LVP-245"
            Case "picburn"
        End Select
    End Sub

    ''' <summary>
    ''' Fills cbComN with every name SerialPortNames reports, without testing the ports, then calls
    ''' Writer.ＪＤＭを検索 and shows Language.Info. ポート検索 below also checks each port with
    ''' Writer.IsModem.
    ''' </summary>
    Private Sub SearchCOMPort()
        cbComN.Items.Clear()
        Dim PortName As String
        For Each PortName In My.Computer.Ports.SerialPortNames
            cbComN.Items.Add(PortName)
        Next

        Writer.ＪＤＭを検索()
        MsgBox(Language.Info)
    End Sub

#End Region

#Region "ポートの選択・接続"
    ''' <summary>
    ''' ポート検索 runs first, and all its message boxes appear before Writer.ＪＤＭを検索 is called. When
    ''' there is no port, ポート検索 returns early, but ＪＤＭを検索 and the Language.Info message still
    ''' follow.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ポート検索()
        Writer.ＪＤＭを検索()
        MsgBox(Language.Info)
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
    End Sub

    Public Sub ポート検索()
        Try
            Dim 連番 As Integer
            cbComN.Items.Clear()
            ポート数 = My.Computer.Ports.SerialPortNames.Count
            MsgBox("このコンピュータには合計" & ポート数 & "個のシリアルポートがあります。")
            ' With zero ports, cbComN has already been cleared above and stays empty, while ポート名
            ' keeps whatever names an earlier call stored.
            If ポート数 < 1 Then
                Exit Sub ' ポートが無ければ打ち切りです
            End If


            cbComN.Items.Clear()
            cbComN.Text = ""

            ' 連番 runs from 0 to ポート数 - 1, and the same index addresses ポート名, whose slots are 0 to
            ' 255. Each port raises one message box. When Writer.IsModem reports the port in use,
            ' a warning is shown and Language.UpdateInfo is called; otherwise a note says the port
            ' is valid. After the loop, 検出ポート名 holds the last port's name.
            For 連番 = 0 To ポート数 - 1 Step 1
                cbComN.Items.Add(My.Computer.Ports.SerialPortNames.Item(連番))
                ポート名(連番) = My.Computer.Ports.SerialPortNames.Item(連番).ToString


                'シリアルポートの開放テスト
                'ポートを使用しているかを調べる
                'TRUE=使用中、FALSE=開放中
                If Writer.IsModem(ポート名(連番)) Then
                    検出ポート名 = ポート名(連番)
                    MsgBox(検出ポート名 & "はモデムあるいは他のデバイスが使用しています。", MsgBoxStyle.Exclamation)
                    Language.UpdateInfo()
                Else

                    検出ポート名 = ポート名(連番)
                    MsgBox(検出ポート名 & "は有効です。", MsgBoxStyle.Information)

                End If
            Next 連番
        Catch ex As Exception
            ' An exception from listing or testing ports ends the loop; ports already added stay
            ' in cbComN.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Exit Sub

    End Sub

#End Region

    Private Sub ComboBoxWriter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxWriter.SelectedIndexChanged
        Dim T As String = ComboBoxWriter.SelectedItem
        ' A preset is the whole map: lines it leaves out must not keep an earlier map's bits.
        Writer.ピン定義消去()
        ' JDM and RCD share one serial-line map. Text outside these four cases leaves Writer's map
        ' cleared and the rows unchanged.
        Select Case T
            Case "JDM Programmer"
                SetSerialPortPinName()
                ShadowPinName()
            Case "RCD Programmer"
                SetSerialPortPinName()
                ShadowPinName()
            Case "LVP-245"
                SetLVP245PinName()
                ShadowPinName()
            Case "picburn"
                SetpicburnPinName()
                ShadowPinName()
        End Select
    End Sub

    ''' <summary>
    ''' The labels name serial connector signals for rows 0 to 7. With masks 1 to 128, the resulting
    ''' map is Vpp = 4 (row 2), Serial Data Out = 8 (row 3), Serial Clock = 32 (row 5) and Serial
    ''' Data In = 64 (row 6), all active high.
    ''' </summary>
    Private Sub SetSerialPortPinName()
        LB0.Text = "DCD"
        LB1.Text = "RxD"
        LB2.Text = "TxD"
        LB3.Text = "DTR"
        LB4.Text = "DSR"
        LB5.Text = "RTS"
        LB6.Text = "CTS"
        LB7.Text = "RI"
        ' Each SelectedItem assignment raises the matching CBn_SelectedIndexChanged only if the
        ' index really changes; each Inv value set below defines its row again. "Undefined" occurs
        ' several times in the list, and assigning by text selects its first occurrence, which is
        ' in the PIC group.
        CB0.SelectedItem = "Undefined"
        CB1.SelectedItem = "Undefined"
        CB2.SelectedItem = "Vpp"
        CB3.SelectedItem = "Serial Data Out"
        CB4.SelectedItem = "Undefined"
        CB5.SelectedItem = "Serial Clock"
        CB6.SelectedItem = "Serial Data In"
        CB7.SelectedItem = "Undefined"
        ' The selections come before the Inv values. When an Inv box changes, its CheckedChanged
        ' call is the last BitDefine for that row and uses the final inversion. When it doesn't
        ' change, the selection's call already used the right inversion.
        Inv0.Checked = False
        Inv1.Checked = False
        Inv2.Checked = False
        Inv3.Checked = False
        Inv4.Checked = False
        Inv5.Checked = False
        Inv6.Checked = False
        Inv7.Checked = False
    End Sub

    ''' <summary>
    ''' The rows are the data lines D0 to D7. Rows 0 to 3 are inverted, giving _Vpp_Off = 1,
    ''' _Data_Out_Lo = 2, _Clock_Lo = 4 and _PGM_Lo = 8, with their On/Hi partners at zero. Serial
    ''' Data In on row 4 is active high, with _Data_Hi = 16.
    ''' </summary>
    Private Sub SetLVP245PinName()
        LB0.Text = "D0"
        LB1.Text = "D1"
        LB2.Text = "D2"
        LB3.Text = "D3"
        LB4.Text = "D4"
        LB5.Text = "D5"
        LB6.Text = "D6"
        LB7.Text = "D7"
        CB0.SelectedItem = "Vpp"
        CB1.SelectedItem = "Serial Data Out"
        CB2.SelectedItem = "Serial Clock"
        CB3.SelectedItem = "PGM"
        CB4.SelectedItem = "Serial Data In"
        CB5.SelectedItem = "Undefined"
        CB6.SelectedItem = "Undefined"
        CB7.SelectedItem = "Undefined"
        Inv0.Checked = True
        Inv1.Checked = True
        Inv2.Checked = True
        Inv3.Checked = True
        Inv4.Checked = False
        Inv5.Checked = False
        Inv6.Checked = False
        Inv7.Checked = False
    End Sub

    ''' <summary>
    ''' The labels are the same D0 to D7, with a different map. Data in on mask 1, data out on mask
    ''' 2 and clock on mask 4 are active high. Vdd on row 3 (_Vdd_Off = 8) and Vpp on row 4
    ''' (_Vpp_Off = 16) are inverted.
    ''' </summary>
    Private Sub SetpicburnPinName()
        LB0.Text = "D0"
        LB1.Text = "D1"
        LB2.Text = "D2"
        LB3.Text = "D3"
        LB4.Text = "D4"
        LB5.Text = "D5"
        LB6.Text = "D6"
        LB7.Text = "D7"
        CB0.SelectedItem = "Serial Data In"
        CB1.SelectedItem = "Serial Data Out"
        CB2.SelectedItem = "Serial Clock"
        CB3.SelectedItem = "Vdd"
        CB4.SelectedItem = "Vpp"
        CB5.SelectedItem = "Undefined"
        CB6.SelectedItem = "Undefined"
        CB7.SelectedItem = "Undefined"
        Inv0.Checked = False
        Inv1.Checked = False
        Inv2.Checked = False
        Inv3.Checked = True
        Inv4.Checked = True
        Inv5.Checked = False
        Inv6.Checked = False
        Inv7.Checked = False
    End Sub

    ''' <summary>
    ''' Called after every preset so the map it wrote can't be edited by hand. Disabling the
    ''' controls does not stop code from setting the rows later.
    ''' </summary>
    Private Sub ShadowPinName()
        CB0.Enabled = False
        CB1.Enabled = False
        CB2.Enabled = False
        CB3.Enabled = False
        CB4.Enabled = False
        CB5.Enabled = False
        CB6.Enabled = False
        CB7.Enabled = False
        Inv0.Enabled = False
        Inv1.Enabled = False
        Inv2.Enabled = False
        Inv3.Enabled = False
        Inv4.Enabled = False
        Inv5.Enabled = False
        Inv6.Enabled = False
        Inv7.Enabled = False
    End Sub

    Private Sub EnablePinName()
        CB0.Enabled = True
        CB1.Enabled = True
        CB2.Enabled = True
        CB3.Enabled = True
        CB4.Enabled = True
        CB5.Enabled = True
        CB6.Enabled = True
        CB7.Enabled = True
        Inv0.Enabled = True
        Inv1.Enabled = True
        Inv2.Enabled = True
        Inv3.Enabled = True
        Inv4.Enabled = True
        Inv5.Enabled = True
        Inv6.Enabled = True
        Inv7.Enabled = True
    End Sub

#Region "Test"
    ''' <summary>
    ''' The eight Test boxes only recolour themselves: OrangeRed when checked and LightGreen when
    ''' clear. None of them reads or writes Writer.
    ''' </summary>
    Private Sub Test0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test0.CheckedChanged
        If Test0.CheckState = CheckState.Checked Then
            Test0.BackColor = Color.OrangeRed
        Else
            Test0.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Test1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test1.CheckedChanged
        If Test1.CheckState = CheckState.Checked Then
            Test1.BackColor = Color.OrangeRed
        Else
            Test1.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Test2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test2.CheckedChanged
        If Test2.CheckState = CheckState.Checked Then
            Test2.BackColor = Color.OrangeRed
        Else
            Test2.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Test3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test3.CheckedChanged
        If Test3.CheckState = CheckState.Checked Then
            Test3.BackColor = Color.OrangeRed
        Else
            Test3.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Test4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test4.CheckedChanged
        If Test4.CheckState = CheckState.Checked Then
            Test4.BackColor = Color.OrangeRed
        Else
            Test4.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Test5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test5.CheckedChanged
        If Test5.CheckState = CheckState.Checked Then
            Test5.BackColor = Color.OrangeRed
        Else
            Test5.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Test6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test6.CheckedChanged
        If Test6.CheckState = CheckState.Checked Then
            Test6.BackColor = Color.OrangeRed
        Else
            Test6.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub Test7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test7.CheckedChanged
        If Test7.CheckState = CheckState.Checked Then
            Test7.BackColor = Color.OrangeRed
        Else
            Test7.BackColor = Color.LightGreen
        End If
    End Sub
#End Region
End Class
End Namespace
