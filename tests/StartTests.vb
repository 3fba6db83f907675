''' <summary>
''' Checks that the main window opens with every 16F device listed, the code tab selected and Help
''' on the main menu strip.
''' </summary>
<Collection("Main window")>
Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsWithItsDeviceMenus()
        Dim Form As Main = MainWindow()
        Assert.Equal(Device.Group16F.Length, Form.PIC16Ffamily.Items.Count)
        Assert.Equal(Form.TabCode, Form.TabDevice.SelectedTab)
        Assert.Equal(ToolStripItemPlacement.Main, Form.menuHelp.Placement)
    End Sub

End Class
