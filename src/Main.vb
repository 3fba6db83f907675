' Declares the state of the application's main window: its controls and menu items, the serial
' port it talks through, the settings and history it keeps, and working values for the selected
' device's configuration bits. Controls are declared WithEvents, so handlers can be bound with
' Handles clauses and follow the field to any new instance assigned to it. Array fields are
' declared without bounds and stay Nothing until allocated, so they must be sized before any
' element is read or written. The class also imports the gdi32 BitBlt function, which copies pixel
' blocks between device contexts.
Imports Microsoft.Win32
Imports PICProg4U.text
Imports System.Drawing.Imaging


Namespace PICProg4U
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These are four independent check boxes, so any combination of the erase options can be
    ''' selected at once.
    ''' </summary>
    Friend WithEvents OptionEraseUserID As System.Windows.Forms.CheckBox
    Friend WithEvents OptionEraseConfig As System.Windows.Forms.CheckBox
    Friend WithEvents OptionEraseData As System.Windows.Forms.CheckBox
    Friend WithEvents OptionEraseOsccal As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The COM port is offered both by this combo box and by ComPortListBox below, and nothing in
    ''' these declarations links the two, so the code that fills them has to keep them in step.
    ''' </summary>
    Friend WithEvents cbComN As System.Windows.Forms.ComboBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents GroupBoxComPort As System.Windows.Forms.GroupBox
    Friend WithEvents menuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuInfoCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuInfoSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuInfoSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuInfoClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionShowVisual As System.Windows.Forms.CheckBox
    Friend WithEvents CMS_Info As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuProgrammer As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The programmer choices are plain menu items, not a radio group, so only one stays checked
    ''' only if handlers clear the others' Checked state.
    ''' </summary>
    Friend WithEvents menuSettingsWriter509 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsAkibased As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsJDM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsRCD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsSaveProgrammer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsSaveLastDev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsSaveLastFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsSaveLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuJapanese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSpanish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuChinese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuUkrainian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSettingsHardware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Code As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowAssemblyCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHexCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Write As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmenuWriteCurrentBuffer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmenuWriteReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmenuWriteNewHex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabLogic As System.Windows.Forms.TabPage
    Friend WithEvents StatusProgSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusEEData As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OptionGenerateUserID As System.Windows.Forms.CheckBox
    Friend WithEvents menuDeviceInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuShowDeviceInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuShowDevicePopupInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComPortListBox As System.Windows.Forms.ListBox
    Friend WithEvents menuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxVDD As System.Windows.Forms.CheckBox
    Friend WithEvents Option24WriteSkip As System.Windows.Forms.CheckBox
    Friend WithEvents menuEdit55 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditAA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditBufferClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorBuffer As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditPaste As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' PrintDocument draws output only inside its PrintPage event, which the WithEvents declaration
    ''' lets a Handles clause receive.
    ''' </summary>
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonWriteTestMem As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparatorPaste As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEditSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRegistry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuUserGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SmoothProgressBar As SmoothProgressBar


#Region "グローバル変数・定数"
    ''' <summary>
    ''' All three save flags start False, so nothing is marked for saving until code sets them.
    ''' </summary>
    Private 使用デバイス名を保存する As Boolean        '<- System.Boolean 使用デバイス名を保存するかどうかのフラグ
    Private オプションを保存する As Boolean            '<- System.Boolean オプションを保存するかどうかのフラグ
    Private 使用ファイル名を保存する As Boolean        '<- System.Boolean 使用ファイル名を保存するかどうかのフラグ
    ''' <summary>
    ''' The history tables are typed As Object so a cell can hold any value; they are Nothing until
    ''' ReDim sizes them, and a ReDim without Preserve discards earlier entries.
    ''' </summary>
    Private デバイス履歴(,) As Object                        '<- 引数 string:DeviceListHIS
    Private ファイル履歴(,) As Object                        '<- 引数 string:FileListHIS

    Public システムの言語 As String                     '<- System.String MRUの言語の動的変更に対応
    ''' <summary>
    ''' This flag is Public, so code outside the form can raise the abort request, but a long
    ''' operation stops only if it polls the flag; it must be reset to False or the next run sees
    ''' the old request.
    ''' </summary>
    Public 中断 As Boolean                             '<- System.Boolean 処理の中断要求
    Public カレントディレクトリ As String              '<- System.String カレントディレクトリの設定および取得に使用

    Public 書き込み中フラグ As Boolean                '<- System.Boolean PIC以外と通信しないよう書き込み中フラグを設定

    ''' <summary>
    ''' These fields describe the configuration words of the current device and live as long as the
    ''' form, so values from a previously selected device remain until they are overwritten.
    ''' </summary>
    Private コンフィグ行数 As Integer                 '<- System.Int32 現在のデバイスのコンフィグ行数
    ''' <summary>
    ''' This unbounded two-dimensional array is Nothing until allocated, so indexing it before then
    ''' raises NullReferenceException.
    ''' </summary>
    Private コンフィグワード(,) As String                   '<- 引数 string:ConfigWord
    Private グループ番号 As Integer                   '<- System.Int32 コンフィグのグループ名の数
    Private ビットグループ名 As String                       '<- System.String コンフィグのグループごとのモードの名前
    Private コンフィグ配列 As Integer                     '<- System.Int32 グループ名のカウント回数
    Private グループ名 As String                             '<- System.String コンフィグビットthe grouping name
    Private ビット名 As String                                 '<- System.String コンフィグビットの前の名前or無したらビットのスペック
    Private 順序 As Integer                         '<- System.Int32 ビットが0を01にグループ名の順番

