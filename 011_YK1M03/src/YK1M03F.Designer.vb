Imports GarneNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YK1M03F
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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Text_Owner = New System.Windows.Forms.TextBox
        Me.Text_YUNO1 = New System.Windows.Forms.TextBox
        Me.Text_JYUSYO1 = New System.Windows.Forms.TextBox
        Me.Text_JIGYOKBN = New System.Windows.Forms.TextBox
        Me.Labe_JIGYO = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Text_NENDO = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Text_kaku = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Labe_Memo = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Text_YUNO2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Text_JYUSYO2 = New System.Windows.Forms.TextBox
        Me.Label_NENDO = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label_KIKANFR = New System.Windows.Forms.Label
        Me.Text_KIKAN_FRYY = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Text_KIKAN_FRMM = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Text_KIKAN_FRDD = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Text_KIKAN_TODD = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Text_KIKAN_TOMM = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Text_KIKAN_TOYY = New System.Windows.Forms.TextBox
        Me.Label_KIKANTO = New System.Windows.Forms.Label
        Me.Text_LOCK = New System.Windows.Forms.TextBox
        Me.Label_LOCK = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Text_LOCK_DD = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Text_LOCK_MM = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Text_LOCK_YY = New System.Windows.Forms.TextBox
        Me.Label_LOCK_WAREKI = New System.Windows.Forms.Label
        Me.Label_HIWARIUMU = New System.Windows.Forms.Label
        Me.Text_HIWARIUMU = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label_HIWARIKEISAN = New System.Windows.Forms.Label
        Me.Text_HIWARIKEISAN = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Text_HIWARIKOTEI = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Text_TEL = New System.Windows.Forms.TextBox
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
        Me.Label1.Text = "オーナー情報設定"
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
        Me.Label2.Location = New System.Drawing.Point(76, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "オーナー名　"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(76, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 26)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "郵便番号　　"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(76, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 52)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "住　　所　　"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(76, 299)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 26)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "事業区分　　"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(76, 328)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(188, 26)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "会計年度　　"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_Owner
        '
        Me.Text_Owner.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_Owner.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_Owner.Location = New System.Drawing.Point(266, 94)
        Me.Text_Owner.Name = "Text_Owner"
        Me.Text_Owner.Size = New System.Drawing.Size(610, 26)
        Me.Text_Owner.TabIndex = 0
        Me.Text_Owner.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_YUNO1
        '
        Me.Text_YUNO1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YUNO1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_YUNO1.Location = New System.Drawing.Point(266, 155)
        Me.Text_YUNO1.Name = "Text_YUNO1"
        Me.Text_YUNO1.Size = New System.Drawing.Size(54, 26)
        Me.Text_YUNO1.TabIndex = 1
        Me.Text_YUNO1.Text = "999"
        Me.Text_YUNO1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_JYUSYO1
        '
        Me.Text_JYUSYO1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_JYUSYO1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_JYUSYO1.Location = New System.Drawing.Point(266, 183)
        Me.Text_JYUSYO1.Name = "Text_JYUSYO1"
        Me.Text_JYUSYO1.Size = New System.Drawing.Size(610, 26)
        Me.Text_JYUSYO1.TabIndex = 3
        Me.Text_JYUSYO1.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Text_JIGYOKBN
        '
        Me.Text_JIGYOKBN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_JIGYOKBN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_JIGYOKBN.Location = New System.Drawing.Point(266, 299)
        Me.Text_JIGYOKBN.Name = "Text_JIGYOKBN"
        Me.Text_JIGYOKBN.Size = New System.Drawing.Size(54, 26)
        Me.Text_JIGYOKBN.TabIndex = 6
        Me.Text_JIGYOKBN.Text = "9"
        Me.Text_JIGYOKBN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_JIGYO
        '
        Me.Labe_JIGYO.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_JIGYO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labe_JIGYO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_JIGYO.Location = New System.Drawing.Point(320, 299)
        Me.Labe_JIGYO.Name = "Labe_JIGYO"
        Me.Labe_JIGYO.Size = New System.Drawing.Size(556, 26)
        Me.Labe_JIGYO.TabIndex = 14
        Me.Labe_JIGYO.Text = "　ＮＮ"
        Me.Labe_JIGYO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Text_NENDO
        '
        Me.Text_NENDO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_NENDO.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_NENDO.Location = New System.Drawing.Point(320, 328)
        Me.Text_NENDO.Name = "Text_NENDO"
        Me.Text_NENDO.Size = New System.Drawing.Size(32, 26)
        Me.Text_NENDO.TabIndex = 7
        Me.Text_NENDO.Text = "99"
        Me.Text_NENDO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(76, 357)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(188, 26)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "会計期間　　"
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
        Me.Label7.Location = New System.Drawing.Point(76, 416)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(188, 26)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "入力ロック　"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(76, 471)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(188, 26)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "日割計算有無"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_YUNO2
        '
        Me.Text_YUNO2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YUNO2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_YUNO2.Location = New System.Drawing.Point(352, 155)
        Me.Text_YUNO2.Name = "Text_YUNO2"
        Me.Text_YUNO2.Size = New System.Drawing.Size(72, 26)
        Me.Text_YUNO2.TabIndex = 2
        Me.Text_YUNO2.Text = "9999"
        Me.Text_YUNO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(320, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 26)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "－"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_JYUSYO2
        '
        Me.Text_JYUSYO2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_JYUSYO2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Text_JYUSYO2.Location = New System.Drawing.Point(266, 209)
        Me.Text_JYUSYO2.Name = "Text_JYUSYO2"
        Me.Text_JYUSYO2.Size = New System.Drawing.Size(610, 26)
        Me.Text_JYUSYO2.TabIndex = 4
        Me.Text_JYUSYO2.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
        '
        'Label_NENDO
        '
        Me.Label_NENDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_NENDO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_NENDO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_NENDO.Location = New System.Drawing.Point(266, 328)
        Me.Label_NENDO.Name = "Label_NENDO"
        Me.Label_NENDO.Size = New System.Drawing.Size(54, 26)
        Me.Label_NENDO.TabIndex = 41
        Me.Label_NENDO.Text = "ＮＮ"
        Me.Label_NENDO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(352, 328)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 26)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "年度 "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_KIKANFR
        '
        Me.Label_KIKANFR.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_KIKANFR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_KIKANFR.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_KIKANFR.Location = New System.Drawing.Point(266, 357)
        Me.Label_KIKANFR.Name = "Label_KIKANFR"
        Me.Label_KIKANFR.Size = New System.Drawing.Size(54, 26)
        Me.Label_KIKANFR.TabIndex = 43
        Me.Label_KIKANFR.Text = "ＮＮ"
        Me.Label_KIKANFR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KIKAN_FRYY
        '
        Me.Text_KIKAN_FRYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KIKAN_FRYY.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_KIKAN_FRYY.Location = New System.Drawing.Point(320, 357)
        Me.Text_KIKAN_FRYY.Name = "Text_KIKAN_FRYY"
        Me.Text_KIKAN_FRYY.Size = New System.Drawing.Size(32, 26)
        Me.Text_KIKAN_FRYY.TabIndex = 8
        Me.Text_KIKAN_FRYY.Text = "99"
        Me.Text_KIKAN_FRYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(352, 357)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 26)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "年"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(419, 357)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 26)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "月"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KIKAN_FRMM
        '
        Me.Text_KIKAN_FRMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KIKAN_FRMM.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_KIKAN_FRMM.Location = New System.Drawing.Point(387, 357)
        Me.Text_KIKAN_FRMM.Name = "Text_KIKAN_FRMM"
        Me.Text_KIKAN_FRMM.Size = New System.Drawing.Size(32, 26)
        Me.Text_KIKAN_FRMM.TabIndex = 9
        Me.Text_KIKAN_FRMM.Text = "99"
        Me.Text_KIKAN_FRMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(486, 357)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 26)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "日"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KIKAN_FRDD
        '
        Me.Text_KIKAN_FRDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KIKAN_FRDD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_KIKAN_FRDD.Location = New System.Drawing.Point(454, 357)
        Me.Text_KIKAN_FRDD.Name = "Text_KIKAN_FRDD"
        Me.Text_KIKAN_FRDD.Size = New System.Drawing.Size(32, 26)
        Me.Text_KIKAN_FRDD.TabIndex = 10
        Me.Text_KIKAN_FRDD.Text = "99"
        Me.Text_KIKAN_FRDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(519, 357)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 26)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "～"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(792, 357)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 26)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "日"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KIKAN_TODD
        '
        Me.Text_KIKAN_TODD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KIKAN_TODD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_KIKAN_TODD.Location = New System.Drawing.Point(760, 357)
        Me.Text_KIKAN_TODD.Name = "Text_KIKAN_TODD"
        Me.Text_KIKAN_TODD.Size = New System.Drawing.Size(32, 26)
        Me.Text_KIKAN_TODD.TabIndex = 13
        Me.Text_KIKAN_TODD.Text = "99"
        Me.Text_KIKAN_TODD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(725, 357)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 26)
        Me.Label19.TabIndex = 55
        Me.Label19.Text = "月"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KIKAN_TOMM
        '
        Me.Text_KIKAN_TOMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KIKAN_TOMM.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_KIKAN_TOMM.Location = New System.Drawing.Point(693, 357)
        Me.Text_KIKAN_TOMM.Name = "Text_KIKAN_TOMM"
        Me.Text_KIKAN_TOMM.Size = New System.Drawing.Size(32, 26)
        Me.Text_KIKAN_TOMM.TabIndex = 12
        Me.Text_KIKAN_TOMM.Text = "99"
        Me.Text_KIKAN_TOMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(658, 357)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 26)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "年"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KIKAN_TOYY
        '
        Me.Text_KIKAN_TOYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KIKAN_TOYY.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_KIKAN_TOYY.Location = New System.Drawing.Point(626, 357)
        Me.Text_KIKAN_TOYY.Name = "Text_KIKAN_TOYY"
        Me.Text_KIKAN_TOYY.Size = New System.Drawing.Size(32, 26)
        Me.Text_KIKAN_TOYY.TabIndex = 11
        Me.Text_KIKAN_TOYY.Text = "99"
        Me.Text_KIKAN_TOYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_KIKANTO
        '
        Me.Label_KIKANTO.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_KIKANTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_KIKANTO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_KIKANTO.Location = New System.Drawing.Point(572, 357)
        Me.Label_KIKANTO.Name = "Label_KIKANTO"
        Me.Label_KIKANTO.Size = New System.Drawing.Size(54, 26)
        Me.Label_KIKANTO.TabIndex = 51
        Me.Label_KIKANTO.Text = "ＮＮ"
        Me.Label_KIKANTO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_LOCK
        '
        Me.Text_LOCK.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_LOCK.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_LOCK.Location = New System.Drawing.Point(266, 417)
        Me.Text_LOCK.Name = "Text_LOCK"
        Me.Text_LOCK.Size = New System.Drawing.Size(54, 26)
        Me.Text_LOCK.TabIndex = 14
        Me.Text_LOCK.Text = "9"
        Me.Text_LOCK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_LOCK
        '
        Me.Label_LOCK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_LOCK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_LOCK.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_LOCK.Location = New System.Drawing.Point(320, 417)
        Me.Label_LOCK.Name = "Label_LOCK"
        Me.Label_LOCK.Size = New System.Drawing.Size(94, 26)
        Me.Label_LOCK.TabIndex = 59
        Me.Label_LOCK.Text = "ＮＮＮＮ"
        Me.Label_LOCK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(414, 471)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(158, 26)
        Me.Label24.TabIndex = 60
        Me.Label24.Text = "日割計算区分"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(414, 417)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(158, 26)
        Me.Label25.TabIndex = 61
        Me.Label25.Text = "入力ロック日"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(792, 417)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 26)
        Me.Label26.TabIndex = 68
        Me.Label26.Text = "日"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_LOCK_DD
        '
        Me.Text_LOCK_DD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_LOCK_DD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_LOCK_DD.Location = New System.Drawing.Point(760, 417)
        Me.Text_LOCK_DD.Name = "Text_LOCK_DD"
        Me.Text_LOCK_DD.Size = New System.Drawing.Size(32, 26)
        Me.Text_LOCK_DD.TabIndex = 17
        Me.Text_LOCK_DD.Text = "99"
        Me.Text_LOCK_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(725, 417)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 26)
        Me.Label27.TabIndex = 66
        Me.Label27.Text = "月"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_LOCK_MM
        '
        Me.Text_LOCK_MM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_LOCK_MM.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_LOCK_MM.Location = New System.Drawing.Point(693, 417)
        Me.Text_LOCK_MM.Name = "Text_LOCK_MM"
        Me.Text_LOCK_MM.Size = New System.Drawing.Size(32, 26)
        Me.Text_LOCK_MM.TabIndex = 16
        Me.Text_LOCK_MM.Text = "99"
        Me.Text_LOCK_MM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(658, 417)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 26)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "年"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_LOCK_YY
        '
        Me.Text_LOCK_YY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_LOCK_YY.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_LOCK_YY.Location = New System.Drawing.Point(626, 417)
        Me.Text_LOCK_YY.Name = "Text_LOCK_YY"
        Me.Text_LOCK_YY.Size = New System.Drawing.Size(32, 26)
        Me.Text_LOCK_YY.TabIndex = 15
        Me.Text_LOCK_YY.Text = "99"
        Me.Text_LOCK_YY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_LOCK_WAREKI
        '
        Me.Label_LOCK_WAREKI.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_LOCK_WAREKI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_LOCK_WAREKI.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_LOCK_WAREKI.Location = New System.Drawing.Point(572, 417)
        Me.Label_LOCK_WAREKI.Name = "Label_LOCK_WAREKI"
        Me.Label_LOCK_WAREKI.Size = New System.Drawing.Size(54, 26)
        Me.Label_LOCK_WAREKI.TabIndex = 62
        Me.Label_LOCK_WAREKI.Text = "ＮＮ"
        Me.Label_LOCK_WAREKI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_HIWARIUMU
        '
        Me.Label_HIWARIUMU.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_HIWARIUMU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_HIWARIUMU.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_HIWARIUMU.Location = New System.Drawing.Point(320, 471)
        Me.Label_HIWARIUMU.Name = "Label_HIWARIUMU"
        Me.Label_HIWARIUMU.Size = New System.Drawing.Size(94, 26)
        Me.Label_HIWARIUMU.TabIndex = 70
        Me.Label_HIWARIUMU.Text = "ＮＮＮＮ"
        Me.Label_HIWARIUMU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_HIWARIUMU
        '
        Me.Text_HIWARIUMU.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HIWARIUMU.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HIWARIUMU.Location = New System.Drawing.Point(266, 471)
        Me.Text_HIWARIUMU.Name = "Text_HIWARIUMU"
        Me.Text_HIWARIUMU.Size = New System.Drawing.Size(54, 26)
        Me.Text_HIWARIUMU.TabIndex = 18
        Me.Text_HIWARIUMU.Text = "9"
        Me.Text_HIWARIUMU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(414, 499)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(158, 26)
        Me.Label31.TabIndex = 71
        Me.Label31.Text = "日割計算固定値"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_HIWARIKEISAN
        '
        Me.Label_HIWARIKEISAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_HIWARIKEISAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_HIWARIKEISAN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_HIWARIKEISAN.Location = New System.Drawing.Point(626, 471)
        Me.Label_HIWARIKEISAN.Name = "Label_HIWARIKEISAN"
        Me.Label_HIWARIKEISAN.Size = New System.Drawing.Size(99, 26)
        Me.Label_HIWARIKEISAN.TabIndex = 73
        Me.Label_HIWARIKEISAN.Text = "　ＮＮ"
        Me.Label_HIWARIKEISAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_HIWARIKEISAN
        '
        Me.Text_HIWARIKEISAN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HIWARIKEISAN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HIWARIKEISAN.Location = New System.Drawing.Point(572, 471)
        Me.Text_HIWARIKEISAN.Name = "Text_HIWARIKEISAN"
        Me.Text_HIWARIKEISAN.Size = New System.Drawing.Size(59, 26)
        Me.Text_HIWARIKEISAN.TabIndex = 19
        Me.Text_HIWARIKEISAN.Text = "9"
        Me.Text_HIWARIKEISAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(626, 500)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(99, 26)
        Me.Label33.TabIndex = 75
        Me.Label33.Text = "日"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_HIWARIKOTEI
        '
        Me.Text_HIWARIKOTEI.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_HIWARIKOTEI.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_HIWARIKOTEI.Location = New System.Drawing.Point(572, 500)
        Me.Text_HIWARIKOTEI.Name = "Text_HIWARIKOTEI"
        Me.Text_HIWARIKOTEI.Size = New System.Drawing.Size(59, 26)
        Me.Text_HIWARIKOTEI.TabIndex = 20
        Me.Text_HIWARIKOTEI.Text = "99"
        Me.Text_HIWARIKOTEI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(76, 237)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(188, 26)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "電話番号　　"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_TEL
        '
        Me.Text_TEL.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_TEL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_TEL.Location = New System.Drawing.Point(266, 237)
        Me.Text_TEL.Name = "Text_TEL"
        Me.Text_TEL.Size = New System.Drawing.Size(610, 26)
        Me.Text_TEL.TabIndex = 5
        Me.Text_TEL.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'YK1M03F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Text_TEL)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Text_HIWARIKOTEI)
        Me.Controls.Add(Me.Label_HIWARIKEISAN)
        Me.Controls.Add(Me.Text_HIWARIKEISAN)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label_HIWARIUMU)
        Me.Controls.Add(Me.Text_HIWARIUMU)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Text_LOCK_DD)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Text_LOCK_MM)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Text_LOCK_YY)
        Me.Controls.Add(Me.Label_LOCK_WAREKI)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label_LOCK)
        Me.Controls.Add(Me.Text_LOCK)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Text_KIKAN_TODD)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Text_KIKAN_TOMM)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Text_KIKAN_TOYY)
        Me.Controls.Add(Me.Label_KIKANTO)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Text_KIKAN_FRDD)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text_KIKAN_FRMM)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Text_KIKAN_FRYY)
        Me.Controls.Add(Me.Label_KIKANFR)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label_NENDO)
        Me.Controls.Add(Me.Text_JYUSYO2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text_YUNO2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Text_NENDO)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Labe_JIGYO)
        Me.Controls.Add(Me.Text_JIGYOKBN)
        Me.Controls.Add(Me.Text_JYUSYO1)
        Me.Controls.Add(Me.Text_YUNO1)
        Me.Controls.Add(Me.Text_Owner)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1M03F"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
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
    Friend WithEvents Text_Owner As System.Windows.Forms.TextBox
    Friend WithEvents Text_YUNO1 As System.Windows.Forms.TextBox
    Friend WithEvents Text_JYUSYO1 As System.Windows.Forms.TextBox
    Friend WithEvents Text_JIGYOKBN As System.Windows.Forms.TextBox
    Friend WithEvents Labe_JIGYO As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Text_NENDO As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text_YUNO2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Text_JYUSYO2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_NENDO As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label_KIKANFR As System.Windows.Forms.Label
    Friend WithEvents Text_KIKAN_FRYY As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text_KIKAN_FRMM As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Text_KIKAN_FRDD As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Text_KIKAN_TODD As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Text_KIKAN_TOMM As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Text_KIKAN_TOYY As System.Windows.Forms.TextBox
    Friend WithEvents Label_KIKANTO As System.Windows.Forms.Label
    Friend WithEvents Text_LOCK As System.Windows.Forms.TextBox
    Friend WithEvents Label_LOCK As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Text_LOCK_DD As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Text_LOCK_MM As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Text_LOCK_YY As System.Windows.Forms.TextBox
    Friend WithEvents Label_LOCK_WAREKI As System.Windows.Forms.Label
    Friend WithEvents Label_HIWARIUMU As System.Windows.Forms.Label
    Friend WithEvents Text_HIWARIUMU As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label_HIWARIKEISAN As System.Windows.Forms.Label
    Friend WithEvents Text_HIWARIKEISAN As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Text_HIWARIKOTEI As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Text_TEL As System.Windows.Forms.TextBox

End Class
