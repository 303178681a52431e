' Event handlers for a rental-contract payment form: they check the target period's end date, code
' fields for payment type, account and cycle, ten amount boxes, and a confirmation box that saves
' or deletes the data. Each Enter handler points the shared clsNum numeric-input helper at its
' box, sets its input limits, and writes key hints into Labe_Memo. Each Leave handler checks the
' value and returns focus to the box when it fails. Kei_Seiyy is added to every entered year to
' get a four-digit year. The confirmation box's Leave handler fills the shared period and
' timestamp values before choosing File_INS_UP_Proc or File_UPD_UP_Proc.
Imports System.Data.OleDb
Imports System.Math
Imports GarneNo.ClassFunc
Imports GarneNo.ClassDbFunc

Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

#Region " 変数宣言 "

#End Region

#Region " コントロール "
#End Region

#Region " 対象期間満期 "
    ''' <summary>
    ''' Checks the end date once its day is entered. An empty day is accepted unchecked, so the
    ''' range and continuity checks run only after every date part has a value.
    ''' </summary>
    Private Sub Text_DD_t_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_DD_t.Leave
        Dim F_Ymd As String
        Dim T_Ymd As String
        Dim F_YY As String = ""
        Dim T_YY As String = ""
        F_Ymd = ""
        T_Ymd = ""
        ' -- 期間ＢＥ入力チェック
        '-------------------------------------------------------------------------------
        If Text_DD_t.Text = "" Then Exit Sub ' 無入力の場合 入力チェックOK 
        ' All five other date parts must be filled first; focus goes to the first empty one and
        ' nothing is checked yet, so this runs again when the day box is left next time.
        If Text_YY_t.Text = "" Then
            Text_YY_t.Focus()
            Exit Sub
        ElseIf Text_MM_t.Text = "" Then
            Text_MM_t.Focus()
            Exit Sub
        ElseIf Text_YY_f.Text = "" Then
            Text_YY_f.Focus()
            Exit Sub
        ElseIf Text_MM_f.Text = "" Then
            Text_MM_f.Focus()
            Exit Sub
        ElseIf Text_DD_f.Text = "" Then
            Text_DD_f.Focus()
            Exit Sub
        Else
        End If
        ' The entered year is an offset, so Kei_Seiyy is added to get the full year that
        ' yyyymmddChkFuc and the date strings need.
        T_YY = CInt(Text_YY_t.Text) + Kei_Seiyy
        '-- 満期期間チェック処理
        If DspYMDHMS.yymmddChkFuc(T_YY, Text_MM_t.Text, Text_DD_t.Text, "Y") = False Then
            ' Only the day is cleared on an invalid date, so the year and month already entered
            ' are kept.
            Text_DD_t.Text = ""
            Text_DD_t.Focus()
            Exit Sub
        Else
        End If
        '-- 満期期間 月日補正
        T_Ymd = Format(CInt(T_YY), "0000") & Format(CInt(Text_MM_t.Text), "00") & Format(CInt(Text_DD_t.Text), "00")
        ' Both dates are built as zero-padded eight-digit strings, so the plain string comparison
        ' below orders them by date: "20230331" sorts before "20230401". The start date parts have
        ' only been checked for being non-empty here.
        F_YY = CInt(Text_YY_f.Text) + Kei_Seiyy
        '-- 開始期間 月日補正
        F_Ymd = Format(CInt(F_YY), "0000") & Format(CInt(Text_MM_f.Text), "00") & Format(CInt(Text_DD_f.Text), "00")
        '--------------------------------------------------------------------------------
        If T_Ymd < F_Ymd Then
            OrgMsgBox.MsgBoxSetFunc("SYS032", "") ' 日付エラーメッセージ出力
            ' An end date earlier than the start date clears the end day; equal dates pass.
            Text_DD_t.Text = "" : Text_DD_t.Focus() : Exit Sub
        Else
        End If
        '-----------------------------------------
        ' -- 期間連続チェック
        '       前回の満期年月日と今回の開始年月日が連続していなければエラー
        '-------------------------------------------------------------------------------
        If Not CLng(Text_TinKeiNo.Text) = 0 And Text_KaiSu.Text > 0 Then
            ' Continuity check, only for an existing contract with a nonzero renewal count. It
            ' reads the header row with renewal count one higher than the one shown. The end
            ' date must be earlier than column 9 of that row.
            Dim im_records2() As String
            Dim sql_wrk As String = ""
            Dim Imax As Integer
            sql_wrk = "SELECT * FROM 賃貸契約ヘッダー情報" & " WHERE "
            sql_wrk = sql_wrk & "賃貸契約№ = " & CLng(Text_TinKeiNo.Text) & " AND "
            sql_wrk = sql_wrk & "更新回数 = " & CInt(Text_KaiSu.Text) + 1
            ' DbIndxMSTReadFuc returns a string array whose last element is checked for the "EOF"
            ' and "ERR" markers, so any other last element means a row was found and its columns
            ' are read by index.
            im_records2 = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sql_wrk, "賃貸契約ヘッダー情報", "")
            Imax = im_records2.Length - 1
            If Not im_records2(Imax) = "EOF" And Not im_records2(Imax) = "ERR" Then
                ' Column 9 is compared as text with the eight-digit T_Ymd. When no next-renewal
                ' row exists, or the read reports ERR, the continuity check is skipped.
                If T_Ymd >= im_records2(9) Then
                    '------------------------------------------------- 期間連続チェックエラー
                    ' 比較する前回期間終了期間が存在し、その連続が正しくない場合エラー
                    OrgMsgBox.MsgBoxSetFunc("SYS032", "") ' 日付エラーメッセージ出力
                    ' On this failure the start day, not the end day, is cleared and focused.
                    Text_DD_f.Text = "" : Text_DD_f.Focus() : Exit Sub
                Else
                End If
            Else
            End If
        Else
        End If
    End Sub
