Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main window as the program itself makes it (its default instance), and
''' answers the modal windows it opens, as a user would.
''' </summary>
Friend Module Program

    ''' <summary>The main window, made and shown once as My.MyApplication does, on its first page.</summary>
    Public Function MainWindow() As Main
        Dim Form As Main = My.MyProject.Forms.Main
        If Not Form.Visible Then Form.Show()
        Form.TabControl.SelectedIndex = 0
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>Types Text into Cell and ends the edit, as a user does.</summary>
    Public Sub TypeInto(ByVal Cell As DataGridViewCell, ByVal Text As String)
        Cell.DataGridView.CurrentCell = Cell
        Cell.DataGridView.BeginEdit(True)
        Cell.DataGridView.EditingControl.Text = Text
        Cell.DataGridView.EndEdit()
    End Sub

    ''' <summary>
    ''' Runs Action; every modal window it opens is answered by Answer (given the window, returns
    ''' True once it has closed it). Returns the texts of the message boxes that were shown.
    ''' </summary>
    Public Function WithDialogs(ByVal Action As Action, Optional ByVal Answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim Shown As New List(Of String)
        Dim Timer As New Timer With {.Interval = 50}
        AddHandler Timer.Tick, Sub()
                                   For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not Open.Modal Then Continue For
                                       If Open.GetType().Name = "MessageBoxForm" Then
                                           Shown.Add(CStr(Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open)))
                                           If Answer Is Nothing OrElse Not Answer(Open) Then Open.DialogResult = DialogResult.OK
                                       ElseIf Answer IsNot Nothing Then
                                           Answer(Open)
                                       End If
                                   Next
                               End Sub
        Timer.Start()
        Try
            Action()
        Finally
            Timer.Stop()
        End Try
        Return Shown
    End Function

    ''' <summary>
    ''' An answer for WithDialogs that types Path into a file dialog's file-name box and presses its
    ''' Open or Save button (Mono's file dialog is a form of its own); message boxes are left to WithDialogs.
    ''' </summary>
    Public Function FileAnswer(ByVal Path As String) As Func(Of Form, Boolean)
        Return Function(Dialog As Form)
                   If Dialog.GetType().Name = "MessageBoxForm" Then Return False
                   Dim Boxes As New List(Of ComboBox)
                   Dim Walk As Action(Of Control) = Sub(Parent As Control)
                                                        For Each Child As Control In Parent.Controls
                                                            If Child.GetType() Is GetType(ComboBox) Then Boxes.Add(CType(Child, ComboBox))
                                                            Walk(Child)
                                                        Next
                                                    End Sub
                   Walk(Dialog)
                   Boxes.First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = Path
                   CType(Dialog.AcceptButton, Button).PerformClick()
                   Return True
               End Function
    End Function

End Module
