<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YK1M00F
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Text_kaku = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Labe_Memo = New System.Windows.Forms.Label()
        Me.Text_Kbn1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Text_KbnNm1 = New System.Windows.Forms.TextBox()
        Me.Text_HnYY1 = New System.Windows.Forms.TextBox()
        Me.Text_HnYY2 = New System.Windows.Forms.TextBox()
        Me.Text_KbnNm2 = New System.Windows.Forms.TextBox()
        Me.Text_Kbn2 = New System.Windows.Forms.TextBox()
        Me.Text_HnYY3 = New System.Windows.Forms.TextBox()
        Me.Text_KbnNm3 = New System.Windows.Forms.TextBox()
        Me.Text_Kbn3 = New System.Windows.Forms.TextBox()
        Me.Text_HnYY4 = New System.Windows.Forms.TextBox()
        Me.Text_KbnNm4 = New System.Windows.Forms.TextBox()
        Me.Text_Kbn4 = New System.Windows.Forms.TextBox()
        Me.Text_HnYY5 = New System.Windows.Forms.TextBox()
        Me.Text_KbnNm5 = New System.Windows.Forms.TextBox()
        Me.Text_Kbn5 = New System.Windows.Forms.TextBox()
        Me.Text_HnYYSys = New System.Windows.Forms.TextBox()
        Me.Text_KbnNmSys = New System.Windows.Forms.TextBox()
        Me.Text_KbnSys = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text_No1 = New System.Windows.Forms.TextBox()
        Me.Text_No2 = New System.Windows.Forms.TextBox()
        Me.Text_No3 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text_Zeiritu = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text_Hasu = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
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
        Me.Label1.Text = "システムコントロール保守"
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
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(323, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "和暦区分"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Text_kaku
        '
        Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kaku.Location = New System.Drawing.Point(972, 600)
        Me.Text_kaku.Name = "Text_kaku"
        Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
        Me.Text_kaku.TabIndex = 23
        Me.Text_kaku.Text = "9"
        Me.Text_kaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(888, 600)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 26)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = "確認"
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
        'Text_Kbn1
        '
        Me.Text_Kbn1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kbn1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_Kbn1.Location = New System.Drawing.Point(323, 155)
        Me.Text_Kbn1.Name = "Text_Kbn1"
        Me.Text_Kbn1.Size = New System.Drawing.Size(106, 26)
        Me.Text_Kbn1.TabIndex = 0
        Me.Text_Kbn1.Text = "X"
        Me.Text_Kbn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(429, 129)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 26)
        Me.Label12.TabIndex = 77
        Me.Label12.Text = "和暦"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(535, 129)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 26)
        Me.Label21.TabIndex = 78
        Me.Label21.Text = "西暦変換値"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(248, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 26)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "区分№"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(248, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 26)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "１"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(248, 181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 26)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "２"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(248, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 26)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "３"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(248, 233)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(75, 26)
        Me.Label22.TabIndex = 83
        Me.Label22.Text = "４"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(248, 259)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 26)
        Me.Label29.TabIndex = 84
        Me.Label29.Text = "５"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KbnNm1
        '
        Me.Text_KbnNm1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KbnNm1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_KbnNm1.Location = New System.Drawing.Point(429, 155)
        Me.Text_KbnNm1.Name = "Text_KbnNm1"
        Me.Text_KbnNm1.Size = New System.Drawing.Size(106, 26)
        Me.Text_KbnNm1.TabIndex = 1
        Me.Text_KbnNm1.Text = "ＮＮ"
        Me.Text_KbnNm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_HnYY1
        '
        Me.Text_HnYY1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HnYY1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HnYY1.Location = New System.Drawing.Point(535, 155)
        Me.Text_HnYY1.Name = "Text_HnYY1"
        Me.Text_HnYY1.Size = New System.Drawing.Size(120, 26)
        Me.Text_HnYY1.TabIndex = 2
        Me.Text_HnYY1.Text = "9999"
        Me.Text_HnYY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_HnYY2
        '
        Me.Text_HnYY2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HnYY2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HnYY2.Location = New System.Drawing.Point(535, 181)
        Me.Text_HnYY2.Name = "Text_HnYY2"
        Me.Text_HnYY2.Size = New System.Drawing.Size(120, 26)
        Me.Text_HnYY2.TabIndex = 5
        Me.Text_HnYY2.Text = "9999"
        Me.Text_HnYY2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KbnNm2
        '
        Me.Text_KbnNm2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KbnNm2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_KbnNm2.Location = New System.Drawing.Point(429, 181)
        Me.Text_KbnNm2.Name = "Text_KbnNm2"
        Me.Text_KbnNm2.Size = New System.Drawing.Size(106, 26)
        Me.Text_KbnNm2.TabIndex = 4
        Me.Text_KbnNm2.Text = "ＮＮ"
        Me.Text_KbnNm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Kbn2
        '
        Me.Text_Kbn2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kbn2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_Kbn2.Location = New System.Drawing.Point(323, 181)
        Me.Text_Kbn2.Name = "Text_Kbn2"
        Me.Text_Kbn2.Size = New System.Drawing.Size(106, 26)
        Me.Text_Kbn2.TabIndex = 3
        Me.Text_Kbn2.Text = "X"
        Me.Text_Kbn2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_HnYY3
        '
        Me.Text_HnYY3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HnYY3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HnYY3.Location = New System.Drawing.Point(535, 207)
        Me.Text_HnYY3.Name = "Text_HnYY3"
        Me.Text_HnYY3.Size = New System.Drawing.Size(120, 26)
        Me.Text_HnYY3.TabIndex = 8
        Me.Text_HnYY3.Text = "9999"
        Me.Text_HnYY3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KbnNm3
        '
        Me.Text_KbnNm3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KbnNm3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_KbnNm3.Location = New System.Drawing.Point(429, 207)
        Me.Text_KbnNm3.Name = "Text_KbnNm3"
        Me.Text_KbnNm3.Size = New System.Drawing.Size(106, 26)
        Me.Text_KbnNm3.TabIndex = 7
        Me.Text_KbnNm3.Text = "ＮＮ"
        Me.Text_KbnNm3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Kbn3
        '
        Me.Text_Kbn3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kbn3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_Kbn3.Location = New System.Drawing.Point(323, 207)
        Me.Text_Kbn3.Name = "Text_Kbn3"
        Me.Text_Kbn3.Size = New System.Drawing.Size(106, 26)
        Me.Text_Kbn3.TabIndex = 6
        Me.Text_Kbn3.Text = "X"
        Me.Text_Kbn3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_HnYY4
        '
        Me.Text_HnYY4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HnYY4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HnYY4.Location = New System.Drawing.Point(535, 233)
        Me.Text_HnYY4.Name = "Text_HnYY4"
        Me.Text_HnYY4.Size = New System.Drawing.Size(120, 26)
        Me.Text_HnYY4.TabIndex = 11
        Me.Text_HnYY4.Text = "9999"
        Me.Text_HnYY4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KbnNm4
        '
        Me.Text_KbnNm4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KbnNm4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_KbnNm4.Location = New System.Drawing.Point(429, 233)
        Me.Text_KbnNm4.Name = "Text_KbnNm4"
        Me.Text_KbnNm4.Size = New System.Drawing.Size(106, 26)
        Me.Text_KbnNm4.TabIndex = 10
        Me.Text_KbnNm4.Text = "ＮＮ"
        Me.Text_KbnNm4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Kbn4
        '
        Me.Text_Kbn4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kbn4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_Kbn4.Location = New System.Drawing.Point(323, 233)
        Me.Text_Kbn4.Name = "Text_Kbn4"
        Me.Text_Kbn4.Size = New System.Drawing.Size(106, 26)
        Me.Text_Kbn4.TabIndex = 9
        Me.Text_Kbn4.Text = "X"
        Me.Text_Kbn4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_HnYY5
        '
        Me.Text_HnYY5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HnYY5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HnYY5.Location = New System.Drawing.Point(535, 259)
        Me.Text_HnYY5.Name = "Text_HnYY5"
        Me.Text_HnYY5.Size = New System.Drawing.Size(120, 26)
        Me.Text_HnYY5.TabIndex = 14
        Me.Text_HnYY5.Text = "9999"
        Me.Text_HnYY5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KbnNm5
        '
        Me.Text_KbnNm5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KbnNm5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_KbnNm5.Location = New System.Drawing.Point(429, 259)
        Me.Text_KbnNm5.Name = "Text_KbnNm5"
        Me.Text_KbnNm5.Size = New System.Drawing.Size(106, 26)
        Me.Text_KbnNm5.TabIndex = 13
        Me.Text_KbnNm5.Text = "ＮＮ"
        Me.Text_KbnNm5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Kbn5
        '
        Me.Text_Kbn5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kbn5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_Kbn5.Location = New System.Drawing.Point(323, 259)
        Me.Text_Kbn5.Name = "Text_Kbn5"
        Me.Text_Kbn5.Size = New System.Drawing.Size(106, 26)
        Me.Text_Kbn5.TabIndex = 12
        Me.Text_Kbn5.Text = "X"
        Me.Text_Kbn5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_HnYYSys
        '
        Me.Text_HnYYSys.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HnYYSys.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HnYYSys.Location = New System.Drawing.Point(535, 285)
        Me.Text_HnYYSys.Name = "Text_HnYYSys"
        Me.Text_HnYYSys.Size = New System.Drawing.Size(120, 26)
        Me.Text_HnYYSys.TabIndex = 17
        Me.Text_HnYYSys.Text = "9999"
        Me.Text_HnYYSys.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KbnNmSys
        '
        Me.Text_KbnNmSys.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KbnNmSys.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_KbnNmSys.Location = New System.Drawing.Point(429, 285)
        Me.Text_KbnNmSys.Name = "Text_KbnNmSys"
        Me.Text_KbnNmSys.Size = New System.Drawing.Size(106, 26)
        Me.Text_KbnNmSys.TabIndex = 16
        Me.Text_KbnNmSys.Text = "ＮＮ"
        Me.Text_KbnNmSys.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KbnSys
        '
        Me.Text_KbnSys.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KbnSys.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_KbnSys.Location = New System.Drawing.Point(323, 285)
        Me.Text_KbnSys.Name = "Text_KbnSys"
        Me.Text_KbnSys.Size = New System.Drawing.Size(106, 26)
        Me.Text_KbnSys.TabIndex = 15
        Me.Text_KbnSys.Text = "X"
        Me.Text_KbnSys.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(248, 285)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 26)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "ｼｽﾃﾑ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(247, 331)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(144, 26)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "賃貸契約№"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(247, 357)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(144, 26)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "入金予定№"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(247, 383)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 26)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "家賃収入№"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_No1
        '
        Me.Text_No1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_No1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_No1.Location = New System.Drawing.Point(391, 331)
        Me.Text_No1.Name = "Text_No1"
        Me.Text_No1.Size = New System.Drawing.Size(120, 26)
        Me.Text_No1.TabIndex = 18
        Me.Text_No1.Text = "99999999"
        Me.Text_No1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_No2
        '
        Me.Text_No2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_No2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_No2.Location = New System.Drawing.Point(391, 357)
        Me.Text_No2.Name = "Text_No2"
        Me.Text_No2.Size = New System.Drawing.Size(120, 26)
        Me.Text_No2.TabIndex = 19
        Me.Text_No2.Text = "99999999"
        Me.Text_No2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_No3
        '
        Me.Text_No3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_No3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_No3.Location = New System.Drawing.Point(391, 383)
        Me.Text_No3.Name = "Text_No3"
        Me.Text_No3.Size = New System.Drawing.Size(120, 26)
        Me.Text_No3.TabIndex = 20
        Me.Text_No3.Text = "99999999"
        Me.Text_No3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(511, 331)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(459, 26)
        Me.Label14.TabIndex = 110
        Me.Label14.Text = "１からの連番"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(511, 357)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(459, 26)
        Me.Label15.TabIndex = 111
        Me.Label15.Text = "１からの連番"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(511, 383)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(459, 26)
        Me.Label16.TabIndex = 112
        Me.Label16.Text = "１からの連番"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(247, 422)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 26)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = "消費税税率"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(247, 448)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 26)
        Me.Label8.TabIndex = 114
        Me.Label8.Text = "端数区分"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Zeiritu
        '
        Me.Text_Zeiritu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Zeiritu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_Zeiritu.Location = New System.Drawing.Point(391, 422)
        Me.Text_Zeiritu.Name = "Text_Zeiritu"
        Me.Text_Zeiritu.Size = New System.Drawing.Size(120, 26)
        Me.Text_Zeiritu.TabIndex = 21
        Me.Text_Zeiritu.Text = "9.999"
        Me.Text_Zeiritu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(511, 422)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(459, 26)
        Me.Label17.TabIndex = 116
        Me.Label17.Text = "税率5%の場合　0.05と入力"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Hasu
        '
        Me.Text_Hasu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Hasu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_Hasu.Location = New System.Drawing.Point(391, 448)
        Me.Text_Hasu.Name = "Text_Hasu"
        Me.Text_Hasu.Size = New System.Drawing.Size(120, 26)
        Me.Text_Hasu.TabIndex = 22
        Me.Text_Hasu.Text = "9"
        Me.Text_Hasu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(511, 448)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(459, 26)
        Me.Label18.TabIndex = 118
        Me.Label18.Text = "0：切捨て　5：四捨五入　9：切上げ"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'YK1M00F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Text_Hasu)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Text_Zeiritu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text_No3)
        Me.Controls.Add(Me.Text_No2)
        Me.Controls.Add(Me.Text_No1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text_HnYYSys)
        Me.Controls.Add(Me.Text_KbnNmSys)
        Me.Controls.Add(Me.Text_KbnSys)
        Me.Controls.Add(Me.Text_HnYY5)
        Me.Controls.Add(Me.Text_KbnNm5)
        Me.Controls.Add(Me.Text_Kbn5)
        Me.Controls.Add(Me.Text_HnYY4)
        Me.Controls.Add(Me.Text_KbnNm4)
        Me.Controls.Add(Me.Text_Kbn4)
        Me.Controls.Add(Me.Text_HnYY3)
        Me.Controls.Add(Me.Text_KbnNm3)
        Me.Controls.Add(Me.Text_Kbn3)
        Me.Controls.Add(Me.Text_HnYY2)
        Me.Controls.Add(Me.Text_KbnNm2)
        Me.Controls.Add(Me.Text_Kbn2)
        Me.Controls.Add(Me.Text_HnYY1)
        Me.Controls.Add(Me.Text_KbnNm1)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Text_Kbn1)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1M00F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents Text_Kbn1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Text_KbnNm1 As System.Windows.Forms.TextBox
    Friend WithEvents Text_HnYY1 As System.Windows.Forms.TextBox
    Friend WithEvents Text_HnYY2 As System.Windows.Forms.TextBox
    Friend WithEvents Text_KbnNm2 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kbn2 As System.Windows.Forms.TextBox
    Friend WithEvents Text_HnYY3 As System.Windows.Forms.TextBox
    Friend WithEvents Text_KbnNm3 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kbn3 As System.Windows.Forms.TextBox
    Friend WithEvents Text_HnYY4 As System.Windows.Forms.TextBox
    Friend WithEvents Text_KbnNm4 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kbn4 As System.Windows.Forms.TextBox
    Friend WithEvents Text_HnYY5 As System.Windows.Forms.TextBox
    Friend WithEvents Text_KbnNm5 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kbn5 As System.Windows.Forms.TextBox
    Friend WithEvents Text_HnYYSys As System.Windows.Forms.TextBox
    Friend WithEvents Text_KbnNmSys As System.Windows.Forms.TextBox
    Friend WithEvents Text_KbnSys As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text_No1 As System.Windows.Forms.TextBox
    Friend WithEvents Text_No2 As System.Windows.Forms.TextBox
    Friend WithEvents Text_No3 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text_Zeiritu As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Text_Hasu As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label

End Class