#End Region

#Region " 入金区分 "
    ''' <summary>
    ''' Sets up a one-digit box for the payment type code, with leading zeros kept (ZeroStart).
    ''' </summary>
    Private Sub Text_NyuKbn_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
         Text_NyuKbn.Enter
        ' --------------------------------------
        ' 数値テキストボックス クラスの設定
        ' --------------------------------------
        clsNum.SetText(Text_NyuKbn)
        clsNum.Comma = False        ' カンマ編集 1=する　0=しない
        clsNum.MaxLen = 1           ' 入力可能な長さ  整数部の長さ
        clsNum.UseDec = False       ' 小数点使用
        clsNum.ZeroStart = True     ' ゼロスタート形式 1=ゼロスタート形式（定型数のゼロ保持）
        clsNum.UseSetFocus = True   ' ユーザーによる編集開始
        clsNum.Mainasu = False      ' マイナス数値 0=可  1=不可
        ' ------------------------
        Labe_Memo.Text = _
              "１：前家賃　" & _
              "２：当月家賃　" & _
              "　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　" & _
              "Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Shows the name for payment type 1 or 2. Any other non-empty code leaves the name label empty
    ''' and keeps focus in the box. An empty box is accepted, and its old label is left as it was.
    ''' </summary>
    Private Sub Text_NyuKbn_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_NyuKbn.Leave
        If Text_NyuKbn.Text <> "" Then
            ' The label is cleared first, so after the Select an empty label means the code
            ' matched no case.
            Labe_NyuKbnNm.Text = ""
            Select Case Text_NyuKbn.Text
                Case CStr(1) : Labe_NyuKbnNm.Text = "前家賃"
                Case CStr(2) : Labe_NyuKbnNm.Text = "当月家賃"
            End Select
            If Labe_NyuKbnNm.Text = "" Then
                Text_NyuKbn.Focus() : Exit Sub
            End If
        End If
    End Sub
#End Region

#Region " 入金口座 "
    ''' <summary>
    ''' Sets up a two-digit box for the payment account code; the memo line advertises F9 for the
    ''' guide grid.
    ''' </summary>
    Private Sub Text_NyuKouza_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_NyuKouza.Enter
        ' --------------------------------------
        ' 数値テキストボックス クラスの設定
        ' --------------------------------------
        clsNum.SetText(Text_NyuKouza)
        clsNum.Comma = False        ' カンマ編集 1=する　0=しない
        clsNum.MaxLen = 2           ' 入力可能な長さ  整数部の長さ
        clsNum.UseDec = False       ' 小数点使用
        clsNum.ZeroStart = True     ' ゼロスタート形式 1=ゼロスタート形式（定型数のゼロ保持）
        clsNum.UseSetFocus = True   ' ユーザーによる編集開始
        clsNum.Mainasu = False      ' マイナス数値 0=可  1=不可
        ' ------------------------
        Labe_Memo.Text = _
            "[Ｆ９＝ガイド表示選択]                                                     " & _
            "Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' F9 resets DataGridViewEX1 to guide layout 5 and fills it with every payment account, sorted
    ''' by account number. On success Grd_Dsp_No records that guide 5 is open and focus moves to the
    ''' grid; otherwise the marker is cleared and focus stays in the box.
    ''' </summary>
    Private Sub Text_NyuKouza_KeyDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        Text_NyuKouza.KeyDown
        Dim sql_wrk As String = ""
        If e.KeyCode = Windows.Forms.Keys.F9 Then
            GaidoSet.Gaido_Set(DataGridViewEX1, 5)                                             ' ガイドグリットの初期化
            sql_wrk = "SELECT * FROM 入金口座情報 "
            ' ORDER BY 入金口座番号
            sql_wrk = sql_wrk & " ORDER BY 入金口座番号"
            If GaidoSet.Tbl_Sel_Set_5(DataGridViewEX1, DB_KBN, DB_SET, sql_wrk) = True Then
                Grd_Dsp_No = 5
                DataGridViewEX1.Focus()
                Exit Sub
            Else
                Grd_Dsp_No = ""
                Text_NyuKouza.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A non-empty account code is checked against the database by NyuKouza_tbl_read; an empty code
    ''' passes with no lookup.
    ''' </summary>
    Private Sub Text_NyuKouza_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_NyuKouza.Leave
        If Text_NyuKouza.Text <> "" Then
            NyuKouza_tbl_read()                  ' 入金口座ＤＢ存在チェック関数
        Else
        End If
    End Sub
