<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NewButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SaveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ConfigMsgMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigLoopMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemDownButton = New System.Windows.Forms.ToolStripButton()
        Me.ItemUpButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteButton = New System.Windows.Forms.ToolStripButton()
        Me.ReEditButton = New System.Windows.Forms.ToolStripButton()
        Me.AddWaitButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewButton, Me.OpenButton, Me.SaveButton, Me.ToolStripSeparator1, Me.OptionButton, Me.ItemDownButton, Me.ItemUpButton, Me.DeleteButton, Me.ReEditButton, Me.AddWaitButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(624, 41)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("NewButton.Image"), System.Drawing.Image)
        Me.NewButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(60, 38)
        Me.NewButton.Text = "新規作成"
        Me.NewButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'OpenButton
        '
        Me.OpenButton.Image = CType(resources.GetObject("OpenButton.Image"), System.Drawing.Image)
        Me.OpenButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(36, 38)
        Me.OpenButton.Text = "開く"
        Me.OpenButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveButton
        '
        Me.SaveButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveMenu, Me.SaveAsMenu})
        Me.SaveButton.Image = CType(resources.GetObject("SaveButton.Image"), System.Drawing.Image)
        Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(45, 38)
        Me.SaveButton.Text = "保存"
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SaveButton.ToolTipText = "保存"
        '
        'SaveMenu
        '
        Me.SaveMenu.Name = "SaveMenu"
        Me.SaveMenu.Size = New System.Drawing.Size(172, 22)
        Me.SaveMenu.Text = "上書き保存"
        '
        'SaveAsMenu
        '
        Me.SaveAsMenu.Name = "SaveAsMenu"
        Me.SaveAsMenu.Size = New System.Drawing.Size(172, 22)
        Me.SaveAsMenu.Text = "名前をつけて保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 41)
        '
        'OptionButton
        '
        Me.OptionButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigMsgMenu, Me.ConfigLoopMenu})
        Me.OptionButton.Image = My.Resources.Resources.applications_16
        Me.OptionButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OptionButton.Name = "OptionButton"
        Me.OptionButton.Size = New System.Drawing.Size(81, 38)
        Me.OptionButton.Text = "オプション"
        Me.OptionButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.OptionButton.ToolTipText = "オプション"
        '
        'ConfigMsgMenu
        '
        Me.ConfigMsgMenu.CheckOnClick = True
        Me.ConfigMsgMenu.Name = "ConfigMsgMenu"
        Me.ConfigMsgMenu.Size = New System.Drawing.Size(263, 22)
        Me.ConfigMsgMenu.Text = "再生後、確認メッセージを表示(&D)"
        '
        'ConfigLoopMenu
        '
        Me.ConfigLoopMenu.CheckOnClick = True
        Me.ConfigLoopMenu.Name = "ConfigLoopMenu"
        Me.ConfigLoopMenu.Size = New System.Drawing.Size(263, 22)
        Me.ConfigLoopMenu.Text = "リストを無限ループする"
        '
        'ItemDownButton
        '
        Me.ItemDownButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ItemDownButton.Image = My.Resources.Resources.arrow_down_16
        Me.ItemDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItemDownButton.Name = "ItemDownButton"
        Me.ItemDownButton.Size = New System.Drawing.Size(36, 38)
        Me.ItemDownButton.Text = "下へ"
        Me.ItemDownButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ItemUpButton
        '
        Me.ItemUpButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ItemUpButton.Image = My.Resources.Resources.arrow_up_16
        Me.ItemUpButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItemUpButton.Name = "ItemUpButton"
        Me.ItemUpButton.Size = New System.Drawing.Size(36, 38)
        Me.ItemUpButton.Text = "上へ"
        Me.ItemUpButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ItemUpButton.ToolTipText = "修正"
        '
        'DeleteButton
        '
        Me.DeleteButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DeleteButton.Image = My.Resources.Resources.del_info
        Me.DeleteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(36, 38)
        Me.DeleteButton.Text = "削除"
        Me.DeleteButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ReEditButton
        '
        Me.ReEditButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ReEditButton.Image = My.Resources.Resources.usb
        Me.ReEditButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReEditButton.Name = "ReEditButton"
        Me.ReEditButton.Size = New System.Drawing.Size(36, 38)
        Me.ReEditButton.Text = "修正"
        Me.ReEditButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReEditButton.ToolTipText = "修正"
        '
        'AddWaitButton
        '
        Me.AddWaitButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.AddWaitButton.Image = My.Resources.Resources.TIME
        Me.AddWaitButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddWaitButton.Name = "AddWaitButton"
        Me.AddWaitButton.Size = New System.Drawing.Size(36, 38)
        Me.AddWaitButton.Text = "待機"
        Me.AddWaitButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "あやつリストファイル(*.aml)|*.aml"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "あやつリストファイル(*.aml)|*.aml"
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(347, 241)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "動作単体ファイル・待機"
        Me.ColumnHeader1.Width = 133
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "繰り返す回数(または待機秒)"
        Me.ColumnHeader2.Width = 152
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 41)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.WebBrowser1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(624, 241)
        Me.SplitContainer1.SplitterDistance = 273
        Me.SplitContainer1.TabIndex = 5
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(273, 241)
        Me.WebBrowser1.TabIndex = 0
        '
        'Form2
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 282)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.Text = "あやつリストファイルエディタ"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SaveMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ConfigMsgMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigLoopMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ReEditButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItemUpButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItemDownButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddWaitButton As System.Windows.Forms.ToolStripButton
End Class
