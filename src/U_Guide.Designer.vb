Namespace PICProg4U
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class U_Guide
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(U_Guide))
        Me.SplitContainer = New System.Windows.Forms.SplitContainer
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabIdx = New System.Windows.Forms.TabPage
        Me.TreeView = New System.Windows.Forms.TreeView
        Me.SplitContainerR = New System.Windows.Forms.SplitContainer
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.SplitContainerRL = New System.Windows.Forms.SplitContainer
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ButtonLast = New System.Windows.Forms.ToolStripButton
        Me.ButtonPrev = New System.Windows.Forms.ToolStripButton
        Me.ButtonNext = New System.Windows.Forms.ToolStripButton
        Me.ButtonFirst = New System.Windows.Forms.ToolStripButton
        Me.Desc = New System.Windows.Forms.RichTextBox
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabIdx.SuspendLayout()
        Me.SplitContainerR.Panel1.SuspendLayout()
        Me.SplitContainerR.Panel2.SuspendLayout()
        Me.SplitContainerR.SuspendLayout()
        Me.SplitContainerRL.Panel1.SuspendLayout()
        Me.SplitContainerRL.Panel2.SuspendLayout()
        Me.SplitContainerRL.SuspendLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer
        '
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.TabControl)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.SplitContainerR)
        Me.SplitContainer.Size = New System.Drawing.Size(622, 449)
        Me.SplitContainer.SplitterDistance = 207
        Me.SplitContainer.TabIndex = 1
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabIdx)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(207, 449)
        Me.TabControl.TabIndex = 0
        '
        'TabIdx
        '
        Me.TabIdx.Controls.Add(Me.TreeView)
        Me.TabIdx.Location = New System.Drawing.Point(4, 22)
        Me.TabIdx.Name = "TabIdx"
        Me.TabIdx.Padding = New System.Windows.Forms.Padding(3)
        Me.TabIdx.Size = New System.Drawing.Size(199, 423)
        Me.TabIdx.TabIndex = 0
        Me.TabIdx.Text = "目次"
        Me.TabIdx.UseVisualStyleBackColor = True
        '
        'TreeView
        '
        Me.TreeView.BackColor = System.Drawing.Color.MintCream
        Me.TreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView.Location = New System.Drawing.Point(3, 3)
        Me.TreeView.Name = "TreeView"
        Me.TreeView.Size = New System.Drawing.Size(193, 417)
        Me.TreeView.TabIndex = 0
        '
        'SplitContainerR
        '
        Me.SplitContainerR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerR.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerR.Name = "SplitContainerR"
        Me.SplitContainerR.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerR.Panel1
        '
        Me.SplitContainerR.Panel1.BackColor = System.Drawing.Color.LemonChiffon
        Me.SplitContainerR.Panel1.Controls.Add(Me.LabelTitle)
        '
        'SplitContainerR.Panel2
        '
        Me.SplitContainerR.Panel2.AutoScroll = True
        Me.SplitContainerR.Panel2.Controls.Add(Me.SplitContainerRL)
        Me.SplitContainerR.Size = New System.Drawing.Size(411, 449)
        Me.SplitContainerR.SplitterDistance = 224
        Me.SplitContainerR.TabIndex = 0
        '
        'LabelTitle
        '
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.ForestGreen
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.MaximumSize = New System.Drawing.Size(0, 50)
        Me.LabelTitle.MinimumSize = New System.Drawing.Size(0, 50)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Padding = New System.Windows.Forms.Padding(10)
        Me.LabelTitle.Size = New System.Drawing.Size(411, 50)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "PICProg4U ― 使用説明書"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainerRL
        '
        Me.SplitContainerRL.BackColor = System.Drawing.Color.PaleTurquoise
        Me.SplitContainerRL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerRL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerRL.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerRL.Name = "SplitContainerRL"
        Me.SplitContainerRL.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerRL.Panel1
        '
        Me.SplitContainerRL.Panel1.AutoScroll = True
        Me.SplitContainerRL.Panel1.Controls.Add(Me.PictureBox)
        '
        'SplitContainerRL.Panel2
        '
        Me.SplitContainerRL.Panel2.AutoScroll = True
        Me.SplitContainerRL.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainerRL.Panel2.Controls.Add(Me.Desc)
        Me.SplitContainerRL.Size = New System.Drawing.Size(411, 221)
        Me.SplitContainerRL.SplitterDistance = 112
        Me.SplitContainerRL.TabIndex = 0
        '
        'PictureBox
        '
        Me.PictureBox.Location = New System.Drawing.Point(1, 4)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(397, 152)
        Me.PictureBox.TabIndex = 0
        Me.PictureBox.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonLast, Me.ButtonPrev, Me.ButtonNext, Me.ButtonFirst})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 78)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(409, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ButtonLast
        '
        Me.ButtonLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonLast.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonLast.Image = CType(resources.GetObject("ButtonLast.Image"), System.Drawing.Image)
        Me.ButtonLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonLast.Name = "ButtonLast"
        Me.ButtonLast.Size = New System.Drawing.Size(33, 22)
        Me.ButtonLast.Text = "最後"
        '
        'ButtonPrev
        '
        Me.ButtonPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonPrev.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPrev.Image = CType(resources.GetObject("ButtonPrev.Image"), System.Drawing.Image)
        Me.ButtonPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonPrev.Name = "ButtonPrev"
        Me.ButtonPrev.Size = New System.Drawing.Size(30, 22)
        Me.ButtonPrev.Text = "戻る"
        '
        'ButtonNext
        '
        Me.ButtonNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonNext.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonNext.Image = CType(resources.GetObject("ButtonNext.Image"), System.Drawing.Image)
        Me.ButtonNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(31, 22)
        Me.ButtonNext.Text = "次へ"
        '
        'ButtonFirst
        '
        Me.ButtonFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ButtonFirst.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonFirst.Image = CType(resources.GetObject("ButtonFirst.Image"), System.Drawing.Image)
        Me.ButtonFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonFirst.Name = "ButtonFirst"
        Me.ButtonFirst.Size = New System.Drawing.Size(33, 22)
        Me.ButtonFirst.Text = "先頭"
        '
        'Desc
        '
        Me.Desc.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Desc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Desc.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Desc.Location = New System.Drawing.Point(0, 0)
        Me.Desc.Name = "Desc"
        Me.Desc.Size = New System.Drawing.Size(409, 103)
        Me.Desc.TabIndex = 0
        Me.Desc.Text = ""
        '
        'U_Guide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(622, 449)
        Me.Controls.Add(Me.SplitContainer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "U_Guide"
        Me.Text = "使用説明書"
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.TabIdx.ResumeLayout(False)
        Me.SplitContainerR.Panel1.ResumeLayout(False)
        Me.SplitContainerR.Panel2.ResumeLayout(False)
        Me.SplitContainerR.ResumeLayout(False)
        Me.SplitContainerRL.Panel1.ResumeLayout(False)
        Me.SplitContainerRL.Panel2.ResumeLayout(False)
        Me.SplitContainerRL.Panel2.PerformLayout()
        Me.SplitContainerRL.ResumeLayout(False)
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabIdx As System.Windows.Forms.TabPage
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainerR As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainerRL As System.Windows.Forms.SplitContainer
    Friend WithEvents Desc As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonLast As System.Windows.Forms.ToolStripButton
End Class
End Namespace
