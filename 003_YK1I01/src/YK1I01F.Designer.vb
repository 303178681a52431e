<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YK1I01F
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
        Me.Labe_NyuKouzaNm = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text_kaku = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Labe_Memo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Text_NyuKouza = New System.Windows.Forms.TextBox()
        Me.Labe_NyuRekiNM = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Text_DD = New System.Windows.Forms.TextBox()
        Me.Text_MM = New System.Windows.Forms.TextBox()
        Me.Text_YY = New System.Windows.Forms.TextBox()
        Me.Text_BukenCD = New System.Windows.Forms.TextBox()
        Me.Labe_BukenNM = New System.Windows.Forms.Label()
        Me.Text_KeiYakuShyaNo = New System.Windows.Forms.TextBox()
        Me.Labe_Name = New System.Windows.Forms.Label()
        Me.Text_Nyu_Kin = New System.Windows.Forms.TextBox()
        Me.Text_FuriTesu = New System.Windows.Forms.TextBox()
        Me.Labe_Goukei = New System.Windows.Forms.Label()
        Me.Labe_RekiNM = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Text_MM_N = New System.Windows.Forms.TextBox()
        Me.Text_YY_N = New System.Windows.Forms.TextBox()
        Me.DataGridViewEX2 = New OrgUCDataGridViewEX.DataGridViewEX()
        Me.Labe_KasiKbnNm = New System.Windows.Forms.Label()
        Me.Text_KashiKbn = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DataGridViewEXA1 = New OrgUCDataGridViewEXA.DataGridViewEXA()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label_MeisaiGoukei = New System.Windows.Forms.Label()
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
        Me.Label1.Text = "入金入力（登録）"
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
        Me.Label2.Text = "入　金　口　座"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labe_NyuKouzaNm
        '
        Me.Labe_NyuKouzaNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_NyuKouzaNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_NyuKouzaNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_NyuKouzaNm.Location = New System.Drawing.Point(254, 48)
        Me.Labe_NyuKouzaNm.Name = "Labe_NyuKouzaNm"
        Me.Labe_NyuKouzaNm.Size = New System.Drawing.Size(748, 26)
        Me.Labe_NyuKouzaNm.TabIndex = 14
        Me.Labe_NyuKouzaNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(4, 242)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(300, 35)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "項目コード"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label16.Visible = False
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(394, 242)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 35)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "項目名称"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label12.Visible = False
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(464, 242)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 35)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "科目コード"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label14.Visible = False
        '
        'Text_kaku
        '
        Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kaku.Location = New System.Drawing.Point(972, 600)
        Me.Text_kaku.Name = "Text_kaku"
        Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
        Me.Text_kaku.TabIndex = 12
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
        Me.Label3.Location = New System.Drawing.Point(4, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 26)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "入　　金　　日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 26)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "物 件 コ ー ド"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 26)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "契　約　者　№"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 26)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "入金金額"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(166, 187)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 26)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "振込手数料"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(328, 187)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 26)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "合計金額"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(490, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(218, 26)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "何月分賃料"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_NyuKouza
        '
        Me.Text_NyuKouza.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_NyuKouza.Location = New System.Drawing.Point(168, 48)
        Me.Text_NyuKouza.Name = "Text_NyuKouza"
        Me.Text_NyuKouza.Size = New System.Drawing.Size(86, 26)
        Me.Text_NyuKouza.TabIndex = 0
        Me.Text_NyuKouza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_NyuRekiNM
        '
        Me.Labe_NyuRekiNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_NyuRekiNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_NyuRekiNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_NyuRekiNM.Location = New System.Drawing.Point(166, 78)
        Me.Labe_NyuRekiNM.Name = "Labe_NyuRekiNM"
        Me.Labe_NyuRekiNM.Size = New System.Drawing.Size(58, 26)
        Me.Labe_NyuRekiNM.TabIndex = 117
        Me.Labe_NyuRekiNM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(386, 78)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(34, 26)
        Me.Label55.TabIndex = 116
        Me.Label55.Text = "日"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label54.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(322, 78)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 26)
        Me.Label54.TabIndex = 115
        Me.Label54.Text = "月"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(258, 78)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 26)
        Me.Label53.TabIndex = 114
        Me.Label53.Text = "年"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_DD
        '
        Me.Text_DD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DD.Location = New System.Drawing.Point(354, 78)
        Me.Text_DD.Name = "Text_DD"
        Me.Text_DD.Size = New System.Drawing.Size(32, 26)
        Me.Text_DD.TabIndex = 3
        Me.Text_DD.Text = "99"
        Me.Text_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_MM
        '
        Me.Text_MM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM.Location = New System.Drawing.Point(290, 78)
        Me.Text_MM.Name = "Text_MM"
        Me.Text_MM.Size = New System.Drawing.Size(32, 26)
        Me.Text_MM.TabIndex = 2
        Me.Text_MM.Text = "99"
        Me.Text_MM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_YY
        '
        Me.Text_YY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY.Location = New System.Drawing.Point(226, 78)
        Me.Text_YY.Name = "Text_YY"
        Me.Text_YY.Size = New System.Drawing.Size(32, 26)
        Me.Text_YY.TabIndex = 1
        Me.Text_YY.Text = "99"
        Me.Text_YY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_BukenCD
        '
        Me.Text_BukenCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BukenCD.Location = New System.Drawing.Point(166, 104)
        Me.Text_BukenCD.Name = "Text_BukenCD"
        Me.Text_BukenCD.Size = New System.Drawing.Size(86, 26)
        Me.Text_BukenCD.TabIndex = 4
        Me.Text_BukenCD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_BukenNM
        '
        Me.Labe_BukenNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_BukenNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_BukenNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_BukenNM.Location = New System.Drawing.Point(252, 104)
        Me.Labe_BukenNM.Name = "Labe_BukenNM"
        Me.Labe_BukenNM.Size = New System.Drawing.Size(748, 26)
        Me.Labe_BukenNM.TabIndex = 118
        Me.Labe_BukenNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_KeiYakuShyaNo
        '
        Me.Text_KeiYakuShyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuShyaNo.Location = New System.Drawing.Point(166, 156)
        Me.Text_KeiYakuShyaNo.Name = "Text_KeiYakuShyaNo"
        Me.Text_KeiYakuShyaNo.Size = New System.Drawing.Size(86, 26)
        Me.Text_KeiYakuShyaNo.TabIndex = 6
        Me.Text_KeiYakuShyaNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_Name
        '
        Me.Labe_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Name.Location = New System.Drawing.Point(252, 156)
        Me.Labe_Name.Name = "Labe_Name"
        Me.Labe_Name.Size = New System.Drawing.Size(748, 26)
        Me.Labe_Name.TabIndex = 120
        Me.Labe_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Nyu_Kin
        '
        Me.Text_Nyu_Kin.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Nyu_Kin.Location = New System.Drawing.Point(4, 213)
        Me.Text_Nyu_Kin.Name = "Text_Nyu_Kin"
        Me.Text_Nyu_Kin.Size = New System.Drawing.Size(164, 26)
        Me.Text_Nyu_Kin.TabIndex = 7
        Me.Text_Nyu_Kin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_FuriTesu
        '
        Me.Text_FuriTesu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_FuriTesu.Location = New System.Drawing.Point(166, 213)
        Me.Text_FuriTesu.Name = "Text_FuriTesu"
        Me.Text_FuriTesu.Size = New System.Drawing.Size(164, 26)
        Me.Text_FuriTesu.TabIndex = 8
        Me.Text_FuriTesu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Labe_Goukei
        '
        Me.Labe_Goukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Goukei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Goukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Goukei.Location = New System.Drawing.Point(328, 213)
        Me.Labe_Goukei.Name = "Labe_Goukei"
        Me.Labe_Goukei.Size = New System.Drawing.Size(162, 26)
        Me.Labe_Goukei.TabIndex = 124
        Me.Labe_Goukei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labe_RekiNM
        '
        Me.Labe_RekiNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_RekiNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_RekiNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_RekiNM.Location = New System.Drawing.Point(490, 213)
        Me.Labe_RekiNM.Name = "Labe_RekiNM"
        Me.Labe_RekiNM.Size = New System.Drawing.Size(58, 26)
        Me.Labe_RekiNM.TabIndex = 129
        Me.Labe_RekiNM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(645, 213)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 26)
        Me.Label24.TabIndex = 128
        Me.Label24.Text = "月分"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(580, 213)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 26)
        Me.Label25.TabIndex = 127
        Me.Label25.Text = "年"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_MM_N
        '
        Me.Text_MM_N.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM_N.Location = New System.Drawing.Point(612, 213)
        Me.Text_MM_N.Name = "Text_MM_N"
        Me.Text_MM_N.Size = New System.Drawing.Size(32, 26)
        Me.Text_MM_N.TabIndex = 10
        Me.Text_MM_N.Text = "99"
        Me.Text_MM_N.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_YY_N
        '
        Me.Text_YY_N.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY_N.Location = New System.Drawing.Point(548, 213)
        Me.Text_YY_N.Name = "Text_YY_N"
        Me.Text_YY_N.Size = New System.Drawing.Size(32, 26)
        Me.Text_YY_N.TabIndex = 9
        Me.Text_YY_N.Text = "99"
        Me.Text_YY_N.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridViewEX2
        '
        Me.DataGridViewEX2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEX2.Location = New System.Drawing.Point(4, 408)
        Me.DataGridViewEX2.Name = "DataGridViewEX2"
        Me.DataGridViewEX2.RowTemplate.Height = 21
        Me.DataGridViewEX2.Size = New System.Drawing.Size(1000, 190)
        Me.DataGridViewEX2.TabIndex = 130
        Me.DataGridViewEX2.TabStop = False
        '
        'Labe_KasiKbnNm
        '
        Me.Labe_KasiKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_KasiKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KasiKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KasiKbnNm.Location = New System.Drawing.Point(252, 130)
        Me.Labe_KasiKbnNm.Name = "Labe_KasiKbnNm"
        Me.Labe_KasiKbnNm.Size = New System.Drawing.Size(748, 26)
        Me.Labe_KasiKbnNm.TabIndex = 135
        Me.Labe_KasiKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_KashiKbn
        '
        Me.Text_KashiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KashiKbn.Location = New System.Drawing.Point(166, 130)
        Me.Text_KashiKbn.Name = "Text_KashiKbn"
        Me.Text_KashiKbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_KashiKbn.TabIndex = 5
        Me.Text_KashiKbn.Text = "9"
        Me.Text_KashiKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 26)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "貸　付　区　分"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewEXA1
        '
        Me.DataGridViewEXA1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEXA1.Location = New System.Drawing.Point(4, 242)
        Me.DataGridViewEXA1.Name = "DataGridViewEXA1"
        Me.DataGridViewEXA1.RowTemplate.Height = 21
        Me.DataGridViewEXA1.Size = New System.Drawing.Size(1000, 162)
        Me.DataGridViewEXA1.TabIndex = 136
        Me.DataGridViewEXA1.TabStop = False
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(304, 242)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 35)
        Me.Label11.TabIndex = 137
        Me.Label11.Text = "貸付区分"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label11.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(838, 187)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(162, 26)
        Me.Label13.TabIndex = 138
        Me.Label13.Text = "明細合計金額"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_MeisaiGoukei
        '
        Me.Label_MeisaiGoukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_MeisaiGoukei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_MeisaiGoukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_MeisaiGoukei.Location = New System.Drawing.Point(839, 213)
        Me.Label_MeisaiGoukei.Name = "Label_MeisaiGoukei"
        Me.Label_MeisaiGoukei.Size = New System.Drawing.Size(162, 26)
        Me.Label_MeisaiGoukei.TabIndex = 139
        Me.Label_MeisaiGoukei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'YK1I01F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Label_MeisaiGoukei)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Labe_KasiKbnNm)
        Me.Controls.Add(Me.Text_KashiKbn)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.DataGridViewEX2)
        Me.Controls.Add(Me.Labe_RekiNM)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Text_MM_N)
        Me.Controls.Add(Me.Text_YY_N)
        Me.Controls.Add(Me.Labe_Goukei)
        Me.Controls.Add(Me.Text_FuriTesu)
        Me.Controls.Add(Me.Text_Nyu_Kin)
        Me.Controls.Add(Me.Text_KeiYakuShyaNo)
        Me.Controls.Add(Me.Labe_Name)
        Me.Controls.Add(Me.Text_BukenCD)
        Me.Controls.Add(Me.Labe_BukenNM)
        Me.Controls.Add(Me.Labe_NyuRekiNM)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Text_DD)
        Me.Controls.Add(Me.Text_MM)
        Me.Controls.Add(Me.Text_YY)
        Me.Controls.Add(Me.Text_NyuKouza)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Labe_NyuKouzaNm)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewEXA1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1I01F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DataGridViewEX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewEXA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Labe_NyuKouzaNm As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Text_NyuKouza As System.Windows.Forms.TextBox
    Friend WithEvents Labe_NyuRekiNM As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Text_DD As System.Windows.Forms.TextBox
    Friend WithEvents Text_MM As System.Windows.Forms.TextBox
    Friend WithEvents Text_YY As System.Windows.Forms.TextBox
    Friend WithEvents Text_BukenCD As System.Windows.Forms.TextBox
    Friend WithEvents Labe_BukenNM As System.Windows.Forms.Label
    Friend WithEvents Text_KeiYakuShyaNo As System.Windows.Forms.TextBox
    Friend WithEvents Labe_Name As System.Windows.Forms.Label
    Friend WithEvents Text_Nyu_Kin As System.Windows.Forms.TextBox
    Friend WithEvents Text_FuriTesu As System.Windows.Forms.TextBox
    Friend WithEvents Labe_Goukei As System.Windows.Forms.Label
    Friend WithEvents Labe_RekiNM As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Text_MM_N As System.Windows.Forms.TextBox
    Friend WithEvents Text_YY_N As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewEX2 As OrgUCDataGridViewEX.DataGridViewEX
    Friend WithEvents Labe_KasiKbnNm As System.Windows.Forms.Label
    Friend WithEvents Text_KashiKbn As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEXA1 As OrgUCDataGridViewEXA.DataGridViewEXA
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label_MeisaiGoukei As System.Windows.Forms.Label

End Class