#End Region

#Region " 入金家賃払サイクル "
    ''' <summary>
    ''' Sets up a two-digit box for the rent payment cycle, in months.
    ''' </summary>
    Private Sub Text_NyuSaikuru_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_NyuSaikuru.Enter
        ' --------------------------------------
        ' 数値テキストボックス クラスの設定
        ' --------------------------------------
        clsNum.SetText(Text_NyuSaikuru)
        clsNum.Comma = False        ' カンマ編集 1=する　0=しない
        clsNum.MaxLen = 2           ' 入力可能な長さ  整数部の長さ
        clsNum.UseDec = False       ' 小数点使用
        clsNum.ZeroStart = True     ' ゼロスタート形式 1=ゼロスタート形式（定型数のゼロ保持）
        clsNum.UseSetFocus = True   ' ユーザーによる編集開始
        clsNum.Mainasu = False      ' マイナス数値 0=可  1=不可
        ' ------------------------
        Labe_Memo.Text = _
              "　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　" & _
              "Ｅｓｃ：終了" & vbCrLf
        ' A second memo line lists sample cycle codes after the Esc hint.
        Labe_Memo.Text = Labe_Memo.Text & _
              "１：毎月払い　" & _
              "２：２ヶ月毎払い　" & _
              "・・・　" & _
              "６：６ヶ月毎払い　" & _
              "・・・　" & _
              "１２:１年毎払い" & "　"
    End Sub

    ''' <summary>
    ''' Codes are matched as exact text from "01" to "12", so a one-digit "1" fails unless the box
    ''' shows it as "01". An unmatched code leaves the name empty and keeps focus; an empty box is
    ''' accepted.
    ''' </summary>
    Private Sub Text_NyuSaikuru_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_NyuSaikuru.Leave
        If Text_NyuSaikuru.Text = "" Then Exit Sub
        Labe_NyuSaiNm.Text = ""
        Select Case Text_NyuSaikuru.Text
            Case "01" : Labe_NyuSaiNm.Text = "毎月払い"
            Case "02" : Labe_NyuSaiNm.Text = "２ヶ月毎払い"
            Case "03" : Labe_NyuSaiNm.Text = "３ヶ月毎払い"
            Case "04" : Labe_NyuSaiNm.Text = "４ヶ月毎払い"
            Case "05" : Labe_NyuSaiNm.Text = "５ヶ月毎払い"
            Case "06" : Labe_NyuSaiNm.Text = "６ヶ月毎払い"
            Case "07" : Labe_NyuSaiNm.Text = "７ヶ月毎払い"
            Case "08" : Labe_NyuSaiNm.Text = "８ヶ月毎払い"
            Case "09" : Labe_NyuSaiNm.Text = "９ヶ月毎払い"
            Case "10" : Labe_NyuSaiNm.Text = "１０ヶ月毎払い"
            Case "11" : Labe_NyuSaiNm.Text = "１１ヶ月毎払い"
            Case "12" : Labe_NyuSaiNm.Text = "１年毎払い"
        End Select
        If Labe_NyuSaiNm.Text = "" Then
            Text_NyuSaikuru.Focus() : Exit Sub
        End If
    End Sub
