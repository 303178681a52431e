''' <summary>
''' Lists contract holders on screen and prints or previews them as a report. When the number box is
''' left, dsp_Grid fills the grid from 契約者情報 rows whose number is at least the one entered and whose
''' 削除日 is '00000000'. It sets Up_Md to 1 only when rows came back. Typing 1 or 3 in Text_kaku then
''' has File_Rep_UP_Proc empty 契約者一覧表 and copy each grid row into it. After that the Crystal report
''' YK1P03P.rpt is sent to the printer (1) or shown in the viewer (3). Connection, report and era
''' settings are read from the INI once in Load, and any blank value ends the application.
''' </summary>
Public Class YK1P03F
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
    Dim DB_KBN As String
    Dim DB_SET As String
    Dim REP_SET As String
    Dim ODBC_NM As String
    Dim INI_FILE As String = "COMMON.INI"
    Dim PG_ID As String = "YK1P03"
    Dim PG_NAME As String = "契約者一覧表"
    ''' <summary>
    ''' String flag set by dsp_Grid: "1" when the last search returned rows, "0" otherwise. It is
    ''' compared with 0 numerically, and it decides whether focus may leave the number box and
    ''' whether a print request goes ahead.
    ''' </summary>
    Dim Up_Md As String

    Dim up_mode As String
    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    Dim WK_Dsp_AREA As String
    Dim Sys_date As Date = Date.Now
    Dim Wk_Sys_yy As Integer
    Dim Kei_Seiyy As Integer
    Dim Rep_CryRep_Dir As String
    Dim Rep_Name As String = "YK1P03P.rpt"
    ''' <summary>
    ''' Starts as the INI PRNVEW value but is overwritten on every print request, 1 for the viewer
    ''' and 0 for the printer.
    ''' </summary>
    Dim Rep_Vew_Kbn As String
    ''' <summary>
    ''' Captured once when the form is created; File_Rep_UP_Proc stamps 作成日 from it, so every report
    ''' row carries that day rather than the time of printing.
    ''' </summary>
    Dim UP_YMD_TIME As Date = Date.Now
    Dim UP_YMD As String
    Dim UP_TIME As String
    Dim Owner_Key As Integer = 1
    Dim Key_Up_Sw As String
    ' キー遷移制御

    Private Sub YK1P03F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The grid is excluded so it keeps its own Enter and arrow handling. Enter and Down move
        ' forward (backward with Shift), and Up moves backward (forward with Shift).
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            If e.KeyCode = Keys.Enter AndAlso Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, (Not e.Shift), True, True, True)

            End If
            If e.KeyCode = Keys.Down AndAlso Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, (Not e.Shift), True, True, True)
            End If
            If e.KeyCode = Keys.Up AndAlso Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, (e.Shift), True, True, True)
            End If
        End If
        ' Escape ends the application from any control, the grid included.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If
    End Sub
    Private Sub YK1P03F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled after KeyDown has already moved focus, so the
        ' control does not take it as text input.
        If e.KeyChar = Chr(CType(System.Windows.Forms.Keys.Enter, Short)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub YK1P03F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form's KeyDown and KeyPress see keys before the focused control does.
        KeyPreview = True
        ' iniファイル名より値を取得します ******************************************************** 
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
        ' CrysTalReportのパスを取得
        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")
        If Rep_CryRep_Dir = "" Then
            Application.Exit()
            Exit Sub
        End If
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
        ' Val yields 0 for a missing or non-numeric value, and Nothing equals 0 for an Integer, so
        ' either case exits.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = Nothing Then
            Application.Exit()
            Exit Sub
        End If
        ' Era year is the current year minus the era start; a difference of 7 becomes Wareki_NM
        ' followed by "07" in the status bar text.
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")
        Me.Text = PG_ID & "[" & PG_NAME & "] "

        ' システム年月取得
        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy
        ' 初期表示処理
        dsp_init()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Era text followed by DspDateTimeFuc's string from its fifth character on, so its first
        ' four characters are replaced.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "
    End Sub
    Private Sub Text_KeiyakusyaNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiyakusyaNo.Leave
        ' A blank number searches from 0, so the query takes every non-deleted contract holder
        ' from number 0 up.
        If Text_KeiyakusyaNo.Text = "" Then
            Text_KeiyakusyaNo.Text = "000000"
        End If
        dsp_Grid()
        ' When no rows were found focus is pulled back here, so Text_kaku cannot be reached until
        ' a search returns data.
        If Up_Md = 0 Then
            Text_KeiyakusyaNo.Focus()
        End If
    End Sub
    Private Sub Text_KeiyakusyaNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiyakusyaNo.Enter
        ' キー制限 
        With clsNum
            ' Restricts the box to at most 6 digits, leading zeros allowed, with no commas,
            ' decimals or minus sign.
            .SetText(Text_KeiyakusyaNo)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
        DataGridViewEX1.Visible = True
        CrystalReportViewer1.Visible = False

    End Sub
    Private Sub Text_KeiyakusyaNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiyakusyaNo.KeyDown
    End Sub
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        ' キー制限 
        With clsNum
            ' One digit only, and the box is cleared on entry so an earlier choice is never
            ' reused.
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Text_kaku.Text = ""
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　　　３＋Ｅｎｔｅｒ：レポートビュー                     Ｅｓｃ：終了"
        DataGridViewEX1.Visible = True
        CrystalReportViewer1.Visible = False
    End Sub
    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        Dim myAccessreport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim aTableLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo

        ' Only 1 (print) and 3 (viewer) lead to output; any other value just hides the viewer.
        If Text_kaku.Text = "1" Or Text_kaku.Text = "3" Then
        Else
            CrystalReportViewer1.Visible = False
            Exit Sub
        End If

        ' 更新ファンクションの呼び出し

        If Up_Md = 0 Then
            Text_KeiyakusyaNo.Focus()
            Exit Sub
        End If
        ' The report reads 契約者一覧表, so that table is rebuilt from the grid first; on failure focus
        ' stays here for another try.
        If File_Rep_UP_Proc() = False Then
            Text_kaku.Focus()
            Exit Sub
        End If
        '入力が1の場合印刷 3の場合レポートビュー
        If Text_kaku.Text = "3" Then
            Rep_Vew_Kbn = 1
        Else
            Rep_Vew_Kbn = 0
        End If

        If Rep_Vew_Kbn = 1 Then
            DataGridViewEX1.Visible = False
            CrystalReportViewer1.Visible = True
            ' Only the report's first table gets connection details: database REP_SET, server
            ' ODBC_NM, and an empty user and password.
            myAccessreport.Load(Rep_CryRep_Dir & Rep_Name)
            aTableLogOnInfo = myAccessreport.Database.Tables(0).LogOnInfo
            myConnectionInfo = myAccessreport.Database.Tables(0).LogOnInfo.ConnectionInfo
            myConnectionInfo.DatabaseName = REP_SET
            myConnectionInfo.ServerName = ODBC_NM
            myConnectionInfo.UserID = ""
            myConnectionInfo.Password = ""
            myAccessreport.Database.Tables(0).ApplyLogOnInfo(aTableLogOnInfo)
            CrystalReportViewer1.Refresh()
            ' The new report is assigned before the previous one is closed and disposed, so the
            ' viewer never holds a disposed document.
            Dim oldReport As Object = CrystalReportViewer1.ReportSource
            CrystalReportViewer1.ReportSource = myAccessreport
            If TypeOf oldReport Is CrystalDecisions.CrystalReports.Engine.ReportDocument Then
                CType(oldReport, CrystalDecisions.CrystalReports.Engine.ReportDocument).Close()
                CType(oldReport, CrystalDecisions.CrystalReports.Engine.ReportDocument).Dispose()
            End If
            CrystalReportViewer1.Focus()
        Else
            myAccessreport.Load(Rep_CryRep_Dir & Rep_Name)
            aTableLogOnInfo = myAccessreport.Database.Tables(0).LogOnInfo
            myConnectionInfo = myAccessreport.Database.Tables(0).LogOnInfo.ConnectionInfo
            myConnectionInfo.DatabaseName = REP_SET
            myConnectionInfo.ServerName = ODBC_NM
            myConnectionInfo.UserID = ""
            myConnectionInfo.Password = ""
            myAccessreport.Database.Tables(0).ApplyLogOnInfo(aTableLogOnInfo)
            ' Prints one copy, not collated, with page range 0 to 0 for all pages; the document is
            ' then closed because nothing else holds it.
            myAccessreport.PrintToPrinter(1, False, 0, 0)
            myAccessreport.Close()
            myAccessreport.Dispose()

        End If
        ' Cleared so that returning to this box starts empty.
        Text_kaku.Text = ""

    End Sub

    ''' <summary>
    ''' Clears both inputs and builds the seven grid columns. Each header's width and height are
    ''' copied from Label31 to Label37, so resizing those labels on the form changes the grid
    ''' layout. Any exception during setup is swallowed, leaving whatever columns were already
    ''' built.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        Text_kaku.Text = ""
        Text_KeiyakusyaNo.Text = ""
        Try
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "№", Label31.Size.Height, Label31.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "氏名", Label32.Size.Height, Label32.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "性別", Label33.Size.Height, Label33.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "契約者区分", Label34.Size.Height, Label34.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "電話番号", Label35.Size.Height, Label35.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 5, "使用者", Label36.Size.Height, Label36.Size.Width, "TEXT", "", "000")
            DspGridSet.Org_Grd_Hed(DataGridViewEX1, 6, "保証人", Label37.Size.Height, Label37.Size.Width, "TEXT", "", "000")
            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewEX1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            ' Sorting is disabled so rows stay in the 契約者№ order of the query, which is also the
            ' order written to the report table.
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.AllowUserToDeleteRows = False
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 5, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 6, 0, 2, 25)
            ' Rows alternate between WhiteSmoke and White.
            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the database. The array from DbIndxMltRadeOpenFnc is only tested for
    ''' EOF or ERR in its last element, and every grid row comes from a later DbIndxMltReadFuc call.
    ''' iR is fixed from the open array's length and is used as the status slot of each read.
    ''' </summary>
    Private Sub dsp_Grid()
        Dim Strsql As String
        Dim Rc As Integer = 0
        Dim iR As Integer
        Dim RtRecord() As String
        Up_Md = 0
        Strsql = "SELECT * FROM 契約者情報 "
        ' Val turns the text into a number, so "000123" filters on 契約者№ >= 123 and non-numeric
        ' text becomes 0.
        Strsql = Strsql & "WHERE 契約者№ >= " & Val(Text_KeiyakusyaNo.Text) & " AND "
        Strsql = Strsql & "削除日 = '00000000'"
        Strsql = Strsql & " ORDER BY 契約者№"
        RtRecord = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Strsql, "契約者情報")
        iR = RtRecord.Length - 1
        ' On EOF or ERR the grid is emptied and Up_Md stays 0.
        If RtRecord(iR) = "EOF" Or RtRecord(iR) = "ERR" Then
            MessageBox.Show(" データが存在しません。")
            Up_Md = 0
            DataGridViewEX1.RowCount = Rc
            Exit Sub
        End If
        Up_Md = 1
        ' The grid is emptied before the rows are added.
        DataGridViewEX1.RowCount = Rc

        Do Until RtRecord(iR) = "EOF" Or RtRecord(iR) = "ERR"

            RtRecord = MltRead.DbIndxMltReadFuc(DB_KBN)
            If RtRecord(iR) = "EOF" Or RtRecord(iR) = "ERR" Then
                Exit Do
            End If
            Rc = Rc + 1
            DataGridViewEX1.RowCount = Rc
            ' Field 0 is zero-padded to six digits, so 42 shows as "000042".
            DataGridViewEX1.Item(0, (Rc - 1)).Value = Format(CInt(RtRecord(0)), "000000")
            DataGridViewEX1.Item(1, (Rc - 1)).Value = RtRecord(1)
            ' Code fields 3 and 4 become labels (1 男性 and 2 女性; 1 個人 and 2 法人), and any other
            ' value leaves the cell blank.
            If RtRecord(3) = 1 Then
                DataGridViewEX1.Item(2, (Rc - 1)).Value = "男性"
            ElseIf RtRecord(3) = 2 Then
                DataGridViewEX1.Item(2, (Rc - 1)).Value = "女性"
            Else
                DataGridViewEX1.Item(2, (Rc - 1)).Value = ""
            End If
            If RtRecord(4) = 1 Then
                DataGridViewEX1.Item(3, (Rc - 1)).Value = "個人"
            ElseIf RtRecord(4) = 2 Then
                DataGridViewEX1.Item(3, (Rc - 1)).Value = "法人"
            Else
                DataGridViewEX1.Item(3, (Rc - 1)).Value = ""
            End If
            ' Fields 5, 10 and 13 go straight into the phone, user and guarantor columns.
            DataGridViewEX1.Item(4, (Rc - 1)).Value = RtRecord(5)
            DataGridViewEX1.Item(5, (Rc - 1)).Value = RtRecord(10)
            DataGridViewEX1.Item(6, (Rc - 1)).Value = RtRecord(13)
        Loop
    End Sub
    ''' <summary>
    ''' Replaces the whole contents of 契約者一覧表 in RPT_DB with the current grid rows. It returns True
    ''' only when the delete, the open, every insert and the close all succeed; each failure shows a
    ''' message and returns False at once.
    ''' </summary>
    Private Function File_Rep_UP_Proc()
        Dim m_strsql As String = ""
        Dim m_iLineNo As Long = 0
        Dim Grd_Max_Line As Long = 0
        Dim Ret_Sts As Boolean
        Dim ret_Chk As Boolean
        Dim WK_DAY As String

        ' 変数の初期化

        WK_DAY = ""

        ' Index of the last row; an empty grid gives -1, so the insert loop runs zero times and
        ' the progress maximum is held at 0.
        Grd_Max_Line = DataGridViewEX1.RowCount - 1

        m_strsql = ""
        m_strsql = "DELETE FROM 契約者一覧表"

        ' Every earlier row is deleted first, so the report shows only this run's rows.
        Ret_Sts = MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", m_strsql)
        If Ret_Sts = False Then
            '   エラーメッセージ表示
            MsgBox("異常発生,更新されませんでした。")
            Return False
        End If

        ret_Chk = MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB")
        If ret_Chk = False Then
            'エラーログ出力
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            Return False
        End If

        ToolStripProgressBar1.Maximum = Math.Max(Grd_Max_Line, 0L)
        ToolStripProgressBar1.Visible = True

        ' 作成日 text is era year, month and day, each as two digits; an era difference of 7 on 5
        ' March gives "07/03/05".
        WK_DAY = Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Wareki_Sta_yy), "00") & "/" & Format(UP_YMD_TIME.Month, "00") & "/" & Format(UP_YMD_TIME.Day, "00")

        Do Until m_iLineNo > Grd_Max_Line
            ToolStripProgressBar1.Value = m_iLineNo

            m_strsql = ""
            m_strsql = "INSERT INTO 契約者一覧表( "
            m_strsql = m_strsql & "契約者№,"
            m_strsql = m_strsql & "氏名,"
            m_strsql = m_strsql & "性別,"
            m_strsql = m_strsql & "契約者区分,"
            m_strsql = m_strsql & "電話番号,"
            m_strsql = m_strsql & "使用者,"
            m_strsql = m_strsql & "保証人,"
            m_strsql = m_strsql & "作成日) "
            m_strsql = m_strsql & "VALUES( "
            ' The number cell is re-padded to six digits, so "42" and "000042" are both stored as
            ' "000042".
            m_strsql = m_strsql & "'" & Format(CLng(DataGridViewEX1.Rows(m_iLineNo).Cells(0).Value), "000000") & "',"
            ' Free-text cells have single quotes doubled so a name containing ' stays inside its
            ' SQL literal; cells 2 and 3 hold only the fixed labels set by dsp_Grid.
            m_strsql = m_strsql & "'" & Replace(CStr(DataGridViewEX1.Rows(m_iLineNo).Cells(1).Value), "'", "''") & "',"
            m_strsql = m_strsql & "'" & DataGridViewEX1.Rows(m_iLineNo).Cells(2).Value & "',"
            m_strsql = m_strsql & "'" & DataGridViewEX1.Rows(m_iLineNo).Cells(3).Value & "',"
            m_strsql = m_strsql & "'" & Replace(CStr(DataGridViewEX1.Rows(m_iLineNo).Cells(4).Value), "'", "''") & "',"
            m_strsql = m_strsql & "'" & Replace(CStr(DataGridViewEX1.Rows(m_iLineNo).Cells(5).Value), "'", "''") & "',"
            m_strsql = m_strsql & "'" & Replace(CStr(DataGridViewEX1.Rows(m_iLineNo).Cells(6).Value), "'", "''") & "',"
            m_strsql = m_strsql & "'" & WK_DAY & "')"

            Ret_Sts = MltIO.DbIndxMltKouFuc(DB_KBN, m_strsql)

            If Ret_Sts = False Then
                'エラーログ出力
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(契約者一覧表)")
                ToolStripProgressBar1.Visible = False
                Return False
            End If

            m_iLineNo = m_iLineNo + 1

        Loop

        ' MDB FILE CloseProc

        ret_Chk = MltIO.DbIndxMltKouCloseFuc(DB_KBN)

        ' Closes the connection opened before the loop, and a failure here also returns False.
        If ret_Chk = False Then
            'エラーログ出力
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If

        ' Reached only when every row was written.
        ToolStripProgressBar1.Visible = False

        Return True


    End Function


End Class
