<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YKMN00F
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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Text_kaku = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Labe_Memo = New System.Windows.Forms.Label
        Me.Button_Kanri = New System.Windows.Forms.Button
        Me.Button_Nitijyo = New System.Windows.Forms.Button
        Me.Button_Tyohyo = New System.Windows.Forms.Button
        Me.Button_Ksan = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button_Hokan = New System.Windows.Forms.Button
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.操作説明書ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.導入手順書ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1008, 55)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "賃　貸　管　理　シ　ス　テ　ム　体　験　版"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 681)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1008, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 17)
        Me.ToolStripProgressBar1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Text_kaku
        '
        Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kaku.Location = New System.Drawing.Point(955, 594)
        Me.Text_kaku.Name = "Text_kaku"
        Me.Text_kaku.Size = New System.Drawing.Size(50, 34)
        Me.Text_kaku.TabIndex = 0
        Me.Text_kaku.Text = "9"
        Me.Text_kaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(856, 594)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(102, 34)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = "選　択"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_Memo
        '
        Me.Labe_Memo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_Memo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Memo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Memo.Location = New System.Drawing.Point(0, 628)
        Me.Labe_Memo.Name = "Labe_Memo"
        Me.Labe_Memo.Size = New System.Drawing.Size(1006, 50)
        Me.Labe_Memo.TabIndex = 35
        '
        'Button_Kanri
        '
        Me.Button_Kanri.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Kanri.Location = New System.Drawing.Point(320, 116)
        Me.Button_Kanri.Name = "Button_Kanri"
        Me.Button_Kanri.Size = New System.Drawing.Size(360, 70)
        Me.Button_Kanri.TabIndex = 0
        Me.Button_Kanri.TabStop = False
        Me.Button_Kanri.Text = "　[ 1 ]  管理情報設定"
        Me.Button_Kanri.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Kanri.UseVisualStyleBackColor = True
        '
        'Button_Nitijyo
        '
        Me.Button_Nitijyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Nitijyo.Location = New System.Drawing.Point(320, 216)
        Me.Button_Nitijyo.Name = "Button_Nitijyo"
        Me.Button_Nitijyo.Size = New System.Drawing.Size(360, 70)
        Me.Button_Nitijyo.TabIndex = 0
        Me.Button_Nitijyo.TabStop = False
        Me.Button_Nitijyo.Text = "　[ 2 ]  日常業務"
        Me.Button_Nitijyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Nitijyo.UseVisualStyleBackColor = True
        '
        'Button_Tyohyo
        '
        Me.Button_Tyohyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Tyohyo.Location = New System.Drawing.Point(320, 316)
        Me.Button_Tyohyo.Name = "Button_Tyohyo"
        Me.Button_Tyohyo.Size = New System.Drawing.Size(360, 70)
        Me.Button_Tyohyo.TabIndex = 0
        Me.Button_Tyohyo.TabStop = False
        Me.Button_Tyohyo.Text = "　[ 3 ]  帳票表示・印刷"
        Me.Button_Tyohyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Tyohyo.UseVisualStyleBackColor = True
        '
        'Button_Ksan
        '
        Me.Button_Ksan.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Ksan.Location = New System.Drawing.Point(320, 416)
        Me.Button_Ksan.Name = "Button_Ksan"
        Me.Button_Ksan.Size = New System.Drawing.Size(360, 70)
        Me.Button_Ksan.TabIndex = 0
        Me.Button_Ksan.TabStop = False
        Me.Button_Ksan.Text = "　[ 4 ]  決算更新"
        Me.Button_Ksan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Ksan.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox1.Location = New System.Drawing.Point(954, 594)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(50, 34)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_Hokan
        '
        Me.Button_Hokan.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Hokan.Location = New System.Drawing.Point(320, 516)
        Me.Button_Hokan.Name = "Button_Hokan"
        Me.Button_Hokan.Size = New System.Drawing.Size(360, 70)
        Me.Button_Hokan.TabIndex = 36
        Me.Button_Hokan.TabStop = False
        Me.Button_Hokan.Text = "　[ 5 ]  データ保管・復旧"
        Me.Button_Hokan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Hokan.UseVisualStyleBackColor = True
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.操作説明書ToolStripMenuItem, Me.バージョン情報ToolStripMenuItem, Me.導入手順書ToolStripMenuItem})
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeyDisplayString = ""
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(117, 23)
        Me.ToolStripMenuItem1.Text = "ヘルプ(H)"
        '
        '操作説明書ToolStripMenuItem
        '
        Me.操作説明書ToolStripMenuItem.Name = "操作説明書ToolStripMenuItem"
        Me.操作説明書ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.操作説明書ToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.操作説明書ToolStripMenuItem.Text = "操作説明書"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        '導入手順書ToolStripMenuItem
        '
        Me.導入手順書ToolStripMenuItem.Name = "導入手順書ToolStripMenuItem"
        Me.導入手順書ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.導入手順書ToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.導入手順書ToolStripMenuItem.Text = "導入手順書"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 55)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 27)
        Me.MenuStrip1.TabIndex = 37
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'YKMN00F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Button_Hokan)
        Me.Controls.Add(Me.Button_Ksan)
        Me.Controls.Add(Me.Button_Tyohyo)
        Me.Controls.Add(Me.Button_Nitijyo)
        Me.Controls.Add(Me.Button_Kanri)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.TextBox1)
        Me.MaximizeBox = False
        Me.Name = "YKMN00F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents Button_Kanri As System.Windows.Forms.Button
    Friend WithEvents Button_Nitijyo As System.Windows.Forms.Button
    Friend WithEvents Button_Tyohyo As System.Windows.Forms.Button
    Friend WithEvents Button_Ksan As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Hokan As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 操作説明書ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 導入手順書ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
