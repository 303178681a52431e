' Loads rent-receipt and scheduled-payment data for the contract in read_T_Hed into
' DataGridViewEXA1 and the amount labels, and checks that the key inputs are filled.
' YatinNyu_tbl_read works from the entered date, with the year offset by Kei_Seiyy. It finds
' receipt date bounds, the previous receipt date, per-item sums from that date on, and the rows
' dated exactly on it. When that date has no rows, it rebuilds Azu_Kin instead. NyuYotei_tbl_read
' reads that shared Azu_Kin and fills the grid from the schedule for the processing month. Upd_Mod
' records which path filled the screen: "3" for receipt rows, "1" or "2" for schedule rows.
Option Strict Off
Option Explicit On
Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form

    '2.入金処理表更新

    Private Function YatinNyu_tbl_read()
        Dim i As Integer = 0
        Dim st_strget_nyu As String
        Dim wk_Date As String
        Dim wk_nyuykinbi As String
        Dim j As Integer
        Dim k As Integer

        Dim Ken_Kin As Double = 0

        '充当の場合

        wk_Date = CStr(CInt(Text_YY.Text) + Kei_Seiyy)
        st_strget_nyu = Format(CInt(wk_Date), "0000") & Format(CInt(Text_MM.Text), "00") & Format(CInt(Text_DD.Text), "00")

        'SELECT 文の編集()
        Dim strget_Max() As String
        ' Gets the latest and earliest 入金日 among the data-class-9 records for this contract number
        ' and renewal count. The last element of each read result holds "EOF" or "ERR" as a
        ' status, and either one leaves both dates as "00000000".
        Dim selSQLcom As String = "SELECT MAX(入金日),MIN(入金日) FROM 家賃収入情報 WHERE "
        selSQLcom = selSQLcom & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        selSQLcom = selSQLcom & " 更新回数 = " & read_T_Hed(1) & " AND "
        selSQLcom = selSQLcom & " データ区分 = 9"
        strget_Max = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, selSQLcom, "家賃収入情報", "")
        k = strget_Max.Length - 1
        If strget_Max(k) <> "EOF" And strget_Max(k) <> "ERR" Then
            Rec_Del_YMD = strget_Max(0)
            Rec_Min_YMD = strget_Max(1)
        Else
            Rec_Del_YMD = "00000000"
            Rec_Min_YMD = "00000000"
        End If

        'SELECT 文の編集()
        selSQLcom = "SELECT MAX(入金日) FROM 家賃収入情報 WHERE "
        selSQLcom = selSQLcom & " 入金日 < '" & st_strget_nyu & "' AND "
        selSQLcom = selSQLcom & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        selSQLcom = selSQLcom & " 更新回数 = " & read_T_Hed(1) & " AND "
        selSQLcom = selSQLcom & " データ区分 = 9"
        strget_Max = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, selSQLcom, "家賃収入情報", "")
        k = strget_Max.Length - 1
        If strget_Max(k) <> "EOF" And strget_Max(k) <> "ERR" Then
            If strget_Max(0) <> "" Then
                Rec_Upd_YMD = strget_Max(0)
                Labe_Kou_azu.Text = " 入金予定金額 "
            Else
                Rec_Upd_YMD = "00000000"
                Labe_Kou_azu.Text = "預　　　　　金"
            End If
        Else
            Rec_Upd_YMD = "00000000"
            Labe_Kou_azu.Text = "預　　　　　金"
        End If

        'SELECT 文の編集()
        selSQLcom = "SELECT 管理項目コード , SUM(入金金額) FROM 家賃収入情報 "
        selSQLcom = selSQLcom & "  WHERE "
        selSQLcom = selSQLcom & " 入金日 >= '" & st_strget_nyu & "' AND "
        selSQLcom = selSQLcom & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        selSQLcom = selSQLcom & " 更新回数 = " & read_T_Hed(1) & " AND "
        selSQLcom = selSQLcom & " データ区分 = 9"
        selSQLcom = selSQLcom & " GROUP BY 管理項目コード "
        strget_Max = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, selSQLcom, "家賃収入情報")
        k = strget_Max.Length - 1

        ' All 100 slots are cleared first, so item codes with no sum stay 0. Item codes are used
        ' directly as indexes, so they are expected to fall within 0 to 99.
        j = 0
        For j = 0 To 99
            Rec_Upd_Sagaku(j) = 0
        Next

        If strget_Max(k) <> "EOF" And strget_Max(k) <> "ERR" Then
            ' The open call only reports status. Each DbIndxMltReadFuc call returns the next row,
            ' and its status is checked at the same index k as the open result before the row is
            ' used.
            Do While strget_Max(k) <> "EOF" And strget_Max(k) <> "ERR"
                strget_Max = MltRead.DbIndxMltReadFuc(DB_KBN)
                If strget_Max(k) = "EOF" Or strget_Max(k) = "ERR" Then
                    Exit Do
                End If
                wk_nyuykinbi = strget_Max(0)
                ' With Option Strict Off the strings convert implicitly. For example, a row ("6",
                ' "15000") stores 15000 in Rec_Upd_Sagaku(6).
                Rec_Upd_Sagaku(wk_nyuykinbi) = strget_Max(1)
                wk_nyuykinbi += 1
            Loop
        End If

        'SELECT 文の編集()
        selSQLcom = "SELECT * FROM 家賃収入情報 WHERE "
        selSQLcom = selSQLcom & " 入金日 = '" & st_strget_nyu & "' AND "
        selSQLcom = selSQLcom & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        selSQLcom = selSQLcom & " 更新回数 = " & read_T_Hed(1) & " AND "
        selSQLcom = selSQLcom & " データ区分 = 9"
        selSQLcom = selSQLcom & " ORDER BY 入金処理表示順番"
        Dim strget() As String
        strget = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, selSQLcom, "家賃収入情報")
        k = strget.Length - 1

        If strget(k) <> "EOF" And strget(k) <> "ERR" Then

            Upd_Mod = "3"

            Do While strget(k) <> "EOF" And strget(k) <> "ERR"

                strget = MltRead.DbIndxMltReadFuc(DB_KBN)
                If strget(k) = "EOF" Or strget(k) = "ERR" Then
                    Exit Do
                End If

                ' Each row adds one grid line, with field 11 in column 0 and field 18 formatted in
                ' column 1. Labe_Yokin is overwritten from field 17 on every row, so the last
                ' row's value is the one kept.
                i = i + 1
                Me.DataGridViewEXA1.RowCount = i
                Me.DataGridViewEXA1(1, i - 1).ReadOnly = False
                Me.DataGridViewEXA1(0, i - 1).Value = strget(11)
                Labe_Yokin.Text = Format(CDbl(strget(17)), "#,##0")
                Me.DataGridViewEXA1(1, i - 1).Value = Format(CDbl(strget(18)), "#,##0")
                Ken_Kin += strget(18)
            Loop

            ' The total row is appended after the data rows, and its amount cell is not made
            ' editable here.
            i = i + 1
            Me.DataGridViewEXA1.RowCount = i
            Me.DataGridViewEXA1(0, i - 1).Value = "合　計　金　額"
            Me.DataGridViewEXA1(1, i - 1).Value = Format(Ken_Kin, "#,##0")

            ' The difference is the deposit minus the total. For example, 100,000 minus 120,000
            ' gives -20,000, so Label_Tyousyu shows 20,000 and Label_Siharai shows 0. A zero
            ' difference takes the Else branch, and both labels show 0.
            Labe_Sasihiki.Text = Format(CDbl(Labe_Yokin.Text) - Ken_Kin, "#,##0")
            Label_Goukei.Text = Format(Ken_Kin, "#,##0")
            If CDbl(Labe_Sasihiki.Text) > 0 Then
                Label_Siharai.Text = Format(CDbl(Labe_Sasihiki.Text), "#,##0")
                Label_Tyousyu.Text = "0"
            Else
                Label_Tyousyu.Text = Format(CDbl(Labe_Sasihiki.Text) * -1, "#,##0")
                Label_Siharai.Text = "0"
            End If
            YatinNyu_tbl_read = True

        Else
            'SELECT 文の編集
            selSQLcom = "SELECT * FROM 家賃収入情報 WHERE "
            selSQLcom = selSQLcom & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
            selSQLcom = selSQLcom & " 決算更新区分 = 0 AND "
            selSQLcom = selSQLcom & " (管理項目コード = 6 OR 管理項目コード = 7 OR 管理項目コード = 17)"
            selSQLcom = selSQLcom & " ORDER BY 入金処理表示順番"
            strget = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, selSQLcom, "家賃収入情報")

            Azu_Kin = 0

            If strget(k) <> "EOF" And strget(k) <> "ERR" Then

                Do While strget(k) <> "EOF" And strget(k) <> "ERR"

                    strget = MltRead.DbIndxMltReadFuc(DB_KBN)
                    If strget(k) = "EOF" Or strget(k) = "ERR" Then
                        Exit Do
                    End If

                    '項目コードが６ 又は ７ の場合はプラスする
                    If CDbl(strget(5)) = 6 Or CDbl(strget(5)) = 7 Then
                        Azu_Kin = Azu_Kin + CDbl(strget(18))
                    Else
                        Azu_Kin = Azu_Kin - CDbl(strget(18))
                    End If
                Loop
                ' False means no receipt rows exist for the date, whether or not any Azu_Kin
                ' records were found.
                YatinNyu_tbl_read = False

            Else
                YatinNyu_tbl_read = False
                Azu_Kin = 0
            End If

        End If

    End Function


    ''' <summary>
    ''' Shows the payment schedule for the month given by the first six characters of
    ''' read_T_Hed(13). Two fixed editable rows come first, then one row per schedule record, then a
    ''' total row. The method returns True only when the schedule read returns rows.
    ''' </summary>
    Private Function NyuYotei_tbl_read()
        ' Starts at 2 because the two fixed rows are placed before the schedule rows.
        Dim i As Integer = 2
        Dim st_strget_nyu As String
        Dim j As Integer
        Dim Ken_Kin As Double = 0


        st_strget_nyu = Mid(read_T_Hed(13), 1, 6)

        'SELECT 文の編集
        Dim selSQLcom As String = "SELECT * FROM 入金予定情報 WHERE "
        selSQLcom = selSQLcom & " 処理月 = " & st_strget_nyu & " AND "
        selSQLcom = selSQLcom & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        selSQLcom = selSQLcom & " 更新回数 = " & read_T_Hed(1) & " AND "
        selSQLcom = selSQLcom & " データ区分 = 9"
        selSQLcom = selSQLcom & " ORDER BY 入金処理表示順番"
        Dim strget() As String
        strget = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, selSQLcom, "入金予定情報")
        j = strget.Length - 1

        ' The fixed rows are written before the query status is checked, so they remain even when
        ' the method returns False.
        Me.DataGridViewEXA1.RowCount = 1
        Me.DataGridViewEXA1(0, 0).Value = "修　繕　負　担"
        Me.DataGridViewEXA1(1, 0).Value = 0
        Me.DataGridViewEXA1(1, 0).ReadOnly = False
        Me.DataGridViewEXA1.RowCount = 2
        Me.DataGridViewEXA1(0, 1).Value = "敷　金　償　却"
        Me.DataGridViewEXA1(1, 1).Value = 0
        Me.DataGridViewEXA1(1, 1).ReadOnly = False
        ' A zero read_T_Hed(14) selects mode "1", where the deposit is read_T_Hed(12) plus
        ' Azu_Kin. Any other value selects mode "2", where amounts come from read_T_Hed(17) and
        ' the sign of read_T_Hed(14) picks the caption. On the negative side the amount is
        ' negated, so -30,000 is shown as 30,000 in Labe_Yokin, Labe_Sasihiki and Label_Tyousyu.
        If Val(read_T_Hed(14)) = 0 Then
            Upd_Mod = "1"
            Labe_Yokin.Text = Format(CDbl(read_T_Hed(12)) + Azu_Kin, "#,##0")
        Else
            Upd_Mod = "2"
            If CDbl(read_T_Hed(14)) > 0 Then
                Labe_Kou_azu.Text = "預　　　　　金"
                Labe_Yokin.Text = Format(CDbl(read_T_Hed(17)), "#,##0")
                Labe_Sasihiki.Text = Format(CDbl(read_T_Hed(17)), "#,##0")
                Label_Siharai.Text = Format(CDbl(read_T_Hed(17)), "#,##0")
                Label_Tyousyu.Text = "0"
            Else
                Labe_Kou_azu.Text = " 入金予定金額 "
                Labe_Yokin.Text = Format(CDbl(read_T_Hed(17)) * -1, "#,##0")
                Labe_Sasihiki.Text = Format(CDbl(read_T_Hed(17)) * -1, "#,##0")
                Label_Siharai.Text = "0"
                Label_Tyousyu.Text = Format(CDbl(read_T_Hed(17)) * -1, "#,##0")
            End If
        End If

        If strget(j) <> "EOF" And strget(j) <> "ERR" Then
            Do While strget(j) <> "EOF" And strget(j) <> "ERR"
                strget = MltRead.DbIndxMltReadFuc(DB_KBN)
                If strget(j) = "EOF" Or strget(j) = "ERR" Then
                    Exit Do
                End If
                i = i + 1
                Me.DataGridViewEXA1.RowCount = i
                Me.DataGridViewEXA1(1, i - 1).ReadOnly = False
                Me.DataGridViewEXA1(0, i - 1).Value = strget(10)
                ' Mode "1" shows field 22 and adds it to the total. Mode "2" shows 0 and keeps
                ' Ken_Kin at 0.
                If Val(read_T_Hed(14)) = 0 Then
                    Me.DataGridViewEXA1(1, i - 1).Value = Format(CDbl(strget(22)), "#,##0")
                    Ken_Kin += CDbl(strget(22))
                Else
                    Me.DataGridViewEXA1(1, i - 1).Value = 0
                    Ken_Kin = 0
                End If
            Loop

            i = i + 1
            Me.DataGridViewEXA1.RowCount = i
            If Val(read_T_Hed(14)) = 0 Then
                Me.DataGridViewEXA1(0, i - 1).Value = "合　計　金　額"
                Me.DataGridViewEXA1(1, i - 1).Value = Format(Ken_Kin, "#,##0")

                ' Mode "1" recomputes the difference as the deposit minus the schedule total, in
                ' the same way as the receipt path.
                Labe_Sasihiki.Text = Format(CDbl(Labe_Yokin.Text) - Ken_Kin, "#,##0")
                Label_Goukei.Text = Format(Ken_Kin, "#,##0")
                If CDbl(Labe_Sasihiki.Text) > 0 Then
                    Label_Siharai.Text = Format(CDbl(Labe_Sasihiki.Text), "#,##0")
                    Label_Tyousyu.Text = "0"
                Else
                    Label_Tyousyu.Text = Format(CDbl(Labe_Sasihiki.Text) * -1, "#,##0")
                    Label_Siharai.Text = "0"
                End If
            Else
                ' Mode "2" reuses the Labe_Sasihiki value set above to split the amount into
                ' payment or collection.
                Me.DataGridViewEXA1(0, i - 1).Value = "合　計　金　額"
                Me.DataGridViewEXA1(1, i - 1).Value = 0
                Label_Goukei.Text = Format(Ken_Kin, "#,##0")
                If CDbl(Labe_Sasihiki.Text) > 0 Then
                    Label_Siharai.Text = Format(CDbl(Labe_Sasihiki.Text), "#,##0")
                    Label_Tyousyu.Text = "0"
                Else
                    Label_Tyousyu.Text = Format(CDbl(Labe_Sasihiki.Text) * -1, "#,##0")
                    Label_Siharai.Text = "0"
                End If
            End If
            NyuYotei_tbl_read = True

        Else
            NyuYotei_tbl_read = False
        End If

    End Function


    ''' <summary>
    ''' Checks seven required inputs in screen order. The first empty one gets the focus and the
    ''' method returns False at once. Only emptiness is tested, so non-numeric text in the date
    ''' fields still passes and reaches the CInt conversions in YatinNyu_tbl_read.
    ''' </summary>
    Private Function EntChk_Proc()

        '必須入力項目チェック
        If Text_KeiYakuShyaNo.Text = "" Then
            Text_KeiYakuShyaNo.Focus()
            EntChk_Proc = False
            Exit Function
        End If
        If Text_BukenCD.Text = "" Then
            Text_BukenCD.Focus()
            EntChk_Proc = False
            Exit Function
        End If
        If Text_KashiKbn.Text = "" Then
            Text_KashiKbn.Focus()
            EntChk_Proc = False
            Exit Function
        End If
        If Text_KeiYakuNo.Text = "" Then
            Text_KeiYakuNo.Focus()
            EntChk_Proc = False
            Exit Function
        End If
        If Text_YY.Text = "" Then
            Text_YY.Focus()
            EntChk_Proc = False
            Exit Function
        End If
        If Text_MM.Text = "" Then
            Text_MM.Focus()
            EntChk_Proc = False
            Exit Function
        End If
        If Text_DD.Text = "" Then
            Text_DD.Focus()
            EntChk_Proc = False
            Exit Function
        End If

        ' Reached only when every field checked above holds text.
        EntChk_Proc = True
    End Function


End Class
