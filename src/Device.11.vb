' Confirms that the chip read from the programmer matches the device the user selected before work
' goes on. It reads the ID with CheckDeviceID24 or CheckDeviceID depending on Core, then calls
' デバイスＩＤ検索, then compares the masked IDs and the names DevName and DevNameTmp. On a mismatch it
' asks the user to stop, to continue, or to switch the selection to DevNameTmp, which updates the
' matching family list in Main. A False result always means work must stop.
Namespace PICProg4U
Partial Module Device

    Function デバイスＩＤ確認() As Boolean
        ' Core 24 uses the 24-bit ID reader; every other Core value uses CheckDeviceID.
        If Core = 24 Then
            If CheckDeviceID24 = False Then Return False
        Else
            If CheckDeviceID = False Then Return False
        End If

        ' A zero ID is treated as no answer from the chip, so エンド() runs before the message is
        ' shown.
        If DeviceIDTemp = 0 Then
            エンド()
            Info = "デバイスＩＤを確認できません！　作業を中止します。"
            UpdateMsg("N")
            UpdateInfo()
            Return False
        End If

        ' An empty result from デバイスＩＤ検索 stops work without showing a message here.
        If デバイスＩＤ検索() = "" Then
            エンド()
            Return False
        End If

        ' Only bits set in DeviceIDmask count, e.g. with mask &HFFE0 the IDs &H1234 and &H1236
        ' both give &H1220 and match; a name difference alone also enters this branch.
        If ((DeviceID And DeviceIDmask) <> (DeviceIDTemp And DeviceIDmask)) Or (DevName <> DevNameTmp) Then

            ' With no name in DevNameTmp the user decides; answering No falls through to the final
            ' Return True.
            If DevNameTmp = "" Then
                Info = "選択されたデバイス " + DevName + " と読み取ったデバイスＩＤが異なっています。"
                UpdateInfo()
                UpdateMsg("N")
                Info += vbCrLf & "作業を中断しますか？"
                Dim a As Integer = MsgBox(Info, MsgBoxStyle.YesNo, "PICProg4U")

                If a = vbYes Then
                    エンド()
                    Info = "作業を中断しました。"
                    UpdateInfo()
                    UpdateMsg("N")
                    Return False
                ElseIf a = vbNo Then
                    Info = "作業を続行します。"
                    UpdateInfo()
                    UpdateMsg("N")
                End If

            ElseIf DevNameTmp <> DevName Then
                Info = "デバイスはおそらく " + DevNameTmp + " です！"
                UpdateInfo()
                UpdateMsg("N")

                ' A name containing "/" is not switched to automatically, so the user must
                ' reselect from the menu.
                If DevNameTmp.Contains("/") Then
                    エンド()

                    Dim bf As String = Info
                    Info = "メニューからデバイスを選択しなおしてください！"
                    UpdateInfo()
                    MsgBox(bf + vbCrLf + Info, MsgBoxStyle.Information)

                    Return False
                End If

                Dim bf2 As String = Info
                Info = "デバイスを" + DevNameTmp + "に自動的に選択しなおします。"
                UpdateInfo()

                ' Cancel stops work, while OK replaces DevName with DevNameTmp.
                Dim a As Integer = MsgBox(bf2 + vbCrLf + Info, MsgBoxStyle.OkCancel)
                Application.DoEvents()

                If a = vbCancel Then
                    エンド()
                    Info = "作業を中断しました。"
                    UpdateInfo()
                    UpdateMsg("N")
                    Return False
                ElseIf a = vbOK Then

                    DevName = DevNameTmp
                    ' FamilyTmp picks which family list in Main shows the new name; a value not
                    ' listed here changes no list.
                    Select Case FamilyTmp
                        Case PIC10F
                            Main.PIC10Ffamily.SelectedItem = DevName
                        Case PIC12C
                            Main.PIC12Cfamily.SelectedItem = DevName
                        Case PIC12F
                            Main.PIC12Ffamily.SelectedItem = DevName
                        Case PIC16F
                            Main.PIC16Ffamily.SelectedItem = DevName
                        Case PIC18F
                            Main.PIC18Ffamily.SelectedItem = DevName
                        Case PIC18FJ
                            Main.PIC18FJfamily.SelectedItem = DevName
                        Case dsPIC30F
                            Main.dsPIC30Ffamily.SelectedItem = DevName
                        Case dsPIC33F
                            Main.dsPIC33Ffamily.SelectedItem = DevName
                        Case PIC24H
                            Main.PIC24Hfamily.SelectedItem = DevName
                        Case PIC24FJ
                            Main.PIC24FJfamily.SelectedItem = DevName
                        Case PIC24FK
                            Main.PIC24FKfamily.SelectedItem = DevName
                    End Select
                    Application.DoEvents()

                    ' The file is reloaded only when a file name is set and Main.書き込み中フラグ is on; a
                    ' failed reload returns False.
                    If (ファイル名 <> "") AndAlso (Main.書き込み中フラグ) Then
                        If Main.ファイルを読み込む() = False Then
                            Return False
                        End If
                    End If

                    Return True
                End If
            End If
        End If

        ' Reached when the IDs and names match, or when the user chose to continue.
        Return True
    End Function

End Module
End Namespace
