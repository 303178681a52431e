Partial Class YK1I03F
    Inherits System.Windows.Forms.Form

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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Text_kaku = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Labe_Memo = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DataGridViewEX1 = New OrgUCDataGridViewEX.DataGridViewEX
        Me.Labe_KasiKbnNm = New System.Windows.Forms.Label
        Me.Text_KashiKbn = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Text_KeiYakuShyaNo = New System.Windows.Forms.TextBox
        Me.Labe_Name = New System.Windows.Forms.Label
        Me.Text_BukenCD = New System.Windows.Forms.TextBox
        Me.Labe_BukenNM = New System.Windows.Forms.Label
        Me.Labe_RekiNM = New System.Windows.Forms.Label
        Me.Text_KeiYakuNo = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Text_DD = New System.Windows.Forms.TextBox
        Me.Text_MM = New System.Windows.Forms.TextBox
        Me.Text_YY = New System.Windows.Forms.TextBox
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
        Me.Label1.Text = "解約入力"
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
        Me.Label2.Text = "物 件 コ ー ド"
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
        Me.Text_kaku.TabIndex = 7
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
        Me.Label3.Location = New System.Drawing.Point(4, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 26)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "契　　約　　№"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 126)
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
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(4, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 26)
        Me.Label6.TabIndex = 138
        Me.Label6.Text = "解　　約　　日"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewEX1
        '
        Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEX1.Location = New System.Drawing.Point(4, 186)
        Me.DataGridViewEX1.Name = "DataGridViewEX1"
        Me.DataGridViewEX1.RowTemplate.Height = 21
        Me.DataGridViewEX1.Size = New System.Drawing.Size(1000, 412)
        Me.DataGridViewEX1.TabIndex = 143
        Me.DataGridViewEX1.TabStop = False
        '
        'Labe_KasiKbnNm
        '
        Me.Labe_KasiKbnNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_KasiKbnNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_KasiKbnNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_KasiKbnNm.Location = New System.Drawing.Point(252, 74)
        Me.Labe_KasiKbnNm.Name = "Labe_KasiKbnNm"
        Me.Labe_KasiKbnNm.Size = New System.Drawing.Size(748, 26)
        Me.Labe_KasiKbnNm.TabIndex = 150
        Me.Labe_KasiKbnNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_KashiKbn
        '
        Me.Text_KashiKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KashiKbn.Location = New System.Drawing.Point(166, 74)
        Me.Text_KashiKbn.Name = "Text_KashiKbn"
        Me.Text_KashiKbn.Size = New System.Drawing.Size(86, 26)
        Me.Text_KashiKbn.TabIndex = 1
        Me.Text_KashiKbn.Text = "9"
        Me.Text_KashiKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 26)
        Me.Label9.TabIndex = 149
        Me.Label9.Text = "貸　付　区　分"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KeiYakuShyaNo
        '
        Me.Text_KeiYakuShyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuShyaNo.Location = New System.Drawing.Point(166, 126)
        Me.Text_KeiYakuShyaNo.Name = "Text_KeiYakuShyaNo"
        Me.Text_KeiYakuShyaNo.Size = New System.Drawing.Size(86, 26)
        Me.Text_KeiYakuShyaNo.TabIndex = 3
        Me.Text_KeiYakuShyaNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_Name
        '
        Me.Labe_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_Name.Location = New System.Drawing.Point(252, 126)
        Me.Labe_Name.Name = "Labe_Name"
        Me.Labe_Name.Size = New System.Drawing.Size(748, 26)
        Me.Labe_Name.TabIndex = 148
        Me.Labe_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_BukenCD
        '
        Me.Text_BukenCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_BukenCD.Location = New System.Drawing.Point(166, 48)
        Me.Text_BukenCD.Name = "Text_BukenCD"
        Me.Text_BukenCD.Size = New System.Drawing.Size(86, 26)
        Me.Text_BukenCD.TabIndex = 0
        Me.Text_BukenCD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labe_BukenNM
        '
        Me.Labe_BukenNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_BukenNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_BukenNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_BukenNM.Location = New System.Drawing.Point(252, 48)
        Me.Labe_BukenNM.Name = "Labe_BukenNM"
        Me.Labe_BukenNM.Size = New System.Drawing.Size(748, 26)
        Me.Labe_BukenNM.TabIndex = 147
        Me.Labe_BukenNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labe_RekiNM
        '
        Me.Labe_RekiNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labe_RekiNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labe_RekiNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labe_RekiNM.Location = New System.Drawing.Point(166, 156)
        Me.Labe_RekiNM.Name = "Labe_RekiNM"
        Me.Labe_RekiNM.Size = New System.Drawing.Size(58, 26)
        Me.Labe_RekiNM.TabIndex = 155
        Me.Labe_RekiNM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_KeiYakuNo
        '
        Me.Text_KeiYakuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_KeiYakuNo.Location = New System.Drawing.Point(166, 100)
        Me.Text_KeiYakuNo.Name = "Text_KeiYakuNo"
        Me.Text_KeiYakuNo.Size = New System.Drawing.Size(86, 26)
        Me.Text_KeiYakuNo.TabIndex = 2
        Me.Text_KeiYakuNo.Text = "999999"
        Me.Text_KeiYakuNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.Location = New System.Drawing.Point(384, 156)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(34, 26)
        Me.Label55.TabIndex = 161
        Me.Label55.Text = "日"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label54.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.Location = New System.Drawing.Point(320, 156)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 26)
        Me.Label54.TabIndex = 160
        Me.Label54.Text = "月"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.Location = New System.Drawing.Point(256, 156)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 26)
        Me.Label53.TabIndex = 159
        Me.Label53.Text = "年"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text_DD
        '
        Me.Text_DD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_DD.Location = New System.Drawing.Point(352, 156)
        Me.Text_DD.Name = "Text_DD"
        Me.Text_DD.Size = New System.Drawing.Size(32, 26)
        Me.Text_DD.TabIndex = 6
        Me.Text_DD.Text = "99"
        Me.Text_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_MM
        '
        Me.Text_MM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_MM.Location = New System.Drawing.Point(288, 156)
        Me.Text_MM.Name = "Text_MM"
        Me.Text_MM.Size = New System.Drawing.Size(32, 26)
        Me.Text_MM.TabIndex = 5
        Me.Text_MM.Text = "99"
        Me.Text_MM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_YY
        '
        Me.Text_YY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text_YY.Location = New System.Drawing.Point(224, 156)
        Me.Text_YY.Name = "Text_YY"
        Me.Text_YY.Size = New System.Drawing.Size(32, 26)
        Me.Text_YY.TabIndex = 4
        Me.Text_YY.Text = "99"
        Me.Text_YY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'YK1I03F
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 703)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Text_DD)
        Me.Controls.Add(Me.Text_MM)
        Me.Controls.Add(Me.Text_YY)
        Me.Controls.Add(Me.Text_KeiYakuNo)
        Me.Controls.Add(Me.Labe_RekiNM)
        Me.Controls.Add(Me.Labe_KasiKbnNm)
        Me.Controls.Add(Me.Text_KashiKbn)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text_KeiYakuShyaNo)
        Me.Controls.Add(Me.Labe_Name)
        Me.Controls.Add(Me.Text_BukenCD)
        Me.Controls.Add(Me.Labe_BukenNM)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Labe_Memo)
        Me.Controls.Add(Me.Text_kaku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewEX1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YK1I03F"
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
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
