Partial Class YK1I04F
    Inherits System.Windows.Forms.Form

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
        Me.Text_GyoNo = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Text_kaku = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Labe_Memo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Labe_Kou_azu = New System.Windows.Forms.Label()
        Me.Labe_KaiYMD = New System.Windows.Forms.Label()
        Me.Labe_Yokin = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Labe_Sasihiki = New System.Windows.Forms.Label()
        Me.DataGridViewEX2 = New OrgUCDataGridViewEX.DataGridViewEX()
        Me.Text_KeiYakuNo = New System.Windows.Forms.TextBox()
        Me.Labe_KasiKbnNm = New System.Windows.Forms.Label()
        Me.Text_KashiKbn = New System.Windows.Forms.TextBox()
        Me.Text_KeiYakuShyaNo = New System.Windows.Forms.TextBox()
        Me.Labe_Name = New System.Windows.Forms.Label()
        Me.Text_BukenCD = New System.Windows.Forms.TextBox()
        Me.Labe_BukenNM = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Text_DD = New System.Windows.Forms.TextBox()
        Me.Text_MM = New System.Windows.Forms.TextBox()
        Me.Text_YY = New System.Windows.Forms.TextBox()
        Me.Labe_RekiNM = New System.Windows.Forms.Label()
        Me.DataGridViewEXA1 = New OrgUCDataGridViewEXA.DataGridViewEXA()
        Me.Label_Goukei = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label_17 = New System.Windows.Forms.Label()
        Me.Label_Tyousyu = New System.Windows.Forms.Label()
        Me.Label_Siharai = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DataGridViewEX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewEXA1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label1.Text = "精算入力"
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
        Me.Label2.Location = New System.Drawing.Point(4, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "行　　　　　№"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_GyoNo
        '
        Me.Text_GyoNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_GyoNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_GyoNo.Location = New System.Drawing.Point(166, 48)
        Me.Text_GyoNo.Name = "Text_GyoNo"
        Me.Text_GyoNo.Size = New System.Drawing.Size(86, 26)
        Me.Text_GyoNo.TabIndex = 0
        Me.Text_GyoNo.Text = "999"
        Me.Text_GyoNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.Text_kaku.TabIndex = 9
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
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 26)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "物 件 コ ー ド"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 26)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "契　　約　　№"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 26)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "契　約　者　№"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 26)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "解　　約　　日"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 26)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "精　　算　　日"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_Kou_azu
        '
        Me.Labe_Kou_azu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_Kou_azu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kou_azu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kou_azu.Location = New System.Drawing.Point(424, 180)
        Me.Labe_Kou_azu.Name = "Labe_Kou_azu"
        Me.Labe_Kou_azu.Size = New System.Drawing.Size(162, 26)
        Me.Labe_Kou_azu.TabIndex = 45
        Me.Labe_Kou_azu.Text = "預　　金"
        Me.Labe_Kou_azu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_KaiYMD
        '
        Me.Labe_KaiYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_KaiYMD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KaiYMD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KaiYMD.Location = New System.Drawing.Point(166, 180)
        Me.Labe_KaiYMD.Name = "Labe_KaiYMD"
        Me.Labe_KaiYMD.Size = New System.Drawing.Size(252, 26)
        Me.Labe_KaiYMD.TabIndex = 150
        Me.Labe_KaiYMD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_Yokin
        '
        Me.Labe_Yokin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Yokin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Yokin.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Yokin.Location = New System.Drawing.Point(424, 206)
        Me.Labe_Yokin.Name = "Labe_Yokin"
        Me.Labe_Yokin.Size = New System.Drawing.Size(162, 26)
        Me.Labe_Yokin.TabIndex = 151
        Me.Labe_Yokin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(838, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(162, 26)
        Me.Label13.TabIndex = 153
        Me.Label13.Text = "精算差引金額"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Sasihiki
        '
        Me.Labe_Sasihiki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Sasihiki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Sasihiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Sasihiki.Location = New System.Drawing.Point(838, 206)
        Me.Labe_Sasihiki.Name = "Labe_Sasihiki"
        Me.Labe_Sasihiki.Size = New System.Drawing.Size(162, 26)
        Me.Labe_Sasihiki.TabIndex = 154
        Me.Labe_Sasihiki.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridViewEX2
        '
        Me.DataGridViewEX2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEX2.Location = New System.Drawing.Point(4, 432)
        Me.DataGridViewEX2.Name = "DataGridViewEX2"
        Me.DataGridViewEX2.RowTemplate.Height = 21
        Me.DataGridViewEX2.Size = New System.Drawing.Size(1000, 166)
        Me.DataGridViewEX2.TabIndex = 155
        Me.DataGridViewEX2.TabStop = False
        '
        'Text_KeiYakuNo
        '
        Me.Text_KeiYakuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuNo.Location = New System.Drawing.Point(166, 126)
        Me.Text_KeiYakuNo.Name = "Text_KeiYakuNo"
        Me.Text_KeiYakuNo.Size = New System.Drawing.Size(86, 26)
        Me.Text_KeiYakuNo.TabIndex = 3
        Me.Text_KeiYakuNo.Text = "999999"
        Me.Text_KeiYakuNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_KasiKbnNm
        '
        Me.Labe_KasiKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_KasiKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KasiKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KasiKbnNm.Location = New System.Drawing.Point(252, 100)
        Me.Labe_KasiKbnNm.Name = "Labe_KasiKbnNm"
        Me.Labe_KasiKbnNm.Size = New System.Drawing.Size(748, 26)
        Me.Labe_KasiKbnNm.TabIndex = 168
        Me.Labe_KasiKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_KashiKbn
        '
        Me.Text_KashiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KashiKbn.Location = New System.Drawing.Point(166, 100)
        Me.Text_KashiKbn.Name = "Text_KashiKbn"
        Me.Text_KashiKbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_KashiKbn.TabIndex = 2
        Me.Text_KashiKbn.Text = "9"
        Me.Text_KashiKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KeiYakuShyaNo
        '
        Me.Text_KeiYakuShyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuShyaNo.Location = New System.Drawing.Point(166, 152)
        Me.Text_KeiYakuShyaNo.Name = "Text_KeiYakuShyaNo"
        Me.Text_KeiYakuShyaNo.Size = New System.Drawing.Size(86, 26)
        Me.Text_KeiYakuShyaNo.TabIndex = 4
        Me.Text_KeiYakuShyaNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_Name
        '
        Me.Labe_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Name.Location = New System.Drawing.Point(252, 152)
        Me.Labe_Name.Name = "Labe_Name"
        Me.Labe_Name.Size = New System.Drawing.Size(748, 26)
        Me.Labe_Name.TabIndex = 167
        Me.Labe_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_BukenCD
        '
        Me.Text_BukenCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BukenCD.Location = New System.Drawing.Point(166, 74)
        Me.Text_BukenCD.Name = "Text_BukenCD"
        Me.Text_BukenCD.Size = New System.Drawing.Size(86, 26)
        Me.Text_BukenCD.TabIndex = 1
        Me.Text_BukenCD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_BukenNM
        '
        Me.Labe_BukenNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_BukenNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_BukenNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_BukenNM.Location = New System.Drawing.Point(252, 74)
        Me.Labe_BukenNM.Name = "Labe_BukenNM"
        Me.Labe_BukenNM.Size = New System.Drawing.Size(748, 26)
        Me.Labe_BukenNM.TabIndex = 166
        Me.Labe_BukenNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 26)
        Me.Label9.TabIndex = 169
        Me.Label9.Text = "貸　付　区　分"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(384, 206)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(34, 26)
        Me.Label55.TabIndex = 176
        Me.Label55.Text = "日"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label54.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(320, 206)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 26)
        Me.Label54.TabIndex = 175
        Me.Label54.Text = "月"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(256, 206)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 26)
        Me.Label53.TabIndex = 174
        Me.Label53.Text = "年"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_DD
        '
        Me.Text_DD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DD.Location = New System.Drawing.Point(352, 206)
        Me.Text_DD.Name = "Text_DD"
        Me.Text_DD.Size = New System.Drawing.Size(32, 26)
        Me.Text_DD.TabIndex = 7
        Me.Text_DD.Text = "99"
        Me.Text_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_MM
        '
        Me.Text_MM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM.Location = New System.Drawing.Point(288, 206)
        Me.Text_MM.Name = "Text_MM"
        Me.Text_MM.Size = New System.Drawing.Size(32, 26)
        Me.Text_MM.TabIndex = 6
        Me.Text_MM.Text = "99"
        Me.Text_MM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_YY
        '
        Me.Text_YY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY.Location = New System.Drawing.Point(224, 206)
        Me.Text_YY.Name = "Text_YY"
        Me.Text_YY.Size = New System.Drawing.Size(32, 26)
        Me.Text_YY.TabIndex = 5
        Me.Text_YY.Text = "99"
        Me.Text_YY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_RekiNM
        '
        Me.Labe_RekiNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_RekiNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_RekiNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_RekiNM.Location = New System.Drawing.Point(166, 206)
        Me.Labe_RekiNM.Name = "Labe_RekiNM"
        Me.Labe_RekiNM.Size = New System.Drawing.Size(58, 26)
        Me.Labe_RekiNM.TabIndex = 173
        Me.Labe_RekiNM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewEXA1
        '
        Me.DataGridViewEXA1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEXA1.Location = New System.Drawing.Point(4, 240)
        Me.DataGridViewEXA1.Name = "DataGridViewEXA1"
        Me.DataGridViewEXA1.RowTemplate.Height = 21
        Me.DataGridViewEXA1.Size = New System.Drawing.Size(355, 189)
        Me.DataGridViewEXA1.TabIndex = 8
        Me.DataGridViewEXA1.TabStop = False
        '
        'Label_Goukei
        '
        Me.Label_Goukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Goukei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Goukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Goukei.Location = New System.Drawing.Point(631, 206)
        Me.Label_Goukei.Name = "Label_Goukei"
        Me.Label_Goukei.Size = New System.Drawing.Size(162, 26)
        Me.Label_Goukei.TabIndex = 179
        Me.Label_Goukei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(631, 180)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(162, 26)
        Me.Label10.TabIndex = 178
        Me.Label10.Text = "精算合計金額"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(586, 180)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 52)
        Me.Label11.TabIndex = 180
        Me.Label11.Text = "－"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(793, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 52)
        Me.Label12.TabIndex = 181
        Me.Label12.Text = "＝"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(424, 240)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(414, 26)
        Me.Label6.TabIndex = 182
        Me.Label6.Text = "契約者からの徴収金額"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_17
        '
        Me.Label_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_17.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_17.Location = New System.Drawing.Point(424, 276)
        Me.Label_17.Name = "Label_17"
        Me.Label_17.Size = New System.Drawing.Size(414, 26)
        Me.Label_17.TabIndex = 183
        Me.Label_17.Text = "契約者への支払い金額"
        Me.Label_17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Tyousyu
        '
        Me.Label_Tyousyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label_Tyousyu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Tyousyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Tyousyu.Location = New System.Drawing.Point(838, 240)
        Me.Label_Tyousyu.Name = "Label_Tyousyu"
        Me.Label_Tyousyu.Size = New System.Drawing.Size(162, 26)
        Me.Label_Tyousyu.TabIndex = 184
        Me.Label_Tyousyu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Siharai
        '
        Me.Label_Siharai.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label_Siharai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Siharai.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Siharai.Location = New System.Drawing.Point(838, 276)
        Me.Label_Siharai.Name = "Label_Siharai"
        Me.Label_Siharai.Size = New System.Drawing.Size(162, 26)
        Me.Label_Siharai.TabIndex = 185
        Me.Label_Siharai.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'YK1I04F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Label_Siharai)
        Me.Controls.Add(Me.Label_Tyousyu)
        Me.Controls.Add(Me.Label_17)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label_Goukei)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.DataGridViewEXA1)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Text_DD)
        Me.Controls.Add(Me.Text_MM)
        Me.Controls.Add(Me.Text_YY)
        Me.Controls.Add(Me.Labe_RekiNM)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text_KeiYakuNo)
        Me.Controls.Add(Me.Labe_KasiKbnNm)
        Me.Controls.Add(Me.Text_KashiKbn)
        Me.Controls.Add(Me.Text_KeiYakuShyaNo)
        Me.Controls.Add(Me.Labe_Name)
        Me.Controls.Add(Me.Text_BukenCD)
        Me.Controls.Add(Me.Labe_BukenNM)
        Me.Controls.Add(Me.DataGridViewEX2)
        Me.Controls.Add(Me.Labe_Sasihiki)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Labe_Yokin)
        Me.Controls.Add(Me.Labe_KaiYMD)
        Me.Controls.Add(Me.Labe_Kou_azu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Text_GyoNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1I04F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DataGridViewEX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewEXA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
