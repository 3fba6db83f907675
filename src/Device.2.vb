' Holds the program-wide state for the selected device: its name and type strings, a config file
' name and info text, an erased flag, fixed-size byte and integer arrays for configuration,
' address and ID data, and string arrays listing part numbers by family. Only field declarations
' appear here, so each array gets its contents from its initializer when the module's shared
' fields are first initialized. After that, other code reads or overwrites the fields directly.
' Every field except DevType is Public, and nothing here checks values or the order in which
' callers touch them. The family arrays mix plain names, names with a leading ■ mark and padded ■
' placeholders, and each name's index depends on every entry before it.
Option Explicit On

Namespace PICProg4U
Partial Module Device

#Region "Device settings"

    ''' <summary>
    ''' DevName is Public so the rest of the program can read the selected device's name. DevType,
    ''' a Dim at module level, is private to Device and its other Partial files.
    ''' </summary>
    Public DevName As String = ""
    Dim DevType As String = ""
    ''' <summary>
    ''' Like DevName, this starts as a zero-length string rather than Nothing, so reading its Length
    ''' or comparing it before any file is chosen does not throw NullReferenceException.
    ''' </summary>
    Public CfgFileName As String = ""
    ''' <summary>
    ''' Also initialized to a zero-length string. No code shown here fills it, so its content
    ''' depends entirely on whichever routine assigns it.
    ''' </summary>
    Public DeviceInfoTxt As String = ""

