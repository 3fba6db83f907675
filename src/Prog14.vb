' Drives erase, read, write, verify and blank-check operations for devices with 14-bit program
' words, choosing a transfer path by Writer.ProgType (W509, JDM, RCD, LVP, HVP, or the
' command-level path otherwise). The routines share the device description in Device and the
' buffers Code, EEData, CodeInDevice, EEDataInDevice and TestMemData, and they report through
' Info, UpdateInfo, UpdateMsg and the main form's progress bar and grids. Most device steps sit
' between スタート() and エンド(), so a routine that needs another area or address setup opens a fresh
' session. Reading fills Device's configuration, user ID, device ID and calibration fields;
' verify, blank check and the restore routines then compare against or write back those fields.
' Program writes are dispatched by Device.Latch to routines that handle 1, 2, 4 or 8 words per
' cycle.
Namespace PICProg4U
Module Prog14
    ''' <summary>
    ''' When True, RestoreBGCAL uses tmpBG for the band-gap bits instead of defBG. RestoreBGCAL
    ''' clears it after its write attempt, and the 12F629/675/16F630/676 branch of コンフィグ書き込み１４
    ''' clears it after a successful write, so the override applies to one later write at most.
    ''' </summary>
    Public ChangeBandGapValue As Boolean = False
    ''' <summary>
    ''' Holds the band-gap bits chosen by RestoreBGCAL. The low configuration bits are added to it
    ''' before the word is programmed at configuration offset 7.
    ''' </summary>
    Public BandGapValue As Integer

#Region " Erase Program,Config,ID,EE Mem "
    ''' <summary>
    ''' Erases this family according to the CommandPIC flags. When ECHIP is set, a single session
    ''' loads the configuration address with data 0 and sends command 9 and then command 11, each
    ''' followed by us(Tera). Otherwise EP, EC/EID and ED each get their own session, in that order.
    ''' A failed スタート() or CommandLoadConfig returns False at once, so the earlier steps stay done
    ''' and the later ones are not attempted.
    ''' </summary>
    Public Function BulkErase_12F629_675() As Boolean
        SumUserID()
        If CommandPIC.ECHIP Then
            If Not スタート() Then Return False
            ' This load puts the session in configuration memory before commands 9 and 11. The EP
            ' branch below sends command 9 without any address load.
            If Not CommandLoadConfig(0) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            SendCommand(9)
            us(Tera)
            SendCommand(11)
            us(Tera)
            エンド()
            Info = "コードプロテクトを解除し、デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            ' EP, EC/EID and ED are tested separately rather than as alternatives. Any combination
            ' of flags therefore runs each selected step in order: program memory first, then
            ' configuration and IDs, then data EEPROM.
            If CommandPIC.EP Then
                If Not スタート() Then Return False
                SendCommand(9)
                us(Tera)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' EC and EID share one step: command 9 after CommandLoadConfig(0). Both the user-ID
            ' message and the configuration message are logged whichever of the two flags was set.
            If CommandPIC.EC Or CommandPIC.EID Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                us(Tera)
                エンド()
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' In this family the data EEPROM step is command 11 on its own, with no address or
            ' data loaded before it.
            If CommandPIC.ED Then
                If Not スタート() Then Return False
                SendCommand(11)
                us(Tera)
                エンド()
                Info = "データEEPROMを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
        End If
        ' SendCommand results are never examined here. True therefore means that each selected
        ' session opened and each configuration load succeeded.
        Return True
    End Function

    ''' <summary>
    ''' Erases devices of this group according to the CommandPIC flags. With ECHIP set, it uses two
    ''' sessions: command 9 after CommandLoadConfig(&amp;H3FFF), then command 11 in a new session.
    ''' Otherwise it handles program/config, user IDs, the calibration location and data EEPROM in
    ''' that order, each in its own session, and finishes with RestoreOSACAL14 when ChangeCalValue
    ''' is set. An early return on a failed スタート() or configuration load skips RestoreOSACAL14.
    ''' </summary>
    Public Function BulkErase_12F6XX_16F6XX() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        If CommandPIC.ECHIP Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            SendCommand(9)
            us(Tera)
            エンド()
            ' A new スタート() is needed because エンド() closed the session after command 9. Command 11
            ' is then sent without loading an address.
            If Not スタート() Then Return False
            SendCommand(11)
            us(Tera)
            エンド()
            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            ' Command 9 at address 0 clears program memory only; the config word (and the IDs) go
            ' too when the PC is in configuration memory, so EC loads the config address first.
            If CommandPIC.EP Or CommandPIC.EC Then
                If Not スタート() Then Return False
                If CommandPIC.EC AndAlso Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                us(Tera)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' The user-ID step sends command 9 with the PC in configuration memory. Its log also
            ' reports program memory and the configuration word, but only when EP or EC has not
            ' already reported them, so each area appears once per run.
            If CommandPIC.EID Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                us(Tera)
                エンド()
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                If Not CommandPIC.EC Then
                    Info = "コンフィグワードを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' With ChangeCalValue set, the PC moves to configuration offset 8 before command 9.
            ' This is the 2008h location that RestoreOSACAL14 writes when CalMem is 2008h. The log
            ' reports every area not already reported, followed by the calibration value.
            If CommandPIC.ChangeCalValue Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                ' CommandIncrementN(8) counts from the configuration start that CommandLoadConfig
                ' set. A failed increment returns False before command 9 is sent.
                If Not CommandIncrementN(8) Then Return False
                SendCommand(9)
                us(Tera)
                エンド()
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                If Not CommandPIC.EC Then
                    Info = "コンフィグワードを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                If Not CommandPIC.EID Then
                    Info = "ユーザーIDロケーションを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "校正値を消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If CommandPIC.ED Then
                ' RCD waits ms(1000) before starting the data EEPROM session.
                If Writer.ProgType = RCD Then ms(1000)
                If Not スタート() Then Return False
                SendCommand(11)
                us(Tera)
                エンド()
                Info = "データEEPROMを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' RestoreOSACAL14 runs after every erase session, including data EEPROM, so the
            ' calibration word is written last. Its return value is not used, so this function
            ' returns True whatever it reports.
            If CommandPIC.ChangeCalValue Then
                RestoreOSACAL14()
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Erases this group, which has no ECHIP branch. EP or EC share one command-9 session with no
    ''' address load; EID sends command 9 after CommandLoadConfig(&amp;H3FFF) and logs program
    ''' memory and config only if EP or EC did not. With ChangeCalValue set, only スタート() is called
    ''' before True is returned.
    ''' </summary>
    Public Function BulkErase_12F61X_16F61X() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        ' Program memory and config are handled by the same command, so either flag logs both
        ' messages.
        If CommandPIC.EP Or CommandPIC.EC Then
            If Not スタート() Then Return False
            SendCommand(9)
            us(Tera)
            エンド()
            Info = "プログラムメモリを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
            Info = "コンフィグワードを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        End If
        If CommandPIC.EID Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            SendCommand(9)
            us(Tera)
            エンド()
            If Not CommandPIC.EP Then
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If Not CommandPIC.EC Then
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            Info = "ユーザーIDロケーションを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        End If
        If CommandPIC.ChangeCalValue Then
            If Not スタート() Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Erases this group with command sequences that differ by area. For ECHIP, the PC moves to
    ''' 2007h (seven increments from the configuration start, as in コンフィグ書き込み１４), and commands 1, 7
    ''' and 8 come before a wait of us(Tera + Tprog), followed by 1 and 7 again. EP, ED and EID/EC
    ''' each send their erase command followed by command 8 and us(Tera).
    ''' </summary>
    Public Function BulkErase_16F62X() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        If CommandPIC.ECHIP Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            ' The seven increments land on the configuration word before the 1-7-8 sequence. If an
            ' increment fails, False is returned before any erase command is sent.
            If Not CommandIncrementN(7) Then Return False
            SendCommand(1)
            SendCommand(7)
            SendCommand(8)
            us(Tera + Tprog)
            SendCommand(1)
            SendCommand(7)
            エンド()
            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            If CommandPIC.EP Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                SendCommand(8)
                us(Tera)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If CommandPIC.ED Then
                If Not スタート() Then Return False
                ' CommandLoadData(&H3FFF) comes before command 11 in this group, whereas
                ' BulkErase_12F6XX_16F6XX sends command 11 with nothing loaded.
                CommandLoadData(&H3FFF)
                SendCommand(11)
                SendCommand(8)
                us(Tera)
                エンド()
                Info = "データEEPROMを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' EID and EC share one step. The user-ID and configuration messages are both logged
            ' whichever flag was set, and program memory is also reported unless EP already
            ' reported it.
            If CommandPIC.EID Or CommandPIC.EC Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                SendCommand(8)
                us(Tera)
                エンド()
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Uses the same layout as BulkErase_12F61X_16F61X plus an ECHIP branch that sends only command
    ''' 9 after CommandLoadConfig(&amp;H3FFF). None of its branches sends command 11.
    ''' </summary>
    Public Function BulkErase_16F716() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        If CommandPIC.ECHIP Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            SendCommand(9)
            us(Tera)
            エンド()
            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            ' EP and EC share a command-9 session with no address load, so either flag logs both
            ' program memory and the configuration word.
            If CommandPIC.EP Or CommandPIC.EC Then
                If Not スタート() Then Return False
                SendCommand(9)
                us(Tera)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If CommandPIC.EID Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                us(Tera)
                エンド()
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                If Not CommandPIC.EC Then
                    Info = "コンフィグワードを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' ECHIP and EP/EC both send command 9 without loading an address; EID sends it after
    ''' CommandLoadConfig(&amp;H3FFF). Only the ECHIP message differs between the first two paths.
    ''' </summary>
    Public Function BulkErase_16F7X() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        If CommandPIC.ECHIP Then
            If Not スタート() Then Return False
            SendCommand(9)
            us(Tera)
            エンド()
            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            If CommandPIC.EP Or CommandPIC.EC Then
                If Not スタート() Then Return False
                SendCommand(9)
                us(Tera)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' Program memory and config are logged here only when EP or EC did not already log
            ' them, which keeps each message to one appearance per run.
            If CommandPIC.EID Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                us(Tera)
                エンド()
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                If Not CommandPIC.EC Then
                    Info = "コンフィグワードを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If CommandPIC.EraseCalValue Then

            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' ECHIP and EID/EC both move the PC to 2007h and run commands 1, 7 and 8, then us(Tera), then
    ''' 1 and 7. EP sends command 9 then 8 after CommandLoadConfig(&amp;H3FFF), and ED sends 11 then
    ''' 8 after CommandLoadData(&amp;H3FFF). Unlike BulkErase_16F62X, the ECHIP wait here is
    ''' us(Tera) alone.
    ''' </summary>
    Public Function BulkErase_16F8X() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        If CommandPIC.ECHIP Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            ' From the configuration start, seven increments reach the configuration word. The
            ' sequence that follows runs with the PC at that address.
            If Not CommandIncrementN(7) Then Return False
            SendCommand(1)
            SendCommand(7)
            SendCommand(8)
            us(Tera)
            SendCommand(1)
            SendCommand(7)
            エンド()
            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            If CommandPIC.EP Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                SendCommand(8)
                us(Tera)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' ED loads data 3FFFh before command 11 and follows it with command 8, the same
            ' pattern as BulkErase_16F62X.
            If CommandPIC.ED Then
                If Not スタート() Then Return False
                CommandLoadData(&H3FFF)
                SendCommand(11)
                SendCommand(8)
                us(Tera)
                エンド()
                Info = "データEEPROMを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' This branch repeats the ECHIP sequence at 2007h. Its log therefore also reports
            ' program memory unless EP already did, along with the user IDs and config.
            If CommandPIC.EID Or CommandPIC.EC Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                If Not CommandIncrementN(7) Then Return False
                SendCommand(1)
                SendCommand(7)
                SendCommand(8)
                us(Tera)
                SendCommand(1)
                SendCommand(7)
                エンド()
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Every step here uses the 1, 7, 8 … 1, 7 sequence rather than commands 9 or 11. What differs
    ''' is the setup: the configuration word at 2007h for ECHIP and EID/EC,
    ''' CommandLoadProg(&amp;H3FFF) for EP, and CommandLoadData(&amp;H3FFF) for ED. Program-memory
    ''' and configuration steps use us(8000); data EEPROM uses us(Tera).
    ''' </summary>
    Public Function BulkErase_16F87X() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        If CommandPIC.ECHIP Then 'Erase Device
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            If Not CommandIncrementN(7) Then Return False
            SendCommand(1)
            SendCommand(7)
            SendCommand(8)
            us(8000) '//over Tprog and Tera
            SendCommand(1)
            SendCommand(7)
            エンド()
            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            If CommandPIC.EP Then 'Erase Program Memory
                If Not スタート() Then Return False
                ' Program memory is set up by loading program data 3FFFh, with no address
                ' movement, before the 1-7-8 sequence.
                CommandLoadProg(&H3FFF)
                SendCommand(1)
                SendCommand(7)
                SendCommand(8)
                us(8000) '//over Tprog and Tera
                SendCommand(1)
                SendCommand(7)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If CommandPIC.ED Then 'Erase Data EEPROM
                If Not スタート() Then Return False
                ' Data EEPROM is set up by loading data 3FFFh first. Its wait is us(Tera) instead
                ' of the fixed us(8000) used by the other steps.
                CommandLoadData(&H3FFF)
                SendCommand(1)
                SendCommand(7)
                SendCommand(8)
                us(Tera)
                SendCommand(1)
                SendCommand(7)
                エンド()
                Info = "データEEPROMを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' EID and EC share this step at 2007h. The user-ID and configuration messages are both
            ' logged, and program memory is logged too unless EP already reported it.
            If CommandPIC.EID Or CommandPIC.EC Then 'Erase EE ID
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                If Not CommandIncrementN(7) Then Return False
                SendCommand(1)
                SendCommand(7)
                SendCommand(8)
                us(8000) '//over Tprog and Tera
                SendCommand(1)
                SendCommand(7)
                エンド()
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' ECHIP sends command 31 after CommandLoadConfig(&amp;H3FFF). EP sends command 9 with no
    ''' address load, EID sends command 9 after the configuration load, and ED sends 11 then 8 after
    ''' loading data 3FFFh. EC repeats the ECHIP sequence with command 31, so its log also reports
    ''' program memory and user IDs unless EP or EID already did.
    ''' </summary>
    Public Function BulkErase_16F87XA() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        If CommandPIC.ECHIP Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            ' Command 31 appears only in this routine, in the ECHIP and EC paths, each time after
            ' the configuration load.
            SendCommand(31)
            us(Tera)
            エンド()
            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            If CommandPIC.EP Then
                If Not スタート() Then Return False
                SendCommand(9)
                us(Tera)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If CommandPIC.ED Then
                If Not スタート() Then Return False
                CommandLoadData(&H3FFF)
                SendCommand(11)
                SendCommand(8)
                us(Tera)
                エンド()
                Info = "データEEPROMを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' EID and EC are separate steps in this routine, unlike most others. Setting both runs
            ' command 9 and then command 31, each in its own session.
            If CommandPIC.EID Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                us(Tera)
                エンド()
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If CommandPIC.EC Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(31)
                us(Tera)
                エンド()
                ' The log messages depend on the flags already handled: program memory and user
                ' IDs are added only when EP or EID did not report them.
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                If Not CommandPIC.EID Then
                    Info = "ユーザーIDロケーションを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' ECHIP uses two sessions: command 9 after CommandLoadConfig(&amp;H3FFF), then command 11. The
    ''' separate steps follow BulkErase_12F6XX_16F6XX without the calibration handling: EP/EC, then
    ''' EID, then data EEPROM last, with an ms(1000) wait first for RCD.
    ''' </summary>
    Public Function BulkErase_16F88X() As Boolean
        Info = "デバイスを消去しています。"
        UpdateMsg("I")
        UpdateInfo()
        If CommandPIC.ECHIP Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            SendCommand(9)
            us(Tera)
            エンド()
            ' A new session is opened for command 11 because エンド() closed the one used for command
            ' 9.
            If Not スタート() Then Return False
            SendCommand(11)
            us(Tera)
            エンド()
            Info = "デバイスを消去しました。"
            UpdateInfo()
            UpdateMsg("OK")
        Else
            If CommandPIC.EP Or CommandPIC.EC Then
                If Not スタート() Then Return False
                SendCommand(9)
                us(Tera)
                エンド()
                Info = "プログラムメモリを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
                Info = "コンフィグワードを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            ' EID sends command 9 from configuration memory, and its log adds program memory and
            ' config only when EP or EC did not already report them.
            If CommandPIC.EID Then
                If Not スタート() Then Return False
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(9)
                us(Tera)
                エンド()
                If Not CommandPIC.EP Then
                    Info = "プログラムメモリを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                If Not CommandPIC.EC Then
                    Info = "コンフィグワードを消去しました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Info = "ユーザーIDロケーションを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
            If CommandPIC.EraseCalValue Then

            End If
            If CommandPIC.ED Then
                If Writer.ProgType = RCD Then ms(1000)
                If Not スタート() Then Return False
                SendCommand(11)
                us(Tera)
                エンド()
                Info = "データEEPROMを消去しました。"
                UpdateInfo()
                UpdateMsg("OK")
            End If
        End If
        Return True
    End Function
#End Region

