<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YK1M06F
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text_kaku = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Labe_Memo = New System.Windows.Forms.Label()
        Me.DataGridViewEX1 = New OrgUCDataGridViewEX.DataGridViewEX()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Text_Keiyaku_No = New System.Windows.Forms.TextBox()
        Me.Text_Simei = New System.Windows.Forms.TextBox()
        Me.Text_Furigana = New System.Windows.Forms.TextBox()
        Me.Text_Keiyaku_Kbn = New System.Windows.Forms.TextBox()
        Me.Text_Sex = New System.Windows.Forms.TextBox()
        Me.Text_Jyusyo1 = New System.Windows.Forms.TextBox()
        Me.Text_Jyusyo2 = New System.Windows.Forms.TextBox()
        Me.Text_Tel = New System.Windows.Forms.TextBox()
        Me.Text_Keitai = New System.Windows.Forms.TextBox()
        Me.Label_Keiyaku_Kbn = New System.Windows.Forms.Label()
        Me.Label_Sex = New System.Windows.Forms.Label()
        Me.Text_Siyosya = New System.Windows.Forms.TextBox()
        Me.Text_SiyosyaBikou = New System.Windows.Forms.TextBox()
        Me.Text_Hosyonin = New System.Windows.Forms.TextBox()
        Me.Text_HosyoninBikou = New System.Windows.Forms.TextBox()
        Me.Label_Wareki = New System.Windows.Forms.Label()
        Me.Text_DelYY = New System.Windows.Forms.TextBox()
        Me.Text_DelMM = New System.Windows.Forms.TextBox()
        Me.Text_DelDD = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Text_Yuno1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text_Yuno2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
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
        Me.Label1.Text = "契約者情報設定"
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
        Me.Label2.Location = New System.Drawing.Point(62, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "契　約　者　№"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(62, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 26)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "氏　　　　　名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(62, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 26)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "フ　リ　ガ　ナ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(62, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 26)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "契 約 者 区 分"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(476, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(188, 26)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "性　　　　　別"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(62, 160)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(188, 26)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "郵　便　番　号"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_kaku
        '
        Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kaku.Location = New System.Drawing.Point(972, 600)
        Me.Text_kaku.Name = "Text_kaku"
        Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
        Me.Text_kaku.TabIndex = 18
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
        'DataGridViewEX1
        '
        Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEX1.Location = New System.Drawing.Point(6, 406)
        Me.DataGridViewEX1.Name = "DataGridViewEX1"
        Me.DataGridViewEX1.RowTemplate.Height = 21
        Me.DataGridViewEX1.Size = New System.Drawing.Size(996, 190)
        Me.DataGridViewEX1.TabIndex = 36
        Me.DataGridViewEX1.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(62, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(188, 52)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "住　　　　　所"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(62, 238)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(188, 26)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "電　話　番　号"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(476, 238)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(188, 26)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "携　帯　番　号"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(62, 268)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(188, 26)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "使 用 者 氏 名"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(62, 294)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(188, 26)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "使 用 者 備 考"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(62, 320)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(188, 26)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "保 証 人 氏 名"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(62, 346)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(188, 26)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "保 証 人 備 考"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(62, 376)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(188, 26)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "削　　除　　日"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_Keiyaku_No
        '
        Me.Text_Keiyaku_No.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Keiyaku_No.Location = New System.Drawing.Point(250, 52)
        Me.Text_Keiyaku_No.Name = "Text_Keiyaku_No"
        Me.Text_Keiyaku_No.Size = New System.Drawing.Size(90, 26)
        Me.Text_Keiyaku_No.TabIndex = 0
        Me.Text_Keiyaku_No.Text = "999999"
        Me.Text_Keiyaku_No.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Simei
        '
        Me.Text_Simei.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Simei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_Simei.Location = New System.Drawing.Point(250, 82)
        Me.Text_Simei.Name = "Text_Simei"
        Me.Text_Simei.Size = New System.Drawing.Size(518, 26)
        Me.Text_Simei.TabIndex = 1
        Me.Text_Simei.Text = "ＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_Furigana
        '
        Me.Text_Furigana.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Furigana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.Text_Furigana.Location = New System.Drawing.Point(250, 108)
        Me.Text_Furigana.Name = "Text_Furigana"
        Me.Text_Furigana.Size = New System.Drawing.Size(518, 26)
        Me.Text_Furigana.TabIndex = 2
        Me.Text_Furigana.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_Keiyaku_Kbn
        '
        Me.Text_Keiyaku_Kbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Keiyaku_Kbn.Location = New System.Drawing.Point(250, 134)
        Me.Text_Keiyaku_Kbn.Name = "Text_Keiyaku_Kbn"
        Me.Text_Keiyaku_Kbn.Size = New System.Drawing.Size(28, 26)
        Me.Text_Keiyaku_Kbn.TabIndex = 3
        Me.Text_Keiyaku_Kbn.Text = "9"
        Me.Text_Keiyaku_Kbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Sex
        '
        Me.Text_Sex.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Sex.Location = New System.Drawing.Point(664, 134)
        Me.Text_Sex.Name = "Text_Sex"
        Me.Text_Sex.Size = New System.Drawing.Size(28, 26)
        Me.Text_Sex.TabIndex = 4
        Me.Text_Sex.Text = "9"
        Me.Text_Sex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Jyusyo1
        '
        Me.Text_Jyusyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Jyusyo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_Jyusyo1.Location = New System.Drawing.Point(250, 186)
        Me.Text_Jyusyo1.Name = "Text_Jyusyo1"
        Me.Text_Jyusyo1.Size = New System.Drawing.Size(642, 26)
        Me.Text_Jyusyo1.TabIndex = 7
        Me.Text_Jyusyo1.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_Jyusyo2
        '
        Me.Text_Jyusyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Jyusyo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_Jyusyo2.Location = New System.Drawing.Point(250, 212)
        Me.Text_Jyusyo2.Name = "Text_Jyusyo2"
        Me.Text_Jyusyo2.Size = New System.Drawing.Size(642, 26)
        Me.Text_Jyusyo2.TabIndex = 8
        Me.Text_Jyusyo2.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_Tel
        '
        Me.Text_Tel.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Tel.Location = New System.Drawing.Point(250, 238)
        Me.Text_Tel.Name = "Text_Tel"
        Me.Text_Tel.Size = New System.Drawing.Size(226, 26)
        Me.Text_Tel.TabIndex = 9
        Me.Text_Tel.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'Text_Keitai
        '
        Me.Text_Keitai.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Keitai.Location = New System.Drawing.Point(664, 238)
        Me.Text_Keitai.Name = "Text_Keitai"
        Me.Text_Keitai.Size = New System.Drawing.Size(228, 26)
        Me.Text_Keitai.TabIndex = 10
        Me.Text_Keitai.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'Label_Keiyaku_Kbn
        '
        Me.Label_Keiyaku_Kbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Keiyaku_Kbn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Keiyaku_Kbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Keiyaku_Kbn.Location = New System.Drawing.Point(278, 134)
        Me.Label_Keiyaku_Kbn.Name = "Label_Keiyaku_Kbn"
        Me.Label_Keiyaku_Kbn.Size = New System.Drawing.Size(198, 26)
        Me.Label_Keiyaku_Kbn.TabIndex = 55
        Me.Label_Keiyaku_Kbn.Text = "ＮＮ"
        Me.Label_Keiyaku_Kbn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Sex
        '
        Me.Label_Sex.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Sex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Sex.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Sex.Location = New System.Drawing.Point(692, 133)
        Me.Label_Sex.Name = "Label_Sex"
        Me.Label_Sex.Size = New System.Drawing.Size(76, 26)
        Me.Label_Sex.TabIndex = 56
        Me.Label_Sex.Text = "ＮＮ"
        Me.Label_Sex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Siyosya
        '
        Me.Text_Siyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Siyosya.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_Siyosya.Location = New System.Drawing.Point(250, 268)
        Me.Text_Siyosya.Name = "Text_Siyosya"
        Me.Text_Siyosya.Size = New System.Drawing.Size(642, 26)
        Me.Text_Siyosya.TabIndex = 11
        Me.Text_Siyosya.Text = "ＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_SiyosyaBikou
        '
        Me.Text_SiyosyaBikou.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_SiyosyaBikou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_SiyosyaBikou.Location = New System.Drawing.Point(250, 294)
        Me.Text_SiyosyaBikou.Name = "Text_SiyosyaBikou"
        Me.Text_SiyosyaBikou.Size = New System.Drawing.Size(642, 26)
        Me.Text_SiyosyaBikou.TabIndex = 12
        Me.Text_SiyosyaBikou.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_Hosyonin
        '
        Me.Text_Hosyonin.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Hosyonin.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_Hosyonin.Location = New System.Drawing.Point(250, 320)
        Me.Text_Hosyonin.Name = "Text_Hosyonin"
        Me.Text_Hosyonin.Size = New System.Drawing.Size(642, 26)
        Me.Text_Hosyonin.TabIndex = 13
        Me.Text_Hosyonin.Text = "ＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_HosyoninBikou
        '
        Me.Text_HosyoninBikou.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HosyoninBikou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_HosyoninBikou.Location = New System.Drawing.Point(250, 346)
        Me.Text_HosyoninBikou.Name = "Text_HosyoninBikou"
        Me.Text_HosyoninBikou.Size = New System.Drawing.Size(642, 26)
        Me.Text_HosyoninBikou.TabIndex = 14
        Me.Text_HosyoninBikou.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Label_Wareki
        '
        Me.Label_Wareki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Wareki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Wareki.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Wareki.Location = New System.Drawing.Point(250, 376)
        Me.Label_Wareki.Name = "Label_Wareki"
        Me.Label_Wareki.Size = New System.Drawing.Size(77, 26)
        Me.Label_Wareki.TabIndex = 61
        Me.Label_Wareki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_DelYY
        '
        Me.Text_DelYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DelYY.Location = New System.Drawing.Point(324, 376)
        Me.Text_DelYY.Name = "Text_DelYY"
        Me.Text_DelYY.Size = New System.Drawing.Size(34, 26)
        Me.Text_DelYY.TabIndex = 15
        Me.Text_DelYY.Text = "99"
        Me.Text_DelYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_DelMM
        '
        Me.Text_DelMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DelMM.Location = New System.Drawing.Point(394, 376)
        Me.Text_DelMM.Name = "Text_DelMM"
        Me.Text_DelMM.Size = New System.Drawing.Size(34, 26)
        Me.Text_DelMM.TabIndex = 16
        Me.Text_DelMM.Text = "99"
        Me.Text_DelMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_DelDD
        '
        Me.Text_DelDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DelDD.Location = New System.Drawing.Point(464, 376)
        Me.Text_DelDD.Name = "Text_DelDD"
        Me.Text_DelDD.Size = New System.Drawing.Size(34, 26)
        Me.Text_DelDD.TabIndex = 17
        Me.Text_DelDD.Text = "99"
        Me.Text_DelDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(358, 376)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(34, 26)
        Me.Label28.TabIndex = 65
        Me.Label28.Text = "年"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(428, 376)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 26)
        Me.Label29.TabIndex = 66
        Me.Label29.Text = "月"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(498, 376)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(34, 26)
        Me.Label30.TabIndex = 67
        Me.Label30.Text = "日"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_Yuno1
        '
        Me.Text_Yuno1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Yuno1.Location = New System.Drawing.Point(250, 160)
        Me.Text_Yuno1.Name = "Text_Yuno1"
        Me.Text_Yuno1.Size = New System.Drawing.Size(43, 26)
        Me.Text_Yuno1.TabIndex = 5
        Me.Text_Yuno1.Text = "999"
        Me.Text_Yuno1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(293, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 26)
        Me.Label12.TabIndex = 69
        Me.Label12.Text = "－"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_Yuno2
        '
        Me.Text_Yuno2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Yuno2.Location = New System.Drawing.Point(327, 160)
        Me.Text_Yuno2.Name = "Text_Yuno2"
        Me.Text_Yuno2.Size = New System.Drawing.Size(62, 26)
        Me.Text_Yuno2.TabIndex = 6
        Me.Text_Yuno2.Text = "9999"
        Me.Text_Yuno2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Location = New System.Drawing.Point(6, 406)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(166, 35)
        Me.Label31.TabIndex = 70
        Me.Label31.Text = "契約者№"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label31.Visible = False
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Location = New System.Drawing.Point(170, 406)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(166, 35)
        Me.Label32.TabIndex = 71
        Me.Label32.Text = "氏名"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label32.Visible = False
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.Location = New System.Drawing.Point(336, 406)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(166, 35)
        Me.Label33.TabIndex = 72
        Me.Label33.Text = "住所"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label33.Visible = False
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Location = New System.Drawing.Point(498, 406)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(166, 35)
        Me.Label34.TabIndex = 73
        Me.Label34.Text = "電話番号"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label34.Visible = False
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Location = New System.Drawing.Point(664, 406)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(166, 35)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = "携帯番号"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label18.Visible = False
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Location = New System.Drawing.Point(829, 406)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(166, 35)
        Me.Label35.TabIndex = 75
        Me.Label35.Text = "使用者"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label35.Visible = False
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label36.Location = New System.Drawing.Point(6, 441)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(166, 35)
        Me.Label36.TabIndex = 76
        Me.Label36.Text = "物件名"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label36.Visible = False
        '
        'Label37
        '
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.Location = New System.Drawing.Point(170, 441)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(166, 35)
        Me.Label37.TabIndex = 77
        Me.Label37.Text = "貸付区分"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label37.Visible = False
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label38.Location = New System.Drawing.Point(336, 441)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(166, 35)
        Me.Label38.TabIndex = 78
        Me.Label38.Text = "契約№"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label38.Visible = False
        '
        'Label39
        '
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label39.Location = New System.Drawing.Point(498, 441)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(166, 35)
        Me.Label39.TabIndex = 79
        Me.Label39.Text = "契約期間"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label39.Visible = False
        '
        'Label40
        '
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label40.Location = New System.Drawing.Point(664, 441)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(166, 35)
        Me.Label40.TabIndex = 80
        Me.Label40.Text = "更新回数"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label40.Visible = False
        '
        'YK1M06F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Text_Yuno2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Text_Yuno1)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Text_DelDD)
        Me.Controls.Add(Me.Text_DelMM)
        Me.Controls.Add(Me.Text_DelYY)
        Me.Controls.Add(Me.Label_Wareki)
        Me.Controls.Add(Me.Text_HosyoninBikou)
        Me.Controls.Add(Me.Text_Hosyonin)
        Me.Controls.Add(Me.Text_SiyosyaBikou)
        Me.Controls.Add(Me.Text_Siyosya)
        Me.Controls.Add(Me.Label_Sex)
        Me.Controls.Add(Me.Label_Keiyaku_Kbn)
        Me.Controls.Add(Me.Text_Keitai)
        Me.Controls.Add(Me.Text_Tel)
        Me.Controls.Add(Me.Text_Jyusyo2)
        Me.Controls.Add(Me.Text_Jyusyo1)
        Me.Controls.Add(Me.Text_Sex)
        Me.Controls.Add(Me.Text_Keiyaku_Kbn)
        Me.Controls.Add(Me.Text_Furigana)
        Me.Controls.Add(Me.Text_Simei)
        Me.Controls.Add(Me.Text_Keiyaku_No)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewEX1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1M06F"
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEX1 As OrgUCDataGridViewEX.DataGridViewEX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Text_Keiyaku_No As System.Windows.Forms.TextBox
    Friend WithEvents Text_Simei As System.Windows.Forms.TextBox
    Friend WithEvents Text_Furigana As System.Windows.Forms.TextBox
    Friend WithEvents Text_Keiyaku_Kbn As System.Windows.Forms.TextBox
    Friend WithEvents Text_Sex As System.Windows.Forms.TextBox
    Friend WithEvents Text_Jyusyo1 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Jyusyo2 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Tel As System.Windows.Forms.TextBox
    Friend WithEvents Text_Keitai As System.Windows.Forms.TextBox
    Friend WithEvents Label_Keiyaku_Kbn As System.Windows.Forms.Label
    Friend WithEvents Label_Sex As System.Windows.Forms.Label
    Friend WithEvents Text_Siyosya As System.Windows.Forms.TextBox
    Friend WithEvents Text_SiyosyaBikou As System.Windows.Forms.TextBox
    Friend WithEvents Text_Hosyonin As System.Windows.Forms.TextBox
    Friend WithEvents Text_HosyoninBikou As System.Windows.Forms.TextBox
    Friend WithEvents Label_Wareki As System.Windows.Forms.Label
    Friend WithEvents Text_DelYY As System.Windows.Forms.TextBox
    Friend WithEvents Text_DelMM As System.Windows.Forms.TextBox
    Friend WithEvents Text_DelDD As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Text_Yuno1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Text_Yuno2 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label

End Class