#End Region

    ''' <summary>
    ''' Starts False when the module initializes. Because the field is shared by the whole program
    ''' and nothing here resets it, a value set while one device is handled stays until some code
    ''' assigns it again.
    ''' </summary>
    Public UV_ErasedROM As Boolean = False

    'маски для полей бит в конфигурационной секции памяти
    Public Config(8) As Integer
    ''' <summary>
    ''' bufConfig has the same size as the Public Config array above it. Both are declared with
    ''' upper bound 8 and so hold 9 Integers, indices 0 to 8.
    ''' </summary>
    Public bufConfig(8) As Integer
    ''' <summary>
    ''' Has the same upper bound as Config and bufConfig, so any index from 0 to 8 is valid across
    ''' all three arrays without a range error.
    ''' </summary>
    Public ConfigName(8) As String
    ''' <summary>
    ''' The only byte array here with upper bound 17, giving 18 bytes. Its size equals the combined
    ''' size of CfgL and CfgH (9 + 9), so its last valid index is 17, not 8.
    ''' </summary>
    Public Cfg(17) As Byte
    ''' <summary>
    ''' The ten byte arrays from CfgL to TmpH all have upper bound 8, matching Config, so any index
    ''' valid for Config is valid for each of them. Each element holds only 0 to 255. Assigning a
    ''' larger Integer throws OverflowException under the default checked arithmetic.
    ''' </summary>
    Public CfgL(8) As Byte
    Public CfgH(8) As Byte
    ''' <summary>
    ''' These are plain Public arrays, not ReadOnly. A caller that assigns a new array to MaskL or
    ''' MaskH replaces it for the whole program, and the new array's bounds then apply to every
    ''' index used elsewhere.
    ''' </summary>
    Public MaskL(8) As Byte
    Public MaskH(8) As Byte
    ''' <summary>
    ''' DefL and DefH start as nine zero bytes each, because Visual Basic fills new Byte arrays with
    ''' 0. Any other content must be written by other code before it is read.
    ''' </summary>
    Public DefL(8) As Byte
    Public DefH(8) As Byte
    ''' <summary>
    ''' BufL and BufH are zero-filled at start, like the other pairs. They are separate arrays, so a
    ''' write to one never changes the other.
    ''' </summary>
    Public BufL(8) As Byte
    Public BufH(8) As Byte
    ''' <summary>
    ''' Being shared module fields, TmpL and TmpH keep whatever the last routine wrote. Any other
    ''' routine that uses them sees and can overwrite those contents.
    ''' </summary>
    Public TmpL(8) As Byte
    Public TmpH(8) As Byte

    ''' <summary>
    ''' AddrL and AddrH hold 4 Integers each, indices 0 to 3.
    ''' </summary>
    Public AddrL(3) As Integer
    Public AddrH(3) As Integer

    ''' <summary>
    ''' Eight bytes, indices 0 to 7, all starting at 0.
    ''' </summary>
    Public UserID(7) As Byte
    ''' <summary>
    ''' Upper bound 31 gives 32 elements. Unlike UserID, the elements are Integer rather than Byte,
    ''' so values above 255 fit without overflow.
    ''' </summary>
    Public UnitID(31) As Integer

    ''' <summary>
    ''' Six names, indices 0 to 5: for example, Group10F(0) is "PIC10F200" and Group10F(5) is
    ''' "PIC10F222". The array is Public and not ReadOnly, so any code can change its elements or
    ''' point the name at a different array.
    ''' </summary>
    Public Group10F() As String = {"PIC10F200", "PIC10F202", "PIC10F204", "PIC10F206", "PIC10F220", "PIC10F222"}
    ''' <summary>
    ''' Eleven names, indices 0 to 10, with no ■ marks and no placeholders. The underscore only
    ''' continues the initializer onto the next source line and does not change the content.
    ''' </summary>
    Public Group12C() As String = {"PIC12C508", "PIC12C508A", "PIC12C509", "PIC12C509A", "PIC12C671", "PIC12C672", "PIC12CE518", "PIC12CE519", _
                                    "PIC12CE673", "PIC12CE674", "PIC12CR509A"}
    ''' <summary>
    ''' Sixteen entries, indices 0 to 15. Plain and marked names sit side by side: "PIC12F519" is
    ''' plain, but "■PIC12F520" has a leading ■, so an exact comparison with "PIC12F520" finds no
    ''' match here. "PIC12HV609" and "PIC12HV615" appear plain here and marked in Group12HV.
    ''' </summary>
    Public Group12F() As String = {"PIC12F508", "PIC12F509", "PIC12F510", "PIC12F519", "■PIC12F520", "PIC12F609", "PIC12HV609", "PIC12F615", "PIC12HV615", "PIC12F617", _
                                   "PIC12F629", "PIC12F635", "PIC12F675", "PIC12F683", "■PIC12F1822", "■PIC12LF1822"}
    ''' <summary>
    ''' Two entries, both marked with ■. String equality against "PIC12HV609" therefore matches the
    ''' entry in Group12F, not this one.
    ''' </summary>
    Public Group12HV() As String = {"■PIC12HV609", "■PIC12HV615"}
    ''' <summary>
    ''' Mixes plain and ■-marked names and lists the HV parts PIC16HV610 and PIC16HV616 next to
    ''' their F counterparts. As a worked case, Array.IndexOf(Group16F, "PIC16F84A") returns a
    ''' position, while searching for "PIC16F84" returns -1 because that entry reads "■PIC16F84".
    ''' </summary>
    Public Group16F() As String = {"PIC16F505", "PIC16F506", "PIC16F526", "PIC16F54", "PIC16F57", "PIC16F59", "PIC16F610", "PIC16HV610", "PIC16F616", "PIC16HV616", _
                                    "PIC16F627", "PIC16F627A", "PIC16F628", "PIC16F628A", "PIC16F630", "PIC16F631", "PIC16F636", "PIC16F639", "PIC16F648A", _
                                    "PIC16F676", "PIC16F677", "PIC16F684", "PIC16F685", "PIC16F687", "PIC16F688", "PIC16F689", "PIC16F690", "■PIC16F707", "PIC16F716", "PIC16F72", _
                                    "■PIC16F720", "■PIC16F721", "■PIC16F722", "PIC16F722A", "■PIC16F723", "PIC16F723A", "■PIC16F724", "■PIC16F726", "■PIC16F727", _
                                    "PIC16F73", "PIC16F737", "PIC16F74", "PIC16F747", "PIC16F76", "PIC16F767", "PIC16F77", "PIC16F777", "PIC16F785", "PIC16F818", "PIC16F819", _
                                    "■PIC16F83", "■PIC16F84", "PIC16F84A", "PIC16F87", "PIC16F88", "PIC16F870", "PIC16F871", "PIC16F872", "PIC16F873", "PIC16F873A", _
                                    "PIC16F874", "PIC16F874A", "PIC16F876", "PIC16F876A", "PIC16F877", "PIC16F877A", "PIC16F882", "PIC16F883", "PIC16F884", "PIC16F886", "PIC16F887", _
                                    "PIC16F913", "PIC16F914", "PIC16F916", "PIC16F917", "PIC16F946", "■PIC16F1823", "■PIC16LF1823", "■PIC16F1824", "■PIC16LF1824", "■PIC16F1825", _
                                    "■PIC16LF1825", "■PIC16F1826", "■PIC16LF1826", "■PIC16F1827", "■PIC16LF1827", "■PIC16F1828", "■PIC16LF1828", "■PIC16F1829", _
                                    "■PIC16LF1829", "■PIC16F11933", "■PIC16LF1933", "■PIC16F1934", "■PIC16LF1934", "■PIC16F1936", "■PIC16LF1936", "■PIC16F1937", _
                                    "■PIC16LF1937", "■PIC16F1938", "■PIC16LF1938", "■PIC16F1939", "■PIC16LF1939", _
                                    "■PIC16F1946", "■PIC16LF1946", "■PIC16F1947", "■PIC16LF1947"}
    ''' <summary>
    ''' Four entries, all marked with ■. PIC16HV610 and PIC16HV616 also appear unmarked in Group16F,
    ''' while PIC16HV540 and PIC16HV785 appear in no other array shown.
    ''' </summary>
    Public Group16HV() As String = {"■PIC16HV540", "■PIC16HV610", "■PIC16HV616", "■PIC16HV785"}

    ''' <summary>
    ''' Every entry here also appears in Group16F, either identically or with a different mark. For
    ''' example, this array has "■PIC16F882" where Group16F has plain "PIC16F882", so the same
    ''' exact-string test gives different results on the two arrays.
    ''' </summary>
    Public Group16FLVP() As String = {"PIC16F627", "PIC16F627A", "PIC16F628", "PIC16F628A", "PIC16F648A", "PIC16F818", "PIC16F819", "PIC16F87", "PIC16F870", "PIC16F871", "PIC16F872", _
                                   "PIC16F873", "PIC16F873A", "PIC16F874", "PIC16F874A", "PIC16F876", "PIC16F876A", "PIC16F877", "PIC16F877A", "PIC16F88", "■PIC16F882", "PIC16F883", "PIC16F884", _
                                   "PIC16F886", "PIC16F887", "■PIC16F1823", "■PIC16LF1823", "■PIC16F1826", "■PIC16LF1826", "■PIC16F1827", "■PIC16LF1827"}

    ''' <summary>
    ''' Placeholders, a ■ followed by spaces, fill the gaps between part numbers so that each real
    ''' name keeps a fixed index. Inserting or removing any entry shifts the index of every later
    ''' name. Some names replace the leading "PI" with ■ but keep the same length, like "■C18F1231",
    ''' and so never equal "PIC18F1231". All the placeholders are equal strings, so Array.IndexOf on
    ''' one returns the first, at index 8.
    ''' </summary>
    Public Group18F() As String = {"PIC18F242", "PIC18F248", "PIC18F252", "PIC18F258", "PIC18F442", "PIC18F448", "PIC18F452", "PIC18F458", "■        ", "■        ", "■        ", "PIC18F1220", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "PIC18F1230", "■C18F1231", "■        ", "■        ", "■        ", "PIC18F1320", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "PIC18F1330", "■C18F1331", "■        ", "■        ", "■        ", "PIC18F2220", _
                                   "PIC18F2221", "■        ", "■        ", "■        ", "PIC18F2320", "PIC18F2321", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F2331", "PIC18F2410", "■        ", "■        ", "PIC18F2420", "■        ", "■        ", "PIC18F2423", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F2431", "PIC18F2439", "PIC18F2450", "■        ", "PIC18F2455", "PIC18F2458", "PIC18F2480", "PIC18F2510", "■        ", "PIC18F2515", "PIC18F2520", _
                                   "■        ", "■        ", "PIC18F2523", "PIC18F2525", "■        ", "■        ", "■        ", "■        ", "PIC18F2539", "PIC18F2550", "PIC18F2553", _
                                   "■        ", "■        ", "PIC18F2580", "■        ", "PIC18F2585", "■C18F2586", "PIC18F2610", "■        ", "■        ", "PIC18F2620", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F2680", "PIC18F2682", "PIC18F2685", "■        ", "■        ", "■        ", "PIC18F4220", "PIC18F4221", "■        ", "■        ", "■        ", "PIC18F4320", "PIC18F4321", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "PIC18F4331", "PIC18F4410", "■        ", "■        ", "PIC18F4420", _
                                   "■        ", "■        ", "PIC18F4423", "■        ", "■        ", "■        ", "■        ", "PIC18F4431", "PIC18F4439", "PIC18F4450", _
                                   "■        ", "PIC18F4455", "PIC18F4458", "PIC18F4480", "PIC18F4510", "■        ", "PIC18F4515", "■        ", "■        ", "■        ", "PIC18F4520", _
                                   "■        ", "■        ", "PIC18F4523", "PIC18F4525", "■        ", "■        ", "■        ", "■        ", "PIC18F4539", "PIC18F4550", "PIC18F4553", _
                                   "■        ", "■        ", "PIC18F4580", "■C18F4582", "PIC18F4585", "■C18F4586", "PIC18F4610", "■        ", "■        ", "PIC18F4620", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F4680", "PIC18F4682", "PIC18F4685", "PIC18F6310", "■C18F6313", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F6390", "PIC18F6393", "PIC18F6410", "■C18F6413", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F6490", "PIC18F6493", "■        ", "■        ", "■        ", "PIC18F6520", "■        ", "■        ", "■        ", "PIC18F6525", "PIC18F6527", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F6585", "■        ", "■        ", "■        ", "PIC18F6620", "PIC18F6621", "PIC18F6622", "■        ", "■        ", "PIC18F6627", "PIC18F6628", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "PIC18F6680", "■        ", "■        ", "■        ", _
                                   "PIC18F6720", "■        ", "PIC18F6722", "PIC18F6723", _
                                   "PIC18F8310", "■C18F8313", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F8390", "PIC18F8393", "PIC18F8410", "■C18F8413", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F8490", "PIC18F8493", "■        ", "■        ", "■        ", "PIC18F8520", "■        ", "■        ", "■        ", "PIC18F8525", "PIC18F8527", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                   "PIC18F8585", "■        ", "■        ", "■        ", "PIC18F8620", "PIC18F8621", "PIC18F8622", "■        ", "■        ", "PIC18F8627", "PIC18F8628", _
                                   "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "PIC18F8680", "■        ", "■        ", "■        ", _
                                   "PIC18F8720", "■        ", "PIC18F8722", "PIC18F8723"}
    ''' <summary>
    ''' Laid out row for row like Group18F, with the same number of entries on each source line, so
    ''' an index names the same part number in both arrays. The two arrays differ only in marks,
    ''' such as "PIC18F1230" there against "■C18F1230" here, or "PIC18F6390" against "■C18F6390". An
    ''' insertion in one array but not the other breaks this index match.
    ''' </summary>
    Public Group18FLVP() As String = {"PIC18F242", "PIC18F248", "PIC18F252", "PIC18F258", "PIC18F442", "PIC18F448", "PIC18F452", "PIC18F458", "■        ", "■        ", "■        ", "PIC18F1220", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■C18F1230", "■C18F1231", "■        ", "■        ", "■        ", "PIC18F1320", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■C18F1330", "■C18F1331", "■        ", "■        ", "■        ", "PIC18F2220", _
                                       "PIC18F2221", "■        ", "■        ", "■        ", "PIC18F2320", "PIC18F2321", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "PIC18F2331", "PIC18F2410", "■        ", "■        ", "PIC18F2420", "■        ", "■        ", "PIC18F2423", "■        ", "■        ", "■        ", "■        ", _
                                       "PIC18F2431", "PIC18F2439", "PIC18F2450", "■        ", "PIC18F2455", "PIC18F2458", "PIC18F2480", "PIC18F2510", "■        ", "PIC18F2515", "PIC18F2520", _
                                       "■        ", "■        ", "PIC18F2523", "PIC18F2525", "■        ", "■        ", "■        ", "■        ", "PIC18F2539", "PIC18F2550", "PIC18F2553", _
                                       "■        ", "■        ", "PIC18F2580", "■        ", "PIC18F2585", "■C18F2586", "PIC18F2610", "■        ", "■        ", "PIC18F2620", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "PIC18F2680", "PIC18F2682", "PIC18F2685", "■        ", "■        ", "■        ", "PIC18F4220", "PIC18F4221", "■        ", "■        ", "■        ", "PIC18F4320", "PIC18F4321", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "PIC18F4331", "PIC18F4410", "■        ", "■        ", "PIC18F4420", _
                                       "■        ", "■        ", "PIC18F4423", "■        ", "■        ", "■        ", "■        ", "PIC18F4431", "PIC18F4439", "PIC18F4450", _
                                       "■        ", "PIC18F4455", "PIC18F4458", "PIC18F4480", "PIC18F4510", "■        ", "PIC18F4515", "■        ", "■        ", "■        ", "PIC18F4520", _
                                       "■        ", "■        ", "PIC18F4523", "PIC18F4525", "■        ", "■        ", "■        ", "■        ", "PIC18F4539", "PIC18F4550", "PIC18F4553", _
                                       "■        ", "■        ", "PIC18F4580", "■C18F4582", "PIC18F4585", "■C18F4586", "PIC18F4610", "■        ", "■        ", "PIC18F4620", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "PIC18F4680", "PIC18F4682", "PIC18F4685", "■C18F6310", "■C18F6313", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "■C18F6390", "■C18F6393", "■C18F6410", "■C18F6413", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "■C18F6490", "■C18F6493", "■        ", "■        ", "■        ", "PIC18F6520", "■        ", "■        ", "■        ", "PIC18F6525", "PIC18F6527", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "PIC18F6585", "■        ", "■        ", "■        ", "PIC18F6620", "PIC18F6621", "PIC18F6622", "■        ", "■        ", "PIC18F6627", "PIC18F6628", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "PIC18F6680", "■        ", "■        ", "■        ", _
                                       "PIC18F6720", "■        ", "PIC18F6722", "PIC18F6723", _
                                       "■C18F8310", "■C18F8313", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "■C18F8390", "■C18F8393", "■C18F8410", "■C18F8413", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "■C18F8490", "■C18F8493", "■        ", "■        ", "■        ", "PIC18F8520", "■        ", "■        ", "■        ", "PIC18F8525", "PIC18F8527", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", _
                                       "PIC18F8585", "■        ", "■        ", "■        ", "PIC18F8620", "PIC18F8621", "PIC18F8622", "■        ", "■        ", "PIC18F8627", "PIC18F8628", _
                                       "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "■        ", "PIC18F8680", "■        ", "■        ", "■        ", _
                                       "PIC18F8720", "■        ", "PIC18F8722", "PIC18F8723"}

    ''' <summary>
    ''' The gap placeholders here do not all have the same width: the one at index 2 is shorter than
    ''' most later ones. Comparing against a single placeholder string therefore does not catch
    ''' every gap. The PIC18LF names at the end follow one another with no placeholders between
    ''' them.
    ''' </summary>
    Public Group18FJ() As String = {"PIC18F24J10", "PIC18F24J11", "■        ", "■         ", "PIC18F24J50", "PIC18F25J10", "PIC18F25J11", "■         ", "■         ", "PIC18F25J50", "■         ", _
                                    "PIC18F26J11", "PIC18F26J13", "■         ", "PIC18F26J50", "PIC18F26J53", "■         ", "■         ", "PIC18F27J13", "■         ", "■         ", "PIC18F27J53", _
                                    "PIC18F44J10", "PIC18F44J11", "■         ", "■         ", "PIC18F44J50", "PIC18F45J10", "PIC18F45J11", "■         ", "■         ", "PIC18F45J50", _
                                    "■         ", "PIC18F46J11", "PIC18F46J13", "■         ", "PIC18F46J50", "PIC18F46J53", "■         ", "■         ", "PIC18F47J13", "■         ", "■         ", "PIC18F47J53", "■         ", _
                                    "PIC18F63J11", "■         ", "■         ", "■         ", "■         ", "■         ", "■         ", "■         ", "PIC18F63J90", "■         ", "PIC18F64J11", "■         ", _
                                    "■         ", "■         ", "■         ", "■         ", "■         ", "■         ", "PIC18F64J90", "PIC18F65J10", "PIC18F65J11", "PIC18F65J15", "■         ", "PIC18F65J50", _
                                    "■         ", "■         ", "■         ", "■         ", "PIC18F65J90", "PIC18F66J10", "PIC18F66J11", "PIC18F66J15", "PIC18F66J16", "PIC18F66J50", "PIC18F66J55", "PIC18F66J60", _
                                    "PIC18F66J65", "■         ", "PIC18F66J90", "PIC18F66J93", "PIC18F67J10", "PIC18F67J11", "■         ", "■         ", "PIC18F67J50", "■         ", "PIC18F67J60", "■         ", _
                                    "■         ", "PIC18F67J90", "PIC18F67J93", "■         ", "PIC18F83J11", "■         ", "■         ", "■         ", "■         ", "■         ", "■         ", "■         ", _
                                    "PIC18F83J90", "■         ", "PIC18F84J11", "■         ", "■         ", "■         ", "■         ", "■         ", "■         ", "■         ", "PIC18F84J90", "PIC18F85J10", "PIC18F85J11", "PIC18F85J15", _
                                    "■         ", "PIC18F85J50", "■         ", "■         ", "■         ", "■         ", "PIC18F85J90", "PIC18F86J10", "PIC18F86J11", "PIC18F86J15", "PIC18F86J16", "PIC18F86J50", "PIC18F86J55", "PIC18F86J60", "PIC18F86J65", _
                                    "PIC18F86J72", "PIC18F86J90", "PIC18F86J93", "PIC18F87J10", "PIC18F87J11", "■         ", "■         ", "PIC18F87J50", "■         ", "PIC18F87J60", "■         ", "PIC18F87J72", _
                                    "PIC18F87J90", "PIC18F87J93", "■         ", "■         ", "■         ", "■         ", "■         ", "■         ", "PIC18F96J60", "PIC18F96J65", "PIC18F96J72", "■         ", "■         ", "■         ", _
                                    "■         ", "■         ", "■         ", "PIC18F97J60", "PIC18F97J72", "PIC18LF24J10", "PIC18LF24J11", "PIC18LF24J50", "PIC18LF25J10", "PIC18LF25J11", "PIC18LF25J50", "PIC18LF26J11", _
                                    "PIC18LF26J13", "PIC18LF26J50", "PIC18LF26J53", "PIC18LF27J13", "PIC18LF27J53", "PIC18LF44J10", "PIC18LF44J11", "PIC18LF44J50", "PIC18LF45J10", "PIC18LF45J11", "PIC18LF45J50", "PIC18LF46J11", _
                                    "PIC18LF46J13", "PIC18LF46J50", "PIC18LF46J53", "PIC18LF47J13", "PIC18LF47J53"}

    ''' <summary>
    ''' There are no placeholders here, only names. Marked names replace the leading "PI" with ■,
    ''' and both kinds mix within one sub-series, for example plain "PIC18F13K22" next to marked
    ''' "■C18F23K22".
    ''' </summary>
    Public Group18FK() As String = {"■C18F13K20", "■C18F14K20", "PIC18F13K22", "PIC18F14K22", "PIC18F13K50", "PIC18F14K50", "PIC18F23K20", "■C18F23K22", "PIC18F24K20", "■C18F24K22", "PIC18F25K20", _
                                    "■C18F25K22", "■C18F25K80", "PIC18F26K20", "■C18F26K22", "■C18F26K80", "PIC18F43K20", "■C18F43K22", "PIC18F44K20", "■C18F44K22", "PIC18F45K20", "■C18F45K22", _
                                    "■C18F45K80", "PIC18F46K20", "■C18F46K22", "■C18F46K80", "■C18F65K22", "■C18F65K80", "■C18F65K90", "■C18F66K22", "■C18F66K27", "■C18F66K80", "■C18F66K90", _
                                    "■C18F66K95", "PIC18LF13K22", "PIC18LF13K50", "PIC18LF14K22", "PIC18LF14K50", "■C18FL23K22", "■C18LF24K22", _
                                    "■C18FL25K22", "■C18LF25K80", "■C18LF26K22", "■C18LF26K80", _
                                    "■C18FL43K22", "■C18LF44K22", "■C18FL45K22", "■C18LF45K80", "■C18FL46K22", "■C18LF46K80", "■C18FL65K80", "■C18LF66K80"}

    ''' <summary>
    ''' Thirty entries, indices 0 to 29, with no placeholders. Only "■PIC30F2021" is marked: the ■
    ''' takes the place of the leading "ds", so the entry keeps the length of "dsPIC30F2021".
    ''' </summary>
    Public GroupdsPIC30F() As String = {"dsPIC30F1010", "dsPIC30F2010", "dsPIC30F2011", "dsPIC30F2012", "dsPIC30F2020", "■PIC30F2021", "dsPIC30F2023", _
                                                          "dsPIC30F3010", "dsPIC30F3011", "dsPIC30F3012", "dsPIC30F3013", "dsPIC30F3014", _
                                                          "dsPIC30F4011", "dsPIC30F4012", "dsPIC30F4013", "dsPIC30F5011", "dsPIC30F5013", "dsPIC30F5015", "dsPIC30F5016", "dsPIC30F6010", "dsPIC30F6010A", "dsPIC30F6011", "dsPIC30F6011A", "dsPIC30F6012", _
                                                          "dsPIC30F6012A", "dsPIC30F6013", "dsPIC30F6013A", "dsPIC30F6014", "dsPIC30F6014A", "dsPIC30F6015"}

    ''' <summary>
    ''' Placeholders and marked names such as "■PIC33FJ32GS406" both begin with ■. A test on the
    ''' first character alone cannot tell a gap from a marked name; only the text after the ■
    ''' separates them.
    ''' </summary>
    Public GroupdsPIC33F() As String = {"dsPIC33FJ06GS101", "dsPIC33FJ06GS102", "■              ", "dsPIC33FJ06GS202", "■              ", _
                                                            "dsPIC33FJ16GS402", "dsPIC33FJ16GS404", "■              ", "dsPIC33FJ16GS502", "dsPIC33FJ16GS504", "■              ", _
                                                            "■PIC33FJ32GS406", "■PIC33FJ32GS606", "■              ", "■PIC33FJ32GS608", "■PIC33FJ32GS610", "■              ", _
                                                            "■PIC33FJ64GS406", "■PIC33FJ64GS606", "■              ", "■PIC33FJ64GS608", "■PIC33FJ64GS610", _
                                                            "dsPIC33FJ12GP201", "dsPIC33FJ12GP202", "dsPIC33FJ16GP304", "■              ", "dsPIC33FJ32GP202", "dsPIC33FJ32GP204", "■              ", _
                                                            "dsPIC33FJ32GP302", "dsPIC33FJ32GP304", "■              ", "dsPIC33FJ64GP202", "dsPIC33FJ64GP204", "dsPIC33FJ64GP206", _
                                                            "dsPIC33FJ64GP206A", "■              ", "■              ", "■              ", _
                                                            "dsPIC33FJ64GP306", "dsPIC33FJ64GP306A", "dsPIC33FJ64GP310", "dsPIC33FJ64GP310A", "■              ", "■              ", "■              ", _
                                                            "dsPIC33FJ64GP706", "dsPIC33FJ64GP706A", "dsPIC33FJ64GP708", "dsPIC33FJ64GP708A", "dsPIC33FJ64GP710", "dsPIC33FJ64GP710A", "■              ", _
                                                            "dsPIC33FJ64GP802", "dsPIC33FJ64GP804", "■              ", _
                                                            "dsPIC33FJ128GP202", "dsPIC33FJ128GP204", "dsPIC33FJ128GP206", "dsPIC33FJ128GP206A", "■              ", "■              ", _
                                                            "■              ", _
                                                            "dsPIC33FJ128GP306", "dsPIC33FJ128GP306A", "dsPIC33FJ128GP310", "dsPIC33FJ128GP310A", "■              ", _
                                                            "■              ", "■              ", "dsPIC33FJ128GP706", _
                                                            "dsPIC33FJ128GP706A", "dsPIC33FJ128GP708", "dsPIC33FJ128GP708A", "dsPIC33FJ128GP710", "dsPIC33FJ128GP710A", "■              ", _
                                                            "dsPIC33FJ128GP802", "dsPIC33FJ128GP804", "dsPIC33FJ256GP506", "dsPIC33FJ256GP506A", "dsPIC33FJ256GP510", "dsPIC33FJ256GP510A", "■              ", "■              ", "■              ", "■              ", "■              ", "dsPIC33FJ256GP710", _
                                                            "dsPIC33FJ256GP710A", _
                                                            "dsPIC33FJ12MC201", "dsPIC33FJ12MC202", "dsPIC33FJ16MC304", "■              ", "dsPIC33FJ32MC202", "dsPIC33FJ32MC204", "■              ", "dsPIC33FJ32MC302", "dsPIC33FJ32MC304", "■              ", _
                                                            "dsPIC33FJ64MC202", "dsPIC33FJ64MC204", "dsPIC33FJ64MC506", "dsPIC33FJ64MC506A", "dsPIC33FJ64MC508", "dsPIC33FJ64MC508A", "dsPIC33FJ64MC510", "dsPIC33FJ64MC510A", "■              ", "■              ", "■              ", _
                                                            "dsPIC33FJ64MC706", "dsPIC33FJ64MC706A", "dsPIC33FJ64MC710", "dsPIC33FJ64MC710A", "■              ", "dsPIC33FJ64MC802", "dsPIC33FJ64MC804", "■              ", _
                                                            "dsPIC33FJ128MC202", "dsPIC33FJ128MC204", "dsPIC33FJ128MC506", "dsPIC33FJ128MC506A", "dsPIC33FJ128MC510", "dsPIC33FJ128MC510A", "■              ", "■              ", "■              ", "dsPIC33FJ128MC706", "dsPIC33FJ128MC706A", "dsPIC33FJ128MC708", "dsPIC33FJ128MC708A", "dsPIC33FJ128MC710", "dsPIC33FJ128MC710A", "■              ", "dsPIC33FJ128MC802", "dsPIC33FJ128MC804", "■              ", "■              ", "dsPIC33FJ256MC510", "dsPIC33FJ256MC510A", "■              ", "■              ", "■              ", "■              ", "■              ", "dsPIC33FJ256MC710", "dsPIC33FJ256MC710A"}

    ''' <summary>
    ''' "PIC24HJ128GP506" and "PIC24HJ128GP510" each appear at two positions. Array.IndexOf returns
    ''' the earlier one, so the later copies can be reached only by index. "PIC24HJ128GP302" and
    ''' "PIC24HJ128GP304" appear only in a ■-marked form.
    ''' </summary>
    Public Group24H() As String = {"PIC24HJ12GP201", "PIC24HJ12GP202", "PIC24HJ16GP304", "■            ", "PIC24HJ32GP202", "PIC24HJ32GP204", "■            ", "PIC24HJ32GP302", "PIC24HJ32GP304", "■            ", _
                                                       "PIC24HJ64GP202", "PIC24HJ64GP204", "PIC24HJ64GP206", "PIC24HJ64GP206A", "PIC24HJ64GP210", "PIC24HJ64GP210A", "■            ", "PIC24HJ64GP502", _
                                                       "PIC24HJ64GP504", "PIC24HJ64GP506", "PIC24HJ64GP506A", "PIC24HJ64GP510", "PIC24HJ64GP510A", "■            ", _
                                                       "PIC24HJ128GP202", "PIC24HJ128GP204", "PIC24HJ128GP206", "PIC24HJ128GP206A", "PIC24HJ128GP210", "PIC24HJ128GP210A", "■            ", "■C24HJ128GP302", "■C24HJ128GP304", "PIC24HJ128GP306", "PIC24HJ128GP306A", "PIC24HJ128GP310", "PIC24HJ128GP310A", "■            ", _
                                                       "PIC24HJ128GP502", "PIC24HJ128GP504", "PIC24HJ128GP506", "PIC24HJ128GP506A", _
                                                       "PIC24HJ128GP510", "PIC24HJ128GP510A", "■            ", "■            ", "■            ", "PIC24HJ128GP506", _
                                                       "PIC24HJ128GP510", "■            ", "■            ", "■            ", "PIC24HJ256GP206", "PIC24HJ256GP206A", "PIC24HJ256GP210", "PIC24HJ256GP210A", "■            ", "■            ", "■            ", "■            ", "PIC24HJ256GP610", "PIC24HJ256GP610A"}

    ''' <summary>
    ''' Placeholder widths vary across this array. Real names come in runs that resume after each
    ''' group of gaps: for example, "PIC24FJ64GA110" is followed by five placeholders and then
    ''' "PIC24FJ64GB106".
    ''' </summary>
    Public Group24FJ() As String = {"PIC24FJ16GA002", "PIC24FJ16GA004", "PIC24FJ32GA002", "PIC24FJ32GA004", "PIC24FJ48GA002", _
                                    "PIC24FJ48GA004", "PIC24FJ64GA002", "PIC24FJ64GA004", "PIC24FJ64GA006", "PIC24FJ64GA008", _
                                    "PIC24FJ64GA010", "PIC24FJ64GA106", "PIC24FJ64GA108", "PIC24FJ64GA110", "■            ", "■             ", _
                                    "■             ", "■               ", "■            ", "PIC24FJ64GB106", "PIC24FJ64GB108", _
                                    "PIC24FJ64GB110", "■            ", "■             ", "PIC24FJ96GA006", "PIC24FJ96GA008", "PIC24FJ96GA010", "■            ", _
                                    "■             ", "PIC24FJ128GA006", "PIC24FJ128GA008", "PIC24FJ128GA010", _
                                    "PIC24FJ128GA106", "PIC24FJ128GA108", "PIC24FJ128GA110", "■            ", "■             ", "■             ", "■               ", "■           ", _
                                    "PIC24FJ128GB106", "PIC24FJ128GB108", "PIC24FJ128GB110", "■            ", "■             ", "■             ", _
                                    "■               ", "■           ", "PIC24FJ192GA106", "PIC24FJ192GA108", "PIC24FJ192GA110", "■            ", "■             ", "■             ", "■               ", "■           ", _
                                    "PIC24FJ192GB106", "PIC24FJ192GB108", "PIC24FJ192GB110", "■            ", "■             ", "■             ", "■               ", "■           ", _
                                    "PIC24FJ256GA106", "PIC24FJ256GA108", "PIC24FJ256GA110", "■            ", "■             ", "■             ", "■               ", "■           ", _
                                    "PIC24FJ256GB106", "PIC24FJ256GB108", "PIC24FJ256GB110"}

    ''' <summary>
    ''' Eight entries, indices 0 to 7. Four are marked (the 04KA200, 04KA201, 32KA101 and 32KA102
    ''' parts) and four are plain.
    ''' </summary>
    Public Group24FK() As String = {"■C24F04KA200", "■C24F04KA201", "PIC24F08KA101", "PIC24F08KA102", "PIC24F16KA101", _
                                    "PIC24F16KA102", "■C24F32KA101", "■C24F32KA102"}

    ''' <summary>
    ''' Seven names, indices 0 to 6, with no marks and no placeholders, so every index gives a plain
    ''' part number.
    ''' </summary>
    Public Group32MX() As String = {"PIC32MX300F032H", "PIC32MX320F064H", "PIC32MX320F128H", "PIC32MX320F128L", "PIC32MX340F256H", "PIC32MX360F256L", "PIC32MX360F512L"}

End Module
End Namespace
