' Lists vacant rental units in a grid and, on request, prints or previews the same list as a
' Crystal report. On load, the form reads its database, report and era settings from the INI
' reader and then fills the grid. dsp_Grid takes each vacant detail-1 record, looks up the header
' record for the property name and type and the detail-2 record for the rent, and keeps the
' report-only values in three arrays indexed by grid row. When the user types 1 or 3 and leaves
' the input box, File_Rep_UP_Proc copies every grid row into the report table, and the report is
' printed or shown in the viewer. Up_Md links the two steps: it is 1 only after a grid fill that
' found rows.
Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Media.SystemSounds
Public Class YK1P06F

    Private SysErrRog As New GarneNo.ClassErrRog

    '初期ファイル読み込みクラス
    Dim Iniset As New GarneNo.ClassIni

    Dim clsNomal As New GarneNo.ClassChraTxt

    Dim clsNum As New GarneNo.ClassNumTxt
    Dim claComb As New GarneNo.ClassComboTxt

    Dim MstRead As New GarneNo.ClassDbIndxMSTRead
    Dim MltRead As New GarneNo.ClassDbIndxMltRade
    Dim MstIO As New GarneNo.ClassDbIndxMSTKou
    Dim MltIO As New GarneNo.ClassDbIndxMltKou


    Dim OrgFormat As New GarneNo.ClassFormat
    Dim OrgMsgBox As New GarneNo.ClassMsgBox


    Dim DspYMDHMS As New GarneNo.ClassDspDateTime

    Dim DspGridSet As New GarneNo.ClassOrgGridSet

    Dim DB_KBN As String
    Dim DB_SET As String


    Dim REP_SET As String 'レポート用DB共用区分
    Dim ODBC_NM As String
    Dim INI_FILE As String = "COMMON.INI"
    Dim PG_ID As String = "YK1P06"
    Dim PG_NAME As String = "空室状況一覧表"

    Dim Up_Md As String
    Dim up_mode As String

    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    Dim WK_Dsp_AREA As String
    Dim Sys_date As Date = Date.Now
    Dim Wk_Sys_yy As Integer

    '計算用西暦年
    Dim Kei_Seiyy As Integer

    'レポート用
    Dim Rep_CryRep_Dir As String
    Dim Rep_Name As String = "YK1P06P.rpt"
    Dim Rep_Vew_Kbn As String

    Dim UP_YMD_TIME As Date = System.DateTime.Now
    Dim UP_YMD As String
    Dim UP_TIME As String
    '*****************************************************
    Dim Syurui_Tbl(1000) As String
    Dim BukenNm_Tbl(1000) As String
    Dim KasitukeKbn_Tbl(1000) As String
    Dim Owner_Key As Integer = "000001"
    Dim Key_Up_Sw As String

    ''' <summary>
    ''' Routes keys once KeyPreview is set in Load. Outside the grid, Enter and Down move focus
    ''' forward and Up moves it back, and Shift reverses the direction of each. The grid is left out
    ''' so it keeps its own arrow-key row movement. Escape closes the application from any control.
    ''' </summary>
    Private Sub YK1P06F_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'DataGridView ActiveControlプロパティでダメです

        With Me
            If .ActiveControl.Name <> "DataGridViewEX1" Then
                'DataGridView出なければ
                If e.KeyCode = Keys.Enter AndAlso e.Control = False Then
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
                If e.KeyCode = Keys.Down AndAlso e.Control = False Then
                    ' ※ 下矢印ならば 次のカーソル移動
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
                If e.KeyCode = Keys.Up AndAlso e.Control = False Then
                    ' ※ 上矢印ならば 前のカーソル移動
                    Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
                End If
            End If
        End With

        If e.KeyCode = Keys.Escape Then
            System.Windows.Forms.Application.Exit()
        End If

    End Sub
    Private Sub YK1P06F_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Marks the carriage return as handled, so it is not passed on to the focused control
        ' after KeyDown has already moved focus.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If


    End Sub
    Private Sub YK1P06F_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' KeyPreview lets the form's KeyDown and KeyPress handlers see keys before the focused
        ' control does.
        Me.KeyPreview = True

        ' Each required INI setting is checked in turn. An empty value ends the application before
        ' any grid or report work starts.
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        ODBC_NM = Iniset.ComminiRard("ODBC_NM")
        If ODBC_NM = "" Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        REP_SET = Iniset.ComminiRard("RPT_DB")
        If REP_SET = "" Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")
        If Rep_CryRep_Dir = "" Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        Rep_Vew_Kbn = Iniset.ComminiRard("PRNVEW")
        If Rep_Vew_Kbn = "" Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If
        ' Val gives 0 for a missing or non-numeric value, so both cases end the application here.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        ' Era year for the status bar: with the current year 2025 and a start year of 2018, 2025 -
        ' 2018 = 7, which is shown as the era name followed by "07".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy

        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        Me.Text = PG_ID & "[" & PG_NAME & "] "
        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy

        CrystalReportViewer1.Visible = False
        DataGridViewEX1.Visible = True

        ' Column setup must run before dsp_Grid, which writes cells by column index 0 to 5.
        Call dsp_init()

        Call dsp_Grid()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Keeps the clock text from its fifth character onward and puts the era name and year in
        ' front of it.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "

    End Sub

    Private Sub Text_kaku_Enter(sender As Object, e As EventArgs) Handles Text_kaku.Enter
        ' Limits the choice box to a single digit, with no commas, decimals, leading zero or minus
        ' sign.
        With clsNum
            'MaxLenは一番小さいものを入れる
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False

            .UseSetFocus = True
            .Mainasu = False
        End With

        ' Each time the box is entered, the grid is shown again in place of any report preview and
        ' the previous choice is cleared.
        CrystalReportViewer1.Visible = False
        DataGridViewEX1.Visible = True
        Text_kaku.Text = ""

        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　　　　　　　　　　　　３＋Ｅｎｔｅｒ：レポートビュー                     Ｅｓｃ：終了"

    End Sub

    Private Sub Text_kaku_LostFocus(sender As Object, e As EventArgs) Handles Text_kaku.LostFocus

        Dim Wk_Sysyy As Integer

        Dim strSQL As String = ""
        Dim St_yymm As String
        Dim Ed_yymm As String
        Dim Wk_mm As Integer = 0

        Dim crReportDoc As New ReportDocument

        Dim crTableLogonInfo As New TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo

        'report出力用

        Dim crParameterValues As ParameterValues
        Dim crParameterDiscreteValue As ParameterDiscreteValue

        Dim wk_sql As String
        Dim Rep_HDATE As String = ""


        ' Only "1" (print) and "3" (preview) go on. Any other entry hides the preview and keeps
        ' focus in the box.
        If Text_kaku.Text = "1" Or Text_kaku.Text = "3" Then
        Else
            CrystalReportViewer1.Visible = False
            Text_kaku.Focus()
            Exit Sub
        End If

        ' Up_Md is 0 when dsp_Grid found no vacant rows, so there is nothing to report.
        If Up_Md = 0 Then
            Text_kaku.Focus()
            Exit Sub
        End If


        ' The report table is rebuilt from the current grid before each print or preview. If that
        ' fails, no report is produced.
        If File_Rep_UP_Proc() = False Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' Creation date as era year/month/day, taken from UP_YMD_TIME, which is set when the form
        ' is created. For example, 2025-04-09 with a start year of 2018 gives "07/04/09".
        Rep_HDATE = Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Wareki_Sta_yy), "00") & "/" & Format(UP_YMD_TIME.Month, "00") & "/" & Format(UP_YMD_TIME.Day, "00")

        ' The key just typed overrides the PRNVEW value read at load: "3" means preview and "1"
        ' means print.
        If Text_kaku.Text = "3" Then
            Rep_Vew_Kbn = 1
        Else
            Rep_Vew_Kbn = 0
        End If
        If Rep_Vew_Kbn = 1 Then
            CrystalReportViewer1.Visible = True
            DataGridViewEX1.Visible = False

            ' The file path is the CRYREP directory joined directly to the report name, so the INI
            ' value must end with a path separator.
            crReportDoc.Load(Rep_CryRep_Dir & Rep_Name)
            crTableLogonInfo = crReportDoc.Database.Tables(0).LogOnInfo
            ' The connection info belongs to the table's LogOnInfo, so it points the report at the
            ' RPT_DB source and ODBC name before ApplyLogOnInfo pushes the change to table 0.
            crConnectionInfo = crReportDoc.Database.Tables(0).LogOnInfo.ConnectionInfo
            crConnectionInfo.DatabaseName = REP_SET
            crConnectionInfo.ServerName = ODBC_NM
            crConnectionInfo.UserID = ""
            crConnectionInfo.Password = ""
            crReportDoc.Database.Tables(0).ApplyLogOnInfo(crTableLogonInfo)
            '処理日の場合画面クリアしているので一度画面を出す。
            CrystalReportViewer1.Refresh()

            'パラメータセット。
            crReportDoc.SetParameterValue("年", Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Wareki_Sta_yy), "00"))       '年
            crReportDoc.SetParameterValue("月", Format(UP_YMD_TIME.Month, "00"))      '月
            crReportDoc.SetParameterValue("作成日", Rep_HDATE)     '作成日

            ' The previous preview document is closed and disposed only after the new one is in
            ' the viewer, which releases its resources without leaving the viewer empty.
            Dim Old_Rpt As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
            CrystalReportViewer1.ReportSource = crReportDoc 'Reportを設定する
            If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
            CrystalReportViewer1.Focus()
        Else

            '印刷

            crReportDoc.Load(Rep_CryRep_Dir & Rep_Name)
            crTableLogonInfo = crReportDoc.Database.Tables(0).LogOnInfo
            crConnectionInfo = crReportDoc.Database.Tables(0).LogOnInfo.ConnectionInfo
            crConnectionInfo.DatabaseName = REP_SET
            crConnectionInfo.ServerName = ODBC_NM
            crConnectionInfo.UserID = ""
            crConnectionInfo.Password = ""

            crReportDoc.Database.Tables(0).ApplyLogOnInfo(crTableLogonInfo)

            crReportDoc.SetParameterValue("年", Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Wareki_Sta_yy), "00"))       '年
            crReportDoc.SetParameterValue("月", Format(UP_YMD_TIME.Month, "00"))      '月
            crReportDoc.SetParameterValue("作成日", Rep_HDATE)     '作成日

            ' One copy, no collation; page numbers 0 and 0 print all pages. The document is then
            ' closed, because no viewer holds it.
            crReportDoc.PrintToPrinter(1, False, 0, 0)
            crReportDoc.Close()
            crReportDoc.Dispose()
            Text_kaku.Focus()

        End If


    End Sub


    ''' <summary>
    ''' Sets up the six grid columns. Their widths and heights are copied from Label31 to Label36,
    ''' so moving those labels in the designer changes the grid layout.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        Text_kaku.Text = ""

        Try
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "部件名", Label31.Size.Height, Label31.Size.Width, "TEXT", , "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "貸付区分", Label32.Size.Height, Label32.Size.Width, "TEXT", , "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "契約№", Label33.Size.Height, Label33.Size.Width, "TEXT", , "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "貸付面積", Label34.Size.Height, Label34.Size.Width, "TEXT", , "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "賃貸料", Label35.Size.Height, Label35.Size.Width, "TEXT", , "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "空　き　年　月　日", Label36.Size.Height, Label36.Size.Width, "TEXT", , "000")

            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridViewEX1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridViewEX1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Call DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

            DataGridViewEX1.AllowUserToDeleteRows = False

            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 2, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 1, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 1, 25)

            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 0, 25)
            Call DspGridSet.Org_Grd_Mei(DataGridViewEX1, 5, 5, 1, 25)
            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch ex As Exception

        End Try

    End Sub

    Private Sub dsp_Grid()
        Dim Wk_Sysyy As Integer
        Dim keiyymm As Integer
        Dim rowsu As Integer


        Dim Keikyu_key As String

        Dim Dsp_Cd As String
        Dim Wk_key_Grd As Integer = 0
        Dim rwcntw As Long = 0

        Dim Z_cnt1 As Integer
        Dim Z_cnt As Integer

        Dim soe_Flg As String

        Dim wstr As String = ""
        Dim wstr1 As String = ""
        Dim wstr2 As String = ""
        Dim I As Integer
        Dim wkSysDate As String

        Dim sql_ymd As String
        Dim T_Grid_Md As Integer


        Dim strSQL As String
        Dim strSQL1 As String
        Dim strSQL2 As String
        Dim strSQL3 As String

        Dim Wk_Bkcd As Integer
        Dim Wk_kknm As String = ""
        Dim Wk_Keykbn As Integer

        Dim Wk_Syurui As String = ""
        Dim Wkrowsu2 As Integer

        Dim Up_Kettei_Sw As Boolean

        Dim Head_Rowsu As Integer = 0
        Dim head_Name As String = ""

        Dim HedRowsu As Integer

        Dim Bknmhd As String = ""
        Dim Syuruihd As String = ""
        Dim Kasituke_kbnhd As String = ""
        Dim MeiRowsu As Integer

        ' Cleared first, so a failed or empty fill leaves report output disabled.
        Up_Md = 0

        Dim Ryo_syuSyokei As Long = 0


        ' Clears every entry of the three report arrays, so that no values from an earlier fill
        ' remain.
        For I = 0 To 1000

            Syurui_Tbl(I) = ""
            BukenNm_Tbl(I) = ""
            KasitukeKbn_Tbl(I) = ""

        Next

        ' Day "99" sorts after any real day, so the text comparison takes every vacancy up to the
        ' end of the current month. For example, "20250430" <= "20250499". Dates of "00000000"
        ' also pass and are shown blank later.
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") & Format(UP_YMD_TIME.Month, "00") & "99"

        'キーの設定　物件デイテール1範囲部分用
        strSQL = "SELECT * FROM 物件デｨテール１情報 "
        strSQL = strSQL & "WHERE 空室年月日 " & "<= '" & UP_YMD & "' AND "
        ' A deletion date of all zeros marks a property that is still active. The ORDER BY groups
        ' rows by property and lending category for the header check below.
        strSQL = strSQL & "物件削除日 = '00000000' "
        strSQL = strSQL & "ORDER BY 物件コード,貸付区分,契約№"


        Dim arytbl1() As String
        Dim Itw As Integer


        ' Field positions used below follow the WHERE clauses built from them: 0 is the property
        ' code, 2 the lending category, 3 the contract number, 4 the area and 5 the vacancy date.
        arytbl1 = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, strSQL, "物件デｨテール１情報")

        ' The last element carries the EOF/ERR marker. Itw is taken once from the open result, and
        ' the same position is checked on every later read.
        Itw = arytbl1.Length - 1

        If arytbl1(Itw) = "EOF" Or arytbl1(Itw) = "ERR" Then
            MessageBox.Show(" 現在、空き部屋が存在しません。")
            Up_Md = 0
            Exit Sub
        End If
        Up_Md = 1

        Wk_Bkcd = 0
        Wk_Keykbn = 0

        DataGridViewEX1.RowCount = Wk_key_Grd

        Do Until arytbl1(Itw) = "EOF" Or arytbl1(Itw) = "ERR"

            ' Each grid row is built from the record returned by this read call.
            arytbl1 = MltRead.DbIndxMltReadFuc(DB_KBN)

            If arytbl1(Itw) = "EOF" Or arytbl1(Itw) = "ERR" Then
                Exit Do
            End If
            Wk_key_Grd = Wk_key_Grd + 1
            DataGridViewEX1.RowCount = Wk_key_Grd

            ' Within the same property and category, the name and type are blanked so they appear
            ' only on the group's first grid row. Wk_kknm, Wk_Syurui and Kasituke_kbnhd keep their
            ' values, so the report arrays still get them on every row.
            If Wk_Bkcd = arytbl1(0) And Wk_Keykbn = arytbl1(2) Then
                Bknmhd = ""
                Syuruihd = ""
            Else
                Wk_Bkcd = arytbl1(0)
                Wk_Keykbn = arytbl1(2)

                Bknmhd = ""
                Syuruihd = ""
                Wk_Syurui = ""
                Wk_kknm = ""
                Kasituke_kbnhd = ""

                wstr1 = ""

                wstr1 = "SELECT * FROM 物件ヘッダー情報 "
                wstr1 = wstr1 & "WHERE 物件コード = " & CInt(arytbl1(0)) & " AND "
                wstr1 = wstr1 & "貸付区分 = " & CInt(arytbl1(2))
                wstr1 = wstr1 & " ORDER BY 物件コード,貸付区分"


                Dim arytbl2() As String

                ' The header is read only when the property or category changes. If no header is
                ' found, the name and type columns stay blank for the whole group.
                arytbl2 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wstr1, "物件ヘッダー情報", "")

                HedRowsu = arytbl2.Length - 1

                If arytbl2(HedRowsu) = "EOF" Or arytbl2(HedRowsu) = "ERR" Then
                Else
                    Bknmhd = arytbl2(3)
                    Wk_kknm = arytbl2(3)

                    ' The label comes from field 1 together with the category. Pairs other than
                    ' (1,1), (1,2), (2,0) and (3,0) give a blank label.
                    If arytbl1(1) = 1 And arytbl1(2) = 1 Then
                        Syuruihd = "部　屋　"
                    End If
                    If arytbl1(1) = 1 And arytbl1(2) = 2 Then
                        Syuruihd = "駐車場　"
                    End If
                    If arytbl1(1) = 2 And arytbl1(2) = 0 Then
                        Syuruihd = "駐車場　"
                    End If
                    If arytbl1(1) = 3 And arytbl1(2) = 0 Then
                        Syuruihd = "土　地　"
                    End If

                    Kasituke_kbnhd = Syuruihd

                    ' Header field 10 is mapped to a property-type label that goes only to the
                    ' report. Codes outside 1 to 9 give an empty string.
                    If arytbl2(10) = 1 Then
                        Wk_Syurui = "アパート　"
                    ElseIf arytbl2(10) = 2 Then
                        Wk_Syurui = "貸マンション"
                    ElseIf arytbl2(10) = 3 Then
                        Wk_Syurui = "駐車場"
                    ElseIf arytbl2(10) = 4 Then
                        Wk_Syurui = "貸農園"
                    ElseIf arytbl2(10) = 5 Then
                        Wk_Syurui = "貸地"
                    ElseIf arytbl2(10) = 6 Then
                        Wk_Syurui = "貸店舗"
                    ElseIf arytbl2(10) = 7 Then
                        Wk_Syurui = "貸事務所"
                    ElseIf arytbl2(10) = 8 Then
                        Wk_Syurui = "貸家"
                    ElseIf arytbl2(10) = 9 Then
                        Wk_Syurui = "貸間"
                    Else
                        Wk_Syurui = ""
                    End If

                End If


            End If
            Dim wkmei As Integer = 0
            Dim arytbl As String

            arytbl = ""
            wstr = ""

            '明細部のスタートREC位置をもとめる。
            wstr = "SELECT * FROM 物件デｨテール２情報 "
            wstr = wstr & "WHERE 物件コード = " & CInt(arytbl1(0)) & " AND "
            wstr = wstr & "貸付区分 = " & CInt(arytbl1(2)) & " AND "
            wstr = wstr & "契約№ = " & CInt(arytbl1(3)) & " AND "
            wstr = wstr & "表示位置 = 1"
            wstr = wstr & " ORDER BY 物件コード,貸付区分"

            Dim arytbl3() As String


            arytbl3 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wstr, "物件デｨテール２情報", "")

            MeiRowsu = arytbl3.Length - 1

            If arytbl3(MeiRowsu) = "EOF" Or arytbl3(MeiRowsu) = "ERR" Then
            Else
                wkmei = arytbl3(7)
            End If

            DataGridViewEX1.Item(0, Wk_key_Grd - 1).Value = Bknmhd
            DataGridViewEX1.Item(1, Wk_key_Grd - 1).Value = Syuruihd
            ' Contract numbers are padded to six digits and area to 0000.00. The rent uses group
            ' separators, so 85000 shows as "85,000". File_Rep_UP_Proc parses these strings back
            ' into numbers.
            DataGridViewEX1.Item(2, Wk_key_Grd - 1).Value = Format(CInt(arytbl1(3)), "000000")
            DataGridViewEX1.Item(3, Wk_key_Grd - 1).Value = Format(CDbl(arytbl1(4)), "0000.00")
            DataGridViewEX1.Item(4, Wk_key_Grd - 1).Value = Format(wkmei, "###,###,##0")

            If arytbl1(5) = "00000000" Then
                DataGridViewEX1.Item(5, Wk_key_Grd - 1).Value = ""
            Else
                ' A "yyyyMMdd" vacancy date becomes era text with the era name Wareki_NM:
                ' "20240315" with Wareki 令和 and Wareki_Sta_yy 2018 gives "令和 06年 03月 15日".
                Wk_Sysyy = Mid(arytbl1(5), 1, 4)
                Wk_Sysyy = Wk_Sysyy - Wareki_Sta_yy

                DataGridViewEX1.Item(5, Wk_key_Grd - 1).Value = Wareki_NM & " " & Format(Wk_Sysyy, "00") & "年 " & Mid(arytbl1(5), 5, 2) & "月 " & Mid(arytbl1(5), 7, 2) & "日"
            End If

            Syurui_Tbl(Wk_key_Grd - 1) = Wk_Syurui
            BukenNm_Tbl(Wk_key_Grd - 1) = Wk_kknm
            KasitukeKbn_Tbl(Wk_key_Grd - 1) = Kasituke_kbnhd

        Loop

    End Sub

    ''' <summary>
    ''' Rebuilds the report table from the grid and returns True only after every insert and the
    ''' close succeed. On any failure it shows a message and returns False, and rows already
    ''' inserted stay in the table. The caller compares the untyped result with False.
    ''' </summary>
    Private Function File_Rep_UP_Proc()
        Dim I As Long

        Dim Up_Sw As Boolean
        Dim strSQL As String
        Dim Z_cnt As Long = 0
        Dim Z_cntend As Long = 0
        Dim Up_cnt As Long = 0
        Dim sql As String
        Dim wstr As String
        Dim wk_str As String

        Dim Wka As String
        Dim Meisai_Rowsu As Integer
        Dim wky As Integer
        Dim wkm As Integer
        Dim wkd As Integer
        Dim WkNo As Integer
        Dim G_Hantei As Boolean
        Dim WkZen_bka As Integer
        Dim WkZen_KeiyKey As Integer
        Dim WkZen_Meisai As Integer
        Dim ban As Integer

        Dim str As String
        Dim L_Rowsu As Integer

        Dim Wk_keyKettei As Boolean
        Dim Wk_Minus_Key As String
        Dim Wk_Minus_Sw As String
        Dim Wk_inzKaku As Boolean

        Dim Wk_Sysyy As Integer

        Dim soe_Flg As Boolean
        Dim Wa_yy As Integer
        Dim Pay_Keykbn As Boolean
        Dim Dsp_UpYMD


        Dim Up_cntw As Long
        Dim Jyu As Integer

        Dim sql_ymd As String

        Dim End_ymd As Date
        Dim Sta_ymd As String
        Dim wkEndDate As Date

        Dim WkRemonth As Integer
        Dim WkRemonth1 As Integer
        Dim Wkymd1 As String
        Dim UpDate As String

        Dim Wrk_ymd As Date

        Dim CsQry As String

        Dim Wk_L_Rowsu As Integer
        Dim WKNm As String
        Dim WKPoint As Single

        '空室状況一覧クリア

        Up_cnt = 0
        Z_cnt = 0
        Wka = ""
        G_Hantei = False

        ' For an empty grid, RowCount - 1 is -1, so the insert loop does not run.
        Z_cntend = DataGridViewEX1.RowCount - 1


        sql = ""
        ' The whole report table is emptied, so after a successful run it holds exactly the
        ' current grid rows.
        sql = "DELETE FROM 空状況一覧表"
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", sql) Then
        Else
            MsgBox("異常発生,更新されませんでした。")
            Return False
        End If

        Up_cnt = 0

        ' Inserts go through one open connection on RPT_DB, which is closed after the loop.
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") Then
        Else
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。" & "(レポート出力)")
            Return False
        End If


        ToolStripProgressBar1.Maximum = Z_cntend

        ToolStripProgressBar1.Visible = True

        For Up_cnt = 0 To Z_cntend

            ToolStripProgressBar1.Value = Up_cnt


            sql = ""
            sql = "INSERT INTO 空状況一覧表( "
            sql = sql & "物件名,"
            sql = sql & "種類,"
            sql = sql & "貸付区分,"
            sql = sql & "契約№,"
            sql = sql & "貸付面積,"
            sql = sql & "賃貸料,"
            sql = sql & "空年月日"

            sql = sql & ") "
            sql = sql & "VALUES( "
            ' Apostrophes in the array texts are doubled so they stay inside the SQL string
            ' literals.
            sql = sql & "'" & Replace(BukenNm_Tbl(Up_cnt), "'", "''") & "',"
            sql = sql & "'" & Replace(Syurui_Tbl(Up_cnt), "'", "''") & "',"
            sql = sql & "'" & Replace(KasitukeKbn_Tbl(Up_cnt), "'", "''") & "',"

            sql = sql & "'" + DataGridViewEX1.Rows(Up_cnt).Cells(2).Value + "',"
            sql = sql & Format(CDbl(DataGridViewEX1.Rows(Up_cnt).Cells(3).Value), "0000.00") & ","
            ' The rent text from the grid, for example "85,000", converts to 85000 and is written
            ' as "000085000".
            sql = sql & Format(CULng(DataGridViewEX1.Rows(Up_cnt).Cells(4).Value), "000000000") & ","
            sql = sql & "'" + DataGridViewEX1.Rows(Up_cnt).Cells(5).Value + "'"
            sql = sql & ")"


            If MltIO.DbIndxMltKouFuc(DB_KBN, sql) Then
            Else
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。" & "(空状況一覧表)")
                Return False
            End If


        Next Up_cnt


        ' The progress bar is hidden only when the close succeeds.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) Then
        Else
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。" & "(賃貸管理)")
            Return False
        End If
        ToolStripProgressBar1.Visible = False


        Return True
    End Function
End Class
