Partial Class YK1I05F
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Labe_Reki = New System.Windows.Forms.Label()
        Me.Text_KouYY = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Text_KouMM = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Labe_KouSu = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text_BuKenCD = New System.Windows.Forms.TextBox()
        Me.Labe_bukenNm = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text_KashiKbn = New System.Windows.Forms.TextBox()
        Me.Labe_KasiKbnNm = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text_KeiYakuNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label_KeiyakusyaNo = New System.Windows.Forms.Label()
        Me.Text_KeiYakuShyaNo = New System.Windows.Forms.TextBox()
        Me.Labe_Name = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Labe_SiyouNM = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Labe_SiyouKbnNm = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_ZeiKbn = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Labe_ZenKikan = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Labe_AzukariZan = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Labe_Reki_f = New System.Windows.Forms.Label()
        Me.Text_YY_f = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Text_MM_f = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Text_DD_f = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Labe_Reki_t = New System.Windows.Forms.Label()
        Me.Text_YY_t = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Text_MM_t = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Text_DD_t = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm01 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm02 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm03 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm04 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm05 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm06 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm07 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm08 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm09 = New System.Windows.Forms.Label()
        Me.Labe_KinZNm10 = New System.Windows.Forms.Label()
        Me.Labe_Kin01 = New System.Windows.Forms.Label()
        Me.Labe_Kin02 = New System.Windows.Forms.Label()
        Me.Labe_Kin03 = New System.Windows.Forms.Label()
        Me.Labe_Kin04 = New System.Windows.Forms.Label()
        Me.Labe_Kin05 = New System.Windows.Forms.Label()
        Me.Labe_Kin06 = New System.Windows.Forms.Label()
        Me.Labe_Kin07 = New System.Windows.Forms.Label()
        Me.Labe_Kin08 = New System.Windows.Forms.Label()
        Me.Labe_Kin09 = New System.Windows.Forms.Label()
        Me.Labe_Kin10 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Labe_KinNM01 = New System.Windows.Forms.Label()
        Me.Labe_KinNM02 = New System.Windows.Forms.Label()
        Me.Labe_KinNM03 = New System.Windows.Forms.Label()
        Me.Labe_KinNM04 = New System.Windows.Forms.Label()
        Me.Labe_KinNM05 = New System.Windows.Forms.Label()
        Me.Labe_KinNM06 = New System.Windows.Forms.Label()
        Me.Labe_KinNM07 = New System.Windows.Forms.Label()
        Me.Labe_KinNM08 = New System.Windows.Forms.Label()
        Me.Labe_KinNM09 = New System.Windows.Forms.Label()
        Me.Labe_KinNM10 = New System.Windows.Forms.Label()
        Me.Text_Kin01 = New System.Windows.Forms.TextBox()
        Me.Text_Kin02 = New System.Windows.Forms.TextBox()
        Me.Text_Kin03 = New System.Windows.Forms.TextBox()
        Me.Text_Kin04 = New System.Windows.Forms.TextBox()
        Me.Text_Kin05 = New System.Windows.Forms.TextBox()
        Me.Text_Kin06 = New System.Windows.Forms.TextBox()
        Me.Text_Kin07 = New System.Windows.Forms.TextBox()
        Me.Text_Kin08 = New System.Windows.Forms.TextBox()
        Me.Text_Kin09 = New System.Windows.Forms.TextBox()
        Me.Text_kin10 = New System.Windows.Forms.TextBox()
        Me.DataGridViewEX1 = New OrgUCDataGridViewEX.DataGridViewEX()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Text_kaku = New System.Windows.Forms.TextBox()
        Me.Labe_Memo = New System.Windows.Forms.Label()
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
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "契約更新入力"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 681)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1008, 22)
        Me.StatusStrip1.TabIndex = 29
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
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 26)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "更　新　年　月"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_Reki
        '
        Me.Labe_Reki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Reki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Reki.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Reki.Location = New System.Drawing.Point(166, 48)
        Me.Labe_Reki.Name = "Labe_Reki"
        Me.Labe_Reki.Size = New System.Drawing.Size(58, 26)
        Me.Labe_Reki.TabIndex = 32
        Me.Labe_Reki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KouYY
        '
        Me.Text_KouYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KouYY.Location = New System.Drawing.Point(224, 48)
        Me.Text_KouYY.Name = "Text_KouYY"
        Me.Text_KouYY.Size = New System.Drawing.Size(32, 26)
        Me.Text_KouYY.TabIndex = 0
        Me.Text_KouYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(256, 48)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 26)
        Me.Label53.TabIndex = 33
        Me.Label53.Text = "年"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KouMM
        '
        Me.Text_KouMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KouMM.Location = New System.Drawing.Point(288, 48)
        Me.Text_KouMM.Name = "Text_KouMM"
        Me.Text_KouMM.Size = New System.Drawing.Size(32, 26)
        Me.Text_KouMM.TabIndex = 1
        Me.Text_KouMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label54.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(320, 48)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 26)
        Me.Label54.TabIndex = 34
        Me.Label54.Text = "月"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(580, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 26)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "更　新　回　数"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KouSu
        '
        Me.Labe_KouSu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_KouSu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KouSu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KouSu.Location = New System.Drawing.Point(742, 48)
        Me.Labe_KouSu.Name = "Labe_KouSu"
        Me.Labe_KouSu.Size = New System.Drawing.Size(80, 26)
        Me.Labe_KouSu.TabIndex = 36
        Me.Labe_KouSu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Text_BuKenCD
        '
        Me.Text_BuKenCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BuKenCD.Location = New System.Drawing.Point(166, 74)
        Me.Text_BuKenCD.Name = "Text_BuKenCD"
        Me.Text_BuKenCD.Size = New System.Drawing.Size(86, 26)
        Me.Text_BuKenCD.TabIndex = 2
        Me.Text_BuKenCD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_bukenNm
        '
        Me.Labe_bukenNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_bukenNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_bukenNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_bukenNm.Location = New System.Drawing.Point(252, 74)
        Me.Labe_bukenNm.Name = "Labe_bukenNm"
        Me.Labe_bukenNm.Size = New System.Drawing.Size(748, 26)
        Me.Labe_bukenNm.TabIndex = 38
        Me.Labe_bukenNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 26)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "貸　付　区　分"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KashiKbn
        '
        Me.Text_KashiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KashiKbn.Location = New System.Drawing.Point(166, 100)
        Me.Text_KashiKbn.Name = "Text_KashiKbn"
        Me.Text_KashiKbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_KashiKbn.TabIndex = 3
        Me.Text_KashiKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_KasiKbnNm
        '
        Me.Labe_KasiKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_KasiKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KasiKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KasiKbnNm.Location = New System.Drawing.Point(252, 100)
        Me.Labe_KasiKbnNm.Name = "Labe_KasiKbnNm"
        Me.Labe_KasiKbnNm.Size = New System.Drawing.Size(302, 26)
        Me.Labe_KasiKbnNm.TabIndex = 40
        Me.Labe_KasiKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 26)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "契　　約　　№"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KeiYakuNo
        '
        Me.Text_KeiYakuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuNo.Location = New System.Drawing.Point(166, 126)
        Me.Text_KeiYakuNo.Name = "Text_KeiYakuNo"
        Me.Text_KeiYakuNo.Size = New System.Drawing.Size(86, 26)
        Me.Text_KeiYakuNo.TabIndex = 4
        Me.Text_KeiYakuNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 26)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "契　約　者　№"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_KeiyakusyaNo
        '
        Me.Label_KeiyakusyaNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_KeiyakusyaNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_KeiyakusyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_KeiyakusyaNo.Location = New System.Drawing.Point(166, 152)
        Me.Label_KeiyakusyaNo.Name = "Label_KeiyakusyaNo"
        Me.Label_KeiyakusyaNo.Size = New System.Drawing.Size(86, 26)
        Me.Label_KeiyakusyaNo.TabIndex = 43
        Me.Label_KeiyakusyaNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KeiYakuShyaNo
        '
        Me.Text_KeiYakuShyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuShyaNo.Location = New System.Drawing.Point(166, 152)
        Me.Text_KeiYakuShyaNo.Name = "Text_KeiYakuShyaNo"
        Me.Text_KeiYakuShyaNo.Size = New System.Drawing.Size(86, 26)
        Me.Text_KeiYakuShyaNo.TabIndex = 28
        Me.Text_KeiYakuShyaNo.TabStop = False
        Me.Text_KeiYakuShyaNo.Visible = False
        Me.Text_KeiYakuShyaNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_Name
        '
        Me.Labe_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Name.Location = New System.Drawing.Point(252, 152)
        Me.Labe_Name.Name = "Labe_Name"
        Me.Labe_Name.Size = New System.Drawing.Size(302, 26)
        Me.Labe_Name.TabIndex = 44
        Me.Labe_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(580, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 26)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "使　　用　　者"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_SiyouNM
        '
        Me.Labe_SiyouNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_SiyouNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_SiyouNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_SiyouNM.Location = New System.Drawing.Point(742, 152)
        Me.Labe_SiyouNM.Name = "Labe_SiyouNM"
        Me.Labe_SiyouNM.Size = New System.Drawing.Size(258, 26)
        Me.Labe_SiyouNM.TabIndex = 46
        Me.Labe_SiyouNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(4, 178)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(162, 26)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "使　用　区　分"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_SiyouKbnNm
        '
        Me.Labe_SiyouKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_SiyouKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_SiyouKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_SiyouKbnNm.Location = New System.Drawing.Point(166, 178)
        Me.Labe_SiyouKbnNm.Name = "Labe_SiyouKbnNm"
        Me.Labe_SiyouKbnNm.Size = New System.Drawing.Size(388, 26)
        Me.Labe_SiyouKbnNm.TabIndex = 48
        Me.Labe_SiyouKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(580, 178)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 26)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "消 費 税 区 分"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_ZeiKbn
        '
        Me.Label_ZeiKbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_ZeiKbn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_ZeiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ZeiKbn.Location = New System.Drawing.Point(742, 178)
        Me.Label_ZeiKbn.Name = "Label_ZeiKbn"
        Me.Label_ZeiKbn.Size = New System.Drawing.Size(258, 26)
        Me.Label_ZeiKbn.TabIndex = 50
        Me.Label_ZeiKbn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(4, 204)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(162, 26)
        Me.Label46.TabIndex = 51
        Me.Label46.Text = "前 契 約 期 間"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_ZenKikan
        '
        Me.Labe_ZenKikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_ZenKikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_ZenKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_ZenKikan.Location = New System.Drawing.Point(166, 204)
        Me.Labe_ZenKikan.Name = "Labe_ZenKikan"
        Me.Labe_ZenKikan.Size = New System.Drawing.Size(388, 26)
        Me.Labe_ZenKikan.TabIndex = 52
        Me.Labe_ZenKikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(580, 204)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(162, 26)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "預 り 金 残 高"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_AzukariZan
        '
        Me.Labe_AzukariZan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_AzukariZan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_AzukariZan.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_AzukariZan.Location = New System.Drawing.Point(742, 204)
        Me.Labe_AzukariZan.Name = "Labe_AzukariZan"
        Me.Labe_AzukariZan.Size = New System.Drawing.Size(258, 26)
        Me.Labe_AzukariZan.TabIndex = 54
        Me.Labe_AzukariZan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(4, 232)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(162, 52)
        Me.Label47.TabIndex = 55
        Me.Label47.Text = "契　約　期　間"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_Reki_f
        '
        Me.Labe_Reki_f.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Reki_f.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Reki_f.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Reki_f.Location = New System.Drawing.Point(166, 232)
        Me.Labe_Reki_f.Name = "Labe_Reki_f"
        Me.Labe_Reki_f.Size = New System.Drawing.Size(58, 26)
        Me.Labe_Reki_f.TabIndex = 56
        Me.Labe_Reki_f.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_YY_f
        '
        Me.Text_YY_f.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY_f.Location = New System.Drawing.Point(224, 232)
        Me.Text_YY_f.Name = "Text_YY_f"
        Me.Text_YY_f.Size = New System.Drawing.Size(32, 26)
        Me.Text_YY_f.TabIndex = 5
        Me.Text_YY_f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label51.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.Location = New System.Drawing.Point(256, 232)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 26)
        Me.Label51.TabIndex = 57
        Me.Label51.Text = "年"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_MM_f
        '
        Me.Text_MM_f.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM_f.Location = New System.Drawing.Point(288, 232)
        Me.Text_MM_f.Name = "Text_MM_f"
        Me.Text_MM_f.Size = New System.Drawing.Size(32, 26)
        Me.Text_MM_f.TabIndex = 6
        Me.Text_MM_f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label52.Location = New System.Drawing.Point(320, 232)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(32, 26)
        Me.Label52.TabIndex = 58
        Me.Label52.Text = "月"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_DD_f
        '
        Me.Text_DD_f.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DD_f.Location = New System.Drawing.Point(352, 232)
        Me.Text_DD_f.Name = "Text_DD_f"
        Me.Text_DD_f.Size = New System.Drawing.Size(32, 26)
        Me.Text_DD_f.TabIndex = 7
        Me.Text_DD_f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(384, 232)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(170, 26)
        Me.Label55.TabIndex = 59
        Me.Label55.Text = "日から"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_Reki_t
        '
        Me.Labe_Reki_t.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Reki_t.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Reki_t.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Reki_t.Location = New System.Drawing.Point(166, 258)
        Me.Labe_Reki_t.Name = "Labe_Reki_t"
        Me.Labe_Reki_t.Size = New System.Drawing.Size(58, 26)
        Me.Labe_Reki_t.TabIndex = 60
        Me.Labe_Reki_t.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_YY_t
        '
        Me.Text_YY_t.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY_t.Location = New System.Drawing.Point(224, 258)
        Me.Text_YY_t.Name = "Text_YY_t"
        Me.Text_YY_t.Size = New System.Drawing.Size(32, 26)
        Me.Text_YY_t.TabIndex = 8
        Me.Text_YY_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label58.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.Location = New System.Drawing.Point(256, 258)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(32, 26)
        Me.Label58.TabIndex = 61
        Me.Label58.Text = "年"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_MM_t
        '
        Me.Text_MM_t.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM_t.Location = New System.Drawing.Point(288, 258)
        Me.Text_MM_t.Name = "Text_MM_t"
        Me.Text_MM_t.Size = New System.Drawing.Size(32, 26)
        Me.Text_MM_t.TabIndex = 9
        Me.Text_MM_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label57.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.Location = New System.Drawing.Point(320, 258)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(32, 26)
        Me.Label57.TabIndex = 62
        Me.Label57.Text = "月"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_DD_t
        '
        Me.Text_DD_t.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DD_t.Location = New System.Drawing.Point(352, 258)
        Me.Text_DD_t.Name = "Text_DD_t"
        Me.Text_DD_t.Size = New System.Drawing.Size(32, 26)
        Me.Text_DD_t.TabIndex = 10
        Me.Text_DD_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label60.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label60.Location = New System.Drawing.Point(384, 258)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(170, 26)
        Me.Label60.TabIndex = 63
        Me.Label60.Text = "日まで"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(4, 288)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(1000, 26)
        Me.Label24.TabIndex = 64
        Me.Label24.Text = "前回の契約金額"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_KinZNm01
        '
        Me.Labe_KinZNm01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm01.Location = New System.Drawing.Point(4, 314)
        Me.Labe_KinZNm01.Name = "Labe_KinZNm01"
        Me.Labe_KinZNm01.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm01.TabIndex = 65
        Me.Labe_KinZNm01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm02
        '
        Me.Labe_KinZNm02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm02.Location = New System.Drawing.Point(104, 314)
        Me.Labe_KinZNm02.Name = "Labe_KinZNm02"
        Me.Labe_KinZNm02.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm02.TabIndex = 66
        Me.Labe_KinZNm02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm03
        '
        Me.Labe_KinZNm03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm03.Location = New System.Drawing.Point(204, 314)
        Me.Labe_KinZNm03.Name = "Labe_KinZNm03"
        Me.Labe_KinZNm03.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm03.TabIndex = 67
        Me.Labe_KinZNm03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm04
        '
        Me.Labe_KinZNm04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm04.Location = New System.Drawing.Point(304, 314)
        Me.Labe_KinZNm04.Name = "Labe_KinZNm04"
        Me.Labe_KinZNm04.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm04.TabIndex = 68
        Me.Labe_KinZNm04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm05
        '
        Me.Labe_KinZNm05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm05.Location = New System.Drawing.Point(404, 314)
        Me.Labe_KinZNm05.Name = "Labe_KinZNm05"
        Me.Labe_KinZNm05.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm05.TabIndex = 69
        Me.Labe_KinZNm05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm06
        '
        Me.Labe_KinZNm06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm06.Location = New System.Drawing.Point(504, 314)
        Me.Labe_KinZNm06.Name = "Labe_KinZNm06"
        Me.Labe_KinZNm06.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm06.TabIndex = 70
        Me.Labe_KinZNm06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm07
        '
        Me.Labe_KinZNm07.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm07.Location = New System.Drawing.Point(604, 314)
        Me.Labe_KinZNm07.Name = "Labe_KinZNm07"
        Me.Labe_KinZNm07.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm07.TabIndex = 71
        Me.Labe_KinZNm07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm08
        '
        Me.Labe_KinZNm08.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm08.Location = New System.Drawing.Point(704, 314)
        Me.Labe_KinZNm08.Name = "Labe_KinZNm08"
        Me.Labe_KinZNm08.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm08.TabIndex = 72
        Me.Labe_KinZNm08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm09
        '
        Me.Labe_KinZNm09.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm09.Location = New System.Drawing.Point(804, 314)
        Me.Labe_KinZNm09.Name = "Labe_KinZNm09"
        Me.Labe_KinZNm09.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm09.TabIndex = 73
        Me.Labe_KinZNm09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinZNm10
        '
        Me.Labe_KinZNm10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinZNm10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinZNm10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinZNm10.Location = New System.Drawing.Point(904, 314)
        Me.Labe_KinZNm10.Name = "Labe_KinZNm10"
        Me.Labe_KinZNm10.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinZNm10.TabIndex = 74
        Me.Labe_KinZNm10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_Kin01
        '
        Me.Labe_Kin01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin01.Location = New System.Drawing.Point(4, 340)
        Me.Labe_Kin01.Name = "Labe_Kin01"
        Me.Labe_Kin01.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin01.TabIndex = 75
        Me.Labe_Kin01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin02
        '
        Me.Labe_Kin02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin02.Location = New System.Drawing.Point(104, 340)
        Me.Labe_Kin02.Name = "Labe_Kin02"
        Me.Labe_Kin02.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin02.TabIndex = 76
        Me.Labe_Kin02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin03
        '
        Me.Labe_Kin03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin03.Location = New System.Drawing.Point(204, 340)
        Me.Labe_Kin03.Name = "Labe_Kin03"
        Me.Labe_Kin03.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin03.TabIndex = 77
        Me.Labe_Kin03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin04
        '
        Me.Labe_Kin04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin04.Location = New System.Drawing.Point(304, 340)
        Me.Labe_Kin04.Name = "Labe_Kin04"
        Me.Labe_Kin04.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin04.TabIndex = 78
        Me.Labe_Kin04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin05
        '
        Me.Labe_Kin05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin05.Location = New System.Drawing.Point(404, 340)
        Me.Labe_Kin05.Name = "Labe_Kin05"
        Me.Labe_Kin05.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin05.TabIndex = 79
        Me.Labe_Kin05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin06
        '
        Me.Labe_Kin06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin06.Location = New System.Drawing.Point(504, 340)
        Me.Labe_Kin06.Name = "Labe_Kin06"
        Me.Labe_Kin06.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin06.TabIndex = 80
        Me.Labe_Kin06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin07
        '
        Me.Labe_Kin07.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin07.Location = New System.Drawing.Point(604, 340)
        Me.Labe_Kin07.Name = "Labe_Kin07"
        Me.Labe_Kin07.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin07.TabIndex = 81
        Me.Labe_Kin07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin08
        '
        Me.Labe_Kin08.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin08.Location = New System.Drawing.Point(704, 340)
        Me.Labe_Kin08.Name = "Labe_Kin08"
        Me.Labe_Kin08.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin08.TabIndex = 82
        Me.Labe_Kin08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin09
        '
        Me.Labe_Kin09.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin09.Location = New System.Drawing.Point(804, 340)
        Me.Labe_Kin09.Name = "Labe_Kin09"
        Me.Labe_Kin09.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin09.TabIndex = 83
        Me.Labe_Kin09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_Kin10
        '
        Me.Labe_Kin10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kin10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kin10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kin10.Location = New System.Drawing.Point(904, 340)
        Me.Labe_Kin10.Name = "Labe_Kin10"
        Me.Labe_Kin10.Size = New System.Drawing.Size(100, 26)
        Me.Labe_Kin10.TabIndex = 84
        Me.Labe_Kin10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(4, 370)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(1000, 26)
        Me.Label48.TabIndex = 85
        Me.Label48.Text = "更新後の契約金額"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_KinNM01
        '
        Me.Labe_KinNM01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM01.Location = New System.Drawing.Point(4, 396)
        Me.Labe_KinNM01.Name = "Labe_KinNM01"
        Me.Labe_KinNM01.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM01.TabIndex = 86
        Me.Labe_KinNM01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM02
        '
        Me.Labe_KinNM02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM02.Location = New System.Drawing.Point(104, 396)
        Me.Labe_KinNM02.Name = "Labe_KinNM02"
        Me.Labe_KinNM02.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM02.TabIndex = 87
        Me.Labe_KinNM02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM03
        '
        Me.Labe_KinNM03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM03.Location = New System.Drawing.Point(204, 396)
        Me.Labe_KinNM03.Name = "Labe_KinNM03"
        Me.Labe_KinNM03.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM03.TabIndex = 88
        Me.Labe_KinNM03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM04
        '
        Me.Labe_KinNM04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM04.Location = New System.Drawing.Point(304, 396)
        Me.Labe_KinNM04.Name = "Labe_KinNM04"
        Me.Labe_KinNM04.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM04.TabIndex = 89
        Me.Labe_KinNM04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM05
        '
        Me.Labe_KinNM05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM05.Location = New System.Drawing.Point(404, 396)
        Me.Labe_KinNM05.Name = "Labe_KinNM05"
        Me.Labe_KinNM05.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM05.TabIndex = 90
        Me.Labe_KinNM05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM06
        '
        Me.Labe_KinNM06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM06.Location = New System.Drawing.Point(504, 396)
        Me.Labe_KinNM06.Name = "Labe_KinNM06"
        Me.Labe_KinNM06.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM06.TabIndex = 91
        Me.Labe_KinNM06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM07
        '
        Me.Labe_KinNM07.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM07.Location = New System.Drawing.Point(604, 396)
        Me.Labe_KinNM07.Name = "Labe_KinNM07"
        Me.Labe_KinNM07.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM07.TabIndex = 92
        Me.Labe_KinNM07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM08
        '
        Me.Labe_KinNM08.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM08.Location = New System.Drawing.Point(704, 396)
        Me.Labe_KinNM08.Name = "Labe_KinNM08"
        Me.Labe_KinNM08.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM08.TabIndex = 93
        Me.Labe_KinNM08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM09
        '
        Me.Labe_KinNM09.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM09.Location = New System.Drawing.Point(804, 396)
        Me.Labe_KinNM09.Name = "Labe_KinNM09"
        Me.Labe_KinNM09.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM09.TabIndex = 94
        Me.Labe_KinNM09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM10
        '
        Me.Labe_KinNM10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM10.Location = New System.Drawing.Point(904, 396)
        Me.Labe_KinNM10.Name = "Labe_KinNM10"
        Me.Labe_KinNM10.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM10.TabIndex = 95
        Me.Labe_KinNM10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_Kin01
        '
        Me.Text_Kin01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin01.Location = New System.Drawing.Point(4, 422)
        Me.Text_Kin01.Name = "Text_Kin01"
        Me.Text_Kin01.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin01.TabIndex = 11
        Me.Text_Kin01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin02
        '
        Me.Text_Kin02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin02.Location = New System.Drawing.Point(104, 422)
        Me.Text_Kin02.Name = "Text_Kin02"
        Me.Text_Kin02.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin02.TabIndex = 12
        Me.Text_Kin02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin03
        '
        Me.Text_Kin03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin03.Location = New System.Drawing.Point(204, 422)
        Me.Text_Kin03.Name = "Text_Kin03"
        Me.Text_Kin03.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin03.TabIndex = 13
        Me.Text_Kin03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin04
        '
        Me.Text_Kin04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin04.Location = New System.Drawing.Point(304, 422)
        Me.Text_Kin04.Name = "Text_Kin04"
        Me.Text_Kin04.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin04.TabIndex = 14
        Me.Text_Kin04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin05
        '
        Me.Text_Kin05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin05.Location = New System.Drawing.Point(404, 422)
        Me.Text_Kin05.Name = "Text_Kin05"
        Me.Text_Kin05.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin05.TabIndex = 15
        Me.Text_Kin05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin06
        '
        Me.Text_Kin06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin06.Location = New System.Drawing.Point(504, 422)
        Me.Text_Kin06.Name = "Text_Kin06"
        Me.Text_Kin06.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin06.TabIndex = 16
        Me.Text_Kin06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin07
        '
        Me.Text_Kin07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin07.Location = New System.Drawing.Point(604, 422)
        Me.Text_Kin07.Name = "Text_Kin07"
        Me.Text_Kin07.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin07.TabIndex = 17
        Me.Text_Kin07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin08
        '
        Me.Text_Kin08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin08.Location = New System.Drawing.Point(704, 422)
        Me.Text_Kin08.Name = "Text_Kin08"
        Me.Text_Kin08.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin08.TabIndex = 18
        Me.Text_Kin08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin09
        '
        Me.Text_Kin09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin09.Location = New System.Drawing.Point(804, 422)
        Me.Text_Kin09.Name = "Text_Kin09"
        Me.Text_Kin09.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin09.TabIndex = 19
        Me.Text_Kin09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_kin10
        '
        Me.Text_kin10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kin10.Location = New System.Drawing.Point(904, 422)
        Me.Text_kin10.Name = "Text_kin10"
        Me.Text_kin10.Size = New System.Drawing.Size(100, 26)
        Me.Text_kin10.TabIndex = 20
        Me.Text_kin10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DataGridViewEX1
        '
        Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEX1.Location = New System.Drawing.Point(4, 452)
        Me.DataGridViewEX1.Name = "DataGridViewEX1"
        Me.DataGridViewEX1.RowTemplate.Height = 21
        Me.DataGridViewEX1.Size = New System.Drawing.Size(1000, 144)
        Me.DataGridViewEX1.TabIndex = 22
        Me.DataGridViewEX1.TabStop = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(888, 600)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 26)
        Me.Label23.TabIndex = 96
        Me.Label23.Text = "確認"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_kaku
        '
        Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kaku.Location = New System.Drawing.Point(972, 600)
        Me.Text_kaku.Name = "Text_kaku"
        Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
        Me.Text_kaku.TabIndex = 21
        Me.Text_kaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_Memo
        '
        Me.Labe_Memo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_Memo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Memo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Memo.Location = New System.Drawing.Point(0, 628)
        Me.Labe_Memo.Name = "Labe_Memo"
        Me.Labe_Memo.Size = New System.Drawing.Size(1006, 50)
        Me.Labe_Memo.TabIndex = 97
        '
        'YK1I05F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.DataGridViewEX1)
        Me.Controls.Add(Me.Text_kin10)
        Me.Controls.Add(Me.Text_Kin09)
        Me.Controls.Add(Me.Text_Kin08)
        Me.Controls.Add(Me.Text_Kin07)
        Me.Controls.Add(Me.Text_Kin06)
        Me.Controls.Add(Me.Text_Kin05)
        Me.Controls.Add(Me.Text_Kin04)
        Me.Controls.Add(Me.Text_Kin03)
        Me.Controls.Add(Me.Text_Kin02)
        Me.Controls.Add(Me.Text_Kin01)
        Me.Controls.Add(Me.Labe_KinNM10)
        Me.Controls.Add(Me.Labe_KinNM09)
        Me.Controls.Add(Me.Labe_KinNM08)
        Me.Controls.Add(Me.Labe_KinNM07)
        Me.Controls.Add(Me.Labe_KinNM06)
        Me.Controls.Add(Me.Labe_KinNM05)
        Me.Controls.Add(Me.Labe_KinNM04)
        Me.Controls.Add(Me.Labe_KinNM03)
        Me.Controls.Add(Me.Labe_KinNM02)
        Me.Controls.Add(Me.Labe_KinNM01)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Labe_Kin10)
        Me.Controls.Add(Me.Labe_Kin09)
        Me.Controls.Add(Me.Labe_Kin08)
        Me.Controls.Add(Me.Labe_Kin07)
        Me.Controls.Add(Me.Labe_Kin06)
        Me.Controls.Add(Me.Labe_Kin05)
        Me.Controls.Add(Me.Labe_Kin04)
        Me.Controls.Add(Me.Labe_Kin03)
        Me.Controls.Add(Me.Labe_Kin02)
        Me.Controls.Add(Me.Labe_Kin01)
        Me.Controls.Add(Me.Labe_KinZNm10)
        Me.Controls.Add(Me.Labe_KinZNm09)
        Me.Controls.Add(Me.Labe_KinZNm08)
        Me.Controls.Add(Me.Labe_KinZNm07)
        Me.Controls.Add(Me.Labe_KinZNm06)
        Me.Controls.Add(Me.Labe_KinZNm05)
        Me.Controls.Add(Me.Labe_KinZNm04)
        Me.Controls.Add(Me.Labe_KinZNm03)
        Me.Controls.Add(Me.Labe_KinZNm02)
        Me.Controls.Add(Me.Labe_KinZNm01)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.Text_DD_t)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Text_MM_t)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Text_YY_t)
        Me.Controls.Add(Me.Labe_Reki_t)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Text_DD_f)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Text_MM_f)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Text_YY_f)
        Me.Controls.Add(Me.Labe_Reki_f)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Labe_AzukariZan)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Labe_ZenKikan)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label_ZeiKbn)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Labe_SiyouKbnNm)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Labe_SiyouNM)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Labe_Name)
        Me.Controls.Add(Me.Text_KeiYakuShyaNo)
        Me.Controls.Add(Me.Label_KeiyakusyaNo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text_KeiYakuNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Labe_KasiKbnNm)
        Me.Controls.Add(Me.Text_KashiKbn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Labe_bukenNm)
        Me.Controls.Add(Me.Text_BuKenCD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Labe_KouSu)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Text_KouMM)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Text_KouYY)
        Me.Controls.Add(Me.Labe_Reki)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1I05F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "YK1I05[契約更新入力] "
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
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEX1 As OrgUCDataGridViewEX.DataGridViewEX
    Friend WithEvents Labe_Reki As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Text_KouMM As System.Windows.Forms.TextBox
    Friend WithEvents Text_KouYY As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Labe_AzukariZan As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm01 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm02 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm04 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm03 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm06 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm05 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm08 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm07 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm10 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinZNm09 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin01 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin02 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin04 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin03 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin06 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin05 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin08 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin07 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin10 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kin09 As System.Windows.Forms.Label
    Friend WithEvents Labe_ZenKikan As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Labe_KouSu As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Labe_KasiKbnNm As System.Windows.Forms.Label
    Friend WithEvents Labe_bukenNm As System.Windows.Forms.Label
    Friend WithEvents Text_KeiYakuNo As System.Windows.Forms.TextBox
    Friend WithEvents Text_KashiKbn As System.Windows.Forms.TextBox
    Friend WithEvents Text_BuKenCD As System.Windows.Forms.TextBox
    Friend WithEvents Labe_Name As System.Windows.Forms.Label
    Friend WithEvents Text_KeiYakuShyaNo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Labe_SiyouNM As System.Windows.Forms.Label
    Friend WithEvents Labe_Reki_t As System.Windows.Forms.Label
    Friend WithEvents Labe_Reki_f As System.Windows.Forms.Label
End Class
