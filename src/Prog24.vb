' Erase, read, write, verify and blank-check operations for the device families chosen by
' Device.Family (&H30F, &H33F, &H241, &H24F, &H24D). Each operation sends the work to
' family-specific SIX_ routines in plain ICSP mode, or to _EX routines when CommandPIC.Use_EICSP
' selects the extended mode that runs through a programming executive (PE). Most device access
' sits between Enter_ICSP_Mode and Exit_ICSP_Mode, and progress goes out by setting the shared
' Info string and then calling UpdateInfo and UpdateMsg with a status code such as "I", "OK", "N",
' "C" or "E". The verify and blank-check routines first reread the device into shared buffers
' (CodeInDevice, EEDataInDevice, BufL/BufH, bufConfig, TestMemData). They then compare those
' buffers with the file images (Code, EEData, CfgL/CfgH) or with default values. Failures are
' reported as a False return or an early exit, and most entry points catch exceptions and offer to
' log ex.ToString.
Namespace PICProg4U
Module Prog24
    ''' <summary>
    ''' Gets the device ready before an operation. It returns False when the device-ID check is on
    ''' and fails. In extended ICSP mode it also returns False when no working PE can be confirmed
    ''' or installed; in every other case it returns True.
    ''' </summary>
    Function Prog24_Initial_Setup() As Boolean
        ' DevNameTmp is cleared both before and after the ID check, so a temporary name left by
        ' that check does not carry into later steps.
        Device.DevNameTmp = ""

        If CommandPIC.CheckDeviceID24 = True Then
            If Read_DeviceID_24() = False Then
                Info = "作業を中止しました。"
                UpdateInfo()
                UpdateMsg("N")
                Return False
            End If
        End If

        Device.DevNameTmp = ""

        If CommandPIC.Use_EICSP = True Then
            ' When the application ID read back is not one of the accepted values, the PE counts
            ' as absent and has to be loaded from the PE directory and written to the device.
            If Read_Application_ID() = False Then
                ' GetPE_Directory returns the text "OK" on success. Any other string is an error
                ' message that is shown as Info before the explanatory dialog.
                Dim Msg As String = GetPE_Directory()
                If Msg <> "OK" Then
                    Info = Msg
                    UpdateInfo()
                    UpdateMsg("N")
                    Msg = "拡張ICSPモードを利用するためには、PE(プログラミング エグゼクティブ)が" & vbNewLine &
                       "あらかじめデバイスに書き込まれている必要があります。" & vbNewLine &
                       "PICProg4U は PE をデバイスに自動的に書き込むことができますが、" & vbNewLine &
                       "この機能を利用するためには、MPLAB-IDE が必要です。"
                    MsgBox(Msg)
                    Return False
                Else
                    ' Import_PE loads the executive image. On failure control jumps to
                    ' Import_PE_Fail. On success the image is written, and after a good write
                    ' control jumps past the failure block to Import_Program_Success.
                    If Import_PE() = False Then
                        GoTo Import_PE_Fail
                    Else
                        If Write_Programming_Executive() = False Then
                            Return False
                        Else
                            GoTo Import_Program_Success
                        End If
                    End If

' Only the GoTo on a failed Import_PE reaches this label, because every path in the Else branch
' above either returns or jumps away first.
Import_PE_Fail:
                    Info = "PEが見つかりません！"
                    UpdateInfo()
                    UpdateMsg("I")
                    Return False
                End If
            End If
' Two paths meet here: an application ID that was already valid, and a freshly written PE. Setup
' fails if Get_PE_Version(True) fails.
Import_Program_Success:
            ms(100)
            If Get_PE_Version(True) = False Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Acts only for family &amp;H30F. It reads configuration memory and uses bit 7 of BufH(0) to
    ''' report whether clock switching is on, which rules out extended ICSP. For any other family
    ''' the body does nothing and VB returns the default False.
    ''' </summary>
    Function クロック切替モードチェック２４() As Boolean
        If Device.Family = &H30F Then
            Try
                If Device.Family = &H30F Then
                    Enter_ICSP_Mode_dsPIC30F()
                    SIX_Read_Configuration_Memory_30F()
                    Exit_ICSP_Mode_dsPIC30F()
                End If
                ' The bit is tested active-low. BufH(0) = &H7F gives &H7F And &H80 = 0, so clock
                ' switching is reported enabled and the result is False. BufH(0) = &HC7 gives
                ' &H80, so the result is True.
                If (BufH(0) And &H80) <> &H80 Then
                    Info = "クロック切り替えモードが有効になっています(拡張ICSPモードは使用できません)。"
                    UpdateInfo()
                    UpdateMsg("N")
                    クロック切替モードチェック２４ = False
                Else
                    Info = "クロック切り替えモードは無効です(拡張ICSPモードが使用できます)。"
                    UpdateInfo()
                    UpdateMsg("OK")
                    クロック切替モードチェック２４ = True
                End If
            Catch ex As Exception
                ' Clicking OK in this dialog writes the full exception text to the info log;
                ' Cancel discards it. In both cases the check returns False.
                Info = "クロック切替モードの調査中に何らかの例外エラーが発生しました！" & vbNewLine &
                       "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
                Dim rtn As Integer
                rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
                If rtn = MsgBoxResult.Ok Then
                    Info = ex.ToString
                    UpdateInfo()
                End If
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Bulk-erases the whole device in plain ICSP mode with the family's own erase sequence, which
    ''' also clears code protection. It returns False if entering or leaving ICSP mode fails, if the
    ''' family is not listed, or on any exception, which is swallowed without a message.
    ''' </summary>
    Function Chip_Erase_ICSP() As Boolean
        Info = "デバイスを消去中(コードプロテクトは解除されます)……"
        UpdateInfo()
        UpdateMsg("I")

        Try
            If Enter_ICSP_Mode() = False Then Return False

            Select Case Device.Family
                Case &H30F
                    SIX_ERASE_BULK_Code_30F()
                    ' For &H30F, CommandPIC.EID24 also erases the unit ID area after the bulk
                    ' erase.
                    If CommandPIC.EID24 Then
                        SIX_Erase_UnitID()
                    End If
                ' &H33F and &H241 share one erase routine. So do the read, write and PE routines
                ' elsewhere in this module.
                Case &H33F, &H241
                    SIX_ERASE_BULK_Code_24H()
                Case &H24F
                    SIX_ERASE_BULK_Code_24F()
                Case &H24D
                    SIX_ERASE_CHIP_24FK()
                Case Else
                    Return False
            End Select
            If Exit_ICSP_Mode() = False Then Return False

            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Erases the areas selected by CommandPIC flags: ECHIP24 for the whole chip, EP24 for program
    ''' memory, EBS/ESS/EGS for the boot, secure and general segments, EC24 for configuration and
    ''' ED24 for data EEPROM. Before a chip or program erase it reads code protection and asks for
    ''' confirmation. In extended mode the PE routines are used. In plain mode most families fall
    ''' back to a full Chip_Erase_ICSP, while &amp;H24D can erase single segments by row.
    ''' </summary>
    Function Erase_24() As Boolean
        Dim CPinfo As String
        Dim Msg As String

        ' The protection prompt appears only for chip or program erases. An erase of segments,
        ' configuration or EEPROM alone goes straight to the device.
        If (CommandPIC.ECHIP24 <> 0) Or (CommandPIC.EP24 <> 0) Then
            CPinfo = ""
            If Check_CODE_PROTECT_24(CPinfo) = True Then
                Info = "プログラムメモリはコードプロテクトされています。"
                UpdateInfo()
                UpdateMsg("N")

                Msg = Info & vbNewLine &
                      "プロテクト状態 = " & CPinfo & vbNewLine & vbNewLine &
                      "書き込み保護が設定されていると、書き込みや消去はできません。" & vbNewLine &
                      "また、読み取り保護が設定されていると、読み取りや照合ができません。" & vbNewLine & vbNewLine &
                      "コードプロテクトを解除しますか？" & vbNewLine & vbNewLine &
                      "注意：コードプロテクトを解除すると、メモリの内容は消去されます。"
                ' Answering No stops the erase with False. Answering Yes continues, and the erase
                ' below is itself what removes the protection.
                If MessageBox.Show(Msg, "PICProg4U", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Info = "デバイスの消去を中止しました。"
                    UpdateInfo()
                    UpdateMsg("I")
                    Return False
                End If
            End If
        End If

        Try
            ' In the extended branch every failing PE call returns False at once, so the areas
            ' after it are left untouched.
            If CommandPIC.Use_EICSP = True Then
                Select Case Device.Family
                    ' In extended mode &H30F has no erase steps here, yet it still reaches the
                    ' success message at the end.
                    Case &H30F

                    Case &H33F, &H241
                        ' A chip erase erases all code through the PE and then the configuration
                        ' separately.
                        If (CommandPIC.ECHIP24 <> 0) Then
                            If Bulk_Erase_EX() = False Then Return False
                            If Erase_Config_24H_EX() = False Then Return False
                        Else
                            If (CommandPIC.EP24 <> 0) Then
                                If Bulk_Erase_EX() = False Then Return False
                            Else
                                ' The segment bounds come from BS_END and SS_END. For example,
                                ' BS_END = &H3FE and SS_END = &H7FE erase BS from 0 to &H3FF and
                                ' SS from &H3FF to &H7FF. GS then runs from &H7FF to
                                ' Device.CodeMem + 2.
                                If (CommandPIC.EBS <> 0) Then
                                    ' A BS_END of 0 means no boot segment is set up. The erase is
                                    ' then skipped with a notice instead of failing.
                                    If CommandPIC.BS_END > 0 Then
                                        If SIX_ERASE_PAGE_24H(0, CommandPIC.BS_END + 1, "起動区画(BS)") = False Then Return False
                                    Else
                                        Info = "起動区画(BS)が設定されていません。消去は無視されます。"
                                        UpdateInfo()
                                        UpdateMsg("N")
                                    End If
                                End If
                                If (CommandPIC.ESS <> 0) Then
                                    If CommandPIC.SS_END > 0 Then
                                        If SIX_ERASE_PAGE_24H(CommandPIC.BS_END + 1, CommandPIC.SS_END + 1, "安全区画(SS)") = False Then Return False
                                    Else
                                        Info = "安全区画(SS)が設定されていません。消去は無視されます。"
                                        UpdateInfo()
                                        UpdateMsg("N")
                                    End If

                                End If
                                If (CommandPIC.EGS <> 0) Then
                                    ' The four branches only choose where GS starts: after SS_END
                                    ' when a secure segment exists, otherwise after BS_END, and at
                                    ' 1 when neither segment is set.
                                    If ((CommandPIC.BS_END > 0) And (CommandPIC.SS_END > 0)) Then
                                        If SIX_ERASE_PAGE_24H(CommandPIC.SS_END + 1, Device.CodeMem + 2, "汎用区画(GS)") = False Then Return False
                                    ElseIf ((CommandPIC.BS_END > 0) And (CommandPIC.SS_END = 0)) Then
                                        If SIX_ERASE_PAGE_24H(CommandPIC.BS_END + 1, Device.CodeMem + 2, "汎用区画(GS)") = False Then Return False
                                    ElseIf ((CommandPIC.BS_END = 0) And (CommandPIC.SS_END > 0)) Then
                                        If SIX_ERASE_PAGE_24H(CommandPIC.SS_END + 1, Device.CodeMem + 2, "汎用区画(GS)") = False Then Return False
                                    ElseIf ((CommandPIC.BS_END = 0) And (CommandPIC.SS_END = 0)) Then
                                        If SIX_ERASE_PAGE_24H(1, Device.CodeMem + 2, "汎用区画(GS)") = False Then Return False
                                    End If
                                End If
                            End If
                            ' Configuration is erased here only on the non-chip path. A chip erase
                            ' already erased it right after the bulk erase.
                            If CommandPIC.EC24 <> 0 Then
                                If Erase_Config_24H_EX() = False Then Return False
                            End If
                        End If

                    ' &H24F and &H24D have no partial erase in extended mode. Any of ECHIP24, EP24
                    ' or EC24 leads to a full Bulk_Erase_EX, and segment flags alone erase
                    ' nothing.
                    Case &H24F
                        If CommandPIC.ECHIP24 <> 0 Then
                            If Bulk_Erase_EX() = False Then Return False
                        ElseIf (CommandPIC.EP24 <> 0) Or (CommandPIC.EC24 <> 0) Then
                            If Bulk_Erase_EX() = False Then Return False
                        End If

                    Case &H24D
                        If CommandPIC.ECHIP24 <> 0 Then
                            If Bulk_Erase_EX() = False Then Return False
                        ElseIf (CommandPIC.EP24 <> 0) Or (CommandPIC.EC24 <> 0) Then
                            If Bulk_Erase_EX() = False Then Return False
                        End If
                End Select
            Else
                ' In plain ICSP mode, the first four families do a full Chip_Erase_ICSP whenever
                ' ECHIP24, EP24 or EC24 is set, and the segment flags are ignored.
                Select Case Device.Family
                    Case &H30F
                        If CommandPIC.ECHIP24 <> 0 Then
                            If Chip_Erase_ICSP() = False Then Return False
                        ElseIf (CommandPIC.EP24 <> 0) Or (CommandPIC.EC24 <> 0) Then
                            If Chip_Erase_ICSP() = False Then Return False
                        End If

                    Case &H33F, &H241
                        If CommandPIC.ECHIP24 <> 0 Then
                            If Chip_Erase_ICSP() = False Then Return False
                        ElseIf (CommandPIC.EP24 <> 0) Or (CommandPIC.EC24 <> 0) Then
                            If Chip_Erase_ICSP() = False Then Return False
                        End If

                    Case &H24F
                        If CommandPIC.ECHIP24 <> 0 Then
                            If Chip_Erase_ICSP() = False Then Return False
                        ElseIf (CommandPIC.EP24 <> 0) Or (CommandPIC.EC24 <> 0) Then
                            If Chip_Erase_ICSP() = False Then Return False
                        End If

                    Case &H24D
                        If CommandPIC.ECHIP24 <> 0 Then
                            ' A chip erase on &H24D returns straight away with the result of
                            ' Chip_Erase_ICSP. That function has already posted its own success
                            ' message, and the configuration and EEPROM steps below are skipped.
                            If Chip_Erase_ICSP() = True Then
                                Return True
                            Else
                                Return False
                            End If
                        ElseIf CommandPIC.EP24 <> 0 Then
                            ' CommandPIC.FBS of -1 marks a device without a boot-segment entry, so
                            ' only values above -1 are passed to the row erase.
                            If CommandPIC.FBS > -1 Then
                                If SIX_ERASE_ROW_24FK(CommandPIC.FBS) = False Then Return False
                            End If
                            ' A program erase on &H24D always erases the general segment row, and
                            ' erases the boot row as well when one exists.
                            If SIX_ERASE_ROW_24FK(CommandPIC.FGS) = False Then Return False
                        Else
                            ' Without EP24, the boot and general rows are erased only as EBS and
                            ' EGS select them. The boot row still needs FBS above -1.
                            If CommandPIC.EBS <> 0 Then
                                If CommandPIC.FBS > -1 Then
                                    If SIX_ERASE_ROW_24FK(CommandPIC.FBS) = False Then Return False
                                End If
                            End If
                            If CommandPIC.EGS <> 0 Then
                                If SIX_ERASE_ROW_24FK(CommandPIC.FGS) = False Then Return False
                            End If
                        End If
                        ' On &H24D the configuration and EEPROM erases follow any non-chip path.
                        ' Their results are not checked, so the function still reports success
                        ' after them.
                        If CommandPIC.EC24 <> 0 Then
                            SIX_ERASE_CFG_24FK()
                        End If
                        If CommandPIC.ED24 <> 0 Then
                            SIX_ERASE_EE_24FK()
                        End If
                 End Select
            End If

            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Erases the executive (PE) memory with the family's routine. The results of Enter_ICSP_Mode
    ''' and Exit_ICSP_Mode are not checked. An exception brings up the OK/Cancel dialog that can log
    ''' its details.
    ''' </summary>
    Sub Erase_Programming_Executive()
        Try
            Info = "エグゼクティブ コードメモリを消去中……"
            UpdateInfo()
            UpdateMsg("I")

            Enter_ICSP_Mode()
            Select Case Device.Family
                Case &H30F
                    SIX_Erase_Exec_30F()
                Case &H33F, &H241
                    SIX_Erase_Exec_24F()
                Case &H24F
                    SIX_Erase_Exec_24F()
                Case &H24D
                    SIX_Erase_Exec_24FK()
            End Select
            Exit_ICSP_Mode()

            Info = "エグゼクティブ コードメモリを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Catch ex As Exception
            Info = "エグゼクティブ コードメモリの消去中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads configuration word 1 and maps its code-protect bits to a label. The masked value
    ''' bufConfig1 And GCP_GWRP_OFF is matched against four CommandPIC patterns. The all-off pattern
    ''' and any value that matches none of them give an empty string, and a matching pattern gives
    ''' its label with a trailing space.
    ''' </summary>
    Function Check_CODE_PROTECT_24FJ() As String
        Dim prot As String
        Dim bu As Integer

        prot = ""
        ' A failed extended read returns CommandPIC.CP_ERROR instead of a status label.
        ' Check_CODE_PROTECT_24 treats any non-empty result as protected.
        If CommandPIC.Use_EICSP = True Then
            If Read_Config_24F_EX() = False Then Return CommandPIC.CP_ERROR
        Else
            Enter_ICSP_Mode()
            SIX_Read_Configuration_Memory_24FJ()
            Exit_ICSP_Mode()
        End If

        ' Only the bits inside the GCP_GWRP_OFF mask take part. Every other bit of configuration
        ' word 1 is dropped before the comparisons.
        bu = bufConfig1 And CommandPIC.GCP_GWRP_OFF
        If bu = CommandPIC.GCP_GWRP_OFF Then
            Return prot
        End If
        If bu = CommandPIC.GCP_ON Then
            prot = "GCP_ON "
        End If
        If bu = CommandPIC.GWRP_ON Then
            prot = "GWRP_ON "
        End If
        If bu = CommandPIC.GCP_GWRP_ON Then
            prot = "GCP_GWRP_ON "
        End If
        Return prot
    End Function

    ''' <summary>
    ''' Builds a space-separated list of active protections from bufConfig, using the register
    ''' layout named by CommandPIC.ProtectType. Every test is active-low: when a bit masked with its
    ''' constant differs from that constant, the bit is clear and the label is added. An unknown
    ''' ProtectType returns an empty string.
    ''' </summary>
    Function Check_CODE_PROTECT_30F() As String
        Dim prot As String

        prot = ""
        ' In extended mode nothing is read here, so bufConfig must already hold the configuration
        ' from an earlier read.
        If CommandPIC.Use_EICSP = True Then

        Else
            Enter_ICSP_Mode()
            SIX_Read_Configuration_Memory_30F()
            Exit_ICSP_Mode()
        End If

        Select Case CommandPIC.ProtectType
            Case "TABLE 5-3"
                ' The first test in each table assigns prot and the later ones append. With GSS
                ' clear and BWRP clear under TABLE 5-3, the result is "GSS_ON BWRP_ON".
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT) Then prot = "GSS_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT) Then prot = prot & "BSS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BWRP_OFF) <> CommandPIC.BWRP_OFF) Then prot = prot & "BWRP_ON"
            ' TABLE 5-8 and TABLE 5-10 test only the general-segment bits, so they can only give
            ' GCP_ON and GWRP_ON.
            Case "TABLE 5-8"
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GCP_OFF) <> CommandPIC.GCP_OFF) Then prot = "GCP_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
            ' TABLE 5-9 and TABLE 5-11 run the same eight tests over the FGS, FSS and FBS
            ' registers.
            Case "TABLE 5-9"
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT) Then prot = "GSS_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
                If ((bufConfig(CommandPIC.FSS) And CommandPIC.ESS_BIT) <> CommandPIC.ESS_BIT) Then prot = prot & "ESS_ON "
                If ((bufConfig(CommandPIC.FSS) And CommandPIC.SSS_BIT) <> CommandPIC.SSS_BIT) Then prot = prot & "SSS_ON "
                If ((bufConfig(CommandPIC.FSS) And CommandPIC.SWRP_OFF) <> CommandPIC.SWRP_OFF) Then prot = prot & "SWRP_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.EBS_BIT) <> CommandPIC.EBS_BIT) Then prot = prot & "EBS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT) Then prot = prot & "BSS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BWRP_OFF) <> CommandPIC.BWRP_OFF) Then prot = prot & "BWRP_ON"
            Case "TABLE 5-10"
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GCP_OFF) <> CommandPIC.GCP_OFF) Then prot = "GCP_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
            Case "TABLE 5-11"
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT) Then prot = "GSS_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
                If ((bufConfig(CommandPIC.FSS) And CommandPIC.ESS_BIT) <> CommandPIC.ESS_BIT) Then prot = prot & "ESS_ON "
                If ((bufConfig(CommandPIC.FSS) And CommandPIC.SSS_BIT) <> CommandPIC.SSS_BIT) Then prot = prot & "SSS_ON "
                If ((bufConfig(CommandPIC.FSS) And CommandPIC.SWRP_OFF) <> CommandPIC.SWRP_OFF) Then prot = prot & "SWRP_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.EBS_BIT) <> CommandPIC.EBS_BIT) Then prot = prot & "EBS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT) Then prot = prot & "BSS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BWRP_OFF) <> CommandPIC.BWRP_OFF) Then prot = prot & "BWRP_ON"
        End Select

        Return prot
    End Function

    ''' <summary>
    ''' Same active-low label building as the &amp;H30F check, over the FGS, FSS and FBS registers,
    ''' for the 3-3 to 3-5 layouts.
    ''' </summary>
    Function Check_CODE_PROTECT_24H() As String
        Dim prot As String

        prot = ""
        If CommandPIC.Use_EICSP = True Then
            ' A failed extended configuration read returns the empty string, which is the same
            ' result an unprotected device gives.
            If Read_Config_24H_EX() = False Then Return prot
        Else
            Enter_ICSP_Mode()
            SIX_Read_Configuration_Memory_24H()
            Exit_ICSP_Mode()
        End If

        Select Case CommandPIC.ProtectType
            Case "TABLE 3-3"
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT) Then prot = "GSS_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT) Then prot = prot & "BSS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BWRP_OFF) <> CommandPIC.BWRP_OFF) Then prot = prot & "BWRP_ON"
            ' TABLE 3-4 also tests the secure-segment bits. TABLE 3-3 and TABLE 3-5 test the same
            ' four general and boot bits.
            Case "TABLE 3-4"
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT) Then prot = "GSS_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
                If ((bufConfig(CommandPIC.FSS) And CommandPIC.SSS_BIT) <> CommandPIC.SSS_BIT) Then prot = prot & "SSS_ON "
                If ((bufConfig(CommandPIC.FSS) And CommandPIC.SWRP_OFF) <> CommandPIC.SWRP_OFF) Then prot = prot & "SWRP_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT) Then prot = prot & "BSS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BWRP_OFF) <> CommandPIC.BWRP_OFF) Then prot = prot & "BWRP_ON"
            Case "TABLE 3-5"
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT) Then prot = "GSS_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT) Then prot = prot & "BSS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BWRP_OFF) <> CommandPIC.BWRP_OFF) Then prot = prot & "BWRP_ON"


        End Select

        Return prot
    End Function

    ''' <summary>
    ''' Reads configuration in plain ICSP mode and labels the protections of the &amp;H24D layouts.
    ''' In extended mode it only posts a notice and then decodes bufConfig as it stands.
    ''' </summary>
    Function Check_CODE_PROTECT_24FK() As String
        Dim prot As String

        prot = ""
        If CommandPIC.Use_EICSP = True Then
            Info = "Check_CODE_PROTECT_24FK(), Use_EICSP,未実装"
            UpdateInfo()
            UpdateMsg("N")
        Else
            Enter_ICSP_Mode()
            SIX_Read_Configuration_Memory_24FK()
            Exit_ICSP_Mode()
        End If

        Select Case CommandPIC.ProtectType
            Case "TABLE 3-7A"
                ' In both tables the GSS_BIT test is reported as "GCP_ON". Blank_Check_24
                ' recognises this label through its "CP" match.
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT) Then prot = "GCP_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
            Case "TABLE 3-7B"
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GSS_BIT) <> CommandPIC.GSS_BIT) Then prot = "GCP_ON "
                If ((bufConfig(CommandPIC.FGS) And CommandPIC.GWRP_OFF) <> CommandPIC.GWRP_OFF) Then prot = prot & "GWRP_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BSS_BIT) <> CommandPIC.BSS_BIT) Then prot = prot & "BSS_ON "
                If ((bufConfig(CommandPIC.FBS) And CommandPIC.BWRP_OFF) <> CommandPIC.BWRP_OFF) Then prot = prot & "BWRP_ON"
        End Select

        Return prot
    End Function

    ''' <summary>
    ''' Sends the protection check to the family's checker and returns the label through str. The
    ''' result is True when the label is non-empty. An unlisted family leaves the label empty, so
    ''' the result is False.
    ''' </summary>
    Function Check_CODE_PROTECT_24(ByRef str As String) As Boolean
        Dim protect As String = ""

        Select Case Device.Family
            Case &H30F
                protect = Check_CODE_PROTECT_30F()
            Case &H33F, &H241
                protect = Check_CODE_PROTECT_24H()
            Case &H24F
                protect = Check_CODE_PROTECT_24FJ()
            Case &H24D
                protect = Check_CODE_PROTECT_24FK()
        End Select

        str = protect

        If protect = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Only &amp;H30F has a step here: its configuration memory is cleared through the dsPIC30F
    ''' enter and exit routines. Other families get the start and finish messages only, and
    ''' exceptions are swallowed.
    ''' </summary>
    Sub Disable_Code_Protect_24()
        Try
            Info = "コードプロテクトの解除中……"
            UpdateInfo()
            UpdateMsg("I")

            If Device.Family = &H30F Then
                Enter_ICSP_Mode_dsPIC30F()
                SIX_Clear_Configuration_Memory()
                Exit_ICSP_Mode_dsPIC30F()
            End If

            Info = "コードプロテクトを解除しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the device ID with the family's reader, refreshes the ID display, and, when
    ''' CommandPIC.CheckDeviceID24 is non-zero, requires デバイスＩＤ確認 to accept it. An unlisted family,
    ''' a failed mode change or an exception returns False.
    ''' </summary>
    Function Read_DeviceID_24() As Boolean
        Try
            If Enter_ICSP_Mode() = False Then Return False

            Select Case Device.Family
                Case &H30F
                    SIX_Read_DeviceID()
                Case &H33F, &H241
                    SIX_Read_DeviceID_24H()
                Case &H24F, &H24D
                    SIX_Read_DeviceID_24F()
                Case Else
                    Return False
            End Select

            If Exit_ICSP_Mode() = False Then Return False

            ' The display is refreshed before the ID is checked, so even an ID that fails the
            ' check is shown.
            Main.デバイスＩＤ表示更新()
            If (CommandPIC.CheckDeviceID24 <> 0) Then
                If デバイスＩＤ確認() = False Then Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function Read_Application_ID() As Boolean
        ' ApplicationID is set to &HFF first. An exception or an unlisted family therefore leaves
        ' a value that no case accepts.
        ApplicationID = &HFF
        Try
            If Enter_ICSP_Mode() = False Then Return False
            Select Case Device.Family
                Case &H30F
                    ' Each family keeps its application ID at a different address: &H5BE for
                    ' &H30F, &H7F0 for &H33F, &H241 and &H24D, and &H3F0, then &H7F0, for &H24F.
                    ' Only &HBB, &HBB/&HCB, or &H9B at &H3F0, is accepted, depending on the family.
                    ApplicationID = SIX_Read_ApplicationID_Word(&H5BE)
                    Main.LBAppIDValue.Text = Dec2Hex(Device.ApplicationID, 2)
                    If ApplicationID = &HBB Then
                        Main.LBAppIDValue.ForeColor = Color.Green
                        Read_Application_ID = True
                    Else
                        Main.LBAppIDValue.ForeColor = Color.Red
                        Read_Application_ID = False
                     End If

                Case &H33F, &H241, &H24D
                    ApplicationID = SIX_Read_ApplicationID_Word(&H7F0)
                    Main.LBAppIDValue.Text = Dec2Hex(Device.ApplicationID, 2)
                    If (ApplicationID = &HBB) Or (ApplicationID = &HCB) Then
                        Main.LBAppIDValue.ForeColor = Color.Green
                        Read_Application_ID = True
                    Else
                        Main.LBAppIDValue.ForeColor = Color.Red
                        Read_Application_ID = False
                    End If
                Case &H24F  '　24FJである
                    ApplicationID = SIX_Read_ApplicationID_Word(&H3F0)
                    Main.LBAppIDValue.Text = Dec2Hex(Device.ApplicationID, 2)
                    If ApplicationID = &H9B Then  '　24FJ
                        Main.LBAppIDValue.ForeColor = Color.Green
                        Read_Application_ID = True
                    Else  '　24FV
                        ApplicationID = SIX_Read_ApplicationID_Word(&H7F0)
                        Main.LBAppIDValue.Text = Dec2Hex(Device.ApplicationID, 2)
                        If (ApplicationID = &HBB) Or (ApplicationID = &HCB) Then
                            Main.LBAppIDValue.ForeColor = Color.Green
                            Read_Application_ID = True
                        Else
                            Main.LBAppIDValue.ForeColor = Color.Red
                            Read_Application_ID = False
                        End If
                    End If
            End Select
            ' The result has been built up in the function-name variable. An unlisted family
            ' leaves it at the default False. The Exit_ICSP_Mode result is ignored.
            Exit_ICSP_Mode()
            Return Read_Application_ID
        Catch ex As Exception
            Info = "アプリケーションIDの読み取り中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads program memory into the device image. Extended mode reads it through the PE with
    ''' Read_Code_EX. Plain mode uses the bit-banged _BB readers for LVP and HVP writers and the
    ''' generic readers otherwise. Verify_CodeMemory_24 and Blank_Check_24 then read the result from
    ''' FileOpenSave.CodeInDevice.
    ''' </summary>
    Function Read_CodeMemory_24() As Boolean
        Try
            If CommandPIC.Use_EICSP = True Then   '　拡張ICSPである
                Info = "コードメモリを読み取り中(PE)……"
                UpdateInfo()
                UpdateMsg("I")

                ' All three cases make the same call. Any other family reads nothing, yet still
                ' reports success.
                Select Case Device.Family
                    Case &H30F
                        If Read_Code_EX() = False Then Return False
                    Case &H33F, &H241
                        If Read_Code_EX() = False Then Return False
                    Case &H24F, &H24D
                        If Read_Code_EX() = False Then Return False
                End Select
            Else  '　ICSPである
                Info = "コードメモリを読み取り中……"
                UpdateInfo()
                UpdateMsg("I")

                ' Only entry into ICSP mode is checked here. The leaving call at the end is not
                ' checked.
                If Enter_ICSP_Mode() = False Then Return False

                Select Case Device.Family
                    Case &H30F
                        If (Writer.ProgType = LVP) Or (Writer.ProgType = HVP) Then
                            SIX_Read_Code_Memory_BB()
                        Else
                            SIX_Read_Code_Memory()
                        End If
                    Case &H33F, &H241
                        If (Writer.ProgType = LVP) Or (Writer.ProgType = HVP) Then
                            SIX_Read_Code_Memory_BB()
                        Else
                            SIX_Read_Code_Memory()
                        End If
                        ' &H33F and &H241 also call Exit_ICSP_Mode_24H before the common
                        ' Exit_ICSP_Mode below.
                        Exit_ICSP_Mode_24H()
                    Case &H24F
                        If (Writer.ProgType = LVP) Or (Writer.ProgType = HVP) Then
                            SIX_Read_Code_Memory_24FBB()
                        Else
                            SIX_Read_Code_Memory()
                        End If
                    Case &H24D
                        If (Writer.ProgType = LVP) Or (Writer.ProgType = HVP) Then
                            SIX_Read_Code_Memory_24FBB()
                        Else
                            SIX_Read_Code_Memory_24FK()
                        End If
                 End Select
                Exit_ICSP_Mode()
            End If
            Info = "コードメモリを読み取りました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        Catch ex As Exception
            Info = "コードメモリの読み取り中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads configuration memory into the buffers that the protection and verify checks use.
    ''' NeedInfo = False suppresses the progress messages; Verify_Configuration_24 passes False
    ''' because it posts its own. Extended mode returns early through its own branch.
    ''' </summary>
    Function Read_Configuration_24(ByVal NeedInfo As Boolean) As Boolean
        Try
            If NeedInfo = True Then
                Info = "コンフィギュレーション メモリを読み取り中……"
                UpdateInfo()
                UpdateMsg("I")
            End If
            ' In extended mode only &H33F, &H241 and &H24F read through the PE. &H30F and &H24D
            ' use the plain SIX readers.
            If CommandPIC.Use_EICSP = True Then
                Select Case Device.Family
                    Case &H30F
                        SIX_Read_Configuration_Memory_30F()   '　TABLE 5-3,5-8～11
                    Case &H33F, &H241
                        If Read_Config_24H_EX() = False Then Return False
                    Case &H24F
                        If Read_Config_24F_EX() = False Then Return False
                    Case &H24D
                        Enter_ICSP_Mode()
                        SIX_Read_Configuration_Memory_24H()
                        Exit_ICSP_Mode()
                End Select
                If NeedInfo = True Then
                    Info = "コンフィギュレーション メモリを読み取りました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Return True
            End If
            ' Plain ICSP path. The success message is posted before ICSP mode is left, and the
            ' result of leaving is not checked.
            Enter_ICSP_Mode()
            Select Case Device.Family
                Case &H30F
                    SIX_Read_Configuration_Memory_30F()   '　TABLE 5-3,5-8～11
                ' &H24D uses the 24H configuration reader, in extended mode too.
                Case &H33F, &H241, &H24D
                    SIX_Read_Configuration_Memory_24H()   '　TABLE 3-3～5
                Case &H24F
                    SIX_Read_Configuration_Memory_24FJ()  '　TABLE 2-1～2
            End Select
            If NeedInfo = True Then
                Info = "コンフィギュレーション メモリを読み取りました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            Exit_ICSP_Mode()
            Return True
        Catch ex As Exception
            Info = "コンフィギュレーション メモリの読み取り中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads data EEPROM into FileOpenSave.EEDataInDevice for the verify and blank checks. It
    ''' returns False only when entering ICSP mode fails or an exception occurs.
    ''' </summary>
    Function Read_EEPROM_24() As Boolean
        Try
            Info = "データEEPROMを読み取り中……"
            UpdateInfo()
            UpdateMsg("I")

            If Enter_ICSP_Mode() = False Then Return False

            ' JDM uses the generic reader. LVP and HVP only have readers for &H30F and
            ' &H24D, so other families read nothing here.
            Select Case Writer.ProgType
                Case JDM
                    SIX_Read_Data_EEPROM()
                Case LVP, HVP
                    If Device.Family = &H30F Then
                        SIX_Read_Data_EEPROM_BB()
                    ElseIf Device.Family = &H24D Then
                        SIX_Read_Data_EEPROM_24FK_BB()
                    End If
            End Select

            Exit_ICSP_Mode()

            Info = "データEEPROMを読み取りました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        Catch ex As Exception
            Info = "データEEPROMの読み取り中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the unit ID area. &amp;H24F returns at once, and extended mode does nothing. &amp;H33F
    ''' and &amp;H241 get their unit IDs through the full configuration read, whatever the writer
    ''' type. Errors are swallowed, so callers cannot tell whether the read worked.
    ''' </summary>
    Sub Read_UnitID_24()
        If Device.Family = &H24F Then Exit Sub
        Try

            If CommandPIC.Use_EICSP = True Then

            Else
                Info = "ユニットＩＤを読み取り中……"
                UpdateInfo()
                UpdateMsg("I")

                Enter_ICSP_Mode()

                Select Case Device.Family
                    Case &H30F
                        Select Case Writer.ProgType
                            Case JDM
                                SIX_Read_UnitID()
                            Case LVP, HVP
                                SIX_Read_UnitID_BB()
                        End Select
                    Case &H33F, &H241
                        Select Case Writer.ProgType
                            Case JDM
                                SIX_Read_Configuration_Memory_24H()
                            Case LVP, HVP
                                SIX_Read_Configuration_Memory_24H()
                        End Select
                End Select

                Exit_ICSP_Mode()

                Info = "ユニットＩＤを読み取りました。"
                UpdateInfo()
                ' The finish message uses status "I", not the "OK" that the other reads post.
                UpdateMsg("I")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the executive (PE) memory, which refreshes the data that Verify_Programming_Executive
    ''' compares, and then updates the executive memory view. Errors do not reach the caller,
    ''' because they are caught here and shown in a dialog.
    ''' </summary>
    Sub Read_Programming_Executive()
        Try
            Info = "エグゼクティブ コードメモリを読み取り中……"
            UpdateInfo()
            UpdateMsg("I")

            Enter_ICSP_Mode()

            Select Case Device.Family
                Case &H30F
                    ' On &H30F only HVP uses the _BB reader. Other families use it for
                    ' both 16 and 32.
                    If Writer.ProgType = HVP Then
                        SIX_Read_Exec_BB()
                    Else
                        SIX_Read_Exec()
                    End If
                Case &H33F, &H241
                    If (Writer.ProgType = LVP) Or (Writer.ProgType = HVP) Then
                        SIX_Read_Exec_BB()
                    Else
                        SIX_Read_Exec()
                    End If
                Case &H24F, &H24D
                    If (Writer.ProgType = LVP) Or (Writer.ProgType = HVP) Then
                        SIX_Read_Exec_24F_BB()
                    Else
                        SIX_Read_Exec()
                    End If
            End Select

            Exit_ICSP_Mode()

            Info = "エグゼクティブ コードメモリを読み取りました。"
            UpdateInfo()
            UpdateMsg("OK")

            ' The display refresh runs only after a read without exceptions.
            Main.エグゼクティブメモリ表示更新()
        Catch ex As Exception
            Info = "エグゼクティブコードメモリの読み取り中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes program memory. In extended mode, WP24 writes the whole code area. Without WP24, WBS,
    ''' WSS and WGS write the boot, secure and general segments with bounds taken from BS_END and
    ''' SS_END. Plain mode writes the whole area with the family's routine. It returns False on a
    ''' failed write or an exception.
    ''' </summary>
    Function Write_CodeMemory_24() As Boolean
        Try
            If CommandPIC.Use_EICSP = True Then
                If CommandPIC.WP24 <> 0 Then
                    If Write_Code_EX() = False Then Return False
                Else
                    ' Segment bounds for writing differ from the erase bounds. With BS_END =
                    ' &H400, SS_END = &H800 and CodeMem = &H2AC00, BS is written from 0 to &H3FF,
                    ' SS from &H401 to &H7FF, and GS from &H801 to &H2AC00.
                    If CommandPIC.WBS <> 0 Then
                        If CommandPIC.BS_END > 0 Then
                            If Write_Page_EX(0, CommandPIC.BS_END - 1, "起動区画(BS)") = False Then Return False
                        Else
                            Info = "起動区画(BS)が設定されていません。書き込みは無視されます。"
                            UpdateInfo()
                            UpdateMsg("N")
                        End If
                    End If
                    If CommandPIC.WSS <> 0 Then
                        If CommandPIC.SS_END > 0 Then
                            If Write_Page_EX(CommandPIC.BS_END + 1, CommandPIC.SS_END - 1, "安全区画(SS)") = False Then Return False
                        Else
                            Info = "安全区画(SS)が設定されていません。書き込みは無視されます。"
                            UpdateInfo()
                            UpdateMsg("N")
                        End If
                    End If
                    If CommandPIC.WGS <> 0 Then
                        ' GS starts after whichever segment ends last, and starts at 0 when
                        ' neither BS nor SS is set up.
                        If ((CommandPIC.BS_END > 0) And (CommandPIC.SS_END > 0)) Then
                            If Write_Page_EX(CommandPIC.SS_END + 1, Device.CodeMem, "汎用区画(GS)") = False Then Return False
                        ElseIf ((CommandPIC.BS_END > 0) And (CommandPIC.SS_END = 0)) Then
                            If Write_Page_EX(CommandPIC.BS_END + 1, Device.CodeMem, "汎用区画(GS)") = False Then Return False
                        ElseIf ((CommandPIC.BS_END = 0) And (CommandPIC.SS_END > 0)) Then
                            If Write_Page_EX(CommandPIC.SS_END + 1, Device.CodeMem, "汎用区画(GS)") = False Then Return False
                        ElseIf ((CommandPIC.BS_END = 0) And (CommandPIC.SS_END = 0)) Then
                            If Write_Page_EX(0, Device.CodeMem, "汎用区画(GS)") = False Then Return False
                        End If
                    End If
                End If
                ' The extended path returns here, before the finish message below, so a successful
                ' PE write posts no "written" notice of its own.
                Return True
            Else

                Info = "コードメモリに書き込み中……"
                UpdateMsg("I")
                UpdateInfo()

                Select Case Device.Family
                    Case &H30F
                        Enter_ICSP_Mode()
                        SIX_Write_Code_Memory(0, Device.NumRows)
                        Exit_ICSP_Mode()
                    Case &H33F, &H241, &H24F
                        Enter_ICSP_Mode()
                        SIX_Write_Code_Memory_24()
                        Exit_ICSP_Mode()
                    Case &H24D
                        ' The &H24D writer enters and leaves ICSP mode itself and can report
                        ' failure. The other families' writers return nothing to check.
                        If SIX_Write_Code_Memory_24FK() = False Then
                            Info = "コードメモリの書き込みを中止しました。"
                            UpdateMsg("N")
                            UpdateInfo()
                            Return False
                        End If
                End Select

            End If
            Info = "コードメモリに書き込みました。"
            UpdateMsg("OK")
            UpdateInfo()
            Return True
        Catch ex As Exception
            Info = "コードメモリの書き込み中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes configuration bits with the family's routine. In extended mode a failed PE write
    ''' exits silently with no error message. Exceptions bring up the logging dialog.
    ''' </summary>
    Sub Write_Configuration_24()
        Try
            Info = "コンフィギュレーション ビットを書き込み中……"
            UpdateInfo()
            UpdateMsg("I")

            If CommandPIC.Use_EICSP = True Then
                Select Case Device.Family
                    Case &H30F
                        SIX_Write_Configuration_Memory_30F()
                    Case &H33F, &H241
                        If Write_Config_24H_EX() = False Then Exit Sub
                    Case &H24F
                        If Write_Config_24F_EX() = False Then Exit Sub
                    Case &H24D
                        ' &H24D writes its configuration bytes in plain ICSP mode, as below.
                        Enter_ICSP_Mode()
                        SIX_Write_Configuration_Memory_24FK()
                        Exit_ICSP_Mode()
                End Select

            Else
                Enter_ICSP_Mode()

                Select Case Device.Family
                    Case &H30F
                        SIX_Write_Configuration_Memory_30F()
                    Case &H33F, &H241
                        SIX_Write_Configuration_Memory_24H()
                    Case &H24F
                        SIX_Write_Configuration_Memory_24FJ()
                    Case &H24D
                        SIX_Write_Configuration_Memory_24FK()
                End Select

                Exit_ICSP_Mode()
            End If

            Info = "コンフィギュレーション ビットを書き込みました。"
            UpdateInfo()
            UpdateMsg("OK")
        Catch ex As Exception
            Info = "コンフィギュレーション ビットの書き込み中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes data EEPROM in plain ICSP mode, only for &amp;H30F and &amp;H24D. Extended mode and
    ''' other families write nothing but still post the success message.
    ''' </summary>
    Sub Write_EEPROM_24()
        Try
            Info = "データEEPROM に書き込み中……"
            UpdateInfo()
            UpdateMsg("I")
            If CommandPIC.Use_EICSP = True Then

            Else
                Enter_ICSP_Mode()

                Select Case Device.Family
                    Case &H30F
                        SIX_Write_Data_EEPROM()
                    Case &H24D
                        SIX_Write_Data_EEPROM_24FK()
                End Select

                Exit_ICSP_Mode()
            End If
            Info = "データEEPROM に書き込みました。"
            UpdateInfo()
            UpdateMsg("OK")
        Catch ex As Exception
            Info = "データEEPROM の書き込み中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the unit ID, only on &amp;H30F, through the dsPIC30F enter and exit routines. Other
    ''' families return at once, and exceptions are swallowed.
    ''' </summary>
    Sub Write_UnitID_24()
        Try
            If Device.Family <> &H30F Then Exit Sub
            Info = "ユニットIDを書き込み中……"
            UpdateInfo()
            UpdateMsg("I")

            Enter_ICSP_Mode_dsPIC30F()

            SIX_Write_UnitID()

            Exit_ICSP_Mode_dsPIC30F()

            Info = "ユニットIDを書き込みました。"
            UpdateInfo()
            UpdateMsg("OK")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the PE image to executive memory with the family's routine. Prog24_Initial_Setup
    ''' calls it when the application ID is missing. Only an exception makes it return False,
    ''' because the mode changes and writers report nothing here.
    ''' </summary>
    Function Write_Programming_Executive() As Boolean
        Try
            Info = "PE を書き込み中……"
            UpdateInfo()
            UpdateMsg("I")
            Enter_ICSP_Mode()

            Select Case Device.Family
                Case &H30F
                    SIX_Write_Exec_30F()
                Case &H33F, &H241
                    SIX_Write_Exec_24H()
                Case &H24F
                    SIX_Write_Exec_24F()
                Case &H24D
                    SIX_Write_Exec_24FK()
            End Select

            Exit_ICSP_Mode()

            Info = "PE を書き込みました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        Catch ex As Exception
            Info = "PE の書き込み中に何らかの例外エラーが発生しました！" & vbNewLine &
                   "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Rereads program memory and compares it word by word with the file image. The mismatches
    ''' counted depend on the family and the verify flags. Results are listed, coloured in the code
    ''' grid, and summarised. It returns True only when no counted mismatch remains.
    ''' </summary>
    Function Verify_CodeMemory_24() As Boolean
        Dim i As Integer
        Dim r As Integer
        Dim j As Integer
        Dim rr As Integer
        Dim ee As Integer
        Dim rtn As Boolean
        Dim ErrorCount As Integer
        Dim Loc As Integer
        Dim TMP As Integer
        Dim Last As Integer

        ErrorCount = 0
        rtn = False

        ' The code grid shows 4 word columns in ASCII view and 8 otherwise. The grid column r runs
        ' from 1 to Last and then wraps.
        If ShowAscii = True Then
            Last = 4
        Else
            Last = 8
        End If
        Info = "プログラムメモリを照合中……"
        UpdateInfo()
        UpdateMsg("I")

        If Read_CodeMemory_24() = False Then Return False

        Info = "照合中……"
        UpdateInfo()
        UpdateMsg("I")

            '　dsPIC30F(&H30F)もdsPIC33F/PIC24H(&H33F, &H241)もここで行う。
        Dim lastrow As Integer
        ' lastrow is in program addresses, and each instruction takes two addresses. The byte
        ' arrays hold 4 bytes per instruction, which is why the loop runs to lastrow * 2.
        lastrow = Device.CodeMem
        ' For &H24F the compare range runs up to the configuration-word address, Config3Mem when
        ' present and otherwise Config2Mem, so the flash configuration words are verified together
        ' with the code.
        If Device.Family = &H24F Then
            If Device.Config3Mem > 0 Then
                lastrow = Device.Config3Mem
            Else
                lastrow = Device.Config2Mem
            End If
        End If

        Main.ProgBarSet(0, lastrow, 0, 5)

        r = 1
        ' i steps one instruction (4 bytes) at a time, and address = i / 2. Bytes i, i + 1 and i +
        ' 2 give the low, middle and high bytes of the 24-bit word, and byte i + 3 is not
        ' compared.
        For i = 0 To lastrow * 2 Step 4
            If i > 8 Then
                Main.DataGridCode.Visible = False
            End If

            Main.ProgBarStart(lastrow * 2 - i)
            Application.DoEvents()
            ' For example, at i = 8, Code(10) = &H12, Code(9) = &H34 and Code(8) = &H56 give TMP =
            ' &H123456 for address 4.
            TMP = FileOpenSave.Code(i + 2) * &H10000 + FileOpenSave.Code(i + 1) * &H100 + FileOpenSave.Code(i)
            Loc = FileOpenSave.CodeInDevice(i + 2) * &H10000 + FileOpenSave.CodeInDevice(i + 1) * &H100 + FileOpenSave.CodeInDevice(i)
            rtn = False
            ' A differing word counts as an error only if the rules below set rtn. For &H30F no
            ' rule applies, so its differences are not counted. Differences outside the selected
            ' ranges are neither counted nor coloured.
            If TMP <> Loc Then
                If Device.Family = &H24F Then
                    rtn = True
                End If
                ' For &H24D, VP24 or both segment flags verify everything. VBS alone covers i
                ' below BS_END * 2, and VGS alone covers i from (BS_END + 2) * 2. For example,
                ' BS_END = &H400 makes GS start at i = &H804.
                If Device.Family = &H24D Then
                    If CommandPIC.VP24 Then
                        rtn = True
                    Else
                        If (CommandPIC.VBS = True) And (CommandPIC.VGS = True) Then
                            rtn = True
                        End If
                        If (CommandPIC.VBS = True) And (CommandPIC.VGS = False) And (i < CommandPIC.BS_END * 2) Then
                            rtn = True
                        End If
                        If (CommandPIC.VBS = False) And (CommandPIC.VGS = True) And (i >= (CommandPIC.BS_END + 2) * 2) Then
                            rtn = True
                        End If
                    End If
                End If

                ' For &H33F and &H241 the byte ranges are BS: i < BS_END * 2, SS: BS_END * 2 <= i
                ' < SS_END * 2, and GS: from the last segment end up to lastrow * 2. Each range
                ' counts only when its segment is configured (END > 0).
                If (Device.Family = &H33F) Or (Device.Family = &H241) Then

                    If CommandPIC.VP24 Then
                        rtn = True
                    Else
                        If CommandPIC.VBS = True Then
                            If (CommandPIC.BS_END > 0) And (i < CommandPIC.BS_END * 2) Then
                                rtn = True
                            End If
                        End If
                        If CommandPIC.VSS = True Then
                            If (CommandPIC.SS_END > 0) And ((i >= CommandPIC.BS_END * 2) And (i < CommandPIC.SS_END * 2)) Then
                                rtn = True
                            End If
                        End If
                        If CommandPIC.VGS = True Then
                            If ((CommandPIC.BS_END > 0) And (CommandPIC.SS_END > 0)) Then
                                If ((i >= CommandPIC.SS_END * 2) And (i < lastrow * 2)) Then
                                    rtn = True
                                End If
                            ElseIf ((CommandPIC.BS_END > 0) And (CommandPIC.SS_END = 0)) Then
                                If ((i >= CommandPIC.BS_END * 2) And (i < lastrow * 2)) Then
                                    rtn = True
                                End If
                            ElseIf ((CommandPIC.BS_END = 0) And (CommandPIC.SS_END > 0)) Then
                                If ((i >= CommandPIC.SS_END * 2) And (i < lastrow * 2)) Then
                                    rtn = True
                                End If
                            ElseIf ((CommandPIC.BS_END = 0) And (CommandPIC.SS_END = 0)) Then
                                ' With neither segment configured, VGS alone counts every
                                ' differing word.
                                rtn = True
                            End If
                        End If
                    End If
                End If

                If rtn = True Then
                    ErrorCount = ErrorCount + 1
                    ' The first error's column and row (row = i \ (4 * Last)) are kept so the grid
                    ' can be scrolled to it after the loop. With Last = 8 and i = 40, the row is 1
                    ' and the column r is 3.
                    If ErrorCount = 1 Then
                        rr = r
                        ee = i \ (4 * Last)
                    End If
                    ' Only the first ten errors are listed, and the eleventh posts a notice that
                    ' listing has stopped. Errors after that are still counted and coloured.
                    If ErrorCount <= 10 Then
                        Info = Dec2Hex(CInt(i / 2), 6) & "h番地で照合のエラーがありました。正：" & Dec2Hex(TMP, 6) & "h、誤：" & Dec2Hex(Loc, 6) & "h"
                        UpdateInfo()
                        Application.DoEvents()
                    End If

                    If ErrorCount = 11 Then
                        Info = "照合エラーが多いので記録を中止しました。"
                        UpdateInfo()
                        Application.DoEvents()
                    End If

                    If ShowVerifyVisual24 = True Then
                        Main.DataGridCode(r, i \ (4 * Last)).Style.BackColor = Color.LightSalmon
                        Application.DoEvents()
                    End If
                End If
            Else
                If ShowVerifyVisual24 = True Then
                    ' Selecting and then clearing the cell scrolls the grid to it before it is
                    ' coloured green.
                    Main.DataGridCode(r, i \ (4 * Last)).Selected = True
                    Main.DataGridCode(r, i \ (4 * Last)).Selected = False
                    Main.DataGridCode(r, i \ (4 * Last)).Style.BackColor = Color.LightGreen

                    Application.DoEvents()
                End If
            End If

            If i = 10 Then
                Main.DataGridCode.Visible = False
                Application.DoEvents()
            End If
            ' r moves forward once per word, so it follows the grid column of word i.
            If r < Last Then
                r = r + 1
            Else
                r = 1
            End If
        Next i
        Main.DataGridCode.Visible = True
        Main.ProgBarStop()
        Application.DoEvents()

        ' On failure the view switches to the device-info code tab and the grid scrolls to the
        ' first failing cell. The message gives the total error count.
        If ErrorCount > 0 Then
            If ShowVerifyVisual24 = True Then
                Main.DataGridCode(rr, ee).Selected = True
                Main.DataGridCode(rr, ee).Selected = False
                Application.DoEvents()
            End If

            Info = "照合エラー！ プログラムメモリに" & ErrorCount & "個のエラーがあります。"
            UpdateInfo()
            UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabDeviceInfo
            Main.TabDevice.SelectedTab = Main.TabCode
            Application.DoEvents()
            Return False
        Else

            If ShowVerifyVisual24 = True Then
                Main.DataGridCode(1, 0).Selected = True
                Main.DataGridCode(1, 0).Selected = False
                Application.DoEvents()
            End If

            Info = "プログラムメモリを照合しました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Rereads configuration without messages and compares it with the file's expected values.
    ''' Every mismatch is reported and counted, and checking does not stop at the first one. It
    ''' returns True only when no mismatch was found.
    ''' </summary>
    Function Verify_Configuration_24() As Boolean
        Dim i As Integer
        Dim rtn As Integer

        rtn = 0

        Info = "コンフィギュレーション ビットを照合中……"
        UpdateInfo()
        UpdateMsg("I")

        If Read_Configuration_24(False) = False Then Return False

        Select Case Device.Family
            Case &H30F, &H33F, &H241, &H24D
                For i = 0 To 8
                    ' Registers whose name is empty, RESERVED, 未実装 or 保留 are skipped. Nine
                    ' registers (0 to 8) are checked for these families.
                    If (ConfigName(i) <> "") And (ConfigName(i) <> "RESERVED") And (ConfigName(i) <> "未実装") And (ConfigName(i) <> "保留") Then
                        ' Only the bits in MaskL and MaskH are compared. With MaskL = &H0F, BufL =
                        ' &HF3 and CfgL = &H03, both sides give &H03 and the byte matches.
                        If ((BufL(i) And MaskL(i)) <> (CfgL(i) And MaskL(i))) Then
                            Info = ConfigName(i) & "の下位バイトの照合でエラーがありました。正：" & Dec2Hex(CfgL(i) And MaskL(i), 2) & "h、誤：" & Dec2Hex(BufL(i) And MaskL(i), 2) & "h"
                            UpdateInfo()
                            rtn = rtn + 1
                        End If
                        If ((BufH(i) And MaskH(i)) <> (CfgH(i) And MaskH(i))) Then
                            Info = ConfigName(i) & "の上位バイトの照合でエラーがありました。正：" & Dec2Hex(CfgH(i) And MaskH(i), 2) & "h、誤：" & Dec2Hex(BufH(i) And MaskH(i), 2) & "h"
                            UpdateInfo()
                            rtn = rtn + 1
                        End If
                    End If
                Next i
            ' &H24F compares whole configuration words with Device.Config1 to Config3, and CW3
            ' only when the device has it.
            Case &H24F
                If Device.Config3Mem > 0 Then
                    If Device.bufConfig3 <> Device.Config3 Then
                        Info = "コンフィギュレーション ワード３ (CW3)の照合でエラーがありました。正：" & Dec2Hex(Device.Config3, 4) & "h、誤：" & Dec2Hex(Device.bufConfig3, 4) & "h"
                        UpdateInfo()
                        rtn = rtn + 1
                    End If
                End If
                If Device.bufConfig2 <> Device.Config2 Then
                    Info = "コンフィギュレーション ワード２ (CW2)の照合でエラーがありました。正：" & Dec2Hex(Device.Config2, 4) & "h、誤：" & Dec2Hex(Device.bufConfig2, 4) & "h"
                    UpdateInfo()
                    rtn = rtn + 1
                End If
                If Device.bufConfig1 <> Device.Config1 Then
                    Info = "コンフィギュレーション ワード１ (CW1)の照合でエラーがありました。正：" & Dec2Hex(Device.Config1, 4) & "h、誤：" & Dec2Hex(Device.bufConfig1, 4) & "h"
                    UpdateInfo()
                    rtn = rtn + 1
                End If
        End Select

        If rtn <> 0 Then
            Info = "コンフィギュレーション ビットの照合でエラーがありました。"
            UpdateInfo()
            UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabDeviceInfo
            Main.TabDevice.SelectedTab = Main.TabConfig
            Return False
        Else
            Info = "コンフィギュレーション ビットを照合しました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        End If

    End Function

    ''' <summary>
    ''' Rereads data EEPROM and compares it with the file image in 16-bit words, listing, colouring
    ''' and counting the mismatches. It returns True only when none are found.
    ''' </summary>
    Function Verify_EEPROM_24() As Boolean
        Dim i As Integer
        Dim Row As Integer
        Dim Column As Integer
        Dim ErrorCount As Integer
        Dim RowOnly As Integer
        Dim ColumnOnly As Integer

        ErrorCount = 0
        Info = "データEEPROMの照合中……"
        UpdateInfo()
        UpdateMsg("I")

        If Read_EEPROM_24() = False Then Return False

        Info = "照合中……"
        UpdateInfo()
        UpdateMsg("I")

        ' The progress bar covers 0 to Device.DataMem, and each pass reports how much is left.
        Main.ProgBarSet(0, Device.DataMem, 0, 5)  '　5‰で更新

        ' i steps by 4, so only bytes i and i + 1 of each 4-byte group are compared, as high byte
        ' then low byte. For example, EEData(0) = &H12 and EEData(1) = &H34 expect &H1234.
        For i = 0 To Device.DataMem Step 4
            Main.ProgBarStart(Device.DataMem - i)
            Application.DoEvents()
            If ((FileOpenSave.EEDataInDevice(i) * &H100 + FileOpenSave.EEDataInDevice(i + 1)) And &HFFFF) <> ((FileOpenSave.EEData(i) * &H100 + FileOpenSave.EEData(i + 1)) And &HFFFF) Then
                ErrorCount = ErrorCount + 1
                If ErrorCount = 1 Then
                    ' Grid cells are column (i Mod 16) + 1 and row i \ 16. With a step of 4, only
                    ' columns 1, 5, 9 and 13 are visited. i = 20 maps to column 5, row 1.
                    RowOnly = ((i Mod 16) + 1)
                    ColumnOnly = (i \ 16)
                End If
                ' Only the first four mismatches are listed, but every one is counted and
                ' coloured.
                If ErrorCount <= 4 Then
                    Info = Dec2Hex(i, 4) & "h番地で照合のエラーがありました。正：" & Dec2Hex(FileOpenSave.EEData(i) * &H100 + FileOpenSave.EEData(i + 1), 4) & "h、誤：" & Dec2Hex(FileOpenSave.EEDataInDevice(i) * &H100 + FileOpenSave.EEDataInDevice(i + 1), 4) & "h"
                    UpdateInfo()
                End If
                If ErrorCount = 5 Then
                    Info = "照合エラーが多いので記録を中止しました。"
                End If
                If ShowVerifyVisual24 = True Then
                    Main.DataGridEEPROM(((i Mod 16) + 1), (i \ 16)).Style.BackColor = Color.LightSalmon
                End If
                Application.DoEvents()
            Else
                If ShowVerifyVisual24 = True Then
                    Main.DataGridEEPROM(((i Mod 16) + 1), (i \ 16)).Selected = True
                    Main.DataGridEEPROM(((i Mod 16) + 1), (i \ 16)).Selected = False
                    Main.DataGridEEPROM(((i Mod 16) + 1), (i \ 16)).Style.BackColor = Color.LightGreen
                End If
                Application.DoEvents()
            End If
            If i = 10 Then
                Main.DataGridEEPROM.Visible = False
            End If
        Next i
        Main.ProgBarStop()
        Main.DataGridEEPROM.Visible = True

        Writer.エンド()

        If ErrorCount > 0 Then
            If ShowVerifyVisual24 = True Then
                Main.DataGridEEPROM(RowOnly, ColumnOnly).Selected = True
                Main.DataGridEEPROM(RowOnly, ColumnOnly).Selected = False
            End If

            Info = "照合のエラー！ データEEPROMに" & ErrorCount & "個のエラーがあります。"
            UpdateInfo()
            UpdateMsg("C")
            Main.TabControl.SelectedTab = Main.TabDeviceInfo
            Main.TabDevice.SelectedTab = Main.TabData
            Application.DoEvents()
            Return False
        Else
            If ShowVerifyVisual24 = True Then
                Main.DataGridEEPROM(1, 0).Selected = True
                Main.DataGridEEPROM(1, 0).Selected = False
            End If

            Info = "データEEPROMを照合しました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads eight user-ID bytes starting at UserIDadr through the writer session and compares each
    ''' one, masked with UserIDmask, with UserID1 to UserID8. It stops at the first mismatch and
    ''' returns False.
    ''' </summary>
    Function Verify_UnitID_24() As Boolean
        Dim i As Integer

        Info = "ユーザーIDロケーションを照合しています。"
        UpdateInfo()
        UpdateMsg("I")

        If Writer.スタート() = False Then Return False
        ' The table pointer is set once, and the reads in the loop go on from it.
        Set_Table_Pointer(UserIDadr, True)
        ' Four reads give eight bytes: UserID(i * 2) and UserID(i * 2 + 1) for i = 0 to 3.
        For i = 0 To 3
            ' W509 receives the two bytes separately. Other types read one 16-bit word,
            ' which is split into Lsb then Msb.
            If ProgType = W509 Then
                If Receive8(9) = False Then Return False
                UserID(i * 2) = 受信データ
                If Receive8(9) = False Then Return False
                UserID(i * 2 + 1) = 受信データ
            Else
                メモリ読み取り１６(9)
                UserID(i * 2) = Lsb
                UserID(i * 2 + 1) = Msb
            End If
        Next
        Writer.エンド()

        If (UserID1 And UserIDmask) <> (UserID(0) And UserIDmask) Then
            Info = "ＩＤ１で照合のエラーがありました。" & "正：" & Dec2Hex(UserID1 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(0) And UserIDmask, 2)
            UpdateInfo()
            UpdateMsg("C")
            ' Only a mismatch in ID1 switches the view to the configuration tab.
            Main.TabControl.SelectedTab = Main.TabConfig
            Return False
        End If
        If (UserID2 And UserIDmask) <> (UserID(1) And UserIDmask) Then
            Info = "ＩＤ２で照合のエラーがありました。" & "正：" & Dec2Hex(UserID2 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(1) And UserIDmask, 2)
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        If (UserID3 And UserIDmask) <> (UserID(2) And UserIDmask) Then
            Info = "ＩＤ３で照合のエラーがありました。" & "正：" & Dec2Hex(UserID3 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(2) And UserIDmask, 2)
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        If (UserID4 And UserIDmask) <> (UserID(3) And UserIDmask) Then
            Info = "ＩＤ４で照合のエラーがありました。" & "正：" & Dec2Hex(UserID4 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(3) And UserIDmask, 2)
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        If (UserID5 And UserIDmask) <> (UserID(4) And UserIDmask) Then
            Info = "ＩＤ５で照合のエラーがありました。" & "正：" & Dec2Hex(UserID5 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(4) And UserIDmask, 2)
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        If (UserID6 And UserIDmask) <> (UserID(5) And UserIDmask) Then
            Info = "ＩＤ６で照合のエラーがありました。" & "正：" & Dec2Hex(UserID6 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(5) And UserIDmask, 2)
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        If (UserID7 And UserIDmask) <> (UserID(6) And UserIDmask) Then
            Info = "ＩＤ７で照合のエラーがありました。" & "正：" & Dec2Hex(UserID7 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(6) And UserIDmask, 2)
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        If (UserID8 And UserIDmask) <> (UserID(7) And UserIDmask) Then
            Info = "ＩＤ８で照合のエラーがありました。" & "正：" & Dec2Hex(UserID8 And UserIDmask, 2) & "誤：" & Dec2Hex(UserID(7) And UserIDmask, 2)
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If

        Info = "ユーザーIDロケーションの照合完了、書き込みエラーはありません。"
        UpdateInfo()
        UpdateMsg("OK")
        Return True
    End Function

    ''' <summary>
    ''' Checks executive memory against the PE image held in TestMemData. It returns False at the
    ''' first differing byte or on an exception.
    ''' </summary>
    Function Verify_Programming_Executive() As Boolean
        Try
            Dim i As Integer
            ' TestMemData has to hold the expected PE image when this is called. It is copied into
            ' TestWork because Read_Programming_Executive then replaces it with what was read from
            ' the device.
            Dim TestWork(1024 * 10 - 1) As Byte

            Info = "エグゼクティブ コードメモリを照合中……"
            UpdateInfo()
            UpdateMsg("I")

            ' The copy always covers 10240 bytes, 4 per step, whatever the device's TestMem size.
            For i = 0 To 1024 * 10 - 1 Step 4
                TestWork(i + 0) = TestMemData(i + 0)
                TestWork(i + 1) = TestMemData(i + 1)
                TestWork(i + 2) = TestMemData(i + 2)
                TestWork(i + 3) = TestMemData(i + 3)
            Next i

            Read_Programming_Executive()
            ' The compare runs over bytes 0 to TestMem * 2 - 32, which leaves out the final 8
            ' four-byte words.
            For i = 0 To Device.TestMem * 2 - 4 * 8
                If TestMemData(i) <> TestWork(i) Then
                    ' The reported address is &H800000 plus half the byte offset. For example, i =
                    ' 100 gives &H800032.
                    Info = Dec2Hex(&H800000 + (i \ 2), 6) & "番地で照合エラーがありました。"
                    UpdateInfo()
                    UpdateMsg("C")
                    Return False
                End If
            Next i

            Info = "エグゼクティブ コードメモリを照合しました。"
            UpdateInfo()
            UpdateMsg("OK")
            Return True
        Catch ex As Exception
            Info = "PE の照合中に何らかの例外エラーが発生しました！" & vbNewLine &
                    "[ OK ] ボタンを押すと詳細情報に例外オブジェクトを記録します。"
            Dim rtn As Integer
            rtn = MsgBox(Info, MsgBoxStyle.OkCancel)
            If rtn = MsgBoxResult.Ok Then
                Info = ex.ToString
                UpdateInfo()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks whether the device is blank. It runs setup and a protection check, then code memory,
    ''' data EEPROM, unit IDs and the configuration registers. Areas that code protection makes
    ''' unreadable are skipped. A non-blank code, EEPROM or configuration area stops the check with
    ''' a message. Unit-ID data is listed but does not stop the check. The final message tells
    ''' whether some areas could not be checked.
    ''' </summary>
    Sub Blank_Check_24()
        Dim rtn As Boolean
        Dim r As Integer
        Dim i As Integer
        Dim wN As String
        Dim DataMem As Integer
        Dim CodeProtected As Boolean
        Dim DataProtected As Boolean

        Dim MsgN As Boolean = False

        ' DataMem here is the end of the code range to check, in program addresses. For &H24F it
        ' stops two addresses before the configuration word, so the configuration words are not
        ' expected to be &HFFFFFF.
        DataMem = Device.CodeMem
        If Device.Family = &H24F Then
            If Device.Config3Mem > 0 Then
                DataMem = Device.Config3Mem - 2
            Else
                DataMem = Device.Config2Mem - 2
            End If
        End If


        CodeProtected = False
        DataProtected = False

        ' If setup fails, it has already reported why, so the check just exits.
        If Prog24_Initial_Setup() = False Then

            Exit Sub
        End If

        Info = "ブランクチェック中……"
        UpdateInfo()
        UpdateMsg("I")

        wN = ""
        If Check_CODE_PROTECT_24(wN) = True Then
            ' A label containing "SS" (GSS, SSS, BSS, ESS) or "CP" marks code as protected and
            ' skips its check. "GWRP_ON BSS_ON" skips it, while write protection alone, such as
            ' "GWRP_ON BWRP_ON", does not.
            If wN.Contains("SS") Or wN.Contains("CP") Then
                Info = "デバイスはコードプロテクトされています(読み取り禁止領域はすべて'0'が読まれます)。"
                UpdateInfo()
                UpdateMsg("N")
                MsgBox(Info, MsgBoxStyle.Exclamation)
                CodeProtected = True
                ' On &H24D, code protection also makes the EEPROM check skip.
                If Device.Family = &H24D Then
                    DataProtected = True
                End If
            End If
            ' EBS or ESS protection marks only the data EEPROM check as skipped.
            If wN.Contains("EBS") Or wN.Contains("ESS") Then
                DataProtected = True
            End If
        End If

        '　コードメモリのブランクチェック
        If CodeProtected = True Then
            Info = "コードプロテクトされているため、コードメモリのブランクチェックをスキップします。"
            UpdateInfo()
            UpdateMsg("N")
        Else
            ' In extended mode the PE runs the blank test. In plain mode the code is read back and
            ' tested here.
            If CommandPIC.Use_EICSP = True Then
                If BlankCheck_Code_Ex() = False Then Exit Sub
            Else
                If Read_CodeMemory_24() = False Then Exit Sub

                Main.ProgBarSet(0, DataMem, 0, 6)  '6‰で更新
                ' Every 24-bit word must read &HFFFFFF. The first word that does not ends the
                ' check.
                For r = 0 To DataMem * 2 Step 4
                    Main.ProgBarStart(DataMem * 2 - r)
                    If (FileOpenSave.CodeInDevice((r + 2)) * &H10000 + FileOpenSave.CodeInDevice((r + 1)) * &H100 + FileOpenSave.CodeInDevice((r))) <> ((&HFFFFFF)) Then
                        Info = "コードメモリはブランクではありません。"
                        UpdateInfo()
                        UpdateMsg("C")
                        Exit Sub
                    End If
                Next r
                Main.ProgBarStop()
            End If
        End If

        ' Devices with Device.DataMem = 0 have no EEPROM to check.
        If Device.DataMem <> 0 Then
            If DataProtected = True Then
                Info = "コードプロテクトされているため、データEEPROMのブランクチェックをスキップします。"
                UpdateInfo()
                UpdateMsg("N")
            Else
                If Read_EEPROM_24() = False Then Exit Sub
                ' Each 16-bit word taken from bytes r and r + 1 must be &HFFFF, and the first one
                ' that is not ends the check.
                For r = 0 To Device.DataMem Step 4
                    If (((FileOpenSave.EEDataInDevice(r) * &H100 + FileOpenSave.EEDataInDevice(r + 1))) And (&HFFFF)) <> ((&HFFFF)) Then
                        Info = "データEEPROMはブランクではありません。"
                        UpdateInfo()
                        UpdateMsg("C")
                        Exit Sub
                    End If
                Next r
            End If
        End If

        '　ユニットＩＤのブランクチェック
        Select Case Device.Family
            ' Unit-ID entries that are not blank are listed one by one and set MsgN. They do not
            ' stop the check, and the final message mentions them.
            Case &H30F
                Read_UnitID_24()
                For r = 0 To 31
                    If (Device.UnitID(r) And &HFFFFFF) <> (&HFFFFFF) Then
                        ' The address shown is &H8005C0 + r on &H30F and &HF80010 + r on &H33F and
                        ' &H241, for entries 0 to 31.
                        Info = "ユニットIDのアドレス" & Dec2Hex((&H8005C0 + r) And &HFFFFFF, 6) & "hはブランクではありません。"
                        UpdateInfo()
                        MsgN = True

                    End If
                Next r
            Case &H33F, &H241
                Read_UnitID_24()
                For r = 0 To 31
                    If (Device.UnitID(r) And &HFFFFFF) <> (&HFFFFFF) Then
                        Info = "ユニットIDのアドレス" & Dec2Hex((&HF80010 + r) And &HFFFFFF, 6) & "hはブランクではありません。"
                        UpdateInfo()
                        MsgN = True
                    End If
                Next r
        End Select

        '　コンフィギュレーション全般のブランクチェック
        Select Case Device.Family
            ' Compares the configuration bytes already held in BufL and BufH with the blank
            ' defaults DefL and DefH, under the same masks and name filter as
            ' Verify_Configuration_24. The first byte that differs ends the check with an "N"
            ' notice.
            Case &H30F, &H33F, &H241, &H24D
                For r = 0 To 8
                    If (ConfigName(r) <> "") And (ConfigName(r) <> "RESERVED") And (ConfigName(r) <> "未実装") And (ConfigName(r) <> "保留") Then
                        If (BufL(r) And MaskL(r)) <> (DefL(r) And MaskL(r)) Then
                            Info = ConfigName(r) & "の下位バイトはブランク時の状態ではありません（" & Dec2Hex(BufL(r) And MaskL(r), 2) & "hに設定されています）。"
                            UpdateInfo()
                            UpdateMsg("N")
                            Exit Sub
                        End If
                        If (BufH(r) And MaskH(r)) <> (DefH(r) And MaskH(r)) Then
                            Info = ConfigName(r) & "の上位バイトはブランク時の状態ではありません（" & Dec2Hex(BufH(r) And MaskH(r), 2) & "hに設定されています）。"
                            UpdateInfo()
                            UpdateMsg("N")
                            Exit Sub
                        End If
                    End If
                Next r
            Case &H24F
                If (bufConfig1 And &H0) <> &H0 Then
                    Info = "コンフィギュレーション ワード (CW1)はブランク時の状態ではありません（" & Dec2Hex(bufConfig1, 4) & "hに設定されています）。"
                    UpdateInfo()
                    UpdateMsg("N")
                    Exit Sub
                Else
                    If Device.Config3Mem > 0 Then
                        If (bufConfig2 And &H0) <> &H0 Then
                            Info = "コンフィギュレーション ワード (CW2)はブランク時の状態ではありません（" & Dec2Hex(bufConfig2, 4) & "hに設定されています）。"
                            UpdateInfo()
                            UpdateMsg("N")
                            Exit Sub
                        End If
                        If (bufConfig3 And &H0) <> &H0 Then
                            Info = "コンフィギュレーション ワード (CW3)はブランク時の状態ではありません（" & Dec2Hex(bufConfig3, 4) & "hに設定されています）。"
                            UpdateInfo()
                            UpdateMsg("N")
                            Exit Sub
                        End If
                    Else
                        If (bufConfig2 And &H0) <> &H0 Then
                            Info = "コンフィギュレーション ワード (CW2)はブランク時の状態ではありません（" & Dec2Hex(bufConfig2, 4) & "hに設定されています）。"
                            UpdateInfo()
                            UpdateMsg("N")
                            Exit Sub
                        End If
                    End If
                End If

        End Select

        ' All four endings use status "E". The text depends on whether unit-ID data was found and
        ' on whether any area was skipped because of protection.
        If MsgN = False Then
            If CodeProtected = False And DataProtected = False Then
                Info = "デバイスはおそらくブランクです。"
                UpdateInfo()
                UpdateMsg("E")
            Else
                Info = "デバイスのメモリにはブランクかどうか不明な領域が含まれています。"
                UpdateInfo()
                UpdateMsg("E")
            End If
        Else
            If CodeProtected = False And DataProtected = False Then
                Info = "デバイスはおそらくブランクです(ユニットIDにはデータが書き込まれています)。。"
                UpdateInfo()
                UpdateMsg("E")
            Else
                Info = "デバイスのメモリにはブランクかどうか不明な領域が含まれています。"
                UpdateInfo()
                UpdateMsg("E")
            End If
        End If
    End Sub

End Module
End Namespace
