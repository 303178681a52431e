Partial Class YK1M07F
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Labe_ZenYokin = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label17 = New System.Windows.Forms.Label
        Me.Text_kaku = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Labe_Memo = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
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
        Me.Labe_KaiYakuDD = New System.Windows.Forms.Label
        Me.Labe_SeisanDD = New System.Windows.Forms.Label
        Me.Labe_UpdDD = New System.Windows.Forms.Label
        Me.DataGridViewEX1 = New OrgUCDataGridViewEX.DataGridViewEX
        Me.Text_TinKeiNo = New System.Windows.Forms.TextBox
        Me.Text_KeiYakuShyaNo = New System.Windows.Forms.TextBox
        Me.Text_SiyouNM = New System.Windows.Forms.TextBox
        Me.Text_KaiSu = New System.Windows.Forms.TextBox
        Me.Text_BuKenCD = New System.Windows.Forms.TextBox
        Me.Text_BukenKbn = New System.Windows.Forms.TextBox
        Me.Text_KashiKbn = New System.Windows.Forms.TextBox
        Me.Text_KeiYakuNo = New System.Windows.Forms.TextBox
        Me.Labe_bukenNm = New System.Windows.Forms.Label
        Me.Labe_BukenKbnNm = New System.Windows.Forms.Label
        Me.Labe_KasiKbnNm = New System.Windows.Forms.Label
        Me.Text_SiyouKbn = New System.Windows.Forms.TextBox
        Me.Text_YY_f = New System.Windows.Forms.TextBox
        Me.Text_NyuKbn = New System.Windows.Forms.TextBox
        Me.Text_NyuKouza = New System.Windows.Forms.TextBox
        Me.Text_NyuSaikuru = New System.Windows.Forms.TextBox
        Me.Labe_SiyouKbnNm = New System.Windows.Forms.Label
        Me.Labe_NyuKbnNm = New System.Windows.Forms.Label
        Me.Labe_NyuKouzaNm = New System.Windows.Forms.Label
        Me.Labe_NyuSaiNm = New System.Windows.Forms.Label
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
        Me.Text_MM_f = New System.Windows.Forms.TextBox
        Me.Text_DD_f = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Text_DD_t = New System.Windows.Forms.TextBox
        Me.Text_MM_t = New System.Windows.Forms.TextBox
        Me.Text_YY_t = New System.Windows.Forms.TextBox
        Me.Labe_Reki_f = New System.Windows.Forms.Label
        Me.Labe_Reki_t = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Text_ZeiKbn = New System.Windows.Forms.TextBox
        Me.Label_ZeiKbn = New System.Windows.Forms.Label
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
        Me.Label1.Text = "賃貸契約入力"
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
        'Labe_ZenYokin
        '
        Me.Labe_ZenYokin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_ZenYokin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_ZenYokin.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_ZenYokin.Location = New System.Drawing.Point(742, 240)
        Me.Labe_ZenYokin.Name = "Labe_ZenYokin"
        Me.Labe_ZenYokin.Size = New System.Drawing.Size(260, 26)
        Me.Labe_ZenYokin.TabIndex = 14
        Me.Labe_ZenYokin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Text_kaku.TabIndex = 29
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
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(4, 292)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(162, 26)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "入　金　口　座"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(4, 266)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(162, 26)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "入　金　区　分"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 214)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(162, 52)
        Me.Label27.TabIndex = 41
        Me.Label27.Text = "契　約　期　間"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(4, 188)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(162, 26)
        Me.Label28.TabIndex = 40
        Me.Label28.Text = "使　用　区　分"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(4, 318)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(162, 26)
        Me.Label29.TabIndex = 44
        Me.Label29.Text = "入 金 サイクル"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(580, 318)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(162, 26)
        Me.Label30.TabIndex = 48
        Me.Label30.Text = "Ｕ　　Ｐ　　Ｄ"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(580, 292)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(162, 26)
        Me.Label31.TabIndex = 47
        Me.Label31.Text = "精　　算　　日"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(580, 266)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(162, 26)
        Me.Label32.TabIndex = 46
        Me.Label32.Text = "解　　約　　日"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(580, 240)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(162, 26)
        Me.Label33.TabIndex = 45
        Me.Label33.Text = "前　期　預　金"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KinNM01
        '
        Me.Labe_KinNM01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Labe_KinNM01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KinNM01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KinNM01.Location = New System.Drawing.Point(4, 348)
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
        Me.Labe_KinNM02.Location = New System.Drawing.Point(104, 348)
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
        Me.Labe_KinNM03.Location = New System.Drawing.Point(204, 348)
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
        Me.Labe_KinNM04.Location = New System.Drawing.Point(304, 348)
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
        Me.Labe_KinNM05.Location = New System.Drawing.Point(404, 348)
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
        Me.Labe_KinNM10.Location = New System.Drawing.Point(904, 348)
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
        Me.Labe_KinNM09.Location = New System.Drawing.Point(804, 348)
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
        Me.Labe_KinNM08.Location = New System.Drawing.Point(704, 348)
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
        Me.Labe_KinNM07.Location = New System.Drawing.Point(604, 348)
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
        Me.Labe_KinNM06.Location = New System.Drawing.Point(504, 348)
        Me.Labe_KinNM06.Name = "Labe_KinNM06"
        Me.Labe_KinNM06.Size = New System.Drawing.Size(100, 26)
        Me.Labe_KinNM06.TabIndex = 54
        Me.Labe_KinNM06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_KaiYakuDD
        '
        Me.Labe_KaiYakuDD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_KaiYakuDD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KaiYakuDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KaiYakuDD.Location = New System.Drawing.Point(742, 266)
        Me.Labe_KaiYakuDD.Name = "Labe_KaiYakuDD"
        Me.Labe_KaiYakuDD.Size = New System.Drawing.Size(260, 26)
        Me.Labe_KaiYakuDD.TabIndex = 59
        Me.Labe_KaiYakuDD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_SeisanDD
        '
        Me.Labe_SeisanDD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_SeisanDD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_SeisanDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_SeisanDD.Location = New System.Drawing.Point(742, 292)
        Me.Labe_SeisanDD.Name = "Labe_SeisanDD"
        Me.Labe_SeisanDD.Size = New System.Drawing.Size(260, 26)
        Me.Labe_SeisanDD.TabIndex = 60
        Me.Labe_SeisanDD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_UpdDD
        '
        Me.Labe_UpdDD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_UpdDD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_UpdDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_UpdDD.Location = New System.Drawing.Point(742, 318)
        Me.Labe_UpdDD.Name = "Labe_UpdDD"
        Me.Labe_UpdDD.Size = New System.Drawing.Size(260, 26)
        Me.Labe_UpdDD.TabIndex = 61
        Me.Labe_UpdDD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewEX1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewEX1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewEX1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewEX1.Location = New System.Drawing.Point(4, 406)
        Me.DataGridViewEX1.Name = "DataGridViewEX1"
        Me.DataGridViewEX1.RowTemplate.Height = 21
        Me.DataGridViewEX1.Size = New System.Drawing.Size(1000, 180)
        Me.DataGridViewEX1.TabIndex = 62
        Me.DataGridViewEX1.TabStop = False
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
        'Text_SiyouNM
        '
        Me.Text_SiyouNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_SiyouNM.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_SiyouNM.Location = New System.Drawing.Point(166, 158)
        Me.Text_SiyouNM.Name = "Text_SiyouNM"
        Me.Text_SiyouNM.Size = New System.Drawing.Size(220, 26)
        Me.Text_SiyouNM.TabIndex = 3
        Me.Text_SiyouNM.Text = "ＮＮＮＮＮＮＮＮＮＮ"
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
        Me.Text_BuKenCD.TabIndex = 4
        Me.Text_BuKenCD.Text = "999999"
        '
        'Text_BukenKbn
        '
        Me.Text_BukenKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BukenKbn.Location = New System.Drawing.Point(554, 106)
        Me.Text_BukenKbn.Name = "Text_BukenKbn"
        Me.Text_BukenKbn.Size = New System.Drawing.Size(80, 26)
        Me.Text_BukenKbn.TabIndex = 5
        Me.Text_BukenKbn.Text = "9"
        Me.Text_BukenKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KashiKbn
        '
        Me.Text_KashiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KashiKbn.Location = New System.Drawing.Point(554, 132)
        Me.Text_KashiKbn.Name = "Text_KashiKbn"
        Me.Text_KashiKbn.Size = New System.Drawing.Size(80, 26)
        Me.Text_KashiKbn.TabIndex = 6
        Me.Text_KashiKbn.Text = "9"
        Me.Text_KashiKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_KeiYakuNo
        '
        Me.Text_KeiYakuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuNo.Location = New System.Drawing.Point(554, 158)
        Me.Text_KeiYakuNo.Name = "Text_KeiYakuNo"
        Me.Text_KeiYakuNo.Size = New System.Drawing.Size(448, 26)
        Me.Text_KeiYakuNo.TabIndex = 7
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
        'Text_SiyouKbn
        '
        Me.Text_SiyouKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_SiyouKbn.Location = New System.Drawing.Point(166, 188)
        Me.Text_SiyouKbn.Name = "Text_SiyouKbn"
        Me.Text_SiyouKbn.Size = New System.Drawing.Size(92, 26)
        Me.Text_SiyouKbn.TabIndex = 8
        Me.Text_SiyouKbn.Text = "9"
        Me.Text_SiyouKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_YY_f
        '
        Me.Text_YY_f.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY_f.Location = New System.Drawing.Point(226, 214)
        Me.Text_YY_f.Name = "Text_YY_f"
        Me.Text_YY_f.Size = New System.Drawing.Size(32, 26)
        Me.Text_YY_f.TabIndex = 10
        Me.Text_YY_f.Text = "99"
        Me.Text_YY_f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_NyuKbn
        '
        Me.Text_NyuKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_NyuKbn.Location = New System.Drawing.Point(166, 266)
        Me.Text_NyuKbn.Name = "Text_NyuKbn"
        Me.Text_NyuKbn.Size = New System.Drawing.Size(92, 26)
        Me.Text_NyuKbn.TabIndex = 16
        Me.Text_NyuKbn.Text = "99999999"
        Me.Text_NyuKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_NyuKouza
        '
        Me.Text_NyuKouza.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_NyuKouza.Location = New System.Drawing.Point(166, 292)
        Me.Text_NyuKouza.Name = "Text_NyuKouza"
        Me.Text_NyuKouza.Size = New System.Drawing.Size(92, 26)
        Me.Text_NyuKouza.TabIndex = 17
        Me.Text_NyuKouza.Text = "99999999"
        Me.Text_NyuKouza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_NyuSaikuru
        '
        Me.Text_NyuSaikuru.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_NyuSaikuru.Location = New System.Drawing.Point(166, 318)
        Me.Text_NyuSaikuru.Name = "Text_NyuSaikuru"
        Me.Text_NyuSaikuru.Size = New System.Drawing.Size(92, 26)
        Me.Text_NyuSaikuru.TabIndex = 18
        Me.Text_NyuSaikuru.Text = "99999999"
        Me.Text_NyuSaikuru.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_SiyouKbnNm
        '
        Me.Labe_SiyouKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_SiyouKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_SiyouKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_SiyouKbnNm.Location = New System.Drawing.Point(258, 188)
        Me.Labe_SiyouKbnNm.Name = "Labe_SiyouKbnNm"
        Me.Labe_SiyouKbnNm.Size = New System.Drawing.Size(296, 26)
        Me.Labe_SiyouKbnNm.TabIndex = 81
        Me.Labe_SiyouKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_NyuKbnNm
        '
        Me.Labe_NyuKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_NyuKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_NyuKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_NyuKbnNm.Location = New System.Drawing.Point(258, 266)
        Me.Labe_NyuKbnNm.Name = "Labe_NyuKbnNm"
        Me.Labe_NyuKbnNm.Size = New System.Drawing.Size(296, 26)
        Me.Labe_NyuKbnNm.TabIndex = 82
        Me.Labe_NyuKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_NyuKouzaNm
        '
        Me.Labe_NyuKouzaNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_NyuKouzaNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_NyuKouzaNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_NyuKouzaNm.Location = New System.Drawing.Point(258, 292)
        Me.Labe_NyuKouzaNm.Name = "Labe_NyuKouzaNm"
        Me.Labe_NyuKouzaNm.Size = New System.Drawing.Size(296, 26)
        Me.Labe_NyuKouzaNm.TabIndex = 83
        Me.Labe_NyuKouzaNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_NyuSaiNm
        '
        Me.Labe_NyuSaiNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_NyuSaiNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_NyuSaiNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_NyuSaiNm.Location = New System.Drawing.Point(258, 318)
        Me.Labe_NyuSaiNm.Name = "Labe_NyuSaiNm"
        Me.Labe_NyuSaiNm.Size = New System.Drawing.Size(296, 26)
        Me.Labe_NyuSaiNm.TabIndex = 84
        Me.Labe_NyuSaiNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Kin01
        '
        Me.Text_Kin01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin01.Location = New System.Drawing.Point(4, 374)
        Me.Text_Kin01.Name = "Text_Kin01"
        Me.Text_Kin01.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin01.TabIndex = 19
        Me.Text_Kin01.Text = "9,999,999"
        Me.Text_Kin01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin02
        '
        Me.Text_Kin02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin02.Location = New System.Drawing.Point(104, 374)
        Me.Text_Kin02.Name = "Text_Kin02"
        Me.Text_Kin02.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin02.TabIndex = 20
        Me.Text_Kin02.Text = "9,999,999"
        Me.Text_Kin02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin03
        '
        Me.Text_Kin03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin03.Location = New System.Drawing.Point(204, 374)
        Me.Text_Kin03.Name = "Text_Kin03"
        Me.Text_Kin03.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin03.TabIndex = 21
        Me.Text_Kin03.Text = "9,999,999"
        Me.Text_Kin03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin04
        '
        Me.Text_Kin04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin04.Location = New System.Drawing.Point(304, 374)
        Me.Text_Kin04.Name = "Text_Kin04"
        Me.Text_Kin04.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin04.TabIndex = 22
        Me.Text_Kin04.Text = "9,999,999"
        Me.Text_Kin04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin05
        '
        Me.Text_Kin05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin05.Location = New System.Drawing.Point(404, 374)
        Me.Text_Kin05.Name = "Text_Kin05"
        Me.Text_Kin05.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin05.TabIndex = 23
        Me.Text_Kin05.Text = "9,999,999"
        Me.Text_Kin05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin06
        '
        Me.Text_Kin06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin06.Location = New System.Drawing.Point(504, 374)
        Me.Text_Kin06.Name = "Text_Kin06"
        Me.Text_Kin06.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin06.TabIndex = 24
        Me.Text_Kin06.Text = "9,999,999"
        Me.Text_Kin06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin07
        '
        Me.Text_Kin07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin07.Location = New System.Drawing.Point(604, 374)
        Me.Text_Kin07.Name = "Text_Kin07"
        Me.Text_Kin07.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin07.TabIndex = 25
        Me.Text_Kin07.Text = "9,999,999"
        Me.Text_Kin07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin08
        '
        Me.Text_Kin08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin08.Location = New System.Drawing.Point(704, 374)
        Me.Text_Kin08.Name = "Text_Kin08"
        Me.Text_Kin08.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin08.TabIndex = 26
        Me.Text_Kin08.Text = "9,999,999"
        Me.Text_Kin08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Kin09
        '
        Me.Text_Kin09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Kin09.Location = New System.Drawing.Point(804, 374)
        Me.Text_Kin09.Name = "Text_Kin09"
        Me.Text_Kin09.Size = New System.Drawing.Size(100, 26)
        Me.Text_Kin09.TabIndex = 27
        Me.Text_Kin09.Text = "9,999,999"
        Me.Text_Kin09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_kin10
        '
        Me.Text_kin10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kin10.Location = New System.Drawing.Point(904, 374)
        Me.Text_kin10.Name = "Text_kin10"
        Me.Text_kin10.Size = New System.Drawing.Size(100, 26)
        Me.Text_kin10.TabIndex = 28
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
        'Text_MM_f
        '
        Me.Text_MM_f.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM_f.Location = New System.Drawing.Point(290, 214)
        Me.Text_MM_f.Name = "Text_MM_f"
        Me.Text_MM_f.Size = New System.Drawing.Size(32, 26)
        Me.Text_MM_f.TabIndex = 11
        Me.Text_MM_f.Text = "99"
        Me.Text_MM_f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_DD_f
        '
        Me.Text_DD_f.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DD_f.Location = New System.Drawing.Point(354, 214)
        Me.Text_DD_f.Name = "Text_DD_f"
        Me.Text_DD_f.Size = New System.Drawing.Size(32, 26)
        Me.Text_DD_f.TabIndex = 12
        Me.Text_DD_f.Text = "99"
        Me.Text_DD_f.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(258, 214)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 26)
        Me.Label53.TabIndex = 101
        Me.Label53.Text = "年"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label54.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(322, 214)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 26)
        Me.Label54.TabIndex = 102
        Me.Label54.Text = "月"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(386, 214)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(168, 26)
        Me.Label55.TabIndex = 103
        Me.Label55.Text = "日から"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label56.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.Location = New System.Drawing.Point(386, 240)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(168, 26)
        Me.Label56.TabIndex = 109
        Me.Label56.Text = "日まで"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label57.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.Location = New System.Drawing.Point(322, 240)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(32, 26)
        Me.Label57.TabIndex = 108
        Me.Label57.Text = "月"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label58.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.Location = New System.Drawing.Point(258, 240)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(32, 26)
        Me.Label58.TabIndex = 107
        Me.Label58.Text = "年"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_DD_t
        '
        Me.Text_DD_t.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DD_t.Location = New System.Drawing.Point(354, 240)
        Me.Text_DD_t.Name = "Text_DD_t"
        Me.Text_DD_t.Size = New System.Drawing.Size(32, 26)
        Me.Text_DD_t.TabIndex = 15
        Me.Text_DD_t.Text = "99"
        Me.Text_DD_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_MM_t
        '
        Me.Text_MM_t.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM_t.Location = New System.Drawing.Point(290, 240)
        Me.Text_MM_t.Name = "Text_MM_t"
        Me.Text_MM_t.Size = New System.Drawing.Size(32, 26)
        Me.Text_MM_t.TabIndex = 14
        Me.Text_MM_t.Text = "99"
        Me.Text_MM_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_YY_t
        '
        Me.Text_YY_t.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY_t.Location = New System.Drawing.Point(226, 240)
        Me.Text_YY_t.Name = "Text_YY_t"
        Me.Text_YY_t.Size = New System.Drawing.Size(32, 26)
        Me.Text_YY_t.TabIndex = 13
        Me.Text_YY_t.Text = "99"
        Me.Text_YY_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_Reki_f
        '
        Me.Labe_Reki_f.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Reki_f.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Reki_f.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Reki_f.Location = New System.Drawing.Point(166, 214)
        Me.Labe_Reki_f.Name = "Labe_Reki_f"
        Me.Labe_Reki_f.Size = New System.Drawing.Size(58, 26)
        Me.Labe_Reki_f.TabIndex = 110
        Me.Labe_Reki_f.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_Reki_t
        '
        Me.Labe_Reki_t.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Reki_t.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Reki_t.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Reki_t.Location = New System.Drawing.Point(166, 240)
        Me.Labe_Reki_t.Name = "Labe_Reki_t"
        Me.Labe_Reki_t.Size = New System.Drawing.Size(58, 26)
        Me.Labe_Reki_t.TabIndex = 111
        Me.Labe_Reki_t.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(580, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 26)
        Me.Label9.TabIndex = 112
        Me.Label9.Text = "消 費 税 区 分"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_ZeiKbn
        '
        Me.Text_ZeiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_ZeiKbn.Location = New System.Drawing.Point(742, 188)
        Me.Text_ZeiKbn.Name = "Text_ZeiKbn"
        Me.Text_ZeiKbn.Size = New System.Drawing.Size(62, 26)
        Me.Text_ZeiKbn.TabIndex = 9
        Me.Text_ZeiKbn.Text = "9"
        Me.Text_ZeiKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_ZeiKbn
        '
        Me.Label_ZeiKbn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_ZeiKbn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_ZeiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_ZeiKbn.Location = New System.Drawing.Point(804, 188)
        Me.Label_ZeiKbn.Name = "Label_ZeiKbn"
        Me.Label_ZeiKbn.Size = New System.Drawing.Size(198, 26)
        Me.Label_ZeiKbn.TabIndex = 114
        Me.Label_ZeiKbn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YK1M07F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Label_ZeiKbn)
        Me.Controls.Add(Me.Text_ZeiKbn)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Labe_Reki_t)
        Me.Controls.Add(Me.Labe_Reki_f)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Text_DD_t)
        Me.Controls.Add(Me.Text_MM_t)
        Me.Controls.Add(Me.Text_YY_t)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Text_DD_f)
        Me.Controls.Add(Me.Text_MM_f)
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
        Me.Controls.Add(Me.Labe_NyuSaiNm)
        Me.Controls.Add(Me.Labe_NyuKouzaNm)
        Me.Controls.Add(Me.Labe_NyuKbnNm)
        Me.Controls.Add(Me.Labe_SiyouKbnNm)
        Me.Controls.Add(Me.Text_NyuSaikuru)
        Me.Controls.Add(Me.Text_NyuKouza)
        Me.Controls.Add(Me.Text_NyuKbn)
        Me.Controls.Add(Me.Text_YY_f)
        Me.Controls.Add(Me.Text_SiyouKbn)
        Me.Controls.Add(Me.Labe_KasiKbnNm)
        Me.Controls.Add(Me.Labe_BukenKbnNm)
        Me.Controls.Add(Me.Labe_bukenNm)
        Me.Controls.Add(Me.Text_KeiYakuNo)
        Me.Controls.Add(Me.Text_KashiKbn)
        Me.Controls.Add(Me.Text_BukenKbn)
        Me.Controls.Add(Me.Text_BuKenCD)
        Me.Controls.Add(Me.Text_KaiSu)
        Me.Controls.Add(Me.Text_SiyouNM)
        Me.Controls.Add(Me.Text_KeiYakuShyaNo)
        Me.Controls.Add(Me.Text_TinKeiNo)
        Me.Controls.Add(Me.Labe_UpdDD)
        Me.Controls.Add(Me.Labe_SeisanDD)
        Me.Controls.Add(Me.Labe_KaiYakuDD)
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
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Labe_ZenYokin)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewEX1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1M07F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DataGridViewEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