#Region " Check Code Protect "
    '== Ｐｒｏｇｒａｍｍｅｍｏｒｙコードプロテクト確認 ==
    Public Function CheckProgramMemoryCodeProtect() As Boolean
        コンフィグメモリ読み取り１４(0)
        ' Code protection is read as active-low. The device counts as protected when CP is nonzero
        ' and at least one CP bit is 0 in the word built from CfgH(0) and CfgL(0). For example, CP
        ' 3000h with a read word 0FFFh masks to 0000h, not 3000h, so True is returned; with 3FFFh
        ' the masked value equals CP and False is returned. True here means protected, unlike most
        ' functions in this module, where True means success.
        If Device.CP > 0 And Not (Device.CfgH(0) * &H100 + Device.CfgL(0) And Device.CP) = Device.CP Then
            Info = "プログラムメモリはコードプロテクトされています！"
            UpdateMsg("N")
            UpdateInfo()
            Return True
        Else
            Return False
        End If
    End Function
    '== ＤａｔａＥＥＰＲＯＭコードプロテクト確認 ==
    Public Function CheckDataEEPROMCodeProtect() As Boolean
        ' Devices without data memory skip the read and return False. Otherwise True is returned
        ' only when ED is set, CPD is nonzero and at least one CPD bit reads 0, using the same
        ' active-low test as the program-memory check.
        If Device.DataMem > 0 Then
            コンフィグメモリ読み取り１４(0)
            If CommandPIC.ED AndAlso Device.CPD > 0 And Not (Device.CfgH(0) * &H100 + Device.CfgL(0) And Device.CPD) = Device.CPD Then
                Info = "データEEPROMはコードプロテクトされています！"
                UpdateMsg("N")
                UpdateInfo()
                Return True
            End If
        End If
        Return False
    End Function
#End Region

