' Loads a property's detail lines into the grid and writes the property header and its two detail
' tables back to the database. Grid_Dtl_Set builds one grid row per 契約№ from 物件デｨテール２情報 and takes
' the area from 物件デｨテール１情報. Entry_Chk_Proc and Delete_Chk_Proc decide whether a save may go ahead.
' File_UP_Proc puts totals and dates into shared fields (Kuwake, Hirosa_Zentai, Hirosa_heikin,
' Tintairyou_heikin, Yubin_No, Del_Ymd, UP_YMD, UP_TIME), opens MltIO, runs the insert, update or
' delete helpers chosen by up_mode, and then closes it. The helpers read those shared fields, so
' they hold current values only after File_UP_Proc has set them.
Option Strict Off
Option Explicit On

Partial Public Class YK1M05F
    Inherits System.Windows.Forms.Form
    '*****************************************************************
    ' 機能      物件情報登録画面
    '
    ' 機能説明  登録・更新・削除をする
    '*****************************************************************

    ' クラス参照宣言

    ' フィールド宣言

    '詳細情報の表示
    Private Sub Grid_Dtl_Set()
        Dim Row_No As Integer '明細の行カウント
        Dim Col_No As Integer 'コラムカウント
        'データの内容
        Dim SelDataArr() As String
        Dim DtlDataArr() As String
        Dim Last_Idx As Integer
        Dim Dtl_Last_Idx As Integer
        Dim Sel_Where As String
        Dim ColValue As String
        Dim MltName As String
        ' MltName is only passed to the opening read as the name of the table being read.
        MltName = "物件デｨテール２情報"
        ' ColValue holds the zero-padded 契約№ of the grid row being filled, and any record with a
        ' different number opens a new row.
        ColValue = "000000"
        Dtl_Last_Idx = 2
        Row_No = 0
        Col_No = 0
        Sel_Where = "SELECT * FROM 物件デｨテール２情報 WHERE 物件コード = " & Sql_Num(Text_Buken_Cd.Text) & " AND "
        Sel_Where = Sel_Where & "貸付区分 = " & Sql_Num(Text_Kasituke_Kbn.Text)
        ' Sorting by 契約№ and then 表示位置 keeps each contract's records together. Without it, a
        ' change of number would not mean a new contract, and one contract could get several grid
        ' rows.
        Sel_Where = Sel_Where & " ORDER BY 物件コード,物件区分,貸付区分,契約№,表示位置"

        ' Every read returns an array whose last element is the status, "EOF" or "ERR". Only the
        ' status of this opening call is checked here, and records are fetched by DbIndxMltReadFuc
        ' inside the loop.
        SelDataArr = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Sel_Where, MltName)

        ' Last_Idx is taken from the opening array and reused for every later read, so each read
        ' is expected to return an array of the same length.
        Last_Idx = SelDataArr.Length - 1
        If SelDataArr(Last_Idx) = "EOF" Or SelDataArr(Last_Idx) = "ERR" Then
            ' When nothing is found, Max_Row is set to 0 and the grid's row count is left as it
            ' was.
            Max_Row = 0
            Exit Sub
        End If
        Do Until SelDataArr(Last_Idx) = "EOF" Or SelDataArr(Last_Idx) = "ERR"
            SelDataArr = MltRead.DbIndxMltReadFuc(DB_KBN)
            'EOFかERRの場合
            If SelDataArr(Last_Idx) = "EOF" Or SelDataArr(Last_Idx) = "ERR" Then
                ' On the status that ends the read, the grid is cut to the rows built so far, and
                ' Max_Row records that count.
                DataGridViewEX2.RowCount = Row_No
                Max_Row = Row_No
                Exit Do
            End If
            ' Field 3 is used as the 契約№. It is padded to six digits before the compare, so "12"
            ' and "000012" count as the same contract.
            If ColValue <> Format(CInt(SelDataArr(3)), "000000") Then
                Row_No = Row_No + 1
                DataGridViewEX2.RowCount = Row_No
                ColValue = Format(CInt(SelDataArr(3)), "000000")
                ' Column 0 shows the number without padding: "#####0" turns 000012 into "12".
                DataGridViewEX2.Item(0, Row_No - 1).Value = Format(CInt(SelDataArr(3)), "#####0")

                Sel_Where = "SELECT * FROM 物件デｨテール１情報 WHERE 物件コード = " & Sql_Num(Text_Buken_Cd.Text) & " AND "
                Sel_Where = Sel_Where & "貸付区分 = " & Sql_Num(Text_Kasituke_Kbn.Text) & " AND "
                Sel_Where = Sel_Where & "契約№ = " & ColValue
                Sel_Where = Sel_Where & " ORDER BY 物件コード,物件区分,貸付区分,契約№"

                ' A single-record read of the matching 物件デｨテール１情報 row gives the area in field 4,
                ' shown with two decimals: 1234.5 becomes "1,234.50". If no row is found, the area
                ' cell is 0.
                DtlDataArr = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Sel_Where, "物件デｨテール１情報", "")

                Dtl_Last_Idx = DtlDataArr.Length - 1
                If DtlDataArr(Dtl_Last_Idx) = "EOF" Or DtlDataArr(Dtl_Last_Idx) = "ERR" Then
                    DataGridViewEX2.Item(1, Row_No - 1).Value = 0
                Else
                    DataGridViewEX2.Item(1, Row_No - 1).Value = Format(CDbl(DtlDataArr(4)), "#,##0.00")
                End If

            End If

            ' Field 5 holds the item code. Both sides are compared as numbers, so "150" matches
            ' Koumoku_Cd = 150. The amount in field 7 then goes to column index + 2, so with a
            ' match at index 1, the amount 12000 appears as "12,000" in column 3. A record whose
            ' code matches no entry is not shown.
            For Col_No = 0 To Set_Idx
                If Koumoku_Cd(Col_No) = CDbl(Format(CInt(SelDataArr(5)), "000000")) Then
                    DataGridViewEX2.Item(Col_No + 2, Row_No - 1).Value = Format(CInt(SelDataArr(7)), "#,###,##0")
                    Exit For
                End If
            Next

        Loop
    End Sub
    '入力時チェック処理
    Private Function Entry_Chk_Proc()
        ' The checks run in screen order, and the first empty field gets the focus, so the user
        ' lands on the earliest missing value. Any failure leaves the result False.
        Entry_Chk_Proc = False
        If Text_kaku.Text = "" Then
            Text_kaku.Focus()
            Exit Function
        End If
        If Text_Buken_Cd.Text = "" Then
            Text_Buken_Cd.Focus()
            Exit Function
        End If
        If Text_Buken_Kbn.Text = "" Then
            Text_Buken_Kbn.Focus()
            Exit Function
        End If
        If Text_Kasituke_Kbn.Text = "" Then
            ' An empty 貸付区分 sends focus to its own box only when 物件区分 is 1; otherwise focus goes
            ' back to 物件区分.
            If Text_Buken_Kbn.Text = 1 Then
                Text_Kasituke_Kbn.Focus()
            Else
                Text_Buken_Kbn.Focus()
            End If
            Exit Function
        End If
        If Text_Buken_Nm.Text = "" Then
            Text_Buken_Nm.Focus()
            Exit Function
        End If
        If Text_Jyusyo1.Text = "" Then
            Text_Jyusyo1.Focus()
            Exit Function
        End If
        ' For 種類, "0" counts as not entered, the same as blank.
        If Text_Syurui.Text = "" Or Text_Syurui.Text = "0" Then
            Text_Syurui.Focus()
            Exit Function
        End If
        ' No unit line is refused as F12 refuses it; the averages would divide by 0.
        If DataGridViewEX2.RowCount = 0 Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "明細行が存在しません。")
            ' After the message, focus moves through Leave_Focus to the contract-number box.
            Leave_Focus(Text_KeiyakuNo)
            Exit Function
        End If
        Entry_Chk_Proc = True
    End Function
    '削除対象チェック処理
    Private Function Delete_Chk_Proc()
        Dim Sel_Where As String
        Dim SelDataArr() As String
        Dim Last_Idx As Integer
        Dim Ret_State As String

        ' Deleting is blocked when any 賃貸契約ヘッダー情報 row exists for the same 物件コード and 貸付区分. A status
        ' of "ERR" is handled like "EOF", so in that case the result is also True.
        Delete_Chk_Proc = False
        Sel_Where = ""
        Sel_Where = "SELECT * FROM 賃貸契約ヘッダー情報 WHERE "
        Sel_Where = Sel_Where & "物件コード = " & Sql_Num(Text_Buken_Cd.Text) & " AND "
        Sel_Where = Sel_Where & "貸付区分 = " & Sql_Num(Text_Kasituke_Kbn.Text)
        Sel_Where = Sel_Where & " ORDER BY 物件コード,貸付区分"

        SelDataArr = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Sel_Where, "賃貸契約ヘッダー情報", "")
        Last_Idx = SelDataArr.Length - 1        '終了ステータス
        Ret_State = SelDataArr(Last_Idx)
        If Ret_State <> "EOF" And Ret_State <> "ERR" Then
            OrgMsgBox.MsgBoxSetFunc("SYS997", "賃貸契約情報が有り、削除出来ません。")
            Exit Function
        Else
            Delete_Chk_Proc = True
        End If
    End Function
    '入力データの更新処理
    Private Function File_UP_Proc()
        Dim Wareki_yy As String
        Dim Row_No As Integer
        Dim Yuubini As Integer

        File_UP_Proc = False
        ' UP_YMD_TIME is split into an eight-digit yyyyMMdd string and a six-digit HHmmss string,
        ' so 9:05:03 becomes "090503". Every insert and update in this save writes these same two
        ' strings.
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") & Format(UP_YMD_TIME.Month, "00") & Format(UP_YMD_TIME.Day, "00")
        UP_TIME = Format(UP_YMD_TIME.Hour, "00") & Format(UP_YMD_TIME.Minute, "00") & Format(UP_YMD_TIME.Second, "00")

        ' Derived values are computed only for add (1) and update (2). In delete mode (3) they
        ' keep whatever they held before, and the delete helpers do not use them.
        If up_mode = 1 Or up_mode = 2 Then

            ' The postal code is stored as the two input parts joined with no separator.
            Yubin_No = Text_YuNo1.Text & Text_YuNo2.Text

            ' "00" in the year box means there is no deletion date. Any other year is shifted by
            ' Wareki_Sta_yy to a four-digit year, and month and day are padded to two digits to
            ' form yyyyMMdd.
            If Text_DelYY.Text <> "00" Then
                Wareki_yy = CStr(CInt(Text_DelYY.Text) + Wareki_Sta_yy)
                Del_Ymd = Format(CInt(Wareki_yy), "0000") & Format(CInt(Text_DelMM.Text), "00") & Format(CInt(Text_DelDD.Text), "00")
            Else
                Del_Ymd = "00000000"

            End If
            ' Kuwake counts every grid row, including rows with a blank contract number. The sums
            ' skip those rows, but the divisor still counts them.
            Kuwake = DataGridViewEX2.Rows.Count
            Row_No = 0
            Hirosa_heikin = 0
            Hirosa_Zentai = 0
            Tintairyou_heikin = 0
            Yuubini = 0
            Do While Row_No < Kuwake
                Row_No = Row_No + 1
                If DataGridViewEX2.Item(0, Row_No - 1).Value <> "" Then
                    ' Column 2 is the first item column (Koumoku_Cd index 0), so the average rent
                    ' is built only from that item's amounts.
                    Hirosa_Zentai = Hirosa_Zentai + DataGridViewEX2.Item(1, Row_No - 1).Value
                    Yuubini = Yuubini + DataGridViewEX2.Item(2, Row_No - 1).Value
                End If
            Loop

            ' Example: areas 30 and 50 with amounts 60001 and 80000 over 2 rows give Hirosa_heikin
            ' 40. The rent average is 70000.5, which CInt rounds to the even value 70000.
            Hirosa_heikin = Hirosa_Zentai / Kuwake
            Tintairyou_heikin = CInt(Yuubini / Kuwake)
        End If

        ' The connection is opened before any write. If it fails, nothing is written and the
        ' result is False.
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) <> True Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Exit Function
        End If

        ' Add inserts the header, then the 物件デｨテール１情報 rows, then the 物件デｨテール２情報 rows. The first
        ' failing step skips the remaining steps and the close call, and the result is False.
        If up_mode = 1 Then
            If Buken_Hed_add() = False Then Exit Function
            If Buken_Dtl1_add() = False Then Exit Function
            If Buken_Dtl2_add() = False Then Exit Function
        End If
        ' Update changes the header in place but replaces both detail tables. Each table is
        ' deleted before its rows are inserted again, so old lines for this 物件コード and 貸付区分 are not
        ' left beside the new ones.
        If up_mode = 2 Then
            If Buken_Hed_Upd() = False Then Exit Function
            If Buken_Dtl1_Del() = False Then Exit Function
            If Buken_Dtl1_Upd() = False Then Exit Function
            If Buken_Dtl2_Del() = False Then Exit Function
            If Buken_Dtl2_add() = False Then Exit Function
        End If
        ' Delete removes the header and both detail tables for this 物件コード and 貸付区分.
        If up_mode = 3 Then
            If Buken_Hed_Del() = False Then Exit Function
            If Buken_Dtl1_Del() = False Then Exit Function
            If Buken_Dtl2_Del() = False Then Exit Function
        End If

        ' Only after the close succeeds does the save report True.
        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) <> True Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Exit Function
        End If
        File_UP_Proc = True
    End Function
    '物件ヘッダー情報処理
    '更新データの追加処理
    Private Function Buken_Hed_add()
        Dim Hoyouc As String
        Dim Hirosac As String
        Dim Hirosaz As String
        Dim Tintairyouc As String
        Buken_Hed_add = False
        ' The shared values are written as zero-padded text: Kuwake 2 becomes "002", an average
        ' area of 40 becomes "0040.000", a total of 80 becomes "000000080.000", and a rent of
        ' 70000 becomes "00070000".
        Hoyouc = Format(Kuwake, "000")
        Hirosac = Format(CDbl(Hirosa_heikin), "0000.000")
        Hirosaz = Format(CDbl(Hirosa_Zentai), "000000000.000")
        Tintairyouc = Format(Tintairyou_heikin, "00000000")
        Dim Sel_Where As String
        Dim UpdateCmd As String
        '挿入文実行
        Sel_Where = ""

        Sel_Where = ""
        Sel_Where = "INSERT INTO 物件ヘッダー情報( "
        Sel_Where = Sel_Where & "物件コード,"
        Sel_Where = Sel_Where & "物件区分,"
        Sel_Where = Sel_Where & "貸付区分,"
        Sel_Where = Sel_Where & "物件名,"
        Sel_Where = Sel_Where & "物件名ふりなが,"
        Sel_Where = Sel_Where & "物件名略称,"
        Sel_Where = Sel_Where & "郵便番号,"
        Sel_Where = Sel_Where & "住所１,"
        Sel_Where = Sel_Where & "住所２,"
        Sel_Where = Sel_Where & "物件削除日,"
        Sel_Where = Sel_Where & "種類,"
        Sel_Where = Sel_Where & "区分け数,"
        Sel_Where = Sel_Where & "平均広さ,"
        Sel_Where = Sel_Where & "全体の広さ,"
        Sel_Where = Sel_Where & "平均賃貸料,"
        Sel_Where = Sel_Where & "契約期間,"
        Sel_Where = Sel_Where & "ＵＰＤ日付,"
        Sel_Where = Sel_Where & "ＵＰＤ時間) "
        Sel_Where = Sel_Where & "VALUES("
        Sel_Where = Sel_Where & Sql_Num(Text_Buken_Cd.Text) & ","
        Sel_Where = Sel_Where & Sql_Num(Text_Buken_Kbn.Text) & ","
        Sel_Where = Sel_Where & Sql_Num(Text_Kasituke_Kbn.Text) & ","
        Sel_Where = Sel_Where & "'" & Sql_Str(Text_Buken_Nm.Text) & "',"
        ' 物件名ふりなが does not come from any input box; it is always stored as a single double-quote
        ' character.
        Sel_Where = Sel_Where & "'" & """" & "',"
        Sel_Where = Sel_Where & "'" & Sql_Str(Text_Ryakusyou.Text) & "',"
        Sel_Where = Sel_Where & "'" & Sql_Str(Yubin_No) & "',"
        Sel_Where = Sel_Where & "'" & Sql_Str(Text_Jyusyo1.Text) & "',"
        Sel_Where = Sel_Where & "'" & Sql_Str(Text_Jyusyo2.Text) & "',"
        ' Del_Ymd is "00000000" when no deletion date was entered.
        Sel_Where = Sel_Where & "'" & Del_Ymd & "',"
        Sel_Where = Sel_Where & Sql_Num(Text_Syurui.Text) & ","   '数値はｼﾝｸﾞﾙｸｫｰﾃｰｼｮﾝ不要
        Sel_Where = Sel_Where & "'" & Hoyouc & "',"
        Sel_Where = Sel_Where & "'" & Hirosac & "',"
        Sel_Where = Sel_Where & "'" & Hirosaz & "',"
        Sel_Where = Sel_Where & "'" & Tintairyouc & "',"
        Sel_Where = Sel_Where & Sql_Num(Text_KeiyakuNensu.Text) & ","
        Sel_Where = Sel_Where & "'" & UP_YMD & "',"
        Sel_Where = Sel_Where & "'" & UP_TIME & "')"

        UpdateCmd = Sel_Where
        If MltIO.DbIndxMltKouFuc(DB_KBN, UpdateCmd) <> True Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,登録されませんでした。(物件ヘッダー情報)")
            Exit Function
        End If
        Buken_Hed_add = True
    End Function
    '更新データの追加処理
    Private Function Buken_Dtl1_add()
        Dim Sel_Where As String
        Dim UpdateCmd As String
        Dim Row_No As Integer
        Dim BangoC As String
        Dim Menseki As String

        Buken_Dtl1_add = False
        Sel_Where = ""
        '挿入文実行
        Row_No = 0
        Do While Row_No < Kuwake
            Row_No = Row_No + 1
            ' Rows whose contract-number cell compares equal to 0 are skipped, so they get no
            ' 物件デｨテール１情報 row.
            If DataGridViewEX2.Item(0, Row_No - 1).Value <> 0 Then
                ' The contract number and area are inserted as unquoted number literals, for
                ' example 000012 and 0040.000.
                BangoC = Format(CInt(DataGridViewEX2.Item(0, Row_No - 1).Value), "000000")
                Menseki = Format(CDbl(DataGridViewEX2.Item(1, Row_No - 1).Value), "0000.000")
                '新規処理
                Sel_Where = ""
                Sel_Where = "INSERT INTO 物件デｨテール１情報( "
                Sel_Where = Sel_Where & "物件コード,"
                Sel_Where = Sel_Where & "物件区分,"
                Sel_Where = Sel_Where & "貸付区分,"
                Sel_Where = Sel_Where & "契約№,"
                Sel_Where = Sel_Where & "貸付面積,"
                Sel_Where = Sel_Where & "空室年月日,"
                Sel_Where = Sel_Where & "物件削除日,"
                Sel_Where = Sel_Where & "ＵＰＤ日付,"
                Sel_Where = Sel_Where & "ＵＰＤ時間) "
                Sel_Where = Sel_Where & "VALUES("
                Sel_Where = Sel_Where & Sql_Num(Text_Buken_Cd.Text) & ","
                Sel_Where = Sel_Where & Sql_Num(Text_Buken_Kbn.Text) & ","
                Sel_Where = Sel_Where & Sql_Num(Text_Kasituke_Kbn.Text) & ","
                Sel_Where = Sel_Where & BangoC & ","
                Sel_Where = Sel_Where & Menseki & ","
                ' A newly added line always starts with 空室年月日 set to '00000000'.
                Sel_Where = Sel_Where & "'00000000',"
                Sel_Where = Sel_Where & "'" & Del_Ymd & "',"
                Sel_Where = Sel_Where & "'" & UP_YMD & "',"
                Sel_Where = Sel_Where & "'" & UP_TIME & "')"
                UpdateCmd = Sel_Where
                If MltIO.DbIndxMltKouFuc(DB_KBN, UpdateCmd) <> True Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,登録されませんでした。(物件デｨテール１情報)")
                    Exit Function
                End If
            End If
        Loop

        Buken_Dtl1_add = True
    End Function
    '更新データの追加処理
    Private Function Buken_Dtl2_add()
        Dim Sel_Where As String
        Dim Row_No As Integer
        Dim Sikin As String
        Dim Hyouji_Idx As Integer
        Dim Koumoku As String
        Dim Sinki_Ku As String
        Dim Tujyou_Ku As String
        Dim Kousin_Ku As String
        Dim Hyoujiic As String
        Dim BangoC2 As String
        Dim UpdateCmd As String

        Buken_Dtl2_add = False
        Sel_Where = ""
        Row_No = 0
        Do While Row_No < Kuwake
            Row_No = Row_No + 1
            If DataGridViewEX2.Item(0, Row_No - 1).Value <> 0 Then
                Hyouji_Idx = 0
                ' For each row, item slots 0 to 9 are written in order until the first Koumoku_Cd
                ' of 0, so slots after a zero code are never stored. Each slot writes one row even
                ' when its cell is blank.
                Do Until Hyouji_Idx > 9 Or Koumoku_Cd(Hyouji_Idx) = 0
                    If DataGridViewEX2.Item(Hyouji_Idx + 2, Row_No - 1).Value = "" Then
                        Sikin = "000000000"
                    Else
                        ' A blank cell is stored as nine zeros. Otherwise the cell is converted to
                        ' an integer and padded, so "12,000" becomes "000012000".
                        Sikin = Format(CInt(DataGridViewEX2.Item(Hyouji_Idx + 2, Row_No - 1).Value), "000000000")
                    End If
                    ' Code, name, display position and the three output flags come from parallel
                    ' arrays at the same index. Those arrays must be filled so that index i
                    ' matches grid column i + 2.
                    Koumoku = Format(Koumoku_Cd(Hyouji_Idx), "000000")
                    Hyoujiic = Format(Hyoujiiti(Hyouji_Idx), "00")
                    Sinki_Ku = Format(Sinki_Kbn(Hyouji_Idx), "0")
                    Tujyou_Ku = Format(Tujyou_Kbn(Hyouji_Idx), "0")
                    Kousin_Ku = Format(Kousin_Kbn(Hyouji_Idx), "0")
                    BangoC2 = Format(CInt(DataGridViewEX2.Item(0, Row_No - 1).Value), "000000")
                    Sel_Where = ""
                    Sel_Where = "INSERT INTO 物件デｨテール２情報( "
                    Sel_Where = Sel_Where & "物件コード,"
                    Sel_Where = Sel_Where & "物件区分,"
                    Sel_Where = Sel_Where & "貸付区分,"
                    Sel_Where = Sel_Where & "契約№,"
                    Sel_Where = Sel_Where & "表示位置,"
                    Sel_Where = Sel_Where & "管理項目コード,"
                    Sel_Where = Sel_Where & "管理項目名,"
                    Sel_Where = Sel_Where & "契約金額,"
                    Sel_Where = Sel_Where & "新規出力区分,"
                    Sel_Where = Sel_Where & "通常出力区分,"
                    Sel_Where = Sel_Where & "更新出力区分,"
                    Sel_Where = Sel_Where & "物件削除日,"
                    Sel_Where = Sel_Where & "ＵＰＤ日付,"
                    Sel_Where = Sel_Where & "ＵＰＤ時間) "
                    Sel_Where = Sel_Where & "VALUES("
                    Sel_Where = Sel_Where & Sql_Num(Text_Buken_Cd.Text) & ","
                    Sel_Where = Sel_Where & Sql_Num(Text_Buken_Kbn.Text) & ","
                    Sel_Where = Sel_Where & Sql_Num(Text_Kasituke_Kbn.Text) & ","
                    Sel_Where = Sel_Where & BangoC2 & ","
                    Sel_Where = Sel_Where & Hyoujiic & ","
                    Sel_Where = Sel_Where & Koumoku & ","
                    Sel_Where = Sel_Where & "'" & Sql_Str(Koumoku_Nm(Hyouji_Idx)) & "',"
                    Sel_Where = Sel_Where & Sikin & ","
                    Sel_Where = Sel_Where & Sinki_Ku & ","
                    Sel_Where = Sel_Where & Tujyou_Ku & ","
                    Sel_Where = Sel_Where & Kousin_Ku & ","
                    Sel_Where = Sel_Where & "'" & Del_Ymd & "',"
                    Sel_Where = Sel_Where & "'" & UP_YMD & "',"
                    Sel_Where = Sel_Where & "'" & UP_TIME & "')"
                    UpdateCmd = Sel_Where
                    '更新ファイルの追加
                    If MltIO.DbIndxMltKouFuc(DB_KBN, UpdateCmd) <> True Then
                        OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,登録されませんでした。(物件デｨテール２情報)")
                        Exit Function
                    End If
                    Hyouji_Idx = Hyouji_Idx + 1
                Loop
            End If
        Loop

        Buken_Dtl2_add = True
    End Function
    '更新データの変更処理
    Private Function Buken_Hed_Upd()
        Dim Hoyouc As String
        Dim Hirosac As String
        Dim Hirosaz As String
        Dim Tintairyouc As String
        Buken_Hed_Upd = False
        Hoyouc = Format(Kuwake, "000")
        Hirosac = Format(CDbl(Hirosa_heikin), "0000.000")
        Hirosaz = Format(CDbl(Hirosa_Zentai), "000000000.000")
        Tintairyouc = Format(Tintairyou_heikin, "00000000")
        Dim Sel_Where As String
        Dim UpdateCmd As String
        Sel_Where = ""
        Sel_Where = ""
        ' Every non-key header column is rewritten. The row is matched on 物件コード, 物件区分 and 貸付区分,
        ' while the delete helpers match on 物件コード and 貸付区分 only.
        Sel_Where = Sel_Where & "UPDATE 物件ヘッダー情報 SET "
        Sel_Where = Sel_Where & " 物件名 = " & "'" & Sql_Str(Text_Buken_Nm.Text) & "', "
        Sel_Where = Sel_Where & " 物件名略称 = " & "'" & Sql_Str(Text_Ryakusyou.Text) & "', "
        Sel_Where = Sel_Where & " 郵便番号 = " & "'" & Sql_Str(Yubin_No) & "', "
        Sel_Where = Sel_Where & " 住所１ = " & "'" & Sql_Str(Text_Jyusyo1.Text) & "', "
        Sel_Where = Sel_Where & " 住所２ = " & "'" & Sql_Str(Text_Jyusyo2.Text) & "', "
        Sel_Where = Sel_Where & " 物件削除日 = " & "'" & Del_Ymd & "', "
        Sel_Where = Sel_Where & " 種類 = " & Sql_Num(Text_Syurui.Text) & ", "
        Sel_Where = Sel_Where & " 区分け数 = " & "'" & Hoyouc & "', "
        Sel_Where = Sel_Where & " 平均広さ = " & "'" & Hirosac & "', "
        Sel_Where = Sel_Where & " 全体の広さ = " & "'" & Hirosaz & "', "
        Sel_Where = Sel_Where & " 平均賃貸料 = " & "'" & Tintairyouc & "', "
        Sel_Where = Sel_Where & " 契約期間 = " & Sql_Num(Text_KeiyakuNensu.Text) & ", "
        Sel_Where = Sel_Where & " ＵＰＤ日付 = " & UP_YMD & ", "
        Sel_Where = Sel_Where & " ＵＰＤ時間 = '" & UP_TIME & "' "
        Sel_Where = Sel_Where & " WHERE "
        Sel_Where = Sel_Where & " 物件コード = " & Sql_Num(Text_Buken_Cd.Text) & " AND "
        Sel_Where = Sel_Where & " 物件区分 = " & Sql_Num(Text_Buken_Kbn.Text) & " AND "
        Sel_Where = Sel_Where & " 貸付区分 = " & Sql_Num(Text_Kasituke_Kbn.Text)

        UpdateCmd = Sel_Where

        '更新ファイルの追加
        If MltIO.DbIndxMltKouFuc(DB_KBN, UpdateCmd) <> True Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(物件ヘッダー情報)")
            Exit Function
        End If

        Buken_Hed_Upd = True
    End Function
    '更新データの変更処理
    Private Function Buken_Dtl1_Upd()
        Dim Sel_Where As String
        Dim SelDataArr() As String
        Dim Last_Idx As Integer
        Dim Row_No As Integer
        Dim UpdateCmd As String
        Dim BangoC As String
        Dim Menseki As String
        Dim Src_KeiyakuKikan As String

        Buken_Dtl1_Upd = False
        Sel_Where = ""
        Row_No = 0
        Last_Idx = 0
        UpdateCmd = ""
        Do While Row_No < Kuwake
            Row_No = Row_No + 1
            If DataGridViewEX2.Item(0, Row_No - 1).Value <> 0 Then
                BangoC = Format(CInt(DataGridViewEX2.Item(0, Row_No - 1).Value), "000000")
                Menseki = Format(CDbl(DataGridViewEX2.Item(1, Row_No - 1).Value), "0000.000")
                ' For each contract, the latest 契約期間TO and the latest 解約日 are read from the rental
                ' contracts. The chosen value becomes 空室年月日 for the new detail row.
                Sel_Where = "SELECT MAX(契約期間TO), MAX(解約日) FROM 賃貸契約ヘッダー情報 "
                Sel_Where = Sel_Where & " WHERE 物件コード = " & Sql_Num(Text_Buken_Cd.Text) & " AND "
                Sel_Where = Sel_Where & " 貸付区分 = " & Sql_Num(Text_Kasituke_Kbn.Text) & " AND "
                Sel_Where = Sel_Where & " 契約№ = " & BangoC

                SelDataArr = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Sel_Where, "賃貸契約ヘッダー情報", "")
                Last_Idx = SelDataArr.Length - 1
                Src_KeiyakuKikan = ""
                If SelDataArr(Last_Idx) <> "EOF" And SelDataArr(Last_Idx) <> "ERR" Then
                    ' Both values are compared as text. Same-length yyyyMMdd strings compare in
                    ' date order, so the later of the two is taken. Whenever the 契約期間TO value is
                    ' empty, "00000000" is used instead.
                    If SelDataArr(0) > SelDataArr(1) Then
                        If SelDataArr(0) = "" Then
                            Src_KeiyakuKikan = "00000000"
                        Else
                            Src_KeiyakuKikan = SelDataArr(0)
                        End If
                    Else
                        If SelDataArr(0) = "" Then
                            Src_KeiyakuKikan = "00000000"
                        Else
                            Src_KeiyakuKikan = SelDataArr(1)
                        End If
                    End If
                Else
                    ' With no contract row, or with a read error, the vacancy date is "00000000".
                    Src_KeiyakuKikan = "00000000"
                End If
                Sel_Where = ""
                Sel_Where = "INSERT INTO 物件デｨテール１情報( "
                Sel_Where = Sel_Where & "物件コード,"
                Sel_Where = Sel_Where & "物件区分,"
                Sel_Where = Sel_Where & "貸付区分,"
                Sel_Where = Sel_Where & "契約№,"
                Sel_Where = Sel_Where & "貸付面積,"
                Sel_Where = Sel_Where & "空室年月日,"
                Sel_Where = Sel_Where & "物件削除日,"
                Sel_Where = Sel_Where & "ＵＰＤ日付,"
                Sel_Where = Sel_Where & "ＵＰＤ時間) "
                Sel_Where = Sel_Where & "VALUES("
                Sel_Where = Sel_Where & Sql_Num(Text_Buken_Cd.Text) & ","
                Sel_Where = Sel_Where & Sql_Num(Text_Buken_Kbn.Text) & ","
                Sel_Where = Sel_Where & Sql_Num(Text_Kasituke_Kbn.Text) & ","
                Sel_Where = Sel_Where & BangoC & ","
                Sel_Where = Sel_Where & Menseki & ","
                ' Unlike Buken_Dtl1_add, which always writes '00000000', an update stores a
                ' vacancy date derived from the contracts.
                Sel_Where = Sel_Where & "'" & Sql_Str(Src_KeiyakuKikan) & "',"
                Sel_Where = Sel_Where & "'" & Del_Ymd & "',"
                Sel_Where = Sel_Where & "'" & UP_YMD & "',"
                Sel_Where = Sel_Where & "'" & UP_TIME & "')"
                UpdateCmd = Sel_Where
                If MltIO.DbIndxMltKouFuc(DB_KBN, UpdateCmd) <> True Then
                    OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,登録されませんでした。(物件デｨテール１情報)")
                    Exit Function
                End If
            End If
        Loop
        Buken_Dtl1_Upd = True
    End Function
    '削除処理
    Private Function Buken_Hed_Del()
        Dim Sel_Where As String
        Dim UpdateCmd As String
        Buken_Hed_Del = False
        Sel_Where = ""

        Sel_Where = ""
        ' Because the delete keys only on 物件コード and 貸付区分, rows with any 物件区分 for that pair are
        ' removed.
        Sel_Where = Sel_Where & "DELETE FROM 物件ヘッダー情報 WHERE "
        Sel_Where = Sel_Where & " 物件コード = " & Sql_Num(Text_Buken_Cd.Text) & " AND "
        Sel_Where = Sel_Where & " 貸付区分 = " & Sql_Num(Text_Kasituke_Kbn.Text)

        UpdateCmd = Sel_Where
        If MltIO.DbIndxMltKouFuc(DB_KBN, UpdateCmd) <> True Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,削除されませんでした。(物件ヘッダー情報)")
            Exit Function
        End If
        Buken_Hed_Del = True
    End Function
    '削除処理
    Private Function Buken_Dtl1_Del()
        Dim Sel_Where As String
        Dim UpdateCmd As String
        Buken_Dtl1_Del = False
        Sel_Where = ""

        Sel_Where = ""
        Sel_Where = Sel_Where & "DELETE FROM 物件デｨテール１情報 WHERE "
        Sel_Where = Sel_Where & " 物件コード = " & Sql_Num(Text_Buken_Cd.Text) & " AND "
        Sel_Where = Sel_Where & " 貸付区分 = " & Sql_Num(Text_Kasituke_Kbn.Text)

        UpdateCmd = Sel_Where
        If MltIO.DbIndxMltKouFuc(DB_KBN, UpdateCmd) <> True Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,削除されませんでした。(物件デｨテール１情報)")
            Exit Function
        End If
        Buken_Dtl1_Del = True
    End Function
    'デｨテール情報2更新データの削除処理
    Private Function Buken_Dtl2_Del()
        Dim Sel_Where As String
        Dim UpdateCmd As String

        Buken_Dtl2_Del = False
        Sel_Where = ""

        Sel_Where = ""
        Sel_Where = Sel_Where & "DELETE FROM 物件デｨテール２情報 WHERE "
        Sel_Where = Sel_Where & " 物件コード = " & Sql_Num(Text_Buken_Cd.Text) & " AND "
        Sel_Where = Sel_Where & " 貸付区分 = " & Sql_Num(Text_Kasituke_Kbn.Text)

        UpdateCmd = Sel_Where
        If MltIO.DbIndxMltKouFuc(DB_KBN, UpdateCmd) <> True Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,削除されませんでした。(物件デｨテール２情報)")
            Exit Function
        End If
        Buken_Dtl2_Del = True
    End Function
    'SQL文字列値のエスケープ
    Private Function Sql_Str(ByVal Value As String) As String
        ' Each single quote is doubled so the text stays inside its quoted literal: a'b becomes
        ' a''b.
        Return Replace(Value, "'", "''")
    End Function
    'SQL数値の確認
    Private Function Sql_Num(ByVal Value As String) As String
        ' Text that IsNumeric accepts goes into the SQL unchanged, and anything else becomes the
        ' word NULL. For example, "12" gives 12, while "" or "x" gives NULL.
        If IsNumeric(Value) Then
            Return Value
        End If
        Return "NULL"
    End Function
End Class
