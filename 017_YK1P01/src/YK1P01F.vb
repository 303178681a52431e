' A search-and-report screen for property records. It reads its database, report and era settings
' from the INI file and closes the application if any are missing. Leaving the property-code box
' runs dsp_Grid, which lists every property whose code is at or above the entered value. Each
' listed row is paired by index with a row of Buken_Tbl. Entering 1 or 3 in the confirm box runs
' File_Rep_UP_Proc, which rebuilds the report table from the grid and Buken_Tbl, and the Crystal
' report is then printed (1) or shown in the viewer (3).
Imports GarneNo.ClassFormat
Imports GarneNo.ClassMsgBox
Imports GarneNo.ClassOrgGridSet
Imports GarneNo.ClassDspDateTime
Imports GarneNo.ClassFileIO
Imports GarneNo.ClassDbIndxMSTRead
Imports GarneNo.ClassDb
Imports GarneNo.ClassErrRog
Imports GarneNo.ClassDbIndxMSTKou
Imports GarneNo.ClassDbIndxMltRade
Imports GarneNo.ClassDbIndxMltKou
Imports System.Data.OleDb
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports GarneNo

Public Class YK1P01F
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
    Dim PG_ID As String = "YK1P01"
    Dim PG_NAME As String = "物件情報一覧表"
    ''' <summary>
    ''' Set to 1 by dsp_Grid once the query returns data and left at 0 otherwise. When it is 0, the
    ''' focus handlers send the user back to the code box.
    ''' </summary>
    Dim Up_Md As String
    Dim up_mode As String
    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    ''' <summary>
    ''' Era label shown in the status bar: the era name followed by the two-digit era year, built
    ''' once at load.
    ''' </summary>
    Dim WK_Dsp_AREA As String
    Dim Sys_date As Date = Date.Now
    Dim Wk_Sys_yy As Integer
    Dim Kei_Seiyy As Integer
    Dim Rep_CryRep_Dir As String
    Dim Rep_Name As String = "YK1P01P.rpt"
    ''' <summary>
    ''' Read from the INI file only to check that it is present. Text_kaku_LostFocus overwrites it
    ''' with 1 (viewer) or 0 (printer) on each run.
    ''' </summary>
    Dim Rep_Vew_Kbn As String
    ''' <summary>
    ''' Taken once when the form is created. The report's creation-date column is built from this
    ''' value, not from the moment of printing.
    ''' </summary>
    Dim UP_YMD_TIME As Date = Date.Now
    Dim UP_YMD As String
    Dim UP_TIME As String
    ''' <summary>
    ''' Hidden data for each grid row, at the same row index. Columns 0 and 1 hold the address parts
    ''' (fields 7 and 8), columns 2 and 3 the areas from fields 12 and 13 as "0000.00", and column 4
    ''' field 14 as nine digits. Indices start as 0 to 1000, and the table is enlarged when more rows are read.
    ''' </summary>
    Dim Buken_Tbl(1000, 4) As String
    Dim Owner_Key As Integer = "000001"
    Dim Key_Up_Sw As String
    ''' <summary>
    ''' Only applies while the grid is not focused, so the grid keeps its own arrow and Enter
    ''' handling. Holding Ctrl suppresses the focus move.
    ''' </summary>
    Private Sub YK1P01F_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Me.ActiveControl.Name <> "DataGridViewEX1" Then
            If e.KeyCode = Keys.Enter Then
                If e.Control = False Then   'コントロールキー
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If
            If e.KeyCode = Keys.Down Then
                If e.Control = False Then   'コントロールキー
                    Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
                End If
            End If
            If e.KeyCode = Keys.Up Then
                If e.Control = False Then   'コントロールキー
                    ' Up passes e.Shift as the direction, so it moves backward, and Shift+Up moves
                    ' forward, the reverse of Enter and Down.
                    Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
                End If
            End If
        End If
        ' Escape is checked outside the grid test, so it closes the whole application from any
        ' control.
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If
    End Sub

    Private Sub YK1P01F_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Marks Enter as handled so it is not passed on to the focused control after KeyDown has
        ' already moved the focus.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub YK1P01F_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Lets the form's KeyDown and KeyPress handlers see keys before the focused control does.
        Me.KeyPreview = True

        ' Each required INI key is read in turn. The first empty value closes the application
        ' before dsp_init runs.
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then
            Call Application.Exit()
            Exit Sub
        End If

        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Call Application.Exit()
            Exit Sub
        End If

        ODBC_NM = Iniset.ComminiRard("ODBC_NM")
        If ODBC_NM = "" Then
            Call Application.Exit()
            Exit Sub
        End If

        REP_SET = Iniset.ComminiRard("RPT_DB")
        If REP_SET = "" Then
            Call Application.Exit()
            Exit Sub
        End If
        Rep_CryRep_Dir = Iniset.ComminiRard("CRYREP")
        If Rep_CryRep_Dir = "" Then
            Call Application.Exit()
            Exit Sub
        End If

        Rep_Vew_Kbn = Iniset.ComminiRard("PRNVEW")
        If Rep_Vew_Kbn = "" Then
            Call Application.Exit()
            Exit Sub
        End If

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Call Application.Exit()
            Exit Sub
        End If

        ' Val returns 0 for a missing or non-numeric value, so that case also ends the program.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Call Application.Exit()
            Exit Sub
        End If

        ' Example: current year 2025 and a start year of 2000 give 25, which is formatted as "25"
        ' after the era name. A difference of 5 becomes "05".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")

        Me.Text = PG_ID & "[" & PG_NAME & "] "
        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy
        Call dsp_init()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Shows the era label followed by the date-time text from its fifth character on, padded
        ' with five spaces.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & (Mid(DspYMDHMS.DspDateTimeFuc, 5, 100)) & Space(5)
    End Sub
    Private Sub Text_BukenCd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCd.Enter
        Call clsNum.SetText(Text_BukenCd)

        clsNum.Comma = False
        clsNum.MaxLen = 6
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False
        Labe_Memo.Text = "                                                                          " & "Ｅｓｃ：終了"
        ' Hides any previous report preview as soon as a new search starts.
        CrystalReportViewer1.Visible = False
    End Sub

    Private Sub Text_BukenCd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text_BukenCd.KeyDown
    End Sub

    Private Sub Text_BukenCd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenCd.Leave
        ' An empty box becomes "000000". dsp_Grid turns that into the condition code >= 0, so the
        ' whole list is shown.
        If Text_BukenCd.Text = "" Then
            Text_BukenCd.Text = "000000"
        End If
        Call dsp_Grid()
        ' No rows were found, so focus stays in the code box instead of moving to the confirm box.
        If Up_Md = 0 Then
            Text_BukenCd.Focus()
        End If
    End Sub


    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        Call clsNum.SetText(Text_kaku)

        clsNum.Comma = False
        clsNum.MaxLen = 1
        clsNum.UseDec = False
        clsNum.ZeroStart = False
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Text_kaku.Text = ""
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：印刷　　　　３＋Ｅｎｔｅｒ：レポートビュー                   " & "Ｅｓｃ：終了"
    End Sub

    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        Dim oConn As ConnectionInfo
        Dim oReportdocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim oLogonInfo As New TableLogOnInfo
        oConn = New ConnectionInfo
        ' Any value other than 1 or 3 hides the viewer and does nothing else.
        If Text_kaku.Text = "1" Or Text_kaku.Text = "3" Then
        Else
            CrystalReportViewer1.Visible = False
            Exit Sub
        End If
        ' When the last search found nothing, focus is sent back to the code box, but the report
        ' table is still rebuilt. It will hold no rows.
        If Up_Md = 0 Then
            Text_BukenCd.Focus()
        End If

        ' The report reads from the table that File_Rep_UP_Proc fills, so that table must be
        ' rebuilt before loading. On failure the user stays in the confirm box.
        If File_Rep_UP_Proc() = False Then
            Text_kaku.Focus()
            Exit Sub
        End If
        ' Turns the typed choice into the viewer flag: 3 is the on-screen viewer and 1 the
        ' printer.
        If Text_kaku.Text = "3" Then
            Rep_Vew_Kbn = 1
        Else
            Rep_Vew_Kbn = 0
        End If
        If Rep_Vew_Kbn = 1 Then
            CrystalReportViewer1.Visible = True
            oReportdocument.Load(Rep_CryRep_Dir & Rep_Name)
            ' Points the first table of the report at the REP_SET database on the ODBC_NM server
            ' with an empty user and password, then applies that logon to the table.
            oLogonInfo = oReportdocument.Database.Tables(0).LogOnInfo
            oConn = oReportdocument.Database.Tables(0).LogOnInfo.ConnectionInfo
            oConn.DatabaseName = REP_SET
            oConn.ServerName = ODBC_NM
            oConn.UserID = ""
            oConn.Password = ""
            oReportdocument.Database.Tables(0).ApplyLogOnInfo(oLogonInfo)
            CrystalReportViewer1.Refresh()
            ' Closes and disposes the document the viewer held from an earlier run before
            ' replacing it, so each preview releases the one before it.
            If TypeOf CrystalReportViewer1.ReportSource Is ReportDocument Then
                DirectCast(CrystalReportViewer1.ReportSource, ReportDocument).Close()
                DirectCast(CrystalReportViewer1.ReportSource, ReportDocument).Dispose()
            End If
            CrystalReportViewer1.ReportSource = oReportdocument
            CrystalReportViewer1.Focus()
        Else
            oReportdocument.Load(Rep_CryRep_Dir & Rep_Name)
            oLogonInfo = oReportdocument.Database.Tables(0).LogOnInfo
            oConn = oReportdocument.Database.Tables(0).LogOnInfo.ConnectionInfo
            oConn.DatabaseName = REP_SET
            oConn.ServerName = ODBC_NM
            oConn.UserID = ""
            oConn.Password = ""
            oReportdocument.Database.Tables(0).ApplyLogOnInfo(oLogonInfo)
            ' Prints one copy, uncollated, with a page range of 0 to 0. The document is then
            ' closed and disposed, because nothing else keeps a reference to it.
            oReportdocument.PrintToPrinter(1, False, 0, 0)
            oReportdocument.Close()
            oReportdocument.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Clears both input boxes and sets up the five grid columns. Their headers take the height and
    ''' width of Label31 to Label35, so each column lines up with its label.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)

        Text_kaku.Text = ""
        Text_BukenCd.Text = ""
        Try

            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 0, "部件ｺｰﾄﾞ", Label31.Size.Height, Label31.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 1, "物件名", Label32.Size.Height, Label32.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 2, "貸付区分", Label33.Size.Height, Label33.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 3, "種　　類", Label34.Size.Height, Label34.Size.Width, "TEXT", "", "000")
            Call DspGridSet.Org_Grd_Hed(DataGridViewEX1, 4, "部屋数等", Label35.Size.Height, Label35.Size.Width, "TEXT", "", "000")
            DataGridViewEX1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewEX1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Call DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX1, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)
            ' Sorting is turned off because File_Rep_UP_Proc pairs grid row i with Buken_Tbl row
            ' i. Reordering the grid would give rows the wrong address and area data.
            DataGridViewEX1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridViewEX1.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

            ' Stopping row deletion protects the same index pairing between the grid and
            ' Buken_Tbl.
            DataGridViewEX1.AllowUserToDeleteRows = False

            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 0, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 1, 0, 2, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 2, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 3, 0, 1, 25)
            DspGridSet.Org_Grd_Mei(DataGridViewEX1, 4, 0, 0, 25)
            '行の色設定
            DataGridViewEX1.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewEX1.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        Catch ex As Exception
            ' Any error during grid setup ends the method with no message, leaving the grid partly
            ' configured.
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid and Buken_Tbl from the property header table. Visible columns are code,
    ''' name, lending category, kind and a room count. The hidden columns are the address parts, two
    ''' areas and a nine-digit value, kept for the report.
    ''' </summary>
    Private Sub dsp_Grid()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim mnya As Long
        Dim sqlCmd As String
        Dim fieldData As String()

        Up_Md = 0

        ' All rows are cleared so values from a previous, longer list do not carry over.
        For j = 0 To Buken_Tbl.GetUpperBound(0)
            For k = 0 To 4
                Buken_Tbl(j, k) = ""
            Next
        Next
        i = 0
        sqlCmd = "SELECT * FROM 物件ヘッダー情報 "
        ' The entered code passes through Val and Format, so only a whole number reaches the SQL
        ' text. For example, "000120" becomes ">= 120".
        sqlCmd = sqlCmd & "WHERE 物件コード >= " & Format(Val(Text_BukenCd.Text), "0") & " "
        sqlCmd = sqlCmd & "ORDER BY 物件コード,貸付区分"
        fieldData = DirectCast(MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, sqlCmd, "物件ヘッダー情報"), String())
        ' The reader returns a string array whose last element is the status marker ("EOF" or
        ' "ERR"). Index k is fixed here and used for every later array, so all reads must return
        ' arrays of the same length.
        k = fieldData.Length - 1
        If fieldData(k) = "EOF" Or fieldData(k) = "ERR" Then
            DataGridViewEX1.RowCount = 0
            MessageBox.Show(" データが存在しません。")
            Up_Md = 0
            Exit Sub
        End If
        ' The array from the open call is only tested for the marker. Every displayed row comes
        ' from the DbIndxMltReadFuc calls inside the loop.
        Up_Md = 1
        DataGridViewEX1.RowCount = i
        Do While fieldData(k) <> "EOF" And fieldData(k) <> "ERR"

            ' Fetches the next record before using any of its fields, so the status check comes
            ' first and a marker array is never written into the grid.
            fieldData = DirectCast(MltRead.DbIndxMltReadFuc(DB_KBN), String())
            If fieldData(k) = "EOF" Or fieldData(k) = "ERR" Then
                Exit Do
            End If

            ' i is the index the new row will take. When it passes the last index of Buken_Tbl,
            ' the table is grown first. With 1001 rows, i = 1001 triggers growth to 2002 rows
            ' before row 1001 is written.
            If i > Buken_Tbl.GetUpperBound(0) Then
                Buken_Tbl = Buken_Tbl_Kakucho(Buken_Tbl)
            End If
            i = i + 1
            DataGridViewEX1.RowCount = i
            DataGridViewEX1.Item(0, i - 1).Value = Format(CInt(fieldData(0)), "000000") '物件コード
            DataGridViewEX1.Item(1, i - 1).Value = fieldData(3)
            ' The lending category comes from fields 1 and 2 together. The pairs (1,1), (1,2),
            ' (2,0) and (3,0) map to room, parking, parking and land. Any other pair leaves the
            ' cell empty.
            If fieldData(1) = 1 And fieldData(2) = 1 Then
                DataGridViewEX1.Item(2, i - 1).Value = "部　屋　"
            End If
            If fieldData(1) = 1 And fieldData(2) = 2 Then
                DataGridViewEX1.Item(2, i - 1).Value = "駐車場　"
            End If
            If fieldData(1) = 2 And fieldData(2) = 0 Then
                DataGridViewEX1.Item(2, i - 1).Value = "駐車場　"
            End If
            If fieldData(1) = 3 And fieldData(2) = 0 Then
                DataGridViewEX1.Item(2, i - 1).Value = "土　地　"
            End If

            Buken_Tbl(i - 1, 0) = fieldData(7)
            Buken_Tbl(i - 1, 1) = fieldData(8)

            ' Kind codes 1 to 9 in field 10 each map to one label. Any other code leaves column 3
            ' empty.
            If fieldData(10) = 1 Then
                DataGridViewEX1.Item(3, i - 1).Value = "アパート　"
            End If
            If fieldData(10) = 2 Then
                DataGridViewEX1.Item(3, i - 1).Value = "貸マンション"
            End If
            If fieldData(10) = 3 Then
                DataGridViewEX1.Item(3, i - 1).Value = "駐車場"
            End If
            If fieldData(10) = 4 Then
                DataGridViewEX1.Item(3, i - 1).Value = "貸農園"
            End If
            If fieldData(10) = 5 Then
                DataGridViewEX1.Item(3, i - 1).Value = "貸地"
            End If
            If fieldData(10) = 6 Then
                DataGridViewEX1.Item(3, i - 1).Value = "貸店舗"
            End If
            If fieldData(10) = 7 Then
                DataGridViewEX1.Item(3, i - 1).Value = "貸事務所"
            End If
            If fieldData(10) = 8 Then
                DataGridViewEX1.Item(3, i - 1).Value = "貸家"
            End If
            If fieldData(10) = 9 Then
                DataGridViewEX1.Item(3, i - 1).Value = "貸間"
            End If
            ' "##0" keeps at least one digit, so a count of 0 shows as "0". This cell is later
            ' written into the INSERT without quotes.
            DataGridViewEX1.Item(4, i - 1).Value = Format(CInt(fieldData(11)), "##0")
            ' Areas are stored with four integer digits and two decimals, so 45.5 becomes
            ' "0045.50". The value in column 4 is padded to nine digits, so 65000 becomes
            ' "000065000".
            Buken_Tbl(i - 1, 2) = Format(CDbl(fieldData(12)), "0000.00")
            Buken_Tbl(i - 1, 3) = Format(CDbl(fieldData(13)), "0000.00")
            Buken_Tbl(i - 1, 4) = Format(CInt(fieldData(14)), "000000000")
        Loop

    End Sub

    ''' <summary>
    ''' Returns a copy of the table with room for about twice as many rows. Every column of the old
    ''' rows is copied, and the new rows start as Nothing until written.
    ''' </summary>
    Private Function Buken_Tbl_Kakucho(ByVal src As String(,)) As String(,)
        ' The new upper bound is old*2+1. From 0 to 1000 (1001 rows) the table grows to 0 to 2001
        ' (2002 rows), doubling the row count.
        Dim dst(src.GetUpperBound(0) * 2 + 1, 4) As String
        For r As Integer = 0 To src.GetUpperBound(0)
            For c As Integer = 0 To 4
                dst(r, c) = src(r, c)
            Next
        Next
        Return dst
    End Function

    ''' <summary>
    ''' Empties the report table, then inserts one row for each grid row, in grid order. It returns
    ''' True only when the delete, the open, every insert and the close all succeed. Any failure
    ''' shows a message and returns False.
    ''' </summary>
    Private Function File_Rep_UP_Proc()
        Dim strSQL, S As String
        Dim i As Long
        Dim j As Long = 0
        Dim x, Data2 As String

        Dim sqlCmd As String

        x = ""
        Data2 = ""
        S = ""
        ' j is the last grid index. With an empty grid j is -1, the loop never runs, and the
        ' report table is left empty.
        j = DataGridViewEX1.RowCount - 1

        sqlCmd = ""
        ' The delete goes through MstIO as a single statement. The inserts use MltIO's open,
        ' insert and close sequence on the same "RPT_DB" target.
        sqlCmd = "DELETE FROM 物件情報一覧表"
        If MstIO.DbIndxMSTKouFuc(DB_KBN, "RPT_DB", sqlCmd) = False Then
            Call MsgBox("異常発生,更新されませんでした。")
            Return False
        End If
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, "RPT_DB") = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(レポート出力)")
            Return False
        End If

        ' Math.Max keeps the progress maximum at 0 or above when the grid has no rows.
        ToolStripProgressBar1.Maximum = Math.Max(j, 0)
        ToolStripProgressBar1.Visible = True

        ' The creation date is in era form, yy/MM/dd. Example: UP_YMD_TIME of 2025-03-07 with a
        ' start year of 2000 gives "25/03/07".
        Data2 = Format(CInt(Format(UP_YMD_TIME.Year, "0000") - Wareki_Sta_yy), "00") & "/" & Format(UP_YMD_TIME.Month, "00") & "/" & Format(UP_YMD_TIME.Day, "00")


        ' i starts at 0 by default, so rows 0 to j are inserted in grid order.
        Do While i <= j
            ToolStripProgressBar1.Value = CInt(i)

            strSQL = ""
            strSQL = "INSERT INTO 物件情報一覧表( "
            strSQL = strSQL & "物件コード,"
            strSQL = strSQL & "物件名,"
            strSQL = strSQL & "住所１,"
            strSQL = strSQL & "住所２,"
            strSQL = strSQL & "貸付区分,"
            strSQL = strSQL & "種類,"
            strSQL = strSQL & "部屋数等,"
            strSQL = strSQL & "広さ全体,"
            strSQL = strSQL & "広さ平均,"
            strSQL = strSQL & "平均家賃,"
            strSQL = strSQL & "作成日) "
            strSQL = strSQL & "VALUES( "

            ' The name and both address parts have their single quotes doubled. The category and
            ' kind cells hold only the fixed labels set in dsp_Grid.
            strSQL = strSQL & "'" & Format(CLng(Me.DataGridViewEX1.Rows(CInt(i)).Cells(0).Value), "000000") & "',"  '物件コード
            strSQL = strSQL & "'" & Replace(CStr(Me.DataGridViewEX1.Rows(CInt(i)).Cells(1).Value), "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Buken_Tbl(CInt(i), 0), "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Buken_Tbl(CInt(i), 1), "'", "''") & "',"
            strSQL = strSQL + "'" + Me.DataGridViewEX1.Rows(CInt(i)).Cells(2).Value + "',"
            strSQL = strSQL + "'" + Me.DataGridViewEX1.Rows(CInt(i)).Cells(3).Value + "',"
            strSQL = strSQL + Me.DataGridViewEX1.Rows(CInt(i)).Cells(4).Value + ","
            ' The numeric values go in without quotes. 広さ全体 takes hidden column 3 (field 13), 広さ平均
            ' takes column 2 (field 12), and 平均家賃 takes column 4 (field 14).
            strSQL = strSQL & Buken_Tbl(CInt(i), 3) & ","
            strSQL = strSQL & Buken_Tbl(CInt(i), 2) & ","
            strSQL = strSQL & Buken_Tbl(CInt(i), 4) & ","
            strSQL = strSQL & "'" & Data2 & "')"

            ' On the first failed insert, the progress bar is hidden and the method returns False.
            ' Rows inserted before the failure stay in the table.
            If MltIO.DbIndxMltKouFuc(DB_KBN, strSQL) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件情報一覧表)")
                ToolStripProgressBar1.Visible = False
                Return False
            End If

            i = i + 1
        Loop
        ' The close is reached only after every row has been inserted. A close error is reported
        ' the same way as an insert error.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return (False)
        End If
        ToolStripProgressBar1.Visible = False
        Return (True)
    End Function

End Class
