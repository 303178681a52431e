' A Windows Forms screen that rebuilds a report table from rent-income rows for a range of
' property codes and then previews or prints it with Crystal Reports. On load it reads its
' settings from the INI file and exits if any is missing; dsp_init then reads the system-control
' and owner records to show the accounting period. The two code fields open an F9 lookup grid
' whose chosen row fills the field. Typing 1 or 3 in the confirm field and leaving it runs
' File_Rep_UP_Proc, which empties the table, walks the rent rows in key order and calls
' File_Rep_sql_Proc at each contract break to insert one summary row. The two procedures share the
' Sv_* break keys, the SUM_Kin* totals, Gyo_Cnt, BRK_KASI_SW and Seisan_Kbn through form fields
' rather than parameters.
Imports GarneNo

Public Class YK1P11F

    '//ＤＢ名
    Dim DB_KBN As String
    Dim DB_SET As String
    Dim REP_SET As String
    Dim ODBC_NM As String
    Dim Cont_NM As String
    Dim UP_YMD_TIME As Date = Now
    Dim UP_YMD As String
    Dim UP_TIME As String


    ''' <summary>
    ''' Row buffers filled by the read helpers; in each one, the last element is checked for "EOF"
    ''' or "ERR" before any field is trusted.
    ''' </summary>
    Dim Ohnar_r() As String
    Dim SysCon_r() As String
    Dim read_YatNyu() As String
    Dim read_BUK() As String
    Dim read_TIH() As String
    Dim read_KEY() As String
    Dim read_BTD1() As String
    ''' <summary>
    ''' Holds "" when no lookup grid is active, or 31 or 32 to say whether the grid feeds the From
    ''' or the To code field. The value is stored as text.
    ''' </summary>
    Dim Grd_Dsp_No As String

    ''' <summary>
    ''' Taken from system-control field 18 and subtracted from a four-digit year to give the
    ''' two-digit era year shown on labels and in the report.
    ''' </summary>
    Dim Kei_Seiyy As Integer
    ''' <summary>
    ''' Set to "ON" by the form KeyDown handler, which runs first because KeyPreview is on. The
    ''' Leave handlers check these flags to skip their defaulting and range checks when focus moved
    ''' by arrow key or F9. Every key press clears them again.
    ''' </summary>
    Dim Key_Up_Sw As String
    Dim Key_Dwn_Sw As String
    Dim Key_F9_Sw As String

    Dim SysErrRog As New ClassErrRog
    Dim Iniset As New ClassIni
    Dim clsNomal As New ClassChraTxt
    Dim clsNum As New ClassNumTxt
    Dim claComb As New ClassComboTxt
    Dim MstRead As New ClassDbIndxMSTRead
    Dim MltRead As New ClassDbIndxMltRade
    Dim MstIO As New ClassDbIndxMSTKou
    Dim MltIO As New ClassDbIndxMltKou
    Dim OrgFormat As New ClassFormat
    Dim OrgMsgBox As New ClassMsgBox
    Dim DspYMDHMS As New ClassDspDateTime
    Dim DspGridSet As New ClassOrgGridSet
    Dim GaidoSet As New GaidoDsp.GaidoSetProc

    Dim INI_FILE As String = "COMMON.INI"
    Dim PG_ID As String = "YK1P11"
    Dim PG_NAME As String = "不動産取得収入内訳表"


    Dim Wareki_NM As String

    Dim Wareki_Sta_yy As Integer
    ''' <summary>
    ''' Status-bar prefix: the era name plus the two-digit era year of the current date.
    ''' </summary>
    Dim WK_Dsp_AREA As String


    Dim Sys_date As Date = Now

    Dim Rep_CryRep_Dir As String
    Dim Rep_Name As String = "YK1P11P.rpt"
    ''' <summary>
    ''' Starts as the PRNVEW INI value, but Text_kaku_LostFocus overwrites it on every run with 1
    ''' for preview or 0 for print.
    ''' </summary>
    Dim Rep_Vew_Kbn As String


    ''' <summary>
    ''' Running totals for the current contract group. File_Rep_UP_Proc resets them at each break
    ''' and File_Rep_sql_Proc writes them as the amount columns; SUM_Kin7 is also adjusted there
    ''' before the insert.
    ''' </summary>
    Dim SUM_Kin1 As Double = 0
    Dim SUM_Kin2 As Double = 0
    Dim SUM_Kin3 As Double = 0
    Dim SUM_Kin4 As Double = 0
    Dim SUM_Kin5 As Double = 0
    Dim SUM_Kin6 As Double = 0
    Dim SUM_Kin7 As Double = 0
    Dim SUM_Kin8 As Double = 0

    Dim SUM_KBN As String = ""

    ''' <summary>
    ''' Key values of the group being totalled. The break test in File_Rep_UP_Proc compares the
    ''' code, lending class, contract, rental contract and renewal count. Sv_BKKB and Sv_KYAK are
    ''' only carried along for the insert and the tenant lookup.
    ''' </summary>
    Dim Sv_BKCD As String = ""
    Dim Sv_BKKB As String = ""
    Dim Sv_KASI As String = ""
    Dim Sv_KYNO As String = ""
    Dim Sv_KYAK As String = ""
    Dim Sv_TINO As String = ""
    Dim Sv_KASU As String = ""
    Dim SV_SYURUI_Nm As String = ""
    Dim SV_YOUTO_Nm As String = ""
    Dim SV_FUD_ADRRES As String = ""
    ''' <summary>
    ''' Count of groups written since the property code last changed. File_Rep_sql_Proc prints the
    ''' property address only when this is 0.
    ''' </summary>
    Dim Gyo_Cnt As Integer = 0

    ''' <summary>
    ''' "ON" when the lending class changed while the property code stayed the same. It makes the
    ''' next inserted row keep its type and usage text, and File_Rep_sql_Proc then clears it.
    ''' </summary>
    Dim BRK_KASI_SW As String = ""


    ''' <summary>
    ''' "ON" when any row in the group has field 16 equal to 9. File_Rep_sql_Proc then writes 0 in
    ''' place of the SUM_Kin7 total.
    ''' </summary>
    Dim Seisan_Kbn As String = ""


    ''' <summary>
    ''' Form-level key handling that replaces Tab-style navigation everywhere except inside the
    ''' lookup grid. Enter and Down go forward, Shift reverses direction, and Up goes backward
    ''' because e.Shift is False.
    ''' </summary>
    Private Sub YK1P11F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Key_Up_Sw = ""
        Key_Dwn_Sw = ""
        Key_F9_Sw = ""
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            If e.KeyCode = Keys.Enter AndAlso Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If

            If e.KeyCode = Keys.Down AndAlso Not e.Control Then
                Key_Dwn_Sw = "ON"
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If

            If e.KeyCode = Keys.Up AndAlso Not e.Control Then
                Key_Up_Sw = "ON"
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If

            If e.KeyCode = Keys.F9 Then
                Key_F9_Sw = "ON"
            End If

        End If

        ' Escape is checked outside the grid test, so it ends the application from any control.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Swallows the carriage-return character so the Enter already used for moving focus does not
    ''' also reach the text box.
    ''' </summary>
    Private Sub YK1P11F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = vbCr Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Loads each required INI value in turn and ends the application on the first one that is
    ''' empty or zero. Then it builds the status-bar era text and fills the screen through dsp_init.
    ''' </summary>
    Private Sub YK1P11F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '**INIファイル情報取得
        '-DB_CAT

        '使える様に
        KeyPreview = True

        DB_KBN = Iniset.ComminiRard("DB_CAT")

        '致命的なエラー時、処理終了
        If DB_KBN = "" Then
            ' Application.Exit does not stop the current method, so the Exit Sub after each Exit
            ' call is what keeps the rest of Load from running.
            Application.Exit()
            Exit Sub
        End If

        '**INIファイル情報取得
        '-DB_SET
        DB_SET = Iniset.ComminiRard("DB_SET")

        '致命的なエラー時、処理終了
        If DB_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        '**INIファイル情報取得
        '-ODBC_NM
        ODBC_NM = Iniset.ComminiRard("ODBC_NM")

        '致命的なエラー時、処理終了
        If ODBC_NM = "" Then
            Application.Exit()
            Exit Sub
        End If

        REP_SET = Iniset.ComminiRard("RPT_DB")

        '致命的なエラー時、処理終了
        If REP_SET = "" Then
            Application.Exit()
            Exit Sub
        End If

        '**INIファイル情報取得
        '-帳票用データベース格納パス(パスのみ)
        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")

        '致命的なエラー時、処理終了
        If Rep_CryRep_Dir = "" Then
            Application.Exit()
            Exit Sub
        End If


        '**INIファイル情報取得
        '-印刷先
        '"0:プレビュー,1:プリントダイレクト"
        Rep_Vew_Kbn = Iniset.ComminiRard("PRNVEW")

        '致命的なエラー時、処理終了
        If Rep_Vew_Kbn = "" Then
            Application.Exit()
            Exit Sub
        End If


        Wareki_NM = Iniset.ComminiRard("Wareki")

        '致命的なエラー時、処理終了
        If Wareki_NM = "" Then
            Application.Exit()
            Exit Sub
        End If


        '**INIファイル情報取得
        '-システム開始年度
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))

        '致命的なエラー時、処理終了
        If Wareki_Sta_yy = 0 Then
            Application.Exit()
            Exit Sub
        End If
        ' The integer difference is stored as text and formatted on the next line. For example,
        ' current year 2024 with a start year of 2018 gives "6", which becomes Wareki_NM & "06".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")


        Call dsp_init(0)

        'プログラムタイトル表示
        Me.Text = PG_ID + "[" + PG_NAME + "] "


    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Puts the era prefix in front of the helper's date-time text, dropping that text's first
        ' four characters.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA + Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) + "     "
    End Sub

    ''' <summary>
    ''' Sets up the shared numeric-input helper for this field: six digits, no sign, no decimals.
    ''' Entering the field also hides any preview so the criteria are visible.
    ''' </summary>
    Private Sub Text_BukencD_F_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Enter
        With clsNum
            .SetText(Text_BukencD_F)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　Ｅｓｃ：終了"
        CrystalReportViewer1.Visible = False
    End Sub
    Private Sub Text_BukencD_F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_F.KeyDown
        Dim SKeyMod As String = ""
        If e.KeyCode = Keys.F9 Then
            CrystalReportViewer1.Visible = False
            ' Fills the grid with the property headers whose delete date is '00000000', ordered by
            ' code and lending class. Grd_Dsp_No tells the grid handlers which field to fill; it
            ' is left empty when the lookup fails, so the grid ignores clicks.
            GaidoSet.Gaido_Set(Me.DataGridViewEX1, 3)
            SKeyMod = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            SKeyMod = SKeyMod & " ORDER BY 物件コード,貸付区分"

            If GaidoSet.Tbl_Sel_Set_3(Me.DataGridViewEX1, DB_KBN, DB_SET, SKeyMod) Then
                Grd_Dsp_No = 31
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""

                Text_BukencD_F.Focus()

            End If
        End If

    End Sub
    ''' <summary>
    ''' When left empty by Enter or Tab, the From field defaults to "000000", the lowest code. The
    ''' default is skipped when focus moved by Down or by F9.
    ''' </summary>
    Private Sub Text_BukencD_F_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_F.Leave

        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        If Key_F9_Sw = "ON" Then
            Exit Sub
        End If
        If Text_BukencD_F.Text = "" Then
            Text_BukencD_F.Text = "000000"
        End If
    End Sub

    Private Sub Text_BukencD_T_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Enter
        With clsNum
            .SetText(Text_BukencD_T)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　Ｅｓｃ：終了"
    End Sub
    Private Sub Text_BukencD_T_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BukencD_T.KeyDown

        Dim SKeyMod As String = ""
        If e.KeyCode = Keys.F9 Then
            CrystalReportViewer1.Visible = False
            GaidoSet.Gaido_Set(Me.DataGridViewEX1, 3)
            SKeyMod = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            SKeyMod = SKeyMod & " ORDER BY 物件コード,貸付区分"

            If GaidoSet.Tbl_Sel_Set_3(Me.DataGridViewEX1, DB_KBN, DB_SET, SKeyMod) Then
                Grd_Dsp_No = 32
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""

                Text_BukencD_T.Focus()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Defaults an empty To field to "999999". It returns focus to this field when From is greater
    ''' than To; the two values are compared as text, so "000200" &gt; "000150" holds because both
    ''' have six digits.
    ''' </summary>
    Private Sub Text_BukencD_T_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukencD_T.Leave

        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        If Key_F9_Sw = "ON" Then
            Exit Sub
        End If

        If Text_BukencD_T.Text = "" Then
            Text_BukencD_T.Text = "999999"
        End If

        If Text_BukencD_F.Text > Text_BukencD_T.Text Then
            Text_BukencD_T.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Confirm field: one digit, cleared on each entry so that leaving it acts only on a freshly
    ''' typed 1 or 3.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　　　　　　　３＋Ｅｎｔｅｒ：レポートプレビュー　　　　　　　　　　　　　　　　　Ｅｓｃ：終了"
        Text_kaku.Text = ""
        CrystalReportViewer1.Visible = False
    End Sub

    ''' <summary>
    ''' Runs the report when the confirm field holds 1 (print) or 3 (preview). It fills in default
    ''' codes, rejects a reversed range, rebuilds the report table through File_Rep_UP_Proc, and
    ''' then points the report's first table at the report database before showing or printing it.
    ''' </summary>
    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        Dim oRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim tableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfo

        Dim ConinfoInf As New CrystalDecisions.Shared.ConnectionInfo

        'プレビュー・印刷区分チェック

        If Text_kaku.Text = "1" Or Text_kaku.Text = "3" Then

        Else
            CrystalReportViewer1.Visible = False
            Exit Sub
        End If

        ' The same defaults as the Leave handlers are applied here, because those handlers skip
        ' them after arrow or F9 moves.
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

        'チェックの結果、エラーがあればカーソルを１項目目へ移動
        If File_Rep_UP_Proc() = False Then
            ' Any failure while rebuilding the table sends the user back to the first criteria
            ' field, and no report is loaded.
            Text_BukencD_F.Focus()
            Exit Sub
        End If

        If Text_kaku.Text = "3" Then
            Rep_Vew_Kbn = 1
        Else
            Rep_Vew_Kbn = 0
        End If

        If CDbl(Rep_Vew_Kbn) = 1 Then   'プレビュー

            'プレビュー
            CrystalReportViewer1.Visible = True
            'レポートファイルの指定
            oRpt.Load(Rep_CryRep_Dir + Rep_Name)

            'ｵﾝﾗｲﾝ変更
            tableLogonInfos = oRpt.Database.Tables(0).LogOnInfo

            ' Rep_CryRep_Dir is joined to the file name without a separator, so the INI path must
            ' end with one. The logon data directs table 0 to database REP_SET under server name
            ' ODBC_NM with empty credentials.
            ConinfoInf = oRpt.Database.Tables(0).LogOnInfo.ConnectionInfo
            ConinfoInf.DatabaseName = REP_SET
            ConinfoInf.ServerName = ODBC_NM
            ConinfoInf.UserID = ""
            ConinfoInf.Password = ""

            oRpt.Database.Tables(0).ApplyLogOnInfo(tableLogonInfos)


            CrystalReportViewer1.Refresh()
            ' The previous report is captured before it is replaced and is closed only after the
            ' viewer has the new one, so the viewer never holds a disposed document.
            Dim Old_Rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            CrystalReportViewer1.ReportSource = oRpt
            If Old_Rpt IsNot Nothing Then Old_Rpt.Close() : Old_Rpt.Dispose()
            CrystalReportViewer1.Focus()

        Else                         'プリントダイレクト

            'レポートファイルの指定
            oRpt.Load(Rep_CryRep_Dir + Rep_Name)

            'ｵﾝﾗｲﾝ変更
            tableLogonInfos = oRpt.Database.Tables(0).LogOnInfo

            ConinfoInf = oRpt.Database.Tables(0).LogOnInfo.ConnectionInfo
            ConinfoInf.DatabaseName = REP_SET
            ConinfoInf.ServerName = ODBC_NM
            ConinfoInf.UserID = ""
            ConinfoInf.Password = ""

            oRpt.Database.Tables(0).ApplyLogOnInfo(tableLogonInfos)


            ' Prints one copy without collation; start and end page 0 print all pages. The
            ' document is then closed because no viewer holds it.
            oRpt.PrintToPrinter(1, False, 0, 0)
            oRpt.Close()
            oRpt.Dispose()

        End If


    End Sub

    ''' <summary>
    ''' Copies column 0 of the clicked row into the field chosen by Grd_Dsp_No and moves on to the
    ''' next input. Header clicks, with RowIndex -1, are ignored.
    ''' </summary>
    Private Sub DataGridViewEX1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick

        ' This empty check must come before the comparisons with 31 and 32, because those convert
        ' the text to a number and an empty string would fail to convert.
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If

        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Dim Ln_Wk As Long

        Ln_Wk = e.RowIndex


        If Grd_Dsp_No = 31 Then
            Text_BukencD_F.Text = DataGridViewEX1.Rows(Ln_Wk).Cells(0).Value()
            Text_BukencD_T.Focus()
        End If
        If Grd_Dsp_No = 32 Then
            Text_BukencD_T.Text = DataGridViewEX1.Rows(Ln_Wk).Cells(0).Value()
            Text_kaku.Focus()
        End If

    End Sub
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter
        Labe_Memo.Text = "行を選択して下さい。　　　Ｆ９：行選択                                      Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' F9 takes the current row exactly as a click does. Enter or Tab returns to the field that
    ''' opened the grid without changing its value.
    ''' </summary>
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown

        Dim Gwk_Ln As Long
        Dim Ln_Wk As Long
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If
        If e.KeyCode = Keys.F9 Then

            Gwk_Ln = DataGridViewEX1.CurrentCell.RowIndex

            Ln_Wk = Gwk_Ln

            If Grd_Dsp_No = 31 Then
                Text_BukencD_F.Text = DataGridViewEX1.Rows(Ln_Wk).Cells(0).Value()
                Text_BukencD_T.Focus()
            End If

            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Text = DataGridViewEX1.Rows(Ln_Wk).Cells(0).Value()
                Text_kaku.Focus()
            End If

        End If

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then

            If Grd_Dsp_No = 31 Then
                Text_BukencD_F.Focus()
            End If
            If Grd_Dsp_No = 32 Then
                Text_BukencD_T.Focus()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Reads system control before the owner record, because the owner read uses Kei_Seiyy set by
    ''' SysCon_tbl_read. It then shows the accounting year and period and clears the input fields.
    ''' ini_Md is not used in the body.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)

        Dim wMonth_F As String = ""
        Dim wDay_F As String = ""

        Dim wMonth_T As String = ""
        Dim wDay_T As String = ""

        Dim wYYYY_F As String = ""
        Dim wYYYY_T As String = ""
        SysCon_tbl_read()
        ' The read helpers call Application.Exit on failure, but that does not halt this method,
        ' so the status is checked again here before any field is used.
        If SysCon_r(SysCon_r.Length - 1) = "EOF" Or SysCon_r(SysCon_r.Length - 1) = "ERR" Then
            Exit Sub
        End If
        Ohnar_tbl_read()
        If Ohnar_r(Ohnar_r.Length - 1) = "EOF" Or Ohnar_r(Ohnar_r.Length - 1) = "ERR" Then
            Exit Sub
        End If

        ' Owner field 7 is a four-digit year. For example, 2024 with Kei_Seiyy 2018 shows
        ' SysCon_r(17) & "06年".
        Labe_Kaikei_YMD.Text = SysCon_r(17) & Format(Ohnar_r(7) - Kei_Seiyy, "00") & "年"

        ' Owner fields 8 and 9 are eight-character dates, year then month then day; "20240101"
        ' splits into "2024", "01" and "01". The same two fields bound the payment dates in
        ' File_Rep_UP_Proc.
        wYYYY_F = Mid(Ohnar_r(8), 1, 4)
        wMonth_F = Mid(Ohnar_r(8), 5, 2)
        wDay_F = Mid(Ohnar_r(8), 7, 2)

        wYYYY_T = Mid(Ohnar_r(9), 1, 4)
        wMonth_T = Mid(Ohnar_r(9), 5, 2)
        wDay_T = Mid(Ohnar_r(9), 7, 2)

        wYYYY_F = Format(CInt(wYYYY_F) - Kei_Seiyy, "00")
        wYYYY_T = Format(CInt(wYYYY_T) - Kei_Seiyy, "00")

        Labe_Kaikei_ymd_F.Text = Wareki_NM & wYYYY_F & "年" & wMonth_F & "月" & wDay_F & "日"
        Labe_Kaikei_ymd_T.Text = Wareki_NM & wYYYY_T & "年" & wMonth_T & "月" & wDay_T & "日"

        Text_BukencD_F.Text = ""

        Text_BukencD_T.Text = ""

        Text_kaku.Text = ""


        CrystalReportViewer1.Location = New System.Drawing.Point(4, 136)

        CrystalReportViewer1.Visible = False


    End Sub
    Private Sub Ohnar_tbl_read()

        Dim wMAX_CNT As Integer

        Dim DB_MSTSEL As String

        ' Only one owner record is read, the one with key 1. The read helper receives the table
        ' name and a not-found message.
        DB_MSTSEL = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, DB_MSTSEL, "オーナー基本情報", "オーナー基本情報は存在しません。")

        wMAX_CNT = Ohnar_r.Length - 1

        If Ohnar_r(wMAX_CNT) = "EOF" Or Ohnar_r(wMAX_CNT) = "ERR" Then

            Application.Exit()

            Exit Sub
        Else


        End If

    End Sub

    Private Sub SysCon_tbl_read()

        Dim wMAX_CNT As Integer

        Dim DB_MSTSEL As String

        DB_MSTSEL = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"

        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, DB_MSTSEL, "システムコントロール情報", "システムコントロール情報は存在しません。")

        wMAX_CNT = SysCon_r.Length - 1

        If SysCon_r(wMAX_CNT) = "EOF" Or SysCon_r(wMAX_CNT) = "ERR" Then

            Application.Exit()
            Exit Sub
        Else

            ' Kei_Seiyy is set only when the read succeeds; on failure it stays 0 and the
            ' application is asked to exit.
            Kei_Seiyy = SysCon_r(18)

        End If

    End Sub


    ''' <summary>
    ''' Rebuilds the report table. It deletes every row, opens a multi-statement connection on
    ''' RPT_DB, then reads rent-income rows in the selected code range and owner date range, grouped
    ''' by sorting. Each time the group key changes and once at end of data, File_Rep_sql_Proc
    ''' inserts the finished group. It returns True only after a successful close.
    ''' </summary>
    Private Function File_Rep_UP_Proc()

        Dim wSql_str As String = ""
        Dim wWhere As String = ""
        Dim wOrder As String = ""
        Dim write_Sql As String = ""
        Dim w_set_sql As String = ""
        Dim idx As Integer = 0
        Dim w_r() As String
        Dim Rec_ary(9) As String
        Dim Sum_Kin8 As Double = 0
        Dim wKei As Double = 0
        Dim w_cbf As String = ""
        Dim w_subsql As String = ""
        Dim w_subr() As String
        Dim w_cbf2 As String = ""
        Dim w_GCnt As Integer = 0
        Dim w_BMAXCNT As Integer = 0
        Dim w_cbf3 As String = ""
        Dim w_cbf4 As String = ""
        Dim w_GyoCnt As Long = 0
        Dim w_Keycbf As String = ""
        Dim RecCnt As Integer = 0


        'DELETE 処理
        wSql_str = "DELETE FROM 不動産取得収入内訳表"

        ' The delete runs through the single-statement helper before the connection used for the
        ' inserts is opened.
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", wSql_str) Then
        Else
            MsgBox("異常発生,更新されませんでした。")
            GoTo FIL_END_PROC
        End If

        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") Then
        Else
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            GoTo FIL_END_PROC
        End If

        wSql_str = "SELECT * FROM 家賃収入情報 WHERE "

        ' Val turns blank or non-numeric text into 0, so the codes go into the SQL as plain
        ' numbers without quotes.
        wSql_str = wSql_str & " 物件コード >= " & Val(Text_BukencD_F.Text) & " AND "
        wSql_str = wSql_str & " 物件コード <= " & Val(Text_BukencD_T.Text) & " AND "

        wSql_str = wSql_str & " 入金日 >= '" & Ohnar_r(8) & "' AND "
        wSql_str = wSql_str & " 入金日 <= '" & Ohnar_r(9) & "' "

        ' The sort order keeps all rows of one contract group together; the control-break logic
        ' below depends on that.
        wSql_str = wSql_str & " ORDER BY 物件コード,貸付区分,契約№,賃貸契約№,更新回数,処理月,集計区分"


        ' The open call returns an array whose last element is "EOF", "ERR" or, as used for the
        ' progress bar maximum, the row count.
        read_YatNyu = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, wSql_str, "家賃収入情報")

        ' This status index is taken from the open result and reused for every later read, so each
        ' read is expected to return an array of the same length.
        w_BMAXCNT = read_YatNyu.Length - 1

        If read_YatNyu(w_BMAXCNT) = "EOF" Or read_YatNyu(w_BMAXCNT) = "ERR" Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "該当条件のデータは存在しません。")
            GoTo FIL_END_PROC
        End If

        ToolStripProgressBar1.Maximum = CLng(read_YatNyu(w_BMAXCNT))

        ToolStripProgressBar1.Visible = True

        While Not (read_YatNyu(w_BMAXCNT) = "EOF" Or read_YatNyu(w_BMAXCNT) = "ERR")

            ' Each call returns the next row. The loop condition sees the new status only on the
            ' next pass, which is why EOF is also handled inside the loop.
            read_YatNyu = MltRead.DbIndxMltReadFuc(DB_KBN)

            If read_YatNyu(w_BMAXCNT) = "ERR" Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,読込できませんでした。(家賃収入情報)")
                GoTo FIL_END_PROC
            End If

            ' The read that returns EOF comes after the last row, so the final group is
            ' written here. Without this step the last contract would be missing from the report.
            If read_YatNyu(w_BMAXCNT) = "EOF" Or read_YatNyu(w_BMAXCNT) = "ERR" Then

                If File_Rep_sql_Proc() = False Then
                    Return False   ' the failed insert has already rolled back and closed MltIO
                End If

                Exit While
            End If


            w_GyoCnt = w_GyoCnt + 1



            ' On the first row, the group keys and totals are seeded from it, so no break is
            ' triggered.
            If w_GyoCnt = 1 Then
                Sv_BKCD = read_YatNyu(7)
                Sv_BKKB = read_YatNyu(8)
                Sv_KASI = read_YatNyu(9)
                Sv_KYNO = read_YatNyu(10)
                Sv_TINO = read_YatNyu(1)
                Sv_KASU = read_YatNyu(2)
                Sv_KYAK = read_YatNyu(6)
                w_cbf = Mid(read_YatNyu(4), 1, 6)

                SUM_KBN = read_YatNyu(21)

                SUM_Kin1 = 0
                SUM_Kin2 = 0
                SUM_Kin3 = 0
                SUM_Kin4 = 0
                SUM_Kin5 = 0
                SUM_Kin6 = 0
                SUM_Kin7 = 0
                RecCnt = 1

                Seisan_Kbn = ""
                Gyo_Cnt = 0
                BRK_KASI_SW = ""
            End If

            ' The break compares five keys: property code, lending class, contract, rental
            ' contract and renewal count. The finished group is written before its keys are
            ' replaced by the new row's.
            If Sv_BKCD <> read_YatNyu(7) Or Sv_KASI <> read_YatNyu(9) Or Sv_KYNO <> read_YatNyu(10) _
            Or Sv_TINO <> read_YatNyu(1) Or Sv_KASU <> read_YatNyu(2) Then

                If File_Rep_sql_Proc() = False Then
                    Return False   ' the failed insert has already rolled back and closed MltIO
                End If

                ' Gyo_Cnt counts groups within one property code and restarts at 0 when the code
                ' changes. A lending-class change under the same code sets BRK_KASI_SW so the next
                ' row keeps its type and usage text.
                Gyo_Cnt = Gyo_Cnt + 1
                If Sv_BKCD <> read_YatNyu(7) Then
                    Gyo_Cnt = 0
                    BRK_KASI_SW = ""
                Else
                    If Sv_KASI <> read_YatNyu(9) Then
                        BRK_KASI_SW = "ON"
                    End If
                End If

                Sv_BKCD = read_YatNyu(7)
                Sv_BKKB = read_YatNyu(8)
                Sv_KASI = read_YatNyu(9)
                Sv_KYNO = read_YatNyu(10)
                Sv_TINO = read_YatNyu(1)
                Sv_KASU = read_YatNyu(2)
                Sv_KYAK = read_YatNyu(6)
                w_cbf = Mid(read_YatNyu(4), 1, 6)

                SUM_KBN = read_YatNyu(21)

                SUM_Kin1 = 0
                SUM_Kin2 = 0
                SUM_Kin3 = 0
                SUM_Kin4 = 0
                SUM_Kin5 = 0
                SUM_Kin6 = 0
                SUM_Kin7 = 0
                RecCnt = 1

                Seisan_Kbn = ""

            End If


            SUM_KBN = read_YatNyu(21)
            '売上金額
            If read_YatNyu(21) = 1 Then
                ' Kind 1 rows add both amount fields, 18 and 19, into SUM_Kin2.
                SUM_Kin2 = SUM_Kin2 + CDbl(read_YatNyu(18)) + CDbl(read_YatNyu(19))
            End If

            ' RecCnt counts the distinct values of the first six characters of field 4 within the
            ' group; it starts at 1 and grows on each change. For example, three rows with
            ' different prefixes and 100000 each of kind 1 give SUM_Kin2 300000, RecCnt 3 and
            ' SUM_Kin1 100000.
            If w_cbf <> Mid(read_YatNyu(4), 1, 6) Then
                w_cbf = Mid(read_YatNyu(4), 1, 6)
                RecCnt = RecCnt + 1
            End If

            SUM_Kin1 = SUM_Kin2 / RecCnt

            ' Kind 2 rows are split by field 5: 8 goes to SUM_Kin3, 16 to SUM_Kin4 and 9 to
            ' SUM_Kin5. Other field 5 values of kind 2 are not totalled.
            If read_YatNyu(21) = 2 And read_YatNyu(5) = 8 Then
                SUM_Kin3 = SUM_Kin3 + CDbl(read_YatNyu(18)) + CDbl(read_YatNyu(19))
            End If

            If read_YatNyu(21) = 2 And read_YatNyu(5) = 16 Then
                SUM_Kin4 = SUM_Kin4 + CDbl(read_YatNyu(18)) + CDbl(read_YatNyu(19))
            End If

            If read_YatNyu(21) = 2 And read_YatNyu(5) = 9 Then
                SUM_Kin5 = SUM_Kin5 + CDbl(read_YatNyu(18)) + CDbl(read_YatNyu(19))
            End If

            ' Every kind 3 row goes into SUM_Kin6. A kind 3 row with field 5 equal to 17 is also
            ' subtracted from SUM_Kin7 below.
            If read_YatNyu(21) = 3 Then
                SUM_Kin6 = SUM_Kin6 + CDbl(read_YatNyu(18)) + CDbl(read_YatNyu(19))
            End If

            ' SUM_Kin7 adds kind 4 rows whose field 5 is 6 or 7.
            If read_YatNyu(21) = 4 And (read_YatNyu(5) = 6 Or read_YatNyu(5) = 7) Then
                SUM_Kin7 = SUM_Kin7 + CDbl(read_YatNyu(18)) + CDbl(read_YatNyu(19))
            End If

            If read_YatNyu(21) = 3 And read_YatNyu(5) = 17 Then
                SUM_Kin7 = SUM_Kin7 - CDbl(read_YatNyu(18)) - CDbl(read_YatNyu(19))
            End If
            If read_YatNyu(16) = 9 Then
                Seisan_Kbn = "ON"
            End If

            '----------------------------------------------------------------
            '対象カウント

            idx = idx + 1

            ' idx counts rows processed against the maximum set from the open result's row count.
            ToolStripProgressBar1.Value = idx

        End While

        '---------------------------------------------------------------

        'データベースをクロース
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) Then
        Else
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            GoTo FIL_END_PROC
        End If

        ' The success path closes the connection above, then hides the progress bar.
        ToolStripProgressBar1.Visible = False
        Return True

