' Handles the events of the rental contract cancellation screen. A contract holder number,
' optionally narrowed by property code, lending class and contract number, fills DataGridViewEX1
' with matching contracts. A single hit or a clicked row loads the contract header, then the
' operator types a two-digit year, month and day and confirms with 1. Grd_Dsp_No tells CellClick
' which list the grid is showing, and in most Leave handlers the Key_Up_Sw, Key_Dwn_Sw and
' Key_F9_Sw flags let key-driven moves skip validation. Dates are checked against the header held
' in read_T_Hed, and on confirmation the entered date and the header's stored cancellation date
' decide whether a cancellation is added, changed or removed.
Option Strict Off
Option Explicit On

Partial Public Class YK1I03F
    Inherits Form

    '****************************************************************
    '* システム名    : 売上処理システム
    '* αシステム    : 地主顧客
    '* 処 理 名    : 賃貸契約解除処理
    '* プログラムID: YK1I03F.FRM
    '* 作 成 日    : 2009/05/01
    '****************************************************************

    '------<< テキストＬｅａｖｅメソッド >>------

    Private Sub Text_KeiYakuShyaNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_KeiYakuShyaNo.Leave

        '契約者番号のジャンプ制御

        'ファンクション別の飛び先 F9押下時
        If Key_F9_Sw = "ON" Then
            ' Leaving by F9, Up or Down returns before any look-up, so moving through the field
            ' with those keys never runs a query or opens a message.
            Exit Sub
        End If

        'Key_Up_Sw が押された時
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        'Key_Dwn_Sw が押された時　　契約部へジャンプ処理
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        '契約者番号
        Dim Sql As String = ""

        '契約者番号が設定された場合
        If Text_KeiYakuShyaNo.Text <> "" Then
            '==========================
            '契約者一覧取り出し処理
            '==========================
            Call Keiyaku_tbl_read()
            '該当したら、賃貸契約ヘッダー情報テーブルから検索
            'ガイド表示状態設定（画面初期表示状態）
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 8)

            '抽出条件-----------------------
            If Text_BukenCD.Text = "" And Text_KeiYakuNo.Text = "" Then

                '契約者№+契約期間終了日抽出
                Sql = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                Sql = Sql & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                Sql = Sql & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                Sql = Sql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"

                ' All four queries share these filters: 契約期間TO must be on or after Ohnar_r(8), and
                ' 更新日 and 精算日 must both hold '00000000'. The variants differ only in which extra
                ' keys they add.
                Sql = Sql & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                ' Val turns the box text into a number before it is placed in the SQL, so "000123"
                ' becomes 123 and text with no leading digits becomes 0.
                Sql = Sql & " 賃貸契約ヘッダー情報.契約者№ = " & Val(Text_KeiYakuShyaNo.Text) & " "

                ' Rows are sorted by property, lending class, contract and start date, so all
                ' contracts of one property sit together in the grid.
                Sql = Sql & " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約期間FROM"
            End If
            ' The four conditions exclude one another, so at most one block overwrites Sql. This
            ' one applies when only the property code is given with the holder number.
            If Text_BukenCD.Text <> "" And Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text = "" Then
                '物件コード＋契約者№+契約期間終了日抽出
                Sql = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                Sql = Sql & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                Sql = Sql & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                Sql = Sql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"

                Sql = Sql & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "

                Sql = Sql & " 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BukenCD.Text) & " AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.契約者№ = " & Val(Text_KeiYakuShyaNo.Text) & " "

                Sql = Sql & " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約期間FROM"
            End If
            ' This variant applies when the property code and lending class are given but the
            ' contract number is not.
            If Text_BukenCD.Text <> "" And Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text = "" Then
                '物件コード＋貸付区分＋契約者№+契約期間終了日抽出
                Sql = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                Sql = Sql & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                Sql = Sql & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                Sql = Sql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"

                Sql = Sql & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "

                Sql = Sql & " 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BukenCD.Text) & " AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text) & " AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.契約者№ = " & Val(Text_KeiYakuShyaNo.Text) & " "

                Sql = Sql & " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約期間FROM"
            End If
            ' This variant applies when all three optional keys are present; it adds the contract
            ' number and is the narrowest of the four.
            If Text_BukenCD.Text <> "" And Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
                '物件コード＋貸付区分＋契約№＋契約者№+契約期間終了日抽出
                Sql = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                Sql = Sql & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                Sql = Sql & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                Sql = Sql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"

                Sql = Sql & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "

                Sql = Sql & " 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BukenCD.Text) & " AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text) & " AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.契約№ = " & Val(Text_KeiYakuNo.Text) & " AND "
                Sql = Sql & " 賃貸契約ヘッダー情報.契約者№ = " & Val(Text_KeiYakuShyaNo.Text) & " "

                Sql = Sql & " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約期間FROM"
            End If
            '------------------------------------------------

            If GaidoSet.Tbl_Sel_Set_8(DataGridViewEX1, DB_KBN, DB_SET, _
                                                Sql) = True Then
                ' With exactly one row there is nothing to choose, so the row's cells 5 and 6 are
                ' stored first, then both header reads run and focus goes straight to the year.
                If DataGridViewEX1.RowCount = 1 Then
                    Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value    '賃貸契約Ｎｏ
                    Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value   '更新回数
                    '-----------------------------------
                    '       賃貸契約ヘッダー情報Ｒｅａｄ
                    '-----------------------------------
                    Call TinKeyHed_tbl_read()
                    '-----------------------------------
                    '       物件ヘッダー情報Ｒｅａｄ
                    '-----------------------------------
                    Call BukenHed_tbl_read()
                    Text_YY.Focus()
                Else
                    ' With several rows, Grd_Dsp_No "8" makes the next CellClick take the "8"
                    ' branch, which loads the clicked row instead.
                    Grd_Dsp_No = CStr(8)
                    DataGridViewEX1.Focus()
                End If
            Else
                ' No matching rows: the grid is marked as holding no selectable list and focus
                ' returns to the holder number for another try.
                Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                Grd_Dsp_No = ""
                Text_KeiYakuShyaNo.Focus()
            End If

        Else
            ' An empty holder number keeps the focus here, so the date fields cannot be reached
            ' without one.
            Text_KeiYakuShyaNo.Focus()
        End If

    End Sub


    Private Sub Text_YY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_YY.Enter

        ' The year, month and day Enter handlers give clsNum identical settings: no comma, at most
        ' 2 characters, no decimals, ZeroStart on and no minus.
        clsNum.SetText(Text_YY)
        clsNum.Comma = False
        clsNum.MaxLen = 2
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_YY_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_YY.Leave

        ' A year of "00" means the cancellation date is being cleared. Month and day are set to
        ' "00" as well and both are skipped, which is why Text_kaku_Leave sends Up back to the
        ' year in that case.
        If Text_YY.Text = "00" Then
            Text_MM.Text = "00"
            Text_DD.Text = "00"
            Text_kaku.Focus()
        End If

    End Sub


    Private Sub Text_MM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_MM.Enter

        clsNum.SetText(Text_MM)
        clsNum.Comma = False
        clsNum.MaxLen = 2
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_MM_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_MM.Leave

        'Key_Up_Sw が押された時　
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        'Key_Dwn_Sw が押された時　
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        ' "00" is let through as part of the revoke date. Other values are compared as numbers
        ' from 1 to 12.
        If Text_MM.Text <> "" And Text_MM.Text <> "00" Then
            '処理月

            If Val(Text_MM.Text) < 1 Or Val(Text_MM.Text) > 12 Then
                Text_MM.Text = ""
                Text_MM.Focus()
            End If
        End If

    End Sub

    Private Sub Text_DD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_DD.Enter

        clsNum.SetText(Text_DD)

        clsNum.Comma = False
        clsNum.MaxLen = 2
        clsNum.UseDec = False
        clsNum.ZeroStart = True
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub

    Private Sub Text_DD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_DD.Leave

        'Key_Up_Sw が押された時　
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        'Key_Dwn_Sw が押された時
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        Dim Kai_YMD_Wk As String
        ''処理年月日チェック
        Dim Text_YYMM As String = ""

        Kai_YMD_Wk = ""

        If Text_DD.Text <> "" Then

            ' A day needs a year and a month beside it. A blank one pulls the focus back to it
            ' before any date check runs.
            If Text_YY.Text = "" Then
                Text_YY.Focus()
                Exit Sub
            End If
            If Text_MM.Text = "" Then
                Text_MM.Focus()
                Exit Sub
            End If

            '賃貸契約ヘッダー情報をReadしたデータと一致する場合のみチェックする

            If Text_KeiYakuNo.Text = Format(CInt(read_T_Hed(6)), "000000") And _
               Text_KeiYakuShyaNo.Text = Format(CInt(read_T_Hed(2)), "000000") And _
               Text_BukenCD.Text = Format(CInt(read_T_Hed(3)), "000000") And _
               Text_KashiKbn.Text = read_T_Hed(5) Then
            Else
                ' Reached when any key box differs from the header last read into read_T_Hed. Each
                ' is compared in six-digit zero-padded form, so a header 契約№ of 123 matches only
                ' the text "000123". The date checks below are then skipped.
                Text_kaku.Focus()
                Exit Sub
            End If

            If Text_YY.Text = "00" And Text_MM.Text = "00" And Text_DD.Text = "00" Then
                ' Clearing with "00/00/00" only makes sense when element 13, the stored
                ' cancellation date, is set. When it is still "00000000" there is nothing to undo
                ' and the day is cleared.
                If read_T_Hed(13) = "00000000" Then
                    '賃貸契約ヘッダー情報の解約日がゼロの場合のみ解除ＯＫとする
                    Call OrgMsgBox.MsgBoxSetFunc("SYS997", "解約されていないデータの解除は出来ません。")
                    Text_DD.Text = ""
                    Text_DD.Focus()
                    Exit Sub
                Else
                    Text_kaku.Focus()
                    Exit Sub
                End If

            End If

            ' The two-digit year plus Kei_Seiyy gives the full year, held as a string. For
            ' example, with Kei_Seiyy at 2000 a year of "09" gives "2009".
            Text_YYMM = CType(Text_YY.Text, Integer) + Kei_Seiyy

            ' A date that yymmddChkFuc rejects clears only the day, so year and month stay as
            ' typed.
            If DspYMDHMS.yymmddChkFuc(Text_YYMM, Text_MM.Text, Text_DD.Text, "Y") = False Then
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If

            '=============================
            'チェック用解約日作成
            '=============================
            Kai_YMD_Wk = Format(CInt(Text_YYMM), "0000") & _
                  Format(CInt(Text_MM.Text), "00") & _
                  Format(CInt(Text_DD.Text), "00")

            ' The eight-digit yyyymmdd form is compared with the stored date. For example, 2009,
            ' "5" and "31" give "20090531". An identical date is refused here before the
            ' settlement check runs.
            If Kai_YMD_Wk = read_T_Hed(13) Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS997", "同一日付で解約済みです。")
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If

            '精算日チェック
            If read_T_Hed(14) <> "00000000" Then
                ' A non-zero element 14 blocks any new or changed date. The "00/00/00" path above
                ' returns before reaching this check.
                Call OrgMsgBox.MsgBoxSetFunc("SYS997", "精算済みです、変更できません。")
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If

            ' Elements 9 and 10 are the inclusive contract bounds. With 20090401 to 20110331, a
            ' date of 20110331 passes and 20110401 is refused.
            If read_T_Hed(9) <= Kai_YMD_Wk And read_T_Hed(10) >= Kai_YMD_Wk Then

                ' Only after the range check passes does Yatin_Nyu_Chk decide. True moves on to
                ' the confirm box and False clears the day.
                If Yatin_Nyu_Chk() = True Then
                    Text_kaku.Focus()
                Else
                    Text_DD.Text = ""
                    Text_DD.Focus()
                End If
            Else
                Call OrgMsgBox.MsgBoxSetFunc("SYS997", "契約期間外の日付です。")
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If

        End If

    End Sub

    Private Sub Text_kaku_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_kaku.Enter

        ' The confirm box takes a single character without ZeroStart, unlike the two-digit date
        ' fields.
        clsNum.SetText(Text_kaku)
        clsNum.Comma = False
        clsNum.MaxLen = 1
        clsNum.UseDec = False
        clsNum.ZeroStart = False
        clsNum.UseSetFocus = True
        clsNum.Mainasu = False

        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力                                                       Ｅｓｃ：終了"

        ' Clearing on every entry means leaving without typing reaches the empty-text exit below,
        ' so no update happens by accident.
        Text_kaku.Text = ""

    End Sub

    Private Sub Text_kaku_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_kaku.Leave

        'Key_Up_Sw が押された時
        If Key_Up_Sw = "ON" Then
            ' Up returns to wherever the date was last edited: to the year when the zero path
            ' skipped month and day, otherwise to the day.
            If Text_YY.Text = "00" And Text_MM.Text = "00" And Text_DD.Text = "00" Then
                Text_YY.Focus()
            Else
                Text_DD.Focus()
            End If
            Exit Sub
        End If

        'Key_Dwn_Sw が押された時
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If
        ' Mono still raises the Leave of 物件コード, where the focus was headed, when the lines below move it
        ' elsewhere (Windows does not): as after ↓, it skips its look-up.
        Key_Dwn_Sw = "ON"

        '処理更新日付
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") & Format(UP_YMD_TIME.Month, "00") & Format(UP_YMD_TIME.Day, "00")
        '処理更新時間
        UP_TIME = Format(UP_YMD_TIME.Hour, "00") & Format(UP_YMD_TIME.Minute, "00") & Format(UP_YMD_TIME.Second, "00")

        ' Only "1" or empty is accepted. Any other digit, such as "2", keeps the focus here.
        If Text_kaku.Text <> "1" And Text_kaku.Text <> "" Then
            '確認にカーソル移動
            Text_kaku.Focus()
            Exit Sub
        End If

        'ENTRY'Return"ならメニューへいかずにTEXT_KAKUに戻る
        'ENTRY'Return"１"なら更新処理を行う
        If Text_kaku.Text = "" Then
            ' An empty confirm box leaves without updating, so pressing Enter alone stays on the
            ' screen.
            Exit Sub
        End If

        ' Further validation by EntChk_Proc must pass before the header match and the update
        ' branches run.
        If EntChk_Proc() = False Then
            Exit Sub
        End If

        '賃貸契約ヘッダー情報をReadしたときしか、更新処理しない

        If Text_KeiYakuNo.Text = Format(CInt(read_T_Hed(6)), "000000") And _
           Text_KeiYakuShyaNo.Text = Format(CInt(read_T_Hed(2)), "000000") And _
           Text_BukenCD.Text = Format(CInt(read_T_Hed(3)), "000000") And _
           Text_KashiKbn.Text = read_T_Hed(5) Then
        Else
            ' Same header-match rule as in Text_DD_Leave. Any update runs only against the header
            ' whose keys are on screen.
            Text_kaku.Focus()
            Exit Sub
        End If

        If Text_YY.Text = "00" And Text_MM.Text = "00" And Text_DD.Text = "00" Then
            ' Kai_YMD is built again from the boxes here rather than reused from the day check,
            ' with "00/00/00" mapped to "00000000".
            Kai_YMD = "00000000"
        Else
            Dim Yyyy As String = CInt(Text_YY.Text) + Kei_Seiyy
            Kai_YMD = Format(CInt(Yyyy), "0000") & _
               Format(CInt(Text_MM.Text), "00") & _
               Format(CInt(Text_DD.Text), "00")
        End If

        '処理の分岐　契約解除の解除処理又は、変更処理

        '解除の解除
        '解約日が消された パターン
        If Kai_YMD = "00000000" Then
            ' Four outcomes follow. New zero with a stored date set deletes the cancellation. A
            ' new date with a zero stored date inserts one. A different date with a stored date
            ' set updates it. Anything else returns to the day.
            If read_T_Hed(13) <> "00000000" Then
                If (OrgMsgBox.MsgBoxSetFunc("SYS998", "解約データをキャンセルします。" & vbCrLf & _
                                      "よろしいですか？")) = MsgBoxResult.Yes Then

                    '解約解除（削除）する
                    If File_DEL_UP_Proc() = False Then
                        ' On a failed update the screen is kept and the confirm box is emptied.
                        ' dsp_init(0) is reached only after a successful call.
                        Text_kaku.Text = ""
                        Text_kaku.Focus()
                        Exit Sub
                    End If
                    'クリアする
                    Call dsp_init(0)
                Else
                    ' Answering No, or having no stored date to remove, returns to the day so the
                    ' date can be corrected.
                    Text_DD.Focus()
                    Exit Sub
                End If

            Else
                Text_DD.Focus()
                Exit Sub
            End If

        Else    '新規登録又は更新
            '新規登録
            If read_T_Hed(13) = "00000000" Then
                '「１」の入力によって解約の処理実施
                If (OrgMsgBox.MsgBoxSetFunc("SYS998", "解約します。" & vbCrLf & _
                                   "よろしいですか？")) = MsgBoxResult.Yes Then
                    '解約する
                    If File_INS_UP_Proc() = False Then
                        ' Same failure handling as the delete path: the entries stay for another
                        ' attempt.
                        Text_kaku.Text = ""
                        Text_kaku.Focus()
                        Exit Sub
                    End If
                    'クリアする
                    Call dsp_init(0)
                Else
                    Text_DD.Focus()
                    Exit Sub
                End If

            Else
                '解約日変更
                If Kai_YMD <> read_T_Hed(13) Then
                    '「１」の入力によって解約の処理実施
                    If (OrgMsgBox.MsgBoxSetFunc("SYS998", "解約日を変更します。" & vbCrLf & _
                                       "よろしいですか？")) = MsgBoxResult.Yes Then
                        '解約を変更する
                        If File_UPD_UP_Proc() = False Then
                            ' An unchanged date never reaches this call, because the Else path
                            ' below returns to the day first.
                            Text_kaku.Text = ""
                            Text_kaku.Focus()
                            Exit Sub
                        End If
                        'クリアする
                        Call dsp_init(0)
                    Else
                        Text_DD.Focus()
                        Exit Sub
                    End If

                Else
                    '解約日に変更なし
                    Text_DD.Focus()
                    Exit Sub
                End If
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------
    'セルクリック
    '------------------------------------------------------------------------------
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick

        Dim Index As Long

        ' An empty Grd_Dsp_No means the grid shows no selectable list, so clicks are ignored.
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If

        ' A negative RowIndex comes from the header row and selects nothing.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Index = e.RowIndex
        '契約者へセット（表示中グリッドにより処理変更）
        If Grd_Dsp_No = "2" Then    '契約者一覧表示中
            ' The holder list puts the code from cell 0 into the box and focus returns there, so
            ' the box's own Leave runs the contract query afterwards.
            Text_KeiYakuShyaNo.Text = DataGridViewEX1.Rows(Index).Cells(0).Value

            '読込み
            Call Keiyaku_tbl_read()


            ''契約者№へカーソル移動
            Text_KeiYakuShyaNo.Focus()
            ' Each branch clears Grd_Dsp_No before the following If tests run. A click handled as
            ' "3" therefore cannot also fall into "7" or "8".
            Grd_Dsp_No = ""
        End If

        '物件へセット（表示中グリッドにより処理変更）
        If Grd_Dsp_No = "3" Then    '物件一覧表示中
            Text_BukenCD.Text = DataGridViewEX1.Rows(Index).Cells(0).Value
            Labe_BukenNM.Text = DataGridViewEX1.Rows(Index).Cells(3).Value
            ' Cell 2 carries both lending class parts. Its first character becomes the code and up
            ' to six characters from position 3 become the name; for example, "1 ABCDEF" gives "1"
            ' and "ABCDEF".
            Text_KashiKbn.Text = Mid(DataGridViewEX1.Rows(Index).Cells(2).Value, 1, 1)
            Labe_KasiKbnNm.Text = Mid(DataGridViewEX1.Rows(Index).Cells(2).Value, 3, 6)
            '物件選択後再検索(表示中で処理変更）

            '検索処理
            '-------------------------------------------
            'ガイド表示状態設定（契約リスト表示状態）
            Call GaidoSet.Gaido_Set(DataGridViewEX1, 7)

            '検索結果が1件の場合、日付項目にフォーカスを設定する
            '抽出条件-----------------------
            Dim UpSql As String = ""
            '物件コード＋貸付区分+契約期間終了日抽出
            UpSql = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
            UpSql = UpSql & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
            UpSql = UpSql & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
            UpSql = UpSql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"

            ' The filters match the holder query, but this one is keyed on property and lending
            ' class and joins 契約者情報 to show the holder's name.
            UpSql = UpSql & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
            UpSql = UpSql & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
            UpSql = UpSql & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "

            UpSql = UpSql & " 賃貸契約ヘッダー情報.物件コード =" & Val(Text_BukenCD.Text) & " AND "
            UpSql = UpSql & " 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text) & " "

            UpSql = UpSql & " ORDER BY 契約№,契約期間FROM"

            'データ抽出（グリッドへセット）
            If GaidoSet.Tbl_Sel_Set_7(DataGridViewEX1, DB_KBN, DB_SET, UpSql) = True Then
                ' A single contract loads at once, as in the holder search. With several, focus
                ' moves to the contract number box.
                If DataGridViewEX1.RowCount = 1 Then
                    Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value    '賃貸契約Ｎｏ
                    Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value   '更新回数
                    '-----------------------------------
                    '       賃貸契約ヘッダー情報Ｒｅａｄ
                    '-----------------------------------
                    Call TinKeyHed_tbl_read()
                    '-----------------------------------
                    '       物件ヘッダー情報Ｒｅａｄ
                    '-----------------------------------
                    Call BukenHed_tbl_read()
                    Text_YY.Focus()
                Else
                    '契約№へカーソル移動
                    Text_KeiYakuNo.Focus()
                End If
                ' The flag is cleared in both outcomes. After a multi-row result, only a later
                ' change of Grd_Dsp_No makes the grid clickable again.
                Grd_Dsp_No = ""
            Else
                'エラーメッセージ後物件へカーソル移動
                Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                Grd_Dsp_No = ""
                Text_BukenCD.Focus()
            End If
        End If

        If Grd_Dsp_No = "7" Then  '契約者、物件、契約一覧
            ' Unlike "8", this branch also copies the contract number from cell 0 into its box
            ' before loading the header.
            Text_KeiYakuNo.Text = DataGridViewEX1.Rows(Index).Cells(0).Value
            Tintai_Keiyaku_No = DataGridViewEX1.Rows(Index).Cells(5).Value
            Kousin_Kaisu = DataGridViewEX1.Rows(Index).Cells(6).Value   '更新回数
            '賃貸契約ヘッダー情報Ｒｅａｄ
            Call TinKeyHed_tbl_read()
            '-----------------------------------
            '       物件ヘッダー情報Ｒｅａｄ
            '-----------------------------------
            Call BukenHed_tbl_read()
            Text_YY.Focus()
            Grd_Dsp_No = ""
        End If

        If Grd_Dsp_No = "8" Then
            ' The "8" list fills no key boxes here. It only stores cells 5 and 6 before the same
            ' two reads run in the same order as the other branches.
            Tintai_Keiyaku_No = DataGridViewEX1.Rows(Index).Cells(5).Value
            Kousin_Kaisu = DataGridViewEX1.Rows(Index).Cells(6).Value   '更新回数
            '賃貸契約ヘッダー情報Ｒｅａｄ
            Call TinKeyHed_tbl_read()
            '-----------------------------------
            '       物件ヘッダー情報Ｒｅａｄ
            '-----------------------------------
            Call BukenHed_tbl_read()

            Text_YY.Focus()

            Grd_Dsp_No = ""
        End If

    End Sub

End Class
