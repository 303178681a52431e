' Builds a register of contracts for a range of property codes within the owner's accounting
' period, shows it in a grid, copies it into a report table and prints or previews it with Crystal
' Reports. Load reads the INI settings and the system-control and owner rows that every later
' query and label depends on. The user enters a From and a To property code, and F9 on either box
' fills the same grid with a pick list. Leaving the To box, or picking its value from the list,
' runs the search. The print box then writes the grid rows to 保証金敷金管理表 and opens the report.
' Grd_Dsp_No records what the grid currently holds, and the grid and print handlers check it
' before acting.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Public Class YK1P09F
    Dim SysErrRog As New GarneNo.ClassErrRog
    Dim Iniset As New GarneNo.ClassIni
    Dim clsNomal As New GarneNo.ClassChraTxt
    Dim clsNum As New GarneNo.ClassNumTxt
    Dim claComb As New GarneNo.ClassComboTxt
    Dim MstRead As New GarneNo.ClassDbIndxMSTRead
    ''' <summary>
    ''' Two multi-row readers are needed: MltRead stays open on the contract query while MltRead1
    ''' opens and reads the income rows for each contract.
    ''' </summary>
    Dim MltRead As New GarneNo.ClassDbIndxMltRade
    Dim MltRead1 As New GarneNo.ClassDbIndxMltRade
    ''' <summary>
    ''' Writers for the report database: MstIO runs the single DELETE, and MltIO holds one open
    ''' connection for the INSERT loop.
    ''' </summary>
    Dim MstIO As New GarneNo.ClassDbIndxMSTKou
    Dim MltIO As New GarneNo.ClassDbIndxMltKou
    Dim OrgFormat As New GarneNo.ClassFormat
    Dim OrgMsgBox As New GarneNo.ClassMsgBox
    Dim DspYMDHMS As New GarneNo.ClassDspDateTime
    Dim DspGridSet As New GarneNo.ClassOrgGridSet
    Dim GaidoSet As New GaidoDsp.GaidoSetProc
    Dim DB_KBN As String                                 'DB区分
    Dim DB_SET As String                                 'DB情報
    Dim REP_SET As String                                'レポート格納ＤＢ情報
    Dim ODBC_NM As String                                'サーバー情報
    Dim Cont_NM As String                                'サーバー情報
    ''' <summary>
    ''' Captured once, when the form is created; File_Rep_UP_Proc uses it as the creation date
    ''' written with every report row.
    ''' </summary>
    Dim UP_YMD_TIME As DateTime = DateTime.Now           '更新日付
    Dim UP_YMD As String                                 '更新年月日
    Dim UP_TIME As String                                '更新時刻
    Dim Ohnar_r() As String                              'オーナー基本情報
    Dim SysCon_r() As String                             'システムコントロール
    Dim INI_FILE As String = "COMMON.INI"                'ＩＮＩファイル
    Dim PG_ID As String = "YK1P09"                       'プログラムＩＤ
    Dim PG_NAME As String = "保証金・敷金管理表"         'プログラム名
    Dim Wareki_NM As String                              '現在和暦
    Dim Wareki_Sta_yy As Integer                         '和暦開始年 
    Dim WK_Dsp_AREA As String                            '表示エリア
    Dim Sys_date As DateTime = DateTime.Now              '処理年月日
    ''' <summary>
    ''' "" means nothing selectable, "31" the pick list for the From box, "32" the pick list for the
    ''' To box, "0" an empty search result and "99" a built register. Integers assigned here are
    ''' stored as their text.
    ''' </summary>
    Dim Grd_Dsp_No As String                             'グリッド表示選択№
    ''' <summary>
    ''' Loaded from SysCon_r(18) and subtracted from four-digit years whenever the period labels and
    ''' the report creation date are formatted.
    ''' </summary>
    Dim Kei_Seiyy As Integer                             '経過年数
    ''' <summary>
    ''' These three switches are set by the form's KeyDown before focus moves, so
    ''' Text_BukencD_T_Leave can tell how focus was lost. They are reset at the start of every key
    ''' press.
    ''' </summary>
    Dim Key_Up_Sw As String                              '[⇑]KEY
    Dim Key_Dwn_Sw As String                             '[⇓]KEY
    Dim Key_F9_Sw As String                              '[F9]KEY
    Dim Rep_CryRep_Dir As String                         'レポート使用ドライブ
    Dim Rep_Name As String = "YK1P09P.rpt"               'レポート名
    ''' <summary>
    ''' Read from the INI only to check that it is present; Text_kaku_LostFocus overwrites it from
    ''' the user's choice before it is used.
    ''' </summary>
    Dim Rep_Vew_Kbn As String                            '印刷プレビュー区分

    ''' <summary>
    ''' With KeyPreview on, this runs before the focused control's own KeyDown, so the switches are
    ''' already set when a SelectNextControl call fires the Leave event of the box being left.
    ''' </summary>
    Private Sub YK1P09F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Key_Up_Sw = ""
        Key_Dwn_Sw = ""
        Key_F9_Sw = ""
        ' While the grid has focus, Enter, the arrows and F9 are left to the grid's own handlers;
        ' only Escape is acted on here.
        If Me.ActiveControl.Name = "DataGridViewEX1" Then
        Else
            If e.KeyCode = Keys.Enter AndAlso e.Control = False Then 'エンターキーで次項目へ
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Down AndAlso e.Control = False Then
                Key_Dwn_Sw = "ON"
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Up AndAlso e.Control = False Then
                Key_Up_Sw = "ON"
                ' Passing e.Shift as the forward flag makes a plain Up arrow move to the previous
                ' control, and Shift+Up move forward.
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.F9 Then
                Key_F9_Sw = "ON"
            End If
        End If
        ' Escape ends the application from any control, including the grid.
        If e.KeyCode = Keys.Escape Then                      'ESCキー押下

            Application.Exit()

        End If
    End Sub

    ''' <summary>
    ''' KeyDown has already moved focus on Enter; marking the Enter character handled keeps it from
    ''' reaching the newly focused control.
    ''' </summary>
    Private Sub YK1P09F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each required INI key is checked in turn, and an empty value ends the application before any
    ''' database access. Only then does dsp_init read the tables.
    ''' </summary>
    Private Sub YK1P09F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Needed so the form-level KeyDown sees keys before the text boxes and the grid do.
        Me.KeyPreview = True

        DB_KBN = Iniset.ComminiRard("DB_CAT")                                   'DB区分  1:SQL 2:ACCESS
        If DB_KBN = "" Then
            Application.Exit()
            Exit Sub
        End If

        DB_SET = Iniset.ComminiRard("DB_SET")                                   'DB情報格納場所
        If DB_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        ODBC_NM = Iniset.ComminiRard("ODBC_NM")                                 'ODBC名
        If ODBC_NM = "" Then
            Application.Exit()
            Exit Sub
        End If

        REP_SET = Iniset.ComminiRard("RPT_DB")                                  'レポート出力用ＤＢ情報
        If REP_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")                           'レポート使用ドライブ
        If Rep_CryRep_Dir = "" Then
            Application.Exit()
            Exit Sub
        End If

        Rep_Vew_Kbn = Iniset.ComminiRard("PRNVEW")                              '印刷プレビュー区分  1:プレビュー表示 0:直接印刷
        If Rep_Vew_Kbn = "" Then
            Application.Exit()
            Exit Sub
        End If

        Wareki_NM = Iniset.ComminiRard("Wareki")                                '和暦名称
        If Wareki_NM = "" Then
            Application.Exit()
            Exit Sub
        End If

        ' Val turns a missing or non-numeric value into 0, so this check also rejects text that is
        ' not a number.
        Wareki_Sta_yy = CInt(Val(Iniset.ComminiRard("Wareki_Sta_yy")))                 '和暦開始年 
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' With a year of 2025 and a start year of 2000 this gives 25, which becomes Wareki_NM
        ' followed by "25". The label is fixed at load and shown by Timer1_Tick.
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy                             '現在年度
        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")               '

        ' dsp_init needs DB_KBN and DB_SET set above, because it reads the system-control and
        ' owner rows.
        dsp_init()

        '見出し付け
        Me.Text = PG_ID & "[" & PG_NAME & "] "

    End Sub
    ''' <summary>
    ''' Drops the first four characters of the text returned by DspDateTimeFuc and puts the year
    ''' label built at load in front.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'ステータスバーに日付セット
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & (Mid(DspYMDHMS.DspDateTimeFuc(), 5, 60) & "     ")
    End Sub
    ''' <summary>
    ''' The single clsNum helper is rebound to whichever box gains focus: six digits, no comma, no
    ''' decimals, no minus sign.
    ''' </summary>
    Private Sub Text_BukencD_F_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Enter
        '開始物件移動
        clsNum.SetText(Text_BukencD_F)
        clsNum.Comma = False
        clsNum.MaxLen = 6
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"

        CrystalReportViewer1.Visible = False

    End Sub
    ''' <summary>
    ''' F9 opens the pick list of property headers whose 物件削除日 is '00000000'; the To box uses the
    ''' same query. Only the value stored in Grd_Dsp_No tells the grid which box a pick fills.
    ''' </summary>
    Private Sub Text_BukencD_F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_F.KeyDown
        Dim wk_sql As String = ""

        If e.KeyCode = Keys.F9 Then
            CrystalReportViewer1.Visible = False
            GaidoSet.Gaido_Set(DataGridViewEX1, 3)                'ガイド幅ＳＥＴ
            wk_sql = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            wk_sql += " ORDER BY 物件コード,貸付区分"
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, wk_sql) Then
                Grd_Dsp_No = 31
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukencD_F.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' An empty From code means the lowest code, "000000".
    ''' </summary>
    Private Sub Text_BukencD_F_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Leave
        If Text_BukencD_F.Text = "" Then
            Text_BukencD_F.Text = "000000"
        End If
    End Sub
    Private Sub Text_BukencD_T_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Enter
        '終了物件移動
        clsNum.SetText(Text_BukencD_T)
        clsNum.Comma = False
        clsNum.MaxLen = 6
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"

    End Sub
    Private Sub Text_BukencD_T_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_T.KeyDown
        Dim wk_sql As String = ""
        If e.KeyCode = Keys.F9 Then
            CrystalReportViewer1.Visible = False
            GaidoSet.Gaido_Set(DataGridViewEX1, 3)                'ガイド幅ＳＥＴ
            wk_sql = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            wk_sql += " ORDER BY 物件コード,貸付区分"
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, wk_sql) Then
                Grd_Dsp_No = 32
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BukencD_T.Focus()
            End If
        End If

    End Sub
    Private Sub Text_BukencD_T_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Leave
        ' When focus left by an arrow key or by F9 to the guide, the range check and the search are
        ' skipped, so the user can move between fields without running the query.
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If
        If Key_F9_Sw = "ON" Then
            Exit Sub
        End If

        ' An empty To code means the highest code. Because it is filled here, the following
        ' non-empty test always passes.
        If Text_BukencD_T.Text = "" Then
            Text_BukencD_T.Text = 999999
        End If

        If Text_BukencD_T.Text <> "" Then
            ' The codes are compared as text; for equal-length codes such as "000100" and
            ' "000099", this matches numeric order. A reversed range clears the To box and keeps
            ' focus there.
            If Text_BukencD_F.Text > Text_BukencD_T.Text Then
                Text_BukencD_T.Text = ""
                Text_BukencD_T.Focus()
                Exit Sub
            End If
            CrystalReportViewer1.Visible = False
            ' The grid layout is rebuilt before the data is loaded, because the pick list used the
            ' same grid with other columns.
            dsp_Gaido_yatin()
            Yatin_Gaido_SET()
            If DataGridViewEX1.RowCount = 0 Then
                Grd_Dsp_No = 0
                OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
                Text_BukencD_T.Focus()
            Else
                Grd_Dsp_No = 99
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts one digit; the box is cleared on every entry, so the choice must be retyped for each
    ''' print.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        '印刷選択№

        clsNum.SetText(Text_kaku)
        clsNum.Comma = False
        clsNum.MaxLen = 1
        clsNum.UseDec = False
        clsNum.ZeroStart = False
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　　　　　３＋Ｅｎｔｅｒ：レポートビュー" & _
                         "                     Ｅｓｃ：終了"
        Text_kaku.Text = ""
        CrystalReportViewer1.Visible = False

    End Sub
    ''' <summary>
    ''' Runs the print path only for "1" (print) or "3" (preview). It first repeats the range
    ''' defaults and checks, so a print never uses a reversed range.
    ''' </summary>
    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        '印刷選択№
        Dim rep As New ReportDocument
        Dim crtableloginfo As New TableLogOnInfo
        Dim conninfo As New ConnectionInfo

        '印刷№
        If (Text_kaku.Text = "1") Or (Text_kaku.Text = "3") Then

        Else
            CrystalReportViewer1.Visible = False
            Exit Sub
        End If

        If Text_BukencD_F.Text = "" Then
            Text_BukencD_F.Text = "000000"
        End If
        If Text_BukencD_T.Text = "" Then
            Text_BukencD_T.Text = "999999"
        End If
        If Text_BukencD_F.Text > Text_BukencD_T.Text Then
            Text_BukencD_T.Text = ""
            Text_BukencD_T.Focus()
            Exit Sub
        End If

        ' Output needs the register in the grid (99), not the guide or an empty grid.
        If Grd_Dsp_No <> "99" Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' The report reads from the 保証金敷金管理表 table, so it is refilled from the grid before the
        ' report is opened. If that fails, focus returns to the choice box.
        If File_Rep_UP_Proc() = False Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' The user's choice decides preview or print: "3" sets 1 (preview) and "1" sets 0 (direct
        ' print).
        If Text_kaku.Text = "3" Then
            Rep_Vew_Kbn = 1
        Else
            Rep_Vew_Kbn = 0
        End If

        If Rep_Vew_Kbn = 1 Then
            CrystalReportViewer1.Visible = True
            ' The path is a plain concatenation, so the CRYREP setting must end with a directory
            ' separator.
            rep.Load(Rep_CryRep_Dir & Rep_Name)
            crtableloginfo = rep.Database.Tables(0).LogOnInfo
            conninfo = rep.Database.Tables(0).LogOnInfo.ConnectionInfo
            ' Points the report's first table at the report database: DatabaseName from RPT_DB,
            ' ServerName from ODBC_NM, with empty credentials.
            conninfo.DatabaseName = REP_SET
            conninfo.ServerName = ODBC_NM           'ODBC名称入力
            conninfo.UserID = ""
            conninfo.Password = ""
            rep.Database.Tables(0).ApplyLogOnInfo(crtableloginfo)
            CrystalReportViewer1.Refresh()
            ' The previous report is fetched before it is replaced, then closed and disposed once
            ' the viewer holds the new one.
            Dim Old_Rpt As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
            CrystalReportViewer1.ReportSource = rep
            If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
            CrystalReportViewer1.Focus()
        Else
            rep.Load(Rep_CryRep_Dir & Rep_Name)
            crtableloginfo = rep.Database.Tables(0).LogOnInfo
            conninfo = rep.Database.Tables(0).LogOnInfo.ConnectionInfo
            conninfo.DatabaseName = REP_SET
            conninfo.ServerName = ODBC_NM           'ODBC名称入力
            conninfo.UserID = ""
            conninfo.Password = ""
            rep.Database.Tables(0).ApplyLogOnInfo(crtableloginfo)
            ' Prints one copy, uncollated; start and end pages of 0 print all pages. The document
            ' is then closed and disposed, because no viewer keeps it.
            rep.PrintToPrinter(1, False, 0, 0)
            rep.Close()
            rep.Dispose()
        End If

    End Sub
    '--------------------------------------------------------------------------
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
        Dim wk_row As Long = 0

        If Grd_Dsp_No = "" Then
            Exit Sub
        End If

        ' A click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        wk_row = e.RowIndex

        ' Column 0 of the pick list holds the property code. Picking a From code only moves on to
        ' the To box; no search runs.
        If Grd_Dsp_No = 31 Then
            Text_BukencD_F.Text = DataGridViewEX1.Rows(wk_row).Cells(0).Value
            Text_BukencD_T.Focus()
        End If
        If Grd_Dsp_No = 32 Then
            Text_BukencD_T.Text = DataGridViewEX1.Rows(wk_row).Cells(0).Value
            ' Picking a To code does the same checks and search as leaving the To box. On a hit,
            ' focus goes straight to the print choice. Once the grid holds the register (99) or
            ' nothing (0), clicks fall through both tests and do nothing.
            If Text_BukencD_F.Text > Text_BukencD_T.Text Then
                Text_BukencD_T.Text = ""
                Text_BukencD_T.Focus()
                Exit Sub
            End If
            CrystalReportViewer1.Visible = False
            dsp_Gaido_yatin()
            Yatin_Gaido_SET()
            If DataGridViewEX1.RowCount = 0 Then
                Grd_Dsp_No = 0
                OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
                Text_BukencD_T.Focus()
            Else
                Grd_Dsp_No = 99
                Text_kaku.Focus()
            End If
        End If
    End Sub
    '--------------------------------------------------------------------------
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter
        Labe_Memo.Text = "行を選択して下さい。　　　Ｆ９：行選択" & _
                         "                                      Ｅｓｃ：終了"
    End Sub
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown
        Dim wk_row As Long
        Dim wk_rowG As Long = 0

        '選択数グリッド未表示
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If
        If e.KeyCode = Keys.F9 Then
            ' F9 picks the current row, just as a click does in DataGridViewEX1_CellClick.
            wk_rowG = DataGridViewEX1.CurrentCell.RowIndex
            wk_row = wk_rowG

            If Grd_Dsp_No = 31 Then
                Text_BukencD_F.Text = DataGridViewEX1.Rows(wk_row).Cells(0).Value
                Text_BukencD_T.Focus()
            End If

            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Text = DataGridViewEX1.Rows(wk_row).Cells(0).Value
                If Text_BukencD_F.Text > Text_BukencD_T.Text Then
                    Text_BukencD_T.Text = ""
                    Text_BukencD_T.Focus()
                    Exit Sub
                End If
                CrystalReportViewer1.Visible = False
                dsp_Gaido_yatin()
                Yatin_Gaido_SET()
                If DataGridViewEX1.RowCount = 0 Then
                    Grd_Dsp_No = 0
                    OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
                    Text_BukencD_T.Focus()
                Else
                    Grd_Dsp_No = 99
                    Text_kaku.Focus()
                End If
            End If

        End If

        ' Enter or Tab in the pick list returns to the box it was opened for without taking a
        ' value.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then

            If Grd_Dsp_No = 31 Then
                Text_BukencD_F.Focus()
                Exit Sub
            End If
            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Focus()
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads the system-control row before the owner row, because SysCon_tbl_read sets Kei_Seiyy,
    ''' which the labels below subtract.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        Dim fyy As String = ""
        Dim fmm As String = ""
        Dim ffd As String = ""
        Dim tyy As String = ""
        Dim tmm As String = ""
        Dim ftd As String = ""

        SysCon_tbl_read()
        Ohnar_tbl_read()

        ' Shows SysCon_r(17), then the year in Ohnar_r(7) minus Kei_Seiyy as two digits, then 年.
        Labe_Kaikei_YMD.Text = SysCon_r(17) & Format(CDbl(Ohnar_r(7)) - Kei_Seiyy, "00") & "年"

        ' Ohnar_r(8) and Ohnar_r(9) are eight-character yyyymmdd texts for the period start and
        ' end. Yatin_Gaido_SET also uses them as text bounds in its queries.
        fyy = Mid(Ohnar_r(8), 1, 4)
        fmm = Mid(Ohnar_r(8), 5, 2)
        ffd = Mid(Ohnar_r(8), 7, 2)

        tyy = Mid(Ohnar_r(9), 1, 4)
        tmm = Mid(Ohnar_r(9), 5, 2)
        ftd = Mid(Ohnar_r(9), 7, 2)

        ' With Ohnar_r(8) = "20250401" and Kei_Seiyy = 2018, the From label becomes Wareki_NM &
        ' "07年04月01日".
        fyy = Format(CInt(fyy) - Kei_Seiyy, "00")
        tyy = Format(CInt(tyy) - Kei_Seiyy, "00")

        Labe_Kaikei_ymd_F.Text = Wareki_NM & fyy & "年" & fmm & "月" & ffd & "日"
        Labe_Kaikei_ymd_T.Text = Wareki_NM & tyy & "年" & tmm & "月" & ftd & "日"

        Text_BukencD_F.Text = ""
        Text_BukencD_T.Text = ""
        Text_kaku.Text = ""

        CrystalReportViewer1.Location = New Point(4, 136)
        CrystalReportViewer1.Visible = False

    End Sub
    ''' <summary>
    ''' The reader returns the row as a string array whose last element is checked for the "EOF" or
    ''' "ERR" markers; either one ends the application.
    ''' </summary>
    Private Sub Ohnar_tbl_read()
        Dim wk_cnt As Integer
        Dim wk_sql As String

        wk_sql = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wk_sql, _
                              "オーナー基本情報", _
                              "オーナー基本情報は存在しません。")
        wk_cnt = Ohnar_r.Length - 1
        If (Ohnar_r(wk_cnt) = "EOF") Or (Ohnar_r(wk_cnt) = "ERR") Then
            Application.Exit()
        End If

    End Sub
    Private Sub SysCon_tbl_read()
        Dim wk_cnt As Integer
        Dim wk_sql As String

        wk_sql = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"
        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wk_sql, _
                              "システムコントロール情報", _
                              "システムコントロール情報は存在しません。")
        wk_cnt = SysCon_r.Length - 1
        If (SysCon_r(wk_cnt) = "EOF") Or (SysCon_r(wk_cnt) = "ERR") Then
            Application.Exit()
        Else
            ' Read only when the row was found; the string is converted implicitly to Integer.
            Kei_Seiyy = SysCon_r(18)
        End If
    End Sub
    ''' <summary>
    ''' Defines the 11 register columns. Columns 4 to 7 hold amounts and get right-aligned headers.
    ''' Columns 9 and 10 have zero width and are hidden, carrying the property code and contractor
    ''' number for the report rows.
    ''' </summary>
    Private Sub dsp_Gaido_yatin()
        Try

            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "物件名", 35, 200, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "貸付区分", 35, 110, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "契約№", 35, 100, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "氏名", 35, 150, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "前期繰越金額", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "入金額", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 6, "出金額", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 7, "差引残高", 35, 120, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 8, "備考", 35, 200, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 9, "物件ＣＤ", 35, 0, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 10, "契約者№", 35, 0, "TEXT", "", "000")

            DataGridViewEX1.Columns("物件ＣＤ").Visible = False
            DataGridViewEX1.Columns("契約者№").Visible = False

            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridViewEX1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridViewEX1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridViewEX1.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridViewEX1.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            ' Sorting is disabled on every column, so rows keep the query order and the totals row
            ' stays last. File_Rep_UP_Proc relies on that to leave it out.
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable

            DataGridViewEX1.AllowUserToDeleteRows = False

            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 5, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 6, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 7, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 8, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 9, 0, 0, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 10, 0, 0, 25)

            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

            ' Freezing column 3 keeps columns 0 to 3 (property, kind, contract number, name) in
            ' view while the amount columns scroll sideways.
            DataGridViewEX1.Columns(3).Frozen = True
            DataGridViewEX1.Columns(3).DividerWidth = 2

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the register: one row per selected contract, lookups for names, summed receipts and
    ''' payments, a balance per row, then a yellow totals row. An empty result leaves RowCount at 0,
    ''' and the callers test for that.
    ''' </summary>
    Private Sub Yatin_Gaido_SET()

        Dim wk_Memo As String = ""
        Dim wk_sql As String = ""
        Dim wk_Cir_Name As String = ""
        Dim wk_FromYear As String = ""
        Dim wk_FromMM As String = ""
        Dim wk_FromDD As String = ""
        Dim wk_ToYear As String = ""
        Dim wk_ToMM As String = ""
        Dim wk_ToDD As String = ""
        Dim wk_kakutyo_YMD As String = ""
        Dim wk_wYear As String = ""
        Dim sr As Integer = 0
        Dim wk_cnt As Integer = 0
        Dim wk_scnt As Integer = 0
        Dim wk_cnt1 As Integer = 0
        Dim WK_FROM As Long = 0
        Dim WK_TO As Long = 0
        Dim mr() As String                                   '賃貸契約ヘッダー情報
        Dim mr1() As String                                  '家賃収入情報
        Dim mr2() As String                                   '
        Dim wk_cnt2 As Integer = 0
        Dim wk_per As Integer = 0
        Dim wk_percnt As Double = 0
        Dim wk_Sel_Part As String = ""
        Dim wk_flg As String = ""
        Dim wk_Ke_Pri As Double
        Dim wk_Nou_flg As String = ""
        Dim s_kei_date As String = ""
        Dim WK_NYU As Double                                 '入金額
        Dim WK_SYU As Double                                 '出金額
        Dim S_WK_NYU As Double = 0
        Dim S_WK_SYU As Double = 0
        Dim S_sashi As Double = 0
        Dim wk_SA As Double = 0

        wk_Memo = ""
        wk_sql = ""
        wk_Cir_Name = ""
        wk_FromYear = ""
        wk_FromMM = ""
        wk_FromDD = ""
        wk_ToYear = ""
        wk_ToMM = ""
        wk_ToDD = ""
        wk_kakutyo_YMD = ""
        wk_wYear = ""

        sr = 0
        wk_cnt = 0
        wk_scnt = 0
        wk_cnt1 = 0
        wk_cnt2 = 0
        wk_per = 0
        WK_FROM = 0
        WK_TO = 0
        wk_percnt = 0                     'パーセント計算用

        wk_Sel_Part = ""                  '項目選択
        wk_flg = ""
        wk_Ke_Pri = 0
        wk_Nou_flg = ""
        s_kei_date = ""
        WK_SYU = 0
        WK_NYU = 0
        S_WK_NYU = 0
        S_WK_SYU = 0
        S_sashi = 0
        wk_SA = 0                       '差差額


        wk_sql = "SELECT * "
        wk_sql += " FROM 賃貸契約ヘッダー情報 "
        ' Selects contracts with 契約期間TO on or after the period start and a property code inside
        ' the range. The codes are parsed with CInt and re-padded to six digits.
        wk_sql += " WHERE 契約期間TO >= '" & Ohnar_r(8) & "' AND "
        wk_sql += " 物件コード >= " & Format(CInt(Text_BukencD_F.Text), "000000") & " AND "
        wk_sql += " 物件コード <= " & Format(CInt(Text_BukencD_T.Text), "000000") & " "
        ' 更新回数 DESC puts the rows of each contract together, highest renewal count first. The loop
        ' below relies on that order to keep one row per contract.
        wk_sql += " ORDER BY 物件コード,物件区分,貸付区分,契約№,賃貸契約№,更新回数 DESC "

        ' The array from the open call is used only for the "EOF" or "ERR" check and to fix
        ' wk_cnt. Every processed row comes from DbIndxMltReadFuc inside the loop.
        mr = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, wk_sql, "賃貸契約ヘッダー情報")
        wk_cnt = mr.Length - 1
        '最終レコードであるならば
        If (mr(wk_cnt) = "EOF") Or (mr(wk_cnt) = "ERR") Then
            DataGridViewEX1.RowCount = sr
            Exit Sub
        End If
        'グリッドのクリア
        DataGridViewEX1.RowCount = sr
        wk_per = 1
        '明細に表示
        Do Until (mr(wk_cnt) = "EOF") Or (mr(wk_cnt) = "ERR")
            '----------------------------------------------------------
            wk_flg = ""

            ' Reads until a row is accepted. A row whose mr(0) equals the last accepted one is
            ' skipped, so later renewals of an accepted contract are dropped. A row rejected by
            ' the tests below does not set wk_Cir_Name, so the next older renewal is tried.
            Do Until wk_flg = "OK"
                '対象データの読込を行う。
                mr = MltRead.DbIndxMltReadFuc(DB_KBN)
                If (mr(wk_cnt) = "EOF") Or (mr(wk_cnt) = "ERR") Then
                    Exit Do
                End If
                If wk_Cir_Name <> mr(0) Then
                    '最新更新日付を超えていればSKIP

                    If mr(9) > Ohnar_r(9) Then
                        Continue Do
                    End If
                    ' If mr(13) is not "00000000", the row is kept only when mr(14) is "00000000"
                    ' or falls within the period. Rows with mr(13) = "00000000" are always kept.
                    If mr(13) <> "00000000" Then
                        If mr(14) = "00000000" Then
                            wk_Cir_Name = mr(0)
                            wk_flg = "OK"                    '解約日がゼロでない契約対象
                        Else
                            If (mr(14) >= Ohnar_r(8)) And (mr(14) <= Ohnar_r(9)) Then
                                wk_Cir_Name = mr(0)
                                wk_flg = "OK"                    '解約日がゼロでない契約対象
                            End If

                        End If
                    Else
                        wk_Cir_Name = mr(0)
                        wk_flg = "OK"                    '解約日がゼロなので対象契約
                    End If
                End If
            Loop
            If (mr(wk_cnt) = "EOF") Or (mr(wk_cnt) = "ERR") Then
                Exit Do
            End If

            ' The income query for this contract takes rows with 決算更新区分 = 0 and 入金日 within the
            ' period. mr(0) is inserted unquoted, as a number.
            wk_sql = "SELECT * "
            wk_sql += " FROM 家賃収入情報 WHERE"
            wk_sql += " 賃貸契約№ = " & mr(0) & " AND "
            wk_sql += " 決算更新区分 = 0 AND "
            wk_sql += " 入金日 >= '" & Ohnar_r(8) & "' AND "
            wk_sql += " 入金日 <= '" & Ohnar_r(9) & "'"
            wk_sql += " ORDER BY 賃貸契約№"

            mr1 = MltRead1.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, wk_sql, "家賃収入情報")
            wk_cnt1 = mr1.Length - 1

            WK_NYU = 0
            WK_SYU = 0
            wk_Memo = ""
            ' Kinds 6 and 7 add fields 18 and 19 to receipts, and kind 17 adds them to payments.
            ' Two kind-6 rows of 10000 and 0 and a kind-17 row of 3000 and 500 give receipts 10000
            ' and payments 3500. Any row with mr1(16) = 9 sets wk_Memo to "ON".
            If Not ((mr1(wk_cnt1) = "EOF") Or (mr1(wk_cnt1) = "ERR")) Then
                Do Until (mr1(wk_cnt1) = "EOF") Or (mr1(wk_cnt1) = "ERR")
                    '対象データの読込を行う。
                    mr1 = MltRead1.DbIndxMltReadFuc(DB_KBN)
                    If (mr1(wk_cnt1) = "EOF") Or (mr1(wk_cnt1) = "ERR") Then
                        Exit Do
                    End If
                    If mr1(16) = 9 Then
                        wk_Memo = "ON"
                    End If
                    If mr1(5) = 6 Or mr1(5) = 7 Then '入金
                        WK_NYU = WK_NYU + mr1(18) + mr1(19)
                    End If
                    If mr1(5) = 17 Then '出金
                        WK_SYU = WK_SYU + mr1(18) + mr1(19)
                    End If
                Loop
            End If

            ' A contract with no carried-forward amount in mr(12) and no receipts produces no grid
            ' row.
            If (mr(12) = 0) And (WK_NYU = 0) Then
                '処理なし
            Else

                sr = sr + 1
                DataGridViewEX1.RowCount = sr

                wk_sql = "SELECT * FROM 物件ヘッダー情報 WHERE "
                wk_sql += " 物件コード = " & mr(3) & " AND "
                wk_sql += " 物件区分 = " & mr(4) & " AND "
                wk_sql += " 貸付区分 = " & mr(5)

                ' The property name comes from 物件ヘッダー情報, keyed on mr(3), mr(4) and mr(5); a
                ' missing row leaves the name blank.
                mr2 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wk_sql, "物件ヘッダー情報", "")
                wk_cnt1 = mr2.Length - 1
                If (mr2(wk_cnt1) = "EOF") Or (mr2(wk_cnt1) = "ERR") Then
                    DataGridViewEX1(0, sr - 1).Value = ""
                Else
                    DataGridViewEX1(0, sr - 1).Value = mr2(3)
                End If
                DataGridViewEX1(1, sr - 1).Value = ""
                ' The kind label depends on mr(4) and mr(5): 1 and 1 give 部屋, 1 and 2 or mr(4) = 2
                ' give 駐車場, and mr(4) = 3 gives 土地. Any other pair stays blank.
                If mr(4) = 1 And mr(5) = 1 Then
                    DataGridViewEX1(1, sr - 1).Value = "部屋"
                ElseIf mr(4) = 1 And mr(5) = 2 Then
                    DataGridViewEX1(1, sr - 1).Value = "駐車場"
                ElseIf mr(4) = 2 Then
                    DataGridViewEX1(1, sr - 1).Value = "駐車場"
                ElseIf mr(4) = 3 Then
                    DataGridViewEX1(1, sr - 1).Value = "土地"
                End If

                ' The name in column 3 comes from 契約者情報, keyed on mr(2).
                wk_sql = "SELECT * FROM 契約者情報 WHERE "
                wk_sql += " 契約者№ = " & mr(2)

                mr2 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wk_sql, "契約者情報", "")
                wk_cnt1 = mr2.Length - 1
                If (mr2(wk_cnt1) = "EOF") Or (mr2(wk_cnt1) = "ERR") Then
                    DataGridViewEX1(3, sr - 1).Value = ""
                Else
                    DataGridViewEX1(3, sr - 1).Value = mr2(1)
                End If

                DataGridViewEX1(2, sr - 1).Value = Format(CDbl(mr(6)), "000000")          '契約№

                DataGridViewEX1(4, sr - 1).Value = Format(CDbl(mr(12)), "#,##0")          '前期繰越金額(賃貸契約ヘッダー)
                DataGridViewEX1(5, sr - 1).Value = Format(WK_NYU, "#,##0")               '入金額(家賃収入情報)

                ' When a field-16 = 9 income row was found and the contract's mr(14) falls within
                ' the period, the payment is the whole carried-forward amount plus receipts. The
                ' memo then shows the mr(13) date. Otherwise the payment is 0.
                If wk_Memo = "ON" Then
                    If (mr(13) <> "00000000") And (mr(14) >= Ohnar_r(8)) And (mr(14) <= Ohnar_r(9)) Then
                        DataGridViewEX1(6, sr - 1).Value = Format(CDbl(DataGridViewEX1(4, sr - 1).Value) + CDbl(DataGridViewEX1(5, sr - 1).Value), "#,##0")  '出金額(家賃収入情報)
                        ' The year is mr(13)'s four-digit year minus Wareki_Sta_yy. With
                        ' "20240315" and 2000, the memo reads "24/03/15解約".
                        wk_scnt = CInt(Mid(mr(13), 1, 4)) - Wareki_Sta_yy
                        wk_FromYear = Format(wk_scnt, "00")
                        wk_Memo = wk_FromYear & "/" & Mid(mr(13), 5, 2) & "/" & Mid(mr(13), 7, 2) & "解約"
                        DataGridViewEX1(8, sr - 1).Value = wk_Memo                     '備考
                    Else
                        DataGridViewEX1(6, sr - 1).Value = 0                 '該当データなし
                        DataGridViewEX1(8, sr - 1).Value = ""                     '備考
                    End If

                Else
                    ' Without the field-16 marker, the payment is the sum of kind-17 income rows.
                    DataGridViewEX1(6, sr - 1).Value = Format(WK_SYU, "#,##0")               '出金額(家賃収入情報)
                    DataGridViewEX1(8, sr - 1).Value = ""                     '備考
                End If
                ' Balance = carried forward + receipts - payments, read back from the formatted
                ' cells. For example, 100,000 + 20,000 - 5,000 = 115,000.
                DataGridViewEX1(7, sr - 1).Value = Format(CDbl(DataGridViewEX1(4, sr - 1).Value) + CDbl(DataGridViewEX1(5, sr - 1).Value) - CDbl(DataGridViewEX1(6, sr - 1).Value), "#,##0") '差差額

                '
                S_WK_NYU = S_WK_NYU + CDbl(DataGridViewEX1(4, sr - 1).Value)            '前期繰越金額
                ' Despite their names, S_WK_NYU totals column 4, S_WK_SYU column 5, S_sashi column
                ' 6 and wk_SA column 7.
                S_WK_SYU = S_WK_SYU + CDbl(DataGridViewEX1(5, sr - 1).Value)            '入金額
                S_sashi = S_sashi + CDbl(DataGridViewEX1(6, sr - 1).Value)            '出金額
                wk_SA = wk_SA + CDbl(DataGridViewEX1(7, sr - 1).Value)            '差差額

                ' The hidden columns keep the codes padded to six digits for the report insert.
                DataGridViewEX1(9, sr - 1).Value = Format(CLng(mr(3)), "000000")          '物件ＣＤ
                DataGridViewEX1(10, sr - 1).Value = Format(CLng(mr(2)), "000000")          '契約者№

            End If
        Loop
        '----------------------------------------------------------------------------------
        '合計表示
        If DataGridViewEX1.RowCount <> 0 Then
            'グリッドの最後に合計行の追加
            sr = sr + 1
            ' The totals row fills only the name and amount columns, so its hidden code cells stay
            ' empty.
            DataGridViewEX1.RowCount = sr
            DataGridViewEX1(3, sr - 1).Value = "　合　　計"
            DataGridViewEX1(4, sr - 1).Value = Format(S_WK_NYU, "#,##0")
            DataGridViewEX1(5, sr - 1).Value = Format(S_WK_SYU, "#,##0")
            DataGridViewEX1(6, sr - 1).Value = Format(S_sashi, "#,##0")
            DataGridViewEX1(7, sr - 1).Value = Format(wk_SA, "#,##0")
        End If

        '最終行の項目行を黄色にする
        If DataGridViewEX1.RowCount <> 0 Then
            ' The last row is the totals row, and every one of its cells is painted yellow.
            WK_FROM = DataGridViewEX1.RowCount - 1
            For wk_cnt = 0 To DataGridViewEX1.Rows(WK_FROM).Cells.Count - 1
                DataGridViewEX1.Rows(WK_FROM).Cells(wk_cnt).Style.BackColor = Color.Yellow
            Next
        End If

    End Sub
    ''' <summary>
    ''' Replaces the contents of 保证金敷金管理表 with the grid's detail rows. It returns True only after
    ''' every insert and the close succeed; each failure shows a message and returns False.
    ''' </summary>
    Private Function File_Rep_UP_Proc()
        '-----------------------------
        'レポートファイル更新
        '-----------------------------
        Dim cntck2 As Long = 0
        Dim strSQL As String = ""
        Dim wk_Maxkensuu As Long = 0
        Dim wk_UP_YMD As String = ""

        cntck2 = 0
        strSQL = ""

        ' RowCount - 2 is the index of the last detail row, which leaves out the totals row. With
        ' 3 details plus the total, RowCount is 4 and rows 0 to 2 are written.
        wk_Maxkensuu = DataGridViewEX1.RowCount - 2
        strSQL = ""

        ' All existing rows are deleted first, so the report shows only this run.
        strSQL = "DELETE FROM 保証金敷金管理表"
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", strSQL) = False Then
            MsgBox("異常発生,更新されませんでした。")
            GoTo File_Rep_UP_Proc_Exit
        End If

        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            GoTo File_Rep_UP_Proc_Out
        End If
        ' The progress bar maximum is the last row index, the same as the loop's final value.
        ToolStripProgressBar1.Maximum = wk_Maxkensuu
        ToolStripProgressBar1.Visible = True

        ' The creation date is the form's creation year minus Kei_Seiyy as two digits, then month
        ' and day, separated by "/".
        wk_UP_YMD = Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Kei_Seiyy), "00") & "/" & Format(UP_YMD_TIME.Month, "00") & "/" & Format(UP_YMD_TIME.Day, "00")

        Do Until cntck2 > wk_Maxkensuu
            '対象データの読込を行う。
            ToolStripProgressBar1.Value = cntck2
            strSQL = ""

            strSQL += "INSERT INTO 保証金敷金管理表( "
            strSQL += "会計年度,"
            strSQL += "会計期間,"
            strSQL += "物件コード,"
            strSQL += "物件名,"
            strSQL += "貸付区分,"
            strSQL += "契約№,"
            strSQL += "契約者№,"
            strSQL += "氏名,"
            strSQL += "前期繰越金額,"
            strSQL += "入金額,"
            strSQL += "出金額,"
            strSQL += "差引差額,"
            strSQL += "備考,"
            strSQL += "作成日) "
            strSQL += "VALUES("
            ' The accounting-year and period labels go through StrHanZenFunc with a length of 20,
            ' and the two period labels are joined by "～".
            strSQL += "'" & OrgFormat.StrHanZenFunc(Labe_Kaikei_YMD.Text, 20) & "',"
            strSQL += "'" & OrgFormat.StrHanZenFunc(Labe_Kaikei_ymd_F.Text, 20) & "～" & OrgFormat.StrHanZenFunc(Labe_Kaikei_ymd_T.Text, 20) & "',"
            ' Text cells have single quotes doubled before being quoted in the SQL.
            strSQL += "'" & Replace(CStr(DataGridViewEX1.Rows(cntck2).Cells(9).Value), "'", "''") & "',"
            strSQL += "'" & Replace(CStr(DataGridViewEX1.Rows(cntck2).Cells(0).Value), "'", "''") & "',"
            strSQL += "'" & Replace(CStr(DataGridViewEX1.Rows(cntck2).Cells(1).Value), "'", "''") & "',"
            strSQL += "'" & Replace(CStr(DataGridViewEX1.Rows(cntck2).Cells(2).Value), "'", "''") & "',"
            strSQL += "'" & Replace(CStr(DataGridViewEX1.Rows(cntck2).Cells(10).Value), "'", "''") & "',"
            strSQL += "'" & Replace(CStr(DataGridViewEX1.Rows(cntck2).Cells(3).Value), "'", "''") & "',"
            ' Amount cells hold "#,##0" text; CDbl turns them back into numbers, which are written
            ' unquoted.
            strSQL += CDbl(DataGridViewEX1.Rows(cntck2).Cells(4).Value) & ","
            strSQL += CDbl(DataGridViewEX1.Rows(cntck2).Cells(5).Value) & ","
            strSQL += CDbl(DataGridViewEX1.Rows(cntck2).Cells(6).Value) & ","
            strSQL += CDbl(DataGridViewEX1.Rows(cntck2).Cells(7).Value) & ","
            strSQL += "'" & Replace(CStr(DataGridViewEX1.Rows(cntck2).Cells(8).Value), "'", "''") & "',"
            strSQL += "'" & wk_UP_YMD & "')"


            ' On the first failed insert, the loop stops without calling the close below.
            If MltIO.DbIndxMltKouFuc(DB_KBN, strSQL) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(レポート出力)")
                GoTo File_Rep_UP_Proc_Out
            End If
            cntck2 = cntck2 + 1
        Loop

        ' Success depends on the close call too; only then is the progress bar hidden.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            GoTo File_Rep_UP_Proc_Out
        Else
            ToolStripProgressBar1.Visible = False
            Return True
        End If

File_Rep_UP_Proc_Out:

File_Rep_UP_Proc_Exit:
        ' Both labels lead here, so every failure path returns False.
        Return False

    End Function

End Class
