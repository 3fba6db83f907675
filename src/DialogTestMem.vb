' Shows a block of device memory as a hex grid and lets the user read or write the programming
' executive from a dialog. テストメモリ表示更新 fills the grid through the shared メモリ表示 only for core 24
' devices, taking bytes from the shared TestMemData buffer. The read and write buttons call shared
' routines and then copy Info into LabelInfo. Closing the form, by its button or otherwise,
' re-enables the Main form.
Namespace PICProg4U
Public Class DialogTestMem

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TestMem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub テストメモリ表示更新()
        ' Other cores leave the title and the grid as they were.
        If Device.Core = 24 Then
            Me.Text = "Executive Memory"
            メモリ表示(DataGridTest, &H800000, 184, 8, 3, 4, 6)
        End If
    End Sub

    ''' <summary>
    ''' Fills Grid with TestMemData counted from zero: Rows rows of four words from StartAddress,
    ''' AddressStep apart. Each word takes Stride bytes and shows the first Shown of them, last byte
    ''' first. The executive view (Shown 3, Stride 4) shows bytes 12 34 56 78 as "563412".
    ''' </summary>
    Public Shared Sub メモリ表示(ByVal Grid As DataGridView, ByVal StartAddress As Integer, ByVal Rows As Integer, ByVal AddressStep As Integer, ByVal Shown As Integer, ByVal Stride As Integer, ByVal AddressDigits As Integer)
        ' Starts at zero and keeps counting across every row, so the executive view reads 184 rows
        ' × 4 words × 4 bytes = 2944 bytes, indices 0 to 2943.
        Dim 連続番号 As Integer
        Dim 文字列 As String

        With Grid
            ' Hiding the grid while it is rebuilt keeps it from being drawn part-filled.
            .Visible = False
            .ColumnCount = 5
            .RowCount = Rows
            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).Width = 50
            Next
            For i As Integer = 1 To .ColumnCount - 1
                .Columns(i).CellTemplate.Style.ForeColor = Color.White
                ' Limits editing to the hex digits of the shown bytes, which is six characters in
                ' the executive view.
                CType(.Columns(i), DataGridViewTextBoxColumn).MaxInputLength = Shown * 2
            Next
            .Columns(0).CellTemplate.Style.BackColor = Color.LemonChiffon
            .Rows.Clear()
            Dim Address As String
            For i As Integer = 0 To Rows - 1
                ' Rows step by AddressStep for four words, so the executive's row 1 reads
                ' "800008".
                Address = Dec2Hex(i * AddressStep + StartAddress, AddressDigits)
                Dim V(4) As String
                For j As Integer = 0 To 3
                    文字列 = ""
                    For k As Integer = 0 To Shown - 1
                        ' An empty conversion prepends "FFFFFF", and the later Mid keeps only the
                        ' leftmost Shown*2 characters, so if the third byte fails the word shows
                        ' "FFFFFF".
                        If Dec2Hex(TestMemData(連続番号), 2) = "" Then
                            文字列 = "FFFFFF" & 文字列
                        ElseIf Dec2Hex(TestMemData(連続番号), 2) <> "" Then
                            文字列 = Dec2Hex(TestMemData(連続番号), 2) & 文字列
                        End If
                        連続番号 += 1
                    Next
                    文字列 = Mid(文字列, 1, Shown * 2)
                    V(j) = 文字列
                    連続番号 += Stride - Shown
                Next
                .Rows.Add(Address, V(0), V(1), V(2), V(3))
            Next
            .ClearSelection()
            ' Lets pending window messages run before the grid is shown again.
            System.Windows.Forms.Application.DoEvents()
            .Visible = True
        End With
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
        ' Runs after Close, and the FormClosed handler also sets it, so Main is re-enabled either
        ' way.
        My.Forms.Main.Enabled = True
    End Sub

    ''' <summary>
    ''' Covers closes that do not go through ButtonClose, such as the title bar.
    ''' </summary>
    Private Sub TestMem_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        My.Forms.Main.Enabled = True
    End Sub

    Private Sub ButtonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRead.Click
        Read_Programming_Executive()
        ' Info is read only after the call returns, so the label shows the outcome of this read.
        LabelInfo.Text = Info
    End Sub

    Private Sub ButtonWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWrite.Click
        Write_Programming_Executive()
        LabelInfo.Text = Info
    End Sub
End Class
End Namespace