#End Region

#Region " 入金並び１～１０ "
    Private Sub Text_Kin01_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_Kin01.Enter
        ' The sender box is given to clsNum, so the same settings serve whichever amount box
        ' raised the event: seven integer digits, comma editing on, no negatives.
        Dim sendTextBox As TextBox = CType(Sender, TextBox)
        With clsNum
            .SetText(sendTextBox)       ' クラスを利用するテキストボックス名
            .Comma = True               ' カンマ編集 1=する　0=しない
            .MaxLen = 7                 ' 最大入力可能桁数
            .UseDec = False             ' 小数点使用
            .ZeroStart = False          ' ゼロスタート形式 1=ゼロスタート形式（定型数のゼロ保持）
            .UseSetFocus = True         ' ユーザーによる編集開始
            .Mainasu = False            ' マイナス数値 0=可  1=不可
        End With
        ' Cont_NM stores the active control's name for the Leave handler, which reads it to decide
        ' which box gets its empty value set to zero.
        Cont_NM = Me.ActiveControl.Name
        If Cont_NM = "Text_Kin01" Then
            If Text_Kin01.Text <> "" Then
                ' Passing the text through CDbl drops the comma grouping before editing begins, so
                ' "1,200" becomes "1200".
                Text_Kin01.Text = CDbl(Text_Kin01.Text)
            End If
        End If
        If Cont_NM = "Text_Kin02" Then
            If Text_Kin02.Text <> "" Then
                Text_Kin02.Text = CDbl(Text_Kin02.Text)
            End If
        End If
        If Cont_NM = "Text_Kin03" Then
            If Text_Kin03.Text <> "" Then
                Text_Kin03.Text = CDbl(Text_Kin03.Text)
            End If
        End If
        If Cont_NM = "Text_Kin04" Then
            If Text_Kin04.Text <> "" Then
                Text_Kin04.Text = CDbl(Text_Kin04.Text)
            End If
        End If
        If Cont_NM = "Text_Kin05" Then
            If Text_Kin05.Text <> "" Then
                Text_Kin05.Text = CDbl(Text_Kin05.Text)
            End If
        End If
        If Cont_NM = "Text_Kin06" Then
            If Text_Kin06.Text <> "" Then
                Text_Kin06.Text = CDbl(Text_Kin06.Text)
            End If
        End If
        If Cont_NM = "Text_Kin07" Then
            If Text_Kin07.Text <> "" Then
                Text_Kin07.Text = CDbl(Text_Kin07.Text)
            End If
        End If
        If Cont_NM = "Text_Kin08" Then
            If Text_Kin08.Text <> "" Then
                Text_Kin08.Text = CDbl(Text_Kin08.Text)
            End If
        End If
        If Cont_NM = "Text_Kin09" Then
            If Text_Kin09.Text <> "" Then
                Text_Kin09.Text = CDbl(Text_Kin09.Text)
            End If
        End If
        If Cont_NM = "Text_kin10" Then
            If Text_kin10.Text <> "" Then
                Text_kin10.Text = CDbl(Text_kin10.Text)
            End If
        End If
        Labe_Memo.Text = _
            "　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　" & _
            "Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Turns an empty amount box into 0, so later checks and saves never see a blank amount. The
    ''' box is chosen by the Cont_NM value stored on Enter, not by Sender.
    ''' </summary>
    Private Sub Text_Kin01_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_Kin01.Leave
        If Cont_NM = "Text_Kin01" Then
            If Text_Kin01.Text = "" Then Text_Kin01.Text = 0
        End If
        If Cont_NM = "Text_Kin02" Then
            If Text_Kin02.Text = "" Then Text_Kin02.Text = 0
        End If
        If Cont_NM = "Text_Kin03" Then
            If Text_Kin03.Text = "" Then Text_Kin03.Text = 0
        End If
        If Cont_NM = "Text_Kin04" Then
            If Text_Kin04.Text = "" Then Text_Kin04.Text = 0
        End If
        If Cont_NM = "Text_Kin05" Then
            If Text_Kin05.Text = "" Then Text_Kin05.Text = 0
        End If
        If Cont_NM = "Text_Kin06" Then
            If Text_Kin06.Text = "" Then Text_Kin06.Text = 0
        End If
        If Cont_NM = "Text_Kin07" Then
            If Text_Kin07.Text = "" Then Text_Kin07.Text = 0
        End If
        If Cont_NM = "Text_Kin08" Then
            If Text_Kin08.Text = "" Then Text_Kin08.Text = 0
        End If
        If Cont_NM = "Text_Kin09" Then
            If Text_Kin09.Text = "" Then Text_Kin09.Text = 0
        End If
        If Cont_NM = "Text_kin10" Then
            If Text_kin10.Text = "" Then Text_kin10.Text = 0
        End If
    End Sub
