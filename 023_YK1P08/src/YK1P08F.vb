' Builds an arrears list for rental contracts. The user enters an era year and month, and the form
' lists each contract grouping whose scheduled amounts up to that month exceed the amounts paid;
' the list can then be printed or shown in a Crystal Reports viewer. Load reads connection and era
' settings from the ini file and the control records from the database. Leaving the month box
' fills the grid and sets Grd_Dsp_No, which the confirm box requires before File_Rep_UP_Proc
' copies the grid rows into the report table that the report file reads.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports GaidoDsp

Public Class YK1P08F
    '2008/2/3追加
    Dim SysErrRog As New GarneNo.ClassErrRog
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
    Dim GaidoSet As New GaidoDsp.GaidoSetProc
    ''' <summary>
    ''' Database connection values read in Load; every database call in this form passes DB_KBN, and
    ''' most also pass DB_SET.
    ''' </summary>
    Dim DB_KBN As String          'データベース接続先
    Dim DB_SET As String          'データベース名称
    ''' <summary>
    ''' REP_SET is given to the report as its database name, and ODBC_NM is given as its server
    ''' name, when the report's logon info is set.
    ''' </summary>
    Dim REP_SET As String          'レポート用データベース（ＯＤＢＣ使用時はＤＳＮ＿ＮＡＭＥになる。
    '　　　　　　　　　　　　　　　ＯＬＥ使用時はデータベース名称または、[フォルダ名称ファイル名]になる。）
    Dim ODBC_NM As String          'ODBC名称
    Dim Cont_NM As String          '連結文字(ini)
    ''' <summary>
    ''' Captured once, when the form is created, so the creation date written by File_Rep_UP_Proc is
    ''' the date the form opened, not the date of printing.
    ''' </summary>
    Dim UP_YMD_TIME As DateTime = DateTime.Now         'コントロールtableのUPDATE日付(年月日と時間）
    Dim UP_YMD As String         'コントロールtableのUPDATE日付(年月日)
    Dim UP_TIME As String         'コントロールtableのUPDATE時間(時間)
    '2008/2/3追加
    Dim Key_Up_Sw As String  'UP ｷｰ SW  2008/3/2
    Dim Key_Dwn_Sw As String  'DWN ｷｰ SW  2008/3/2
    Dim Key_F9_Sw As String  'F9 ｷｰ SW     2008/03/08
    '前月前年の各情報（システムコントロールより)
    Dim Ohnar_r() As String
    Dim SysCon_r() As String
    '参照するテーブルアクセスパス
    Dim Grd_Dsp_No As String       'データグリッドの表示処理フラグ(99=処理OK)
    Dim Kei_Seiyy As Integer                ' 税計算開始年
    Dim INI_FILE As String = "COMMON.INI"
    Dim PG_ID As String = "YK1P08"
    Dim PG_NAME As String = "滞納一覧表"
    ''' <summary>
    ''' Era label for the status bar, built in Load as Wareki_NM plus a two-digit era year, e.g.
    ''' current year 2024 with an offset of 2000 gives Wareki_NM &amp; "24".
    ''' </summary>
    Dim WK_Dsp_AREA As String        ' 西暦変換用
    Dim Wareki_NM As String
    ''' <summary>
    ''' Offset between the Gregorian year and the era year that the user types; it is added to
    ''' Text_YY in Yatin_Gaido_SET and subtracted from the current year in Load.
    ''' </summary>
    Dim Wareki_Sta_yy As Integer
    Dim Sys_date As Date = DateTime.Now
    '2009/07/11追加
    Dim Rep_CryRep_Dir As String       'レポートファイル作成時参照ディレクトリ
    Dim Rep_Name As String = "YK1P08P.rpt"
    ''' <summary>
    ''' Read from the ini file in Load, but Text_kaku_LostFocus overwrites it on each run: "1"
    ''' selects the on-screen viewer and "0" selects direct printing.
    ''' </summary>
    Dim Rep_Vew_Kbn As String

    'キータイプ後処理(Enterキー)
    Private Sub YK1P08F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The flags are reset first, so each flag reflects only the key that is being pressed now.
        Key_Up_Sw = ""   '2008/3/2
        Key_Dwn_Sw = ""  '2008/3/2
        Key_F9_Sw = "" '2008/03/08

        ' Inside the grid, the arrow and Enter keys keep their normal grid behaviour; only Escape
        ' is handled there.
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then  'グリッドビュー以外

            If e.KeyCode = Keys.Enter AndAlso e.Control = False Then
                ' Enter moves to the next control in tab order, and Shift+Enter moves to the
                ' previous one.
                SelectNextControl(ActiveControl, Not e.Shift, True, True, True)
            End If
            'Down_Keyの場合（2008/3/2）
            If e.KeyCode = Keys.Down AndAlso e.Control = False Then
                Key_Dwn_Sw = "ON"
                SelectNextControl(ActiveControl, Not e.Shift, True, True, True)
            End If
            'Up_Keyの場合（2008/3/2）
            If e.KeyCode = Keys.Up AndAlso e.Control = False Then
                Key_Up_Sw = "ON"
                ' The direction argument is e.Shift, so a plain Up press moves to the previous
                ' control while Down moves to the next.
                SelectNextControl(ActiveControl, e.Shift, True, True, True)
            End If

            'F9_Keyの場合2008/03/08
            If e.KeyCode = Keys.F9 Then
                Key_F9_Sw = "ON"
            End If
        End If
        ' Escape ends the application from any control, including the grid.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If
    End Sub
    Private Sub YK1P08F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled so that, after KeyDown has already moved the focus,
        ' the carriage return is not passed on to the control that now has focus.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub

    Private Sub YK1P08F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'キーイベントをフォームで受ける
        Me.KeyPreview = True
        ' Each required ini setting is checked in turn; the first empty one ends the program, and
        ' Exit Sub stops the remaining setup, including dsp_init.
        DB_KBN = Iniset.ComminiRard("DB_CAT")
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

        REP_SET = Iniset.ComminiRard("RPT_DB")
        If REP_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")
        If Rep_CryRep_Dir = "" Then
            Application.Exit()
            Exit Sub
        End If

        '2009/04/09追加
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

        ' Val of an empty or non-numeric setting gives 0, so a missing offset also ends the
        ' program here.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If

        ' Integer subtraction assigned to a string; the next line converts it back to format it
        ' with two digits.
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        ' dsp_init must run after the ini values are loaded, because its table reads use DB_KBN
        ' and DB_SET.
        Call dsp_init()

        Me.Text = PG_ID + "[" & PG_NAME & "] "

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'ステータスバー追加
        Me.ToolStripStatusLabel1.Text = WK_Dsp_AREA + Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "
    End Sub

    Private Sub Text_YY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY.Enter
        '-----------------------------------------------------------------
        ' テキストＢｏｘに入った場合の処理(ENTER処理)
        With clsNum
            ' clsNum is one shared helper that is rebound to whichever numeric box gets focus, so
            ' each Enter handler must set every option again.
            .SetText(Text_YY)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          ＥＳＣボタン：処理終了"
        ' Hides any report left in the viewer once the user goes back to change the year.
        CrystalReportViewer1.Visible = False
    End Sub

    Private Sub Text_YY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY.Leave

    End Sub

    '---------------------------------------------
    ' 月のテキストＢｏｘを入力した時の処理
    ' (テキストＢｏｘに入った場合の処理)
    '---------------------------------------------
    Private Sub Text_MM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Enter
        With clsNum
            .SetText(Text_MM)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          ＥＳＣボタン：処理終了"
    End Sub

    Private Sub Text_MM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Leave
        '------------------------------------------------------
        ' 確定キー処理
        '------------------------------------------------------

        '2008/3/2 新規追加の為無効にする 下へKey
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        '2008/3/2 挙動確認の為無効にする　上へKey
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        If Text_MM.Text = "" Then
            Exit Sub
        End If
        ' A month without a year sends focus back to the year box, because Yatin_Gaido_SET needs
        ' both values.
        If Text_YY.Text = "" Then
            Text_YY.Focus()
            Exit Sub
        End If
        '===============
        ' 月チェック
        '===============
        Dim Mm_Val As Integer
        ' NumberStyles.None accepts digits only. The string range check rejects "00" and "13";
        ' with two-digit input it works like a numeric range of 01 to 12.
        If Not Integer.TryParse(Text_MM.Text, System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, Mm_Val) _
           OrElse (Text_MM.Text < "01" Or Text_MM.Text > "12") Then
            Text_MM.Text = ""
            Text_MM.Focus()
        Else
            CrystalReportViewer1.Visible = False

            ' Grid columns are set up first, and then Yatin_Gaido_SET fills the rows and leaves
            ' RowCount at 0 when nothing qualifies.
            Call dsp_Gaido_yatin()
            Call Yatin_Gaido_SET()

            If Me.DataGridViewEX1.RowCount = 0 Then
                Grd_Dsp_No = 0
                OrgMsgBox.MsgBoxSetFunc("SYS997", "該当条件のデータは存在しません。")
                Text_MM.Focus()
            Else  'データが存在している場
                Grd_Dsp_No = 99
            End If
        End If

    End Sub

    '確認キー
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

        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　　　　　　　　　　　　　　　　　　３＋Ｅｎｔｅｒ：レポートビュー                     ＥＳＣボタン：処理終了"
        ' Clears the box on entry so that a value from an earlier run cannot trigger a report
        ' again.
        Text_kaku.Text = ""
    End Sub

    '確認キー
    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        '通常
        Dim cryRpt As New ReportDocument
        Dim crtableLogoninfo As New TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo
        '------------------------------------------------------
        '------------------------------------------------------
        If (Text_kaku.Text <> "1") And (Text_kaku.Text <> "3") Then
            CrystalReportViewer1.Visible = False
            Exit Sub
        End If

        If Text_YY.Text = "" Then
            Text_YY.Focus()
        End If
        If Text_MM.Text = "" Then
            Text_MM.Focus()
        End If

        If Grd_Dsp_No <> 99 Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' The report table must be rebuilt from the current grid before the report is loaded,
        ' because the report reads that table and not the grid.
        If File_Rep_UP_Proc() = False Then
            Text_kaku.Focus()
            Exit Sub
        End If

        If Text_kaku.Text = "3" Then
            Rep_Vew_Kbn = "1"
        Else
            Rep_Vew_Kbn = "0"
        End If
        ' Rep_Vew_Kbn is a string compared with the number 1; with Option Strict Off, the
        ' comparison converts the value.
        If Rep_Vew_Kbn = 1 Then

            CrystalReportViewer1.Visible = True

            ' Rep_CryRep_Dir is joined directly to the file name, so the ini value must end with a
            ' path separator.
            cryRpt.Load(Rep_CryRep_Dir & Rep_Name)

            'ログイン情報取得
            crtableLogoninfo = cryRpt.Database.Tables(0).LogOnInfo
            crConnectionInfo = cryRpt.Database.Tables(0).LogOnInfo.ConnectionInfo

            ' The ini-provided database and server names are written into table 0's connection
            ' info, with an empty user and password, before the logon info is applied.
            crConnectionInfo.DatabaseName = REP_SET
            crConnectionInfo.ServerName = ODBC_NM
            crConnectionInfo.UserID = ""
            crConnectionInfo.Password = ""

            cryRpt.Database.Tables(0).ApplyLogOnInfo(crtableLogoninfo)

            CrystalReportViewer1.Refresh()

            ' The previous report is taken before the viewer gets the new one, and only then
            ' closed and disposed, so the viewer never holds a disposed document.
            Dim Old_Rpt As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
            CrystalReportViewer1.ReportSource = cryRpt
            If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
            CrystalReportViewer1.Focus()

        Else
            cryRpt.Load(Rep_CryRep_Dir & Rep_Name)

            'ログイン情報取得
            crtableLogoninfo = cryRpt.Database.Tables(0).LogOnInfo
            crConnectionInfo = cryRpt.Database.Tables(0).LogOnInfo.ConnectionInfo

            crConnectionInfo.DatabaseName = REP_SET
            crConnectionInfo.ServerName = ODBC_NM
            crConnectionInfo.UserID = ""
            crConnectionInfo.Password = ""

            cryRpt.Database.Tables(0).ApplyLogOnInfo(crtableLogoninfo)

            ' Prints one copy, uncollated; 0 for both the start page and the end page asks for all
            ' pages. The document is closed right after, since no viewer keeps it.
            cryRpt.PrintToPrinter(1, False, 0, 0)
            cryRpt.Close()
            cryRpt.Dispose()

        End If

    End Sub

    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        '--------------------------------------------------------
        ' 指定されたモードで初期表示を行う
        '--------------------------------------------------------
        Call SysCon_tbl_read() ' システムコントロール情報読込

        Call Ohnar_tbl_read() ' オーナー基本情報読込(ヘッダー書込みの為必要)

        Text_YY.Text = ""
        Text_MM.Text = ""
        Text_kaku.Text = ""

        CrystalReportViewer1.Location = New Point(4, 82)
        CrystalReportViewer1.Visible = False

    End Sub

    Private Sub dsp_Gaido_yatin()
        Try
            ' Column indices 0 to 6 defined here are the same ones that Yatin_Gaido_SET writes and
            ' File_Rep_UP_Proc reads back, so the three must change together.
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "契約者№", 35, 100, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "氏名", 35, 150, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "物件名", 35, 270, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "種　類", 35, 130, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "貸付区分", 35, 130, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "契約№", 35, 100, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 6, "未入金賃料", 35, 100, "TEXT", "", "000")

            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight


            'ヘッダーの色とフォントサイズ設定
            DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            'グリッドソート出来ないようにする
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.AllowUserToDeleteRows = False

            'グリッドの行列色替え 
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 5, 0, 1, 25)
            ' The third argument differs by column (1, 2 or 0) and matches the header alignments
            ' set above; its meaning is defined by Org_Grd_Mei.
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 6, 0, 0, 25)


            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch ex As Exception
        End Try
    End Sub

    '---------------------------------------------
    '　入金予定情報読込み処理
    '---------------------------------------------
    Private Sub Yatin_Gaido_SET()

        Dim Strsql As String
        Dim Strsql2 As String

        Dim i As Integer            ' ｶｳﾝﾀｰ

        Dim Yatin_r() As String
        Dim Yatin_r2() As String
        Dim Yatin_r3() As String

        Dim Ref_KEY_Cd As String
        Dim INP_Total_Cd As String

        Dim wk_Syori_NYMD As String       ' 処理年月
        Dim Cal1_Zanyatin As Double
        Dim Syori_Nengetu As String
        Dim Grid_Row As Integer
        Dim Yatin_Sum As Double
        Dim Mst_RecCnt As Integer
        Dim Mst_RecCnt2 As Integer
        Dim Mlt_RecCnt As Integer


        Strsql = ""
        Strsql2 = ""
        wk_Syori_NYMD = ""
        Ref_KEY_Cd = ""
        INP_Total_Cd = ""
        Syori_Nengetu = ""
        Grid_Row = 0
        Mst_RecCnt2 = 0
        Mst_RecCnt = 0
        i = 0
        Yatin_Sum = 0
        Cal1_Zanyatin = 0
        Labe_MiNyuGouKei.Text = ""


        ' Turns the era year into a Gregorian year, e.g. 24 plus an offset of 2000 gives 2024.
        ' Format with "00" keeps all four digits, so month "03" gives 202403 for the query.
        Syori_Nengetu = CInt(Text_YY.Text) + Wareki_Sta_yy
        '11/04修正
        wk_Syori_NYMD = Format(CInt(Syori_Nengetu), "00") & Text_MM.Text

        ' Result columns by index: 0 契約者№, 1 物件コード, 2 物件区分, 3 貸付区分, 4 契約№, 5 税抜き金額 sum, 6 paid
        ' sum. The grouping also includes 賃貸契約№, which is not selected, so several grid rows can
        ' show the same visible keys.
        Strsql = "SELECT 契約者№, 物件コード, 物件区分, 貸付区分, 契約№, SUM(税抜き金額), SUM(入金金額) "
        Strsql = Strsql & " FROM 入金予定情報 "
        ' The month value is placed in the SQL without quotes, so 処理月 is compared as a number:
        ' every schedule up to and including the chosen month is summed.
        Strsql = Strsql & " WHERE 処理月 <= " & wk_Syori_NYMD
        ' The grouping also includes 賃貸契約№, which is not selected, so several grid rows can show
        ' the same visible keys.
        Strsql = Strsql & " GROUP BY 契約者№,物件コード,物件区分,貸付区分,契約№,賃貸契約№"
        Yatin_r = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Strsql, "入金予定情報")
        ' The position of the status marker is taken from the open result and reused for every
        ' later read, so each read must return an array of the same length.
        Mlt_RecCnt = Yatin_r.Length - 1
        If Yatin_r(Mlt_RecCnt) = "EOF" Or Yatin_r(Mlt_RecCnt) = "ERR" Then
            ' Clears the rows of an earlier search when the new one finds nothing.
            DataGridViewEX1.RowCount = 0
            Exit Sub
        End If

        DataGridViewEX1.RowCount = Grid_Row

        i = 1
        '-------------------------------------
        '　データグリッドへ表示編集
        '-------------------------------------
        Do Until (Yatin_r(Mlt_RecCnt) = "EOF" Or Yatin_r(Mlt_RecCnt) = "ERR")

            ' Rows are taken from successive read calls; the open call's array is checked only for
            ' its status marker.
            Yatin_r = MltRead.DbIndxMltReadFuc(DB_KBN)
            If Yatin_r(Mlt_RecCnt) = "EOF" Or Yatin_r(Mlt_RecCnt) = "ERR" Then
                Exit Do
            End If

            ' Both sums are padded to nine digits, so comparing the strings follows numeric order
            ' for non-negative amounts that fit in nine digits, e.g. "000050000" > "000030000"
            ' keeps a row with 20,000 unpaid. Fully paid groupings are skipped.
            If Format(CInt(Yatin_r(5)), "000000000") > Format(CInt(Yatin_r(6)), "000000000") Then
                ' The grid grows one row at a time, and Grid_Row - 1 is the index of the row being
                ' filled.
                Grid_Row = Grid_Row + 1
                DataGridViewEX1.RowCount = Grid_Row

                '物件ヘッダー情報を取得する為のＳＴＭCreate
                Strsql2 = "SELECT * FROM 物件ヘッダー情報 WHERE "
                Strsql2 = Strsql2 & " 物件コード = " & Yatin_r(1) & " AND "
                Strsql2 = Strsql2 & " 物件区分 = " & Yatin_r(2) & " AND "
                Strsql2 = Strsql2 & " 貸付区分 = " & Yatin_r(3)

                ' Property details are looked up by the three key columns of the current grouping.
                Yatin_r2 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Strsql2, "物件ヘッダー情報", "物件ヘッダー情報")
                Mst_RecCnt2 = Yatin_r2.Length - 1
                If Yatin_r2(Mst_RecCnt2) <> "EOF" And Yatin_r2(Mst_RecCnt2) <> "ERR" Then
                    DataGridViewEX1.Item(2, Grid_Row - 1).Value = Yatin_r2(3)           '物件名
                    DataGridViewEX1.Item(4, Grid_Row - 1).Value = ""       '貸付区分
                    ' The 貸付区分 text comes from fields 1 and 2 of the property header: (1,1) gives
                    ' 部屋, (1,2) or 2 in field 1 gives 駐車場, 3 gives 土地, and any other value leaves
                    ' it blank.
                    If Yatin_r2(1) = 1 And Yatin_r2(2) = 1 Then
                        DataGridViewEX1.Item(4, Grid_Row - 1).Value = "部屋"
                    ElseIf Yatin_r2(1) = 1 And Yatin_r2(2) = 2 Then
                        DataGridViewEX1.Item(4, Grid_Row - 1).Value = "駐車場"
                    ElseIf Yatin_r2(1) = 2 Then
                        DataGridViewEX1.Item(4, Grid_Row - 1).Value = "駐車場"
                    ElseIf Yatin_r2(1) = 3 Then
                        DataGridViewEX1.Item(4, Grid_Row - 1).Value = "土地"
                    End If

                    DataGridViewEX1.Item(3, Grid_Row - 1).Value = ""
                    'ADD11/02

                    Select Case Yatin_r2(10)
                        Case 1
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "アパート"
                        Case 2
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "貸マンション"
                        Case 3
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "駐車場"
                        Case 4
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "貸農園"
                        Case 5
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "貸地"
                        Case 6
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "貸店舗"
                        Case 7
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "貸事務所"
                        Case 8
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "貸家"
                        Case 9
                            DataGridViewEX1.Item(3, Grid_Row - 1).Value = "貸間"
                    End Select

                Else
                    ' A missing or failed property lookup ends the whole listing; the row just
                    ' added keeps only the cells written so far.
                    Exit Do
                End If

                DataGridViewEX1.Item(0, Grid_Row - 1).Value = Format(CLng(Yatin_r(0)), "000000")      'Keiyakusya_No
                DataGridViewEX1.Item(5, Grid_Row - 1).Value = Format(CLng(Yatin_r(4)), "000000")      'keiyaku_No

                Strsql2 = "SELECT * FROM 契約者情報 WHERE "
                Strsql2 = Strsql2 & " 契約者№ = " & Yatin_r(0)

                ' A missing contractor record leaves the name blank, and the row is still listed.
                Yatin_r3 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Strsql2, "契約者情報", "")
                Mst_RecCnt2 = Yatin_r3.Length - 1
                If Yatin_r3(Mst_RecCnt2) <> "EOF" And Yatin_r3(Mst_RecCnt2) <> "ERR" Then
                    DataGridViewEX1.Item(1, Grid_Row - 1).Value = Yatin_r3(1)      '氏名
                Else
                    DataGridViewEX1.Item(1, Grid_Row - 1).Value = ""      '氏名
                End If

                ' The unpaid amount is scheduled minus paid, e.g. 50000 - 30000 = 20000, shown as
                ' "20,000"; the running total label is updated with each row.
                Cal1_Zanyatin = Yatin_r(5) - Yatin_r(6)
                Yatin_Sum = Yatin_Sum + Cal1_Zanyatin
                DataGridViewEX1.Item(6, Grid_Row - 1).Value = Format(Cal1_Zanyatin, "#,##0")
                Labe_MiNyuGouKei.Text = Format(Yatin_Sum, "#,##0")

            End If
        Loop
    End Sub


    '---------------------------------------------
    ' オーナー基本情報よりコントロールデータを取得
    '---------------------------------------------
    Private Sub Ohnar_tbl_read()
        Dim Strsql As String
        Dim MST_RecCNT As Integer

        '-----------------------------------------
        ' コントロールＴＢＬ リード準備
        Strsql = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

        ' コントロールTBL アクセス
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Strsql, "オーナー基本情報", "オーナー基本情報は存在しません。")

        MST_RecCNT = Ohnar_r.Length - 1
        If Ohnar_r(MST_RecCNT) = "EOF" Or Ohnar_r(MST_RecCNT) = "ERR" Then
            '共通サブルーチンでエラーメッセを出すのでここはプログラム終了のみとする
            Application.Exit()
        End If

    End Sub

    '---------------------------------------------
    ' システムコントロールデータを取得
    '---------------------------------------------
    Private Sub SysCon_tbl_read()
        Dim Strsql As String
        Dim MST_RecCNT As Integer


        '-----------------------------------------
        ' コントロールＴＢＬ リード準備

        Strsql = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"

        ' コントロールTBL アクセス
        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Strsql, "システムコントロール情報", "システムコントロール情報は存在しません。")

        MST_RecCNT = SysCon_r.Length - 1
        If SysCon_r(MST_RecCNT) = "EOF" Or SysCon_r(MST_RecCNT) = "ERR" Then
            '共通サブルーチンでエラーメッセを出すのでここはプログラム終了のみとする
            Application.Exit()
            Exit Sub
        End If

        ' Fields 17 and 18 of the control record give the label used in the report title and the
        ' year offset used for the creation date.
        Labe_NyuRekiNM.Text = SysCon_r(17)    '入金履歴入力名
        Kei_Seiyy = SysCon_r(18)     ' 税計算開始年

    End Sub

    ''' <summary>
    ''' Returns True only after the report table has been emptied, refilled with every grid row, and
    ''' its connection closed; the caller treats any False as a failure and returns focus to the
    ''' confirm box.
    ''' </summary>
    Private Function File_Rep_UP_Proc()

        Dim View_Md As String
        Dim i As Long
        Dim grid_Cnt As Long
        Dim Ins_Strsql As String
        Dim Strsql As String
        Dim Nengetu As String
        Dim Denki_Date As String


        i = 0

        grid_Cnt = 0
        Ins_Strsql = ""
        Strsql = ""
        Nengetu = ""
        Denki_Date = ""
        View_Md = ""

        ' Last row index; the loop below runs from 0 to this value inclusive, so it covers every
        ' row. The caller guarantees at least one row through Grd_Dsp_No.
        grid_Cnt = DataGridViewEX1.RowCount - 1

        Strsql = ""
        ' The report table is fully cleared each time, so it only ever holds the rows of the
        ' latest run.
        Strsql = "DELETE FROM 滞納一覧表"
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", Strsql) = False Then
            MsgBox("異常発生,更新されませんでした。")
            Return False
        End If

        ' The batch connection is opened once and reused for every INSERT, then closed at the end.
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            Return False
        End If

        'プログレスバーの変更 
        ToolStripProgressBar1.Maximum = grid_Cnt
        ToolStripProgressBar1.Visible = True

        '------------------------------------
        '   設定した回数ループさせる
        ' 　その間に登録を行う
        '------------------------------------

        Nengetu = Labe_NyuRekiNM.Text & Text_YY.Text & "年" & Text_MM.Text & "月分家賃現在"

        ' Creation date as era year/month/day: year 2024 with Kei_Seiyy 2000 on 15 March gives
        ' "24/03/15".
        Denki_Date = Format(CInt(CDbl(Format(UP_YMD_TIME.Year, "0000")) - Kei_Seiyy), "00") & "/" _
                 & Format(UP_YMD_TIME.Month, "00") & "/" _
                 & Format(UP_YMD_TIME.Day, "00")

        For i = 0 To grid_Cnt Step 1
            ToolStripProgressBar1.Value = i

            '----------------------------------
            ' ＳＴＭの作成
            Ins_Strsql = ""
            Ins_Strsql = "INSERT INTO 滞納一覧表( "
            Ins_Strsql = Ins_Strsql & "年度,"
            Ins_Strsql = Ins_Strsql & "契約者№,"
            Ins_Strsql = Ins_Strsql & "氏名,"
            Ins_Strsql = Ins_Strsql & "物件名,"
            Ins_Strsql = Ins_Strsql & "種類,"
            Ins_Strsql = Ins_Strsql & "貸付区分,"
            Ins_Strsql = Ins_Strsql & "契約№,"
            Ins_Strsql = Ins_Strsql & "未入金賃料,"
            Ins_Strsql = Ins_Strsql & "作成日) "
            Ins_Strsql = Ins_Strsql & "VALUES("
            ' Text values are enclosed in single quotes, with any quote inside doubled, so that
            ' names containing an apostrophe still form valid SQL.
            Ins_Strsql = Ins_Strsql & "'" & OrgFormat.StrHanZenFunc(Nengetu, 20) & "',"
            Ins_Strsql = Ins_Strsql & "'" & Format(CLng(DataGridViewEX1.Rows(i).Cells(0).Value), "000000") & "',"
            Ins_Strsql = Ins_Strsql & "'" & Replace(CStr(DataGridViewEX1.Rows(i).Cells(1).Value), "'", "''") & "',"
            Ins_Strsql = Ins_Strsql & "'" & Replace(CStr(DataGridViewEX1.Rows(i).Cells(2).Value), "'", "''") & "',"
            Ins_Strsql = Ins_Strsql & "'" & Replace(CStr(DataGridViewEX1.Rows(i).Cells(3).Value), "'", "''") & "',"
            Ins_Strsql = Ins_Strsql & "'" & Replace(CStr(DataGridViewEX1.Rows(i).Cells(4).Value), "'", "''") & "',"
            Ins_Strsql = Ins_Strsql & "'" & Format(CLng(DataGridViewEX1.Rows(i).Cells(5).Value), "000000") & "',"
            ' The unpaid cell holds text such as "20,000"; CDbl reads it back as 20000 and writes
            ' it as a bare number.
            Ins_Strsql = Ins_Strsql & CDbl(DataGridViewEX1.Rows(i).Cells(6).Value) & ","
            Ins_Strsql = Ins_Strsql & "'" & Denki_Date & "')"

            ' If one INSERT fails, the procedure returns at once, leaving the rows inserted so far
            ' and the batch connection as they are.
            If MltIO.DbIndxMltKouFuc(DB_KBN, Ins_Strsql) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(レポート出力)")
                ToolStripProgressBar1.Visible = False
                Return False
            End If
        Next

        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If

        'プログレスバーの非表示 
        ToolStripProgressBar1.Visible = False
        Return True

    End Function
End Class
