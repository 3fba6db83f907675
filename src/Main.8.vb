' Keeps the programming-option flags on CommandPIC in step with the option check boxes of the main
' form. Each handler copies its control's state into one CommandPIC field, and the erase and write
' handlers also change other check boxes. Setting Checked on another control raises that control's
' own CheckedChanged handler, so one click can ripple through several handlers. The ripple stops
' because CheckedChanged is only raised when a value really changes. The erase links depend on
' Device.EraseAlgo, so Device must be set before these boxes are toggled, and the Option24
' handlers react only when a control becomes checked, so each pair of them drives one shared flag.
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets CommandPIC.EP and, for the listed EraseAlgo groups, pulls the config and user-ID erase
    ''' boxes along with it; an EraseAlgo not listed changes only EP. Example for "PIC16F737":
    ''' checking this box checks EraseConfig, whose handler checks EraseUserID, whose handler
    ''' re-checks Program and Config without raising further events. That leaves EP, EC and EID all
    ''' True.
    ''' </summary>
    Private Sub OptionEraseProgram_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionEraseProgram.CheckedChanged
        If OptionEraseProgram.CheckState = CheckState.Checked Then
            CommandPIC.EP = True
            Select Case Device.EraseAlgo
                ' For this group, erasing program memory clears the calibration-erase box, and so
                ' CommandPIC.EraseCalValue, and leaves config and user ID untouched.
                Case "12F629_675_16F630_676"
                    OptionEraseOsccal.Checked = False
                ' Checking program erase here checks config erase, whose handler re-checks program
                ' erase with no further event; the user-ID box is left as it was.
                Case "PIC12F635", "PIC12F683", "PIC16F636", "PIC16F639"
                    OptionEraseConfig.Checked = True
                Case "PIC16F684", "PIC16F685", "PIC16F687", "PIC16F688", "PIC16F689", "PIC16F690"
                    OptionEraseConfig.Checked = True
                Case "PIC16F631", "PIC16F677"
                    OptionEraseConfig.Checked = True
                Case "PIC12F609", "PIC12F615", "PIC16F616", "PIC16F610"
                    OptionEraseConfig.Checked = True
                Case "PIC12HV609", "PIC12HV615", "PIC16HV616", "PIC16HV610"
                    OptionEraseConfig.Checked = True
                Case "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777"
                    OptionEraseConfig.Checked = True
                    OptionEraseUserID.Checked = True
            End Select
        Else
            CommandPIC.EP = False
            ' Unchecking program erase clears the config and user-ID boxes for every listed group
            ' but the first; for "12F629_675_16F630_676" it again only clears the
            ' calibration-erase box.
            Select Case Device.EraseAlgo
                Case "12F629_675_16F630_676"
                    OptionEraseOsccal.Checked = False
                Case "PIC12F635", "PIC12F683", "PIC16F636", "PIC16F639"
                    OptionEraseConfig.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC16F684", "PIC16F685", "PIC16F687", "PIC16F688", "PIC16F689", "PIC16F690"
                    OptionEraseConfig.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC16F631", "PIC16F677"
                    OptionEraseConfig.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC12F609", "PIC12F615", "PIC16F616", "PIC16F610"
                    OptionEraseConfig.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC12HV609", "PIC12HV615", "PIC16HV616", "PIC16HV610"
                    OptionEraseConfig.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777"
                    OptionEraseConfig.Checked = False
                    OptionEraseUserID.Checked = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the data-erase box into CommandPIC.ED with no links to other boxes.
    ''' </summary>
    Private Sub OptionEraseEEPROM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionEraseData.CheckedChanged
        If OptionEraseData.CheckState = CheckState.Checked Then
            CommandPIC.ED = True
        Else
            CommandPIC.ED = False
        End If
    End Sub

    ''' <summary>
    ''' Ties config erase to the other erase boxes according to EraseAlgo. For
    ''' "12F629_675_16F630_676", config and user ID form a pair in which each checks or clears the
    ''' other, while program erase stays independent. In the other listed groups, checking config
    ''' checks program erase, whose handler re-checks config with no event, and clearing config
    ''' clears both program and user-ID erase.
    ''' </summary>
    Private Sub OptionEraseConfig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionEraseConfig.CheckedChanged
        If OptionEraseConfig.CheckState = CheckState.Checked Then
            CommandPIC.EC = True
            Select Case Device.EraseAlgo
                Case "12F629_675_16F630_676"
                    OptionEraseUserID.Checked = True
                Case "PIC12F635", "PIC12F683", "PIC16F636", "PIC16F639"
                    OptionEraseProgram.Checked = True
                Case "PIC16F684", "PIC16F685", "PIC16F687", "PIC16F688", "PIC16F689", "PIC16F690"
                    OptionEraseProgram.Checked = True
                Case "PIC16F631", "PIC16F677"
                    OptionEraseProgram.Checked = True
                Case "PIC12F609", "PIC12F615", "PIC16F616", "PIC16F610"
                    OptionEraseProgram.Checked = True
                Case "PIC12HV609", "PIC12HV615", "PIC16HV616", "PIC16HV610"
                    OptionEraseProgram.Checked = True
                Case "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777"
                    OptionEraseProgram.Checked = True
                    OptionEraseUserID.Checked = True
            End Select
        Else
            CommandPIC.EC = False
            Select Case Device.EraseAlgo
                Case "12F629_675_16F630_676"
                    OptionEraseUserID.Checked = False
                Case "PIC12F635", "PIC12F683", "PIC16F636", "PIC16F639"
                    OptionEraseProgram.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC16F684", "PIC16F685", "PIC16F687", "PIC16F688", "PIC16F689", "PIC16F690"
                    OptionEraseProgram.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC16F631", "PIC16F677"
                    OptionEraseProgram.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC12F609", "PIC12F615", "PIC16F616", "PIC16F610"
                    OptionEraseProgram.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC12HV609", "PIC12HV615", "PIC16HV616", "PIC16HV610"
                    OptionEraseProgram.Checked = False
                    OptionEraseUserID.Checked = False
                Case "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777"
                    OptionEraseProgram.Checked = False
                    OptionEraseUserID.Checked = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Checking user-ID erase checks config erase, and in every listed group but the first it also
    ''' checks program erase. Clearing it pulls other boxes down only for "12F629_675_16F630_676"
    ''' (config) and the PIC16F737 group (program and config); the other groups keep their program
    ''' and config boxes as they were.
    ''' </summary>
    Private Sub OptionEraseUserID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionEraseUserID.CheckedChanged
        If OptionEraseUserID.CheckState = CheckState.Checked Then
            CommandPIC.EID = True
            Select Case Device.EraseAlgo
                Case "12F629_675_16F630_676"
                    OptionEraseConfig.Checked = True
                Case "PIC12F635", "PIC12F683", "PIC16F636", "PIC16F639"
                    OptionEraseProgram.Checked = True
                    OptionEraseConfig.Checked = True
                Case "PIC16F684", "PIC16F685", "PIC16F687", "PIC16F688", "PIC16F689", "PIC16F690"
                    OptionEraseProgram.Checked = True
                    OptionEraseConfig.Checked = True
                Case "PIC16F631", "PIC16F677"
                    OptionEraseProgram.Checked = True
                    OptionEraseConfig.Checked = True
                Case "PIC12F609", "PIC12F615", "PIC16F616", "PIC16F610"
                    OptionEraseProgram.Checked = True
                    OptionEraseConfig.Checked = True
                Case "PIC12HV609", "PIC12HV615", "PIC16HV616", "PIC16HV610"
                    OptionEraseProgram.Checked = True
                    OptionEraseConfig.Checked = True
                Case "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777"
                    OptionEraseProgram.Checked = True
                    OptionEraseConfig.Checked = True
            End Select
        Else
            CommandPIC.EID = False
            Select Case Device.EraseAlgo
                Case "12F629_675_16F630_676"
                    OptionEraseConfig.Checked = False
                Case "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777"
                    OptionEraseProgram.Checked = False
                    OptionEraseConfig.Checked = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Only records the state. The link is one-way: program erase clears this box for the first
    ''' EraseAlgo group, but nothing here touches program erase.
    ''' </summary>
    Private Sub OptionEraseOsccal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionEraseOsccal.CheckedChanged
        If OptionEraseOsccal.CheckState = CheckState.Checked Then
            CommandPIC.EraseCalValue = True
        Else
            CommandPIC.EraseCalValue = False
        End If
    End Sub

    ''' <summary>
    ''' Writing program memory forces program erase on, which may cascade to other erase boxes by
    ''' EraseAlgo, and enables and checks its verify box. Unchecking clears and disables the verify
    ''' box, which makes VP False through its handler, but leaves the erase box checked.
    ''' </summary>
    Private Sub OptionWriteProgram_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionWriteProgram.CheckedChanged
        If OptionWriteProgram.CheckState = CheckState.Checked Then
            CommandPIC.WP = True
            OptionEraseProgram.Checked = True
            OptionVerifyProgram.Enabled = True
            OptionVerifyProgram.Checked = True
        Else
            CommandPIC.WP = False
            OptionVerifyProgram.Checked = False
            OptionVerifyProgram.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for data memory: turning write on forces data erase and verify on, and turning
    ''' it off clears VD through the verify box while leaving ED as it was.
    ''' </summary>
    Private Sub OptionWriteEEPROM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionWriteData.CheckedChanged
        If OptionWriteData.CheckState = CheckState.Checked Then
            CommandPIC.WD = True
            OptionEraseData.Checked = True
            OptionVerifyData.Enabled = True
            OptionVerifyData.Checked = True
        Else
            CommandPIC.WD = False
            OptionVerifyData.Enabled = False
            OptionVerifyData.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for config: checking write forces config erase, which through
    ''' OptionEraseConfig_CheckedChanged can also check program or user-ID erase, depending on
    ''' EraseAlgo.
    ''' </summary>
    Private Sub OptionWriteConfig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionWriteConfig.CheckedChanged
        If OptionWriteConfig.CheckState = CheckState.Checked Then
            CommandPIC.WC = True
            OptionEraseConfig.Checked = True
            OptionVerifyConfig.Enabled = True
            OptionVerifyConfig.Checked = True
        Else
            CommandPIC.WC = False
            OptionVerifyConfig.Enabled = False
            OptionVerifyConfig.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for user ID: forcing user-ID erase can in turn check config and program erase
    ''' for the listed EraseAlgo groups.
    ''' </summary>
    Private Sub OptionWriteUserID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionWriteUserID.CheckedChanged
        If OptionWriteUserID.CheckState = CheckState.Checked Then
            CommandPIC.WID = True
            OptionEraseUserID.Checked = True
            OptionVerifyUserID.Enabled = True
            OptionVerifyUserID.Checked = True
        Else
            CommandPIC.WID = False
            OptionVerifyUserID.Enabled = False
            OptionVerifyUserID.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged and is shared by both erase-before-write boxes.
    ''' Whichever box was clicked, it reads the Option24 box when Device.Core is 24 and the other
    ''' box otherwise.
    ''' </summary>
    Private Sub OptionEraseBeforeWrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionEraseBeforeWrite.Click, Option24EraseBeforeWrite.Click

        ' Core 24 keeps its own flag, EraseBeforeW24, separate from EraseBeforeW.
        If Device.Core = 24 Then
            If Option24EraseBeforeWrite.CheckState = CheckState.Checked Then
                CommandPIC.EraseBeforeW24 = True
                ' Language.Info receives one of two fixed messages, one for each state, and both
                ' branches use the same pair.
                Language.Info = "プログラムを書き込む前にデバイスは自動的に消去されます。"
            Else
                CommandPIC.EraseBeforeW24 = False
                Language.Info = "プログラムを書き込む前にユーザーはデバイスを手動で消去する必要があります。"
            End If
        Else
            If OptionEraseBeforeWrite.CheckState = CheckState.Checked Then
                CommandPIC.EraseBeforeW = True
                Language.Info = "プログラムを書き込む前にデバイスは自動的に消去されます。"
            Else
                CommandPIC.EraseBeforeW = False
                Language.Info = "プログラムを書き込む前にユーザーはデバイスを手動で消去する必要があります。"
            End If
        End If

        ' Shows the chosen message each time either box is clicked.
        MsgBox(Language.Info)
    End Sub


    ''' <summary>
    ''' Copies the box into CommandPIC.CheckDeviceID; the core-24 counterpart, CheckDeviceID24, is
    ''' set by the Option24 pair further down.
    ''' </summary>
    Private Sub OptionDeviceID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionDeviceID.CheckedChanged
        If OptionDeviceID.CheckState = CheckState.Checked Then
            CommandPIC.CheckDeviceID = True
        Else
            CommandPIC.CheckDeviceID = False
        End If
    End Sub

    ''' <summary>
    ''' Each verify handler below copies one box into its CommandPIC flag. The write handlers above
    ''' enable, disable and set these boxes, so VP, VD, VC and VID also change when write options
    ''' do.
    ''' </summary>
    Private Sub OptionVerifyProgram_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionVerifyProgram.CheckedChanged
        If OptionVerifyProgram.CheckState = CheckState.Checked Then
            CommandPIC.VP = True
        Else
            CommandPIC.VP = False
        End If
    End Sub

    Private Sub OptionVerifyEEPROM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionVerifyData.CheckedChanged
        If OptionVerifyData.CheckState = CheckState.Checked Then
            CommandPIC.VD = True
        Else
            CommandPIC.VD = False
        End If
    End Sub

    Private Sub OptionVerifyConfig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionVerifyConfig.CheckedChanged
        If OptionVerifyConfig.CheckState = CheckState.Checked Then
            CommandPIC.VC = True
        Else
            CommandPIC.VC = False
        End If
    End Sub

    Private Sub OptionVerifyUserID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionVerifyUserID.CheckedChanged
        If OptionVerifyUserID.CheckState = CheckState.Checked Then
            CommandPIC.VID = True
        Else
            CommandPIC.VID = False
        End If
    End Sub

    ''' <summary>
    ''' VerifyDuringW and VerifyAfterW are independent flags; nothing here makes the two boxes
    ''' exclude each other.
    ''' </summary>
    Private Sub OptionVerifyDuringWrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionVerifyDuringWrite.CheckedChanged
        If OptionVerifyDuringWrite.CheckState = CheckState.Checked Then
            CommandPIC.VerifyDuringW = True
        Else
            CommandPIC.VerifyDuringW = False
        End If
    End Sub

    Private Sub OptionVerifyAfterWrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionVerifyAfterWrite.CheckedChanged
        If OptionVerifyAfterWrite.CheckState = CheckState.Checked Then
            CommandPIC.VerifyAfterW = True
        Else
            CommandPIC.VerifyAfterW = False
        End If
    End Sub

    Private Sub OptionGenerateUserID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionGenerateUserID.CheckedChanged
    End Sub

    ''' <summary>
    ''' Copies the box into CommandPIC.ShowVerifyVisual.
    ''' </summary>
    Private Sub OptionShowVisual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionShowVisual.CheckedChanged
        If OptionShowVisual.CheckState = CheckState.Checked Then
            CommandPIC.ShowVerifyVisual = True
        Else
            CommandPIC.ShowVerifyVisual = False
        End If
    End Sub

    ''' <summary>
    ''' Acts only when this control becomes checked and ignores the unchecked transition.
    ''' CheckDeviceID24 therefore follows whichever of this control and Option24NotConfirmDeviceID
    ''' was checked last.
    ''' </summary>
    Private Sub Option24DeviceID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option24DeviceID.CheckedChanged
        If Option24DeviceID.Checked = True Then
            CommandPIC.CheckDeviceID24 = True
        End If
    End Sub
    Private Sub Option24NotConfirmDeviceID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option24NotConfirmDeviceID.CheckedChanged
        If Option24NotConfirmDeviceID.Checked = True Then
            CommandPIC.CheckDeviceID24 = False
        End If
    End Sub

    ''' <summary>
    ''' Choosing this mode sets Use_EICSP and forces the three Option24Not boxes checked; leaving
    ''' the mode does not uncheck them.
    ''' </summary>
    Private Sub Option24_EICSP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option24_EICSP.CheckedChanged
        If Option24_EICSP.Checked = True Then
            CommandPIC.Use_EICSP = True
            Option24NotErasePE.Checked = True
            Option24NotWritePE.Checked = True
            Option24NotVerifyPE.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Same checked-only pairing as the device-ID controls: Use_EICSP follows whichever of
    ''' Option24_ICSP and Option24_EICSP was checked last.
    ''' </summary>
    Private Sub Option24_ICSP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option24_ICSP.CheckedChanged
        If Option24_ICSP.Checked = True Then
            CommandPIC.Use_EICSP = False
        End If
    End Sub
    ''' <summary>
    ''' Another checked-only pair with Option24ForceEraseCP; both handlers write
    ''' WarningBeforeEraseCP, and the later checked control decides its value.
    ''' </summary>
    Private Sub Option24WarningBeforeEraseCP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option24WarningBeforeEraseCP.CheckedChanged
        If Option24WarningBeforeEraseCP.Checked = True Then
            CommandPIC.WarningBeforeEraseCP = True
        End If
    End Sub
    Private Sub Option24ForceEraseCP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option24ForceEraseCP.CheckedChanged
        If Option24ForceEraseCP.Checked = True Then
            CommandPIC.WarningBeforeEraseCP = False
        End If
    End Sub

End Class
End Namespace