#End Region

#Region " 確認 "
    ''' <summary>
    ''' Sets up the one-digit confirmation box. Only "1" is accepted later on Leave.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
     Text_kaku.Enter
        clsNum.SetText(Text_kaku)
        ' --------------------------------------
        ' 数値テキストボックス クラスの設定
        ' --------------------------------------
        clsNum.Comma = False        ' カンマ編集 1=する　0=しない
        clsNum.MaxLen = 1           ' 入力可能な長さ  整数部の長さ
        clsNum.UseDec = False       ' 小数点使用
        clsNum.ZeroStart = False    ' ゼロスタート形式 1=ゼロスタート形式（定型数のゼロ保持）
        clsNum.UseSetFocus = True   ' ユーザーによる編集開始
        clsNum.Mainasu = False      ' マイナス数値 0=可  1=不可
        ' ------------------------
        Labe_Memo.Text = _
         "１＋Ｅｎｔｅｒ：出力　" & _
         "　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　" & _
         "Ｅｓｃ：終了"
        ' The box is cleared on every entry, so the user must type the confirmation again each
        ' time.
        Text_kaku.Text = ""
    End Sub

    ''' <summary>
    ''' Runs on every key press, but acts only when the contract number is above zero and
    ''' EntChk_Proc passes. Ctrl+X is the delete path: it deletes only when the current contract and
    ''' renewal have no recorded payments.
    ''' </summary>
    Private Sub Text_kaku_KeyDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        Text_kaku.KeyDown
        Dim sql_wrk As String = ""
        Dim im_records() As String
        Dim Imax As Integer
        ' ---------------------
        '  入力チェック１
        ' ---------------------
        If Val(Text_TinKeiNo.Text) <= 0 Then Exit Sub
        ' ---------------------
        '  入力チェック２
        ' ---------------------
        If EntChk_Proc() = False Then
            Exit Sub
        Else
        End If
        '--------------------------------------------------------------------
        '  入金がある場合選択不可
        '--------------------------------------------------------------------
        If e.Control And e.KeyCode = Windows.Forms.Keys.X Then
            '**-----　入金予定情報 ＤＢ読込み
            sql_wrk = "SELECT * FROM 入金予定情報 WHERE "
            ' Val is used here, so non-numeric text becomes 0 and cannot throw, unlike the CLng
            ' and CInt calls elsewhere.
            sql_wrk = sql_wrk & "賃貸契約№ = " & Val(Text_TinKeiNo.Text) & " AND "
            sql_wrk = sql_wrk & "更新回数 = " & Val(Text_KaiSu.Text) & " AND "
            ' Any payment date that sorts above eight zeros counts as a recorded payment.
            sql_wrk = sql_wrk & "入金日 > " & "'00000000'"
            ' ORDER BY
            sql_wrk = sql_wrk & " ORDER BY 入金予定年月"
            im_records = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sql_wrk, "入金予定情報", "")
            Imax = im_records.Length - 1
            ' One or more paid rows blocks deletion with a message. An ERR result matches neither
            ' branch, so nothing happens.
            If Not im_records(Imax) = "EOF" And Not im_records(Imax) = "ERR" Then
                OrgMsgBox.MsgBoxSetFunc("SYS997", "入金済みデータが有り、削除出来ません。")
            ElseIf im_records(Imax) = "EOF" Then
                ' ファイル削除・更新確認
                If File_DEL_UP_Proc() = False Then
                    ' If the delete does not succeed, the screen is not reset and focus returns to
                    ' the contract number.
                    Text_TinKeiNo.Focus()
                    Exit Sub
                End If
                ' 画面初期化
                dsp_init(0)
                ' 賃貸契約№欄 フォーカス設定
                Text_TinKeiNo.Focus()
            End If
        End If
        '**-----
    End Sub

    ''' <summary>
    ''' Saves on Leave when the box holds "1". The timestamps are formatted first, even when the
    ''' method exits early, and the values come from UP_YMD_TIME rather than a fresh clock read. The
    ''' entry checks run before the period strings are built, and the period strings are built
    ''' before the insert or update call. A contract number and renewal count that are both zero
    ''' mean a new record is inserted; anything else updates the existing one. Only a successful
    ''' save resets the screen with dsp_init(0).
    ''' </summary>
    Private Sub Text_kaku_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _
        Text_kaku.Leave
        Dim Yymm As String
        Dim Yymm2 As String
        ' UP_YMD is yyyymmdd and UP_TIME is hhmmss, each part zero-padded.
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") & Format(UP_YMD_TIME.Month, "00") & _
                 Format(UP_YMD_TIME.Day, "00") ' システム年月日西暦４桁取得
        UP_TIME = Format(UP_YMD_TIME.Hour, "00") & Format(UP_YMD_TIME.Minute, "00") & _
                  Format(UP_YMD_TIME.Second, "00") ' システム時分秒取得  
        '***************************************************************
        '   登録処理
        '***************************************************************
        If Text_kaku.Text <> "1" And Text_kaku.Text <> "" Then
            ' Any value other than "1" or empty keeps focus, so the user cannot leave the box with
            ' an invalid value.
            Text_kaku.Focus()
            Exit Sub
        Else
        End If
        ' An empty box is a way out without saving.
        If Text_kaku.Text = "" Then Exit Sub
        '------------------------------------------------------------------------
        ' -- 入力チェックを行う
        '       処理結果 OK=True  NG=False
        '------------------------------------------------------------------------
        '  入力チェック１  (Enter key)
        If EntChk_Proc() = False Then
            Exit Sub
        Else
        End If
        '  入力チェック２  (対象年月開始・終了)
        If EntChk_YMD_From() = False Then Text_YY_f.Focus() : Exit Sub
        ' The start date is checked before the end date, so a bad start gets focus first.
        If EntChk_YMD_To() = False Then Text_YY_t.Focus() : Exit Sub
        '  開始年月・終了年月の西暦を求める
        Yymm = CInt(Text_YY_f.Text) + Kei_Seiyy   ' 対象期間開始・終了年度
        ' F_Kik_YYYYMMDD and T_Kik_YYYYMMDD are form-level values set here just before the insert
        ' or update routines run.
        F_Kik_YYYYMMDD = Format(CInt(Yymm), "0000") & _
                         Format(CInt(Text_MM_f.Text), "00") & _
                         Format(CInt(Text_DD_f.Text), "00")
        Yymm2 = CInt(Text_YY_t.Text) + Kei_Seiyy  ' 対象期間開始・終了年度
        T_Kik_YYYYMMDD = Format(CInt(Yymm2), "0000") & _
                         Format(CInt(Text_MM_t.Text), "00") & _
                         Format(CInt(Text_DD_t.Text), "00")
        ' Ohner_Kaikei_ST takes the first six characters of Ohnar_r(8).
        Ohner_Kaikei_ST = Mid(Ohnar_r(8), 1, 6)
        ' ---------------
        If (Val(Text_TinKeiNo.Text) = 0 And Val(Text_KaiSu.Text) = 0) Then
            ' ファイル存在チェック (新規な場合)
            '  -　DB挿入処理関数 使用
            ' ---------------------------------
            If File_INS_UP_Proc() = False Then Text_TinKeiNo.Focus() : Exit Sub
        Else
            ' ファイル存在チェック （変更更新の場合 DBチェック登録）
            '  -　DB更新処理関数 使用
            If File_UPD_UP_Proc() = False Then Text_TinKeiNo.Focus() : Exit Sub
        End If
        '-----------------------------------
        ' 新規継続確認処理 -> 新規データ入力
        ' -----------------------------------
        dsp_init(0)
    End Sub
#End Region

End Class
