Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.menuSettingsLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuJapanese = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSpanish = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuChinese = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuUkrainian = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_Info = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuInfoCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInfoSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInfoSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInfoClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileSaveNonSpace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparatorPrint = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFileMru = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileMruList_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileMruList_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileMruList_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileMruList_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileMruList_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileMruListClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFileQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEditBuffer = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEditBufferClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparatorBuffer = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEditRandomize = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEdit55 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEditAA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparatorPaste = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEditSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEditReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuToolBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOneButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPIC10F = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC10Ffamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC12C = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC12Cfamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC12F = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC12Ffamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC16F = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC16Ffamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC18F = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC18Ffamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC18FJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC18FJfamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC18FK = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC18FKfamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC24FJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC24FJfamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC24FK = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC24FKfamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuPIC24H = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC24Hfamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menudsPIC30F = New System.Windows.Forms.ToolStripMenuItem()
        Me.dsPIC30Ffamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menudsPIC33F = New System.Windows.Forms.ToolStripMenuItem()
        Me.dsPIC33Ffamily = New System.Windows.Forms.ToolStripComboBox()
        Me.menuDeviceMru = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDeviceMruList_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDeviceMruList_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDeviceMruList_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDeviceMruList_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDeviceMruList_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDeviceMruListClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramWriteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramSelectWrite = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramData = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramUserID = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramOsccal = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramExecutive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuProgramRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramVerify = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramErase = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgramBlancCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuProgramOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSerialCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLogic = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCommand = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuProgrammer = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsWriter509 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsAkibased = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsJDM = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsRCD = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSettingsAutoDetect = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSettingsBBProg = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsHVP = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingspicburn = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsHVPuser = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsLVP = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsPICPgm = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsLVPuser = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsHardware = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsSaveOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsSaveProgrammer = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsSaveLastDev = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsSaveLastFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsSaveLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsExtend = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSettingsExtendPwd = New System.Windows.Forms.ToolStripTextBox()
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDeviceInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuShowDeviceInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuShowDevicePopupInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuReadme = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuUserGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRegistry = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabDeviceInfo = New System.Windows.Forms.TabPage()
        Me.TabDevice = New System.Windows.Forms.TabControl()
        Me.TabAVRLock = New System.Windows.Forms.TabPage()
        Me.TabAVRFuse = New System.Windows.Forms.TabPage()
        Me.TabAVRSign = New System.Windows.Forms.TabPage()
        Me.TabAVRCalib = New System.Windows.Forms.TabPage()
        Me.TabCode = New System.Windows.Forms.TabPage()
        Me.DataGridCode = New System.Windows.Forms.DataGridView()
        Me.CMS_Code = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuShowAscii = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuShowDot = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuShowCtrl = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHideAscii = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuShowHexFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAssemblyCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHexCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.RichTextBoxHexFile = New System.Windows.Forms.RichTextBox()
        Me.CMS_Hex = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuHideHexFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHexFileCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHexFileSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabData = New System.Windows.Forms.TabPage()
        Me.DataGridEEPROM = New System.Windows.Forms.DataGridView()
        Me.CMS_EE = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuShowAsciiEE = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuShowDotEE = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSHowCtrlEE = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHideAsciiEE = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabUserID = New System.Windows.Forms.TabPage()
        Me.UserIDBox = New System.Windows.Forms.GroupBox()
        Me.CheckBoxUserIDEdit = New System.Windows.Forms.CheckBox()
        Me.txtUserID8 = New System.Windows.Forms.TextBox()
        Me.txtUserID7 = New System.Windows.Forms.TextBox()
        Me.txtUserID6 = New System.Windows.Forms.TextBox()
        Me.txtUserID5 = New System.Windows.Forms.TextBox()
        Me.txtUserID4 = New System.Windows.Forms.TextBox()
        Me.txtUserID3 = New System.Windows.Forms.TextBox()
        Me.txtUserID2 = New System.Windows.Forms.TextBox()
        Me.LBUserID = New System.Windows.Forms.Label()
        Me.txtUserID1 = New System.Windows.Forms.TextBox()
        Me.btnUserID = New System.Windows.Forms.Button()
        Me.btnUserIDCancel = New System.Windows.Forms.Button()
        Me.TabUnitID = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataGridUnitID = New System.Windows.Forms.DataGridView()
        Me.CMS_UnitID = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuShowAsciiUnitID = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuShowDotUnitID = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSHowCtrlUnitID = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHideAsciiUnitID = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabCal = New System.Windows.Forms.TabPage()
        Me.BGBox = New System.Windows.Forms.GroupBox()
        Me.LabelBG = New System.Windows.Forms.Label()
        Me.btnBG = New System.Windows.Forms.Button()
        Me.LBBG = New System.Windows.Forms.Label()
        Me.txtBG = New System.Windows.Forms.TextBox()
        Me.btnBGCancel = New System.Windows.Forms.Button()
        Me.CalibBox = New System.Windows.Forms.GroupBox()
        Me.LabelCAL = New System.Windows.Forms.Label()
        Me.CheckBoxOsccalEdit = New System.Windows.Forms.CheckBox()
        Me.LBOsccal1 = New System.Windows.Forms.Label()
        Me.txtOsccal1 = New System.Windows.Forms.TextBox()
        Me.txtOsccal2 = New System.Windows.Forms.TextBox()
        Me.LBOsccal2 = New System.Windows.Forms.Label()
        Me.btnOsccal = New System.Windows.Forms.Button()
        Me.btnOsccalCancel = New System.Windows.Forms.Button()
        Me.TabExec = New System.Windows.Forms.TabPage()
        Me.ButtonResetPE = New System.Windows.Forms.Button()
        Me.ButtonExSanity = New System.Windows.Forms.Button()
        Me.CheckBoxRestoreDiag = New System.Windows.Forms.CheckBox()
        Me.LabelExecMemory = New System.Windows.Forms.Label()
        Me.LBAppIDValue = New System.Windows.Forms.Label()
        Me.LBAppID = New System.Windows.Forms.Label()
        Me.DataGridExec = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonExID = New System.Windows.Forms.Button()
        Me.ButtonExErase = New System.Windows.Forms.Button()
        Me.ButtonExVerify = New System.Windows.Forms.Button()
        Me.ButtonExWrite = New System.Windows.Forms.Button()
        Me.ButtonExRead = New System.Windows.Forms.Button()
        Me.ButtonExLoad = New System.Windows.Forms.Button()
        Me.ButtonExConvert = New System.Windows.Forms.Button()
        Me.TabConfig = New System.Windows.Forms.TabPage()
        Me.SplitContainerCFG = New System.Windows.Forms.SplitContainer()
        Me.ConfigBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelConfig = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelCfgValue = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCfg9H = New System.Windows.Forms.TextBox()
        Me.txtCfg9L = New System.Windows.Forms.TextBox()
        Me.txtCfg8H = New System.Windows.Forms.TextBox()
        Me.txtCfg1H = New System.Windows.Forms.TextBox()
        Me.txtCfg5L = New System.Windows.Forms.TextBox()
        Me.txtCfg1L = New System.Windows.Forms.TextBox()
        Me.txtCfg8L = New System.Windows.Forms.TextBox()
        Me.txtCfg2H = New System.Windows.Forms.TextBox()
        Me.txtCfg7L = New System.Windows.Forms.TextBox()
        Me.txtCfg2L = New System.Windows.Forms.TextBox()
        Me.txtCfg4H = New System.Windows.Forms.TextBox()
        Me.txtCfg3H = New System.Windows.Forms.TextBox()
        Me.txtCfg7H = New System.Windows.Forms.TextBox()
        Me.txtCfg3L = New System.Windows.Forms.TextBox()
        Me.txtCfg5H = New System.Windows.Forms.TextBox()
        Me.txtCfg6L = New System.Windows.Forms.TextBox()
        Me.txtCfg6H = New System.Windows.Forms.TextBox()
        Me.txtCfg4L = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelCfgName = New System.Windows.Forms.TableLayoutPanel()
        Me.LbConfig1 = New System.Windows.Forms.Label()
        Me.LbConfig8 = New System.Windows.Forms.Label()
        Me.LbConfig2 = New System.Windows.Forms.Label()
        Me.LbConfig3 = New System.Windows.Forms.Label()
        Me.LbConfig4 = New System.Windows.Forms.Label()
        Me.LbConfig7 = New System.Windows.Forms.Label()
        Me.LbConfig5 = New System.Windows.Forms.Label()
        Me.LbConfig6 = New System.Windows.Forms.Label()
        Me.LbConfig9 = New System.Windows.Forms.Label()
        Me.ConfigBox24F = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCW3H = New System.Windows.Forms.TextBox()
        Me.txtCW3 = New System.Windows.Forms.TextBox()
        Me.txtCW2H = New System.Windows.Forms.TextBox()
        Me.txtCW2 = New System.Windows.Forms.TextBox()
        Me.txtCW1H = New System.Windows.Forms.TextBox()
        Me.txtCW1 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelCW3H = New System.Windows.Forms.Label()
        Me.LabelCW3L = New System.Windows.Forms.Label()
        Me.LabelCW2H = New System.Windows.Forms.Label()
        Me.LabelCW2L = New System.Windows.Forms.Label()
        Me.LabelCW1H = New System.Windows.Forms.Label()
        Me.LabelCW1L = New System.Windows.Forms.Label()
        Me.PanelCB = New System.Windows.Forms.Panel()
        Me.PanelBN = New System.Windows.Forms.Panel()
        Me.PanelAD = New System.Windows.Forms.Panel()
        Me.TabProtect = New System.Windows.Forms.TabPage()
        Me.LabelMMLegend = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelGSCPWP = New System.Windows.Forms.Panel()
        Me.LabelGCP = New System.Windows.Forms.Label()
        Me.PanelSSCPWP = New System.Windows.Forms.Panel()
        Me.LabelGWRP = New System.Windows.Forms.Label()
        Me.PanelBSCPWP = New System.Windows.Forms.Panel()
        Me.PanelGSWP = New System.Windows.Forms.Panel()
        Me.LabelGCP_GWRP = New System.Windows.Forms.Label()
        Me.PanelGSCP = New System.Windows.Forms.Panel()
        Me.PanelBSCP = New System.Windows.Forms.Panel()
        Me.PanelSSWP = New System.Windows.Forms.Panel()
        Me.PanelBSWP = New System.Windows.Forms.Panel()
        Me.PanelSSCP = New System.Windows.Forms.Panel()
        Me.LabelMMUP = New System.Windows.Forms.Label()
        Me.LabelGS_Explain = New System.Windows.Forms.Label()
        Me.LabelSS_Explain = New System.Windows.Forms.Label()
        Me.LabelBS_Explain = New System.Windows.Forms.Label()
        Me.Label0h = New System.Windows.Forms.Label()
        Me.TableMemoryMap = New System.Windows.Forms.TableLayoutPanel()
        Me.SS_Size = New System.Windows.Forms.Label()
        Me.PanelGS_U = New System.Windows.Forms.Label()
        Me.PanelSS_U = New System.Windows.Forms.Label()
        Me.PanelBS_U = New System.Windows.Forms.Label()
        Me.GS_Size = New System.Windows.Forms.Label()
        Me.BS_Size = New System.Windows.Forms.Label()
        Me.PanelGS = New System.Windows.Forms.Panel()
        Me.PanelGSLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelGSL = New System.Windows.Forms.Panel()
        Me.PanelGSCFG = New System.Windows.Forms.Panel()
        Me.PanelGSR = New System.Windows.Forms.Panel()
        Me.PanelBS = New System.Windows.Forms.Panel()
        Me.PanelSS = New System.Windows.Forms.Panel()
        Me.TabTest = New System.Windows.Forms.TabPage()
        Me.ButtonWriteTestMem = New System.Windows.Forms.Button()
        Me.ButtonReadTestMem = New System.Windows.Forms.Button()
        Me.DataGridTestMem = New System.Windows.Forms.DataGridView()
        Me.TabOption = New System.Windows.Forms.TabPage()
        Me.btnDefaulOption = New System.Windows.Forms.Button()
        Me.TableLayoutPanelOption = New System.Windows.Forms.TableLayoutPanel()
        Me.OptionVerifyBox = New System.Windows.Forms.GroupBox()
        Me.OptionShowVisual = New System.Windows.Forms.CheckBox()
        Me.OptionVerifyAfterWrite = New System.Windows.Forms.CheckBox()
        Me.OptionVerifyDuringWrite = New System.Windows.Forms.CheckBox()
        Me.OptionVerifyUserID = New System.Windows.Forms.CheckBox()
        Me.OptionVerifyConfig = New System.Windows.Forms.CheckBox()
        Me.OptionVerifyData = New System.Windows.Forms.CheckBox()
        Me.OptionVerifyProgram = New System.Windows.Forms.CheckBox()
        Me.OptionEraseBox = New System.Windows.Forms.GroupBox()
        Me.OptionEraseOsccal = New System.Windows.Forms.CheckBox()
        Me.OptionEraseUserID = New System.Windows.Forms.CheckBox()
        Me.OptionEraseConfig = New System.Windows.Forms.CheckBox()
        Me.OptionEraseData = New System.Windows.Forms.CheckBox()
        Me.OptionEraseProgram = New System.Windows.Forms.CheckBox()
        Me.OptionEraseChip = New System.Windows.Forms.CheckBox()
        Me.OptionWriteBox = New System.Windows.Forms.GroupBox()
        Me.OptionGenerateUserID = New System.Windows.Forms.CheckBox()
        Me.OptionEraseBeforeWrite = New System.Windows.Forms.CheckBox()
        Me.OptionWriteUserID = New System.Windows.Forms.CheckBox()
        Me.OptionWriteConfig = New System.Windows.Forms.CheckBox()
        Me.OptionWriteData = New System.Windows.Forms.CheckBox()
        Me.OptionWriteProgram = New System.Windows.Forms.CheckBox()
        Me.OptionDeviceID = New System.Windows.Forms.CheckBox()
        Me.TabOption24 = New System.Windows.Forms.TabPage()
        Me.TabControlOption = New System.Windows.Forms.TabControl()
        Me.Tab24Other = New System.Windows.Forms.TabPage()
        Me.Option24VerifyAfterWrite = New System.Windows.Forms.CheckBox()
        Me.Option24ColoredCell = New System.Windows.Forms.CheckBox()
        Me.Option24EraseBeforeWrite = New System.Windows.Forms.CheckBox()
        Me.btn24DefaultOption = New System.Windows.Forms.Button()
        Me.Option24ConfirmCP = New System.Windows.Forms.GroupBox()
        Me.Option24ForceEraseCP = New System.Windows.Forms.RadioButton()
        Me.Option24WarningBeforeEraseCP = New System.Windows.Forms.RadioButton()
        Me.Option24PEBOX = New System.Windows.Forms.GroupBox()
        Me.Option24_ICSP = New System.Windows.Forms.RadioButton()
        Me.Option24_EICSP = New System.Windows.Forms.RadioButton()
        Me.Option24DevIDBOX = New System.Windows.Forms.GroupBox()
        Me.Option24NotConfirmDeviceID = New System.Windows.Forms.RadioButton()
        Me.Option24DeviceID = New System.Windows.Forms.RadioButton()
        Me.Tab24Prog = New System.Windows.Forms.TabPage()
        Me.Option24WriteSkip = New System.Windows.Forms.CheckBox()
        Me.Option24WriteBoxUnitID = New System.Windows.Forms.GroupBox()
        Me.Option24NotWriteUnitID = New System.Windows.Forms.RadioButton()
        Me.Option24WriteUnitID = New System.Windows.Forms.RadioButton()
        Me.Option24WriteBoxEx = New System.Windows.Forms.GroupBox()
        Me.Option24NotWritePE = New System.Windows.Forms.RadioButton()
        Me.Option24WritePE = New System.Windows.Forms.RadioButton()
        Me.Option24WriteBoxCFG = New System.Windows.Forms.GroupBox()
        Me.Option24NotWriteCFG = New System.Windows.Forms.RadioButton()
        Me.Option24WriteCFG = New System.Windows.Forms.RadioButton()
        Me.Option24WriteBoxCode = New System.Windows.Forms.GroupBox()
        Me.Option24NotWriteCode = New System.Windows.Forms.RadioButton()
        Me.Option24WriteCodePartial = New System.Windows.Forms.RadioButton()
        Me.Option24WriteCodeAll = New System.Windows.Forms.RadioButton()
        Me.Option24WriteGS = New System.Windows.Forms.CheckBox()
        Me.Option24WriteBS = New System.Windows.Forms.CheckBox()
        Me.Option24WriteSS = New System.Windows.Forms.CheckBox()
        Me.Option24WriteBoxEE = New System.Windows.Forms.GroupBox()
        Me.Option24NotWriteEE = New System.Windows.Forms.RadioButton()
        Me.Option24WriteEEPartial = New System.Windows.Forms.RadioButton()
        Me.Option24WriteEEAll = New System.Windows.Forms.RadioButton()
        Me.Option24WriteEEGS = New System.Windows.Forms.CheckBox()
        Me.Option24WriteEEBS = New System.Windows.Forms.CheckBox()
        Me.Option24WriteEESS = New System.Windows.Forms.CheckBox()
        Me.Option24WriteAll = New System.Windows.Forms.CheckBox()
        Me.Tab24Erase = New System.Windows.Forms.TabPage()
        Me.LabelChipErase = New System.Windows.Forms.Label()
        Me.Option24EraseBoxUnitID = New System.Windows.Forms.GroupBox()
        Me.Option24EraseUnitID = New System.Windows.Forms.RadioButton()
        Me.Option24NotEraseUnitID = New System.Windows.Forms.RadioButton()
        Me.Option24EraseBoxPE = New System.Windows.Forms.GroupBox()
        Me.Option24ErasePE = New System.Windows.Forms.RadioButton()
        Me.Option24NotErasePE = New System.Windows.Forms.RadioButton()
        Me.Option24EraseBoxEE = New System.Windows.Forms.GroupBox()
        Me.Option24NotEraseEE = New System.Windows.Forms.RadioButton()
        Me.Option24EraseEEPartial = New System.Windows.Forms.RadioButton()
        Me.Option24EraseEEAll = New System.Windows.Forms.RadioButton()
        Me.Option24EraseEEBS = New System.Windows.Forms.CheckBox()
        Me.Option24EraseEESS = New System.Windows.Forms.CheckBox()
        Me.Option24EraseEEGS = New System.Windows.Forms.CheckBox()
        Me.Option24EraseBoxCFG = New System.Windows.Forms.GroupBox()
        Me.Option24NotEraseCFG = New System.Windows.Forms.RadioButton()
        Me.Option24EraseCFG = New System.Windows.Forms.RadioButton()
        Me.Option24EraseBoxCode = New System.Windows.Forms.GroupBox()
        Me.Option24NotEraseCode = New System.Windows.Forms.RadioButton()
        Me.Option24EraseCodePartial = New System.Windows.Forms.RadioButton()
        Me.Option24EraseCodeAll = New System.Windows.Forms.RadioButton()
        Me.Option24EraseBS = New System.Windows.Forms.CheckBox()
        Me.Option24EraseSS = New System.Windows.Forms.CheckBox()
        Me.Option24EraseGS = New System.Windows.Forms.CheckBox()
        Me.Option24EraseAll = New System.Windows.Forms.CheckBox()
        Me.Tab24Verify = New System.Windows.Forms.TabPage()
        Me.Option24VerifyBoxUnitID = New System.Windows.Forms.GroupBox()
        Me.Option24NotVerifyUnitID = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyUnitID = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyBoxEx = New System.Windows.Forms.GroupBox()
        Me.Option24NotVerifyPE = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyPE = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyBoxCFG = New System.Windows.Forms.GroupBox()
        Me.Option24NotVerifyCFG = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyCFG = New System.Windows.Forms.RadioButton()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Option24VerifyBoxCode = New System.Windows.Forms.GroupBox()
        Me.Option24NotVerifyCode = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyCodePartial = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyCodeAll = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyGS = New System.Windows.Forms.CheckBox()
        Me.Option24VerifyBS = New System.Windows.Forms.CheckBox()
        Me.Option24VerifySS = New System.Windows.Forms.CheckBox()
        Me.Option24VerifyBoxEE = New System.Windows.Forms.GroupBox()
        Me.Option24NotVerifyEE = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyEEPartial = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyEEAll = New System.Windows.Forms.RadioButton()
        Me.Option24VerifyEEGS = New System.Windows.Forms.CheckBox()
        Me.Option24VerifyEEBS = New System.Windows.Forms.CheckBox()
        Me.Option24VerifyEESS = New System.Windows.Forms.CheckBox()
        Me.Option24VerifyAll = New System.Windows.Forms.CheckBox()
        Me.TabSettings = New System.Windows.Forms.TabPage()
        Me.TabHardWare = New System.Windows.Forms.TabControl()
        Me.TabSerialPort = New System.Windows.Forms.TabPage()
        Me.GroupBoxRCD = New System.Windows.Forms.GroupBox()
        Me.btnRCDajst = New System.Windows.Forms.Button()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.GroupBoxRCDTest = New System.Windows.Forms.GroupBox()
        Me.CheckBoxClockTest = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDataTest = New System.Windows.Forms.CheckBox()
        Me.CheckBoxVddTest = New System.Windows.Forms.CheckBox()
        Me.CheckBoxVppTest = New System.Windows.Forms.CheckBox()
        Me.GroupBoxComPort = New System.Windows.Forms.GroupBox()
        Me.LBCOMPortList = New System.Windows.Forms.Label()
        Me.cbComN = New System.Windows.Forms.ComboBox()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.ComPortListBox = New System.Windows.Forms.ListBox()
        Me.TabWriter509 = New System.Windows.Forms.TabPage()
        Me.GroupBoxFirmWare = New System.Windows.Forms.GroupBox()
        Me.LabelSupport = New System.Windows.Forms.Label()
        Me.btnVersion = New System.Windows.Forms.Button()
        Me.LabelFirmWare = New System.Windows.Forms.Label()
        Me.TabHVP = New System.Windows.Forms.TabPage()
        Me.GroupBoxTargetVdd = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.NumUDVdd = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabFTDI = New System.Windows.Forms.TabPage()
        Me.LBFTDEviceInfo = New System.Windows.Forms.Label()
        Me.ListBoxFTDI = New System.Windows.Forms.ListBox()
        Me.LBFTName = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.TabBitBang = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBoxDevice = New System.Windows.Forms.ComboBox()
        Me.ButtonBitBangEdit = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BitBangGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ButtonBitBangCancel = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ButtonBitBangOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelDB7 = New System.Windows.Forms.Panel()
        Me.PanelDB6 = New System.Windows.Forms.Panel()
        Me.PanelDB5 = New System.Windows.Forms.Panel()
        Me.PanelDB4 = New System.Windows.Forms.Panel()
        Me.PanelDB3 = New System.Windows.Forms.Panel()
        Me.PanelDB2 = New System.Windows.Forms.Panel()
        Me.PanelDB0 = New System.Windows.Forms.Panel()
        Me.PanelDB1 = New System.Windows.Forms.Panel()
        Me.LB0 = New System.Windows.Forms.Label()
        Me.LB1 = New System.Windows.Forms.Label()
        Me.LB2 = New System.Windows.Forms.Label()
        Me.LB3 = New System.Windows.Forms.Label()
        Me.LB4 = New System.Windows.Forms.Label()
        Me.LB5 = New System.Windows.Forms.Label()
        Me.LB6 = New System.Windows.Forms.Label()
        Me.LB7 = New System.Windows.Forms.Label()
        Me.ComboBoxBitBangWriter = New System.Windows.Forms.ComboBox()
        Me.TabInfo = New System.Windows.Forms.TabPage()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.詳細情報 = New System.Windows.Forms.RichTextBox()
        Me.TabSerialCommunicator = New System.Windows.Forms.TabPage()
        Me.ButtonLayoutSerCom = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCOMExit = New System.Windows.Forms.Button()
        Me.btnBreak = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnDisconnectCOMPort = New System.Windows.Forms.Button()
        Me.btnCOMConnect = New System.Windows.Forms.Button()
        Me.btnSearchCOMPort = New System.Windows.Forms.Button()
        Me.TabControlSerial = New System.Windows.Forms.TabControl()
        Me.TabComOption = New System.Windows.Forms.TabPage()
        Me.GroupBoxCOMPortSetting = New System.Windows.Forms.GroupBox()
        Me.btnInfinite = New System.Windows.Forms.Button()
        Me.NumUDTxBuffer = New System.Windows.Forms.NumericUpDown()
        Me.NumUDRxBuffer = New System.Windows.Forms.NumericUpDown()
        Me.NumUDWriteTimeOut = New System.Windows.Forms.NumericUpDown()
        Me.LBWriteTimeOut = New System.Windows.Forms.Label()
        Me.NumUDBreak = New System.Windows.Forms.NumericUpDown()
        Me.NumUDReadTimeOut = New System.Windows.Forms.NumericUpDown()
        Me.LBTxBufferSize = New System.Windows.Forms.Label()
        Me.LBRxBufferSize = New System.Windows.Forms.Label()
        Me.LBReadTimeOut = New System.Windows.Forms.Label()
        Me.LabelBreakTiming = New System.Windows.Forms.Label()
        Me.LabelFlow = New System.Windows.Forms.Label()
        Me.CBFlow = New System.Windows.Forms.ComboBox()
        Me.LabelStopBit = New System.Windows.Forms.Label()
        Me.CBStopBit = New System.Windows.Forms.ComboBox()
        Me.LabelParity = New System.Windows.Forms.Label()
        Me.CBParity = New System.Windows.Forms.ComboBox()
        Me.LabelDataBit = New System.Windows.Forms.Label()
        Me.CBDataBit = New System.Windows.Forms.ComboBox()
        Me.LabelCOMPort = New System.Windows.Forms.Label()
        Me.LabelBaudRate = New System.Windows.Forms.Label()
        Me.CBBaudRate = New System.Windows.Forms.ComboBox()
        Me.CBCOMPort = New System.Windows.Forms.ComboBox()
        Me.TabCom = New System.Windows.Forms.TabPage()
        Me.LabelCR = New System.Windows.Forms.Label()
        Me.CBCOMFolding = New System.Windows.Forms.ComboBox()
        Me.txtCOMTxD = New System.Windows.Forms.TextBox()
        Me.btnRxDClear = New System.Windows.Forms.Button()
        Me.btnAscii = New System.Windows.Forms.Button()
        Me.txtCOMRxD = New System.Windows.Forms.TextBox()
        Me.btnHex = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusRI = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusDCD = New System.Windows.Forms.Label()
        Me.StatusRxD = New System.Windows.Forms.Label()
        Me.StatusTxD = New System.Windows.Forms.Label()
        Me.StatusDTR = New System.Windows.Forms.Label()
        Me.StatusDSR = New System.Windows.Forms.Label()
        Me.StatusBreak = New System.Windows.Forms.Label()
        Me.StatusCTS = New System.Windows.Forms.Label()
        Me.StatusRTS = New System.Windows.Forms.Label()
        Me.TabLogic = New System.Windows.Forms.TabPage()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusProgrammer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusDevName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusProgSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusEEData = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusDevID = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusDevIDrev = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusCheckSum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CMS_Write = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmenuWriteReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmenuWriteCurrentBuffer = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmenuWriteNewHex = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelProgBar = New System.Windows.Forms.Panel()
        Me.menuCOMExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCOMQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnVerify = New System.Windows.Forms.Button()
        Me.btnErase = New System.Windows.Forms.Button()
        Me.CMS_Erase = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmenuEraseOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmenuEraseChip = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnBlankCheck = New System.Windows.Forms.Button()
        Me.ToolTipTest = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelTest = New System.Windows.Forms.Label()
        Me.CheckBoxMCLR = New System.Windows.Forms.CheckBox()
        Me.CheckBoxVDD = New System.Windows.Forms.CheckBox()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SmoothProgressBar = New PICProg4U.SmoothProgressBar()
        Me.CMS_Info.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabDeviceInfo.SuspendLayout()
        Me.TabDevice.SuspendLayout()
        Me.TabCode.SuspendLayout()
        CType(Me.DataGridCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Code.SuspendLayout()
        Me.CMS_Hex.SuspendLayout()
        Me.TabData.SuspendLayout()
        CType(Me.DataGridEEPROM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_EE.SuspendLayout()
        Me.TabUserID.SuspendLayout()
        Me.UserIDBox.SuspendLayout()
        Me.TabUnitID.SuspendLayout()
        CType(Me.DataGridUnitID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_UnitID.SuspendLayout()
        Me.TabCal.SuspendLayout()
        Me.BGBox.SuspendLayout()
        Me.CalibBox.SuspendLayout()
        Me.TabExec.SuspendLayout()
        CType(Me.DataGridExec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabConfig.SuspendLayout()
        Me.SplitContainerCFG.Panel1.SuspendLayout()
        Me.SplitContainerCFG.Panel2.SuspendLayout()
        Me.SplitContainerCFG.SuspendLayout()
        Me.ConfigBox.SuspendLayout()
        Me.TableLayoutPanelConfig.SuspendLayout()
        Me.TableLayoutPanelCfgValue.SuspendLayout()
        Me.TableLayoutPanelCfgName.SuspendLayout()
        Me.ConfigBox24F.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TabProtect.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableMemoryMap.SuspendLayout()
        Me.PanelGS.SuspendLayout()
        Me.PanelGSLayout.SuspendLayout()
        Me.TabTest.SuspendLayout()
        CType(Me.DataGridTestMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOption.SuspendLayout()
        Me.TableLayoutPanelOption.SuspendLayout()
        Me.OptionVerifyBox.SuspendLayout()
        Me.OptionEraseBox.SuspendLayout()
        Me.OptionWriteBox.SuspendLayout()
        Me.TabOption24.SuspendLayout()
        Me.TabControlOption.SuspendLayout()
        Me.Tab24Other.SuspendLayout()
        Me.Option24ConfirmCP.SuspendLayout()
        Me.Option24PEBOX.SuspendLayout()
        Me.Option24DevIDBOX.SuspendLayout()
        Me.Tab24Prog.SuspendLayout()
        Me.Option24WriteBoxUnitID.SuspendLayout()
        Me.Option24WriteBoxEx.SuspendLayout()
        Me.Option24WriteBoxCFG.SuspendLayout()
        Me.Option24WriteBoxCode.SuspendLayout()
        Me.Option24WriteBoxEE.SuspendLayout()
        Me.Tab24Erase.SuspendLayout()
        Me.Option24EraseBoxUnitID.SuspendLayout()
        Me.Option24EraseBoxPE.SuspendLayout()
        Me.Option24EraseBoxEE.SuspendLayout()
        Me.Option24EraseBoxCFG.SuspendLayout()
        Me.Option24EraseBoxCode.SuspendLayout()
        Me.Tab24Verify.SuspendLayout()
        Me.Option24VerifyBoxUnitID.SuspendLayout()
        Me.Option24VerifyBoxEx.SuspendLayout()
        Me.Option24VerifyBoxCFG.SuspendLayout()
        Me.Option24VerifyBoxCode.SuspendLayout()
        Me.Option24VerifyBoxEE.SuspendLayout()
        Me.TabSettings.SuspendLayout()
        Me.TabHardWare.SuspendLayout()
        Me.TabSerialPort.SuspendLayout()
        Me.GroupBoxRCD.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxRCDTest.SuspendLayout()
        Me.GroupBoxComPort.SuspendLayout()
        Me.TabWriter509.SuspendLayout()
        Me.GroupBoxFirmWare.SuspendLayout()
        Me.TabHVP.SuspendLayout()
        Me.GroupBoxTargetVdd.SuspendLayout()
        CType(Me.NumUDVdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFTDI.SuspendLayout()
        Me.TabBitBang.SuspendLayout()
        Me.BitBangGroupBox.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TabInfo.SuspendLayout()
        Me.TabSerialCommunicator.SuspendLayout()
        Me.ButtonLayoutSerCom.SuspendLayout()
        Me.TabControlSerial.SuspendLayout()
        Me.TabComOption.SuspendLayout()
        Me.GroupBoxCOMPortSetting.SuspendLayout()
        CType(Me.NumUDTxBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUDRxBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUDWriteTimeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUDBreak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUDReadTimeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCom.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.CMS_Write.SuspendLayout()
        Me.PanelProgBar.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.CMS_Erase.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuSettingsLanguage
        '
        Me.menuSettingsLanguage.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuJapanese, Me.menuEnglish, Me.menuSpanish, Me.menuChinese, Me.menuUkrainian})
        Me.menuSettingsLanguage.Name = "menuSettingsLanguage"
        Me.menuSettingsLanguage.Size = New System.Drawing.Size(143, 22)
        Me.menuSettingsLanguage.Text = "言語の選択(&L)"
        '
        'menuJapanese
        '
        Me.menuJapanese.Name = "menuJapanese"
        Me.menuJapanese.Size = New System.Drawing.Size(142, 22)
        Me.menuJapanese.Text = "日本語(&J)"
        '
        'menuEnglish
        '
        Me.menuEnglish.Name = "menuEnglish"
        Me.menuEnglish.Size = New System.Drawing.Size(142, 22)
        Me.menuEnglish.Text = "英語(&E)"
        '
        'menuSpanish
        '
        Me.menuSpanish.Name = "menuSpanish"
        Me.menuSpanish.Size = New System.Drawing.Size(142, 22)
        Me.menuSpanish.Text = "スペイン語(&S)"
        '
        'menuChinese
        '
        Me.menuChinese.Name = "menuChinese"
        Me.menuChinese.Size = New System.Drawing.Size(142, 22)
        Me.menuChinese.Text = "中国語(&C)"
        '
        'menuUkrainian
        '
        Me.menuUkrainian.Name = "menuUkrainian"
        Me.menuUkrainian.Size = New System.Drawing.Size(142, 22)
        Me.menuUkrainian.Text = "ウクライナ語(&U)"
        '
        'CMS_Info
        '
        Me.CMS_Info.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMS_Info.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuInfoCopy, Me.menuInfoSelectAll, Me.menuInfoSave, Me.menuInfoClear})
        Me.CMS_Info.Name = "ContextMenuStrip1"
        Me.CMS_Info.Size = New System.Drawing.Size(187, 92)
        '
        'menuInfoCopy
        '
        Me.menuInfoCopy.Name = "menuInfoCopy"
        Me.menuInfoCopy.Size = New System.Drawing.Size(186, 22)
        Me.menuInfoCopy.Text = "コピー(&C)"
        '
        'menuInfoSelectAll
        '
        Me.menuInfoSelectAll.Name = "menuInfoSelectAll"
        Me.menuInfoSelectAll.Size = New System.Drawing.Size(186, 22)
        Me.menuInfoSelectAll.Text = "すべてを選択(&A)"
        '
        'menuInfoSave
        '
        Me.menuInfoSave.Name = "menuInfoSave"
        Me.menuInfoSave.Size = New System.Drawing.Size(186, 22)
        Me.menuInfoSave.Text = "詳細情報を保存する(&S)"
        '
        'menuInfoClear
        '
        Me.menuInfoClear.Name = "menuInfoClear"
        Me.menuInfoClear.Size = New System.Drawing.Size(186, 22)
        Me.menuInfoClear.Text = "詳細情報を消去する(&C)"
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.menuEdit, Me.menuView, Me.menuDevice, Me.menuProgram, Me.menuTool, Me.menuSettings, Me.menuHelp})
        Me.MenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip.ShowItemToolTips = True
        Me.MenuStrip.Size = New System.Drawing.Size(524, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'menuFile
        '
        Me.menuFile.BackColor = System.Drawing.SystemColors.Control
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFileOpen, Me.ToolStripSeparator4, Me.menuFileSave, Me.menuFileSaveNonSpace, Me.ToolStripSeparator7, Me.menuFilePrint, Me.ToolStripSeparatorPrint, Me.menuFileMru, Me.ToolStripSeparator6, Me.menuFileQuit, Me.menuFileExit})
        Me.menuFile.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.menuFile.Size = New System.Drawing.Size(62, 20)
        Me.menuFile.Text = "ファイル(&F)"
        '
        'menuFileOpen
        '
        Me.menuFileOpen.Image = My.Resources.Resources.open16
        Me.menuFileOpen.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuFileOpen.Name = "menuFileOpen"
        Me.menuFileOpen.Size = New System.Drawing.Size(215, 22)
        Me.menuFileOpen.Text = "Hexファイルを開く(&O)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(212, 6)
        '
        'menuFileSave
        '
        Me.menuFileSave.Image = My.Resources.Resources.saveHS
        Me.menuFileSave.ImageTransparentColor = System.Drawing.Color.Black
        Me.menuFileSave.Name = "menuFileSave"
        Me.menuFileSave.Size = New System.Drawing.Size(215, 22)
        Me.menuFileSave.Text = "保存する(&S)"
        '
        'menuFileSaveNonSpace
        '
        Me.menuFileSaveNonSpace.CheckOnClick = True
        Me.menuFileSaveNonSpace.Name = "menuFileSaveNonSpace"
        Me.menuFileSaveNonSpace.Size = New System.Drawing.Size(215, 22)
        Me.menuFileSaveNonSpace.Text = "空白行は保存しない(&s)"
        Me.menuFileSaveNonSpace.ToolTipText = "Hexファイルに保存するさいに、プログラムされていない行は省略します。"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(212, 6)
        '
        'menuFilePrint
        '
        Me.menuFilePrint.Name = "menuFilePrint"
        Me.menuFilePrint.Size = New System.Drawing.Size(215, 22)
        Me.menuFilePrint.Text = "画面の印刷(&P)"
        '
        'ToolStripSeparatorPrint
        '
        Me.ToolStripSeparatorPrint.Name = "ToolStripSeparatorPrint"
        Me.ToolStripSeparatorPrint.Size = New System.Drawing.Size(212, 6)
        '
        'menuFileMru
        '
        Me.menuFileMru.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFileMruList_1, Me.menuFileMruList_2, Me.menuFileMruList_3, Me.menuFileMruList_4, Me.menuFileMruList_5, Me.menuFileMruListClear})
        Me.menuFileMru.Name = "menuFileMru"
        Me.menuFileMru.Size = New System.Drawing.Size(215, 22)
        Me.menuFileMru.Text = "最近使ったファイル(&R)"
        '
        'menuFileMruList_1
        '
        Me.menuFileMruList_1.Name = "menuFileMruList_1"
        Me.menuFileMruList_1.Size = New System.Drawing.Size(196, 22)
        Me.menuFileMruList_1.Text = "1"
        '
        'menuFileMruList_2
        '
        Me.menuFileMruList_2.Name = "menuFileMruList_2"
        Me.menuFileMruList_2.Size = New System.Drawing.Size(196, 22)
        Me.menuFileMruList_2.Text = "2"
        '
        'menuFileMruList_3
        '
        Me.menuFileMruList_3.Name = "menuFileMruList_3"
        Me.menuFileMruList_3.Size = New System.Drawing.Size(196, 22)
        Me.menuFileMruList_3.Text = "3"
        '
        'menuFileMruList_4
        '
        Me.menuFileMruList_4.Name = "menuFileMruList_4"
        Me.menuFileMruList_4.Size = New System.Drawing.Size(196, 22)
        Me.menuFileMruList_4.Text = "4"
        '
        'menuFileMruList_5
        '
        Me.menuFileMruList_5.Name = "menuFileMruList_5"
        Me.menuFileMruList_5.Size = New System.Drawing.Size(196, 22)
        Me.menuFileMruList_5.Text = "5"
        '
        'menuFileMruListClear
        '
        Me.menuFileMruListClear.Name = "menuFileMruListClear"
        Me.menuFileMruListClear.Size = New System.Drawing.Size(196, 22)
        Me.menuFileMruListClear.Text = "ファイル履歴をクリアする(&C)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(212, 6)
        '
        'menuFileQuit
        '
        Me.menuFileQuit.Name = "menuFileQuit"
        Me.menuFileQuit.Size = New System.Drawing.Size(215, 22)
        Me.menuFileQuit.Text = "設定を保存せずに終了する(&Q)"
        Me.menuFileQuit.ToolTipText = "起動直後の状態で次回も起動します。"
        '
        'menuFileExit
        '
        Me.menuFileExit.Name = "menuFileExit"
        Me.menuFileExit.Size = New System.Drawing.Size(215, 22)
        Me.menuFileExit.Text = "終了(&X)"
        '
        'menuEdit
        '
        Me.menuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEditBuffer, Me.ToolStripSeparator8, Me.menuEditCopy, Me.menuEditPaste, Me.ToolStripSeparatorPaste, Me.menuEditSearch, Me.menuEditReplace})
        Me.menuEdit.Name = "menuEdit"
        Me.menuEdit.Size = New System.Drawing.Size(56, 20)
        Me.menuEdit.Text = "編集(&E)"
        '
        'menuEditBuffer
        '
        Me.menuEditBuffer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEditBufferClear, Me.ToolStripSeparatorBuffer, Me.menuEditRandomize, Me.menuEdit55, Me.menuEditAA})
        Me.menuEditBuffer.Image = My.Resources.Resources.Buffer
        Me.menuEditBuffer.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEditBuffer.Name = "menuEditBuffer"
        Me.menuEditBuffer.Size = New System.Drawing.Size(190, 22)
        Me.menuEditBuffer.Text = "バッファ(&B)"
        '
        'menuEditBufferClear
        '
        Me.menuEditBufferClear.Image = My.Resources.Resources.Clear16
        Me.menuEditBufferClear.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEditBufferClear.Name = "menuEditBufferClear"
        Me.menuEditBufferClear.Size = New System.Drawing.Size(208, 22)
        Me.menuEditBufferClear.Text = "バッファの内容をクリアする(&C)"
        '
        'ToolStripSeparatorBuffer
        '
        Me.ToolStripSeparatorBuffer.Name = "ToolStripSeparatorBuffer"
        Me.ToolStripSeparatorBuffer.Size = New System.Drawing.Size(205, 6)
        '
        'menuEditRandomize
        '
        Me.menuEditRandomize.Image = My.Resources.Resources.Rnd
        Me.menuEditRandomize.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEditRandomize.Name = "menuEditRandomize"
        Me.menuEditRandomize.Size = New System.Drawing.Size(208, 22)
        Me.menuEditRandomize.Text = "乱数で埋める(&R)"
        '
        'menuEdit55
        '
        Me.menuEdit55.Image = My.Resources.Resources.gogoh
        Me.menuEdit55.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEdit55.Name = "menuEdit55"
        Me.menuEdit55.Size = New System.Drawing.Size(208, 22)
        Me.menuEdit55.Text = "‘55h’のパターンで埋める(&5)"
        '
        'menuEditAA
        '
        Me.menuEditAA.Image = CType(resources.GetObject("menuEditAA.Image"), System.Drawing.Image)
        Me.menuEditAA.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEditAA.Name = "menuEditAA"
        Me.menuEditAA.Size = New System.Drawing.Size(208, 22)
        Me.menuEditAA.Text = "‘AAh’のパターンで埋める(&A)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(187, 6)
        '
        'menuEditCopy
        '
        Me.menuEditCopy.Enabled = False
        Me.menuEditCopy.Image = My.Resources.Resources.Copy16
        Me.menuEditCopy.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEditCopy.Name = "menuEditCopy"
        Me.menuEditCopy.Size = New System.Drawing.Size(190, 22)
        Me.menuEditCopy.Text = "コピー(&C)"
        '
        'menuEditPaste
        '
        Me.menuEditPaste.Enabled = False
        Me.menuEditPaste.Image = My.Resources.Resources.Paste16
        Me.menuEditPaste.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEditPaste.Name = "menuEditPaste"
        Me.menuEditPaste.Size = New System.Drawing.Size(190, 22)
        Me.menuEditPaste.Text = "貼り付け(&P)"
        '
        'ToolStripSeparatorPaste
        '
        Me.ToolStripSeparatorPaste.Name = "ToolStripSeparatorPaste"
        Me.ToolStripSeparatorPaste.Size = New System.Drawing.Size(187, 6)
        '
        'menuEditSearch
        '
        Me.menuEditSearch.Image = My.Resources.Resources.Search
        Me.menuEditSearch.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEditSearch.Name = "menuEditSearch"
        Me.menuEditSearch.Size = New System.Drawing.Size(190, 22)
        Me.menuEditSearch.Text = "セル内のデータの検索(&S)"
        '
        'menuEditReplace
        '
        Me.menuEditReplace.Image = My.Resources.Resources.Replace
        Me.menuEditReplace.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuEditReplace.Name = "menuEditReplace"
        Me.menuEditReplace.Size = New System.Drawing.Size(190, 22)
        Me.menuEditReplace.Text = "セル内のデータの置換(&R)"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
    End Sub
End Class
End Namespace