#End Region


    ''' <summary>
    ''' The field starts at 0, which lies outside the 1 to 3 range its comment names, so a branch on
    ''' 1, 2 or 3 matches nothing until it is set.
    ''' </summary>
    Private TabPageNum As Integer     ''<- System.Int32 1がProgram、2がEE、3がUserID

    Private BreakTiming As Integer

    ''' <summary>
    ''' A Byte holds 0 to 255; under Visual Basic's default overflow checking, adding 1 to 255
    ''' throws OverflowException instead of wrapping to 0.
    ''' </summary>
    Private CntSpace As Byte        ''<- System.Byte 空白の数を数えるために使用

    ''' <summary>
    ''' While this field is Nothing, concatenation with &amp; treats it as empty, but reading a
    ''' member such as Length throws.
    ''' </summary>
    Private ReadString As String   ''<- System.String 受信データを格納するよう使用する変数

    ''' <summary>
    ''' NumCol has the same Byte limit as CntSpace, so a row count above 255 cannot be stored here.
    ''' </summary>
    Private NumCol As Byte        ''<- System.Byte デバイスの行数の格納に使用

    Private LanguageCode() As String  ''<- System.String 用途不明

    ''' <summary>
    ''' WithEvents lets a DataReceived handler be bound with Handles, but SerialPort raises that
    ''' event on a thread-pool thread, so a handler must marshal to the UI thread, for example with
    ''' Invoke, before touching controls.
    ''' </summary>
    Friend WithEvents COMPort As IO.Ports.SerialPort

    ''' <summary>
    ''' Because this field is not WithEvents, Handles clauses cannot target it, so events of the
    ''' grid's editing text box must be wired with AddHandler and removed before the field is
    ''' pointed at another instance, or handlers pile up.
    ''' </summary>
    Private _EditingControl As DataGridViewTextBoxEditingControl

#Region "ラベル配列"
    Private AD() As System.Windows.Forms.Label
    Private BN() As System.Windows.Forms.Label
    Private LB() As System.Windows.Forms.Label
    Private CB() As System.Windows.Forms.ComboBox
#End Region

    ''' <summary>
    ''' Each ToolTip instance carries its own delay and activation settings, so each area of the
    ''' form can be configured separately; ToolTipCfg is Public, so code outside the form can also
    ''' set its texts.
    ''' </summary>
    Private ToolTipMain As System.Windows.Forms.ToolTip  ''< System.Windows.Forms.ToolTip
    Private ToolTipBtn As System.Windows.Forms.ToolTip  ''< System.Windows.Forms.ToolTip
    Public ToolTipCfg As System.Windows.Forms.ToolTip  ''< System.Windows.Forms.ToolTip
    Private ToolTipBit As System.Windows.Forms.ToolTip  ''< System.Windows.Forms.ToolTip
    Private ToolTipOpt As System.Windows.Forms.ToolTip  ''< System.Windows.Forms.ToolTip
    Private ToolTipUserID As System.Windows.Forms.ToolTip   ''< System.Windows.Forms.ToolTip
    Private ToolTipCalib As System.Windows.Forms.ToolTip   ''< System.Windows.Forms.ToolTip
    Private ToolTipEE As System.Windows.Forms.ToolTip  ''< System.Windows.Forms.ToolTip
    Private ToolTipCW As System.Windows.Forms.ToolTip   ''< System.Windows.Forms.ToolTip
    Private ToolTip24 As System.Windows.Forms.ToolTip
    Private ToolTipMemMap As System.Windows.Forms.ToolTip

#Region "ラジオボタン配列フラグ"
    Private DB() As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Radio buttons exclude each other automatically only within the same container, so how the
    ''' _In and _Out buttons group depends on their parent controls, not on these arrays.
    ''' </summary>
    Private _In() As System.Windows.Forms.RadioButton
    Private _Out() As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Indexing these check box arrays past UBound throws IndexOutOfRangeException.
    ''' </summary>
    Private Inv() As System.Windows.Forms.CheckBox
    Private Test() As System.Windows.Forms.CheckBox

#End Region
#Region "グループ名配列"
    Private pn() As String
#End Region

    '----------------------------------------------------------------------------------------------------
    '   Name            :   BitBlt           [Private]
    '   Function        :   gdi32のBitBlt
    '   Calling format  :   BitBlt
    '   Parameter       :   
    ''' <summary>gdi32のBitBlt</summary>
    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Long
    '----------------------------------------------------------------------------------------------------

End Class
End Namespace
