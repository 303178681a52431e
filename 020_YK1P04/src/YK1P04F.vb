' Lets the user pick a property code and lending category, shows the contracts active in a chosen
' era year and month in a grid, and then prints or previews a Crystal report built from those
' rows. Form load reads required INI settings; each input box's Enter handler configures the
' shared numeric-input helper, and its Leave handler fills defaults and triggers the next read.
' Leaving the month box builds the grid through dsp_Grid_Midasi and dsp_Grid. Losing focus on the
' confirmation box copies the grid rows into a report table through File_Rep_UP_Proc, and only
' then loads the report. Handlers share Up_Md, Grd_Dsp_No, the arrow-key switches, read_B_Hed,
' Syurui and KeitaiNo, so the order of focus changes decides what runs.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Public Class YK1P04F
    '---ｸﾗｽのインスタンスを生成
    Dim SysErrRog As New GarneNo.ClassErrRog
    Dim Iniset As New GarneNo.ClassIni
    Dim clsNomal As New GarneNo.ClassChraTxt
    Dim clsNum As New GarneNo.ClassNumTxt
    Dim claComb As New GarneNo.ClassComboTxt
    ''' <summary>
    ''' MstRead returns one result row as a string array, and MltRead opens a cursor and then
    ''' returns rows one call at a time. In both cases the last array element is "EOF" or "ERR" when
    ''' nothing usable was read, which is how every caller here tests for success.
    ''' </summary>
    Dim MstRead As New GarneNo.ClassDbIndxMSTRead
    Dim MltRead As New GarneNo.ClassDbIndxMltRade
    Dim MstIO As New GarneNo.ClassDbIndxMSTKou
    Dim MltIO As New GarneNo.ClassDbIndxMltKou
    Dim OrgFormat As New GarneNo.ClassFormat
    Dim OrgMsgBox As New GarneNo.ClassMsgBox
    Dim DspYMDHMS As New GarneNo.ClassDspDateTime
    Dim DspGridSet As New GarneNo.ClassOrgGridSet
    Dim GaidoSet As New GaidoDsp.GaidoSetProc
    '---変数の設定
    Dim Grd_Dsp_No As String '表示するグリッドの№
    Dim DB_KBN As String
    Dim DB_SET As String
    Dim REP_SET As String '2017.10.27
    Dim ODBC_NM As String

    Dim INI_FILE As String = "COMMON.INI"  'INIファイル名
    Dim PG_ID As String = "YK1P04"          'プログラムID
    Dim PG_NAME As String = "物件別契約者一覧表"  'プログラム名称
    ''' <summary>
    ''' Holds "1" after a property header or contract list was found and "0" otherwise. It is a
    ''' String compared with the numbers 0 and 1 through VB conversion, and it gates focus moves and
    ''' report output.
    ''' </summary>
    Dim Up_Md As String
    Dim up_mode As String
    '---貸付年月表示なのステータス表示用
    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    ''' <summary>
    ''' Status-bar era label: the current year minus the configured start year, padded to two digits
    ''' and prefixed with the era name. For example, a start year of 2000 and a current year of 2007
    ''' give "07".
    ''' </summary>
    Dim WK_Dsp_AREA As String
    ''' <summary>
    ''' Captured once when the form is created, so the era label does not change if the program runs
    ''' past a year end.
    ''' </summary>
    Dim Sys_date As DateTime = Now
    Dim Wk_Sys_yy As Integer '2017.10.20
    Dim Kei_Seiyy As Integer '2017.10.20
    '表示するレポートデータ
    Dim Rep_CryRep_Dir As String
    Dim Rep_Name As String = "YK1P04P.rpt"                   'レポート名
    Dim Rep_Vew_Kbn As String
    ''' <summary>
    ''' Also fixed at form creation; File_Rep_UP_Proc turns it into the creation date written on
    ''' every report row.
    ''' </summary>
    Dim UP_YMD_TIME As DateTime = Now
    Dim UP_YMD As String     '2017.10.20
    Dim UP_TIME As String     '2017.10.20
    ''' <summary>
    ''' Mobile numbers held in parallel with the grid: index i belongs to grid row i. It is not
    ''' shown in the grid, but File_Rep_UP_Proc writes it into the report table.
    ''' </summary>
    Dim KeitaiNo(1000) As String
    '2017.10.27
    Dim Syurui As String
    ''' <summary>
    ''' Fields of the last property header read. Indexes 7 and 8 become the report's two address
    ''' parameters, and the last element is "EOF" or "ERR" when no header matched.
    ''' </summary>
    Dim read_B_Hed() As String
    '=====2017.10.20
    Dim Owner_Key As Integer = "000001"
    ''' <summary>
    ''' Set to "ON" when the most recent form-level key was Up or Down. The Leave handlers use these
    ''' switches to tell an arrow-key exit from an Enter exit.
    ''' </summary>
    Dim Key_Up_Sw As String
    Dim Key_Dwn_Sw As String

    'イベントプロシージャ定義 *********************************************************
    '処理概要：フォームのキーダウンイベント
    '**********************************************************************************
    Private Sub YK1P01F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Both switches are cleared on every key, so only the key that actually moved focus counts
        ' in the next Leave handler.
        Key_Up_Sw = ""
        Key_Dwn_Sw = ""
        ' Navigation is skipped while the grid is active, so the arrow keys and Enter keep their
        ' normal row behaviour there.
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            '**  ｴﾝﾀｰｷｰ,下矢印キー,上キー　押下時の動作  **
            If e.KeyCode = Keys.Enter AndAlso e.Control = False Then
                '**  ｴﾝﾀｰｷｰが押されたとき  **
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Down AndAlso e.Control = False Then
                '**  下矢印キーが押されたとき  **
                Key_Dwn_Sw = "ON" '2017.11.13
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            ' The forward flag here is e.Shift itself, so plain Up moves to the previous control
            ' and Shift+Up moves forward.
            If e.KeyCode = Keys.Up AndAlso e.Control = False Then
                '**  上矢印キーが押されたとき  **
                Key_Up_Sw = "ON" '2017.11.13
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If
        ' Escape is checked outside the grid test, so it ends the program from any control.
        If e.KeyCode = Keys.Escape Then
            '*** ESCキーが押されたとき ( 更新を終了する ) ***
            Application.Exit()
        End If
    End Sub
    '**********************************************************************************
    '処理概要：フォームのキープレスイベント
    '**********************************************************************************
    Private Sub YK1P01F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        '**  ｴﾝﾀｰｷｰでビープ音がならないようにする  **
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' This only reaches the form because Load sets KeyPreview; KeyDown has already moved
            ' focus for the same Enter.
            e.Handled = True
        End If
    End Sub

    'イベントプロシージャ定義 **********************************************************
    '処理概要：フォームロード時
    '**********************************************************************************
    Private Sub YK1P01F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---フォームのキープレビューをTRUE
        Me.KeyPreview = True

        '----------------------------------------------------------------------------
        '   共通情報取得処理
        '----------------------------------------------------------------------------
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        ' Each required INI key is read in turn, and an empty value ends the program. Exit Sub is
        ' needed because Application.Exit does not stop the rest of this handler from running.
        If DB_KBN = "" Then
            Application.Exit()
            Exit Sub
        End If

        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        ODBC_NM = Iniset.ComminiRard("ODBC_NM")
        If ODBC_NM = "" Then
            Application.Exit()
            Exit Sub
        End If
        '2017.10.27
        REP_SET = Iniset.ComminiRard("RPT_DB")
        If REP_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        ' This directory is joined directly to the report file name, so the setting must end with
        ' a path separator.
        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")
        If Rep_CryRep_Dir = "" Then
            Application.Exit()
            Exit Sub
        End If

        ' The value only has to be non-empty here, because the confirmation code overwrites it
        ' before each report run.
        Rep_Vew_Kbn = Iniset.ComminiRard("PRNVEW")
        If Rep_Vew_Kbn = "" Then
            Application.Exit()
            Exit Sub
        End If

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Application.Exit()
            Exit Sub
        End If
        ' Val returns 0 for missing or non-numeric text, so 0 is treated as a missing setting.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")
        Me.Text = PG_ID + "[" + PG_NAME + "] "
        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy '2017.10.20
        ' The grid and the report viewer share one area. Every input box's Enter handler restores
        ' this same grid-visible state.
        DataGridViewEX1.Visible = True
        CrystalReportViewer1.Visible = False

        Call dsp_init()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The helper's date-time text loses its first four characters and is shown after the era
        ' label.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "
    End Sub

    '2017.10.20
    Private Sub Text_BukenCd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCd.Enter
        ' One helper instance is re-pointed at whichever box gains focus, so its settings have to
        ' be applied again on every Enter. Here it allows six digits with no comma, decimal or
        ' minus sign.
        With clsNum
            .SetText(Text_BukenCd)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
        DataGridViewEX1.Visible = True
        CrystalReportViewer1.Visible = False
    End Sub

    '2017.10.20
    Private Sub Text_BukenCd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukenCd.KeyDown
        Dim STxt As String
        Dim Sql_Text As String
        ' Assigning 0 stores "0", which is neither "" nor "3", so a stale guide grid is ignored
        ' until F9 loads it again.
        Grd_Dsp_No = 0

        STxt = ""
        'ガイドの表示
        If e.KeyCode = Keys.F9 Then
            ' ***  Ｆ９が押されたとき ( ガイドﾃｰﾌﾞﾙを表示する )  ***
            DataGridViewEX1.Visible = True
            ' Layout mode 3 prepares the grid for the property-header guide, which lists every
            ' header ordered by code and category. Focus moves into the grid only when the load
            ' reports success.
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 3)
            STxt = "SELECT * FROM 物件ヘッダー情報 "
            STxt &= " ORDER BY 物件コード,貸付区分"
            '--- データセット
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, STxt) Then
                Grd_Dsp_No = 3
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukenCd.Focus()
            End If
        End If

    End Sub
    Private Sub Text_BukenCd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCd.Leave
        ' While the guide is up, the box is left as it is so that picking a row can fill it.
        ' Otherwise an empty code becomes "000000".
        If Grd_Dsp_No = "3" Then
            Exit Sub
        End If
        If Text_BukenCd.Text = "" Then
            Text_BukenCd.Text = "000000"
            Exit Sub
        End If
    End Sub
    Private Sub Text_kasitukeKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KasitukeKbn.Enter
        With clsNum
            .SetText(Text_KasitukeKbn)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "1：部屋　　２：駐車場　　０：その他                                        Ｅｓｃ：終了"
        DataGridViewEX1.Visible = True
        CrystalReportViewer1.Visible = False
    End Sub
    Private Sub Text_KasitukeKbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KasitukeKbn.Leave
        ' Leaving by the up arrow skips the default value, the label and the property lookup; leaving
        ' downward reads the property as Enter does, so the output has its name and address.
        If Key_Up_Sw = "ON" Then Exit Sub '2017.11.13
        ' An empty category defaults to "0". The text is compared with numbers, so "1" shows room
        ' and "2" shows parking; anything else clears the label, though BukenHed_tbl_read may set
        ' it again.
        If Text_KasitukeKbn.Text = "" Then
            Text_KasitukeKbn.Text = "0"
        End If

        If Text_KasitukeKbn.Text = 1 Then
            Label_Kasituke.Text = "部屋　"
        ElseIf Text_KasitukeKbn.Text = 2 Then
            Label_Kasituke.Text = "駐車場"
        Else
            Label_Kasituke.Text = ""
        End If
        Call BukenHed_tbl_read()
        ' When no live header matches the code and category, focus returns to the category box, so
        ' the user cannot move on to the year.
        If Up_Md = 0 Then
            Text_KasitukeKbn.Focus()
        End If
    End Sub
    '2017.11.21
    Private Sub Text_DspYY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DspYY.Enter
        With clsNum
            .SetText(Text_DspYY)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
        DataGridViewEX1.Visible = True
        CrystalReportViewer1.Visible = False
    End Sub
    Private Sub Text_DspYY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_DspYY.KeyDown

    End Sub
    Private Sub Text_DspYY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DspYY.Leave
        ' An arrow-key exit skips the default. An Enter exit turns an empty year into "00".
        If Key_Up_Sw = "ON" Then Exit Sub '2017.11.13
        If Key_Dwn_Sw = "ON" Then Exit Sub '2017.11.13
        If Text_DspYY.Text = "" Then
            Text_DspYY.Text = "00"
            Exit Sub
        End If
    End Sub
    '2017.11.21
    Private Sub Text_DspMM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DspMM.Enter
        With clsNum
            .SetText(Text_DspMM)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
        DataGridViewEX1.Visible = True
        CrystalReportViewer1.Visible = False
    End Sub

    Private Sub Text_DspMM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_DspMM.KeyDown

    End Sub
    Private Sub Text_DspMM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DspMM.Leave
        If Key_Up_Sw = "ON" Then Exit Sub '2017.11.13
        If Key_Dwn_Sw = "ON" Then Exit Sub '2017.11.13
        ' An empty month becomes "00", which then fails the range test below and keeps focus in
        ' the box.
        If Text_DspMM.Text = "" Then
            Text_DspMM.Text = "00"
        End If
        ' The test compares text, so two-digit months "01" to "12" build the grid, while "00" and
        ' "13" do not.
        If Text_DspMM.Text >= "01" And Text_DspMM.Text <= "12" Then
            Call dsp_Grid_Midasi()
            Call dsp_Grid()
        Else
            Text_DspMM.Focus()
            Exit Sub
        End If

    End Sub
    '2017.10.20
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
        ' Clicks on the header row (RowIndex -1) are ignored.
        Dim RowIndexNo As Long
        DataGridViewEX1.Visible = True
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        RowIndexNo = e.RowIndex

        If Grd_Dsp_No = 3 Then
            ' Cell 0 holds the property code, and the first character of cell 2 is taken as the
            ' category. The header read then fills the name and labels; focus jumps to the year
            ' only when a header was found.
            Text_BukenCd.Text = DataGridViewEX1.Rows(RowIndexNo).Cells(0).Value
            Text_KasitukeKbn.Text = Mid(Format(DataGridViewEX1.Rows(RowIndexNo).Cells(2).Value, ""), 1, 1)
            Call BukenHed_tbl_read()
            If Up_Md = 1 Then
                Text_DspYY.Focus()
            Else
                Text_KasitukeKbn.Focus()
            End If
            Exit Sub
        End If

    End Sub
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter
        Labe_Memo.Text = "行を選択して下さい。　　　Ｆ９：行選択                                     Ｅｓｃ：終了"
    End Sub
    '2017.10.20
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown
        ' F9 picks the current row exactly as a click does. Enter or Tab returns to the property
        ' code without picking.
        Dim Rsw_i As Long
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If
        '=== 2017.07.26
        If e.KeyCode = Keys.F9 Then
            '現在のセルの行番号取得
            Dim lngIndex As Long = DataGridViewEX1.CurrentCell.RowIndex
            Rsw_i = lngIndex
            If Grd_Dsp_No = 3 Then
                Text_BukenCd.Text = DataGridViewEX1.Rows(Rsw_i).Cells(0).Value
                Text_KasitukeKbn.Text = Mid(Format(DataGridViewEX1.Rows(Rsw_i).Cells(2).Value, ""), 1, 1)
                Call BukenHed_tbl_read()
                If Up_Md = 1 Then
                    Text_DspYY.Focus()
                Else
                    Text_KasitukeKbn.Focus()
                End If
                Exit Sub
            End If
        End If
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Text_BukenCd.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Only one digit is allowed, and the box is cleared on every entry so an old code cannot
    ''' trigger output again.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Text_kaku.Text = ""
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　　　　　　　３＋Ｅｎｔｅｒ：レポートビュー                    Ｅｓｃ：終了"

    End Sub
    ''' <summary>
    ''' A new ReportDocument is created on every focus loss. Only codes "1" and "3" go on to output;
    ''' any other value hides the viewer.
    ''' </summary>
    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        Dim cryRpt As New ReportDocument
        Dim crtableLogoninfo As New TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo
        ' 確認コード
        If Text_kaku.Text = "1" Or Text_kaku.Text = "3" Then
        Else
            CrystalReportViewer1.Visible = False
            Exit Sub
        End If
        ' With no header or contract data, output is refused and focus goes back to the property
        ' code.
        If Up_Md = 0 Then
            Text_BukenCd.Focus()
            Exit Sub
        End If
        '----   ファイル更新処理   ----
        If File_Rep_UP_Proc() = False Then
            Text_kaku.Focus()
            Exit Sub
        End If
        'レポート出力処理
        '---印刷先決定
        If Text_kaku.Text = "3" Then
            ' Code 3 shows the report in the viewer and code 1 sends it to the printer.
            Rep_Vew_Kbn = 1
        Else
            Rep_Vew_Kbn = 0
        End If
        If Rep_Vew_Kbn = 1 Then
            DataGridViewEX1.Visible = False
            CrystalReportViewer1.Visible = True
            cryRpt.Load(Rep_CryRep_Dir & Rep_Name)
            ' Only the first table's log-on is changed: the database name and ODBC name from the
            ' INI file, with a blank user and password.
            crtableLogoninfo = cryRpt.Database.Tables(0).LogOnInfo
            crConnectionInfo = cryRpt.Database.Tables(0).LogOnInfo.ConnectionInfo
            crConnectionInfo.DatabaseName = REP_SET
            crConnectionInfo.ServerName = ODBC_NM
            crConnectionInfo.UserID = ""
            crConnectionInfo.Password = ""
            cryRpt.Database.Tables(0).ApplyLogOnInfo(crtableLogoninfo)
            CrystalReportViewer1.Refresh()
            ' Parameters are the year and month as typed, the property name, the type name from
            ' field 10, the category label and the two header address fields.
            cryRpt.SetParameterValue("年", Text_DspYY.Text)
            cryRpt.SetParameterValue("月", Text_DspMM.Text)
            cryRpt.SetParameterValue("物件名", Label_BukenNm.Text)
            cryRpt.SetParameterValue("種類", Syurui)
            cryRpt.SetParameterValue("貸付区分", Label_Kasituke.Text)
            cryRpt.SetParameterValue("住所１", read_B_Hed(7))
            cryRpt.SetParameterValue("住所２", read_B_Hed(8))
            ' The previous document is closed and disposed only after the viewer has been given
            ' the new one, so the viewer never holds a disposed report.
            Dim Old_Rpt As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
            CrystalReportViewer1.ReportSource = cryRpt
            If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
            CrystalReportViewer1.Focus()
        Else
            cryRpt.Load(Rep_CryRep_Dir & Rep_Name)
            crtableLogoninfo = cryRpt.Database.Tables(0).LogOnInfo
            crConnectionInfo = cryRpt.Database.Tables(0).LogOnInfo.ConnectionInfo
            crConnectionInfo.DatabaseName = REP_SET
            crConnectionInfo.ServerName = ODBC_NM
            crConnectionInfo.UserID = ""
            crConnectionInfo.Password = ""
            cryRpt.Database.Tables(0).ApplyLogOnInfo(crtableLogoninfo)
            cryRpt.SetParameterValue("年", Text_DspYY.Text)
            cryRpt.SetParameterValue("月", Text_DspMM.Text)
            cryRpt.SetParameterValue("物件名", Label_BukenNm.Text)
            cryRpt.SetParameterValue("種類", Syurui)
            cryRpt.SetParameterValue("貸付区分", Label_Kasituke.Text)
            cryRpt.SetParameterValue("住所１", read_B_Hed(7))
            cryRpt.SetParameterValue("住所２", read_B_Hed(8))
            ' One copy, uncollated, and start and end pages of 0, which prints every page. The
            ' document is then closed, since no viewer keeps it.
            cryRpt.PrintToPrinter(1, False, 0, 0)
            cryRpt.Close()
            cryRpt.Dispose()
        End If
    End Sub
    '**********************************************************************************
    '処理概要：初期データ画面表示の処理                  
    '**********************************************************************************
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        ' Clears every input and label, leaving only the era name beside the year box.
        Text_kaku.Text = ""
        Text_BukenCd.Text = ""
        Text_DspYY.Text = ""
        Text_DspMM.Text = ""
        Text_KasitukeKbn.Text = ""
        Label_BukenNm.Text = ""
        Label_Kasituke.Text = ""
        Label_Wareki.Text = Wareki_NM

    End Sub
    '**********************************************************************************
    '処理概要：物件ヘッダーファイルより該当データを読込む 2017.11.21
    '**********************************************************************************
    Private Sub BukenHed_tbl_read()

        Dim SetTXT As String
        Dim read_Cnt As Integer
        '----   物件ヘッダー情報の読み込み   ----
        SetTXT = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Val(Text_BukenCd.Text) & " AND "
        SetTXT &= "貸付区分 = " & Val(Text_KasitukeKbn.Text) & " AND "
        SetTXT &= "物件削除日 = '00000000'"
        SetTXT &= " ORDER BY 物件コード,物件区分,貸付区分"
        '--- データセット
        read_B_Hed = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SetTXT, "物件ヘッダー情報", "")
        ' The last element marks "EOF" or "ERR"; otherwise the array holds the first matching row.
        read_Cnt = read_B_Hed.Length - 1
        If Not read_B_Hed(read_Cnt) = "EOF" And Not read_B_Hed(read_Cnt) = "ERR" Then
            Up_Md = "1"
            ' The code is reformatted with five digits, so header code 12 shows as "00012".
            Text_BukenCd.Text = Format(CInt(read_B_Hed(0)), "00000")            '物件コード
            Label_BukenNm.Text = read_B_Hed(3)   '物件名
            Text_KasitukeKbn.Text = Format(CInt(read_B_Hed(2)), "0")   '貸付区分
            '
            If Text_KasitukeKbn.Text = 1 Then
                Label_Kasituke.Text = "部屋　"
            ElseIf Text_KasitukeKbn.Text = 2 Then
                Label_Kasituke.Text = "駐車場"
            ElseIf Text_KasitukeKbn.Text = 0 And read_B_Hed(1) = 2 Then '2017.10.20
                Label_Kasituke.Text = "駐車場"
            ElseIf Text_KasitukeKbn.Text = 0 And read_B_Hed(1) = 3 Then '2017.10.20
                Label_Kasituke.Text = "土地　"
            End If
            '--------------------------------------------------------------------------------------------------------1
            '---種類
            '--------------------------------------------------------------------------------------------------------1
            If read_B_Hed(10) = 1 Then
                Syurui = "アパート"
            ElseIf read_B_Hed(10) = 2 Then
                Syurui = "貸マンション"
            ElseIf read_B_Hed(10) = 3 Then
                Syurui = "駐車場"

            ElseIf read_B_Hed(10) = 4 Then
                Syurui = "貸農園"
            ElseIf read_B_Hed(10) = 5 Then
                Syurui = "貸地"
            ElseIf read_B_Hed(10) = 6 Then

                Syurui = "貸店舗"
            ElseIf read_B_Hed(10) = 7 Then
                Syurui = "貸事務所"
            ElseIf read_B_Hed(10) = 8 Then
                Syurui = "貸家"
            ElseIf read_B_Hed(10) = 9 Then
                Syurui = "貸間"
            Else
                Syurui = ""
            End If
        Else
            ' When nothing is found, the name, labels and Syurui keep whatever values they held
            ' before.
            Up_Md = "0"
        End If
    End Sub
    '**********************************************************************************
    '処理概要：グリッド　ヘッダー初期表示の処理
    '**********************************************************************************
    Private Sub dsp_Grid_Midasi()
        '-----------------------------------------------------------------------
        'グリッドの行・列位置の設定
        '-----------------------------------------------------------------------
        Try
            'グリッドビューヘッダータイトル設定
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "契約№", Label31.Size.Height, Label31.Size.Width, "TEXT", "", "000")
            ' The height and width of each column header are taken from Label31 to Label35, so the
            ' grid columns line up with those form labels.
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "契約者№", Label32.Size.Height, Label32.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "氏名", Label33.Size.Height, Label33.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "電話番号", Label34.Size.Height, Label34.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "契約期間", Label35.Size.Height, Label35.Size.Width, "TEXT", "", "000")
            '--- 文字のセンタリング 
            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            '--- 色・フォントの設定
            Call DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            '--- ソート済み列をユーザーコードがプログラム コードなしでグリッド コントロールに表示される順序で並べ替える
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            '--- 行を手動では、作成または削除できないようにする
            DataGridViewEX1.AllowUserToDeleteRows = False

            'グリッド行の位置指定
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 2, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 2, 25)
            ' Any exception in this layout code is caught and ignored, so dsp_Grid still runs
            ' after it.
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 2, 25)

            '--- 行の背景色を交互に変える
            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
        Catch ex As Exception

        End Try


    End Sub
    '----------------------------------2017.10.20-------------------------------------
    '***********************************************************************************
    'Text_DspMM_Leave から呼ばれるグリッド表示処理
    '***********************************************************************************
    '---2017.11.21  
    Private Sub dsp_Grid()
        Dim tbl_cnt As Integer = 0
        Dim Cnt As Integer
        Dim Cnt2 As Integer
        Dim Cnt3 As Integer
        Dim SetTXT As String
        Dim Wk_yy As Integer
        Dim Wk_mm As String
        Dim Wk_dd As String
        Dim Wk_Zero As String
        Dim Wk_SeiYy As Integer
        Dim Wk_yy2 As Integer
        Dim Wk_mm2 As String
        Dim Wk_dd2 As String
        Dim Wk_date As String
        Dim Rtn_KI() As String
        Dim Rtn_CR() As String
        Dim Max_Cnt As Integer
        Dim Max_CR_Cnt As Integer

        Dim K_Cnt As Long = 0
        ' All 1001 slots are cleared, so no mobile number from an earlier list can attach to a new
        ' row.
        For i As Integer = 0 To 1000
            KeitaiNo(i) = ""
        Next
        '---2017.11.21
        Wk_SeiYy = Wareki_Sta_yy + Format(CULng(Text_DspYY.Text), "00")
        Wk_date = Format(Wk_SeiYy, "0000") & Replace(Text_DspMM.Text, "'", "''") & "01"

        '----   賃貸契約ヘッダー情報の読み込み 2017.11.21  ----
        SetTXT = "SELECT * FROM 賃貸契約ヘッダー情報 "
        SetTXT &= "WHERE ( 物件コード = " & Val(Text_BukenCd.Text) & " AND "
        SetTXT &= "貸付区分 = " & Val(Text_KasitukeKbn.Text) & " AND "
        SetTXT &= "契約期間FROM <= '" & Wk_date & "' AND "
        SetTXT &= "契約期間TO >= '" & Wk_date & "' AND "
        SetTXT &= "解約日 = '00000000')"
        '2017.11.21
        SetTXT &= " OR ( 物件コード = " & Val(Text_BukenCd.Text) & " AND "
        SetTXT &= "貸付区分 = " & Val(Text_KasitukeKbn.Text) & " AND "
        SetTXT &= "契約期間FROM <= '" & Wk_date & "' AND "
        SetTXT &= "契約期間TO >= '" & Wk_date & "' AND "
        SetTXT &= "解約日 >= '" & Wk_date & "') "
        SetTXT &= "ORDER BY 物件コード,貸付区分,契約№,契約期間FROM"
        '--- データセット
        Rtn_KI = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, SetTXT, "賃貸契約ヘッダー情報")
        Max_Cnt = Rtn_KI.Length - 1
        ' When nothing matches, a message is shown, Up_Md becomes 0 and the grid is emptied, which
        ' blocks later output.
        If Rtn_KI(Max_Cnt) = "EOF" Or Rtn_KI(Max_Cnt) = "ERR" Then
            MessageBox.Show(" データが存在しません。")
            Up_Md = 0
            Me.DataGridViewEX1.RowCount = tbl_cnt
            Exit Sub
        Else
            Up_Md = 1
        End If
        ' The grid is emptied before refilling and then grows one row per contract read.
        Me.DataGridViewEX1.RowCount = tbl_cnt
        ' The end-marker index taken from the open call is reused for every read. Each read
        ' returns the next contract until "EOF" or "ERR".
        Do Until Rtn_KI(Max_Cnt) = "EOF" Or Rtn_KI(Max_Cnt) = "ERR"
            '--- 賃貸契約の設定
            Rtn_KI = MltRead.DbIndxMltReadFuc(DB_KBN)
            If Rtn_KI(Max_Cnt) = "EOF" Or Rtn_KI(Max_Cnt) = "ERR" Then
                Exit Do
            End If
            tbl_cnt += 1
            Me.DataGridViewEX1.RowCount = tbl_cnt  '---グリッドの行数を設定
            '契約№
            DataGridViewEX1.Item(0, tbl_cnt - 1).Value = Format(CInt(Rtn_KI(6)), "000000")
            '契約者№
            DataGridViewEX1.Item(1, tbl_cnt - 1).Value = Format(CInt(Rtn_KI(2)), "000000")
            '契約期間2017.10.20
            Wk_yy = Mid(Rtn_KI(9), 1, 4) - Wareki_Sta_yy
            Wk_mm = Mid(Rtn_KI(9), 5, 2)
            Wk_dd = Mid(Rtn_KI(9), 7, 2)
            Wk_yy2 = Mid(Rtn_KI(10), 1, 4) - Wareki_Sta_yy
            Wk_mm2 = Mid(Rtn_KI(10), 5, 2)
            Wk_dd2 = Mid(Rtn_KI(10), 7, 2)
            DataGridViewEX1.Item(4, tbl_cnt - 1).Value = Wareki_NM & Format(Wk_yy, "00") & "年" & Wk_mm & "月" & Wk_dd & "日 ～ " & Wareki_NM & Format(Wk_yy2, "00") & "年" & Wk_mm2 & "月" & Wk_dd2 & "日"

            '----   契約者情報の読み込み    ----
            SetTXT = ""
            ' The contractor is looked up by the number from field 2. If none is found, the row is
            ' kept with a blank name, phone and mobile, so KeitaiNo stays aligned with the grid.
            SetTXT = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & Val(Rtn_KI(2))
            SetTXT &= " ORDER BY 契約者№"
            '--- データセット
            Rtn_CR = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SetTXT, "契約者情報", "契約者情報が存在しません。")
            Max_CR_Cnt = Rtn_CR.Length - 1
            '=== 2017.11.09
            If Rtn_CR(Max_CR_Cnt) = "EOF" Or Rtn_CR(Max_CR_Cnt) = "ERR" Then
                DataGridViewEX1.Item(2, tbl_cnt - 1).Value = ""
                DataGridViewEX1.Item(3, tbl_cnt - 1).Value = ""
                KeitaiNo(tbl_cnt - 1) = ""
            Else
                '契約者名
                DataGridViewEX1.Item(2, tbl_cnt - 1).Value = Rtn_CR(1)
                '電話番号
                DataGridViewEX1.Item(3, tbl_cnt - 1).Value = Rtn_CR(5)
                '携帯番号
                KeitaiNo(tbl_cnt - 1) = Rtn_CR(6)
                '=== 2017.11.24
            End If
        Loop
    End Sub
    '***********************************************************************************
    'Text_kaku_LostFocus からのコール
    '***********************************************************************************
    Private Function File_Rep_UP_Proc()
        Dim Sql_Err As String
        Dim i As Long = 0
        Dim Max_Cnt As Long = 0
        Dim SetTXT As String

        Dim w_Cd As String
        Dim w_date As String
        Dim w_date2 As String
        Dim w_KeiyakuNo As String = Space(6)
        Dim w_KeiyakushaNo As String = Space(6)
        Dim w_Simei As String = Space(40)
        Dim w_Tel_No As String = Space(13)
        Dim w_Keitai_NO As String = Space(13)
        Dim Wk_yy As String
        Dim Wk_mm As String
        Dim Wk_dd As String
        Dim Wk_yy2 As String
        Dim Wk_mm2 As String
        Dim Wk_dd2 As String
        Dim Kei_Date As String = Space(20)
        Dim Sakusei_Date As String = Space(20)
        Dim Sytest_Mas As Integer = 0
        Dim w_sakuse_Date As String
        Dim w_Yotei_Date As String
        Dim FRC As Integer = 1
        Dim w_syurui As String   '2017.10.30
        Dim w_bukenno As String '2017.11.21

        Dim Wk_Err As String    '2017.12.04
        Dim read_cnt As Integer = 0 '2017.12.04

        Dim wK_Len As Integer   '2017.12.12
        '----   データクリア  ----
        Dim StrSQL As String = ""
        Dim Sv_Break As String = "aaa"
        Dim Read_brake As String = "bbb"
        Dim Sv_DENNO As String = "aaa"
        Dim Read_DENNO As String = "bbb"
        Dim IsetTxt As String
        Dim Ins_Out_KeiSta As String
        Dim Sv_Out_KeiSta As String
        '=== 2017.10.20
        w_date = ""
        w_date2 = ""
        '--------------------------------------------------------------------------------------
        '   すでにレポート用ファイル内にレコードが存在する場合、削除する。
        '--------------------------------------------------------------------------------------
        StrSQL = ""
        ' The report table is emptied first so that it holds only the current grid. If a later
        ' insert fails, the table keeps only the rows written so far.
        StrSQL = "DELETE FROM 物件別契約者一覧表"
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", StrSQL) = False Then  '2017.10.27
            MsgBox("異常発生,更新されませんでした。")    '2017.12.06
            Return False
        End If
        '----   契約情報未了ファイルのOPEN   ----
        Sql_Err = MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB")  '2017.10.27
        If Sql_Err = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            Return False
        End If
        '---バーカウンタ値取得
        Max_Cnt = DataGridViewEX1.RowCount - 1
        'プログレスバーの初期処理
        ToolStripProgressBar1.Maximum = Max_Cnt
        ToolStripProgressBar1.Visible = True
        ' The creation date is written in era form. For example, 2007-04-01 with a start year of
        ' 2000 gives "07/04/01".
        w_sakuse_Date = Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Wareki_Sta_yy), "00") & "/" & Format(UP_YMD_TIME.Month, "00") & "/" & Format(UP_YMD_TIME.Day, "00")
        '----   契約情報未了ファイルの更新   2017.10.27   ----
        Do Until i > Max_Cnt
            ToolStripProgressBar1.Value = i
            SetTXT = ""
            SetTXT = "INSERT INTO 物件別契約者一覧表( "
            SetTXT &= "契約№,"
            SetTXT &= "契約者№,"
            SetTXT &= "氏名,"
            SetTXT &= "電話番号,"
            SetTXT &= "携帯番号,"
            SetTXT &= "契約期間,"
            SetTXT &= "作成日) "
            '======2017.11.15
            SetTXT &= "VALUES( "  '2017.0825
            ' The contract numbers are re-padded to six digits. The text columns have their single
            ' quotes doubled so that names such as O'Neil stay inside the SQL literals.
            SetTXT &= "'" & Format(CLng(DataGridViewEX1.Rows(i).Cells(0).Value), "000000") & "',"
            SetTXT &= "'" & Format(CLng(DataGridViewEX1.Rows(i).Cells(1).Value), "000000") & "',"
            SetTXT &= "'" & Replace(DataGridViewEX1.Rows(i).Cells(2).Value, "'", "''") & "',"    '2017.10.20
            SetTXT &= "'" & Replace(DataGridViewEX1.Rows(i).Cells(3).Value, "'", "''") & "',"    '2017.10.20
            ' KeitaiNo(i) supplies the mobile number for grid row i, which relies on the grid
            ' keeping the order in which dsp_Grid filled it.
            SetTXT &= "'" & Replace(KeitaiNo(i), "'", "''") & "',"    '2017.11.21
            SetTXT &= "'" & Replace(DataGridViewEX1.Rows(i).Cells(4).Value, "'", "''") & "',"    '2017.10.20
            SetTXT &= "'" & w_sakuse_Date & "')"
            '--- データセット
            Sql_Err = MltIO.DbIndxMltKouFuc(DB_KBN, SetTXT)
            If Sql_Err = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件別契約者一覧表)")
                Return False
            End If
            i += 1
        Loop
        '----   各ファイルのクローズ   ----
        Sql_Err = MltIO.DbIndxMltKouCloseFuc(DB_KBN)
        If Sql_Err = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If
        'プログレスバー表示のクリア
        ToolStripProgressBar1.Visible = False
        Return True
    End Function
End Class
