<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class YK1P02F
     Inherits System.Windows.Forms.Form

     'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
     <System.Diagnostics.DebuggerNonUserCode()>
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
     <System.Diagnostics.DebuggerStepThrough()>
     Private Sub InitializeComponent()
          Me.components = New System.ComponentModel.Container()
          Me.Label1 = New System.Windows.Forms.Label()
          Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
          Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
          Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
          Me.Label2 = New System.Windows.Forms.Label()
          Me.Text_BukenCd = New System.Windows.Forms.TextBox()
          Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
          Me.Text_kaku = New System.Windows.Forms.TextBox()
          Me.Label23 = New System.Windows.Forms.Label()
          Me.Labe_Memo = New System.Windows.Forms.Label()
          Me.Label31 = New System.Windows.Forms.Label()
          Me.Label32 = New System.Windows.Forms.Label()
          Me.Label33 = New System.Windows.Forms.Label()
          Me.DataGridViewEX1 = New OrgUCDataGridViewEX.DataGridViewEX()
          Me.Label34 = New System.Windows.Forms.Label()
          Me.Label3 = New System.Windows.Forms.Label()
          Me.Label_Kasituke = New System.Windows.Forms.Label()
          Me.Label12 = New System.Windows.Forms.Label()
          Me.Label_BukenNm = New System.Windows.Forms.Label()
          Me.Label14 = New System.Windows.Forms.Label()
          Me.Label_Syurui = New System.Windows.Forms.Label()
          Me.Text_KasitukeKbn = New System.Windows.Forms.TextBox()
          Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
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
          Me.Label1.Text = "物件明細一覧表"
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
          Me.Label2.Location = New System.Drawing.Point(75, 65)
          Me.Label2.Name = "Label2"
          Me.Label2.Size = New System.Drawing.Size(118, 26)
          Me.Label2.TabIndex = 2
          Me.Label2.Text = "物件コード"
          Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'Text_BukenCd
          '
          Me.Text_BukenCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Text_BukenCd.ImeMode = System.Windows.Forms.ImeMode.Off
          Me.Text_BukenCd.Location = New System.Drawing.Point(75, 91)
          Me.Text_BukenCd.Name = "Text_BukenCd"
          Me.Text_BukenCd.Size = New System.Drawing.Size(118, 26)
          Me.Text_BukenCd.TabIndex = 0
          Me.Text_BukenCd.Text = "999999"
          Me.Text_BukenCd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
          Me.Text_kaku.Location = New System.Drawing.Point(971, 600)
          Me.Text_kaku.Name = "Text_kaku"
          Me.Text_kaku.Size = New System.Drawing.Size(32, 26)
          Me.Text_kaku.TabIndex = 2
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
          Me.Label23.Text = "印刷"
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
          'Label31
          '
          Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label31.Location = New System.Drawing.Point(75, 135)
          Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
          Me.Label31.Name = "Label31"
          Me.Label31.Size = New System.Drawing.Size(71, 35)
          Me.Label31.TabIndex = 37
          Me.Label31.Text = "契約№"
          Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          Me.Label31.Visible = False
          '
          'Label32
          '
          Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label32.Location = New System.Drawing.Point(146, 135)
          Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
          Me.Label32.Name = "Label32"
          Me.Label32.Size = New System.Drawing.Size(86, 35)
          Me.Label32.TabIndex = 38
          Me.Label32.Text = "貸付面積"
          Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          Me.Label32.Visible = False
          '
          'Label33
          '
          Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label33.Location = New System.Drawing.Point(232, 135)
          Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
          Me.Label33.Name = "Label33"
          Me.Label33.Size = New System.Drawing.Size(200, 35)
          Me.Label33.TabIndex = 39
          Me.Label33.Text = "空き室予定"
          Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          Me.Label33.Visible = False
          '
          'DataGridViewEX1
          '
          Me.DataGridViewEX1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
          Me.DataGridViewEX1.Location = New System.Drawing.Point(74, 134)
          Me.DataGridViewEX1.Name = "DataGridViewEX1"
          Me.DataGridViewEX1.RowTemplate.Height = 21
          Me.DataGridViewEX1.Size = New System.Drawing.Size(929, 460)
          Me.DataGridViewEX1.TabIndex = 42
          Me.DataGridViewEX1.TabStop = False
          '
          'Label34
          '
          Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label34.Location = New System.Drawing.Point(432, 135)
          Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
          Me.Label34.Name = "Label34"
          Me.Label34.Size = New System.Drawing.Size(100, 35)
          Me.Label34.TabIndex = 44
          Me.Label34.Text = "賃貸料"
          Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          Me.Label34.Visible = False
          '
          'Label3
          '
          Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
          Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label3.Location = New System.Drawing.Point(193, 65)
          Me.Label3.Name = "Label3"
          Me.Label3.Size = New System.Drawing.Size(139, 26)
          Me.Label3.TabIndex = 47
          Me.Label3.Text = "貸付区分"
          Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'Label_Kasituke
          '
          Me.Label_Kasituke.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
          Me.Label_Kasituke.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label_Kasituke.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label_Kasituke.Location = New System.Drawing.Point(232, 91)
          Me.Label_Kasituke.Name = "Label_Kasituke"
          Me.Label_Kasituke.Size = New System.Drawing.Size(100, 26)
          Me.Label_Kasituke.TabIndex = 48
          Me.Label_Kasituke.Text = "ＮＮＮＮ"
          Me.Label_Kasituke.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'Label12
          '
          Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
          Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label12.Location = New System.Drawing.Point(331, 65)
          Me.Label12.Name = "Label12"
          Me.Label12.Size = New System.Drawing.Size(433, 26)
          Me.Label12.TabIndex = 45
          Me.Label12.Text = "物件名"
          Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
          '
          'Label_BukenNm
          '
          Me.Label_BukenNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
          Me.Label_BukenNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label_BukenNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label_BukenNm.Location = New System.Drawing.Point(331, 91)
          Me.Label_BukenNm.Name = "Label_BukenNm"
          Me.Label_BukenNm.Size = New System.Drawing.Size(433, 26)
          Me.Label_BukenNm.TabIndex = 46
          Me.Label_BukenNm.Text = "ＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮＮ"
          Me.Label_BukenNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
          '
          'Label14
          '
          Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
          Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label14.Location = New System.Drawing.Point(763, 65)
          Me.Label14.Name = "Label14"
          Me.Label14.Size = New System.Drawing.Size(143, 26)
          Me.Label14.TabIndex = 49
          Me.Label14.Text = "種　　類"
          Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'Label_Syurui
          '
          Me.Label_Syurui.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
          Me.Label_Syurui.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
          Me.Label_Syurui.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label_Syurui.Location = New System.Drawing.Point(763, 91)
          Me.Label_Syurui.Name = "Label_Syurui"
          Me.Label_Syurui.Size = New System.Drawing.Size(143, 26)
          Me.Label_Syurui.TabIndex = 50
          Me.Label_Syurui.Text = "ＮＮＮＮＮＮ"
          Me.Label_Syurui.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'Text_KasitukeKbn
          '
          Me.Text_KasitukeKbn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Text_KasitukeKbn.ImeMode = System.Windows.Forms.ImeMode.Off
          Me.Text_KasitukeKbn.Location = New System.Drawing.Point(193, 91)
          Me.Text_KasitukeKbn.Name = "Text_KasitukeKbn"
          Me.Text_KasitukeKbn.Size = New System.Drawing.Size(39, 26)
          Me.Text_KasitukeKbn.TabIndex = 1
          Me.Text_KasitukeKbn.Text = "9"
          Me.Text_KasitukeKbn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
          '
          'CrystalReportViewer1
          '
          Me.CrystalReportViewer1.ActiveViewIndex = -1
          Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
          Me.CrystalReportViewer1.DisplayGroupTree = False
          Me.CrystalReportViewer1.Location = New System.Drawing.Point(1, 115)
          Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
          Me.CrystalReportViewer1.SelectionFormula = ""
          Me.CrystalReportViewer1.ShowCloseButton = False
          Me.CrystalReportViewer1.ShowExportButton = False
          Me.CrystalReportViewer1.ShowGroupTreeButton = False
          Me.CrystalReportViewer1.Size = New System.Drawing.Size(1005, 563)
          Me.CrystalReportViewer1.TabIndex = 52
          Me.CrystalReportViewer1.TabStop = False
          Me.CrystalReportViewer1.ViewTimeSelectionFormula = ""
          '
          'YK1P02F
          '
          Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
          Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
          Me.ClientSize = New System.Drawing.Size(1008, 703)
          Me.Controls.Add(Me.CrystalReportViewer1)
          Me.Controls.Add(Me.Text_KasitukeKbn)
          Me.Controls.Add(Me.Label_Syurui)
          Me.Controls.Add(Me.Label14)
          Me.Controls.Add(Me.Label_Kasituke)
          Me.Controls.Add(Me.Label3)
          Me.Controls.Add(Me.Label34)
          Me.Controls.Add(Me.Label33)
          Me.Controls.Add(Me.Label32)
          Me.Controls.Add(Me.Label31)
          Me.Controls.Add(Me.Labe_Memo)
          Me.Controls.Add(Me.Text_kaku)
          Me.Controls.Add(Me.Label23)
          Me.Controls.Add(Me.Text_BukenCd)
          Me.Controls.Add(Me.Label2)
          Me.Controls.Add(Me.StatusStrip1)
          Me.Controls.Add(Me.Label1)
          Me.Controls.Add(Me.DataGridViewEX1)
          Me.Controls.Add(Me.Label12)
          Me.Controls.Add(Me.Label_BukenNm)
          Me.MaximizeBox = False
          Me.MinimizeBox = False
          Me.Name = "YK1P02F"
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
     Friend WithEvents Text_BukenCd As System.Windows.Forms.TextBox
     Friend WithEvents Timer1 As System.Windows.Forms.Timer
     Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
     Friend WithEvents Label23 As System.Windows.Forms.Label
     Friend WithEvents Labe_Memo As System.Windows.Forms.Label
     Friend WithEvents Label31 As System.Windows.Forms.Label
     Friend WithEvents Label32 As System.Windows.Forms.Label
     Friend WithEvents Label33 As System.Windows.Forms.Label
     Friend WithEvents DataGridViewEX1 As OrgUCDataGridViewEX.DataGridViewEX
     Friend WithEvents Label34 As System.Windows.Forms.Label
     Friend WithEvents Label3 As System.Windows.Forms.Label
     Friend WithEvents Label_Kasituke As System.Windows.Forms.Label
     Friend WithEvents Label12 As System.Windows.Forms.Label
     Friend WithEvents Label_BukenNm As System.Windows.Forms.Label
     Friend WithEvents Label14 As System.Windows.Forms.Label
     Friend WithEvents Label_Syurui As System.Windows.Forms.Label
     Friend WithEvents Text_KasitukeKbn As System.Windows.Forms.TextBox
     Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer

End Class
