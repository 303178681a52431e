Partial Class YK1M05F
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
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Text_Buken_Cd = New System.Windows.Forms.TextBox()
    Me.Text_YuNo1 = New System.Windows.Forms.TextBox()
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.Label30 = New System.Windows.Forms.Label()
    Me.Text_kaku = New System.Windows.Forms.TextBox()
    Me.Label99 = New System.Windows.Forms.Label()
    Me.Labe_Memo = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Text_Jyusyo1 = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Text_Syurui = New System.Windows.Forms.TextBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Text_Buken_Nm = New System.Windows.Forms.TextBox()
    Me.Text_Ryakusyou = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.DataGridViewEX1 = New OrgUCDataGridViewEX.DataGridViewEX()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Text_Buken_Kbn = New System.Windows.Forms.TextBox()
    Me.Label_Buken = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Text_Kasituke_Kbn = New System.Windows.Forms.TextBox()
    Me.Label_Kasituke = New System.Windows.Forms.Label()
    Me.Text_YuNo2 = New System.Windows.Forms.TextBox()
    Me.Text_Jyusyo2 = New System.Windows.Forms.TextBox()
    Me.Label_Syurui = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Text_DelYY = New System.Windows.Forms.TextBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Text_DelMM = New System.Windows.Forms.TextBox()
    Me.Text_DelDD = New System.Windows.Forms.TextBox()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.Label31 = New System.Windows.Forms.Label()
    Me.Label32 = New System.Windows.Forms.Label()
    Me.Label33 = New System.Windows.Forms.Label()
    Me.Label34 = New System.Windows.Forms.Label()
    Me.Label35 = New System.Windows.Forms.Label()
    Me.Label36 = New System.Windows.Forms.Label()
    Me.Label37 = New System.Windows.Forms.Label()
    Me.Label38 = New System.Windows.Forms.Label()
    Me.Label39 = New System.Windows.Forms.Label()
    Me.Label40 = New System.Windows.Forms.Label()
    Me.Label41 = New System.Windows.Forms.Label()
    Me.Label50 = New System.Windows.Forms.Label()
    Me.Label51 = New System.Windows.Forms.Label()
    Me.Label52 = New System.Windows.Forms.Label()
    Me.Label53 = New System.Windows.Forms.Label()
    Me.DataGridViewEX2 = New OrgUCDataGridViewEX.DataGridViewEX()
    Me.Label_koumoku10 = New System.Windows.Forms.Label()
    Me.Label_koumoku09 = New System.Windows.Forms.Label()
    Me.Label_koumoku08 = New System.Windows.Forms.Label()
    Me.Label_koumoku07 = New System.Windows.Forms.Label()
    Me.Label_koumoku06 = New System.Windows.Forms.Label()
    Me.Label_koumoku05 = New System.Windows.Forms.Label()
    Me.Label_koumoku04 = New System.Windows.Forms.Label()
    Me.Label_koumoku03 = New System.Windows.Forms.Label()
    Me.Label_koumoku02 = New System.Windows.Forms.Label()
    Me.Label_koumoku01 = New System.Windows.Forms.Label()
    Me.Label26 = New System.Windows.Forms.Label()
    Me.Label27 = New System.Windows.Forms.Label()
    Me.Text_Kasituke = New System.Windows.Forms.TextBox()
    Me.Text_kingaku01 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku02 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku03 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku04 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku05 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku06 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku07 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku08 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku09 = New System.Windows.Forms.TextBox()
    Me.Text_kingaku10 = New System.Windows.Forms.TextBox()
    Me.Text_KeiyakuNo = New System.Windows.Forms.TextBox()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.Text_KeiyakuNensu = New System.Windows.Forms.TextBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.StatusStrip1.SuspendLayout()
    CType(Me.DataGridViewEX1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DataGridViewEX2, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.Label1.Size = New System.Drawing.Size(1033, 44)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "物件情報設定"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 681)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(1033, 22)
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
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label5.Location = New System.Drawing.Point(11, 82)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(188, 26)
    Me.Label5.TabIndex = 4
    Me.Label5.Text = "物件名"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label6.Location = New System.Drawing.Point(11, 109)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(188, 26)
    Me.Label6.TabIndex = 6
    Me.Label6.Text = "物件略称"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_Buken_Cd
    '
    Me.Text_Buken_Cd.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Buken_Cd.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_Buken_Cd.Location = New System.Drawing.Point(201, 55)
    Me.Text_Buken_Cd.Name = "Text_Buken_Cd"
    Me.Text_Buken_Cd.Size = New System.Drawing.Size(86, 26)
    Me.Text_Buken_Cd.TabIndex = 0
    Me.Text_Buken_Cd.Text = "999999"
    Me.Text_Buken_Cd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_YuNo1
    '
    Me.Text_YuNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_YuNo1.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_YuNo1.Location = New System.Drawing.Point(201, 136)
    Me.Text_YuNo1.Name = "Text_YuNo1"
    Me.Text_YuNo1.Size = New System.Drawing.Size(50, 26)
    Me.Text_YuNo1.TabIndex = 6
    Me.Text_YuNo1.Text = "999"
    Me.Text_YuNo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Timer1
    '
    Me.Timer1.Enabled = True
    Me.Timer1.Interval = 1000
    '
    'Label30
    '
    Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label30.Location = New System.Drawing.Point(10, 340)
    Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(81, 35)
    Me.Label30.TabIndex = 20
    Me.Label30.Text = "契約№"
    Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label30.Visible = False
    '
    'Text_kaku
    '
    Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kaku.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kaku.Location = New System.Drawing.Point(963, 600)
    Me.Text_kaku.Name = "Text_kaku"
    Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
    Me.Text_kaku.TabIndex = 27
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
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label7.Location = New System.Drawing.Point(11, 136)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(188, 26)
    Me.Label7.TabIndex = 41
    Me.Label7.Text = "郵便番号"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_Jyusyo1
    '
    Me.Text_Jyusyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Jyusyo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.Text_Jyusyo1.Location = New System.Drawing.Point(201, 163)
    Me.Text_Jyusyo1.Name = "Text_Jyusyo1"
    Me.Text_Jyusyo1.Size = New System.Drawing.Size(780, 26)
    Me.Text_Jyusyo1.TabIndex = 8
    Me.Text_Jyusyo1.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label9.Location = New System.Drawing.Point(11, 163)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(188, 53)
    Me.Label9.TabIndex = 43
    Me.Label9.Text = "住所"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_Syurui
    '
    Me.Text_Syurui.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Syurui.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_Syurui.Location = New System.Drawing.Point(201, 218)
    Me.Text_Syurui.Name = "Text_Syurui"
    Me.Text_Syurui.Size = New System.Drawing.Size(50, 26)
    Me.Text_Syurui.TabIndex = 10
    Me.Text_Syurui.Text = "9"
    Me.Text_Syurui.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label10
    '
    Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label10.Location = New System.Drawing.Point(11, 217)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(188, 26)
    Me.Label10.TabIndex = 45
    Me.Label10.Text = "種類"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label8
    '
    Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label8.Location = New System.Drawing.Point(250, 136)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(37, 26)
    Me.Label8.TabIndex = 20
    Me.Label8.Text = "－"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_Buken_Nm
    '
    Me.Text_Buken_Nm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Buken_Nm.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.Text_Buken_Nm.Location = New System.Drawing.Point(201, 82)
    Me.Text_Buken_Nm.Name = "Text_Buken_Nm"
    Me.Text_Buken_Nm.Size = New System.Drawing.Size(589, 26)
    Me.Text_Buken_Nm.TabIndex = 4
    Me.Text_Buken_Nm.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
    '
    'Text_Ryakusyou
    '
    Me.Text_Ryakusyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Ryakusyou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.Text_Ryakusyou.Location = New System.Drawing.Point(201, 109)
    Me.Text_Ryakusyou.Name = "Text_Ryakusyou"
    Me.Text_Ryakusyou.Size = New System.Drawing.Size(589, 26)
    Me.Text_Ryakusyou.TabIndex = 5
    Me.Text_Ryakusyou.Text = "ＮＮＮＮＮＮＮＮＮＮ"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label2.Location = New System.Drawing.Point(11, 55)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(188, 26)
    Me.Label2.TabIndex = 54
    Me.Label2.Text = "物件コード"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'DataGridViewEX1
    '
    Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridViewEX1.Location = New System.Drawing.Point(11, 340)
    Me.DataGridViewEX1.Name = "DataGridViewEX1"
    Me.DataGridViewEX1.RowTemplate.Height = 21
    Me.DataGridViewEX1.Size = New System.Drawing.Size(984, 254)
    Me.DataGridViewEX1.TabIndex = 14
    Me.DataGridViewEX1.TabStop = False
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label3.Location = New System.Drawing.Point(311, 55)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(95, 26)
    Me.Label3.TabIndex = 56
    Me.Label3.Text = "物件区分"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_Buken_Kbn
    '
    Me.Text_Buken_Kbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Buken_Kbn.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_Buken_Kbn.Location = New System.Drawing.Point(408, 55)
    Me.Text_Buken_Kbn.Name = "Text_Buken_Kbn"
    Me.Text_Buken_Kbn.Size = New System.Drawing.Size(33, 26)
    Me.Text_Buken_Kbn.TabIndex = 2
    Me.Text_Buken_Kbn.Text = "9"
    Me.Text_Buken_Kbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label_Buken
    '
    Me.Label_Buken.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label_Buken.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_Buken.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_Buken.Location = New System.Drawing.Point(441, 55)
    Me.Label_Buken.Name = "Label_Buken"
    Me.Label_Buken.Size = New System.Drawing.Size(95, 26)
    Me.Label_Buken.TabIndex = 58
    Me.Label_Buken.Text = "ＮＮＮＮ"
    Me.Label_Buken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label4.Location = New System.Drawing.Point(565, 55)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(95, 26)
    Me.Label4.TabIndex = 59
    Me.Label4.Text = "貸付区分"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_Kasituke_Kbn
    '
    Me.Text_Kasituke_Kbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Kasituke_Kbn.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_Kasituke_Kbn.Location = New System.Drawing.Point(662, 55)
    Me.Text_Kasituke_Kbn.Name = "Text_Kasituke_Kbn"
    Me.Text_Kasituke_Kbn.Size = New System.Drawing.Size(33, 26)
    Me.Text_Kasituke_Kbn.TabIndex = 3
    Me.Text_Kasituke_Kbn.Text = "9"
    Me.Text_Kasituke_Kbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label_Kasituke
    '
    Me.Label_Kasituke.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label_Kasituke.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_Kasituke.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_Kasituke.Location = New System.Drawing.Point(695, 55)
    Me.Label_Kasituke.Name = "Label_Kasituke"
    Me.Label_Kasituke.Size = New System.Drawing.Size(95, 26)
    Me.Label_Kasituke.TabIndex = 61
    Me.Label_Kasituke.Text = "ＮＮＮＮ"
    Me.Label_Kasituke.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_YuNo2
    '
    Me.Text_YuNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_YuNo2.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_YuNo2.Location = New System.Drawing.Point(287, 136)
    Me.Text_YuNo2.Name = "Text_YuNo2"
    Me.Text_YuNo2.Size = New System.Drawing.Size(60, 26)
    Me.Text_YuNo2.TabIndex = 7
    Me.Text_YuNo2.Text = "9999"
    Me.Text_YuNo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Text_Jyusyo2
    '
    Me.Text_Jyusyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Jyusyo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.Text_Jyusyo2.Location = New System.Drawing.Point(201, 190)
    Me.Text_Jyusyo2.Name = "Text_Jyusyo2"
    Me.Text_Jyusyo2.Size = New System.Drawing.Size(780, 26)
    Me.Text_Jyusyo2.TabIndex = 9
    Me.Text_Jyusyo2.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
    '
    'Label_Syurui
    '
    Me.Label_Syurui.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label_Syurui.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_Syurui.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_Syurui.Location = New System.Drawing.Point(251, 218)
    Me.Label_Syurui.Name = "Label_Syurui"
    Me.Label_Syurui.Size = New System.Drawing.Size(294, 26)
    Me.Label_Syurui.TabIndex = 64
    Me.Label_Syurui.Text = "ＮＮＮＮＮＮ"
    Me.Label_Syurui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label11.Location = New System.Drawing.Point(11, 244)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(188, 26)
    Me.Label11.TabIndex = 65
    Me.Label11.Text = "削除日"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label12
    '
    Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label12.Location = New System.Drawing.Point(201, 244)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(86, 26)
    Me.Label12.TabIndex = 66
    Me.Label12.Text = "平成"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_DelYY
    '
    Me.Text_DelYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_DelYY.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_DelYY.Location = New System.Drawing.Point(287, 244)
    Me.Text_DelYY.Name = "Text_DelYY"
    Me.Text_DelYY.Size = New System.Drawing.Size(50, 26)
    Me.Text_DelYY.TabIndex = 12
    Me.Text_DelYY.Text = "99"
    Me.Text_DelYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label13
    '
    Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label13.Location = New System.Drawing.Point(336, 244)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(37, 26)
    Me.Label13.TabIndex = 68
    Me.Label13.Text = "年"
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label14
    '
    Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label14.Location = New System.Drawing.Point(422, 244)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(37, 26)
    Me.Label14.TabIndex = 69
    Me.Label14.Text = "月"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_DelMM
    '
    Me.Text_DelMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_DelMM.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_DelMM.Location = New System.Drawing.Point(373, 244)
    Me.Text_DelMM.Name = "Text_DelMM"
    Me.Text_DelMM.Size = New System.Drawing.Size(50, 26)
    Me.Text_DelMM.TabIndex = 13
    Me.Text_DelMM.Text = "99"
    Me.Text_DelMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Text_DelDD
    '
    Me.Text_DelDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_DelDD.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_DelDD.Location = New System.Drawing.Point(459, 244)
    Me.Text_DelDD.Name = "Text_DelDD"
    Me.Text_DelDD.Size = New System.Drawing.Size(50, 26)
    Me.Text_DelDD.TabIndex = 14
    Me.Text_DelDD.Text = "99"
    Me.Text_DelDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label15
    '
    Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label15.Location = New System.Drawing.Point(508, 244)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(37, 26)
    Me.Label15.TabIndex = 72
    Me.Label15.Text = "日"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label31
    '
    Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label31.Location = New System.Drawing.Point(91, 340)
    Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(90, 35)
    Me.Label31.TabIndex = 73
    Me.Label31.Text = "貸付面積"
    Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label31.Visible = False
    '
    'Label32
    '
    Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label32.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label32.Location = New System.Drawing.Point(181, 340)
    Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(90, 35)
    Me.Label32.TabIndex = 74
    Me.Label32.Text = "ＮＮＮＮＮ"
    Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label32.Visible = False
    '
    'Label33
    '
    Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label33.Location = New System.Drawing.Point(262, 340)
    Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(90, 35)
    Me.Label33.TabIndex = 75
    Me.Label33.Text = "ＮＮＮＮＮ"
    Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label33.Visible = False
    '
    'Label34
    '
    Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label34.Location = New System.Drawing.Point(343, 340)
    Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label34.Name = "Label34"
    Me.Label34.Size = New System.Drawing.Size(90, 35)
    Me.Label34.TabIndex = 76
    Me.Label34.Text = "ＮＮＮＮＮ"
    Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label34.Visible = False
    '
    'Label35
    '
    Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label35.Location = New System.Drawing.Point(424, 340)
    Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label35.Name = "Label35"
    Me.Label35.Size = New System.Drawing.Size(90, 35)
    Me.Label35.TabIndex = 77
    Me.Label35.Text = "ＮＮＮＮＮ"
    Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label35.Visible = False
    '
    'Label36
    '
    Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label36.Location = New System.Drawing.Point(505, 340)
    Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label36.Name = "Label36"
    Me.Label36.Size = New System.Drawing.Size(90, 35)
    Me.Label36.TabIndex = 78
    Me.Label36.Text = "ＮＮＮＮＮ"
    Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label36.Visible = False
    '
    'Label37
    '
    Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label37.Location = New System.Drawing.Point(586, 340)
    Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label37.Name = "Label37"
    Me.Label37.Size = New System.Drawing.Size(90, 35)
    Me.Label37.TabIndex = 79
    Me.Label37.Text = "ＮＮＮＮＮ"
    Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label37.Visible = False
    '
    'Label38
    '
    Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label38.Location = New System.Drawing.Point(667, 340)
    Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label38.Name = "Label38"
    Me.Label38.Size = New System.Drawing.Size(90, 35)
    Me.Label38.TabIndex = 80
    Me.Label38.Text = "ＮＮＮＮＮ"
    Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label38.Visible = False
    '
    'Label39
    '
    Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label39.Location = New System.Drawing.Point(748, 340)
    Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label39.Name = "Label39"
    Me.Label39.Size = New System.Drawing.Size(90, 35)
    Me.Label39.TabIndex = 81
    Me.Label39.Text = "ＮＮＮＮＮ"
    Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label39.Visible = False
    '
    'Label40
    '
    Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label40.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label40.Location = New System.Drawing.Point(829, 340)
    Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label40.Name = "Label40"
    Me.Label40.Size = New System.Drawing.Size(90, 35)
    Me.Label40.TabIndex = 82
    Me.Label40.Text = "ＮＮＮＮＮ"
    Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label40.Visible = False
    '
    'Label41
    '
    Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label41.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label41.Location = New System.Drawing.Point(910, 340)
    Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label41.Name = "Label41"
    Me.Label41.Size = New System.Drawing.Size(90, 35)
    Me.Label41.TabIndex = 83
    Me.Label41.Text = "ＮＮＮＮＮ"
    Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label41.Visible = False
    '
    'Label50
    '
    Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label50.Location = New System.Drawing.Point(11, 375)
    Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label50.Name = "Label50"
    Me.Label50.Size = New System.Drawing.Size(81, 35)
    Me.Label50.TabIndex = 84
    Me.Label50.Text = "物件ｺｰﾄﾞ"
    Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label50.Visible = False
    '
    'Label51
    '
    Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label51.Location = New System.Drawing.Point(91, 375)
    Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label51.Name = "Label51"
    Me.Label51.Size = New System.Drawing.Size(162, 35)
    Me.Label51.TabIndex = 85
    Me.Label51.Text = "物件区分"
    Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label51.Visible = False
    '
    'Label52
    '
    Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label52.Location = New System.Drawing.Point(253, 375)
    Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label52.Name = "Label52"
    Me.Label52.Size = New System.Drawing.Size(162, 35)
    Me.Label52.TabIndex = 86
    Me.Label52.Text = "貸付区分"
    Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label52.Visible = False
    '
    'Label53
    '
    Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label53.Location = New System.Drawing.Point(415, 375)
    Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label53.Name = "Label53"
    Me.Label53.Size = New System.Drawing.Size(567, 35)
    Me.Label53.TabIndex = 87
    Me.Label53.Text = "物件名"
    Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.Label53.Visible = False
    '
    'DataGridViewEX2
    '
    Me.DataGridViewEX2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridViewEX2.Location = New System.Drawing.Point(12, 343)
    Me.DataGridViewEX2.Name = "DataGridViewEX2"
    Me.DataGridViewEX2.RowTemplate.Height = 21
    Me.DataGridViewEX2.Size = New System.Drawing.Size(982, 251)
    Me.DataGridViewEX2.TabIndex = 14
    Me.DataGridViewEX2.TabStop = False
    '
    'Label_koumoku10
    '
    Me.Label_koumoku10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku10.Location = New System.Drawing.Point(900, 279)
    Me.Label_koumoku10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku10.Name = "Label_koumoku10"
    Me.Label_koumoku10.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku10.TabIndex = 99
    Me.Label_koumoku10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku09
    '
    Me.Label_koumoku09.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku09.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku09.Location = New System.Drawing.Point(820, 279)
    Me.Label_koumoku09.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku09.Name = "Label_koumoku09"
    Me.Label_koumoku09.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku09.TabIndex = 98
    Me.Label_koumoku09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku08
    '
    Me.Label_koumoku08.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku08.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku08.Location = New System.Drawing.Point(740, 279)
    Me.Label_koumoku08.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku08.Name = "Label_koumoku08"
    Me.Label_koumoku08.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku08.TabIndex = 97
    Me.Label_koumoku08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku07
    '
    Me.Label_koumoku07.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku07.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku07.Location = New System.Drawing.Point(660, 279)
    Me.Label_koumoku07.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku07.Name = "Label_koumoku07"
    Me.Label_koumoku07.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku07.TabIndex = 96
    Me.Label_koumoku07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku06
    '
    Me.Label_koumoku06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku06.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku06.Location = New System.Drawing.Point(580, 279)
    Me.Label_koumoku06.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku06.Name = "Label_koumoku06"
    Me.Label_koumoku06.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku06.TabIndex = 95
    Me.Label_koumoku06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku05
    '
    Me.Label_koumoku05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku05.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku05.Location = New System.Drawing.Point(500, 279)
    Me.Label_koumoku05.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku05.Name = "Label_koumoku05"
    Me.Label_koumoku05.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku05.TabIndex = 94
    Me.Label_koumoku05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku04
    '
    Me.Label_koumoku04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku04.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku04.Location = New System.Drawing.Point(420, 279)
    Me.Label_koumoku04.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku04.Name = "Label_koumoku04"
    Me.Label_koumoku04.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku04.TabIndex = 93
    Me.Label_koumoku04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku03
    '
    Me.Label_koumoku03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku03.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku03.Location = New System.Drawing.Point(340, 279)
    Me.Label_koumoku03.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku03.Name = "Label_koumoku03"
    Me.Label_koumoku03.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku03.TabIndex = 92
    Me.Label_koumoku03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku02
    '
    Me.Label_koumoku02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku02.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku02.Location = New System.Drawing.Point(260, 279)
    Me.Label_koumoku02.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku02.Name = "Label_koumoku02"
    Me.Label_koumoku02.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku02.TabIndex = 91
    Me.Label_koumoku02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label_koumoku01
    '
    Me.Label_koumoku01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label_koumoku01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label_koumoku01.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_koumoku01.Location = New System.Drawing.Point(180, 279)
    Me.Label_koumoku01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label_koumoku01.Name = "Label_koumoku01"
    Me.Label_koumoku01.Size = New System.Drawing.Size(81, 26)
    Me.Label_koumoku01.TabIndex = 90
    Me.Label_koumoku01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label26
    '
    Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label26.Location = New System.Drawing.Point(91, 279)
    Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(90, 26)
    Me.Label26.TabIndex = 89
    Me.Label26.Text = "貸付面積"
    Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label27
    '
    Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label27.Location = New System.Drawing.Point(11, 279)
    Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(81, 26)
    Me.Label27.TabIndex = 88
    Me.Label27.Text = "契約№"
    Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_Kasituke
    '
    Me.Text_Kasituke.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_Kasituke.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_Kasituke.Location = New System.Drawing.Point(91, 304)
    Me.Text_Kasituke.Name = "Text_Kasituke"
    Me.Text_Kasituke.Size = New System.Drawing.Size(90, 23)
    Me.Text_Kasituke.TabIndex = 16
    Me.Text_Kasituke.Text = "Z,ZZ9.99"
    Me.Text_Kasituke.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku01
    '
    Me.Text_kingaku01.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku01.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku01.Location = New System.Drawing.Point(180, 304)
    Me.Text_kingaku01.Name = "Text_kingaku01"
    Me.Text_kingaku01.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku01.TabIndex = 17
    Me.Text_kingaku01.Text = "ZZZ,ZZ9"
    Me.Text_kingaku01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku02
    '
    Me.Text_kingaku02.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku02.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku02.Location = New System.Drawing.Point(260, 304)
    Me.Text_kingaku02.Name = "Text_kingaku02"
    Me.Text_kingaku02.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku02.TabIndex = 18
    Me.Text_kingaku02.Text = "ZZZ,ZZ9"
    Me.Text_kingaku02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku03
    '
    Me.Text_kingaku03.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku03.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku03.Location = New System.Drawing.Point(340, 304)
    Me.Text_kingaku03.Name = "Text_kingaku03"
    Me.Text_kingaku03.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku03.TabIndex = 19
    Me.Text_kingaku03.Text = "ZZZ,ZZ9"
    Me.Text_kingaku03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku04
    '
    Me.Text_kingaku04.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku04.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku04.Location = New System.Drawing.Point(420, 304)
    Me.Text_kingaku04.Name = "Text_kingaku04"
    Me.Text_kingaku04.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku04.TabIndex = 20
    Me.Text_kingaku04.Text = "ZZZ,ZZ9"
    Me.Text_kingaku04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku05
    '
    Me.Text_kingaku05.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku05.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku05.Location = New System.Drawing.Point(500, 304)
    Me.Text_kingaku05.Name = "Text_kingaku05"
    Me.Text_kingaku05.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku05.TabIndex = 21
    Me.Text_kingaku05.Text = "ZZZ,ZZ9"
    Me.Text_kingaku05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku06
    '
    Me.Text_kingaku06.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku06.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku06.Location = New System.Drawing.Point(580, 304)
    Me.Text_kingaku06.Name = "Text_kingaku06"
    Me.Text_kingaku06.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku06.TabIndex = 22
    Me.Text_kingaku06.Text = "ZZZ,ZZ9"
    Me.Text_kingaku06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku07
    '
    Me.Text_kingaku07.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku07.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku07.Location = New System.Drawing.Point(660, 304)
    Me.Text_kingaku07.Name = "Text_kingaku07"
    Me.Text_kingaku07.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku07.TabIndex = 23
    Me.Text_kingaku07.Text = "ZZZ,ZZ9"
    Me.Text_kingaku07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku08
    '
    Me.Text_kingaku08.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku08.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku08.Location = New System.Drawing.Point(740, 304)
    Me.Text_kingaku08.Name = "Text_kingaku08"
    Me.Text_kingaku08.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku08.TabIndex = 24
    Me.Text_kingaku08.Text = "ZZZ,ZZ9"
    Me.Text_kingaku08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku09
    '
    Me.Text_kingaku09.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku09.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku09.Location = New System.Drawing.Point(820, 304)
    Me.Text_kingaku09.Name = "Text_kingaku09"
    Me.Text_kingaku09.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku09.TabIndex = 25
    Me.Text_kingaku09.Text = "ZZZ,ZZ9"
    Me.Text_kingaku09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_kingaku10
    '
    Me.Text_kingaku10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_kingaku10.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_kingaku10.Location = New System.Drawing.Point(900, 304)
    Me.Text_kingaku10.Name = "Text_kingaku10"
    Me.Text_kingaku10.Size = New System.Drawing.Size(81, 23)
    Me.Text_kingaku10.TabIndex = 26
    Me.Text_kingaku10.Text = "ZZZ,ZZ9"
    Me.Text_kingaku10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Text_KeiyakuNo
    '
    Me.Text_KeiyakuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_KeiyakuNo.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_KeiyakuNo.Location = New System.Drawing.Point(11, 304)
    Me.Text_KeiyakuNo.Name = "Text_KeiyakuNo"
    Me.Text_KeiyakuNo.Size = New System.Drawing.Size(81, 23)
    Me.Text_KeiyakuNo.TabIndex = 15
    Me.Text_KeiyakuNo.Text = "999999"
    Me.Text_KeiyakuNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label16
    '
    Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label16.Location = New System.Drawing.Point(546, 218)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(188, 26)
    Me.Label16.TabIndex = 100
    Me.Label16.Text = "契約更新期間"
    Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Text_KeiyakuNensu
    '
    Me.Text_KeiyakuNensu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Text_KeiyakuNensu.ImeMode = System.Windows.Forms.ImeMode.Off
    Me.Text_KeiyakuNensu.Location = New System.Drawing.Point(734, 218)
    Me.Text_KeiyakuNensu.Name = "Text_KeiyakuNensu"
    Me.Text_KeiyakuNensu.Size = New System.Drawing.Size(50, 26)
    Me.Text_KeiyakuNensu.TabIndex = 11
    Me.Text_KeiyakuNensu.Text = "99"
    Me.Text_KeiyakuNensu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label17
    '
    Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label17.Location = New System.Drawing.Point(784, 218)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(197, 26)
    Me.Label17.TabIndex = 102
    Me.Label17.Text = "年間ごとの更新"
    Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'YK1M05F
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1033, 703)
    Me.Controls.Add(Me.Label17)
    Me.Controls.Add(Me.Text_KeiyakuNensu)
    Me.Controls.Add(Me.Label16)
    Me.Controls.Add(Me.Text_kingaku10)
    Me.Controls.Add(Me.Text_kingaku09)
    Me.Controls.Add(Me.Text_kingaku08)
    Me.Controls.Add(Me.Text_kingaku07)
    Me.Controls.Add(Me.Text_kingaku06)
    Me.Controls.Add(Me.Text_kingaku05)
    Me.Controls.Add(Me.Text_kingaku04)
    Me.Controls.Add(Me.Text_kingaku03)
    Me.Controls.Add(Me.Text_kingaku02)
    Me.Controls.Add(Me.Text_kingaku01)
    Me.Controls.Add(Me.Text_Kasituke)
    Me.Controls.Add(Me.Text_KeiyakuNo)
    Me.Controls.Add(Me.Label_koumoku10)
    Me.Controls.Add(Me.Label_koumoku09)
    Me.Controls.Add(Me.Label_koumoku08)
    Me.Controls.Add(Me.Label_koumoku07)
    Me.Controls.Add(Me.Label_koumoku06)
    Me.Controls.Add(Me.Label_koumoku05)
    Me.Controls.Add(Me.Label_koumoku04)
    Me.Controls.Add(Me.Label_koumoku03)
    Me.Controls.Add(Me.Label_koumoku02)
    Me.Controls.Add(Me.Label_koumoku01)
    Me.Controls.Add(Me.Label26)
    Me.Controls.Add(Me.Label27)
    Me.Controls.Add(Me.Label53)
    Me.Controls.Add(Me.Label52)
    Me.Controls.Add(Me.Label51)
    Me.Controls.Add(Me.Label50)
    Me.Controls.Add(Me.Label41)
    Me.Controls.Add(Me.Label40)
    Me.Controls.Add(Me.Label39)
    Me.Controls.Add(Me.Label38)
    Me.Controls.Add(Me.Label37)
    Me.Controls.Add(Me.Label36)
    Me.Controls.Add(Me.Label35)
    Me.Controls.Add(Me.Label34)
    Me.Controls.Add(Me.Label33)
    Me.Controls.Add(Me.Label32)
    Me.Controls.Add(Me.Label31)
    Me.Controls.Add(Me.Label15)
    Me.Controls.Add(Me.Text_DelDD)
    Me.Controls.Add(Me.Text_DelMM)
    Me.Controls.Add(Me.Label14)
    Me.Controls.Add(Me.Label13)
    Me.Controls.Add(Me.Text_DelYY)
    Me.Controls.Add(Me.Label12)
    Me.Controls.Add(Me.Label11)
    Me.Controls.Add(Me.Text_Jyusyo2)
    Me.Controls.Add(Me.Text_YuNo2)
    Me.Controls.Add(Me.Label_Kasituke)
    Me.Controls.Add(Me.Text_Kasituke_Kbn)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label_Buken)
    Me.Controls.Add(Me.Text_Buken_Kbn)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Text_Ryakusyou)
    Me.Controls.Add(Me.Text_Buken_Nm)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.Text_Syurui)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.Text_Jyusyo1)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.Labe_Memo)
    Me.Controls.Add(Me.Text_kaku)
    Me.Controls.Add(Me.Label99)
    Me.Controls.Add(Me.Label30)
    Me.Controls.Add(Me.Text_YuNo1)
    Me.Controls.Add(Me.Text_Buken_Cd)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.DataGridViewEX1)
    Me.Controls.Add(Me.DataGridViewEX2)
    Me.Controls.Add(Me.Label_Syurui)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "YK1M05F"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Form1"
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    CType(Me.DataGridViewEX1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DataGridViewEX2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
End Class
