<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上書き保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼り付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.切り取りToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.変換ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.英語ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.進数ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.進数ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.進数ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.戻すToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.書式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.フォントFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.カラーCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.計算AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 26)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(622, 237)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.編集ToolStripMenuItem, Me.変換ToolStripMenuItem, Me.書式ToolStripMenuItem, Me.計算AToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(622, 26)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(289, 257)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(10, 10)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = ""
        Me.RichTextBox2.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 240)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(622, 23)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(136, 18)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.開くToolStripMenuItem, Me.保存ToolStripMenuItem, Me.上書き保存ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Image = My.Resources.Resources.Save
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        '新規作成ToolStripMenuItem
        '
        Me.新規作成ToolStripMenuItem.Name = "新規作成ToolStripMenuItem"
        Me.新規作成ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.新規作成ToolStripMenuItem.Text = "新規作成(&N)"
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.開くToolStripMenuItem.Text = "開く(&O)"
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.保存ToolStripMenuItem.Text = "名前を付けて保存(&A)"
        '
        '上書き保存ToolStripMenuItem
        '
        Me.上書き保存ToolStripMenuItem.Name = "上書き保存ToolStripMenuItem"
        Me.上書き保存ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.上書き保存ToolStripMenuItem.Text = "上書き保存(&S)"
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.貼り付けToolStripMenuItem, Me.切り取りToolStripMenuItem, Me.コピーToolStripMenuItem})
        Me.編集ToolStripMenuItem.Image = My.Resources.Resources.NewDocument
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(79, 22)
        Me.編集ToolStripMenuItem.Text = "編集(&H)"
        '
        '貼り付けToolStripMenuItem
        '
        Me.貼り付けToolStripMenuItem.Name = "貼り付けToolStripMenuItem"
        Me.貼り付けToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.貼り付けToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.貼り付けToolStripMenuItem.Text = "貼り付け"
        '
        '切り取りToolStripMenuItem
        '
        Me.切り取りToolStripMenuItem.Name = "切り取りToolStripMenuItem"
        Me.切り取りToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.切り取りToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.切り取りToolStripMenuItem.Text = "切り取り"
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '変換ToolStripMenuItem
        '
        Me.変換ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.英語ToolStripMenuItem, Me.進数ToolStripMenuItem, Me.進数ToolStripMenuItem1, Me.進数ToolStripMenuItem2, Me.戻すToolStripMenuItem})
        Me.変換ToolStripMenuItem.Image = My.Resources.Resources.mini003
        Me.変換ToolStripMenuItem.Name = "変換ToolStripMenuItem"
        Me.変換ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.変換ToolStripMenuItem.Size = New System.Drawing.Size(78, 22)
        Me.変換ToolStripMenuItem.Text = "変換(&C)"
        '
        '英語ToolStripMenuItem
        '
        Me.英語ToolStripMenuItem.Name = "英語ToolStripMenuItem"
        Me.英語ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.英語ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.英語ToolStripMenuItem.Text = "ローマ字"
        '
        '進数ToolStripMenuItem
        '
        Me.進数ToolStripMenuItem.Name = "進数ToolStripMenuItem"
        Me.進数ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.進数ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.進数ToolStripMenuItem.Text = "２進数"
        '
        '進数ToolStripMenuItem1
        '
        Me.進数ToolStripMenuItem1.Name = "進数ToolStripMenuItem1"
        Me.進数ToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.進数ToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.進数ToolStripMenuItem1.Text = "８進数"
        '
        '進数ToolStripMenuItem2
        '
        Me.進数ToolStripMenuItem2.Name = "進数ToolStripMenuItem2"
        Me.進数ToolStripMenuItem2.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.進数ToolStripMenuItem2.Size = New System.Drawing.Size(171, 22)
        Me.進数ToolStripMenuItem2.Text = "１６進数"
        '
        '戻すToolStripMenuItem
        '
        Me.戻すToolStripMenuItem.Name = "戻すToolStripMenuItem"
        Me.戻すToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.戻すToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.戻すToolStripMenuItem.Text = "戻す"
        '
        '書式ToolStripMenuItem
        '
        Me.書式ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.フォントFToolStripMenuItem, Me.カラーCToolStripMenuItem})
        Me.書式ToolStripMenuItem.Image = My.Resources.Resources.c3_1
        Me.書式ToolStripMenuItem.Name = "書式ToolStripMenuItem"
        Me.書式ToolStripMenuItem.Size = New System.Drawing.Size(78, 22)
        Me.書式ToolStripMenuItem.Text = "表示(&S)"
        '
        'フォントFToolStripMenuItem
        '
        Me.フォントFToolStripMenuItem.Name = "フォントFToolStripMenuItem"
        Me.フォントFToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.フォントFToolStripMenuItem.Text = "フォント(&F)"
        '
        'カラーCToolStripMenuItem
        '
        Me.カラーCToolStripMenuItem.Name = "カラーCToolStripMenuItem"
        Me.カラーCToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.カラーCToolStripMenuItem.Text = "カラー(&C)"
        '
        '計算AToolStripMenuItem
        '
        Me.計算AToolStripMenuItem.Image = My.Resources.Resources.tnt01s
        Me.計算AToolStripMenuItem.Name = "計算AToolStripMenuItem"
        Me.計算AToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.計算AToolStripMenuItem.Size = New System.Drawing.Size(78, 22)
        Me.計算AToolStripMenuItem.Text = "計算(&A)"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(622, 263)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "真メモ帳"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 変換ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 英語ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 進数ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 進数ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 進数ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents 上書き保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼り付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 切り取りToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 戻すToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents 書式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents 計算AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents フォントFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents カラーCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