#Region " Read Memory(All) "
    '== 全てのメモリを読み取り（All Readがクリックされた時に動作） ==
    Public Function 読み取る１４() As Boolean
        ' Reads all program memory into CodeInDevice, two bytes per word with the low byte first,
        ' and then the calibration and configuration data into Device. The method depends on the
        ' programmer: a bulk W509 transfer, a bit-banged LVP/HVP block read, or one read per
        ' address for other types. The session is closed before コンフィグメモリ読み取り１４ opens its own.
        If Not スタート() Then Return False
        'Read Program Memory
        If Writer.ProgType = W509 Then
            ' ReceiveDataPN is asked for CodeMem + 1 words, and the loop below must take exactly
            ' two received bytes per word in low-then-high order. If the request fails, the
            ' session is closed and False is returned before anything is stored.
            If Not Writer.ReceiveDataPN(Device.CodeMem + 1) Then
                Info = "プログラムメモリの読み取りに失敗しました。"
                UpdateInfo()
                UpdateMsg("C")
                エンド()
                Return False
            End If
            Main.ProgBarSet(0, Device.CodeMem, 0, 1)
            For i As Integer = 0 To Device.CodeMem
                Writer.受信()
                Writer.Lsb = Writer.受信データ
                Writer.受信()
                ' The high byte is masked to 3Fh so the stored word has at most 14 bits. For
                ' example, a received FFh becomes 3Fh, which with an FFh low byte gives 3FFFh.
                Writer.Msb = Writer.受信データ And &H3F
                CodeInDevice(2 * i) = Writer.Lsb
                CodeInDevice(2 * i + 1) = Writer.Msb And &H3F
                Main.ProgBarStart(i)
            Next
            Main.ProgBarStop()
        ElseIf Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            Dim j, Addr As Integer
            Dim Buf1 As Byte
            Dim k1, k2 As Integer
            ' k2 is the number of 1024-word blocks. CodeMem / 1023 is a Double that is rounded
            ' when assigned to Integer: CodeMem 2047 gives 2.0009…, so 2 blocks cover words
            ' 0–2047, and CodeMem 1023 gives 1 block.
            k2 = Device.CodeMem / 1023
            ' Buf1 is the mask used to sample the data line: _Data_Out_Hi when it is nonzero,
            ' otherwise _Data_Out_Lo. A sample counts as 1 only when the masked byte equals
            ' _Data_Out_Hi.
            If Writer._Data_Out_Hi > 0 Then
                Buf1 = Writer._Data_Out_Hi
            Else
                Buf1 = Writer._Data_Out_Lo
            End If
            FT_Reset()
            Main.ProgBarSet(0, Device.CodeMem, 0, 1)
            For k1 = 0 To k2 - 1
                Input_ICSP_DATA_BB(4, 1023)
                Get_USB_Device_Queue_Status()
                ' &HE000 is 57344 bytes, which is 1024 words times 56 bytes per word. This matches
                ' the Addr * 56 indexing into FT_In_Buffer below.
                Read_Data_Bytes(&HE000)
                For Addr = 0 To 1023
                    ' The progress text is refreshed every 64 words. The shown address adds k1 *
                    ' 1024, so word 63 of block 1 is reported as 1088 of the total.
                    If (Addr + 1) Mod 64 = 0 Then
                        Info = "プログラムメモリを読み取り中…… " & (k1 * 1024 + Addr + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                        UpdateMsg("I")
                    End If
                    Main.ProgBarStart(k1 * 1024 + Addr)
                    データビット = ""
                    ' Offsets 16, 18 … 42 give 14 samples per word. Each new bit is put in front
                    ' of the string, so the first sample ends up rightmost, as the least
                    ' significant bit, before Bin2Hex fills Writer.Lsb and Writer.Msb.
                    For j = 16 To 42 Step 2
                        Dim Buf2 As Byte = FT_In_Buffer(Addr * 56 + j)
                        Dim flgBit As String
                        If (Buf2 And Buf1) = Writer._Data_Out_Hi Then
                            flgBit = "1"
                        Else
                            flgBit = "0"
                        End If
                        データビット = flgBit & データビット
                    Next
                    Bin2Hex()
                    ' The block offset of k1 * 1024 words is 2 * k1 * 1024 bytes. For example,
                    ' word 5 of block 1 lands at bytes 2058 and 2059.
                    CodeInDevice(2 * Addr + 2 * k1 * 1024) = Writer.Lsb
                    CodeInDevice(2 * Addr + 1 + 2 * k1 * 1024) = Writer.Msb And &H3F
                Next Addr
                FT_Reset()
            Next k1
            Main.ProgBarStop()
        Else '３相ICSP Reading Program Memory One by One.
            Main.ProgBarSet(0, Device.CodeMem, 0, 1)
            ' Each address is read with SendCommand(4) followed by Input_ICSP_DATA and Bin2Hex.
            ' The PC is then moved on by CommandIncrement, except after the last word.
            For i As Integer = 0 To Device.CodeMem
                SendCommand(4)
                Input_ICSP_DATA(データビット) 'Config Readと同じ
                Bin2Hex() '13bit -> 4 bit Hex
                CodeInDevice(2 * i) = Writer.Lsb
                CodeInDevice(2 * i + 1) = Writer.Msb
                If i < Device.CodeMem Then '最後はＰＣインクリメントしない
                    If Not CommandIncrement() Then
                        Info = "Incrementing PC error."
                        UpdateInfo()
                        Return False
                    End If
                End If
                ' &H40 is 64, so the text updates every 64 words. This path writes the progress
                ' into Main.SmoothProgressBar.Text instead of calling UpdateMsg.
                If (i + 1) Mod &H40 = 0 Then
                    Info = "プログラムメモリを読み取り中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                    Main.SmoothProgressBar.Text = Info
                End If
                Main.ProgBarStart(i)
            Next
            Main.ProgBarStop()
        End If

        ' When the calibration word lies inside program memory (CalMem between 1 and 1FFFh), it is
        ' taken from CodeInDevice before the configuration read. For example, bytes 80h and 34h at
        ' CalMem give Osccal1 3480h.
        If Device.CalMem > 0 And Device.CalMem < &H2000 Then
            Device.OsccalL = CodeInDevice(Device.CalMem * 2)
            Device.OsccalH = CodeInDevice(Device.CalMem * 2 + 1)
            Device.bufOsccal1 = Device.OsccalH * &H100 + Device.OsccalL
            Device.Osccal1 = Device.bufOsccal1
            ' For names matching PIC12C* or PIC16C*, a calibration word whose low 14 bits are
            ' 3FFFh sets UV_ErasedROM. Other names never set that flag here.
            If CStr(Device.DevName) Like "PIC12C*" Or CStr(Device.DevName) Like "PIC16C*" Then
                If (Device.Osccal1 And &H3FFF) = &H3FFF Then Device.UV_ErasedROM = True
            End If
        End If
        エンド()
        コンフィグメモリ読み取り１４(0)

        ' The configuration words are rebuilt from the bytes that the configuration read just
        ' stored. For example, CfgH 31h and CfgL 94h give 3194h, and defBG keeps bits 12 and 13 of
        ' that word, 3000h in this example.
        Device.bufConfig1 = Device.CfgH(0) * &H100 + Device.CfgL(0)
        Device.bufConfig2 = Device.CfgH(1) * &H100 + Device.CfgL(1)
        Device.defBG = Device.bufConfig1 And &H3000
        ' In the same range, the calibration fields are set again, this time from the word at
        ' index CodeMem in CodeInDevice.
        If Device.CalMem > 0 And Device.CalMem < &H2000 Then
            Device.OsccalL = CodeInDevice(Device.CodeMem * 2)
            Device.OsccalH = CodeInDevice(Device.CodeMem * 2 + 1)
            Device.bufOsccal1 = Device.OsccalH * &H100 + Device.OsccalL
            Device.Osccal1 = Device.bufOsccal1
        End If
        ' Calibration words above 2000h come from Osccal1H and Osccal1L, which only some device
        ' groups of the configuration read fill.
        If Device.CalMem > &H2000 Then
            Device.bufOsccal1 = Device.Osccal1H * &H100 + Device.Osccal1L
            Device.Osccal1 = Device.bufOsccal1
        End If
        ' Osccal2 is rebuilt from whatever Osccal2H and Osccal2L hold. Only the 16F72x names and
        ' the 12F635/683 group of the configuration read store into them.
        Device.bufOsccal2 = Device.Osccal2H * &H100 + Device.Osccal2L
        Device.Osccal2 = Device.bufOsccal2
        ' UserID stores the low byte at even indexes and the high byte at odd ones. UserID(1) 3Fh
        ' and UserID(0) 05h therefore give UserID1 3F05h.
        Device.UserID1 = Device.UserID(1) * &H100 + Device.UserID(0)
        Device.UserID2 = Device.UserID(3) * &H100 + Device.UserID(2)
        Device.UserID3 = Device.UserID(5) * &H100 + Device.UserID(4)
        Device.UserID4 = Device.UserID(7) * &H100 + Device.UserID(6)

        Return True
    End Function

#End Region

#Region " Read Device ID "
    '== ＩＤ読み取り == 
    Public Function デバイスＩＤ読み取り１４() As Boolean
        Dim j As Integer
        ' Reads the device ID at configuration offset 6 and compares its masked value with
        ' Device.DeviceID. A masked value of 0 or 3FFFh triggers one retry that loads the
        ' configuration address with 3FFFh instead of 0. Any other mismatch is shown in a message
        ' box and handed to Device.デバイス再選択, and True is returned if that succeeds. False means a
        ' session error, a failed reselection, or a retry that still read 0 or 3FFFh.
        If Not スタート() Then Return False
        If Not CommandLoadConfig(&H0) Then
            Info = "Load Configuration error."
            UpdateInfo()
            Return False
        End If
        For j = 0 To 5
            ' For names matching PIC16F84*, CommandReadProg is also called at each offset on the
            ' way, not only at offset 6 after the loop.
            If Device.DevName Like "PIC16F84*" Then
                CommandReadProg()
            End If
            If Not CommandIncrement() Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If
        Next
        ' After six increments the PC is at offset 6. The ID is Msb * 100h + Lsb; for example, 0Fh
        ' and C3h give 0FC3h.
        CommandReadProg()
        Device.DeviceIDTemp = (Writer.Msb * &H100) + Writer.Lsb
        エンド()

        ' Only the read value is masked, so bits outside DeviceIDmask never affect the result. For
        ' example, mask 3FE0h with a read of 0FC3h gives 0FC0h, which matches a DeviceID of 0FC0h.
        If (Device.DeviceIDTemp And Device.DeviceIDmask) = Device.DeviceID Then
            'Read OK.
            Return True
        ElseIf (Device.DeviceIDTemp And Device.DeviceIDmask) = 0 Or (Device.DeviceIDTemp And Device.DeviceIDmask) = &H3FFF Then
            'Retry
            If Not スタート() Then Return False
            ' The retry loads the configuration address with 3FFFh, and its loop reads only once,
            ' after the sixth increment, for every device name.
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            For j = 0 To 5
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            CommandReadProg()
            Device.DeviceIDTemp = (Writer.Msb * &H100) + Writer.Lsb
            エンド()
            If (Device.DeviceIDTemp And Device.DeviceIDmask) = Device.DeviceID Then
                Return True
            ElseIf (Device.DeviceIDTemp And Device.DeviceIDmask) = 0 Or (Device.DeviceIDTemp And Device.DeviceIDmask) = &H3FFF Then
                Info = "Device ID mismatch!  expected : " & Dec2Hex(Device.DeviceID, 4) & "h  read : " & Dec2Hex(Device.DeviceIDTemp, 4) & "h"
                UpdateInfo()
                Info = "Device ID not found! "
                UpdateInfo()
                UpdateMsg("N")
                MsgBox(Info, vbExclamation)
                Return False
            Else
                Info = "Device ID mismatch!  expected : " & Dec2Hex(Device.DeviceID, 4) & "h  read : " & Dec2Hex(Device.DeviceIDTemp, 4) & "h"
                UpdateInfo()
                UpdateMsg("N")
                MsgBox(Info, vbExclamation)
                ' After a mismatch the result depends only on the reselection: False if it fails,
                ' True if it succeeds, even though the ID read did not match.
                If Not Device.デバイス再選択() Then Return False
                Return True
            End If
        Else
            Info = "Device ID mismatch!  expected : " & Dec2Hex(Device.DeviceID, 4) & "h  read : " & Dec2Hex(Device.DeviceIDTemp, 4) & "h"
            UpdateInfo()
            UpdateMsg("N")
            MsgBox(Info, vbExclamation)
            If Not Device.デバイス再選択() Then Return False
            Return True
        End If
    End Function

#End Region

#Region " Read Configuration Memory. "
    ''' <summary>
    ''' Reads the configuration area word by word into Device and TestMemData, using the block for
    ''' the device's name group. Each block loads the configuration address (data 0 or 3FFFh by
    ''' group) and, for offsets 0 to NUM, reads a word and then increments. Offsets 0–3 become user
    ''' IDs, 6 the device ID (checked by デバイスＩＤ確認 when CheckID is True) and 7 Config1; some groups
    ''' also store offsets 8–10 as Config2 or calibration words. A name in no group leaves the
    ''' configuration fields as they were.
    ''' </summary>
    Public Function コンフィグメモリ読み取り１４(ByVal CheckID As Boolean) As Boolean
        Dim i, NUM As Integer
        ' NUM is the last offset read: Device.TestMem when the test-memory view is on, otherwise
        ' 10, which means 11 words at offsets 0 to 10.
        If MainH.ViewTestMemory Then
            NUM = Device.TestMem
        Else
            NUM = 10
        End If
        '１番地ずつＩＮＣを繰り返して読む
        If CStr(Device.DevName) Like "PIC12C67*" Or CStr(Device.DevName) Like "PIC12CE67*" Then
            ' A failed スタート() or configuration load returns False before any field is changed. A
            ' failed increment returns False with the fields already stored for the earlier
            ' offsets.
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H0) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            For i = 0 To NUM
                CommandReadProg()
                Writer.Lsb = Writer.Lsb
                ' In this group the high byte is masked to 3Fh before it is stored; most other
                ' groups store it as read.
                Writer.Msb = Writer.Msb And &H3F
                ' The four user IDs are stored as byte pairs at UserID(2i) and UserID(2i + 1). For
                ' example, offset 2 fills UserID(4) and UserID(5).
                If i >= 0 And i <= 3 Then
                    Device.UserID(2 * i) = Writer.Lsb
                    Device.UserID(2 * i + 1) = Writer.Msb
                End If
                If i = 6 Then
                    ' The device ID is stored already masked with DeviceIDmask. If デバイスＩＤ確認
                    ' rejects it, Writer.エンド() closes the session before False is returned.
                    Device.DeviceIDTemp = (Writer.Msb * &H100 + Writer.Lsb) And Device.DeviceIDmask
                    If CheckID Then
                        If Not デバイスＩＤ確認() Then Writer.エンド() : Return False
                    End If
                End If
                ' Offset 7 holds the configuration word. Config1's bytes go to CfgL(0) and
                ' CfgH(0), which the verify, protection and blank-check routines combine again.
                If i = 7 Then Device.CfgL(0) = Writer.Lsb : Device.CfgH(0) = Writer.Msb
                ' TestMemData keeps every word read, two bytes per offset; for example, offset 7
                ' is stored at bytes 14 and 15. テスト書き込み１４ writes these bytes back.
                TestMemData(2 * i) = Writer.Lsb 'TestMemory
                TestMemData(2 * i + 1) = Writer.Msb 'TestMemory
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            エンド()
        End If
        '== PIC16F84(A)
        If CStr(Device.DevName) Like "PIC16F84*" Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H0) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            For i = 0 To NUM
                CommandReadProg()
                Writer.Lsb = Writer.Lsb
                Writer.Msb = Writer.Msb
                If i >= 0 And i <= 3 Then
                    Device.UserID(2 * i) = Writer.Lsb
                    Device.UserID(2 * i + 1) = Writer.Msb
                End If
                If i = 6 Then
                    Device.DeviceIDTemp = (Writer.Msb * &H100 + Writer.Lsb) And Device.DeviceIDmask
                    If CheckID Then
                        If Not デバイスＩＤ確認() Then Writer.エンド() : Return False
                    End If
                End If
                If i = 7 Then Device.CfgL(0) = Writer.Lsb : Device.CfgH(0) = Writer.Msb
                TestMemData(2 * i) = Writer.Lsb 'TestMemory
                TestMemData(2 * i + 1) = Writer.Msb 'TestMemory
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            エンド()
        End If
        '== PIC16F72,73,74,76,77,716
        If Device.DevName = "PIC16F72" Or Device.DevName = "PIC16F73" Or Device.DevName = "PIC16F74" Or Device.DevName = "PIC16F76" Or Device.DevName = "PIC16F77" Or Device.DevName = "PIC16F716" Then
            If Not スタート() Then Return False
            ' PIC16F716 loads the configuration address with 3FFFh, while the other names in this
            ' group load it with 0.
            If Device.DevName = "PIC16F716" Then
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
            Else
                If Not CommandLoadConfig(&H0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
            End If
            For i = 0 To NUM
                CommandReadProg()
                Writer.Lsb = Writer.Lsb
                Writer.Msb = Writer.Msb
                If i >= 0 And i <= 3 Then
                    Device.UserID(2 * i) = Writer.Lsb
                    Device.UserID(2 * i + 1) = Writer.Msb
                End If
                If i = 6 Then
                    Device.DeviceIDTemp = (Writer.Msb * &H100 + Writer.Lsb) And Device.DeviceIDmask
                    If CheckID Then
                        If Not デバイスＩＤ確認() Then Writer.エンド() : Return False
                    End If
                End If
                If i = 7 Then Device.CfgL(0) = Writer.Lsb : Device.CfgH(0) = Writer.Msb
                TestMemData(2 * i) = Writer.Lsb 'TestMemory
                TestMemData(2 * i + 1) = Writer.Msb 'TestMemory

                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            エンド()
        End If
        ' The 16F72x and 16LF72x names read, besides the usual offsets, Config2 at offset 8 and
        ' two calibration words at offsets 9 and 10.
        If Device.DevName = "PIC16F722" Or Device.DevName = "PIC16F723" Or Device.DevName = "PIC16F724" Or Device.DevName = "PIC16F726" Or Device.DevName = "PIC16F727" Or Device.DevName = "PIC16LF722" Or Device.DevName = "PIC16LF723" Or Device.DevName = "PIC16LF724" Or Device.DevName = "PIC16LF726" Or Device.DevName = "PIC16LF727" Then
            'TestMemory読み込み開始
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H0) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            'Read
            For i = 0 To NUM
                CommandReadProg()
                Writer.Lsb = Writer.Lsb
                Writer.Msb = Writer.Msb
                If i >= 0 And i <= 3 Then
                    Device.UserID(2 * i) = Writer.Lsb
                    Device.UserID(2 * i + 1) = Writer.Msb
                End If
                If i = 6 Then
                    Device.DeviceIDTemp = (Writer.Msb * &H100 + Writer.Lsb) And Device.DeviceIDmask
                    If CheckID Then
                        If Not デバイスＩＤ確認() Then Writer.エンド() : Return False
                    End If
                End If
                If i = 7 Then Device.CfgL(0) = Writer.Lsb : Device.CfgH(0) = Writer.Msb
                If i = 8 Then Device.CfgL(1) = Writer.Lsb : Device.CfgH(1) = Writer.Msb
                ' Offsets 9 and 10 fill Osccal1 and Osccal2, which 読み取る１４ later combines into
                ' Osccal1 and Osccal2 when CalMem is above 2000h.
                If i = 9 Then Device.Osccal1L = Writer.Lsb : Device.Osccal1H = Writer.Msb
                If i = 10 Then Device.Osccal2L = Writer.Lsb : Device.Osccal2H = Writer.Msb
                TestMemData(2 * i) = Writer.Lsb 'TestMemory
                TestMemData(2 * i + 1) = Writer.Msb 'TestMemory
                '次
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            エンド()
        End If
        If Device.DevName = "PIC12F629" Or Device.DevName = "PIC12F675" Or Device.DevName = "PIC16F630" Or Device.DevName = "PIC16F676" Then
            ' tmpBG takes bits 12 and 13 (3000h) of the Config1 already in Device before this
            ' read, and ms(500) runs before the session opens. For example, a Config1 of 3194h
            ' gives a tmpBG of 3000h.
            Device.tmpBG = Device.Config1 And &H3000
            ms(500)
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            For i = 0 To NUM
                CommandReadProg()
                If i >= 0 And i <= 3 Then
                    Device.UserID(2 * i) = Writer.Lsb
                    Device.UserID(2 * i + 1) = Writer.Msb
                End If
                If i = 6 Then
                    Device.DeviceIDTemp = (Writer.Msb * &H100 + Writer.Lsb) And Device.DeviceIDmask
                    If CheckID Then
                        If Not デバイスＩＤ確認() Then Writer.エンド() : Return False
                    End If
                End If
                If i = 7 Then
                    Device.CfgL(0) = Writer.Lsb : Device.CfgH(0) = Writer.Msb
                    ' defBG is taken from the word just read at offset 7, so it reflects the
                    ' device and not Device.Config1. RestoreBGCAL uses it when ChangeBandGapValue
                    ' is clear.
                    Device.defBG = (Device.CfgH(0) * &H100 + Device.CfgL(0)) And &H3000
                End If
                TestMemData(2 * i) = Writer.Lsb 'TestMemory
                TestMemData(2 * i + 1) = Writer.Msb 'TestMemory
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            エンド()
        End If

        ' Within this list, the configuration load uses data 0 for 16F627/628 and 3FFFh for the A
        ' parts and the 16F87x names. Every name in the outer list appears in exactly one of the
        ' inner lists.
        If Device.DevName = "PIC16F627" Or Device.DevName = "PIC16F628" Or Device.DevName = "PIC16F627A" Or Device.DevName = "PIC16F628A" Or Device.DevName = "PIC16F648A" Or Device.DevName = "PIC16F873A" Or Device.DevName = "PIC16F874A" Or Device.DevName = "PIC16F876A" Or Device.DevName = "PIC16F877A" Or Device.DevName = "PIC16F870" Or Device.DevName = "PIC16F871" Or Device.DevName = "PIC16F872" Or Device.DevName = "PIC16F873" Or Device.DevName = "PIC16F874" Or Device.DevName = "PIC16F876" Or Device.DevName = "PIC16F877" Then
            If Not スタート() Then Return False
            If Device.DevName = "PIC16F627" Or Device.DevName = "PIC16F628" Then
                If Not CommandLoadConfig(&H0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
            End If
            If Device.DevName = "PIC16F627A" Or Device.DevName = "PIC16F628A" Or Device.DevName = "PIC16F873A" Or Device.DevName = "PIC16F874A" Or Device.DevName = "PIC16F876A" Or Device.DevName = "PIC16F877A" Or Device.DevName = "PIC16F648A" Then
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
            End If
            If Device.DevName = "PIC16F870" Or Device.DevName = "PIC16F871" Or Device.DevName = "PIC16F872" Or Device.DevName = "PIC16F873" Or Device.DevName = "PIC16F874" Or Device.DevName = "PIC16F876" Or Device.DevName = "PIC16F877" Then
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
            End If
            For i = 0 To NUM
                CommandReadProg()
                Writer.Lsb = Writer.Lsb
                Writer.Msb = Writer.Msb
                If i >= 0 And i <= 3 Then
                    Device.UserID(2 * i) = Writer.Lsb
                    Device.UserID(2 * i + 1) = Writer.Msb
                End If
                If i = 6 Then
                    Device.DeviceIDTemp = (Writer.Msb * &H100 + Writer.Lsb) And Device.DeviceIDmask
                    If CheckID Then
                        If Not デバイスＩＤ確認() Then Writer.エンド() : Return False
                    End If
                End If
                If i = 7 Then Device.CfgL(0) = Writer.Lsb : Device.CfgH(0) = Writer.Msb
                TestMemData(2 * i) = Writer.Lsb 'TestMemory
                TestMemData(2 * i + 1) = Writer.Msb 'TestMemory

                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            エンド()
        End If
        ' This group reads two calibration words, at offsets 8 and 9, and has no Config2 read.
        If Device.DevName = "PIC12F635" Or Device.DevName = "PIC12F683" Or Device.DevName = "PIC12F609" Or Device.DevName = "PIC12F615" Or Device.DevName = "PIC16F610" Or Device.DevName = "PIC16F616" Or Device.DevName = "PIC12HV609" Or Device.DevName = "PIC12HV615" Or Device.DevName = "PIC16HV616" Or Device.DevName = "PIC16HV610" Or Device.DevName = "PIC16F636" Or Device.DevName = "PIC16F639" Or Device.DevName = "PIC16F690" Or Device.DevName Like "PIC16F68*" Or Device.DevName = "PIC16F946" Or Device.DevName Like "PIC16F91*" Or Device.DevName = "PIC16F631" Or Device.DevName = "PIC16F677" Or Device.DevName = "PIC16F785" Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            For i = 0 To NUM
                CommandReadProg()
                Writer.Lsb = Writer.Lsb
                Writer.Msb = Writer.Msb
                If i >= 0 And i <= 3 Then
                    Device.UserID(2 * i) = Writer.Lsb
                    Device.UserID(2 * i + 1) = Writer.Msb
                End If
                If i = 6 Then
                    Device.DeviceIDTemp = (Writer.Msb * &H100 + Writer.Lsb) And Device.DeviceIDmask
                    If CheckID Then
                        If Not デバイスＩＤ確認() Then Writer.エンド() : Return False
                    End If
                End If
                If i = 7 Then Device.CfgL(0) = Writer.Lsb : Device.CfgH(0) = Writer.Msb
                ' The calibration words at offsets 8 and 9 go to Osccal1 and Osccal2, replacing
                ' any values read earlier.
                If i = 8 Then Device.Osccal1L = Writer.Lsb : Device.Osccal1H = Writer.Msb
                If i = 9 Then Device.Osccal2L = Writer.Lsb : Device.Osccal2H = Writer.Msb
                TestMemData(2 * i) = Writer.Lsb 'TestMemory
                TestMemData(2 * i + 1) = Writer.Msb 'TestMemory

                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            エンド()
        End If
        ' This group reads Config2 at offset 8. It stores offset 9 only for devices whose
        ' calibration word lives at that address.
        If Device.DevName = "PIC16F87" Or Device.DevName = "PIC16F88" Or Device.DevName = "PIC16F818" Or Device.DevName = "PIC16F819" Or Device.DevName Like "PIC16F7?7" Or Device.DevName = "PIC16F882" Or Device.DevName = "PIC16F883" Or Device.DevName = "PIC16F884" Or Device.DevName = "PIC16F886" Or Device.DevName = "PIC16F887" Then
            If Not スタート() Then Return False
            If Not CommandLoadConfig(&H0) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            For i = 0 To NUM
                CommandReadProg()
                Writer.Lsb = Writer.Lsb
                Writer.Msb = Writer.Msb
                If i >= 0 And i <= 3 Then
                    Device.UserID(2 * i) = Writer.Lsb
                    Device.UserID(2 * i + 1) = Writer.Msb
                End If
                If i = 6 Then
                    Device.DeviceIDTemp = (Writer.Msb * &H100 + Writer.Lsb) And Device.DeviceIDmask
                    If CheckID Then
                        If Not デバイスＩＤ確認() Then Writer.エンド() : Return False
                    End If
                End If
                If i = 7 Then Device.CfgL(0) = Writer.Lsb : Device.CfgH(0) = Writer.Msb
                If i = 8 Then Device.CfgL(1) = Writer.Lsb : Device.CfgH(1) = Writer.Msb
                ' 8201 is 2009h. Offset 9 is therefore stored as Osccal1 only when the device's
                ' calibration word sits at 2009h.
                If i = 9 Then
                    If Device.CalMem = 8201 Then
                        Device.Osccal1L = Writer.Lsb : Device.Osccal1H = Writer.Msb
                    End If
                End If
                TestMemData(2 * i) = Writer.Lsb 'TestMemory
                TestMemData(2 * i + 1) = Writer.Msb 'TestMemory
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
            Next
            エンド()
        End If
        ' UserID1–4 are rebuilt here even when no group matched. In that case they reflect
        ' whatever UserID held before.
        Device.UserID1 = Device.UserID(1) * &H100 + Device.UserID(0)
        Device.UserID2 = Device.UserID(3) * &H100 + Device.UserID(2)
        Device.UserID3 = Device.UserID(5) * &H100 + Device.UserID(4)
        Device.UserID4 = Device.UserID(7) * &H100 + Device.UserID(6)

        Return True
    End Function

#End Region

#Region " OSCCAL Read "
    ''' <summary>
    ''' Reads the calibration word at Device.CalMem into Osccal1L/H, bufOsccal1 and, after the check
    ''' below, Osccal1. Above 2000h the PC is first moved to the configuration start, and CalMem −
    ''' 2000h increments follow; 2008h gives 8. Otherwise CalMem increments are made from the
    ''' session's starting address.
    ''' </summary>
    Public Function ＯＳＣＣＡＬ読み取り１４() As Boolean
        If Not スタート() Then Return False
        If Device.CalMem > &H2000 Then
            If Not CommandLoadConfig(&H0) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            If Not CommandIncrementN(Device.CalMem - &H2000) Then Return False
            CommandReadProg()
            Device.Osccal1L = Writer.Lsb
            Device.Osccal1H = Writer.Msb And &H3F
        Else
            If Not CommandIncrementN(Device.CalMem) Then Return False
            CommandReadProg()
            Device.Osccal1L = Writer.Lsb
            Device.Osccal1H = Writer.Msb And &H3F
        End If
        エンド()
        ' The 14-bit value masks the high byte again. For example, Osccal1H 34h and Osccal1L 80h
        ' give 3480h.
        Device.bufOsccal1 = ((Device.Osccal1H * &H100 + Device.Osccal1L) And &H3FFF)
        ' When the calibration word is the last program word, its top byte must be 34h. Otherwise
        ' False is returned and Osccal1 keeps its earlier value, although bufOsccal1 has already
        ' changed.
        If Device.CalMem = Device.CodeMem Then
            If Mid(Dec2Hex(Device.bufOsccal1, 4), 1, 2) <> "34" Then
                Info = "Reading OSCCAL error(missing instruction '34h'.)"
                UpdateInfo()
                Return False
            End If
        End If
        Device.Osccal1 = Device.bufOsccal1
        Info = "OSCCAL Value = " & Dec2Hex(Device.bufOsccal1, 4) & "h."
        UpdateInfo()
        Return True
    End Function
#End Region

#Region " Restore Osccal. (old:3 step erase) "

    ''' <summary>
    ''' Writes a calibration word after an erase, choosing the value by the module-level
    ''' ChangeCalValue flag: the saved bufOsccal1 when it is False, or tempOsccal1 when it is True.
    ''' For CalMem inside program memory, the word is programmed with mode "P" at CalMem. For CalMem
    ''' 2008h, it is programmed with mode "C" at configuration offset 8, and only when
    ''' ChangeCalValue is set. After a write, whether it worked or failed, the flag is cleared and
    ''' Main's calibration controls are reset. Any other CalMem returns Nothing, which reads as
    ''' False.
    ''' </summary>
    Public Function RestoreOSACAL14() As Boolean
        If Device.CalMem > 0 And Device.CalMem < &H2000 Then
            If Not スタート() Then Return False
            ' The increments count from the address the session starts at. For example, CalMem
            ' 3FFh needs 1023 of them.
            If Not CommandIncrementN(Device.CalMem) Then Return False
            If Not ChangeCalValue Then
                ' CShort("&H" & Dec2Hex(x, 4)) turns the value into a 16-bit Short through its hex
                ' text. For example, 3480h becomes &H3480, which is 13440.
                If Not ProgCycle14(CShort("&H" & Dec2Hex(Device.bufOsccal1, 4)), "P", True) Then
                    Info = "周波数校正値の復元に失敗しました！"
                    UpdateMsg("C")
                    UpdateInfo()
                    Writer.エンド()
                    ChangeCalValue = False
                    Main.btnOsccal.Visible = True
                    Main.btnOsccalCancel.Visible = False
                    Main.txtOsccal1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
                    Main.txtOsccal2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
                    Return False
                End If
                Info = "消去前の周波数校正値を復元しました。"
                UpdateInfo()
            Else
                If ChangeCalValue Then
                    ' A tempOsccal1 whose top byte is not 34h (RETLW), 0 among them, is taken to
                    ' mean no value was given, and it is replaced by 3480h.
                    If Mid(Dec2Hex(Device.tempOsccal1, 4), 1, 2) <> "34" Then
                        Info = "校正値が指定されていませんでしたので、3480h（中間値）に設定しました。"
                        UpdateInfo()
                        Device.tempOsccal1 = &H3480
                    End If
                    ' Both bufOsccal1 and Osccal1 take the new value, so later program writes and
                    ' restores use it instead of the value read from the device.
                    Device.bufOsccal1 = Device.tempOsccal1
                    Device.Osccal1 = Device.tempOsccal1
                    If Not ProgCycle14(CShort("&H" & Dec2Hex(Device.bufOsccal1, 4)), "P", True) Then
                        Info = "周波数校正値の復元に失敗しました！"
                        UpdateMsg("C")
                        UpdateInfo()
                        Writer.エンド()
                        ChangeCalValue = False
                        Main.btnOsccal.Visible = True
                        Main.btnOsccalCancel.Visible = False
                        Main.txtOsccal1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
                        Main.txtOsccal2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
                        Return False
                    End If
                End If
            End If
            Writer.エンド()
            ChangeCalValue = False
            Main.btnOsccal.Visible = True
            Main.btnOsccalCancel.Visible = False
            Main.txtOsccal1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
            Main.txtOsccal2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
            Return True
        ElseIf Device.CalMem = &H2008 Then
            If Not スタート() Then Return False 'デバイス調査後コンフィグロード
            If Not CommandLoadConfig(&H3FFF) Then
                Info = "Load Configuration error."
                UpdateInfo()
                Return False
            End If
            If Not CommandIncrementN(8) Then Return False
            If ChangeCalValue Then
                Device.bufOsccal1 = Device.tempOsccal1
                ' At 2008h the new value is taken from tempOsccal1 without the 34h check that the
                ' program-memory branch applies.
                If Not ProgCycle14(CShort("&H" & Dec2Hex(Device.bufOsccal1, 4)), "C", True) Then
                    Info = "2008h番地の校正値の書き込みに失敗しました！"
                    UpdateMsg("C")
                    UpdateInfo()
                    Writer.エンド()
                    ChangeCalValue = False
                    Main.btnOsccal.Visible = True
                    Main.btnOsccalCancel.Visible = False
                    Main.txtOsccal1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
                    Main.txtOsccal2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
                    Return False
                End If
            End If
            Writer.エンド()
            ChangeCalValue = False
            Main.btnOsccal.Visible = True
            Main.btnOsccalCancel.Visible = False
            Main.txtOsccal1.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
            Main.txtOsccal2.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
            Info = "2008h番地に校正値を書き込みました。"
            UpdateInfo()
            Return True
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region " Restore Bandgap CalibrationValuse and Config. Word "

    ''' <summary>
    ''' Programs configuration offset 7 with the band-gap bits plus low bits that depend on
    ''' EraseCfg. The band-gap part is tmpBG when ChangeBandGapValue is set and defBG otherwise. The
    ''' loop then runs through offset NUM, and a failed write resets Main's band-gap controls before
    ''' returning False.
    ''' </summary>
    Public Function RestoreBGCAL(ByVal EraseCfg As Boolean) As Boolean
        Dim j, k As Integer
        If ChangeBandGapValue AndAlso ChangeBandGapValue = True Then
            BandGapValue = tmpBG
        Else
            BandGapValue = defBG
        End If
        ' Two cases for the low bits: with defBG 3000h, EraseCfg True gives 31FFh. EraseCfg False
        ' with a Config1 of 0194h gives 3000h + 0194h = 3194h.
        If EraseCfg Then
            k = BandGapValue + &H1FF
        Else
            k = BandGapValue + (Config1 And &H1FF)
        End If
        If Not スタート() Then Return False
        ' Offsets in the loop count from the configuration start, so j = 7 is the configuration
        ' word.
        If Not CommandLoadConfig(&H0) Then
            Info = "Load Configuration error."
            UpdateInfo()
            Return False
        End If
        Dim NUM As Integer
        If MainH.ViewTestMemory Then
            NUM = TestMem
        Else
            NUM = 10
        End If
        ' Increments continue past offset 7 up to NUM (TestMem or 10), so the session ends with
        ' the PC beyond the configuration word.
        For j = 0 To NUM
            If j = 7 Then
                If Not ProgCycle14(k, "C", True) Then
                    Writer.エンド()
                    Info = "バンドギャップ電圧校正値とコンフィグビットの書き込みに失敗しました！"
                    UpdateInfo()
                    ChangeBandGapValue = False
                    Main.txtBG.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
                    Main.btnBGCancel.Visible = False
                    Main.btnBG.Visible = True
                    Return False
                End If
            End If
            If Not CommandIncrement() Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If
        Next
        Writer.エンド()
        Info = "バンドギャップ電圧校正値とコンフィグビットを書き込みました。"
        UpdateInfo()
        ChangeBandGapValue = False
        Main.txtBG.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Window)
        Main.btnBGCancel.Visible = False
        Main.btnBG.Visible = True
        Return True
    End Function

#End Region

#Region " Write UserID "
    ''' <summary>
    ''' Writes the four user IDs from Main's text boxes at configuration offsets 0–3. It uses
    ''' ProgCycle14C after CommandLoadConfig(&amp;H0), with one increment between words. Unlike
    ''' ユーザーID書き込み１４, it adds no UserIDUpper bits, and a failure returns False at that word, leaving
    ''' the earlier words written.
    ''' </summary>
    Public Function ユーザーID書き込み１４Ｃ() As Boolean
        If Not スタート() Then Return False 'デバイス調査後コンフィグロード
        If Not CommandLoadConfig(&H0) Then
            Info = "Load Configuration error."
            UpdateInfo()
            Return False
        End If
        ' Each text is read as hex through Val("&H" & text) and converted with CShort, so it must
        ' fit in a Short. For example, "3FFF" gives 16383.
        If Not ProgCycle14C(CShort(Val("&H" & Main.txtUserID1.Text))) Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If
        If Not CommandIncrement() Then
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If
        If Not ProgCycle14C(CShort(Val("&H" & Main.txtUserID2.Text))) Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If
        If Not CommandIncrement() Then
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If
        If Not ProgCycle14C(CShort(Val("&H" & Main.txtUserID3.Text))) Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If
        If Not CommandIncrement() Then
            Info = "Incrementing PC error."
            UpdateInfo()
            Return False
        End If
        If Not ProgCycle14C(CShort(Val("&H" & Main.txtUserID4.Text))) Then
            Info = "Program cycle error."
            UpdateInfo()
            Return False
        End If
        Info = "ユーザーIDを書き込みました。"
        UpdateMsg("I")
        UpdateInfo()
        Return True
    End Function
#End Region

#Region " Write Config 14C "
    ''' <summary>
    ''' Programs Config1 at 2007h with ProgCycle14C. The session is closed on both the failure path
    ''' and the success path, and a failed ProgCycle14C is reported as a configuration verify error.
    ''' </summary>
    Public Function コンフィグ書き込み１４Ｃ() As Boolean
        If Not スタート() Then Return False
        If Not CommandLoadConfig(&H0) Then
            Info = "Load Configuration error."
            UpdateInfo()
            Return False
        End If
        ' Seven increments from 2000h put the PC at 2007h, where Config1 is programmed.
        If Not CommandIncrementN(7) Then Return False
        If Not ProgCycle14C(CShort(Device.Config1)) Then
            Writer.エンド()
            Info = "コンフィグワードの照合でエラーがありました。"
            UpdateInfo()
            UpdateMsg("C")
            Return False
        End If
        Writer.エンド()
        Info = "コンフィグワードを書き込みました。"
        UpdateInfo()
        UpdateMsg("I")
        Return True
    End Function
#End Region

#Region " Write Config "
    ''' <summary>
    ''' Programs the configuration word, and Config2 when Config2Mem is nonzero, at offsets 7 and 8
    ''' of the configuration area. The device name decides how the configuration address is loaded.
    ''' The 12F629/675/16F630/676 names have their own loop that writes only offset 7 and returns
    ''' from inside the Select.
    ''' </summary>
    Public Function コンフィグ書き込み１４() As Boolean
        'ver.1.5.0 build 3 コンフィグビット修正
        Dim j, Buf As Integer
        Info = "コンフィグワードを書き込んでいます。"
        UpdateInfo()
        UpdateMsg("I")
        If Not スタート() Then Return False
        Select Case Device.DevName
            Case "PIC12F629", "PIC12F675", "PIC16F630", "PIC16F676"
                ' The low nine bits of Config1 are kept and 3000h is added, so bits 12 and 13 are
                ' always written as 1. For example, Config1 0084h becomes 3084h, and 3194h stays
                ' 3194h.
                Buf = (Device.Config1 And &H1FF) + &H3000
                Info = "バンドギャップ電圧校正値 " & Dec2Hex(Buf, 4) & "hを処理しています。"
                UpdateInfo()
                If Not CommandLoadConfig(&H0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                ' At j = 7 the word is programmed before the increment, so the PC visits offsets
                ' 0–7 and the session ends at offset 8.
                For j = 0 To 7
                    If j = 7 AndAlso Not ProgCycle14(Buf, "C", True) Then
                        エンド()
                        Info = "コンフィグワードの照合でエラーがありました。"
                        UpdateInfo()
                        UpdateMsg("C")
                        Return False
                    End If
                    If Not CommandIncrement() Then
                        Info = "Incrementing PC error."
                        UpdateInfo()
                        Return False
                    End If
                Next
                エンド()
                ' ChangeBandGapValue is cleared after this write, so a later RestoreBGCAL uses
                ' defBG unless the flag is set again.
                ChangeBandGapValue = False
                If CommandPIC.WC Then
                    Info = "コンフィグワードを書き込みました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Return True
            ' These names load the configuration address with data 0, and every other name with
            ' 3FFFh; both then share the loop below.
            Case "PIC16F627", "PIC16F628", "PIC16F716", "PIC16F84", "PIC16F84A", "PIC16F87", "PIC16F88", "PIC16F818", "PIC16F819", "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777", "PIC16F72", "PIC16F73", "PIC16F74", "PIC16F76", "PIC16F77"
                If Not CommandLoadConfig(&H0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
            Case Else
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
        End Select
        ' OrElse keeps the Config2 write from running unless Config2Mem > 0 and j = 8. A failure
        ' on either word closes the session and returns False before the increment.
        For j = 0 To 8
            If (j = 7 AndAlso Not ProgCycle14(Config1, "C", True)) OrElse (Config2Mem > 0 AndAlso j = 8 AndAlso Not ProgCycle14(Config2, "C", True)) Then
                エンド()
                Info = "コンフィグワードの照合でエラーがありました。"
                UpdateInfo()
                UpdateMsg("C")
                Return False
            End If
            If Not CommandIncrement() Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If
        Next
        エンド()
        If CommandPIC.WC Then
            Info = "コンフィグワードを書き込みました。"
            UpdateInfo()
            UpdateMsg("OK")
        End If
        Return True
    End Function
#End Region

#Region " Write TestMemory? "
    ''' <summary>
    ''' Writes test-memory words from TestMemData back into the configuration area. For the
    ''' 12F629/675/16F630/676 names, every offset from 8 to TestMem is programmed with mode "C", and
    ''' ProgCycle14 results are not used. For other names, only offset 15 is touched: the constant
    ''' 2ABBh is loaded, and command 8 is sent with a TprogC wait.
    ''' </summary>
    Public Function テスト書き込み１４() As Boolean
        Dim j, Buf As Integer
        Info = "テストメモリに書き込んでいます。"
        UpdateInfo()
        UpdateMsg("I")
        If Not スタート() Then Return False
        Select Case Device.DevName
            Case "PIC12F629", "PIC12F675", "PIC16F630", "PIC16F676"
                If Not CommandLoadConfig(&H0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                For j = 0 To TestMem
                    If j > 7 Then
                        ' Bytes 2j and 2j + 1 hold the word read at offset j by コンフィグメモリ読み取り１４;
                        ' for example, offset 8 uses bytes 16 and 17. The result is masked to 14
                        ' bits.
                        Buf = (TestMemData(2 * j + 1) * &H100 + TestMemData(2 * j)) And &H3FFF
                        Call ProgCycle14(Buf, "C", True)
                    End If
                    If Not CommandIncrement() Then
                        Info = "Incrementing PC error."
                        UpdateInfo()
                        Return False
                    End If
                Next
                エンド()
                ChangeBandGapValue = False
                If CommandPIC.WC Then
                    Info = "テストメモリに書き込みました。"
                    UpdateInfo()
                    UpdateMsg("OK")
                End If
                Return True
            Case "PIC16F627", "PIC16F628", "PIC16F716", "PIC16F84", "PIC16F84A", "PIC16F87", "PIC16F88", "PIC16F818", "PIC16F819", "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777", "PIC16F72", "PIC16F73", "PIC16F74", "PIC16F76", "PIC16F77"
                If Not CommandLoadConfig(&H0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
            Case Else
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
        End Select

        For j = 0 To TestMem
            If j = 15 Then
                Buf = (TestMemData(2 * j + 1) * &H100 + TestMemData(2 * j)) And &H3FFF
                ' The value loaded at offset 15 is the constant 2ABBh, not the Buf computed on the
                ' line above.
                CommandLoadProg(&H2ABB)
                SendCommand(8)
                us(Device.TprogC)
            End If
            If Not CommandIncrement() Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Return False
            End If
        Next
        エンド()
        If CommandPIC.WC Then
            Info = "テストメモリに書き込みました。"
            UpdateInfo()
            UpdateMsg("OK")
        End If
        Return True
    End Function
#End Region

#Region " Read Data Memory "
    ''' <summary>
    ''' Reads data EEPROM into EEDataInDevice by one of three paths matching the programmer type,
    ''' then closes the session. As a Sub it reports nothing, so データメモリ照合１４ and the blank check
    ''' compare whatever EEDataInDevice holds afterwards, including after a failed スタート().
    ''' </summary>
    Public Sub データメモリ読み取り()
        Dim j, ck, Addr As Integer
        Dim B, C As Byte
        ' RCD waits ms(500) before opening the session.
        If Writer.ProgType = RCD Then ms(500)
        If Not スタート() Then Exit Sub
        If Writer.ProgType = W509 Then
            Writer.ReceiveDataDN(Device.DataMem + 1)
            Main.ProgBarSet(0, Device.DataMem, 0, 2)
            For Addr = 0 To Device.DataMem
                Writer.受信()
                Writer.Lsb = Writer.受信データ
                Writer.受信()
                Writer.Msb = Writer.受信データ And &H3F
                EEDataInDevice(Addr) = Writer.Lsb
                ' Each address stores Lsb at Addr and Msb at Addr + 1. The next pass overwrites
                ' Addr + 1 with its own Lsb, so after the loop every address holds its low byte,
                ' and the entry after DataMem holds the last Msb.
                EEDataInDevice(Addr + 1) = Writer.Msb
                Main.ProgBarStart(Addr)
            Next
            Main.ProgBarStop()
        ElseIf Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            If Writer._Data_Out_Hi > 0 Then
                B = Writer._Data_Out_Hi
            Else
                B = Writer._Data_Out_Lo
            End If
            FT_Reset()
            ' The block covers DataMem + 1 words at 56 bytes each. For example, 128 bytes of
            ' EEPROM (DataMem 127) read 7168 bytes.
            Input_ICSP_DATA_BB(5, Device.DataMem + 1)
            Main.ProgBarSet(0, Device.DataMem, 0, 2)
            Get_USB_Device_Queue_Status()
            Read_Data_Bytes((Device.DataMem + 1) * 56)
            For ck = 0 To Device.DataMem + 1
                データビット = ""
                ' Sampling matches the program-memory read: 14 samples at offsets 16 to 42, each
                ' bit put in front of the string, so the first sample is the least significant
                ' bit.
                For j = 16 To 42 Step 2
                    Dim flgBit As String
                    C = FT_In_Buffer(ck * 56 + j)
                    If (C And B) = Writer._Data_Out_Hi Then
                        flgBit = "1"
                    Else
                        flgBit = "0"
                    End If
                    データビット = flgBit & データビット
                Next
                Bin2Hex()
                ' And binds after +, so only the low byte is kept. For example, Msb 3Fh and Lsb
                ' 5Ah give 3F5Ah and then 5Ah.
                EEDataInDevice(ck) = Writer.Msb * &H100 + Writer.Lsb And &HFF
                Main.ProgBarStart(ck)
            Next ck
            Main.ProgBarStop()
            FT_Status = FT_ResetDevice(FT_Handle)
        Else '３相ICSPの場合
            Main.ProgBarSet(0, Device.DataMem, 0, 2)
            ' On the command-level path each address is read, split by Bin2Hex, and stored as in
            ' the W509 path, so the low byte of the following address overwrites the high byte.
            For Addr = 0 To Device.DataMem
                ' ReadData reads the data byte at the current address, and Increment moves to the
                ' next one.
                Send_ICSP_Command(CommandPIC.ReadData)
                Input_ICSP_DATA(データビット) 'Config Readと同じ
                Bin2Hex() '13bit -> 4 bit Hex
                EEDataInDevice(Addr) = Writer.Lsb
                EEDataInDevice(Addr + 1) = Writer.Msb
                Send_ICSP_Command(CommandPIC.Increment)
                Main.ProgBarStart(Addr)
            Next
            Main.ProgBarStop()
        End If
        エンド()
    End Sub
#End Region

#Region " Write Program Memory "

    ''' <summary>
    ''' Programs every word from 0 to CodeMem with ProgCycle14C and increments the PC after each
    ''' word. Erased words are written like any other. The first failing write logs its address,
    ''' closes the session and returns False.
    ''' </summary>
    Public Function プログラムメモリ書き込み１４Ｃ() As Boolean
        Dim i, j As Integer
        Info = "プログラムメモリに書き込んでいます。"
        UpdateMsg("I")
        UpdateInfo()
        j = 0
        If Not スタート() Then Return False
        Main.ProgBarSet(0, Device.CodeMem, 0, 3)
        For i = 0 To Device.CodeMem
            Dim k As Integer
            Dim Buf1 As String
            Dim Buf2 As Short
            Main.ProgBarStart(i)
            Buf1 = ""
            ' The low byte is read first and the high byte is put in front of it, with j advancing
            ' once per byte. Word i therefore uses Code(2i) and Code(2i + 1); bytes 8Ch and 30h
            ' give the text 308C and the word 308Ch.
            For k = 0 To 1
                If Dec2Hex(Code(j), 1) = "" Then
                    Buf1 = "3FFF"
                Else
                    If Dec2Hex(Code(j), 2) <> "" Then
                        Buf1 = Dec2Hex(Code(j), 2) & Buf1
                        j = j + 1
                    End If
                End If
            Next k
            Buf1 = "&H" & Mid(Buf1, 1, 4)
            Buf2 = CShort(Buf1)
            If Not ProgCycle14C(Buf2) Then
                Info = Dec2Hex(i, 4) & "h番地で書き込みエラーがありました。"
                UpdateInfo()
                Info = "プログラム書き込みに失敗しました！"
                UpdateInfo()
                UpdateMsg("C")
                Main.ProgBarStop()
                エンド()
                Return False
            End If
            If Not CommandIncrement() Then
                Info = "Incrementing PC error."
                UpdateInfo()
                Main.ProgBarStop()
                Return False
            End If
        Next
        Main.ProgBarStop()
        エンド()
        Info = "プログラムメモリに書き込みました。"
        UpdateMsg("I")
        UpdateInfo()
        Return True
    End Function

    Public Function プログラムメモリ書き込み方法選択１４() As Boolean
        ' Latch 8, 4, 2 or 1 picks the matching routine. W509 uses the packet-based 高速
        ' routines and other types the command-level ones; any other Latch aborts with False. The
        ' write routines report their own failures in Info, and this function returns True once
        ' one has run.
        If Writer.ProgType = W509 Then
            Select Case Device.Latch
                Case 8
                    プログラムメモリ高速書き込み８ワード()
                Case 4
                    プログラムメモリ高速書き込み４ワード()
                Case 2
                    プログラムメモリ高速書き込み２ワード()
                Case 1
                    プログラムメモリ高速書き込み１４()
                Case Else
                    Info = "プログラム書き込みを中止しました（No Latch count）。"
                    UpdateMsg("N")
                    UpdateInfo()
                    Return False
            End Select
        Else
            ' The command-level 8- and 4-word routines receive True as Internal, while the 2- and
            ' 1-word routines take no argument.
            Select Case Device.Latch
                Case 8
                    プログラムメモリ書き込み８ワード(True)
                Case 4
                    プログラムメモリ書き込み４ワード(True)
                Case 2
                    プログラムメモリ書き込み２ワード()
                Case 1
                    プログラムメモリ書き込み１４()
                Case Else
                    Info = "プログラム書き込みを中止しました（No Latch count）。"
                    UpdateMsg("N")
                    UpdateInfo()
                    Return False
            End Select
        End If
        Return True
    End Function

    ''' <summary>
    ''' Programs program memory through W509 Advanced Write packets that carry four words each,
    ''' stopping after the last four-word group that is not fully erased. Each packet has 13 bytes:
    ''' command ID 2, WaitTime1, WaitTimeEnd from Device.ExtTimingEnd, TimingParam, the Word3F flag,
    ''' and eight Code bytes. The writer echoes AdvWrite before each packet and returns the packet
    ''' checksum after it.
    ''' </summary>
    Public Sub プログラムメモリ高速書き込み１４()
        Dim CommandID As Byte = &H2
        Dim WaitTime1 As Byte = &H18
        Dim WaitTimeEnd As Byte = Device.ExtTimingEnd
        ' TimingParam is Tprog divided by 100 with integer division. For example, a Tprog of 2500
        ' gives 25, and 2550 also gives 25.
        Dim TimingParam As Byte = Device.Tprog \ 100
        Dim Word3F As Byte
        Dim i, j As Integer
        Dim DataC, CheckSum As Integer
        Dim Form2String As String
        Dim StartCodeFill As Integer
        StartCodeFill = 0
        Word3F = 0
        ' ProgCycle BeginOnly selects a WaitTime1 of 8h; any other value selects 18h.
        If Device.ProgCycle = BeginOnly Then
            WaitTime1 = &H8
        Else
            WaitTime1 = &H18
        End If
        Info = "プログラムメモリに書き込み中……"
        UpdateInfo()
        UpdateMsg("I")
        ' With a calibration word inside program memory, the word after CodeMem is set to 3FFFh in
        ' Code. The backward search, which starts at CodeMem − 2, then reads that slot as erased.
        If Device.CalMem > 0 And Device.CalMem < &H2000 Then
            Code(2 * (Device.CodeMem + 1) + 1) = &H3F
            Code(2 * (Device.CodeMem + 1)) = &HFF
        End If

        'Finding Applicable Buffer Boundary
        If Device.CalMem > 0 And Device.CalMem < &H2000 Then
            ' The search steps back four words at a time and stops at the first group whose eight
            ' bytes are not all FFh/3Fh pairs. For example, with CodeMem 3FFh and no calibration
            ' word it starts at 3FCh, covering words 3FCh–3FFh.
            For i = Device.CodeMem - 2 To 0 Step -4
                Form2String = ""
                For j = i * 2 To i * 2 + 7
                    Form2String = Form2String & Dec2Hex(CInt(Val(Code(j))), 2)
                Next
                If Form2String <> "FF3FFF3FFF3FFF3F" Then StartCodeFill = i : Exit For  'このi番地から書き込む
            Next
        Else
            For i = Device.CodeMem - 3 To 0 Step -4
                Form2String = ""
                For j = i * 2 To i * 2 + 7
                    Form2String = Form2String & Dec2Hex(CInt(Val(Code(j))), 2)
                Next
                If Form2String <> "FF3FFF3FFF3FFF3F" Then StartCodeFill = i : Exit For  'このi番地から書き込む
            Next
        End If
        ' StartCodeFill is raised to at least 15. A buffer that is erased above word 15 therefore
        ' still sends words 0 to 15, as groups at 0, 4, 8 and 12.
        If StartCodeFill <= 15 Then StartCodeFill = 15

        If Not スタート() Then Exit Sub
        Try
            Main.ProgBarSet(0, StartCodeFill, 0, 3)
            ' i steps by 4 up to StartCodeFill; each packet carries words i to i + 3 from bytes 2i
            ' to 2i + 7.
            For i = 0 To StartCodeFill Step 4
                Form2String = ""
                ' The writer must echo the AdvWrite byte before the packet is sent. Any other
                ' reply logs an error and leaves the routine.
                Send_W509(Writer.AdvWrite)
                Writer.受信()
                If Writer.受信データ <> Writer.AdvWrite Then
                    Info = "Communication error in Advanced Write 1 word(08h)."
                    UpdateInfo()
                    Exit Sub
                End If
                Dim flgCheckSumLine(12) As Byte
                For j = 0 To 7
                    flgCheckSumLine(j + 5) = Code(2 * i + j)
                    Form2String = Form2String & Dec2Hex(Code(2 * i + j), 2)
                    ' Form2String grows by one byte per pass, so only after the eighth byte can it
                    ' equal the erased pattern. Word3F ends as FFh for a fully erased group and 0
                    ' otherwise.
                    If Form2String <> "FF3FFF3FFF3FFF3F" Then
                        Word3F = 0
                    Else
                        Word3F = &HFF
                    End If
                Next j
                flgCheckSumLine(0) = CommandID
                flgCheckSumLine(1) = WaitTime1
                flgCheckSumLine(2) = WaitTimeEnd
                flgCheckSumLine(3) = TimingParam
                flgCheckSumLine(4) = Word3F
                ' The checksum is the sum of all 13 bytes modulo 256. Each byte is at most FFh, so
                ' one subtraction of 100h keeps the running total within 0–FFh; for example, bytes
                ' summing to 1F4h give F4h.
                CheckSum = 0
                For j = 0 To 12
                    CheckSum = CheckSum + flgCheckSumLine(j)
                    If CheckSum > &HFF Then CheckSum = CheckSum - &H100
                Next j
                miWrite(flgCheckSumLine)
                Writer.受信()
                If Writer.受信データ <> CheckSum Then
                    Info = "Checksum error in Advanced Write 1 word."
                    UpdateInfo()
                    Exit Sub
                End If
                Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & StartCodeFill + 1 & " Words"
                UpdateMsg("I")
                Main.ProgBarStart(i)
            Next i
            Main.ProgBarStop()
        Catch ex As Exception
            エンド()
            Main.ProgBarStop()
            Info = "プログラムメモリ書き込みでエラーがありました！"
            UpdateInfo()
            UpdateMsg("C")
            MsgBox(Info, MsgBoxStyle.Critical)
            Application.DoEvents()
        End Try

        Info = "プログラムメモリに書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")
        エンド()
    End Sub

    ''' <summary>
    ''' Programs words one at a time, up to the last word that is not 3FFFh, and then writes the
    ''' calibration word when one lies in program memory. JDM/RCD skip words whose 14 bits are 3FFFh
    ''' but still increment past them, and a failed write closes the session and calls
    ''' RestoreOSACAL14. LVP/HVP send every word up to j through ProgCycleBB14.
    ''' </summary>
    Public Function プログラムメモリ書き込み１４() As Boolean '12f,16f57,16f6,16f7,16f8,16f914
        Dim i, j, k As Integer
        Dim DataC As Short
        Dim Form2String As String
        Info = "プログラムメモリに書き込み中……"
        UpdateInfo()
        UpdateMsg("I")

        ' j starts at CodeMem, or below a calibration word there (written on its own below), and is
        ' lowered to the last word that is not 3FFFh, so words above it are never sent.
        j = Device.CodeMem - If(Device.CalMem = Device.CodeMem, 1, 0)
        Try
            ' i walks byte indexes down by 2, so each pass tests word i \ 2. For example, j 3FEh
            ' starts at byte 7FCh.
            For i = j * 2 To 0 Step -2
                Form2String = ""
                For k = i To i + 1
                    Form2String = Form2String & Dec2Hex(CInt(Val(Code(k))), 2)
                Next k
                If Form2String <> "FF3F" Then '未消去でないデータアドレスの末尾を探す
                    j = i \ 2
                    Exit For
                End If
                If Not (i > 1) Then j = -1
            Next i
        Catch ex As Exception
            MsgBox(Dec2Hex(j, 4))
        End Try
        ' When every word is 3FFFh (j is -1), nothing is written and False is returned.
        If j = -1 Then
            Info = "Buffer is filled with FFh. Nothing was done to program memory."
            UpdateInfo()
            Return False
        End If
        '並列書き込みする場合（F508,509以外）
        If Writer.ProgType = JDM Or Writer.ProgType = RCD Then 'PIC12F629,675,16F630,676:ProgTypeは４
            If Not スタート() Then Return False
            Dim AddrLow As Integer = 0
            Main.ProgBarSet(0, j, 0, 3)
            For i = 0 To j
                Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & j + 1 & " Words"
                UpdateMsg("I")
                Main.ProgBarStart(i)
                Form2String = ""
                DataC = 0
                For k = 0 To 1
                    If Dec2Hex(Code(AddrLow), 1) = "" Then '値が@空白@のときは消去後の３FFFと表示する約束（ material 16F84)
                        Form2String = "3FFF"
                    Else
                        If Dec2Hex(Code(AddrLow), 2) <> "" Then '値が"00"か"01"〜"FF"のとき(空白でない）
                            Form2String = Dec2Hex(Code(AddrLow), 2) & Form2String
                            AddrLow = AddrLow + 1
                        End If
                    End If
                Next k
                Form2String = "&H" & Mid(Form2String, 1, 4)
                DataC = CShort(Form2String)
                ' Only the 14 program bits are compared. A word built from FFh and 3Fh, or from
                ' FFh and FFh, therefore counts as erased and is not programmed.
                If (DataC And &H3FFF) <> &H3FFF Then
                    If Not ProgCycle14(DataC, "P", True) Then
                        Info = Dec2Hex(i, 4) & "h番地で書き込みエラーがありました。"
                        UpdateInfo()
                        Info = "プログラム書き込みに失敗しました！"
                        UpdateInfo()
                        UpdateMsg("C")
                        Main.ProgBarStop()
                        エンド()
                        RestoreOSACAL14()
                        Return False
                    End If
                End If
                ' i never exceeds j inside the loop, so the PC is incremented after every word,
                ' including the last, and ends at j + 1.
                If Not (i > j) Then
                    If Not CommandIncrement() Then
                        Info = "Incrementing PC error."
                        UpdateInfo()
                        Main.ProgBarStop()
                        Return False
                    End If
                End If
            Next i
            Main.ProgBarStop()
            '周波数校正値書き込み
            If Device.CalMem > 0 And Device.CalMem < &H2000 Then
                ' These increments move the PC from j + 1 to CodeMem. For example, CodeMem 3FFh
                ' and j 1Fh give 3FFh − 1Fh − 1 = 3DFh increments from 20h.
                If j <> Device.CodeMem Then
                    If Not CommandIncrementN(Device.CodeMem - j - 1) Then Return False
                End If
                Info = "周波数校正値を処理しています。"
                UpdateInfo()
                UpdateMsg("I")
                ' With ChangeCalValue clear, the Osccal1 read earlier is written. Otherwise
                ' tempOsccal1 is written, with the same 3480h default as RestoreOSACAL14.
                If Not ChangeCalValue Then
                    Device.bufOsccal1 = Device.Osccal1
                    Call ProgCycle14(CShort("&H" & Dec2Hex(Device.bufOsccal1, 4)), "P", True)
                    Info = "デフォルトの周波数校正値を復元しました。"
                    UpdateInfo()
                Else
                    If ChangeCalValue Then 'ChangeCalValue=True
                        If Mid(Dec2Hex(Device.tempOsccal1, 4), 1, 2) <> "34" Then
                            Info = "校正値が指定されていませんでしたので、中間値（3480h）に設定しました。"
                            UpdateInfo()
                            Device.tempOsccal1 = &H3480
                        End If
                        Device.bufOsccal1 = Device.tempOsccal1
                        Call ProgCycle14(CShort("&H" & Dec2Hex(Device.bufOsccal1, 4)), "P", True)
                        Info = "オプションの指定にしたがって周波数校正値を変更しました。"
                        UpdateInfo()
                    End If
                End If
            End If
            エンド()
        End If
        ' The LVP/HVP path runs only when the JDM/RCD block above did not, since ProgType is a
        ' single value.
        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            If Not スタート() Then Return False
            Dim AddrLow As Integer = 0
            Main.ProgBarSet(0, j, 0, 3)
            For i = 0 To j
                ' FT_ResetDevice runs at words 0, 511, 1022 and so on, wherever i Mod 511 is 0.
                If i Mod 511 = 0 Then FT_Status = FT_ResetDevice(FT_Handle)
                Main.ProgBarStart(i)
                Form2String = ""
                DataC = 0
                For k = 0 To 1
                    If Dec2Hex(Code(AddrLow), 1) = "" Then '値が@空白@のときは消去後の３FFFと表示する約束（ material 16F84)
                        Form2String = "3FFF"
                    Else
                        If Dec2Hex(Code(AddrLow), 2) <> "" Then '値が"00"か"01"〜"FF"のとき(空白でない）
                            Form2String = Dec2Hex(Code(AddrLow), 2) & Form2String
                            AddrLow = AddrLow + 1
                        End If
                    End If
                Next k
                Form2String = "&H" & Mid(Form2String, 1, 4)
                DataC = CShort(Form2String)
                ' Every word from 0 to j is sent, 3FFFh included, with Device.Tprog as the timing
                ' argument.
                ProgCycleBB14(CommandPIC.LoadProg, DataC, Device.Tprog)
            Next i
            Main.ProgBarStop()
            '周波数校正値書き込み
            If Device.CalMem > 0 And Device.CalMem < &H2000 Then
                If j <> Device.CodeMem Then
                    If Not CommandIncrementN(Device.CodeMem - j - 1) Then Return False
                End If
                Info = "周波数校正値を処理しています。"
                UpdateInfo()
                UpdateMsg("I")
                If Not ChangeCalValue Then
                    Device.bufOsccal1 = Device.Osccal1
                    Call ProgCycle14(CShort("&H" & Dec2Hex(Device.bufOsccal1, 4)), "P", True)
                    Info = "デフォルトの周波数校正値を復元しました。"
                    UpdateInfo()
                Else
                    If ChangeCalValue Then 'ChangeCalValue=True
                        If Mid(Dec2Hex(Device.tempOsccal1, 4), 1, 2) <> "34" Then
                            Info = "校正値が指定されていませんでしたので、中間値（3480h）に設定しました。"
                            UpdateInfo()
                            Device.tempOsccal1 = &H3480
                        End If
                        Device.bufOsccal1 = Device.tempOsccal1
                        Call ProgCycle14(CShort("&H" & Dec2Hex(Device.bufOsccal1, 4)), "P", True)
                        Info = "オプションの指定にしたがって周波数校正値を変更しました。"
                        UpdateInfo()
                    End If
                End If
            End If
            エンド()
        End If
        Info = "プログラムメモリに書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")
        Return True
    End Function

    ''' <summary>
    ''' Programs with W509 Advanced Write in groups of eight words, sending two four-word packets
    ''' per group. The first packet carries words i to i + 3 with Word3F FFh; the second carries i +
    ''' 4 to i + 7 with Word3F 03h. WaitTime1 and WaitTime2 come from the device-name tables below.
    ''' </summary>
    Public Sub プログラムメモリ高速書き込み８ワード()
        Dim CommandID As Byte = &H2
        Dim WaitTime1 As Byte
        Dim WaitTime2 As Byte
        Dim TimingParam As Byte = Device.Tprog \ 100
        Dim Word3F As Byte = &H3
        Dim i, j As Integer
        Dim CheckSum As Integer
        Info = "プログラムメモリに書き込み中……"
        UpdateInfo()
        UpdateMsg("I")

        'PIC16F722,723,724,726,727
        If CStr(Device.DevName) Like "PIC16F722" Or _
                Device.DevName = "PIC16F723" Or _
                CStr(Device.DevName) Like "PIC16F724" Or _
                Device.DevName = "PIC16F726" Or _
                CStr(Device.DevName) Like "PIC16F727" Then
            ' Only the listed names set the two waits. Any other name leaves both at their Byte
            ' default of 0.
            WaitTime1 = &H8
            WaitTime2 = &H0
        End If
        'PIC16F916,917,946
        If CStr(Device.DevName) Like "PIC16F916" Or Device.DevName = "PIC16F917" Or Device.DevName = "PIC16F946" Then
            WaitTime1 = &H18
            WaitTime2 = &HA
        End If
        'PIC16F873A,874A,876A,877A
        If Device.DevName = "PIC16F873A" Or Device.DevName = "PIC16F874A" Or Device.DevName = "PIC16F876A" Or Device.DevName = "PIC16F877A" Then
            WaitTime1 = &H18
            WaitTime2 = &H17
        End If
        'PIC16F886,887
        If Device.DevName = "PIC16F886" Or Device.DevName = "PIC16F887" Then
            WaitTime1 = &H18
            WaitTime2 = &HA
        End If

        If Not スタート() Then Return

        Try
            Main.ProgBarSet(0, Device.CodeMem, 0, 3)
            ' A group whose 16 bytes sum to 2544 (eight words of FFh + 3Fh = 318 each) is passed
            ' over with CommandIncrementN(8) instead of being sent.
            For i = 0 To Device.CodeMem Step 8
                CheckSum = 0
                For j = 0 To 15
                    CheckSum = CheckSum + Code(2 * i + j)
                Next
                If CheckSum = 2544 Then
                    CommandIncrementN(8)
                Else
                    Send_W509(Writer.AdvWrite)
                    Writer.受信()
                    If Writer.受信データ <> Writer.AdvWrite Then
                        Info = "Communication error in Advanced Write 8 word(08h)."
                        UpdateInfo()
                        Exit Sub
                    End If
                    ' Bytes 5–12 of the first packet are Code(2i) to Code(2i + 7), the first four
                    ' words of the group.
                    Dim flgCheckSumLine(12) As Byte
                    For j = 0 To 7
                        flgCheckSumLine(j + 5) = Code(2 * i + j)
                    Next
                    Word3F = &HFF
                    flgCheckSumLine(0) = CommandID
                    flgCheckSumLine(1) = WaitTime1
                    flgCheckSumLine(2) = WaitTime2
                    flgCheckSumLine(3) = TimingParam
                    flgCheckSumLine(4) = Word3F
                    CheckSum = 0
                    For j = 0 To 12
                        CheckSum = CheckSum + flgCheckSumLine(j)
                        If CheckSum > &HFF Then CheckSum = CheckSum - &H100
                    Next j
                    miWrite(flgCheckSumLine)
                    Writer.受信()
                    If Writer.受信データ <> CheckSum Then Exit Sub
                    ' The second packet needs its own AdvWrite echo before bytes 8–15 of the group
                    ' are sent.
                    Send_W509(Writer.AdvWrite)
                    Writer.受信()
                    If Writer.受信データ <> Writer.AdvWrite Then
                        Info = "Communication error in Advanced Write 8 word(08h)."
                        UpdateInfo()
                        Exit Sub
                    End If
                    For j = 0 To 7
                        flgCheckSumLine(j + 5) = Code(2 * i + j + 8)
                    Next
                    Word3F = &H3
                    flgCheckSumLine(0) = CommandID
                    flgCheckSumLine(1) = WaitTime1
                    flgCheckSumLine(2) = WaitTime2
                    flgCheckSumLine(3) = TimingParam
                    flgCheckSumLine(4) = Word3F
                    CheckSum = 0
                    For j = 0 To 12
                        CheckSum = CheckSum + flgCheckSumLine(j)
                        If CheckSum > &HFF Then CheckSum = CheckSum - &H100
                    Next j
                    miWrite(flgCheckSumLine)
                    Writer.受信()
                    If Writer.受信データ <> CheckSum Then
                        Info = "Checksum error in Advanced Write 8 word."
                        UpdateInfo()
                        Exit Sub
                    End If
                End If
                Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                UpdateMsg("I")
                Main.ProgBarStart(i)
            Next i
            Main.ProgBarStop()
            エンド()
        Catch ex As Exception
            エンド()
            Main.ProgBarStop()
            Info = "プログラムメモリ書き込みでエラーがありました！"
            UpdateInfo()
            UpdateMsg("C")
            MsgBox(Info, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Info = "プログラムメモリに書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")
    End Sub

    ''' <summary>
    ''' Programs in groups of eight words. JDM/RCD load eight words with increments between them,
    ''' call ProgCycle14(0, "P", False) once for the group, and increment to the next group. LVP/HVP
    ''' load eight words through the FT245 commands for every group and reset the interface every
    ''' 512 words.
    ''' </summary>
    Public Sub プログラムメモリ書き込み８ワード(ByVal Internal As Boolean)
        Dim i, j As Integer
        Dim TimingParam As Byte = Device.Tprog \ 100
        Info = "プログラムメモリに書き込み中……"
        UpdateInfo()
        UpdateMsg("I")

        If Writer.ProgType = JDM Or Writer.ProgType = RCD Then
            Dim p As Integer = 0
            If Not スタート() Then Return
            Try
                Main.ProgBarSet(0, Device.CodeMem, 0, 3)
                For i = 0 To Device.CodeMem Step 8
                    Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                    UpdateMsg("I")
                    Main.ProgBarStart(i)
                    Dim CheckSum As Integer
                    Dim dataword As Short
                    CheckSum = 0
                    For j = 0 To 15
                        CheckSum = CheckSum + Code(2 * i + j)
                    Next
                    ' 2544 is 8 × (FFh + 3Fh) = 8 × 318, the byte sum of eight erased words. The
                    ' group is passed over with eight increments, and p moves by its 16 bytes.
                    If CheckSum = 2544 Then
                        CommandIncrementN(8)
                        p += 16
                    Else
                        ' p is the byte index into Code and stays equal to 2i at each group start.
                        ' dataword is high byte × 100h + low byte; for example, 8Ch and 30h give
                        ' 308Ch.
                        dataword = Code(p + 1) * &H100 + Code(p)
                        p += 2
                        CommandLoadProg(dataword)
                        For j = 0 To 6
                            If Not CommandIncrement() Then
                                Info = "Incrementing PC error."
                                UpdateInfo()
                                Main.ProgBarStop()
                                Return
                            End If
                            dataword = Code(p + 1) * &H100 + Code(p)
                            p += 2
                            CommandLoadProg(dataword)
                        Next
                        ' One programming call covers all eight loaded words. The increment after
                        ' it moves the PC from the group's last word to the next group.
                        ProgCycle14(0, "P", False)
                        If Not CommandIncrement() Then
                            Info = "Incrementing PC error."
                            UpdateInfo()
                            Main.ProgBarStop()
                            Return
                        End If
                    End If
                Next i
                エンド()
                Main.ProgBarStop()
            Catch ex As Exception
                エンド()
                Main.ProgBarStop()
                Info = "プログラムメモリ書き込みでエラーがありました！"
                UpdateInfo()
                UpdateMsg("C")
                MsgBox(Info, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            Dim p As Integer = 0
            If Not スタート() Then Return
            Try
                Main.ProgBarSet(0, Device.CodeMem, 0, 3)
                For i = 0 To Device.CodeMem Step 8
                    ' FT_Reset runs at groups starting at 0, 512, 1024 and so on. No group is
                    ' skipped on this path, erased or not.
                    If ((i) Mod 512) = 0 Then
                        FT_Reset()
                    End If
                    Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                    UpdateMsg("I")
                    Main.ProgBarStart(i)
                    Dim dataword As Short = 0
                    Dim Buf As String = ""
                    For j = 0 To 7
                        Buf = ""
                        dataword = 0
                        Writer.Lsb = Code(p)
                        Writer.Msb = Code(p + 1)
                        dataword = Writer.Msb * &H100 + Writer.Lsb
                        p += 2
                        ' The first seven loads are sent with True and the eighth with False.
                        ' CommandBeginProgOnlyFT245 and CommandIncrementFT245 then close the
                        ' group.
                        If j < 7 Then
                            CommandLoadProgFT245(dataword, True)
                        Else
                            CommandLoadProgFT245(dataword, False)
                        End If
                    Next
                    CommandBeginProgOnlyFT245()
                    CommandIncrementFT245()
                Next i
                エンド()
                Main.ProgBarStop()
            Catch ex As Exception
                エンド()
                Main.ProgBarStop()
                Info = "プログラムメモリ書き込みでエラーがありました！"
                UpdateInfo()
                UpdateMsg("C")
                MsgBox(Info, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        Info = "プログラムメモリに書き込みました。"
        UpdateInfo()
        UpdateMsg("I")
    End Sub

    ''' <summary>
    ''' Sends one W509 Advanced Write packet per four words, with Word3F 03h and per-device
    ''' WaitTime1/WaitTime2. No group is skipped, even when erased. The packet array is reused, and
    ''' all 13 bytes are rewritten each pass.
    ''' </summary>
    Public Sub プログラムメモリ高速書き込み４ワード()
        Dim i As Integer
        Dim CommandID As Byte = &H2
        Dim WaitTime1 As Byte
        Dim WaitTime2 As Byte
        Dim TimingParam As Byte = Device.Tprog \ 100
        Dim Word3F As Byte = &H3
        Dim j As Integer
        Dim Form2String As String
        Dim CheckSum, WriterLine As Integer
        Dim flCheckSumLine(12) As Byte

        Info = "プログラムメモリに書き込み中……"
        UpdateInfo()
        UpdateMsg("I")
        ' Names outside these lists keep WaitTime1 and WaitTime2 at 0, the Byte default.
        If Device.DevName = "PIC16F57" Or Device.DevName = "PIC16F59" Then
            WaitTime1 = &H8
            WaitTime2 = &HE
        End If
        'PIC12F635,683,16F636,639,690
        If Device.DevName = "PIC12F635" Or Device.DevName = "PIC12F683" Or _
           Device.DevName = "PIC16F636" Or Device.DevName = "PIC16F639" Or _
           Device.DevName = "PIC16F690" Or CStr(Device.DevName) Like "PIC16F68*" Or _
           Device.DevName = "PIC16F631" Or Device.DevName = "PIC16F677" Then
            WaitTime1 = &H18
            WaitTime2 = &HA
        End If
        'PIC16F616,16HV616
        If Device.DevName = "PIC16F616" Or Device.DevName = "PIC16HV616" Then
            WaitTime1 = &H18
            WaitTime2 = &HA
        End If
        'PIC16F716
        If Device.DevName = "PIC16F716" Then
            WaitTime1 = &H18
            WaitTime2 = &HE
        End If
        'PIC16F785,16HV785
        If Device.DevName = "PIC16F785" Or Device.DevName = "PIC16HV785" Then
            WaitTime1 = &H18
            WaitTime2 = &HA
        End If
        'PIC16F87,88,818,819
        If Device.DevName = "PIC16F87" Or Device.DevName = "PIC16F88" Or Device.DevName = "PIC16F818" Or Device.DevName = "PIC16F819" Then
            WaitTime1 = &H18
            WaitTime2 = &H17
        End If
        'PIC16F913,914,916,917/PIC16F946
        If CStr(Device.DevName) Like "PIC16F91*" Or Device.DevName = "PIC16F946" Then
            ' PIC16F91* and PIC16F946 get 8h/0Ah here, whereas the 8-word table gives 916, 917 and
            ' 946 18h/0Ah.
            WaitTime1 = &H8
            WaitTime2 = &HA
        End If
        'PIC16F882,883,884
        If Device.DevName = "PIC16F882" Or Device.DevName = "PIC16F883" Or Device.DevName = "PIC16F884" Then
            WaitTime1 = &H18
            WaitTime2 = &HA
        End If
        If Not スタート() Then Return
        Try
            Main.ProgBarSet(0, Device.CodeMem, 0, 3)
            ' Each packet covers words i to i + 3 from bytes 2i to 2i + 7. A wrong echo or
            ' checksum exits the loop.
            For i = 0 To Device.CodeMem Step 4
                Form2String = ""
                Send_W509(Writer.AdvWrite)
                Writer.受信()
                If Writer.受信データ <> Writer.AdvWrite Then
                    Info = "Communication error in Advanced Write 4 word(08h)."
                    UpdateInfo()
                    Exit Sub
                End If

                For j = 0 To 7
                    flCheckSumLine(j + 5) = Code(2 * i + j)
                Next
                flCheckSumLine(0) = CommandID
                flCheckSumLine(1) = WaitTime1
                flCheckSumLine(2) = WaitTime2
                flCheckSumLine(3) = TimingParam
                flCheckSumLine(4) = Word3F
                CheckSum = 0
                For j = 0 To 12
                    CheckSum = CheckSum + flCheckSumLine(j)
                    If CheckSum > &HFF Then CheckSum = CheckSum - &H100
                Next j
                miWrite(flCheckSumLine)
                Writer.受信()
                If Writer.受信データ <> CheckSum Then
                    Info = "Checksum error in Advanced Write 4 word."
                    UpdateInfo()
                    Exit Sub
                End If

                Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                UpdateMsg("I")
                Main.ProgBarStart(i)
            Next i
            Main.ProgBarStop()
            エンド()
        Catch ex As Exception
            エンド()
            Main.ProgBarStop()
            Info = "プログラムメモリ書き込みでエラーがありました！"
            UpdateInfo()
            UpdateMsg("C")
            MsgBox(Info, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Info = "プログラムメモリに書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")
    End Sub

    ''' <summary>
    ''' Programs in groups of four words. JDM/RCD skip a group whose eight bytes sum to 1272 with
    ''' four increments; otherwise they load four words and call ProgCycle14(0, "P", False) once.
    ''' LVP/HVP send every group through the FT245 commands. CodeMem is assigned back from j on both
    ''' the normal and the exception exits.
    ''' </summary>
    Public Sub プログラムメモリ書き込み４ワード(ByVal Internal As Boolean)
        Dim i As Integer
        Dim DataC(3) As Integer
        Info = "プログラムメモリに書き込み中……"
        UpdateMsg("I")
        UpdateInfo()
        Dim j As Integer = Device.CodeMem
        Dim FillStop As Integer = Device.CodeMem + 1
        ' When the calibration word is the last word, its slot in Code is set to FFh/3Fh first.
        ' For example, CodeMem 3FFh gives FillStop 400h, which sets bytes 7FEh and 7FFh.
        If Device.CalMem = Device.CodeMem Then
            Code(2 * FillStop - 1) = &H3F
            Code(2 * FillStop - 2) = &HFF
        End If
        If Writer.ProgType = JDM Or Writer.ProgType = RCD Then
            If Not スタート() Then Return
            ' JDM/RCD wait ms(20) after スタート() before the first group, which the LVP/HVP path does
            ' not do.
            ms(20)
            Try
                Dim DataDoubleWord As Short
                Dim p As Integer = 0
                '４命令をひとまとめにカウント。途中がブランクならそこをかぶせるだけ。
                Main.ProgBarSet(0, Device.CodeMem, 0, 3)
                For i = 0 To Device.CodeMem Step 4
                    Main.ProgBarStart(i)
                    Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                    UpdateMsg("I")
                    Dim CheckSum As Integer
                    Dim k As Integer
                    CheckSum = 0
                    For k = 0 To 7
                        CheckSum = CheckSum + Code(2 * i + k)
                    Next
                    ' 1272 is 4 × 318, the byte sum of four erased words. p moves by 8 bytes to
                    ' stay in step with i.
                    If CheckSum = 1272 Then
                        CommandIncrementN(4)
                        p += 8
                    Else
                        DataDoubleWord = Code(p + 1) * &H100 + Code(p)
                        p += 2
                        CommandLoadProg(DataDoubleWord)
                        For k = 0 To 2
                            If Not CommandIncrement() Then
                                Info = "Incrementing PC error."
                                UpdateInfo()
                                Main.ProgBarStop()
                                Return
                            End If
                            DataDoubleWord = Code(p + 1) * &H100 + Code(p)
                            p += 2
                            CommandLoadProg(DataDoubleWord)
                        Next
                        ' The four words loaded with increments between them are programmed by
                        ' this single call, and the increment after it starts the next group.
                        ProgCycle14(0, "P", False)
                        If Not CommandIncrement() Then
                            Info = "Incrementing PC error."
                            UpdateInfo()
                            Main.ProgBarStop()
                            Return
                        End If
                    End If
                Next i
                エンド()
                Main.ProgBarStop()
                Device.CodeMem = j
            Catch ex As Exception
                エンド()
                Main.ProgBarStop()
                Device.CodeMem = j
                Info = "プログラムメモリ書き込みでエラーがありました！"
                UpdateInfo()
                UpdateMsg("C")
                MsgBox(Info, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            If Not スタート() Then Return
            Try
                Dim DataDoubleWord As Short
                Dim p As Integer = 0
                '４命令をひとまとめにカウント。途中がブランクならそこをかぶせるだけ。
                Main.ProgBarSet(0, Device.CodeMem, 0, 3)
                For i = 0 To Device.CodeMem Step 4
                    If ((i) Mod 512) = 0 Then
                        FT_Reset()
                    End If
                    Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                    UpdateMsg("I")
                    Main.ProgBarStart(i)
                    Dim Buf As String = ""
                    Dim dataword As Short = 0
                    Dim n As Integer = 0
                    For n = 0 To 3
                        dataword = 0
                        dataword = Code(p + 1) * &H100 + Code(p)
                        p += 2
                        If n < 3 Then
                            CommandLoadProgFT245(dataword, True)
                        Else
                            CommandLoadProgFT245(dataword, False)
                        End If
                    Next
                    CommandBeginProgOnlyFT245()
                    CommandIncrementFT245()
                Next i
                エンド()
                Main.ProgBarStop()
                Device.CodeMem = j
            Catch ex As Exception
                エンド()
                Main.ProgBarStop()
                Device.CodeMem = j
                Info = "プログラムメモリ書き込みでエラーがありました！"
                UpdateInfo()
                UpdateMsg("C")
                MsgBox(Info, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        Info = "プログラムメモリに書き込みました。"
        UpdateInfo()
        UpdateMsg("I")
    End Sub

    ''' <summary>
    ''' Sends one W509 Advanced Write packet per four words; each packet carries eight Code bytes,
    ''' and i steps by 4. Word3F is 01h, or FFh when all four words are erased. WaitTime2 comes from
    ''' Device.ExtTimingEnd and WaitTime1 is fixed at 8h.
    ''' </summary>
    Public Sub プログラムメモリ高速書き込み２ワード()
        Dim CommandID As Byte = &H2
        Dim WaitTime1 As Byte = &H8
        Dim WaitTime2 As Byte = Device.ExtTimingEnd
        Dim TimingParam As Byte = Device.Tprog \ 100
        Dim Word3F As Byte = &H1
        Dim i, j As Integer
        Dim Form2String As String
        Dim CheckSum As Integer
        Dim flgCheckSumLine(12) As Byte
        Info = "プログラムメモリに書き込み中……"
        UpdateInfo()
        UpdateMsg("I")

        If Not スタート() Then Exit Sub
        Try
            Main.ProgBarSet(0, Device.CodeMem, 0, 3)
            For i = 0 To Device.CodeMem Step 4
                Form2String = ""
                Send_W509(Writer.AdvWrite)
                Writer.受信()
                If Writer.受信データ <> Writer.AdvWrite Then
                    Info = "Communication error in Advanced Write 2 word(08h)."
                    UpdateInfo()
                    Exit Sub
                End If
                For j = 0 To 7
                    flgCheckSumLine(j + 5) = Code(2 * i + j)
                    Form2String = Form2String & Dec2Hex(Code(2 * i + j), 2)
                    ' The erased test only passes once all eight bytes are in Form2String, so the
                    ' last pass decides Word3F.
                    If Form2String <> "FF3FFF3FFF3FFF3F" Then
                        Word3F = &H1
                    Else '消去済み。書き込まない場合は書き込まない範囲を指定
                        Word3F = &HFF
                    End If
                Next j
                flgCheckSumLine(0) = CommandID
                flgCheckSumLine(1) = WaitTime1
                flgCheckSumLine(2) = WaitTime2
                flgCheckSumLine(3) = TimingParam
                flgCheckSumLine(4) = Word3F
                CheckSum = 0
                For j = 0 To 12
                    CheckSum = CheckSum + flgCheckSumLine(j)
                    If CheckSum > &HFF Then CheckSum = CheckSum - &H100
                Next j
                miWrite(flgCheckSumLine)
                Writer.受信()
                If Writer.受信データ <> CheckSum Then
                    Info = "Checksum error in Advanced Write 2 word."
                    UpdateInfo()
                    Exit Sub
                End If
                Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                UpdateMsg("I")
                Main.ProgBarStart(i)
            Next i
            Main.ProgBarStop()
            エンド()
        Catch ex As Exception
            エンド()
            Main.ProgBarStop()
            Info = "プログラムメモリ書き込みでエラーがありました！"
            UpdateInfo()
            UpdateMsg("C")
            MsgBox(Info, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Info = "プログラムメモリに書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")
    End Sub

    ''' <summary>
    ''' Programs in pairs of words. JDM/RCD skip pairs whose four bytes sum to 636 with two
    ''' increments; otherwise they load both words with an increment between them and call
    ''' ProgCycle14(0, "P", False). LVP/HVP send every pair through the FT245 commands. j is the
    ''' byte index into Code, kept equal to 2i by adding 4 per pair.
    ''' </summary>
    Public Sub プログラムメモリ書き込み２ワード()
        Dim i, j As Integer
        Dim DataC As Short
        Dim Form2String As String
        Info = "プログラムメモリに書き込み中……"
        UpdateMsg("I")
        UpdateInfo()
        j = 0
        Dim k As Integer = Device.CodeMem + 1
        ' With a calibration word in program memory, word CodeMem in Code is set to 3FFFh first.
        ' For example, CodeMem 3FFh sets bytes 7FEh and 7FFh.
        If Device.CalMem > 0 And Device.CalMem < &H2000 Then
            Code(2 * k - 1) = &H3F
            Code(2 * k - 2) = &HFF
        End If
        If Writer.ProgType = JDM Or Writer.ProgType = RCD Then

            '４命令をひとまとめにカウント。途中がブランクならそこをかぶせるだけ。
            Try
                If Not スタート() Then Return
                Main.ProgBarSet(0, Device.CodeMem, 0, 3)
                For i = 0 To Device.CodeMem Step 2 '消去した個所のみ書き込み
                    Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                    UpdateMsg("I")
                    Main.ProgBarStart(i)
                    Dim m As Integer
                    DataC = 0
                    For m = 0 To 3
                        DataC = DataC + Code(2 * i + m)
                    Next
                    ' 636 is 2 × (FFh + 3Fh), the byte sum of two erased words, so both are passed
                    ' over without loading.
                    If DataC = 636 Then
                        CommandIncrementN(2)
                        j = j + 4
                    Else
                        ' DataC is reused for the word value: high byte × 100h + low byte, from
                        ' the byte index j rather than i.
                        DataC = Code(j + 1) * &H100 + Code(j)
                        j = j + 2
                        CommandLoadProg(DataC)
                        If Not CommandIncrement() Then
                            Info = "Incrementing PC error."
                            UpdateInfo()
                            Main.ProgBarStop()
                            Return
                        End If
                        DataC = Code(j + 1) * &H100 + Code(j)
                        j = j + 2
                        CommandLoadProg(DataC)
                        ProgCycle14(0, "P", False)
                        If Not CommandIncrement() Then
                            Info = "Incrementing PC error."
                            UpdateInfo()
                            Main.ProgBarStop()
                            Return
                        End If
                    End If
                Next i
                Main.ProgBarStop()
                エンド()
                Device.CodeMem = k - 1

            Catch ex As Exception
                エンド()
                Main.ProgBarStop()
                Device.CodeMem = k - 1
                Info = "プログラムメモリ書き込みでエラーがありました！"
                UpdateInfo()
                UpdateMsg("C")
                MsgBox(Info, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        If Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            If Not スタート() Then Return
            Try
                j = 0
                Main.ProgBarSet(0, Device.CodeMem, 0, 3)
                For i = 0 To Device.CodeMem Step 2
                    If ((i) Mod 512) = 0 Then
                        FT_Reset()
                    End If
                    Info = "プログラムメモリに書き込み中…… " & (i + 1).ToString & " / " & Device.CodeMem + 1 & " Words"
                    UpdateMsg("I")
                    Main.ProgBarStart(i)
                    Form2String = ""
                    Dim m As Integer
                    DataC = 0
                    For m = 0 To 1
                        DataC = Code(j + 1) * &H100 + Code(j)
                        j = j + 2
                        ' The first word of each pair is loaded with True and the second with
                        ' False before the FT245 programming and increment commands.
                        If m < 1 Then
                            CommandLoadProgFT245(DataC, True)
                        Else
                            CommandLoadProgFT245(DataC, False)
                        End If
                    Next
                    CommandBeginProgOnlyFT245()
                    CommandIncrementFT245()
                Next i
                エンド()
                Main.ProgBarStop()
                Device.CodeMem = k - 1
            Catch ex As Exception
                エンド()
                Main.ProgBarStop()
                Device.CodeMem = k - 1
                Info = "プログラムメモリ書き込みでエラーがありました！"
                UpdateInfo()
                UpdateMsg("C")
                MsgBox(Info, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If
        Main.ProgBarStop()
        Info = "プログラムメモリに書き込みました。"
        UpdateMsg("I")
        UpdateInfo()
    End Sub

#End Region

#Region " Write Data Memory "
    ''' <summary>
    ''' Writes each EEData byte from address 0 to DataMem. W509 and the command-level path skip FFh
    ''' bytes but increment after every address, passing False and True to ProgCycleData14
    ''' respectively. LVP/HVP send every byte through ProgCycleBB14. A failed byte logs its address,
    ''' closes the session and stops.
    ''' </summary>
    Public Sub データメモリ書き込み()
        Dim i As Integer
        Dim DataG As Short
        Info = "データEEPROMに書き込み中……"
        UpdateInfo()
        UpdateMsg("I")
        If Not スタート() Then Exit Sub
        If Writer.ProgType = W509 Then
            Main.ProgBarSet(0, Device.DataMem, 0, 4)
            For i = 0 To Device.DataMem
                Info = "データEEPROMに書き込み中…… " & (i + 1).ToString & " / " & Device.DataMem + 1 & " Bytes"
                UpdateMsg("I")
                Main.ProgBarStart(i)
                ' Only the low byte is written. For example, an entry of 1A5h writes A5h.
                DataG = EEData(i) And &HFF
                ' An FFh byte is not sent, but the increment below still runs, so later bytes stay
                ' at their own addresses.
                If Not DataG = &HFF Then
                    If Not ProgCycleData14(DataG, False) Then
                        Writer.エンド()
                        Main.ProgBarStop()
                        Info = Dec2Hex(i, 3) & "h番地でデータEEPROMの書き込みに失敗しました！"
                        UpdateInfo()
                        UpdateMsg("C")
                        Exit Sub
                    End If
                End If
                'データ書き込みは1byteずつＩＮＣとなる
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Main.ProgBarStop()
                    Exit Sub
                End If
            Next i
            Main.ProgBarStop()
        ElseIf Writer.ProgType = LVP Or Writer.ProgType = HVP Then
            Main.ProgBarSet(0, Device.DataMem, 0, 4)
            For i = 0 To Device.DataMem
                Info = "データEEPROMに書き込み中…… " & (i + 1).ToString & " / " & Device.DataMem + 1 & " Bytes"
                UpdateMsg("I")
                Main.ProgBarStart(i)
                ' FT_ResetDevice runs at addresses 0, 511, 1022 and so on, where i Mod 511 is 0.
                If ((i) Mod 511) = 0 Then
                    FT_Status = FT_ResetDevice(FT_Handle)
                End If
                DataG = EEData(i) And &HFF
                ' Here every byte is sent with LoadData and TprogD, including FFh.
                ProgCycleBB14(CommandPIC.LoadData, DataG, Device.TprogD)
            Next i
            Main.ProgBarStop()
        Else
            Main.ProgBarSet(0, Device.DataMem, 0, 4)
            For i = 0 To Device.DataMem
                Info = "データEEPROMに書き込み中…… " & (i + 1).ToString & " / " & Device.DataMem + 1 & " Bytes"
                UpdateMsg("I")
                Main.ProgBarStart(i)
                DataG = EEData(i) And &HFF
                If Not DataG = &HFF Then
                    If Not ProgCycleData14(DataG, True) Then
                        Writer.エンド()
                        Main.ProgBarStop()
                        Info = Dec2Hex(i, 3) & "h番地でデータEEPROMの書き込みに失敗しました！"
                        UpdateInfo()
                        UpdateMsg("C")
                        Exit Sub
                    End If
                End If
                'データ書き込みは1byteずつＩＮＣとなる
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Main.ProgBarStop()
                    Exit Sub
                End If
            Next i
            Main.ProgBarStop()
        End If
        エンド()
        Info = "データEEPROMに書き込みました。"
        UpdateInfo()
        UpdateMsg("I")
    End Sub
#End Region

#Region " Write UserID "
    ''' <summary>
    ''' Writes the four user IDs from Main's text boxes, each ORed with Device.UserIDUpper. The
    ''' configuration address is loaded with 0 for the listed names and with 3FFFh for all others.
    ''' ProgCycle14 results in the default branch do not change the return value, so True reports
    ''' that the session, the loads and the increments succeeded.
    ''' </summary>
    Public Function ユーザーID書き込み１４() As Boolean 'Program Userid
        Info = "ユーザーIDロケーションに書き込んでいます。" : UpdateInfo() : UpdateMsg("I")
        If Not スタート() Then Return False 'デバイス調査後コンフィグロード
        Select Case Device.DevName
            Case "PIC16F627", "PIC16F628", "PIC16F72", "PIC16F73", "PIC16F74", "PIC16F76", "PIC16F77", _
                 "PIC16F737", "PIC16F747", "PIC16F767", "PIC16F777", "PIC16F84", _
                 "PIC16F84A"
                If Not CommandLoadConfig(&H0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
            ' The 16F87/88/818/819 names also get command 8, a TprogC wait and command 23 right
            ' after the configuration load, before their IDs are loaded.
            Case "PIC16F87", "PIC16F88", "PIC16F818", "PIC16F819"
                If Not CommandLoadConfig(&H0) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
                SendCommand(8)
                us(Device.TprogC)
                SendCommand(23)
            Case Else
                If Not CommandLoadConfig(&H3FFF) Then
                    Info = "Load Configuration error."
                    UpdateInfo()
                    Return False
                End If
        End Select

        Select Case Device.DevName
            Case "PIC16F87", "PIC16F88", "PIC16F818", "PIC16F819", "PIC16F873A", "PIC16F874A", "PIC16F876A", "PIC16F877A"
                ' These parts load all four IDs with increments in between, then program them with
                ' a single command 24, a TprogC wait and command 23. UserIDUpper is ORed in; for
                ' example, ID 5 in txtUserID1 with UserIDUpper 3F80h gives 3F85h.
                CommandLoadProg(CInt(Val("&H" & Main.txtUserID1.Text)) Or Device.UserIDUpper)
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
                CommandLoadProg(CInt(Val("&H" & Main.txtUserID2.Text)) Or Device.UserIDUpper)
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
                CommandLoadProg(CInt(Val("&H" & Main.txtUserID3.Text)) Or Device.UserIDUpper)
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
                CommandLoadProg(CInt(Val("&H" & Main.txtUserID4.Text)) Or Device.UserIDUpper)
                SendCommand(24)
                us(Device.TprogC)
                SendCommand(23)
            Case Else
                ' Each ID is programmed on its own with mode "U", followed by an increment, except
                ' after the fourth.
                ProgCycle14(CInt(Val("&H" & Main.txtUserID1.Text)) Or Device.UserIDUpper, "U", True)
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
                ProgCycle14(CInt(Val("&H" & Main.txtUserID2.Text)) Or Device.UserIDUpper, "U", True)
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
                ProgCycle14(CInt(Val("&H" & Main.txtUserID3.Text)) Or Device.UserIDUpper, "U", True)
                If Not CommandIncrement() Then
                    Info = "Incrementing PC error."
                    UpdateInfo()
                    Return False
                End If
                ProgCycle14(CInt(Val("&H" & Main.txtUserID4.Text)) Or Device.UserIDUpper, "U", True)
        End Select

        Writer.エンド()
        Info = "ユーザーIDを書き込みました。"
        UpdateInfo()
        UpdateMsg("OK")
        Return True
    End Function
#End Region

#Region " Verify Program "
    ''' <summary>
    ''' Reads the whole device with 読み取る１４, after a device-ID check when CheckDeviceID is set, and
    ''' compares each word of Code with CodeInDevice up to EndCodeFill. Grid cells are coloured when
    ''' ShowVerifyVisual is on. Every mismatch is counted, the first ten are logged, and the
    ''' eleventh adds one notice; any mismatch returns False with the count.
    ''' </summary>
    Public Function プログラムメモリ照合１４() As Boolean
        Dim ck, ckV, Col, Row As Integer
        ck = 0 : Col = 0 : Row = 0
        If CheckDeviceID Then
            If Not デバイスＩＤ読み取り１４() Then Return False
        End If
        Info = "プログラムメモリの照合中……" : UpdateInfo() : UpdateMsg("I")
        If Not 読み取る１４() Then Return False
        Dim Addr As Integer
        Dim Buf1 As Short

        '全メモリ読み返し完了
        Dim EndCodeFill As Integer = Device.CodeMem
        ' When the calibration word is the last program word it is left out of the comparison. For
        ' example, CodeMem 3FFh compares words 0 to 3FEh.
        If (Device.CalMem = Device.CodeMem) And Device.CalMem < &H2000 Then EndCodeFill = Device.CodeMem - 1

        Addr = 0
        Main.ProgBarSet(0, EndCodeFill, 0, 5)
        ' The grid is hidden while cells are recoloured and shown again after the loop.
        Main.DataGridCode.Visible = False
        For i As Integer = 0 To EndCodeFill

            Dim Buf2 As Integer
            ' The progress bar counts down from EndCodeFill to 0 as i rises.
            Main.ProgBarStart(EndCodeFill - i)
            ' Both sides are built as high byte × 100h + low byte from the same positions. For
            ' example, word 10h uses bytes 20h and 21h.
            Buf1 = Code(2 * i + 1) * &H100 + Code(2 * i)
            Buf2 = CodeInDevice(2 * i + 1) * &H100 + CodeInDevice(2 * i)
            If Buf1 <> Buf2 Then
                ' Only the first mismatch's cell is remembered, in the grid's 8 or 16 words a row.
                ' It is selected at the end to bring it into view.
                ck = ck + 1 : If ck = 1 Then Col = i Mod If(ShowAscii, 8, 16) + 1 : Row = i \ If(ShowAscii, 8, 16) 'Level1...エラー総数最初の１個目のセルだけ照合結果を表示

                If ck <= 10 Then
                    Info = Dec2Hex(i, 4) & "h番地で照合のエラーがありました。正：" & Dec2Hex(Buf1, 4) & "h、誤：" & Dec2Hex(Buf2, 4) & "h"
                    UpdateInfo()
                End If
                'ver.1.4.3 ck ≦10以降の個別記録を停止。
                If ck = 11 Then
                    Info = "照合エラーが多いので記録を中止しました。"
                    UpdateInfo()
                End If
                If ShowVerifyVisual Then
                    If ShowAscii Then
                        ' Column 0 is never used for a word. Word i goes to column i Mod 8 + 1,
                        ' row i \ 8 with ShowAscii, and column i Mod 16 + 1, row i \ 16 otherwise;
                        ' word 21 is column 6, row 2 in the 8-wide grid.
                        Main.DataGridCode(i Mod 8 + 1, i \ 8).Style.BackColor = Color.LightSalmon
                    Else
                        Main.DataGridCode(i Mod 16 + 1, i \ 16).Style.BackColor = Color.LightSalmon
                    End If
                End If
            Else
                If ShowVerifyVisual Then
                    If ShowAscii Then
                        Main.DataGridCode(i Mod 8 + 1, i \ 8).Selected = True
                        Main.DataGridCode(i Mod 8 + 1, i \ 8).Selected = False
                        Main.DataGridCode(i Mod 8 + 1, i \ 8).Style.BackColor = Color.LightGreen
                    Else
                        Main.DataGridCode(i Mod 16 + 1, i \ 16).Selected = True
                        Main.DataGridCode(i Mod 16 + 1, i \ 16).Selected = False
                        Main.DataGridCode(i Mod 16 + 1, i \ 16).Style.BackColor = Color.LightGreen
                    End If
                End If
            End If
            If ShowVerifyVisual Then
                If i = 10 Then
                    Main.DataGridCode.Visible = False
                End If
            End If
        Next
        Main.DataGridCode.Visible = True
        Main.ProgBarStop()
        ' The first mismatch's cell, saved in Col and Row, is selected only when ShowVerifyVisual
        ' is on.
        If ck > 0 Then
            If ShowVerifyVisual Then
                Main.DataGridCode(Col, Row).Selected = True
                Main.DataGridCode(Col, Row).Selected = False
            End If
            Info = "照合エラー！ プログラムメモリに" & ck & "個のエラーがあります。"
            UpdateMsg("C")
            UpdateInfo()
            Return False
        End If
        If ShowVerifyVisual Then
            If ShowAscii Then
                Main.DataGridCode(1, 0).Selected = True
                Main.DataGridCode(1, 0).Selected = False
            Else
                Main.DataGridCode(1, 0).Selected = True
                Main.DataGridCode(1, 0).Selected = False
            End If
        End If
        Info = "プログラムメモリを照合しました。"
        UpdateInfo()
        UpdateMsg("OK")
        Return True
    End Function
#End Region

#Region " Verify Data Memory "
    ''' <summary>
    ''' Reads data EEPROM with データメモリ読み取り and compares the low byte of each EEDataInDevice entry
    ''' with EEData from 0 to DataMem. The grid has 16 bytes per row, with column 0 unused. The
    ''' first ten mismatches are logged and the first is selected at the end. On any mismatch the
    ''' data tab is brought forward and False is returned.
    ''' </summary>
    Public Function データメモリ照合１４() As Boolean
        Dim Addr, ts, td As Integer
        Dim ck As Integer
        Dim Buf1 As Integer
        ck = 0
        Info = "データEEPROMの照合中……" : UpdateInfo() : UpdateMsg("I")
        データメモリ読み取り()
        Main.ProgBarSet(0, Device.DataMem, 0, 5)
        For Addr = 0 To Device.DataMem
            Main.ProgBarStart(Device.DataMem - Addr)
            Buf1 = EEDataInDevice(Addr)
            If (Buf1 And &HFF) <> (EEData(Addr) And &HFF) Then
                ' The first mismatch's cell is saved in ts and td. For example, address 21h is
                ' column 2, row 2.
                ck = ck + 1 : If ck = 1 Then ts = Addr Mod 16 + 1 : td = Addr \ 16  'ver.1.4.3セルの単色表示は１個目だけにする。
                If ck <= 10 Then
                    Info = Dec2Hex(Addr, 4) & "h番地で照合のエラーがありました。正：" & Dec2Hex(EEData(Addr), 2) & "h、誤：" & Dec2Hex(Buf1, 2) & "h"
                    UpdateInfo()
                End If
                'ver.1.4.3 ck ≦10以降の個別記録を停止。
                If ck = 11 Then
                    Info = "照合エラーが多いので記録を中止しました。"
                    UpdateInfo()
                End If
                If ShowVerifyVisual Then
                    Main.DataGridEEPROM(Addr Mod 16 + 1, Addr \ 16).Style.BackColor = Color.LightSalmon
                End If
            Else
                If ShowVerifyVisual Then
                    Main.DataGridEEPROM(Addr Mod 16 + 1, Addr \ 16).Selected = True
                    Main.DataGridEEPROM(Addr Mod 16 + 1, Addr \ 16).Selected = False
                    Main.DataGridEEPROM(Addr Mod 16 + 1, Addr \ 16).Style.BackColor = Color.LightGreen
                End If
            End If
            If ShowVerifyVisual Then
                If Addr = 10 Then Main.DataGridEEPROM.Visible = False
            End If
            ' Main.Update() repaints the form after each address, so the colours appear while the
            ' loop runs.
            Main.Update()
        Next Addr
        Main.DataGridEEPROM.Visible = True
        Main.ProgBarStop()
        If ck > 0 Then
            If ShowVerifyVisual Then
                Main.DataGridEEPROM(ts, td).Selected = True
                Main.DataGridEEPROM(ts, td).Selected = False
            End If
            Info = "照合のエラー！ データEEPROMに" & ck & "個のエラーがあります。"
            UpdateMsg("C")
            UpdateInfo()
            Main.TabControl.SelectedTab = Main.TabDeviceInfo
            Main.TabDevice.SelectedTab = Main.TabData
            Application.DoEvents()
            Return False
        End If
        If ShowVerifyVisual Then
            Main.DataGridEEPROM(1, 0).Selected = True
            Main.DataGridEEPROM(1, 0).Selected = False
        End If
        Info = "データEEPROMを照合しました。"
        UpdateInfo()
        UpdateMsg("OK")
        Return True
    End Function
#End Region

#Region " Verify User ID "
    ''' <summary>
    ''' Rereads the configuration area and compares each text-box ID with the matching UserID byte
    ''' pair masked by UserIDmask. Both sides are formatted with Dec2Hex to USB digits, and those
    ''' strings are compared. Each mismatch is logged and counted, and any count returns False.
    ''' </summary>
    Public Function ユーザーID照合１４() As Boolean
        Dim ck, c1, c2 As Integer 'ckはエラー累積数
        ck = 0 : c1 = 0 : c2 = 0
        Info = "ユーザーIDロケーションの照合中……" : UpdateInfo() : UpdateMsg("I")
        Call コンフィグメモリ読み取り１４(0)
        Dim USB As Integer
        ' USB is 1 digit when the mask is 0Fh and 2 otherwise. For example, bytes 05h and 3Fh give
        ' 3F05h, which the 0Fh mask reduces to 5.
        If UserIDmask = &HF Then
            USB = 1
        Else
            USB = 2
        End If

        If Dec2Hex(Val("&H" & Main.txtUserID1.Text), USB) <> Dec2Hex(UserIDmask And (UserID(1) * &H100 + UserID(0)), USB) Then
            Info = "ユーザーID1が一致しません。正：" & Main.txtUserID1.Text & "h、誤：" & Dec2Hex(UserIDmask And (UserID(1) * &H100 + UserID(0)), USB) & "h"
            UpdateInfo()
            UpdateMsg("N") 'ver.1.4.0
            ck += 1
        End If
        If Dec2Hex(Val("&H" & Main.txtUserID2.Text), USB) <> Dec2Hex(UserIDmask And (UserID(3) * &H100 + UserID(2)), USB) Then
            Info = "ユーザーID2が一致しません。正：" & Main.txtUserID2.Text & "h、誤：" & Dec2Hex(UserIDmask And (UserID(3) * &H100 + UserID(2)), USB) & "h"
            UpdateInfo()
            UpdateMsg("N") 'ver.1.4.0
            ck += 1
        End If
        If Dec2Hex(Val("&H" & Main.txtUserID3.Text), USB) <> Dec2Hex(UserIDmask And (UserID(5) * &H100 + UserID(4)), USB) Then
            Info = "ユーザーID3が一致しません。正：" & Main.txtUserID3.Text & "h、誤：" & Dec2Hex(UserIDmask And (UserID(5) * &H100 + UserID(4)), USB) & "h"
            UpdateInfo()
            UpdateMsg("N") 'ver.1.4.0
            ck += 1
        End If
        If Dec2Hex(Val("&H" & Main.txtUserID4.Text), USB) <> Dec2Hex(UserIDmask And (UserID(7) * &H100 + UserID(6)), USB) Then
            Info = "ユーザーID4が一致しません。正：" & Main.txtUserID4.Text & "h、誤：" & Dec2Hex(UserIDmask And (UserID(7) * &H100 + UserID(6)), USB) & "h"
            UpdateInfo()
            UpdateMsg("N") 'ver.1.4.0
            ck += 1
        End If

        If ck > 0 Then
            Info = "照合の結果、ユーザーIDロケーションに" & CStr(ck) & "個のエラーがあります。"
            UpdateInfo()
            UpdateMsg("C") 'ver.1.4.0
            Return False
        End If
        Info = "ユーザーIDロケーションを照合しました。"
        UpdateInfo()
        UpdateMsg("OK") 'ver.1.4.0
        Return True
    End Function
#End Region

#Region " Verify Config "
    ''' <summary>
    ''' Compares Config1 with the word read at offset 7 under MaskConfig1, and Config2 with offset 8
    ''' under MaskConfig2 when Config2Mem is nonzero. The first mismatch logs both values and
    ''' returns False.
    ''' </summary>
    Public Function コンフィグ照合１４() As Boolean
        Info = "コンフィグワードの照合中……"
        UpdateMsg("I")
        UpdateInfo()
        Call コンフィグメモリ読み取り１４(0)

        If Device.DevName = "PIC12F629" Or Device.DevName = "PIC12F675" Or _
              Device.DevName = "PIC16F630" Or Device.DevName = "PIC16F676" Then
            ' For these names only bits below 200h are compared, so the 3000h bits that
            ' コンフィグ書き込み１４ adds are not compared. For example, Config1 0194h and a read of 3194h
            ' compare equal.
            If (((Device.MaskConfig1 And Device.Config1) And &H1FF) <> ((Device.MaskConfig1 And (Device.CfgH(0) * &H100 + Device.CfgL(0))) And &H1FF)) Then
                Info = Dec2Hex(Device.Config1Mem, 4) & "h番地で照合のエラーがありました。正：" & Dec2Hex(Device.Config1 And &H1FF, 4) & "h、誤：" & Dec2Hex(((Device.CfgH(0) * &H100 + Device.CfgL(0))) And &H1FF, 4) & " h(コンフィグワード)"
                UpdateMsg("C") 'ver.1.4.0
                UpdateInfo()
                Return False
            End If
        Else
            If ((Device.MaskConfig1 And Device.Config1) <> (Device.MaskConfig1 And (Device.CfgH(0) * &H100 + Device.CfgL(0)))) Then
                Info = Dec2Hex(Device.Config1Mem, 4) & "h番地で照合のエラーがありました。正：" & Dec2Hex(Device.Config1, 4) & "h、誤：" & Dec2Hex(Device.CfgH(0) * &H100 + Device.CfgL(0), 4) & " h(コンフィグワード)"
                UpdateMsg("C") 'ver.1.4.0
                UpdateInfo()
                Return False
            End If
        End If

        ' Config2 is checked only when the device has a second configuration word. Its location is
        ' taken from Config2Mem for the log.
        If Device.Config2Mem > 0 Then
            If ((Device.MaskConfig2 And Device.Config2) <> (Device.MaskConfig2 And (Device.CfgH(1) * &H100 + Device.CfgL(1)))) Then
                Info = Dec2Hex(Device.Config2Mem, 4) & "h番地で照合のエラーがありました。正：" & Dec2Hex(Device.Config2, 4) & "h、誤：" & Dec2Hex(Device.CfgH(1) * &H100 + Device.CfgL(1), 4) & " h(コンフィグワード２)"
                UpdateMsg("C") 'ver.1.4.0
                UpdateInfo()
                Return False
            End If
        End If
        Info = "コンフィグワードを照合しました。"
        UpdateMsg("OK") 'ver.1.4.0
        UpdateInfo()
        Return True
    End Function
#End Region

#Region " BlankCheck "
    ''' <summary>
    ''' Checks that the device reads as erased, in this order: device ID when CheckDeviceID is set,
    ''' code protection, the configuration words, the four user IDs, program memory, then data
    ''' EEPROM. Each failure logs and returns False at once. A calibration word inside program
    ''' memory is left out by lowering CodeMem by one for the scan and raising it again on both
    ''' exits.
    ''' </summary>
    Public Function ブランクチェック１４() As Boolean 'ver.1.5.0 build 3 コンフィグビットを自動で無視するよう修正
        Dim Buf, Temp, EndCodeFill As Integer
        DevNameTmp = ""
        Info = "ブランクチェックしています。"
        UpdateMsg("I")
        UpdateInfo()
        'デバイスＩＤを読んで、ＮＧなら中止
        If CheckDeviceID Then
            If Not デバイスＩＤ読み取り１４() Then
                Info = "ブランクチェックを中止しました。"
                UpdateInfo()
                UpdateMsg("N")
                Return False
            End If
        End If
        'コードプロテクトがあればブランクチェックをとめる
        'ブランクチェック・照合の時はコードプロテクトを設定で無視しないためCodeProtectの設定値にかかわらず調べる。
        If Not 読み取る１４() Then Return False
        ' Code protection is read as active-low, as in CheckProgramMemoryCodeProtect, but on
        ' bufConfig1 from the full read and without requiring CP to be nonzero. With CP 0, the
        ' test is 0 = 0 and passes.
        If Not (bufConfig1 And CP) = CP Then
            Info = "デバイスはコードプロテクトされています！"
            UpdateMsg("N")
            UpdateInfo()
            MsgBox(Info, vbExclamation)
            Return False
        End If
        Select Case Device.DevName
            Case "PIC12F629", "PIC12F675", "PIC16F630", "PIC16F676"
                ' For these names only the low nine bits must all be 1. For example, 3194h fails
                ' because its low nine bits are 194h, not 1FFh.
                If (((CfgH(0) * &H100 + CfgL(0)) And &H1FF) <> &H1FF) Then
                    Info = "コンフィグワードはブランク時の状態ではありません（" & Dec2Hex((CfgH(0) * &H100 + CfgL(0)), 4) & "hに設定されています）。"
                    UpdateInfo()
                    UpdateMsg("N")
                    Return False
                End If
            Case Else
                ' Not MaskConfig1 Or MaskConfig1 sets every bit, so this compares the whole 14-bit
                ' word with 3FFFh.
                If ((CfgH(0) * &H100 + CfgL(0)) And &H3FFF And (Not MaskConfig1 Or MaskConfig1)) <> &H3FFF Then
                    Info = "コンフィグワードはブランク時の状態ではありません（" & Dec2Hex((CfgH(0) * &H100 + CfgL(0)), 4) & "hに設定されています）。"
                    UpdateInfo()
                    UpdateMsg("N")
                    Return False
                End If
                If Config2Mem > 0 AndAlso ((CfgH(1) * &H100 + CfgL(1)) And &H3FFF And (Not MaskConfig2 Or MaskConfig2)) <> &H3FFF Then
                    Info = "コンフィグワード２はブランク時の状態ではありません（" & Dec2Hex((CfgH(1) * &H100 + CfgL(1)), 4) & "hに設定されています）。"
                    UpdateInfo()
                    UpdateMsg("N")
                    Return False
                End If
        End Select
        'UserIDはコンフィグワードの設定値にかかわらず無条件調べる
        For Temp = 0 To 3
            ' Each ID is masked with UserIDmask and must equal the mask. For example, with mask
            ' 0Fh, a read of 3F0Fh gives 0Fh and passes, while 3F05h gives 05h and fails. IDs are
            ' numbered from 0 in the log.
            Buf = ((UserID(2 * Temp + 1) * &H100 + UserID(2 * Temp)) And UserIDmask)
            If Buf <> UserIDmask Then
                Info = "ユーザーID" & Temp & "はブランクではありません。"
                UpdateInfo()
                UpdateMsg("N")
                Return False
            End If
        Next
        ' CodeMem is lowered by one for the scan so the calibration word at the top is skipped.
        ' Both the failure exit and the normal exit add the one back.
        If Device.CalMem > 0 And Device.CalMem < &H2000 Then
            Device.CodeMem = Device.CodeMem - 1
        End If
        EndCodeFill = Device.CodeMem
        '　ここから全部チェック
        Main.ProgBarSet(0, Device.CodeMem, 0, 6)
        For Temp = 0 To Device.CodeMem
            Main.ProgBarStart(Temp)
            Buf = (CodeInDevice(2 * Temp + 1) * &H100 + CodeInDevice(2 * Temp))
            If Buf <> &H3FFF Then
                Info = Dec2Hex(Temp, 4) & "h番地はブランクではありません（" & Dec2Hex(Buf, 4) & "hが書き込まれています）。"
                UpdateInfo()
                UpdateMsg("N")
                Info = "プログラムメモリはブランクではありません。"
                UpdateInfo()
                UpdateMsg("N")
                If Device.CalMem > 0 And Device.CalMem < &H2000 Then
                    Device.CodeMem = Device.CodeMem + 1
                End If
                Main.ProgBarStop()
                Return False
            End If
        Next
        Main.ProgBarStop()
        If Device.CalMem > 0 And Device.CalMem < &H2000 Then
            Device.CodeMem = Device.CodeMem + 1
        End If
        ' Data EEPROM protection uses the same active-low test on CPD, and only when CPD is
        ' nonzero. It runs before the data memory is read.
        If Device.CPD > 0 And Not ((CfgH(0) * &H100 + CfgL(0)) And CPD) = CPD Then
            Info = "データEEPROMはコードプロテクトされています！"
            UpdateInfo()
            UpdateMsg("N")
            MsgBox(Info, vbExclamation)
            Return False
        End If
        If Device.DataMem > 0 Then
            データメモリ読み取り()
            Main.ProgBarSet(0, Device.DataMem, 0, 6)
            For Temp = 0 To Device.DataMem
                Main.ProgBarStart(Temp)
                Buf = EEDataInDevice(Temp)
                ' Data EEPROM is blank only when every low byte is FFh. The first other value
                ' stops the scan.
                If (Buf And &HFF) <> &HFF Then
                    Info = Dec2Hex(Temp, 4) & "h番地はブランクではありません（" & Dec2Hex(Buf, 2) & "hが書き込まれています）。" : UpdateMsg("C")

                    UpdateInfo()
                    Info = "データEEPROMはブランクではありません！" : UpdateMsg("C")

                    UpdateInfo() : Main.ProgBarStop() : Return False
                End If
            Next
            Main.ProgBarStop()
        End If
        Info = "デバイスはおそらくブランクです。" : UpdateInfo() : UpdateMsg("E")
        Return True
    End Function
#End Region

End Module
End Namespace