FIL_END_PROC:
        ' Every failure path ends here. Close is retried until it succeeds, with a message after
        ' each failed attempt, and then False is returned.
        Do Until MltIO.DbIndxMltKouCloseFuc(DB_KBN)
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
        Loop
        Return False

    End Function

    ''' <summary>
    ''' Writes one report row for the group held in the Sv_* fields. It looks up the property
    ''' header, detail and rental-contract records and the contract party, turns their codes into
    ''' labels, formats the contract period in era years, and inserts the row with the running
    ''' totals. A missing record gives blanks or 0 for its fields instead of an error.
    ''' </summary>
    Private Function File_Rep_sql_Proc()

        '物件ヘッダー情報から住所を取得します。

        Dim wSql_str As String = ""
        Dim write_Sql As String = ""
        Dim w_BMAXCNT As Integer = 0
        Dim w_Keycbf As String = ""
        Dim wFud_Adrres As String = ""
        Dim wFud_SYUrui As String = ""
        Dim wFud_YOUTO As String = ""
        Dim wKasa_Period_F As String = ""
        Dim wKasa_Period_T As String = ""
        Dim wYYYY_F As String = ""
        Dim wMonth_F As String = ""
        Dim wDay_F As String = ""
        Dim wYYYY_T As String = ""
        Dim wMonth_T As String = ""
        Dim wDay_T As String = ""


        wSql_str = "SELECT * FROM 物件ヘッダー情報 WHERE "

        wSql_str = wSql_str & " 物件コード = " & Sv_BKCD & " AND "
        wSql_str = wSql_str & " 貸付区分 = " & Sv_KASI

        ' An empty message is passed to the read helper for this and the following lookups. A
        ' missing record is handled below by writing defaults into the returned array.
        read_BUK = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wSql_str, "物件ヘッダー情報", "")

        w_BMAXCNT = read_BUK.Length - 1

        If read_BUK(w_BMAXCNT) = "EOF" Or read_BUK(w_BMAXCNT) = "ERR" Then
            read_BUK(10) = 0
            wFud_SYUrui = ""
        Else
            wFud_SYUrui = ""
            ' Field 10 holds a one-digit type code. A code outside 1 to 9 leaves the type text
            ' empty.
            Select Case read_BUK(10)
                Case "1"
                    wFud_SYUrui = "アパート"
                Case "2"
                    wFud_SYUrui = "貸マンション"
                Case "3"
                    wFud_SYUrui = "駐車場"
                Case "4"
                    wFud_SYUrui = "貸農園"
                Case "5"
                    wFud_SYUrui = "貸地"
                Case "6"
                    wFud_SYUrui = "貸店舗"
                Case "7"
                    wFud_SYUrui = "貸事務所"
                Case "8"
                    wFud_SYUrui = "貸家"
                Case "9"
                    wFud_SYUrui = "貸間"
            End Select
        End If

        wSql_str = "SELECT * FROM 物件デｨテール１情報 WHERE "

        wSql_str = wSql_str & " 物件コード = " & Sv_BKCD & " AND "
        wSql_str = wSql_str & " 貸付区分 = " & Sv_KASI & " AND "
        wSql_str = wSql_str & " 契約№ = " & Sv_KYNO

        read_BTD1 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wSql_str, "物件デｨテール１情報", "")

        w_BMAXCNT = read_BTD1.Length - 1

        ' Detail field 4 is the area. It is written unquoted into the insert, so 0 is supplied
        ' when the detail record is missing.
        If read_BTD1(w_BMAXCNT) = "EOF" Or read_BTD1(w_BMAXCNT) = "ERR" Then
            read_BTD1(4) = 0
        End If

        wSql_str = "SELECT * FROM 賃貸契約ヘッダー情報 WHERE "

        wSql_str = wSql_str & " 賃貸契約№ = " & Sv_TINO & " AND "
        wSql_str = wSql_str & " 更新回数 = " & Sv_KASU

        read_TIH = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wSql_str, "賃貸契約ヘッダー情報", "")

        w_BMAXCNT = read_TIH.Length - 1

        ' Contract field 7 holds the usage code, 1 to 6; any other value leaves the usage text
        ' empty.
        If read_TIH(w_BMAXCNT) = "EOF" Or read_TIH(w_BMAXCNT) = "ERR" Then
            read_TIH(7) = 0
            wFud_YOUTO = ""
        Else
            wFud_YOUTO = ""
            Select Case read_TIH(7)
                Case "1"
                    wFud_YOUTO = "住宅用"
                Case "2"
                    wFud_YOUTO = "駐車場"
                Case "3"
                    wFud_YOUTO = "店舗・事務所"
                Case "4"
                    wFud_YOUTO = "その他"
                Case "5"
                    wFud_YOUTO = "店舗併用住宅"
                Case "6"
                    wFud_YOUTO = "住宅用以外"
            End Select
        End If

        ' When any row was marked by Seisan_Kbn, the reported SUM_Kin7 is 0. Otherwise the
        ' contract's field 12 is added to it when contract field 16 is still '00000000'.
        If Seisan_Kbn = "ON" Then
            SUM_Kin7 = 0
        Else
            If read_TIH(16) = "00000000" Then
                SUM_Kin7 = SUM_Kin7 + CDbl(read_TIH(12))
            Else

            End If
        End If


        wYYYY_F = Mid(read_TIH(9), 1, 4)
        wMonth_F = Mid(read_TIH(9), 5, 2)
        wDay_F = Mid(read_TIH(9), 7, 2)

        ' The period ends at contract field 10, unless field 13 holds a date other than
        ' '00000000'; in that case field 13 is used.
        If read_TIH(13) = "00000000" Then
            wYYYY_T = Mid(read_TIH(10), 1, 4)
            wMonth_T = Mid(read_TIH(10), 5, 2)
            wDay_T = Mid(read_TIH(10), 7, 2)
        Else
            wYYYY_T = Mid(read_TIH(13), 1, 4)
            wMonth_T = Mid(read_TIH(13), 5, 2)
            wDay_T = Mid(read_TIH(13), 7, 2)

        End If
        ' Both years become two-digit era years; for example, 2022 with Kei_Seiyy 2018 gives "自 "
        ' & Wareki_NM & "04年" followed by the month.
        wYYYY_F = Format(CInt(wYYYY_F) - Kei_Seiyy, "00")
        wYYYY_T = Format(CInt(wYYYY_T) - Kei_Seiyy, "00")
        wKasa_Period_F = "自 " & Wareki_NM & wYYYY_F & "年" & wMonth_F & "月"
        wKasa_Period_T = "迄 " & Wareki_NM & wYYYY_T & "年" & wMonth_T & "月"

        wSql_str = "SELECT * FROM 契約者情報 WHERE "
        wSql_str = wSql_str & " 契約者№ = " & Sv_KYAK

        read_KEY = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, wSql_str, "契約者情報", "")

        w_BMAXCNT = read_KEY.Length - 1

        If read_KEY(w_BMAXCNT) = "EOF" Or read_KEY(w_BMAXCNT) = "ERR" Then
            read_KEY(0) = 0
            read_KEY(1) = ""
            read_KEY(8) = ""
            read_KEY(9) = ""

        End If
        ' When Gyo_Cnt passes 19 it wraps to 0, so the property address is printed again. Within
        ' one property code that happens on the 1st, 21st and 41st groups.
        If Gyo_Cnt > 19 Then
            Gyo_Cnt = 0
        End If
        ' The property address is the two header address fields joined. It is also compared with
        ' the tenant address below.
        w_Keycbf = read_BUK(7) & read_BUK(8) & ""

        ' Rows after the first for a property get a blank address. They also get blank type and
        ' usage text, unless a lending-class change set BRK_KASI_SW; that switch is used up here.
        If Gyo_Cnt <> 0 Then
            wFud_Adrres = ""
            If BRK_KASI_SW <> "ON" Then

                wFud_SYUrui = ""
                wFud_YOUTO = ""
            Else

                BRK_KASI_SW = ""
            End If
        Else
            wFud_Adrres = w_Keycbf
        End If
        write_Sql = ""

        write_Sql = "INSERT INTO 不動産取得収入内訳表( "

        write_Sql = write_Sql & "物件コード,"
        write_Sql = write_Sql & "物件区分,"
        write_Sql = write_Sql & "貸付区分,"
        write_Sql = write_Sql & "契約№,"
        write_Sql = write_Sql & "賃貸契約№,"
        write_Sql = write_Sql & "年度,"
        write_Sql = write_Sql & "氏名,"
        write_Sql = write_Sql & "種類,"
        write_Sql = write_Sql & "用途,"
        write_Sql = write_Sql & "不動産所在地,"
        write_Sql = write_Sql & "賃借人氏名,"
        write_Sql = write_Sql & "賃借人住所,"
        write_Sql = write_Sql & "賃貸契約期間開始,"
        write_Sql = write_Sql & "賃貸契約期間終了,"
        write_Sql = write_Sql & "貸付面積,"
        write_Sql = write_Sql & "月額賃貸料,"
        write_Sql = write_Sql & "年間賃貸料,"
        write_Sql = write_Sql & "礼金,"
        write_Sql = write_Sql & "権利金,"
        write_Sql = write_Sql & "更新料,"
        write_Sql = write_Sql & "その他,"
        write_Sql = write_Sql & "保証金敷金,"

        write_Sql = write_Sql & "物件名称) "

        write_Sql = write_Sql & "VALUES("

        ' Key values and the area are inserted unquoted as numbers; text values are quoted, and
        ' free text goes through SqlText.
        write_Sql = write_Sql & Sv_BKCD & ","
        write_Sql = write_Sql & Sv_BKKB & ","
        write_Sql = write_Sql & Sv_KASI & ","
        write_Sql = write_Sql & Sv_KYNO & ","
        write_Sql = write_Sql & Sv_TINO & ","
        ' The year column holds the accounting-year label with "分" appended, passed through the
        ' shared format helper with a length of 20.
        write_Sql = write_Sql & "'" & SqlText(OrgFormat.StrHanZenFunc(Labe_Kaikei_YMD.Text & "分", 20)) & "',"
        write_Sql = write_Sql & "'" & SqlText(Ohnar_r(1)) & "',"

        write_Sql = write_Sql & "'" & wFud_SYUrui & "',"
        write_Sql = write_Sql & "'" & wFud_YOUTO & "',"
        write_Sql = write_Sql & "'" & SqlText(wFud_Adrres) & "',"


        write_Sql = write_Sql & "'" & SqlText(read_KEY(1)) & "',"

        ' The tenant address is left empty when it matches the property address.
        If w_Keycbf = read_KEY(8) & read_KEY(9) & "" Then
            write_Sql = write_Sql & "'',"
        Else
            write_Sql = write_Sql & "'" & SqlText(read_KEY(8) & read_KEY(9)) & "',"
        End If

        write_Sql = write_Sql & "'" & wKasa_Period_F & "',"
        write_Sql = write_Sql & "'" & wKasa_Period_T & "',"
        write_Sql = write_Sql & read_BTD1(4) & ","


        ' The totals are written in the same order as the columns from 月額賃貸料 to 保証金敷金. SUM_Kin1 is
        ' the average monthly amount and SUM_Kin2 the yearly sum.
        write_Sql = write_Sql & SUM_Kin1 & ","
        write_Sql = write_Sql & SUM_Kin2 & ","
        write_Sql = write_Sql & SUM_Kin3 & ","
        write_Sql = write_Sql & SUM_Kin4 & ","
        write_Sql = write_Sql & SUM_Kin5 & ","
        write_Sql = write_Sql & SUM_Kin6 & ","
        write_Sql = write_Sql & SUM_Kin7 & ","
        write_Sql = write_Sql & "'" & SqlText(read_BUK(3)) & "')"

        ' On failure this shows a message and returns False. The caller then returns False at
        ' once.
        If MltIO.DbIndxMltKouFuc(DB_KBN, write_Sql) Then

        Else
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(不動産取得収入内訳表)")
            Return False
        End If

        Return True

    End Function

    'SQL文字列リテラル用に引用符をエスケープします。
    Private Function SqlText(ByVal wStr As String) As String
        ' Doubles each single quote so the value stays one SQL string literal; a'b becomes a''b.
        Return Replace(wStr, "'", "''")
    End Function

End Class
