' Holds the program-wide state for the selected device and the I2C EEPROM settings as public
' module fields, so all code in the namespace shares one copy without qualification. Apart from
' the constants, nothing here sets initial values: numbers start at zero, strings at Nothing and
' the array unallocated. Nothing here ties related fields together, so code that changes one
' member of a group, such as a configuration word and its mask or buffer copy, has to update the
' others itself.
Namespace PICProg4U
Partial Module Device
'------------------------------------------------------
' Global device constant declaration
'------------------------------------------------------

Public Core As Integer
Public Family As Integer
Public FamilyTmp As Integer
''' <summary>
''' The family codes are distinct Integer constants, so one Integer field such as Family can be
''' compared against each of them, and nothing in this module depends on their order.
''' </summary>
Public Const PIC10F As Integer = 271
Public Const PIC12C As Integer = 300
Public Const PIC12F As Integer = 303
Public Const PIC16C As Integer = 364
Public Const PIC16F As Integer = 367
Public Const PIC18C As Integer = 396
Public Const PIC18F As Integer = 399
Public Const PIC18FJ As Integer = 398
Public Const PIC18FK As Integer = 397
Public Const PIC24FJ As Integer = 591
Public Const PIC24FK As Integer = 589
Public Const PIC24H As Integer = 577
Public Const dsPIC30F As Integer = 783
Public Const dsPIC33F As Integer = 831

Public DevNameTmp As String
Public HW As Byte
Public Algo As String, EraseAlgo As String
Public CodeMem As Integer, NumRows As Integer
Public ExCodeMemAdr As Integer, ExCodeMem As Integer
Public DataMem As Integer, NumDataRows As Integer
Public DataMemAdr As Integer
Public TestMem As Integer
Public CalMem As Integer, CalMem2 As Integer, CalMemBK As Integer
Public Latch As Integer
Public DevID As Integer
Public DevIDrev As String
Public DevID1 As Byte
Public DevID2 As Byte
Public DeviceIDadr As Integer
Public DeviceID As Integer, DeviceIDTemp As Integer, DeviceIDmask As Integer
Public UserIDadr As Integer
Public UserIDsize As Integer
Public UserIDmask As Integer
Public UserIDUpper As Integer
Public BootBlock As Integer, Block0 As Integer, Block1 As Integer, Block2 As Integer, Block3 As Integer
Public Block4 As Integer, Block5 As Integer, Block6 As Integer, Block7 As Integer
Public ApplicationID As Integer
Public BG As Integer, defBG As Integer, tmpBG As Integer
Public BGbit As Boolean
Public CP As Integer, CPD As Integer, CFG1 As Integer, CFG2 As Integer
Public Config1Mem As Integer, Config2Mem As Integer, Config3Mem As Integer
''' <summary>
''' Each of the three configuration words has six parallel Integer copies declared as separate
''' fields rather than arrays, so code that handles all three words must name each field
''' individually.
''' </summary>
Public Config1 As Integer, Config2 As Integer, Config3 As Integer
Public HexConfig1 As Integer, HexConfig2 As Integer, HexConfig3 As Integer
Public MaskConfig1 As Integer, MaskConfig2 As Integer, MaskConfig3 As Integer
Public bufConfig1 As Integer, bufConfig2 As Integer, bufConfig3 As Integer
Public defConfig1 As Integer, defConfig2 As Integer, defConfig3 As Integer
Public tmpConfig1 As Integer, tmpConfig2 As Integer, tmpConfig3 As Integer
Public Osccal1 As Integer, Osccal2 As Integer
Public OsccalL As Byte, OsccalH As Byte, bufOsccal As Integer
Public Osccal1L As Byte, Osccal1H As Byte, bufOsccal1 As Integer, bufOsccal2 As Integer
Public tempOsccal1 As Integer, tempOsccal2 As Integer
Public Osccal2L As Byte, Osccal2H As Byte
Public BuOsccalL As Byte, BuOsccalH As Byte, BuOscca2L As Byte, BuOscca2H As Byte
Public UserID1 As Integer, UserID2 As Integer, UserID3 As Integer, UserID4 As Integer
Public UserID5 As Integer, UserID6 As Integer, UserID7 As Integer, UserID8 As Integer
Public tmpUserID1 As Integer, tmpUserID2 As Integer, tmpUserID3 As Integer, tmpUserID4 As Integer
Public tmpUserID5 As Integer, tmpUserID6 As Integer, tmpUserID7 As Integer, tmpUserID8 As Integer
Public Tprog As Integer, TprogLv As Integer, TprogC As Integer, TprogD As Integer
Public Tera As Integer, TeraLv As Integer, ExtTimingEnd As Byte
Public ProgCycle As Byte
''' <summary>
''' These Byte constants share the Byte type of ProgCycle, so they can be assigned to it or compared
''' with it without conversion.
''' </summary>
Public Const BeginOnly As Byte = 0
Public Const Begin_Wait_End As Byte = 1
Public Const Begin_Both As Byte = 2

'------------------------------------------------------
' I2C EEPROM (24xx)
'------------------------------------------------------
Public EE_MemSize As Integer, EE_BlockSize As Integer, EE_PageSize As Integer
Public EE_WriteCycleTime As Integer
Public Block_Bits As Byte, Block_Mask As Byte, Block_Num As Byte
Public Slave_Addr As Byte, Addr_Pins As Byte
''' <summary>
''' Declared without bounds, this array is Nothing until a ReDim or an assignment gives it storage,
''' so indexing it before then raises an exception.
''' </summary>
Public I2C_WriteBuff() As Byte
Public EEPROM_Data As Byte



End Module
End Namespace
