Namespace PICProg4U
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogTestMem
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.DataGridTest = New System.Windows.Forms.DataGridView
        Me.ButtonRead = New System.Windows.Forms.Button
        Me.ButtonWrite = New System.Windows.Forms.Button
        Me.ButtonErase = New System.Windows.Forms.Button
        Me.ButtonVerify = New System.Windows.Forms.Button
        Me.ButtonAppID = New System.Windows.Forms.Button
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.LabelInfo = New System.Windows.Forms.Label
        CType(Me.DataGridTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(210, 198)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "閉じる"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'DataGridTest
        '
        Me.DataGridTest.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridTest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridTest.ColumnHeadersVisible = False
        Me.DataGridTest.Location = New System.Drawing.Point(12, 12)
        Me.DataGridTest.MultiSelect = False
        Me.DataGridTest.Name = "DataGridTest"
        Me.DataGridTest.RowHeadersVisible = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridTest.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridTest.RowTemplate.Height = 21
        Me.DataGridTest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridTest.Size = New System.Drawing.Size(273, 150)
        Me.DataGridTest.TabIndex = 3
        '
        'ButtonRead
        '
        Me.ButtonRead.Location = New System.Drawing.Point(12, 169)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRead.TabIndex = 4
        Me.ButtonRead.Text = "読み取る"
        Me.ButtonRead.UseVisualStyleBackColor = True
        '
        'ButtonWrite
        '
        Me.ButtonWrite.Location = New System.Drawing.Point(111, 169)
        Me.ButtonWrite.Name = "ButtonWrite"
        Me.ButtonWrite.Size = New System.Drawing.Size(75, 23)
        Me.ButtonWrite.TabIndex = 5
        Me.ButtonWrite.Text = "書き込む"
        Me.ButtonWrite.UseVisualStyleBackColor = True
        '
        'ButtonErase
        '
        Me.ButtonErase.Location = New System.Drawing.Point(12, 198)
        Me.ButtonErase.Name = "ButtonErase"
        Me.ButtonErase.Size = New System.Drawing.Size(75, 23)
        Me.ButtonErase.TabIndex = 6
        Me.ButtonErase.Text = "消去する"
        Me.ButtonErase.UseVisualStyleBackColor = True
        '
        'ButtonVerify
        '
        Me.ButtonVerify.Location = New System.Drawing.Point(210, 169)
        Me.ButtonVerify.Name = "ButtonVerify"
        Me.ButtonVerify.Size = New System.Drawing.Size(75, 23)
        Me.ButtonVerify.TabIndex = 7
        Me.ButtonVerify.Text = "照合する"
        Me.ButtonVerify.UseVisualStyleBackColor = True
        '
        'ButtonAppID
        '
        Me.ButtonAppID.Location = New System.Drawing.Point(111, 198)
        Me.ButtonAppID.Name = "ButtonAppID"
        Me.ButtonAppID.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAppID.TabIndex = 8
        Me.ButtonAppID.Text = "IDチェック"
        Me.ButtonAppID.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(13, 228)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(272, 17)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar.TabIndex = 9
        '
        'LabelInfo
        '
        Me.LabelInfo.AutoSize = True
        Me.LabelInfo.Location = New System.Drawing.Point(12, 249)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(0, 12)
        Me.LabelInfo.TabIndex = 10
        '
        'DialogTestMem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 270)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.ButtonAppID)
        Me.Controls.Add(Me.ButtonVerify)
        Me.Controls.Add(Me.ButtonErase)
        Me.Controls.Add(Me.ButtonWrite)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.DataGridTest)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogTestMem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test Memory"
        CType(Me.DataGridTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents DataGridTest As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonRead As System.Windows.Forms.Button
    Friend WithEvents ButtonWrite As System.Windows.Forms.Button
    Friend WithEvents ButtonErase As System.Windows.Forms.Button
    Friend WithEvents ButtonVerify As System.Windows.Forms.Button
    Friend WithEvents ButtonAppID As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelInfo As System.Windows.Forms.Label

End Class
End Namespace
