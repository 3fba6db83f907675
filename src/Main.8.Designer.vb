Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents menuToolBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuOneButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents menuShowAscii As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuShowHexFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Hex As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuHideHexFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHexFileSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHexFileCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramExecutive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileSaveNonSpace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileMru As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileMruListClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileMruList_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileMruList_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileMruList_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileMruList_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileMruList_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPIC10F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC10Ffamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuPIC12C As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC12Cfamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuPIC12F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC12Ffamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuPIC16F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC16Ffamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuPIC18F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC18Ffamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuPIC18FJ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC18FJfamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuPIC24FJ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC24FJfamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuPIC24H As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menudsPIC30F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dsPIC30Ffamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menudsPIC33F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dsPIC33Ffamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuDeviceMru As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDeviceMruList_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDeviceMruList_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDeviceMruList_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDeviceMruList_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDeviceMruList_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDeviceMruListClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LBCOMPortList As System.Windows.Forms.Label

End Class
End Namespace
