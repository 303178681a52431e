<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YK1M04F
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
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Text_SYORIKBN = New System.Windows.Forms.TextBox
        Me.Text_NYUKINNO = New System.Windows.Forms.TextBox
        Me.Text_GINKOUNO = New System.Windows.Forms.TextBox
        Me.Text_SITENNO = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Text_kaku = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.Labe_Memo = New System.Windows.Forms.Label
        Me.Label_SYORI = New System.Windows.Forms.Label
        Me.Text_YOKINKBN = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Text_KOUZANO = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Text_BIKOU = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label_YOKIN = New System.Windows.Forms.Label
        Me.Text_NYUKIN = New System.Windows.Forms.TextBox
        Me.Text_GINKOUNM = New System.Windows.Forms.TextBox
        Me.Text_SITENNM = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DataGridViewEX1 = New OrgUCDataGridViewEX.DataGridViewEX
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DataGridViewEX1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label1.Size = New System.Drawing.Size(1008, 44)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "入金口座情報設定"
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
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(76, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 26)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "入金口座番号　　"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(76, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 26)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "銀行　コード　　"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(76, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(188, 26)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "支店　コード　　"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_SYORIKBN
        '
        Me.Text_SYORIKBN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_SYORIKBN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_SYORIKBN.Location = New System.Drawing.Point(266, 72)
        Me.Text_SYORIKBN.Name = "Text_SYORIKBN"
        Me.Text_SYORIKBN.Size = New System.Drawing.Size(86, 26)
        Me.Text_SYORIKBN.TabIndex = 0
        Me.Text_SYORIKBN.Text = "9"
        Me.Text_SYORIKBN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_NYUKINNO
        '
        Me.Text_NYUKINNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_NYUKINNO.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_NYUKINNO.Location = New System.Drawing.Point(266, 118)
        Me.Text_NYUKINNO.Name = "Text_NYUKINNO"
        Me.Text_NYUKINNO.Size = New System.Drawing.Size(86, 26)
        Me.Text_NYUKINNO.TabIndex = 2
        Me.Text_NYUKINNO.Text = "99"
        Me.Text_NYUKINNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_GINKOUNO
        '
        Me.Text_GINKOUNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_GINKOUNO.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_GINKOUNO.Location = New System.Drawing.Point(266, 162)
        Me.Text_GINKOUNO.Name = "Text_GINKOUNO"
        Me.Text_GINKOUNO.Size = New System.Drawing.Size(86, 26)
        Me.Text_GINKOUNO.TabIndex = 3
        Me.Text_GINKOUNO.Text = "9999"
        Me.Text_GINKOUNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_SITENNO
        '
        Me.Text_SITENNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_SITENNO.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_SITENNO.Location = New System.Drawing.Point(266, 190)
        Me.Text_SITENNO.Name = "Text_SITENNO"
        Me.Text_SITENNO.Size = New System.Drawing.Size(86, 26)
        Me.Text_SITENNO.TabIndex = 5
        Me.Text_SITENNO.Text = "999"
        Me.Text_SITENNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Location = New System.Drawing.Point(10, 311)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(166, 35)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "入金口座番号"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label31.Visible = False
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Location = New System.Drawing.Point(174, 311)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(821, 35)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "入金口座名"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Visible = False
        '
        'Text_kaku
        '
        Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kaku.Location = New System.Drawing.Point(963, 600)
        Me.Text_kaku.Name = "Text_kaku"
        Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
        Me.Text_kaku.TabIndex = 10
        Me.Text_kaku.Text = "9"
        Me.Text_kaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label99.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label99.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label99.Location = New System.Drawing.Point(880, 600)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(82, 26)
        Me.Label99.TabIndex = 34
        Me.Label99.Text = "確認"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Label_SYORI
        '
        Me.Label_SYORI.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_SYORI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_SYORI.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SYORI.Location = New System.Drawing.Point(352, 72)
        Me.Label_SYORI.Name = "Label_SYORI"
        Me.Label_SYORI.Size = New System.Drawing.Size(410, 26)
        Me.Label_SYORI.TabIndex = 37
        Me.Label_SYORI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_YOKINKBN
        '
        Me.Text_YOKINKBN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YOKINKBN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_YOKINKBN.Location = New System.Drawing.Point(266, 218)
        Me.Text_YOKINKBN.Name = "Text_YOKINKBN"
        Me.Text_YOKINKBN.Size = New System.Drawing.Size(86, 26)
        Me.Text_YOKINKBN.TabIndex = 7
        Me.Text_YOKINKBN.Text = "9"
        Me.Text_YOKINKBN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(76, 218)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(188, 26)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "預金　区分　　　"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KOUZANO
        '
        Me.Text_KOUZANO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KOUZANO.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_KOUZANO.Location = New System.Drawing.Point(266, 246)
        Me.Text_KOUZANO.Name = "Text_KOUZANO"
        Me.Text_KOUZANO.Size = New System.Drawing.Size(86, 26)
        Me.Text_KOUZANO.TabIndex = 8
        Me.Text_KOUZANO.Text = "9999999"
        Me.Text_KOUZANO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(76, 246)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(188, 26)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "口座　番号　　　"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_BIKOU
        '
        Me.Text_BIKOU.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BIKOU.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_BIKOU.Location = New System.Drawing.Point(266, 274)
        Me.Text_BIKOU.Name = "Text_BIKOU"
        Me.Text_BIKOU.Size = New System.Drawing.Size(729, 26)
        Me.Text_BIKOU.TabIndex = 9
        Me.Text_BIKOU.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(76, 274)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(188, 26)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "備　　考　　　　"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_YOKIN
        '
        Me.Label_YOKIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_YOKIN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_YOKIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_YOKIN.Location = New System.Drawing.Point(352, 218)
        Me.Label_YOKIN.Name = "Label_YOKIN"
        Me.Label_YOKIN.Size = New System.Drawing.Size(410, 26)
        Me.Label_YOKIN.TabIndex = 20
        Me.Label_YOKIN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_NYUKIN
        '
        Me.Text_NYUKIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_NYUKIN.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_NYUKIN.Location = New System.Drawing.Point(351, 118)
        Me.Text_NYUKIN.Name = "Text_NYUKIN"
        Me.Text_NYUKIN.Size = New System.Drawing.Size(410, 26)
        Me.Text_NYUKIN.TabIndex = 3
        Me.Text_NYUKIN.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_GINKOUNM
        '
        Me.Text_GINKOUNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_GINKOUNM.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_GINKOUNM.Location = New System.Drawing.Point(351, 162)
        Me.Text_GINKOUNM.Name = "Text_GINKOUNM"
        Me.Text_GINKOUNM.Size = New System.Drawing.Size(410, 26)
        Me.Text_GINKOUNM.TabIndex = 4
        Me.Text_GINKOUNM.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_SITENNM
        '
        Me.Text_SITENNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_SITENNM.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_SITENNM.Location = New System.Drawing.Point(351, 190)
        Me.Text_SITENNM.Name = "Text_SITENNM"
        Me.Text_SITENNM.Size = New System.Drawing.Size(410, 26)
        Me.Text_SITENNM.TabIndex = 6
        Me.Text_SITENNM.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(76, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 26)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "処理　　区分　　"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewEX1
        '
        Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEX1.Location = New System.Drawing.Point(9, 310)
        Me.DataGridViewEX1.Name = "DataGridViewEX1"
        Me.DataGridViewEX1.RowTemplate.Height = 21
        Me.DataGridViewEX1.Size = New System.Drawing.Size(986, 287)
        Me.DataGridViewEX1.TabIndex = 55
        Me.DataGridViewEX1.TabStop = False
        '
        'YK1M04F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text_SITENNM)
        Me.Controls.Add(Me.Text_GINKOUNM)
        Me.Controls.Add(Me.Text_NYUKIN)
        Me.Controls.Add(Me.Label_YOKIN)
        Me.Controls.Add(Me.Text_BIKOU)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text_KOUZANO)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text_YOKINKBN)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label_SYORI)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Text_SITENNO)
        Me.Controls.Add(Me.Text_GINKOUNO)
        Me.Controls.Add(Me.Text_NYUKINNO)
        Me.Controls.Add(Me.Text_SYORIKBN)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewEX1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1M04F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DataGridViewEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text_SYORIKBN As System.Windows.Forms.TextBox
    Friend WithEvents Text_NYUKINNO As System.Windows.Forms.TextBox
    Friend WithEvents Text_GINKOUNO As System.Windows.Forms.TextBox
    Friend WithEvents Text_SITENNO As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents Label_SYORI As System.Windows.Forms.Label
    Friend WithEvents Text_YOKINKBN As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Text_KOUZANO As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text_BIKOU As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_YOKIN As System.Windows.Forms.Label
    Friend WithEvents Text_NYUKIN As System.Windows.Forms.TextBox
    Friend WithEvents Text_GINKOUNM As System.Windows.Forms.TextBox
    Friend WithEvents Text_SITENNM As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEX1 As OrgUCDataGridViewEX.DataGridViewEX

End Class
