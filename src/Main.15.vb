Option Strict Off
Option Explicit On
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "校正値"
    ''' <summary>
    ''' Shows the calibration words read (Osccal1, Osccal2) and the band-gap bits read (defBG); the
    ''' band-gap box is shown only for parts that have those bits (BGbit).
    ''' </summary>
    Public Sub 校正値表示更新()
        txtOsccal1.Text = Dec2Hex(Device.Osccal1, If(Device.Core = 12, 3, 4))
        txtOsccal2.Text = Dec2Hex(Device.Osccal2, If(Device.Core = 12, 3, 4))
        txtBG.Text = Dec2Hex(Device.defBG, 4)
        BGBox.Visible = Device.BGbit
    End Sub

    ''' <summary>編集 lets the calibration boxes (and the band-gap box) be typed in and 変更 be pressed.</summary>
    Private Sub CheckBoxOsccalEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxOsccalEdit.CheckedChanged
        txtOsccal1.ReadOnly = Not CheckBoxOsccalEdit.Checked
        txtOsccal2.ReadOnly = Not CheckBoxOsccalEdit.Checked
        txtBG.ReadOnly = Not CheckBoxOsccalEdit.Checked
        btnOsccal.Enabled = CheckBoxOsccalEdit.Checked
    End Sub

    ''' <summary>The hex boxes take hex digits and backspace only.</summary>
    Private Sub txtHex_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtOsccal1.KeyPress, txtOsccal2.KeyPress, txtUserID1.KeyPress, txtUserID2.KeyPress, txtUserID3.KeyPress, txtUserID4.KeyPress, txtUserID5.KeyPress, txtUserID6.KeyPress, txtUserID7.KeyPress, txtUserID8.KeyPress
        e.Handled = KeyCheck(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Keeps the typed values as the ones to write (tempOsccal1/2 with ChangeCalValue), so the next
    ''' write or erase puts them in place of the values read; writing them resets the boxes.
    ''' </summary>
    Private Sub btnOsccal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOsccal.Click
        Device.tempOsccal1 = CInt(Val("&H" & txtOsccal1.Text))
        Device.tempOsccal2 = CInt(Val("&H" & txtOsccal2.Text))
        CommandPIC.ChangeCalValue = True
        txtOsccal1.BackColor = Color.Yellow
        txtOsccal2.BackColor = Color.Yellow
        btnOsccal.Visible = False
        btnOsccalCancel.Visible = True
        btnOsccalCancel.Enabled = True
    End Sub

    ''' <summary>Drops the typed values: the values read are shown and written again.</summary>
    Private Sub btnOsccalCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOsccalCancel.Click
        CommandPIC.ChangeCalValue = False
        校正値表示更新()
        txtOsccal1.BackColor = SystemColors.Window
        txtOsccal2.BackColor = SystemColors.Window
        btnOsccal.Visible = True
        btnOsccalCancel.Visible = False
    End Sub

    ''' <summary>Writes the typed band-gap bits (3000h) with the buffer's low configuration bits at 2007h.</summary>
    Private Sub btnBG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBG.Click
        Device.tmpBG = CInt(Val("&H" & txtBG.Text)) And &H3000
        Prog14.ChangeBandGapValue = True
        txtBG.BackColor = Color.Yellow
        btnBG.Visible = False
        btnBGCancel.Visible = True
        RestoreBGCAL(False)
    End Sub

    Private Sub btnBGCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBGCancel.Click
        Prog14.ChangeBandGapValue = False
        校正値表示更新()
        txtBG.BackColor = SystemColors.Window
        btnBG.Visible = True
        btnBGCancel.Visible = False
    End Sub

    ''' <summary>説明 opens the user guide at its calibration section.</summary>
    Private Sub LabelCAL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCAL.Click, LabelBG.Click
        U_Guide.Show()
        U_Guide.TreeView.SelectedNode = U_Guide.TreeView.Nodes(2).Nodes(0).Nodes(4)
    End Sub
#End Region

#Region "ユーザーID"
    Private Sub CheckBoxUserIDEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxUserIDEdit.CheckedChanged
        For Each Box As TextBox In {txtUserID1, txtUserID2, txtUserID3, txtUserID4, txtUserID5, txtUserID6, txtUserID7, txtUserID8}
            Box.ReadOnly = Not CheckBoxUserIDEdit.Checked
        Next
        btnUserID.Enabled = CheckBoxUserIDEdit.Checked
    End Sub

    ''' <summary>
    ''' Ends editing and takes the typed IDs as the ones to write; 取消 then offers the buffer's IDs
    ''' again.
    ''' </summary>
    Private Sub btnUserID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUserID.Click
        CheckBoxUserIDEdit.Checked = False
        ユーザーID適用()
        btnUserID.Visible = False
        btnUserIDCancel.Enabled = True
    End Sub

    Private Sub btnUserIDCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUserIDCancel.Click
        ユーザーID表示更新()
        ユーザーID適用()
        btnUserID.Visible = True
        btnUserIDCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' The IDs in the boxes become UserID1 to UserID8, which the 16-bit writer and verifier and the
    ''' HEX save use (the 12- and 14-bit writers and verifiers read the boxes themselves).
    ''' </summary>
    Private Sub ユーザーID適用()
        Device.UserID1 = CInt(Val("&H" & txtUserID1.Text)) : Device.UserID2 = CInt(Val("&H" & txtUserID2.Text)) : Device.UserID3 = CInt(Val("&H" & txtUserID3.Text)) : Device.UserID4 = CInt(Val("&H" & txtUserID4.Text))
        Device.UserID5 = CInt(Val("&H" & txtUserID5.Text)) : Device.UserID6 = CInt(Val("&H" & txtUserID6.Text)) : Device.UserID7 = CInt(Val("&H" & txtUserID7.Text)) : Device.UserID8 = CInt(Val("&H" & txtUserID8.Text))
    End Sub
#End Region

#Region "テストメモリ"
    ''' <summary>
    ''' Reads the test memory into TestMemData: 12-bit parts with テスト読み取り１２, 14-bit parts
    ''' with the configuration-area read, 24-bit parts the programming executive. From then on the
    ''' reads take all TestMem words (ViewTestMemory), the words テスト書き込み１４ writes back.
    ''' </summary>
    Private Sub ButtonReadTestMem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonReadTestMem.Click
        ViewTestMemory = True
        Select Case Device.Core
            Case 12 : If Not テスト読み取り１２(False) Then Exit Sub
            Case 14 : If Not コンフィグメモリ読み取り１４(False) Then Exit Sub
            Case 24 : Read_Programming_Executive()
        End Select
        テストメモリ表示更新()
    End Sub

    Private Sub ButtonWriteTestMem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonWriteTestMem.Click
        Select Case Device.Core
            Case 14 : テスト書き込み１４()
            Case 24 : Write_Programming_Executive()
        End Select
    End Sub
#End Region

#Region "プログラミング エグゼクティブ"
    ''' <summary>
    ''' Loads the executive file of the vendor's IDE installation into TestMemData (Import_PE shows
    ''' it); where the IDE or the file is missing, the messages of Prog24_Initial_Setup say so.
    ''' </summary>
    Private Sub ButtonExLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExLoad.Click
        Info = GetPE_Directory()
        If Info = "OK" AndAlso Import_PE() Then Exit Sub
        If Info = "OK" Then Info = "PEが見つかりません！"
        UpdateInfo()
        UpdateMsg("N")
    End Sub

    Private Sub ButtonExRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExRead.Click
        Read_Programming_Executive()
    End Sub

    Private Sub ButtonExWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExWrite.Click
        Write_Programming_Executive()
    End Sub

    Private Sub ButtonExVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExVerify.Click
        Verify_Programming_Executive()
    End Sub

    Private Sub ButtonExErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExErase.Click
        Erase_Programming_Executive()
    End Sub

    ''' <summary>Reads the application ID; an executive that answers to it tells its version.</summary>
    Private Sub ButtonExID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExID.Click
        If Read_Application_ID() Then Get_PE_Version(True)
    End Sub

    Private Sub ButtonResetPE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonResetPE.Click
        Exit_Enhanced_ICSP_Mode()
    End Sub

    Private Sub ButtonExSanity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExSanity.Click
        Sanity_Check()
    End Sub

    Private Sub CheckBoxRestoreDiag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxRestoreDiag.CheckedChanged
        CommandPIC.RestoreDiag = CheckBoxRestoreDiag.Checked
    End Sub
#End Region

#Region "16ビットのオプション"
    ''' <summary>
    ''' As the 8-bit write boxes do, choosing a write button or ticking a write box chooses the erase
    ''' and verify one of the same name ("Write" read as "Erase" and "Verify"); "not write" leaves
    ''' the erase choice and makes its verify group "not verify" and unusable. Unticking a write box
    ''' unticks its verify box. Then every flag follows the boxes.
    ''' </summary>
    Private Sub Option24_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option24ColoredCell.CheckedChanged, Option24EraseAll.CheckedChanged, Option24EraseBS.CheckedChanged, Option24EraseBeforeWrite.CheckedChanged, Option24EraseCFG.CheckedChanged, Option24EraseCodeAll.CheckedChanged, Option24EraseCodePartial.CheckedChanged, Option24EraseEEAll.CheckedChanged, Option24EraseEEBS.CheckedChanged, Option24EraseEEGS.CheckedChanged, Option24EraseEEPartial.CheckedChanged, Option24EraseEESS.CheckedChanged, Option24EraseGS.CheckedChanged, Option24ErasePE.CheckedChanged, Option24EraseSS.CheckedChanged, Option24EraseUnitID.CheckedChanged, Option24NotEraseCode.CheckedChanged, Option24NotEraseEE.CheckedChanged, Option24NotVerifyCode.CheckedChanged, Option24NotVerifyEE.CheckedChanged, Option24NotWriteCode.CheckedChanged, Option24NotWriteEE.CheckedChanged, Option24NotWriteCFG.CheckedChanged, Option24NotWritePE.CheckedChanged, Option24NotWriteUnitID.CheckedChanged, Option24VerifyAfterWrite.CheckedChanged, Option24VerifyAll.CheckedChanged, Option24VerifyBS.CheckedChanged, Option24VerifyCFG.CheckedChanged, Option24VerifyCodeAll.CheckedChanged, Option24VerifyCodePartial.CheckedChanged, Option24VerifyEEAll.CheckedChanged, Option24VerifyEEBS.CheckedChanged, Option24VerifyEEGS.CheckedChanged, Option24VerifyEEPartial.CheckedChanged, Option24VerifyEESS.CheckedChanged, Option24VerifyGS.CheckedChanged, Option24VerifyPE.CheckedChanged, Option24VerifySS.CheckedChanged, Option24VerifyUnitID.CheckedChanged, Option24WriteAll.CheckedChanged, Option24WriteBS.CheckedChanged, Option24WriteCFG.CheckedChanged, Option24WriteCodeAll.CheckedChanged, Option24WriteCodePartial.CheckedChanged, Option24WriteEEAll.CheckedChanged, Option24WriteEEBS.CheckedChanged, Option24WriteEEGS.CheckedChanged, Option24WriteEEPartial.CheckedChanged, Option24WriteEESS.CheckedChanged, Option24WriteGS.CheckedChanged, Option24WritePE.CheckedChanged, Option24WriteSS.CheckedChanged, Option24WriteSkip.CheckedChanged, Option24WriteUnitID.CheckedChanged
        Dim Name As String = CType(sender, Control).Name
        If Name.Contains("Write") AndAlso (sender.Checked OrElse TypeOf sender Is CheckBox) Then
            For Each Box As Object In Controls.Find(Name.Replace("Write", "Verify"), True)
                Box.Checked = sender.Checked
                If TypeOf Box Is RadioButton Then Box.Parent.Enabled = Not Name.Contains("NotWrite")
            Next
            For Each Box As Object In Controls.Find(Name.Replace("Write", "Erase"), True)
                If sender.Checked And Not Name.Contains("NotWrite") Then Box.Checked = True
            Next
        End If
        Option24フラグ設定()
    End Sub

    ''' <summary>
    ''' The CommandPIC flags the 16-bit-family routines read: E… erase, W… write, V… verify; CHIP
    ''' for "all", P24 the whole program memory, BS/SS/GS its segments and EBS/ESS/EGS those of the
    ''' data EEPROM (only while "select segments" is chosen), D24 the data EEPROM, C24 the
    ''' configuration, PE the executive, ID24 the unit ID.
    ''' </summary>
    Private Sub Option24フラグ設定()
        ECHIP24 = Option24EraseAll.Checked : EC24 = Option24EraseCFG.Checked : EPE = Option24ErasePE.Checked : EID24 = Option24EraseUnitID.Checked
        EP24 = Option24EraseCodeAll.Checked : EBS = Option24EraseCodePartial.Checked And Option24EraseBS.Checked : ESS = Option24EraseCodePartial.Checked And Option24EraseSS.Checked : EGS = Option24EraseCodePartial.Checked And Option24EraseGS.Checked
        ED24 = Option24EraseEEAll.Checked : EEBS = Option24EraseEEPartial.Checked And Option24EraseEEBS.Checked : EESS = Option24EraseEEPartial.Checked And Option24EraseEESS.Checked : EEGS = Option24EraseEEPartial.Checked And Option24EraseEEGS.Checked
        WCHIP24 = Option24WriteAll.Checked : WC24 = Option24WriteCFG.Checked : WPE = Option24WritePE.Checked : WID24 = Option24WriteUnitID.Checked : WSKIP24 = Option24WriteSkip.Checked
        WP24 = Option24WriteCodeAll.Checked : WBS = Option24WriteCodePartial.Checked And Option24WriteBS.Checked : WSS = Option24WriteCodePartial.Checked And Option24WriteSS.Checked : WGS = Option24WriteCodePartial.Checked And Option24WriteGS.Checked
        WD24 = Option24WriteEEAll.Checked : WEBS = Option24WriteEEPartial.Checked And Option24WriteEEBS.Checked : WESS = Option24WriteEEPartial.Checked And Option24WriteEESS.Checked : WEGS = Option24WriteEEPartial.Checked And Option24WriteEEGS.Checked
        VCHIP24 = Option24VerifyAll.Checked : VC24 = Option24VerifyCFG.Checked : VPE = Option24VerifyPE.Checked : VID24 = Option24VerifyUnitID.Checked
        VP24 = Option24VerifyCodeAll.Checked : VBS = Option24VerifyCodePartial.Checked And Option24VerifyBS.Checked : VSS = Option24VerifyCodePartial.Checked And Option24VerifySS.Checked : VGS = Option24VerifyCodePartial.Checked And Option24VerifyGS.Checked
        VD24 = Option24VerifyEEAll.Checked : VEBS = Option24VerifyEEPartial.Checked And Option24VerifyEEBS.Checked : VESS = Option24VerifyEEPartial.Checked And Option24VerifyEESS.Checked : VEGS = Option24VerifyEEPartial.Checked And Option24VerifyEEGS.Checked
        EraseBeforeW24 = Option24EraseBeforeWrite.Checked : VerifyAfterW24 = Option24VerifyAfterWrite.Checked : ShowVerifyVisual24 = Option24ColoredCell.Checked
    End Sub
#End Region

End Class
End Namespace
