' Fills the form's contract fields from database lookups and checks an entered date against income
' rows already processed. The string field Grd_Dsp_No records which guide list the grid is
' showing. The grid's F9 handler copies the chosen row into the text boxes, calls the table
' readers and then clears that field. dsp_init must run first, since it loads SysCon_r (which
' gives the year offset Kei_Seiyy) and Ohnar_r, and later queries and date conversions read both.
' TinKeyHed_tbl_read keeps its row in read_T_Hed, which Yatin_Nyu_Chk later uses as its key, and
' each reader treats an array ending in "EOF" or "ERR" as no record.
Option Strict Off
Imports GaidoDsp

Partial Public Class YK1I03F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the F9 selection prompt only while a guide list is active, that is while Grd_Dsp_No is
    ''' non-empty.
    ''' </summary>
    Private Sub DataGridViewEX1_Enter(sender As Object, e As EventArgs) Handles DataGridViewEX1.Enter
        If Grd_Dsp_No <> "" Then Labe_Memo.Text = "選択してください。　　［Ｆ９：行選択］                                     Ｅｓｃ：終了"
    End Sub

    ''' <summary>グリッドビューキー押す系イベント時の処理。</summary>
    Private Sub DataGridViewEX1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewEX1.KeyDown
        'F9の処理
        If Grd_Dsp_No = "" Then Exit Sub
        ' F9 takes the row under the current cell. Each mode block below ends by clearing
        ' Grd_Dsp_No, so at most one block runs per key press even though they are separate If
        ' statements.
        If e.KeyCode = Keys.F9 Then					'F9ボタンだったら
            Dim StRow As Long
            Dim curCell As Long
            curCell = DataGridViewEX1.CurrentCell.RowIndex		'カレントセルの行インデックスを取得
            StRow = curCell

            '-- ガイド動作 -【契約者】 --------------------------------------------'
            If Grd_Dsp_No = "2" Then						'カーソルオブジェ位置が「契約者」の時
                ' Mode 2 copies the holder code from column 0 and reads the name for it, then
                ' returns to the code box.
                Text_KeiYakuShyaNo.Text = DataGridViewEX1.Rows(StRow).Cells(0).Value    '契約者コードをテキストボックスにコピー
                Call Keiyaku_tbl_read()				                    '契約者テーブルを表示
                Text_KeiYakuShyaNo.Focus()                                              '契約者コードにフォーカスを戻す
                Grd_Dsp_No = ""
            End If

            '-- ガイド動作 -【物件名】 --------------------------------------------'
            If Grd_Dsp_No = "3" Then						'カーソルオブジェがテキスト「物件コード」位置の時

                ' Mode 3 fills the property fields from the chosen row. Column 2 holds the lending
                ' class code in its first character and the class name from the third character
                ' on, so "2 ABC" gives class "2" and name "ABC".
                Text_BukenCD.Text = DataGridViewEX1.Rows(StRow).Cells(0).Value
                Labe_BukenNM.Text = DataGridViewEX1.Rows(StRow).Cells(3).Value
                Text_KashiKbn.Text = Mid(DataGridViewEX1.Rows(StRow).Cells(2).Value, 1, 1)
                Labe_KasiKbnNm.Text = Mid(DataGridViewEX1.Rows(StRow).Cells(2).Value, 3, 6)

                ' The same grid is then reused for a contract list. Gaido_Set reconfigures it with
                ' argument 7, the number of the contract-number mode below, before the query
                ' result is loaded into it.
                Call GaidoSet.Gaido_Set(DataGridViewEX1, 7)
                Dim OpnSQL As String
                OpnSQL = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                OpnSQL = OpnSQL & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                OpnSQL = OpnSQL & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                OpnSQL = OpnSQL & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                ' Lists contracts whose end date is on or after element 8 of Ohnar_r, whose update
                ' and settlement dates are both '00000000', and that match the chosen property
                ' code and lending class. Val keeps only the leading numeric part of each box.
                OpnSQL = OpnSQL & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                OpnSQL = OpnSQL & " 賃貸契約ヘッダー情報.更新日 = '" & "00000000" & "' AND "
                OpnSQL = OpnSQL & " 賃貸契約ヘッダー情報.精算日 = '" & "00000000" & "' AND "
                OpnSQL = OpnSQL & " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " AND "
                OpnSQL = OpnSQL & " 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text) & " "
                OpnSQL = OpnSQL & " ORDER BY 契約№,契約期間FROM"

                If GaidoSet.Tbl_Sel_Set_7(DataGridViewEX1, DB_KBN, DB_SET, OpnSQL) = True Then			'該当データ①のセット
                    ' A single match is taken at once, with columns 5 and 6 supplying the keys
                    ' TinKeyHed_tbl_read needs. With several matches the user is sent to the
                    ' contract number box instead.
                    If DataGridViewEX1.RowCount = 1 Then
                        Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value
                        Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value
                        Call TinKeyHed_tbl_read()
                        Call BukenHed_tbl_read()
                        Text_YY.Focus()
                    Else
                        Text_KeiYakuNo.Focus()
                    End If
                    Grd_Dsp_No = ""
                Else    '該当データなし

                    ' No matching contract: report it and send the user back to the property code.
                    Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                    Grd_Dsp_No = ""
                    Text_BukenCD.Focus()
                End If


            End If
            '-- ガイド動作 -【契約№】 --------------------------------------------'
            If Grd_Dsp_No = "7" Then						'カーソルオブジェがテキスト「契約№」位置の時
                ' Mode 7 takes the contract number for display and the two header keys from
                ' columns 5 and 6, then reads the header and property rows. The order matters
                ' because TinKeyHed_tbl_read overwrites the property code and class that
                ' BukenHed_tbl_read queries by.
                Text_KeiYakuNo.Text = DataGridViewEX1.Rows(StRow).Cells(0).Value
                Tintai_Keiyaku_No = DataGridViewEX1.Rows(StRow).Cells(5).Value
                Kousin_Kaisu = DataGridViewEX1.Rows(StRow).Cells(6).Value
                Call TinKeyHed_tbl_read()
                Call BukenHed_tbl_read()
                Text_YY.Focus()
                Grd_Dsp_No = ""
            End If
            '-- ガイド動作 -【契約№の精算】 --------------------------------------------'
            If Grd_Dsp_No = "8" Then						'カーソルオブジェがテキスト「賃貸契約№」位置の時
                ' Mode 8 does the same reads as mode 7 but leaves the contract number box to be
                ' filled by TinKeyHed_tbl_read.
                Tintai_Keiyaku_No = DataGridViewEX1.Rows(StRow).Cells(5).Value
                Kousin_Kaisu = DataGridViewEX1.Rows(StRow).Cells(6).Value
                Call TinKeyHed_tbl_read()
                Call BukenHed_tbl_read()
                Text_YY.Focus()
                Grd_Dsp_No = ""
            End If

        End If

        'Ｅｎｔｅｒが押された場合の処理
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then                      'エンターキーが押されたら
            '-- ガイド動作 -【契約者コード】 -------------------------------------'
            If Grd_Dsp_No = "2" Then
                ' Enter or Tab leaves the grid for the box that opened the list without taking a
                ' row. Grd_Dsp_No is kept, so the list stays active.
                Text_KeiYakuShyaNo.Focus()                                                       '契約者にカーソルを戻す
            End If
            '-- ガイド動作 -【物件コード】 --------------------------------------------'
            If Grd_Dsp_No = "3" Then
                Text_BukenCD.Focus()
            End If
            '-- ガイド動作 -【契約№】 --------------------------------------------'
            If Grd_Dsp_No = "7" Then						'カーソルオブジェがテキスト「契約№」位置の時
                Text_KeiYakuNo.Focus()
            End If
            '-- ガイド動作 -【契約№の精算】 --------------------------------------------'
            If Grd_Dsp_No = "8" Then						'カーソルオブジェがテキスト「賃貸契約№」位置の時
                ' Mode 8 returns to the contract holder box rather than to a contract box.
                Text_KeiYakuShyaNo.Focus()
            End If

        End If

    End Sub

    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        ' Clears every input and label, then reloads the control and owner records. Both readers
        ' end the application if their row is missing.
        Text_BukenCD.Text = ""
        Text_KashiKbn.Text = ""
        Text_KeiYakuNo.Text = ""
        Text_KeiYakuShyaNo.Text = ""
        Text_YY.Text = ""
        Text_MM.Text = ""
        Text_DD.Text = ""

        Text_kaku.Text = ""								''//H250818
        Labe_BukenNM.Text = ""							''//H250818
        Labe_KasiKbnNm.Text = ""						''//H250818
        Labe_Name.Text = ""								''//H250818

        ' SysCon_tbl_read runs before Ohnar_tbl_read, and both leave their rows in fields that the
        ' key handler and the date check read later.
        Call SysCon_tbl_read()							''//H250808 システムコントロール情報tbl_read()移動・KEY=1
        Call Ohnar_tbl_read()
    End Sub

    ''' <summary> オーナー基本情報データの読み込み</summary>
    ''' <remarks></remarks>
    Private Sub Ohnar_tbl_read()
        Dim OpnSQL As String
        Dim SQLcnt As Integer
        OpnSQL = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

        '２）データ読み込み指示
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, OpnSQL, "オーナー基本情報", "オーナー基本情報は存在しません。")
        ' The reader returns a string array whose last element is "EOF" or "ERR" when no row was
        ' read. On success the row stays in Ohnar_r for later queries; otherwise the application
        ' exits.
        SQLcnt = Ohnar_r.Length - 1
        '３）データの取り出し
        If Ohnar_r(SQLcnt) <> "EOF" And Ohnar_r(SQLcnt) <> "ERR" Then
        Else
            Application.Exit()
        End If
    End Sub

    ''' <summary>システムコントロールTBL読み込み処理</summary>
    Private Sub SysCon_tbl_read()
        Dim OpnSQL As String
        Dim SQLcnt As Integer

        '１）読み込みSQL文作成処理
        OpnSQL = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"

        '２）データ読み込み指示
        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, OpnSQL, "システムコントロール情報", "システムコントロール情報は存在しません。")
        SQLcnt = SysCon_r.Length - 1

        '３）データの取り出し
        If SysCon_r(SQLcnt) <> "EOF" And SysCon_r(SQLcnt) <> "ERR" Then
            ' Element 17 goes to the label, and element 18 becomes Kei_Seiyy. That offset is
            ' subtracted from four-digit years for display and added back on input, so 2013 with
            ' an offset of 2000 shows as 13.
            Labe_RekiNM.Text = SysCon_r(17)
            Kei_Seiyy = SysCon_r(18)

        Else
            Application.Exit()
        End If
    End Sub

    ''' <summary>物件ヘッダーTBL読み込み処理</summary>
    Private Sub BukenHed_tbl_read()
        Dim OpnSQL As String
        Dim SQLcnt As Integer
        Dim ret_array() As String
        OpnSQL = ""
        ' The query is only built when a lending class is entered. The property code and class
        ' pass through Val, so leading zeros from the formatted boxes are dropped.
        If Text_KashiKbn.Text <> "" Then				'貸付区分が入力されていたら
            OpnSQL = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Val(Text_BukenCD.Text) & " AND "
            OpnSQL = OpnSQL & "貸付区分 = " & Val(Text_KashiKbn.Text)
        End If
        ret_array = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, OpnSQL, "物件ヘッダー情報", "物件ヘッダー情報は存在しません。")
        SQLcnt = ret_array.Length - 1
        If ret_array(SQLcnt) <> "EOF" And ret_array(SQLcnt) <> "ERR" Then

            Labe_BukenNM.Text = ret_array(3)						'物件名
            ' Element 1 is compared to class numbers, and element 2 decides between the two names
            ' for class 1. For example, (1, 2) and (2, anything) both give the parking name, and
            ' an unlisted class leaves the name blank.
            If ret_array(1) = 1 And ret_array(2) = 1 Then
                Labe_KasiKbnNm.Text = "部　屋"						'貸付区分名
            ElseIf ret_array(1) = 1 And ret_array(2) = 2 Then
                Labe_KasiKbnNm.Text = "駐車場"
            ElseIf ret_array(1) = 2 Then
                Labe_KasiKbnNm.Text = "駐車場"
            ElseIf ret_array(1) = 3 Then
                Labe_KasiKbnNm.Text = "土　地"
            Else
                Labe_KasiKbnNm.Text = ""
            End If
        Else
            ' No property row: clear the name and send the user to the lending class box.
            Labe_BukenNM.Text = ""										'物件名クリア
            Text_KashiKbn.Focus()
        End If
    End Sub

    ''' <summary>物件デｨテール1TBL読み込み処理</summary>
    Private Sub BukenDT1_tbl_read()

        Dim OpnSQL As String
        Dim SQLcnt As Integer
        Dim ret_array() As String

        ' Keys the detail row by property code, lending class and contract number, each read from
        ' its box through Val.
        OpnSQL = "SELECT * FROM 物件デｨテール１情報 WHERE 物件コード = " & Val(Text_BukenCD.Text)
        OpnSQL = OpnSQL & " AND 貸付区分 = " & Val(Text_KashiKbn.Text)
        OpnSQL = OpnSQL & " AND 契約№ = " & Val(Text_KeiYakuNo.Text)

        ret_array = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, OpnSQL, "物件デｨテール１情報", "物件デｨテール１情報は存在しません。")
        SQLcnt = ret_array.Length - 1

    End Sub

    ''' <summary>契約者テーブル読込処理</summary>
    Private Sub Keiyaku_tbl_read()

        Dim OpnSQL As String
        Dim SQLcnt As Integer
        Dim ret_array() As String

        ' Looks up the holder by the number in Text_KeiYakuShyaNo, so callers must set that box
        ' first, as TinKeyHed_tbl_read does.
        OpnSQL = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & Val(Text_KeiYakuShyaNo.Text)
        ret_array = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, OpnSQL, "契約者情報", "契約者情報は存在しません。")
        SQLcnt = ret_array.Length - 1								'//H250828
        '３）データの取り出し
        If ret_array(SQLcnt) <> "EOF" And ret_array(SQLcnt) <> "ERR" Then		'//H250828

            ' Element 1 of the holder row supplies the name label.
            Labe_Name.Text = ret_array(1)	 						'//H250828氏名

        Else														'//H250828　レコードが無い時に氏名部分をクリアする。//H250828
            Labe_Name.Text = ""										'//H250828
            Text_KeiYakuShyaNo.Focus()								'//H250828	
        End If														'//H250828
    End Sub

    ''' <summary>
    ''' Needs Tintai_Keiyaku_No and Kousin_Kaisu to be set by the grid handler. The row found is
    ''' kept in read_T_Hed for Yatin_Nyu_Chk.
    ''' </summary>
    Private Sub TinKeyHed_tbl_read()

        Dim OpnSQL As String
        Dim SQLcnt As Integer
        Dim Yr As String
        Dim Mn As String
        Dim Dd As String
        Dim Ymd As String
        Dim HenY As String

        Yr = ""
        Mn = ""
        Dd = ""
        Ymd = ""
        HenY = ""
        OpnSQL = "SELECT * FROM 賃貸契約ヘッダー情報 "
        OpnSQL = OpnSQL & " WHERE 賃貸契約№ = " & Tintai_Keiyaku_No & " AND "
        OpnSQL = OpnSQL & " 更新回数 = " & Kousin_Kaisu
        read_T_Hed = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, OpnSQL, "賃貸契約ヘッダー情報", "賃貸契約ヘッダー情報は存在しません。")
        SQLcnt = read_T_Hed.Length - 1
        If read_T_Hed(SQLcnt) <> "EOF" And read_T_Hed(SQLcnt) <> "ERR" Then
            ' Codes are shown zero-padded to six digits, so 42 becomes "000042"; the class is
            ' shown as one digit.
            Text_BukenCD.Text = Format(CLng(read_T_Hed(3)), "000000")
            Text_KashiKbn.Text = Format(CInt(read_T_Hed(5)), "0")
            Text_KeiYakuShyaNo.Text = Format(CLng(read_T_Hed(2)), "000000")		'契約者№
            Text_KeiYakuNo.Text = Format(CInt(read_T_Hed(6)), "000000")

            ' Element 13 holds a yyyymmdd date. When it is nonzero it is split into the three date
            ' boxes, with the year reduced by Kei_Seiyy, so "20130905" with an offset of 2000
            ' shows 13, 09 and 05.
            If Val(read_T_Hed(13)) <> 0 Then		'解約日 ≠ 00000000 の時
                Yr = Mid(read_T_Hed(13), 1, 4)
                Text_YY.Text = Format(CInt(Yr) - Kei_Seiyy, "00")
                Text_MM.Text = Mid(read_T_Hed(13), 5, 2)
                Text_DD.Text = Mid(read_T_Hed(13), 7, 2)
            Else
                Text_YY.Text = ""
                Text_MM.Text = ""
                Text_DD.Text = ""
            End If

            ' Runs last because it reads the holder number just written into Text_KeiYakuShyaNo.
            Call Keiyaku_tbl_read()				'契約者Tbl読込み
        End If
    End Sub


    ''' <summary>End・入力項目関係処理</summary>
    Private Function Yatin_Nyu_Chk()
        Dim Yr As String
        Dim Mn As String
        Dim Dd As String
        Dim Ymd As String
        Dim HenY As String
        Dim StrDisp1 As String

        Yr = ""
        Mn = ""
        Dd = ""
        Ymd = ""
        HenY = ""
        ' Builds a yyyymm key from the entered year and month. With Kei_Seiyy 2000, year "13" and
        ' month "9" give "201309". Both boxes must hold numbers, since CInt raises an exception
        ' otherwise.
        Yr = CInt(Text_YY.Text) + Kei_Seiyy
        Ymd = Format(CInt(Yr), "0000") & Format(CInt(Text_MM.Text), "00")
        Dim ret_array() As String
        Dim OpnSQL As String
        Dim SQLcnt As Integer

        OpnSQL = ""
        OpnSQL = "SELECT * FROM 家賃収入情報 WHERE "
        ' Looks for income rows of the loaded contract, keyed by elements 0 and 1 of read_T_Hed,
        ' dated in that month or later, latest first.
        OpnSQL = OpnSQL & "賃貸契約№ = " & read_T_Hed(0) & " AND "
        OpnSQL = OpnSQL & "更新回数 = " & read_T_Hed(1) & " AND "
        OpnSQL = OpnSQL & "処理月 >= " & Ymd
        OpnSQL = OpnSQL & " ORDER BY 処理月 DESC"

        ret_array = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, OpnSQL, "家賃収入情報")
        SQLcnt = ret_array.Length - 1
        ' No such rows means the date is acceptable and True is returned. A read error shows a
        ' message and returns False.
        If ret_array(SQLcnt) = "EOF" Then
            Return True
        End If
        If ret_array(SQLcnt) = "ERR" Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,読込できませんでした。(家賃収入情報)")
            Return False
        End If

        ' Because of the descending order, the first row fetched is the latest month. Its element
        ' 3 is that month, shown with the year reduced by Kei_Seiyy in the message asking for a
        ' later date.
        ret_array = MltRead.DbIndxMltReadFuc(DB_KBN)
        Yr = ""
        Yr = CInt(Mid(ret_array(3), 1, 4)) - Kei_Seiyy
        StrDisp1 = Yr & "年" & Mid(ret_array(3), 5, 2) & "月分までの入金処理が終了しています。" & vbCrLf
        StrDisp1 = StrDisp1 & "解約日を" & Yr & "年" & Mid(ret_array(3), 5, 2) & "月以上の日付に修正してください。"

        OrgMsgBox.MsgBoxSetFunc("SYS997", StrDisp1)
        If ret_array(SQLcnt) <> "EOF" And ret_array(SQLcnt) <> "ERR" Then
            ' Reads the remaining rows until the end or error marker, then returns False.
            Do Until ret_array(SQLcnt) = "EOF" Or ret_array(SQLcnt) = "ERR"
                ret_array = MltRead.DbIndxMltReadFuc(DB_KBN)
                If ret_array(SQLcnt) = "EOF" Or ret_array(SQLcnt) = "ERR" Then
                    Exit Do
                End If
            Loop
        End If
        Return False
    End Function

    ''' <summary>タブ遷移の時に、カーソルのある項目のデータが無い場合はそこから動かない様にする項目チェック関数</summary>
    Private Function EntChk_Proc()
        ' Checks the boxes in screen order, focuses the first empty one and returns False. Returns
        ' True only when all seven are filled.
        If Text_KeiYakuShyaNo.Text = "" Then
            Text_KeiYakuShyaNo.Focus()
            Return False
        ElseIf Text_BukenCD.Text = "" Then
            Text_BukenCD.Focus()
            Return False
        ElseIf Text_KashiKbn.Text = "" Then
            Text_KashiKbn.Focus()
            Return False
        ElseIf Text_KeiYakuNo.Text = "" Then
            Text_KeiYakuNo.Focus()
            Return False
        ElseIf Text_YY.Text = "" Then
            Text_YY.Focus()
            Return False
        ElseIf Text_MM.Text = "" Then
            Text_MM.Focus()
            Return False
        ElseIf Text_DD.Text = "" Then
            Text_DD.Focus()
            Return False
        Else
            Return True
        End If
    End Function
End Class
