' Turns what the user types into the contract-number and contractor-number boxes into SQL queries
' over the contract header table, and shows the results in a guide grid. Pressing F9 on either
' box, or leaving the contract-number box, picks one of several WHERE clauses depending on which
' boxes are filled. The chosen query runs through GaidoSet once IsNumText has accepted the typed
' values. A single result copies two grid cells into Tintai_Keiyaku_No and Kousin_Kaisu, calls
' TinKeyHed_tbl_read and BukenHed_tbl_read, and moves on to Text_YY; several results hand focus to
' the grid instead. Grd_Dsp_No records which guide layout (7, 2 or 8) the grid holds and is
' cleared to "" when nothing is found.
Partial Public Class YK1I03F
    Inherits System.Windows.Forms.Form

#Region "テンプレートから貼り付ける"
#End Region

    ''' <summary>
    ''' On F9, and only when a property code is filled in, builds a contract search from the
    ''' property code plus whichever of lending class and contract number are given, and shows it as
    ''' guide 7. It then either loads the single match straight into the form or moves focus into
    ''' the grid so the user can choose. Any other key, or F9 with an empty property code, does
    ''' nothing.
    ''' </summary>
    Private Sub Text_KeiYakuNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuNo.KeyDown

        '内部変数
        Dim strTBL_SELECT As String

        ' The four branches below cover every filled/empty combination of lending class and
        ' contract number, so exactly one of them replaces this empty value.
        strTBL_SELECT = ""

        If e.KeyCode = Keys.F9 Then

            If Text_BukenCD.Text <> "" Then

                'データグリッドビューの初期設定（ガイド）
                GaidoSet.Gaido_Set(DataGridViewEX1, 7)

                ' Lending class given, contract number empty: every current contract of the
                ' property in that class.
                If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text = "" Then
                    'SELECT文の設定
                    strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    ' Every variant keeps only rows whose period end is at or after the value of
                    ' Ohnar_r(8) and whose 更新日 and 精算日 both equal '00000000'. That comparison
                    ' value is quoted, while the code values below are inserted unquoted as
                    ' numbers.
                    strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    ' The property code goes in without quotes, so it has to be digits for the
                    ' statement to parse; the IsNumText checks further down keep the query from
                    ' running otherwise.
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " "
                    strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"

                End If

                ' Both given: narrows the search to one contract number within that class.
                If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
                    'SELECT文の設定
                    strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                    strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"

                End If

                ' Contract number without lending class: matches that number in every lending
                ' class of the property, so several rows can still come back.
                If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text <> "" Then
                    'SELECT文の設定
                    strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                    strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"
                End If

                ' Neither given: every current contract of the property.
                If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text = "" Then
                    strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " "
                    strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"
                End If

                ' AndAlso stops at the first failing check, so a box holding anything but digits
                ' skips the query and falls to the "no data" message, just like an empty result.
                ' Empty boxes pass IsNumText, which fits the branches above that leave those
                ' clauses out. Example: property "0120", class "", number "5a" fails on the
                ' contract number and the database is never queried.
                If IsNumText(Text_BukenCD.Text) AndAlso IsNumText(Text_KashiKbn.Text) AndAlso IsNumText(Text_KeiYakuNo.Text) AndAlso _
                   GaidoSet.Tbl_Sel_Set_7(DataGridViewEX1, DB_KBN, DB_SET, strTBL_SELECT) = True Then

                    ' Exactly one row leaves nothing to choose, so the contract is loaded at once
                    ' instead of opening the guide.
                    If DataGridViewEX1.RowCount = 1 Then
                        ' Both values come from grid cells 5 and 6 of the single row, in the
                        ' column layout set up for guide 7, and are set before the two read
                        ' routines run.
                        Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value
                        Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value
                        '契約ヘッダー情報ファイルのデータ読込決定
                        TinKeyHed_tbl_read()

                        '物件ヘッダー情報ファイルのデータ読込決定
                        BukenHed_tbl_read()

                        '契約開始年ｾｯﾄ
                        Text_YY.Focus()
                    Else
                        ' Several rows: the grid now holds guide 7 and focus moves there for the
                        ' user to pick one.
                        Grd_Dsp_No = 7

                        ' Re_Code is set to "02" only on this path; the contractor-number F9
                        ' handler below opens the same guide without touching it.
                        Re_Code = "02"
                        'ヘルプの呼び出し
                        DataGridViewEX1.Focus()
                    End If

                Else
                    ' Reached both for an empty result and for a non-numeric box; the guide number
                    ' is cleared and focus returns to the contract number box.
                    Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                    Grd_Dsp_No = ""
                    Text_KeiYakuNo.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same contract search as the F9 handler whenever focus leaves the contract number
    ''' box, so a number that is typed and tabbed past is resolved without F9. Unlike F9, it opens
    ''' no guide when several rows match: the grid is filled but focus and Grd_Dsp_No stay as they
    ''' were.
    ''' </summary>
    Private Sub Text_KeiYakuNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Leave

        '内部変数
        Dim strTBL_SELECT As String

        ' While Key_Up_Sw or Key_Dwn_Sw is "ON", the handler returns before any check or query;
        ' these flags are only read here, not reset.
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        ' A contract number can't be searched without a property code, so it is cleared and the
        ' user is told. With both boxes empty the handler falls through and does nothing.
        If Text_KeiYakuNo.Text <> "" AndAlso Text_BukenCD.Text = "" Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS997", "物件コードが入力されていません。")
            Text_KeiYakuNo.Text = ""
            Exit Sub

        End If

        ' The WHERE-clause branches below repeat those in both F9 handlers; a change to one set
        ' has to be made in all three to keep the searches in step.
        If Text_BukenCD.Text <> "" Then
            'SELECT文の設定
            strTBL_SELECT = ""

            'データグリッドビューの初期設定（ガイド）
            GaidoSet.Gaido_Set(DataGridViewEX1, 7)

            If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text = "" Then
                'SELECT文の設定
                strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " "
                strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"

            End If

            If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
                'SELECT文の設定
                strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"

            End If

            If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text <> "" Then
                'SELECT文の設定
                strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"
            End If

            If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text = "" Then
                strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " "
                strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"
            End If

            ' Same gate as the F9 handler: a non-digit in any of the three boxes skips the query
            ' and shows the "no data" message.
            If IsNumText(Text_BukenCD.Text) AndAlso IsNumText(Text_KashiKbn.Text) AndAlso IsNumText(Text_KeiYakuNo.Text) AndAlso _
               GaidoSet.Tbl_Sel_Set_7(DataGridViewEX1, DB_KBN, DB_SET, strTBL_SELECT) = True Then

                ' Only a single match is acted on here; with several matches the filled grid is
                ' left for the user to reach.
                If DataGridViewEX1.RowCount = 1 Then
                    Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value
                    Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value
                    '契約ヘッダー情報ファイルのデータ読込決定
                    TinKeyHed_tbl_read()

                    '物件ヘッダー情報ファイルのデータ読込決定
                    BukenHed_tbl_read()

                    '契約開始年ｾｯﾄ
                    Text_YY.Focus()
                End If

            Else
                ' Putting focus back on the box being left keeps the user there until the entry
                ' finds a contract or is corrected.
                Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                Grd_Dsp_No = ""
                Text_KeiYakuNo.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each time the contractor number box is entered, points the number-entry object clsNum at it
    ''' with up to 6 digits and no commas, decimals or minus sign. It also sets the status line to
    ''' show the F9 guide and Esc hints.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuShyaNo.Enter

        '数字項目の初期処理
        With clsNum
            'テキストボックス,プロパティセット
            .SetText(Text_KeiYakuShyaNo)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            '先頭に0を表示する
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' F9 on the contractor number box has three cases, checked in order. With a property code, it
    ''' runs the same guide-7 contract search as the contract number box and exits. Without one, it
    ''' lists all contractors (guide 2) when this box is empty, or that contractor's current
    ''' contracts across properties (guide 8) when it is filled.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuShyaNo.KeyDown

        '内部変数
        Dim strTBL_SELECT As String

        strTBL_SELECT = ""

        If e.KeyCode = Keys.F9 Then

            ' Property code present: the contractor number is ignored and the search is keyed on
            ' property, lending class and contract number.
            If Text_BukenCD.Text <> "" Then

                'データグリッドビューの初期設定（ガイド）
                GaidoSet.Gaido_Set(DataGridViewEX1, 7)

                If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text = "" Then
                    'SELECT文の設定
                    strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " "
                    strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"

                End If

                If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
                    'SELECT文の設定
                    strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                    strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"

                End If

                If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text <> "" Then
                    'SELECT文の設定
                    strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                    strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"
                End If

                If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text = "" Then
                    strTBL_SELECT = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                    strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " "
                    strTBL_SELECT = strTBL_SELECT & " ORDER BY 契約№,契約期間FROM"
                End If

                ' A non-digit in the property, class or contract box skips the query, exactly as
                ' in the contract number handler.
                If IsNumText(Text_BukenCD.Text) AndAlso IsNumText(Text_KashiKbn.Text) AndAlso IsNumText(Text_KeiYakuNo.Text) AndAlso _
                   GaidoSet.Tbl_Sel_Set_7(DataGridViewEX1, DB_KBN, DB_SET, strTBL_SELECT) = True Then

                    If DataGridViewEX1.RowCount = 1 Then
                        Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value
                        Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value
                        '契約ヘッダー情報ファイルのデータ読込決定
                        TinKeyHed_tbl_read()

                        '物件ヘッダー情報ファイルのデータ読込決定
                        BukenHed_tbl_read()

                        '契約開始年ｾｯﾄ
                        Text_YY.Focus()
                    Else
                        Grd_Dsp_No = 7

                        'ヘルプの呼び出し
                        DataGridViewEX1.Focus()
                    End If
                Else
                    ' On failure, focus goes to the contract number box, not to the contractor
                    ' number box where F9 was pressed.
                    Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                    Grd_Dsp_No = ""
                    Text_KeiYakuNo.Focus()
                End If

                ' Leaving here keeps the two cases below from running, so they are only reached
                ' with an empty property code.
                Exit Sub
            End If

            ' No property code and no contractor number: all contractors, ordered by number, in
            ' guide 2. Nothing typed goes into this statement, so there is no IsNumText check.
            If Text_BukenCD.Text = "" And Text_KeiYakuShyaNo.Text = "" Then

                'データグリッドビューの初期設定（ガイド）
                GaidoSet.Gaido_Set(DataGridViewEX1, 2)

                'SELECT文の設定
                strTBL_SELECT = "SELECT * FROM 契約者情報 ORDER BY 契約者№"

                ' On failure no message is shown; the guide number is cleared and focus stays on
                ' the contractor number box.
                If GaidoSet.Tbl_Sel_Set_2(DataGridViewEX1, DB_KBN, DB_SET, strTBL_SELECT) = True Then

                    Grd_Dsp_No = 2

                    'ヘルプの呼び出し
                    DataGridViewEX1.Focus()
                Else

                    Grd_Dsp_No = ""
                    Text_KeiYakuShyaNo.Focus()

                End If

            End If

            ' No property code but a contractor number: that contractor's current contracts across
            ' all properties, shown in guide 8.
            If Text_BukenCD.Text = "" And Text_KeiYakuShyaNo.Text <> "" Then

                'データグリッドビューの初期設定（ガイド）
                GaidoSet.Gaido_Set(DataGridViewEX1, 8)

                'SELECT文の設定
                strTBL_SELECT = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                ' The property header is joined on both property code and lending class, so each
                ' contract row picks up the property name recorded for its own class.
                strTBL_SELECT = strTBL_SELECT & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"
                strTBL_SELECT = strTBL_SELECT & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & Ohnar_r(8) & "' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.更新日 = '00000000' AND "
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.精算日 = '00000000' AND "
                ' The contractor number is the only typed value in this statement and goes in
                ' unquoted, which is why only that box is checked by IsNumText below.
                strTBL_SELECT = strTBL_SELECT & " 賃貸契約ヘッダー情報.契約者№ = " & Text_KeiYakuShyaNo.Text & " "
                strTBL_SELECT = strTBL_SELECT & " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約期間FROM"

                If IsNumText(Text_KeiYakuShyaNo.Text) AndAlso _
                   GaidoSet.Tbl_Sel_Set_8(DataGridViewEX1, DB_KBN, DB_SET, strTBL_SELECT) = True Then
                    ' A single contract for the contractor loads directly, reading cells 5 and 6
                    ' in the column layout of guide 8.
                    If DataGridViewEX1.RowCount = 1 Then
                        Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(5).Value
                        Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(6).Value
                        '契約ヘッダー情報ファイルのデータ読込決定
                        TinKeyHed_tbl_read()
                        '物件ヘッダー情報ファイルのデータ読込決定
                        BukenHed_tbl_read()
                        '契約開始年ｾｯﾄ
                        Text_YY.Focus()
                    Else
                        Grd_Dsp_No = 8
                        'ヘルプの呼び出し
                        DataGridViewEX1.Focus()
                    End If
                Else

                    ' An empty result and a non-numeric contractor number both end here, with
                    ' focus back on the contractor number box.
                    Call OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                    Grd_Dsp_No = ""
                    Text_KeiYakuShyaNo.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when every character of the trimmed text lies between "0" and "9", checking one
    ''' character at a time and returning False at the first one outside that range. Empty or
    ''' all-blank text has no character to fail, so it returns True; this lets an empty lending
    ''' class or contract number pass the gates above. Examples: " 012 " gives True, "" gives True,
    ''' "12-3" gives False at "-".
    ''' </summary>
    Private Function IsNumText(ByVal strText As String) As Boolean
        For Each c As Char In strText.Trim()
            If c < "0"c OrElse c > "9"c Then
                Return False
            End If
        Next
        Return True
    End Function

End Class
