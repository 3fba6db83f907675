Namespace PICProg4U
    Partial Class Main
        Inherits System.Windows.Forms.Form

        Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents Label13 As System.Windows.Forms.Label
        Friend WithEvents PanelDB0 As System.Windows.Forms.Panel
        Friend WithEvents PanelDB7 As System.Windows.Forms.Panel
        Friend WithEvents PanelDB6 As System.Windows.Forms.Panel
        Friend WithEvents PanelDB5 As System.Windows.Forms.Panel
        Friend WithEvents PanelDB4 As System.Windows.Forms.Panel
        Friend WithEvents PanelDB3 As System.Windows.Forms.Panel
        Friend WithEvents PanelDB2 As System.Windows.Forms.Panel
        Friend WithEvents PanelDB1 As System.Windows.Forms.Panel
        Friend WithEvents Label17 As System.Windows.Forms.Label
        Friend WithEvents Label14 As System.Windows.Forms.Label
        Friend WithEvents MenuSettingsBBProg As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSettingsLVP As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSettingsHVP As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSettingsLVPuser As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents GroupBoxRCD As System.Windows.Forms.GroupBox
        Friend WithEvents btnRCDajst As System.Windows.Forms.Button
        Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
        Friend WithEvents btnDefaulOption As System.Windows.Forms.Button
        Friend WithEvents menuSettingspicburn As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSettingsHVPuser As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSettingsPICPgm As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSettingsSaveOption As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents btn24DefaultOption As System.Windows.Forms.Button
        Friend WithEvents Option24ColoredCell As System.Windows.Forms.CheckBox
        Friend WithEvents Option24EraseBeforeWrite As System.Windows.Forms.CheckBox
        Friend WithEvents LabelBG As System.Windows.Forms.Label
        Friend WithEvents LabelCAL As System.Windows.Forms.Label
        Friend WithEvents TabFTDI As System.Windows.Forms.TabPage
        Friend WithEvents ListBoxFTDI As System.Windows.Forms.ListBox
        Friend WithEvents LBFTName As System.Windows.Forms.Label
        Friend WithEvents btnSearch As System.Windows.Forms.Button
        Friend WithEvents LBFTDEviceInfo As System.Windows.Forms.Label
        Friend WithEvents Option24VerifyAfterWrite As System.Windows.Forms.CheckBox
        Friend WithEvents PanelGSLayout As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PanelGSL As System.Windows.Forms.Panel
        Friend WithEvents PanelGSR As System.Windows.Forms.Panel
        Friend WithEvents PanelGSCFG As System.Windows.Forms.Panel
        Friend WithEvents ButtonExLoad As System.Windows.Forms.Button
        Friend WithEvents CheckBoxRestoreDiag As System.Windows.Forms.CheckBox
        Friend WithEvents ButtonExSanity As System.Windows.Forms.Button
        Friend WithEvents ButtonResetPE As System.Windows.Forms.Button
        Friend WithEvents menuPIC24FK As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents PIC24FKfamily As System.Windows.Forms.ToolStripComboBox
        Friend WithEvents txtCfg9H As System.Windows.Forms.TextBox
        Friend WithEvents txtCfg9L As System.Windows.Forms.TextBox
        Friend WithEvents LbConfig9 As System.Windows.Forms.Label
        Friend WithEvents menuPIC18FK As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents PIC18FKfamily As System.Windows.Forms.ToolStripComboBox
        Friend WithEvents ToolTipTest As System.Windows.Forms.ToolTip
        Friend WithEvents LabelTest As System.Windows.Forms.Label
        Friend WithEvents LabelChipErase As System.Windows.Forms.Label
        Friend WithEvents CMS_Erase As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents cmenuEraseChip As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents cmenuEraseOption As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents CheckBoxMCLR As System.Windows.Forms.CheckBox
    End Class
End Namespace
