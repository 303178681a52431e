<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YK1M02F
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Text_bukenkbn = New System.Windows.Forms.TextBox
        Me.Text_kasitukekbn = New System.Windows.Forms.TextBox
        Me.Text_kamokucd = New System.Windows.Forms.TextBox
        Me.Text_nyukinkbn = New System.Windows.Forms.TextBox
        Me.Text_keiyakuiti = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Text_kaku = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.Labe_Memo = New System.Windows.Forms.Label
        Me.DataGridViewEX1 = New OrgUCDataGridViewEX.DataGridViewEX
        Me.Label_buken = New System.Windows.Forms.Label
        Me.Label_kasituke = New System.Windows.Forms.Label
        Me.Label_kamoku = New System.Windows.Forms.Label
        Me.Label_nyukin = New System.Windows.Forms.Label
        Me.Text_sinkikbn = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Text_tujyokbn = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Text_kousinkbn = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label_sinki = New System.Windows.Forms.Label
        Me.Label_tujyo = New System.Windows.Forms.Label
        Me.Label_kousin = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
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
        Me.Label1.Text = "物件項目メンテナンス"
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
        Me.Label2.Location = New System.Drawing.Point(76, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "物件区分　　　"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(76, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 26)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "貸付区分　　　"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(76, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 26)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "項目ｺｰﾄﾞ　　　"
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
        Me.Label5.Text = "入金管理　区分"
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
        Me.Label6.Text = "契約表示　位置"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_bukenkbn
        '
        Me.Text_bukenkbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_bukenkbn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_bukenkbn.Location = New System.Drawing.Point(266, 72)
        Me.Text_bukenkbn.Name = "Text_bukenkbn"
        Me.Text_bukenkbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_bukenkbn.TabIndex = 1
        Me.Text_bukenkbn.Text = "9"
        Me.Text_bukenkbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_kasitukekbn
        '
        Me.Text_kasitukekbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kasitukekbn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kasitukekbn.Location = New System.Drawing.Point(266, 100)
        Me.Text_kasitukekbn.Name = "Text_kasitukekbn"
        Me.Text_kasitukekbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_kasitukekbn.TabIndex = 2
        Me.Text_kasitukekbn.Text = "9"
        Me.Text_kasitukekbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_kamokucd
        '
        Me.Text_kamokucd.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kamokucd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kamokucd.Location = New System.Drawing.Point(266, 127)
        Me.Text_kamokucd.Name = "Text_kamokucd"
        Me.Text_kamokucd.Size = New System.Drawing.Size(86, 26)
        Me.Text_kamokucd.TabIndex = 3
        Me.Text_kamokucd.Text = "9"
        Me.Text_kamokucd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_nyukinkbn
        '
        Me.Text_nyukinkbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_nyukinkbn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_nyukinkbn.Location = New System.Drawing.Point(266, 162)
        Me.Text_nyukinkbn.Name = "Text_nyukinkbn"
        Me.Text_nyukinkbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_nyukinkbn.TabIndex = 4
        Me.Text_nyukinkbn.Text = "9"
        Me.Text_nyukinkbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_keiyakuiti
        '
        Me.Text_keiyakuiti.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_keiyakuiti.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_keiyakuiti.Location = New System.Drawing.Point(266, 190)
        Me.Text_keiyakuiti.Name = "Text_keiyakuiti"
        Me.Text_keiyakuiti.Size = New System.Drawing.Size(86, 26)
        Me.Text_keiyakuiti.TabIndex = 5
        Me.Text_keiyakuiti.Text = "99"
        Me.Text_keiyakuiti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label31.Size = New System.Drawing.Size(90, 35)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "物件区分"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label31.Visible = False
        '
        'Label32
        '
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Location = New System.Drawing.Point(99, 311)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(90, 35)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "貸付区分"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label32.Visible = False
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Location = New System.Drawing.Point(255, 311)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 35)
        Me.Label34.TabIndex = 28
        Me.Label34.Text = "項目名称"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label34.Visible = False
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label33.Location = New System.Drawing.Point(184, 311)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 35)
        Me.Label33.TabIndex = 27
        Me.Label33.Text = "科目コード"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label33.Visible = False
        '
        'Label35
        '
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Location = New System.Drawing.Point(354, 311)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120, 35)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "入金管理区分"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label35.Visible = False
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label36.Location = New System.Drawing.Point(474, 311)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(120, 35)
        Me.Label36.TabIndex = 30
        Me.Label36.Text = "契約表示位置"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label36.Visible = False
        '
        'Label37
        '
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.Location = New System.Drawing.Point(593, 311)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(140, 35)
        Me.Label37.TabIndex = 31
        Me.Label37.Text = "新規出力区分"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label37.Visible = False
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label38.Location = New System.Drawing.Point(723, 311)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(140, 35)
        Me.Label38.TabIndex = 32
        Me.Label38.Text = "通常月出力区分"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label38.Visible = False
        '
        'Text_kaku
        '
        Me.Text_kaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kaku.Location = New System.Drawing.Point(963, 600)
        Me.Text_kaku.Name = "Text_kaku"
        Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
        Me.Text_kaku.TabIndex = 8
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
        'DataGridViewEX1
        '
        Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEX1.Location = New System.Drawing.Point(11, 311)
        Me.DataGridViewEX1.Name = "DataGridViewEX1"
        Me.DataGridViewEX1.RowTemplate.Height = 21
        Me.DataGridViewEX1.Size = New System.Drawing.Size(983, 283)
        Me.DataGridViewEX1.TabIndex = 36
        Me.DataGridViewEX1.TabStop = False
        '
        'Label_buken
        '
        Me.Label_buken.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_buken.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_buken.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_buken.Location = New System.Drawing.Point(352, 72)
        Me.Label_buken.Name = "Label_buken"
        Me.Label_buken.Size = New System.Drawing.Size(374, 26)
        Me.Label_buken.TabIndex = 37
        Me.Label_buken.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_kasituke
        '
        Me.Label_kasituke.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_kasituke.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_kasituke.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_kasituke.Location = New System.Drawing.Point(352, 100)
        Me.Label_kasituke.Name = "Label_kasituke"
        Me.Label_kasituke.Size = New System.Drawing.Size(374, 26)
        Me.Label_kasituke.TabIndex = 38
        Me.Label_kasituke.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_kamoku
        '
        Me.Label_kamoku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_kamoku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_kamoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_kamoku.Location = New System.Drawing.Point(352, 128)
        Me.Label_kamoku.Name = "Label_kamoku"
        Me.Label_kamoku.Size = New System.Drawing.Size(374, 26)
        Me.Label_kamoku.TabIndex = 39
        Me.Label_kamoku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_nyukin
        '
        Me.Label_nyukin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_nyukin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_nyukin.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_nyukin.Location = New System.Drawing.Point(352, 162)
        Me.Label_nyukin.Name = "Label_nyukin"
        Me.Label_nyukin.Size = New System.Drawing.Size(374, 26)
        Me.Label_nyukin.TabIndex = 40
        Me.Label_nyukin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_sinkikbn
        '
        Me.Text_sinkikbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_sinkikbn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_sinkikbn.Location = New System.Drawing.Point(266, 218)
        Me.Text_sinkikbn.Name = "Text_sinkikbn"
        Me.Text_sinkikbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_sinkikbn.TabIndex = 6
        Me.Text_sinkikbn.Text = "9"
        Me.Text_sinkikbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label7.Text = "新規出力　区分"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_tujyokbn
        '
        Me.Text_tujyokbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_tujyokbn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_tujyokbn.Location = New System.Drawing.Point(266, 246)
        Me.Text_tujyokbn.Name = "Text_tujyokbn"
        Me.Text_tujyokbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_tujyokbn.TabIndex = 7
        Me.Text_tujyokbn.Text = "9"
        Me.Text_tujyokbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label8.Text = "通常月出力区分"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_kousinkbn
        '
        Me.Text_kousinkbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_kousinkbn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text_kousinkbn.Location = New System.Drawing.Point(266, 274)
        Me.Text_kousinkbn.Name = "Text_kousinkbn"
        Me.Text_kousinkbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_kousinkbn.TabIndex = 8
        Me.Text_kousinkbn.Text = "9"
        Me.Text_kousinkbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.Label9.Text = "更新出力　区分"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_sinki
        '
        Me.Label_sinki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_sinki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_sinki.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_sinki.Location = New System.Drawing.Point(352, 218)
        Me.Label_sinki.Name = "Label_sinki"
        Me.Label_sinki.Size = New System.Drawing.Size(374, 26)
        Me.Label_sinki.TabIndex = 47
        Me.Label_sinki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_tujyo
        '
        Me.Label_tujyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_tujyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_tujyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_tujyo.Location = New System.Drawing.Point(352, 246)
        Me.Label_tujyo.Name = "Label_tujyo"
        Me.Label_tujyo.Size = New System.Drawing.Size(374, 26)
        Me.Label_tujyo.TabIndex = 48
        Me.Label_tujyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_kousin
        '
        Me.Label_kousin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_kousin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_kousin.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_kousin.Location = New System.Drawing.Point(352, 274)
        Me.Label_kousin.Name = "Label_kousin"
        Me.Label_kousin.Size = New System.Drawing.Size(374, 26)
        Me.Label_kousin.TabIndex = 49
        Me.Label_kousin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label39.Location = New System.Drawing.Point(853, 311)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(140, 35)
        Me.Label39.TabIndex = 50
        Me.Label39.Text = "更新出力区分"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label39.Visible = False
        '
        'YK1M02F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label_kousin)
        Me.Controls.Add(Me.Label_tujyo)
        Me.Controls.Add(Me.Label_sinki)
        Me.Controls.Add(Me.Text_kousinkbn)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text_tujyokbn)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text_sinkikbn)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label_nyukin)
        Me.Controls.Add(Me.Label_kamoku)
        Me.Controls.Add(Me.Label_kasituke)
        Me.Controls.Add(Me.Label_buken)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Text_keiyakuiti)
        Me.Controls.Add(Me.Text_nyukinkbn)
        Me.Controls.Add(Me.Text_kamokucd)
        Me.Controls.Add(Me.Text_kasitukekbn)
        Me.Controls.Add(Me.Text_bukenkbn)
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
        Me.Name = "YK1M02F"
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
    Friend WithEvents Text_bukenkbn As System.Windows.Forms.TextBox
    Friend WithEvents Text_kasitukekbn As System.Windows.Forms.TextBox
    Friend WithEvents Text_kamokucd As System.Windows.Forms.TextBox
    Friend WithEvents Text_nyukinkbn As System.Windows.Forms.TextBox
    Friend WithEvents Text_keiyakuiti As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEX1 As OrgUCDataGridViewEX.DataGridViewEX
    Friend WithEvents Label_buken As System.Windows.Forms.Label
    Friend WithEvents Label_kasituke As System.Windows.Forms.Label
    Friend WithEvents Label_kamoku As System.Windows.Forms.Label
    Friend WithEvents Label_nyukin As System.Windows.Forms.Label
    Friend WithEvents Text_sinkikbn As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Text_tujyokbn As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text_kousinkbn As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_sinki As System.Windows.Forms.Label
    Friend WithEvents Label_tujyo As System.Windows.Forms.Label
    Friend WithEvents Label_kousin As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label

End Class
