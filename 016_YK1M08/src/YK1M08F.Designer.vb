Partial Class YK1M08F
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label17 = New System.Windows.Forms.Label
        Me.Text_kaku = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Labe_Memo = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Labe_KinNM01 = New System.Windows.Forms.Label
        Me.Labe_KinNM02 = New System.Windows.Forms.Label
        Me.Labe_KinNM03 = New System.Windows.Forms.Label
        Me.Labe_KinNM04 = New System.Windows.Forms.Label
        Me.Labe_KinNM05 = New System.Windows.Forms.Label
        Me.Labe_KinNM10 = New System.Windows.Forms.Label
        Me.Labe_KinNM09 = New System.Windows.Forms.Label
        Me.Labe_KinNM08 = New System.Windows.Forms.Label
        Me.Labe_KinNM07 = New System.Windows.Forms.Label
        Me.Labe_KinNM06 = New System.Windows.Forms.Label
        Me.Text_TinKeiNo = New System.Windows.Forms.TextBox
        Me.Text_KeiYakuShyaNo = New System.Windows.Forms.TextBox
        Me.Text_KaiSu = New System.Windows.Forms.TextBox
        Me.Text_BuKenCD = New System.Windows.Forms.TextBox
        Me.Text_BukenKbn = New System.Windows.Forms.TextBox
        Me.Text_KashiKbn = New System.Windows.Forms.TextBox
        Me.Text_KeiYakuNo = New System.Windows.Forms.TextBox
        Me.Labe_bukenNm = New System.Windows.Forms.Label
        Me.Labe_BukenKbnNm = New System.Windows.Forms.Label
        Me.Labe_KasiKbnNm = New System.Windows.Forms.Label
        Me.Text_Kin01 = New System.Windows.Forms.TextBox
        Me.Text_Kin02 = New System.Windows.Forms.TextBox
        Me.Text_Kin03 = New System.Windows.Forms.TextBox
        Me.Text_Kin04 = New System.Windows.Forms.TextBox
        Me.Text_Kin05 = New System.Windows.Forms.TextBox
        Me.Text_Kin06 = New System.Windows.Forms.TextBox
        Me.Text_Kin07 = New System.Windows.Forms.TextBox
        Me.Text_Kin08 = New System.Windows.Forms.TextBox
        Me.Text_Kin09 = New System.Windows.Forms.TextBox
        Me.Text_kin10 = New System.Windows.Forms.TextBox
        Me.Labe_Name = New System.Windows.Forms.Label
        Me.Labe_Kana = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Text_DD = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Text_MM = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label_Wareki = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label_Kaikei_DD = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label_Kaikei_MM = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label_Kaikei_YY = New System.Windows.Forms.Label
        Me.Text_YY = New System.Windows.Forms.TextBox
        Me.Label_Kaikei_Wareki = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label_Syunyu_Goukei = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Text_Zenki_Azukari = New System.Windows.Forms.TextBox
        Me.Label_Kaikei_Kikan = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label_Keiyaku_Kikan = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label_Siyousya = New System.Windows.Forms.Label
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
        Me.Label1.Text = "残高・収入合計入力"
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
        Me.Label2.Location = New System.Drawing.Point(4, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "賃 貸 契 約 №"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 26)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "契  約  者  №"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 26)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "氏　　　　　名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 26)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "フ　リ　ガ　ナ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 26)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "使　　用　　者"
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
        Me.Label17.Location = New System.Drawing.Point(392, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(162, 26)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "更　新　回　数"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_kaku
        '
        Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kaku.Location = New System.Drawing.Point(972, 600)
        Me.Text_kaku.Name = "Text_kaku"
        Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
        Me.Text_kaku.TabIndex = 21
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
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(392, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 26)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "契　　約　　№"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(392, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 26)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "貸　付　区　分"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(392, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(162, 26)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "物　件　区　分"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(392, 80)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(162, 26)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "物 件 コ ー ド"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM01
        '
        Me.Labe_KinNM01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM01.Location = New System.Drawing.Point(4, 306)
        Me.Labe_KinNM01.Name = "Labe_KinNM01"
        Me.Labe_KinNM01.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM01.TabIndex = 49
        Me.Labe_KinNM01.Text = "賃 貸 料"
        Me.Labe_KinNM01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM02
        '
        Me.Labe_KinNM02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM02.Location = New System.Drawing.Point(104, 306)
        Me.Labe_KinNM02.Name = "Labe_KinNM02"
        Me.Labe_KinNM02.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM02.TabIndex = 50
        Me.Labe_KinNM02.Text = "共 益 費"
        Me.Labe_KinNM02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM03
        '
        Me.Labe_KinNM03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM03.Location = New System.Drawing.Point(204, 306)
        Me.Labe_KinNM03.Name = "Labe_KinNM03"
        Me.Labe_KinNM03.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM03.TabIndex = 51
        Me.Labe_KinNM03.Text = "敷  　金"
        Me.Labe_KinNM03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM04
        '
        Me.Labe_KinNM04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM04.Location = New System.Drawing.Point(304, 306)
        Me.Labe_KinNM04.Name = "Labe_KinNM04"
        Me.Labe_KinNM04.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM04.TabIndex = 52
        Me.Labe_KinNM04.Text = "礼　　金"
        Me.Labe_KinNM04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM05
        '
        Me.Labe_KinNM05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM05.Location = New System.Drawing.Point(404, 306)
        Me.Labe_KinNM05.Name = "Labe_KinNM05"
        Me.Labe_KinNM05.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM05.TabIndex = 53
        Me.Labe_KinNM05.Text = "更 新 料"
        Me.Labe_KinNM05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM10
        '
        Me.Labe_KinNM10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM10.Location = New System.Drawing.Point(904, 306)
        Me.Labe_KinNM10.Name = "Labe_KinNM10"
        Me.Labe_KinNM10.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM10.TabIndex = 58
        Me.Labe_KinNM10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM09
        '
        Me.Labe_KinNM09.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM09.Location = New System.Drawing.Point(804, 306)
        Me.Labe_KinNM09.Name = "Labe_KinNM09"
        Me.Labe_KinNM09.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM09.TabIndex = 57
        Me.Labe_KinNM09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM08
        '
        Me.Labe_KinNM08.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM08.Location = New System.Drawing.Point(704, 306)
        Me.Labe_KinNM08.Name = "Labe_KinNM08"
        Me.Labe_KinNM08.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM08.TabIndex = 56
        Me.Labe_KinNM08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM07
        '
        Me.Labe_KinNM07.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM07.Location = New System.Drawing.Point(604, 306)
        Me.Labe_KinNM07.Name = "Labe_KinNM07"
        Me.Labe_KinNM07.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM07.TabIndex = 55
        Me.Labe_KinNM07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM06
        '
        Me.Labe_KinNM06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM06.Location = New System.Drawing.Point(504, 306)
        Me.Labe_KinNM06.Name = "Labe_KinNM06"
        Me.Labe_KinNM06.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM06.TabIndex = 54
        Me.Labe_KinNM06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_TinKeiNo
        '
        Me.Text_TinKeiNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_TinKeiNo.Location = New System.Drawing.Point(166, 50)
        Me.Text_TinKeiNo.Name = "Text_TinKeiNo"
        Me.Text_TinKeiNo.Size = New System.Drawing.Size(114, 26)
        Me.Text_TinKeiNo.TabIndex = 0
        Me.Text_TinKeiNo.Text = "99999999"
        '
        'Text_KeiYakuShyaNo
        '
        Me.Text_KeiYakuShyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuShyaNo.Location = New System.Drawing.Point(166, 80)
        Me.Text_KeiYakuShyaNo.Name = "Text_KeiYakuShyaNo"
        Me.Text_KeiYakuShyaNo.Size = New System.Drawing.Size(220, 26)
        Me.Text_KeiYakuShyaNo.TabIndex = 2
        Me.Text_KeiYakuShyaNo.Text = "99999999"
        '
        'Text_KaiSu
        '
        Me.Text_KaiSu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KaiSu.Location = New System.Drawing.Point(554, 50)
        Me.Text_KaiSu.Name = "Text_KaiSu"
        Me.Text_KaiSu.Size = New System.Drawing.Size(80, 26)
        Me.Text_KaiSu.TabIndex = 1
        Me.Text_KaiSu.Text = "99"
        Me.Text_KaiSu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_BuKenCD
        '
        Me.Text_BuKenCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BuKenCD.Location = New System.Drawing.Point(554, 80)
        Me.Text_BuKenCD.Name = "Text_BuKenCD"
        Me.Text_BuKenCD.Size = New System.Drawing.Size(80, 26)
        Me.Text_BuKenCD.TabIndex = 3
        Me.Text_BuKenCD.Text = "999999"
        '
        'Text_BukenKbn
        '
        Me.Text_BukenKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BukenKbn.Location = New System.Drawing.Point(554, 106)
        Me.Text_BukenKbn.Name = "Text_BukenKbn"
        Me.Text_BukenKbn.Size = New System.Drawing.Size(80, 26)
        Me.Text_BukenKbn.TabIndex = 4
        Me.Text_BukenKbn.Text = "9"
        Me.Text_BukenKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KashiKbn
        '
        Me.Text_KashiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KashiKbn.Location = New System.Drawing.Point(554, 132)
        Me.Text_KashiKbn.Name = "Text_KashiKbn"
        Me.Text_KashiKbn.Size = New System.Drawing.Size(80, 26)
        Me.Text_KashiKbn.TabIndex = 5
        Me.Text_KashiKbn.Text = "9"
        Me.Text_KashiKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KeiYakuNo
        '
        Me.Text_KeiYakuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuNo.Location = New System.Drawing.Point(554, 158)
        Me.Text_KeiYakuNo.Name = "Text_KeiYakuNo"
        Me.Text_KeiYakuNo.Size = New System.Drawing.Size(448, 26)
        Me.Text_KeiYakuNo.TabIndex = 6
        Me.Text_KeiYakuNo.Text = "999999"
        '
        'Labe_bukenNm
        '
        Me.Labe_bukenNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_bukenNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_bukenNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_bukenNm.Location = New System.Drawing.Point(634, 80)
        Me.Labe_bukenNm.Name = "Labe_bukenNm"
        Me.Labe_bukenNm.Size = New System.Drawing.Size(368, 26)
        Me.Labe_bukenNm.TabIndex = 73
        Me.Labe_bukenNm.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        Me.Labe_bukenNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_BukenKbnNm
        '
        Me.Labe_BukenKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_BukenKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_BukenKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_BukenKbnNm.Location = New System.Drawing.Point(634, 106)
        Me.Labe_BukenKbnNm.Name = "Labe_BukenKbnNm"
        Me.Labe_BukenKbnNm.Size = New System.Drawing.Size(368, 26)
        Me.Labe_BukenKbnNm.TabIndex = 74
        Me.Labe_BukenKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_KasiKbnNm
        '
        Me.Labe_KasiKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_KasiKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KasiKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KasiKbnNm.Location = New System.Drawing.Point(634, 132)
        Me.Labe_KasiKbnNm.Name = "Labe_KasiKbnNm"
        Me.Labe_KasiKbnNm.Size = New System.Drawing.Size(368, 26)
        Me.Labe_KasiKbnNm.TabIndex = 75
        Me.Labe_KasiKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Kin01
        '
        Me.Text_Kin01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin01.Location = New System.Drawing.Point(4, 332)
        Me.Text_Kin01.Name = "Text_Kin01"
        Me.Text_Kin01.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin01.TabIndex = 11
        Me.Text_Kin01.Text = "9,999,999"
        Me.Text_Kin01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin02
        '
        Me.Text_Kin02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin02.Location = New System.Drawing.Point(104, 332)
        Me.Text_Kin02.Name = "Text_Kin02"
        Me.Text_Kin02.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin02.TabIndex = 12
        Me.Text_Kin02.Text = "9,999,999"
        Me.Text_Kin02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin03
        '
        Me.Text_Kin03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin03.Location = New System.Drawing.Point(204, 332)
        Me.Text_Kin03.Name = "Text_Kin03"
        Me.Text_Kin03.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin03.TabIndex = 13
        Me.Text_Kin03.Text = "9,999,999"
        Me.Text_Kin03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin04
        '
        Me.Text_Kin04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin04.Location = New System.Drawing.Point(304, 332)
        Me.Text_Kin04.Name = "Text_Kin04"
        Me.Text_Kin04.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin04.TabIndex = 14
        Me.Text_Kin04.Text = "9,999,999"
        Me.Text_Kin04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin05
        '
        Me.Text_Kin05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin05.Location = New System.Drawing.Point(404, 332)
        Me.Text_Kin05.Name = "Text_Kin05"
        Me.Text_Kin05.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin05.TabIndex = 15
        Me.Text_Kin05.Text = "9,999,999"
        Me.Text_Kin05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin06
        '
        Me.Text_Kin06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin06.Location = New System.Drawing.Point(504, 332)
        Me.Text_Kin06.Name = "Text_Kin06"
        Me.Text_Kin06.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin06.TabIndex = 16
        Me.Text_Kin06.Text = "9,999,999"
        Me.Text_Kin06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin07
        '
        Me.Text_Kin07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin07.Location = New System.Drawing.Point(604, 332)
        Me.Text_Kin07.Name = "Text_Kin07"
        Me.Text_Kin07.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin07.TabIndex = 17
        Me.Text_Kin07.Text = "9,999,999"
        Me.Text_Kin07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin08
        '
        Me.Text_Kin08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin08.Location = New System.Drawing.Point(704, 332)
        Me.Text_Kin08.Name = "Text_Kin08"
        Me.Text_Kin08.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin08.TabIndex = 18
        Me.Text_Kin08.Text = "9,999,999"
        Me.Text_Kin08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin09
        '
        Me.Text_Kin09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin09.Location = New System.Drawing.Point(804, 332)
        Me.Text_Kin09.Name = "Text_Kin09"
        Me.Text_Kin09.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin09.TabIndex = 19
        Me.Text_Kin09.Text = "9,999,999"
        Me.Text_Kin09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_kin10
        '
        Me.Text_kin10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kin10.Location = New System.Drawing.Point(904, 332)
        Me.Text_kin10.Name = "Text_kin10"
        Me.Text_kin10.Size = New System.Drawing.Size(100, 26)
        Me.Text_kin10.TabIndex = 20
        Me.Text_kin10.Text = "9,999,999"
        Me.Text_kin10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Labe_Name
        '
        Me.Labe_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Name.Location = New System.Drawing.Point(166, 106)
        Me.Labe_Name.Name = "Labe_Name"
        Me.Labe_Name.Size = New System.Drawing.Size(220, 26)
        Me.Labe_Name.TabIndex = 95
        Me.Labe_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_Kana
        '
        Me.Labe_Kana.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Kana.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Kana.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Kana.Location = New System.Drawing.Point(166, 132)
        Me.Labe_Kana.Name = "Labe_Kana"
        Me.Labe_Kana.Size = New System.Drawing.Size(220, 26)
        Me.Labe_Kana.TabIndex = 96
        Me.Labe_Kana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(804, 280)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(200, 26)
        Me.Label34.TabIndex = 153
        Me.Label34.Text = "迄の収入金額設定"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(765, 280)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 26)
        Me.Label9.TabIndex = 152
        Me.Label9.Text = "日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_DD
        '
        Me.Text_DD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DD.Location = New System.Drawing.Point(726, 280)
        Me.Text_DD.Name = "Text_DD"
        Me.Text_DD.Size = New System.Drawing.Size(41, 26)
        Me.Text_DD.TabIndex = 10
        Me.Text_DD.Text = "99"
        Me.Text_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(686, 280)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 26)
        Me.Label10.TabIndex = 151
        Me.Label10.Text = "月"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_MM
        '
        Me.Text_MM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM.Location = New System.Drawing.Point(645, 280)
        Me.Text_MM.Name = "Text_MM"
        Me.Text_MM.Size = New System.Drawing.Size(41, 26)
        Me.Text_MM.TabIndex = 9
        Me.Text_MM.Text = "99"
        Me.Text_MM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(605, 280)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 26)
        Me.Label30.TabIndex = 150
        Me.Label30.Text = "年"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Wareki
        '
        Me.Label_Wareki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Wareki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Wareki.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Wareki.Location = New System.Drawing.Point(504, 280)
        Me.Label_Wareki.Name = "Label_Wareki"
        Me.Label_Wareki.Size = New System.Drawing.Size(60, 26)
        Me.Label_Wareki.TabIndex = 149
        Me.Label_Wareki.Text = "平成"
        Me.Label_Wareki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(404, 280)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 26)
        Me.Label11.TabIndex = 148
        Me.Label11.Text = "から"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(364, 280)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 26)
        Me.Label26.TabIndex = 147
        Me.Label26.Text = "日"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Kaikei_DD
        '
        Me.Label_Kaikei_DD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Kaikei_DD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Kaikei_DD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Kaikei_DD.Location = New System.Drawing.Point(324, 280)
        Me.Label_Kaikei_DD.Name = "Label_Kaikei_DD"
        Me.Label_Kaikei_DD.Size = New System.Drawing.Size(40, 26)
        Me.Label_Kaikei_DD.TabIndex = 146
        Me.Label_Kaikei_DD.Text = "99"
        Me.Label_Kaikei_DD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(284, 280)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 26)
        Me.Label21.TabIndex = 145
        Me.Label21.Text = "月"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Kaikei_MM
        '
        Me.Label_Kaikei_MM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Kaikei_MM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Kaikei_MM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Kaikei_MM.Location = New System.Drawing.Point(244, 280)
        Me.Label_Kaikei_MM.Name = "Label_Kaikei_MM"
        Me.Label_Kaikei_MM.Size = New System.Drawing.Size(40, 26)
        Me.Label_Kaikei_MM.TabIndex = 144
        Me.Label_Kaikei_MM.Text = "99"
        Me.Label_Kaikei_MM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(204, 280)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 26)
        Me.Label19.TabIndex = 143
        Me.Label19.Text = "年"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Kaikei_YY
        '
        Me.Label_Kaikei_YY.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Kaikei_YY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Kaikei_YY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Kaikei_YY.Location = New System.Drawing.Point(164, 280)
        Me.Label_Kaikei_YY.Name = "Label_Kaikei_YY"
        Me.Label_Kaikei_YY.Size = New System.Drawing.Size(40, 26)
        Me.Label_Kaikei_YY.TabIndex = 142
        Me.Label_Kaikei_YY.Text = "99"
        Me.Label_Kaikei_YY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_YY
        '
        Me.Text_YY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY.Location = New System.Drawing.Point(564, 280)
        Me.Text_YY.Name = "Text_YY"
        Me.Text_YY.Size = New System.Drawing.Size(41, 26)
        Me.Text_YY.TabIndex = 8
        Me.Text_YY.Text = "99"
        Me.Text_YY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Kaikei_Wareki
        '
        Me.Label_Kaikei_Wareki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Kaikei_Wareki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Kaikei_Wareki.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Kaikei_Wareki.Location = New System.Drawing.Point(104, 280)
        Me.Label_Kaikei_Wareki.Name = "Label_Kaikei_Wareki"
        Me.Label_Kaikei_Wareki.Size = New System.Drawing.Size(60, 26)
        Me.Label_Kaikei_Wareki.TabIndex = 141
        Me.Label_Kaikei_Wareki.Text = "平成"
        Me.Label_Kaikei_Wareki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 280)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 26)
        Me.Label15.TabIndex = 140
        Me.Label15.Text = "収入明細"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Syunyu_Goukei
        '
        Me.Label_Syunyu_Goukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Syunyu_Goukei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Syunyu_Goukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Syunyu_Goukei.Location = New System.Drawing.Point(804, 253)
        Me.Label_Syunyu_Goukei.Name = "Label_Syunyu_Goukei"
        Me.Label_Syunyu_Goukei.Size = New System.Drawing.Size(200, 26)
        Me.Label_Syunyu_Goukei.TabIndex = 161
        Me.Label_Syunyu_Goukei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(605, 253)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(200, 26)
        Me.Label13.TabIndex = 160
        Me.Label13.Text = "収入合計金額　"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_Zenki_Azukari
        '
        Me.Text_Zenki_Azukari.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Zenki_Azukari.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_Zenki_Azukari.Location = New System.Drawing.Point(166, 253)
        Me.Text_Zenki_Azukari.Name = "Text_Zenki_Azukari"
        Me.Text_Zenki_Azukari.Size = New System.Drawing.Size(220, 26)
        Me.Text_Zenki_Azukari.TabIndex = 7
        Me.Text_Zenki_Azukari.Text = "999,999,999"
        Me.Text_Zenki_Azukari.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Kaikei_Kikan
        '
        Me.Label_Kaikei_Kikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Kaikei_Kikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Kaikei_Kikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Kaikei_Kikan.Location = New System.Drawing.Point(166, 219)
        Me.Label_Kaikei_Kikan.Name = "Label_Kaikei_Kikan"
        Me.Label_Kaikei_Kikan.Size = New System.Drawing.Size(836, 26)
        Me.Label_Kaikei_Kikan.TabIndex = 159
        Me.Label_Kaikei_Kikan.Text = "平成９９年９９月９９日～平成９９年９９月９９日"
        Me.Label_Kaikei_Kikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 219)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(162, 26)
        Me.Label27.TabIndex = 158
        Me.Label27.Text = "会　計　期　間"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Keiyaku_Kikan
        '
        Me.Label_Keiyaku_Kikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Keiyaku_Kikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Keiyaku_Kikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Keiyaku_Kikan.Location = New System.Drawing.Point(166, 190)
        Me.Label_Keiyaku_Kikan.Name = "Label_Keiyaku_Kikan"
        Me.Label_Keiyaku_Kikan.Size = New System.Drawing.Size(836, 26)
        Me.Label_Keiyaku_Kikan.TabIndex = 157
        Me.Label_Keiyaku_Kikan.Text = "平成９９年９９月９９日～平成９９年９９月９９日"
        Me.Label_Keiyaku_Kikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(4, 253)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(162, 26)
        Me.Label33.TabIndex = 156
        Me.Label33.Text = "前　期　預　金"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(4, 190)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(162, 26)
        Me.Label31.TabIndex = 155
        Me.Label31.Text = "契　約　期　間"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Siyousya
        '
        Me.Label_Siyousya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Siyousya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Siyousya.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Siyousya.Location = New System.Drawing.Point(166, 157)
        Me.Label_Siyousya.Name = "Label_Siyousya"
        Me.Label_Siyousya.Size = New System.Drawing.Size(220, 26)
        Me.Label_Siyousya.TabIndex = 162
        Me.Label_Siyousya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewEX1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewEX1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewEX1.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewEX1.Location = New System.Drawing.Point(4, 365)
        Me.DataGridViewEX1.Name = "DataGridViewEX1"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewEX1.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewEX1.RowTemplate.Height = 21
        Me.DataGridViewEX1.Size = New System.Drawing.Size(999, 229)
        Me.DataGridViewEX1.TabIndex = 163
        Me.DataGridViewEX1.TabStop = False
        '
        'YK1M08F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.DataGridViewEX1)
        Me.Controls.Add(Me.Label_Siyousya)
        Me.Controls.Add(Me.Label_Syunyu_Goukei)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Text_Zenki_Azukari)
        Me.Controls.Add(Me.Label_Kaikei_Kikan)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label_Keiyaku_Kikan)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text_DD)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Text_MM)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label_Wareki)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label_Kaikei_DD)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label_Kaikei_MM)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label_Kaikei_YY)
        Me.Controls.Add(Me.Text_YY)
        Me.Controls.Add(Me.Label_Kaikei_Wareki)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Labe_Kana)
        Me.Controls.Add(Me.Labe_Name)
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
        Me.Controls.Add(Me.Labe_KasiKbnNm)
        Me.Controls.Add(Me.Labe_BukenKbnNm)
        Me.Controls.Add(Me.Labe_bukenNm)
        Me.Controls.Add(Me.Text_KeiYakuNo)
        Me.Controls.Add(Me.Text_KashiKbn)
        Me.Controls.Add(Me.Text_BukenKbn)
        Me.Controls.Add(Me.Text_BuKenCD)
        Me.Controls.Add(Me.Text_KaiSu)
        Me.Controls.Add(Me.Text_KeiYakuShyaNo)
        Me.Controls.Add(Me.Text_TinKeiNo)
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
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label24)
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
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1M08F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DataGridViewEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
