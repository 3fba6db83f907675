' Refreshes the configuration area of the main form for the 16-bit and 24-bit device families from
' the byte arrays and masks held in Device. Each routine first refreshes the user-ID and device-ID
' displays. It then writes each configuration value, ANDed with its mask, into a text box as hex
' and into a tooltip as binary. Finally it runs the matching checksum routine and fills the status
' bar with ChkSum, the device name and a program size derived from Device.CodeMem. The 24-bit
' routine also rebuilds Device.Config from the raw bytes, so it changes device state as well as
' the display.
Option Explicit On
Imports System.IO.Ports
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "コンフィグ表示用フィールド"
    ''' <summary>
    ''' Shows the 16-bit family's configuration bytes. Each text box gets a low or high byte ANDed
    ''' with its mask and passed to Routine.Dec2Hex with width 2, so bits cleared in the mask read
    ''' as zero. For example, CfgL(0)=&amp;HA5 with MaskL(0)=&amp;H0F displays the masked value 5.
    ''' </summary>
    Private Sub コンフィグ表示１６ビット()

        ユーザーID表示更新()
        デバイスＩＤ表示更新()

        'コンフィグ
        If Device.Family = PIC18FJ Then
            ' Family PIC18FJ fills only the first four pairs. txtCfg5 to txtCfg7 are not assigned here
            ' and keep their previous text.
            txtCfg1L.Text = Routine.Dec2Hex(Device.CfgL(0) And Device.MaskL(0), 2)
            txtCfg1H.Text = Routine.Dec2Hex(Device.CfgH(0) And Device.MaskH(0), 2)
            txtCfg2L.Text = Routine.Dec2Hex(Device.CfgL(1) And Device.MaskL(1), 2)
            txtCfg2H.Text = Routine.Dec2Hex(Device.CfgH(1) And Device.MaskH(1), 2)
            txtCfg3L.Text = Routine.Dec2Hex(Device.CfgL(2) And Device.MaskL(2), 2)
            txtCfg3H.Text = Routine.Dec2Hex(Device.CfgH(2) And Device.MaskH(2), 2)
            txtCfg4L.Text = Routine.Dec2Hex(Device.CfgL(3) And Device.MaskL(3), 2)
            txtCfg4H.Text = Routine.Dec2Hex(Device.CfgH(3) And Device.MaskH(3), 2)
        Else
            ' Families other than PIC18FJ fill seven pairs, indexes 0 to 6. txtCfg8 and txtCfg9
            ' are never written by this routine.
            txtCfg1L.Text = Routine.Dec2Hex(Device.CfgL(0) And Device.MaskL(0), 2)
            txtCfg1H.Text = Routine.Dec2Hex(Device.CfgH(0) And Device.MaskH(0), 2)
            txtCfg2L.Text = Routine.Dec2Hex(Device.CfgL(1) And Device.MaskL(1), 2)
            txtCfg2H.Text = Routine.Dec2Hex(Device.CfgH(1) And Device.MaskH(1), 2)
            txtCfg3L.Text = Routine.Dec2Hex(Device.CfgL(2) And Device.MaskL(2), 2)
            txtCfg3H.Text = Routine.Dec2Hex(Device.CfgH(2) And Device.MaskH(2), 2)
            txtCfg4L.Text = Routine.Dec2Hex(Device.CfgL(3) And Device.MaskL(3), 2)
            txtCfg4H.Text = Routine.Dec2Hex(Device.CfgH(3) And Device.MaskH(3), 2)
            txtCfg5L.Text = Routine.Dec2Hex(Device.CfgL(4) And Device.MaskL(4), 2)
            txtCfg5H.Text = Routine.Dec2Hex(Device.CfgH(4) And Device.MaskH(4), 2)
            txtCfg6L.Text = Routine.Dec2Hex(Device.CfgL(5) And Device.MaskL(5), 2)
            txtCfg6H.Text = Routine.Dec2Hex(Device.CfgH(5) And Device.MaskH(5), 2)
            txtCfg7L.Text = Routine.Dec2Hex(Device.CfgL(6) And Device.MaskL(6), 2)
            txtCfg7H.Text = Routine.Dec2Hex(Device.CfgH(6) And Device.MaskH(6), 2)
        End If

        ' s is reused for every tooltip. Convert.ToString with base 2 gives the binary digits
        ' without leading zeros, and a trailing b is appended. The string then goes to
        ' Routine.ビット整形 with width 8 before it is set as the tooltip, and masked value 5 becomes
        ' "101b" before that call.
        Dim s As String
        ' The tooltips for indexes 4 to 6 are set for every family, including PIC18FJ. CfgL, CfgH,
        ' MaskL and MaskH therefore need at least seven entries even when only four pairs are
        ' displayed.
        s = Convert.ToString((Device.CfgL(0) And Device.MaskL(0)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg1L, s)
        s = Convert.ToString((Device.CfgH(0) And Device.MaskH(0)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg1H, s)
        s = Convert.ToString((Device.CfgL(1) And Device.MaskL(1)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg2L, s)
        s = Convert.ToString((Device.CfgH(1) And Device.MaskH(1)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg2H, s)
        s = Convert.ToString((Device.CfgL(2) And Device.MaskL(2)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg3L, s)
        s = Convert.ToString((Device.CfgH(2) And Device.MaskH(2)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg3H, s)
        s = Convert.ToString((Device.CfgL(3) And Device.MaskL(3)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg4L, s)
        s = Convert.ToString((Device.CfgH(3) And Device.MaskH(3)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg4H, s)
        s = Convert.ToString((Device.CfgL(4) And Device.MaskL(4)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg5L, s)
        s = Convert.ToString((Device.CfgH(4) And Device.MaskH(4)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg5H, s)
        s = Convert.ToString((Device.CfgL(5) And Device.MaskL(5)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg6L, s)
        s = Convert.ToString((Device.CfgH(5) And Device.MaskH(5)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg6H, s)
        s = Convert.ToString((Device.CfgL(6) And Device.MaskL(6)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg7L, s)
        s = Convert.ToString((Device.CfgH(6) And Device.MaskH(6)), 2) + "b"
        Routine.ビット整形(s, 8)
        Me.ToolTipCW.SetToolTip(Me.txtCfg7H, s)

        ' ChkSum is read only after チェックサム計算１６ has run, so keep this call ahead of the status-bar
        ' update.
        Call チェックサム計算１６()
        StatusCheckSum.Text = ChkSum
        StatusDevName.Text = Device.DevName
        ' Program size is CodeMem plus one, so CodeMem=&H7FFF shows 32768.
        StatusProgSize.Text = CStr(Device.CodeMem + 1)

        ' The test memory display is refreshed only while ViewTestMemory is set; the 24-bit
        ' routine has no such step.
        If ViewTestMemory Then テストメモリ表示更新()

    End Sub

    ''' <summary>
    ''' Refreshes the same fields for the 24-bit family. Family PIC24FJ uses three 16-bit words, and
    ''' every other family uses nine low/high byte pairs.
    ''' </summary>
    Private Sub コンフィグ表示２４ビット()

        ユーザーID表示更新()
        デバイスＩＤ表示更新()

        ' s is the tooltip buffer for both branches below.
        Dim s As String

        ' The branch picks the layout. PIC24FJ uses the whole words Config1 to Config3 with
        ' MaskConfig1 to MaskConfig3. Every other family uses nine byte pairs, indexes 0 to 8, so
        ' CfgL, CfgH, MaskL and MaskH need at least nine entries there.
        If Device.Family = PIC24FJ Then
            ' PIC24FJ words are passed to Routine.Dec2Hex with width 4. The txtCfg byte boxes and
            ' Device.Config are not written in this branch, so they keep whatever they held
            ' before.
            txtCW1.Text = Routine.Dec2Hex(Device.Config1 And Device.MaskConfig1, 4)
            txtCW2.Text = Routine.Dec2Hex(Device.Config2 And Device.MaskConfig2, 4)
            txtCW3.Text = Routine.Dec2Hex(Device.Config3 And Device.MaskConfig3, 4)

            ' The tooltips use the same MaskConfig1 to 3 masks as the text boxes, so both show the
            ' same bits.
            s = Convert.ToString((Device.Config1 And Device.MaskConfig1), 2) + "b"
            ' Width 16 matches these whole words, where the byte pairs use 8.
            Routine.ビット整形(s, 16)
            Me.ToolTipCW.SetToolTip(Me.txtCW1, s)
            s = Convert.ToString((Device.Config2 And Device.MaskConfig2), 2) + "b"
            Routine.ビット整形(s, 16)
            Me.ToolTipCW.SetToolTip(Me.txtCW2, s)
            s = Convert.ToString((Device.Config3 And Device.MaskConfig3), 2) + "b"
            Routine.ビット整形(s, 16)
            Me.ToolTipCW.SetToolTip(Me.txtCW3, s)
        Else
            'コンフィグ
            txtCfg1L.Text = Routine.Dec2Hex(Device.CfgL(0) And Device.MaskL(0), 2)
            txtCfg1H.Text = Routine.Dec2Hex(Device.CfgH(0) And Device.MaskH(0), 2)
            txtCfg2L.Text = Routine.Dec2Hex(Device.CfgL(1) And Device.MaskL(1), 2)
            txtCfg2H.Text = Routine.Dec2Hex(Device.CfgH(1) And Device.MaskH(1), 2)
            txtCfg3L.Text = Routine.Dec2Hex(Device.CfgL(2) And Device.MaskL(2), 2)
            txtCfg3H.Text = Routine.Dec2Hex(Device.CfgH(2) And Device.MaskH(2), 2)
            txtCfg4L.Text = Routine.Dec2Hex(Device.CfgL(3) And Device.MaskL(3), 2)
            txtCfg4H.Text = Routine.Dec2Hex(Device.CfgH(3) And Device.MaskH(3), 2)
            txtCfg5L.Text = Routine.Dec2Hex(Device.CfgL(4) And Device.MaskL(4), 2)
            txtCfg5H.Text = Routine.Dec2Hex(Device.CfgH(4) And Device.MaskH(4), 2)
            txtCfg6L.Text = Routine.Dec2Hex(Device.CfgL(5) And Device.MaskL(5), 2)
            txtCfg6H.Text = Routine.Dec2Hex(Device.CfgH(5) And Device.MaskH(5), 2)
            txtCfg7L.Text = Routine.Dec2Hex(Device.CfgL(6) And Device.MaskL(6), 2)
            txtCfg7H.Text = Routine.Dec2Hex(Device.CfgH(6) And Device.MaskH(6), 2)
            txtCfg8L.Text = Routine.Dec2Hex(Device.CfgL(7) And Device.MaskL(7), 2)
            txtCfg8H.Text = Routine.Dec2Hex(Device.CfgH(7) And Device.MaskH(7), 2)
            txtCfg9L.Text = Routine.Dec2Hex(Device.CfgL(8) And Device.MaskL(8), 2)
            txtCfg9H.Text = Routine.Dec2Hex(Device.CfgH(8) And Device.MaskH(8), 2)
            'ここでCW更新
            Device.Config(0) = Device.CfgH(0) * 256 + Device.CfgL(0) And &HFFFF
            Device.Config(1) = Device.CfgH(1) * 256 + Device.CfgL(1) And &HFFFF
            Device.Config(2) = Device.CfgH(2) * 256 + Device.CfgL(2) And &HFFFF
            Device.Config(3) = Device.CfgH(3) * 256 + Device.CfgL(3) And &HFFFF
            Device.Config(4) = Device.CfgH(4) * 256 + Device.CfgL(4) And &HFFFF
            Device.Config(5) = Device.CfgH(5) * 256 + Device.CfgL(5) And &HFFFF
            Device.Config(6) = Device.CfgH(6) * 256 + Device.CfgL(6) And &HFFFF
            Device.Config(7) = Device.CfgH(7) * 256 + Device.CfgL(7) And &HFFFF
            Device.Config(8) = Device.CfgH(8) * 256 + Device.CfgL(8) And &HFFFF
            'ツールチップ
            s = Convert.ToString((Device.CfgL(0) And Device.MaskL(0)), 2) + "b"
            ' The tooltips, like the text boxes, use masked bytes, so they can differ from the
            ' Device.Config words just built, which keep the raw bits.
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg1L, s)
            s = Convert.ToString((Device.CfgH(0) And Device.MaskH(0)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg1H, s)
            s = Convert.ToString((Device.CfgL(1) And Device.MaskL(1)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg2L, s)
            s = Convert.ToString((Device.CfgH(1) And Device.MaskH(1)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg2H, s)
            s = Convert.ToString((Device.CfgL(2) And Device.MaskL(2)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg3L, s)
            s = Convert.ToString((Device.CfgH(2) And Device.MaskH(2)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg3H, s)
            s = Convert.ToString((Device.CfgL(3) And Device.MaskL(3)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg4L, s)
            s = Convert.ToString((Device.CfgH(3) And Device.MaskH(3)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg4H, s)
            s = Convert.ToString((Device.CfgL(4) And Device.MaskL(4)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg5L, s)
            s = Convert.ToString((Device.CfgH(4) And Device.MaskH(4)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg5H, s)
            s = Convert.ToString((Device.CfgL(5) And Device.MaskL(5)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg6L, s)
            s = Convert.ToString((Device.CfgH(5) And Device.MaskH(5)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg6H, s)
            s = Convert.ToString((Device.CfgL(6) And Device.MaskL(6)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg7L, s)
            s = Convert.ToString((Device.CfgH(6) And Device.MaskH(6)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg7H, s)
            s = Convert.ToString((Device.CfgL(7) And Device.MaskL(7)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg8L, s)
            s = Convert.ToString((Device.CfgH(7) And Device.MaskH(7)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg8H, s)
            s = Convert.ToString((Device.CfgL(8) And Device.MaskL(8)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg9L, s)
            s = Convert.ToString((Device.CfgH(8) And Device.MaskH(8)), 2) + "b"
            Routine.ビット整形(s, 8)
            Me.ToolTipCW.SetToolTip(Me.txtCfg9H, s)
        End If

        ' As in the 16-bit routine, the checksum routine runs before ChkSum is shown.
        Call チェックサム計算２４()
        StatusCheckSum.Text = ChkSum
        StatusDevName.Text = Device.DevName
        ' Size is (CodeMem + 2) * 1.5, computed as a Double, so CodeMem=&H3FFE gives 16384 * 1.5 =
        ' 24576. When CodeMem + 2 is odd, for example 3, CStr yields a fractional string such as
        ' 4.5.
        StatusProgSize.Text = CStr((Device.CodeMem + 2) * 1.5)

    End Sub
#End Region

End Class
End Namespace
