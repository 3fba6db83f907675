Namespace PICProg4U
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Search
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Search))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonReplace = New System.Windows.Forms.ToolStripButton()
        Me.LabelSearch = New System.Windows.Forms.Label()
        Me.LabelReplace = New System.Windows.Forms.Label()
        Me.ButtonSearchNext = New System.Windows.Forms.Button()
        Me.ButtonReplace = New System.Windows.Forms.Button()
        Me.ButtonSearchAll = New System.Windows.Forms.Button()
        Me.ButtonReplaceAll = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxReplace = New System.Windows.Forms.TextBox()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusHit = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusReplaced = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSearch, Me.ToolStripSeparator1, Me.ToolStripButtonReplace})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(220, 25)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'ToolStripButtonSearch
        '
        Me.ToolStripButtonSearch.BackColor = System.Drawing.Color.RoyalBlue
        Me.ToolStripButtonSearch.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripButtonSearch.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonSearch.Image = My.Resources.Resources.Search
        Me.ToolStripButtonSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSearch.Name = "ToolStripButtonSearch"
        Me.ToolStripButtonSearch.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripButtonSearch.Text = "データの検索"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonReplace
        '
        Me.ToolStripButtonReplace.BackColor = System.Drawing.Color.Gainsboro
        Me.ToolStripButtonReplace.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripButtonReplace.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonReplace.Image = My.Resources.Resources.Replace
        Me.ToolStripButtonReplace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonReplace.Name = "ToolStripButtonReplace"
        Me.ToolStripButtonReplace.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripButtonReplace.Text = "データの置換"
        '
        'LabelSearch
        '
        Me.LabelSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSearch.AutoSize = True
        Me.LabelSearch.Location = New System.Drawing.Point(3, 8)
        Me.LabelSearch.Name = "LabelSearch"
        Me.LabelSearch.Size = New System.Drawing.Size(82, 12)
        Me.LabelSearch.TabIndex = 1
        Me.LabelSearch.Text = "検索するデータ："
        Me.ToolTip.SetToolTip(Me.LabelSearch, "１６進数で入力します。")
        '
        'LabelReplace
        '
        Me.LabelReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelReplace.AutoSize = True
        Me.LabelReplace.Location = New System.Drawing.Point(103, 8)
        Me.LabelReplace.Name = "LabelReplace"
        Me.LabelReplace.Size = New System.Drawing.Size(82, 12)
        Me.LabelReplace.TabIndex = 3
        Me.LabelReplace.Text = "置換するデータ："
        Me.ToolTip.SetToolTip(Me.LabelReplace, "１６進数で入力します。")
        '
        'ButtonSearchNext
        '
        Me.ButtonSearchNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSearchNext.Location = New System.Drawing.Point(3, 53)
        Me.ButtonSearchNext.Name = "ButtonSearchNext"
        Me.ButtonSearchNext.Size = New System.Drawing.Size(94, 24)
        Me.ButtonSearchNext.TabIndex = 5
        Me.ButtonSearchNext.Text = "次を検索(S)"
        Me.ButtonSearchNext.UseVisualStyleBackColor = True
        '
        'ButtonReplace
        '
        Me.ButtonReplace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonReplace.Location = New System.Drawing.Point(103, 53)
        Me.ButtonReplace.Name = "ButtonReplace"
        Me.ButtonReplace.Size = New System.Drawing.Size(94, 24)
        Me.ButtonReplace.TabIndex = 6
        Me.ButtonReplace.Text = "置換(R)"
        Me.ButtonReplace.UseVisualStyleBackColor = True
        '
        'ButtonSearchAll
        '
        Me.ButtonSearchAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSearchAll.Location = New System.Drawing.Point(3, 83)
        Me.ButtonSearchAll.Name = "ButtonSearchAll"
        Me.ButtonSearchAll.Size = New System.Drawing.Size(94, 24)
        Me.ButtonSearchAll.TabIndex = 7
        Me.ButtonSearchAll.Text = "すべて検索(F)"
        Me.ButtonSearchAll.UseVisualStyleBackColor = True
        '
        'ButtonReplaceAll
        '
        Me.ButtonReplaceAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonReplaceAll.Location = New System.Drawing.Point(103, 83)
        Me.ButtonReplaceAll.Name = "ButtonReplaceAll"
        Me.ButtonReplaceAll.Size = New System.Drawing.Size(94, 24)
        Me.ButtonReplaceAll.TabIndex = 8
        Me.ButtonReplaceAll.Text = "すべて置換(A)"
        Me.ButtonReplaceAll.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxReplace, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonReplaceAll, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelSearch, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonSearchAll, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelReplace, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonReplace, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonSearchNext, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSearch, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 34)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 110)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'TextBoxReplace
        '
        Me.TextBoxReplace.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxReplace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxReplace.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxReplace.Location = New System.Drawing.Point(103, 23)
        Me.TextBoxReplace.Name = "TextBoxReplace"
        Me.TextBoxReplace.Size = New System.Drawing.Size(94, 22)
        Me.TextBoxReplace.TabIndex = 10
        Me.ToolTip.SetToolTip(Me.TextBoxReplace, "新規にデータを入力すると先頭のセルから置換します。")
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxSearch.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSearch.Location = New System.Drawing.Point(3, 23)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(94, 22)
        Me.TextBoxSearch.TabIndex = 9
        Me.ToolTip.SetToolTip(Me.TextBoxSearch, "新規にデータを入力すると先頭のセルから検索します。")
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusHit, Me.StatusReplaced})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 143)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(220, 27)
        Me.StatusStrip.TabIndex = 10
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'StatusHit
        '
        Me.StatusHit.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusHit.Name = "StatusHit"
        Me.StatusHit.Size = New System.Drawing.Size(48, 22)
        Me.StatusHit.Text = "発見："
        '
        'StatusReplaced
        '
        Me.StatusReplaced.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusReplaced.Name = "StatusReplaced"
        Me.StatusReplaced.Size = New System.Drawing.Size(48, 22)
        Me.StatusReplaced.Text = "置換："
        '
        'Search
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(220, 170)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(236, 208)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(236, 208)
        Me.Name = "Search"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "検索と置換"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonReplace As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelSearch As System.Windows.Forms.Label
    Friend WithEvents LabelReplace As System.Windows.Forms.Label
    Friend WithEvents ButtonSearchNext As System.Windows.Forms.Button
    Friend WithEvents ButtonReplace As System.Windows.Forms.Button
    Friend WithEvents ButtonSearchAll As System.Windows.Forms.Button
    Friend WithEvents ButtonReplaceAll As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxReplace As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusHit As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusReplaced As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
End Namespace
