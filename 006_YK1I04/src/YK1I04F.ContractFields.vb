' Looks up lease contract header rows from the database and loads the chosen contract into the
' form, driven by the focus and key events of the contract-number and contractor-number boxes.
' Each search picks one of several SQL texts from which of the property code, loan category and
' contract number fields are filled. It runs the query into the guide grid DataGridViewEX2 after
' Gaido_Set has laid that grid out. A single hit stores Tintai_Keiyaku_No and Kosin_Kaisu and then
' calls TinKeyHed_tbl_read and BukenHed_tbl_read. Several hits leave the grid focused, with its
' layout number kept in Grd_Dsp_No.
Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when focus leaves the contract number box and searches contract headers for the entered
    ''' property code. When the up, down or F9 flags are on, nothing happens, so moving between
    ''' fields with those keys does not start a search.
    ''' </summary>
    Private Sub Text_KeiYakuNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Leave

        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If
        If Key_F9_Sw = "ON" Then
            Exit Sub
        End If
        Dim SQL_su_Edit As String = ""

        ' A contract number needs a property code. Without one, the number is cleared and the
        ' handler returns before any query is built.
        If Text_KeiYakuNo.Text <> "" Then
            If Text_BukenCD.Text = "" Then
                OrgMsgBox.MsgBoxSetFunc("SYS997", "物件コードが入力されていません。")
                Text_KeiYakuNo.Text = ""
                Exit Sub
            End If
        End If
        '賃貸契約ヘッダー情報より取得  2006/06/02
        If Text_BukenCD.Text <> "" Then
            ' The grid is set to layout 7 before the query runs, because Tbl_Sel_Set_7 fills it
            ' and the cell indexes read below depend on that layout.
            GaidoSet.Gaido_Set(DataGridViewEX2, 7)


            ' The four If blocks test every combination of empty and filled loan category and
            ' contract number, so exactly one of them assigns SQL_su_Edit. Each filled field adds
            ' one equality condition, and each empty field is left out of the WHERE clause.
            If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text = "" Then

                SQL_su_Edit = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                ' Both arms require 解約日 to differ from '00000000'. A row therefore matches when
                ' 精算日 equals '00000000' or is not less than the string from Ohnar_r(8), compared
                ' as text.
                SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                ' Field values are joined into the SQL without quotes. The IsDigitsOnly checks
                ' further down stop the query from running when any of them holds a non-digit
                ' character.
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " "
                ' Rows sort by 精算日 ascending first and then by 解約日 descending, so on a tie in 精算日
                ' the latest 解約日 comes first.
                SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"

            End If

            If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
                SQL_su_Edit = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " AND "
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text <> "" Then
                SQL_su_Edit = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text = "" Then
                SQL_su_Edit = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " "
                SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            ' AndAlso stops at the first failing test. A non-digit entry skips the query and goes
            ' straight to the not-found branch. An empty loan category or contract number passes,
            ' because IsDigitsOnly accepts "" and the chosen SQL leaves that field out anyway.
            If IsDigitsOnly(Text_BukenCD.Text) AndAlso IsDigitsOnly(Text_KashiKbn.Text) AndAlso IsDigitsOnly(Text_KeiYakuNo.Text) AndAlso _
               GaidoSet.Tbl_Sel_Set_7(DataGridViewEX2, DB_KBN, DB_SET, SQL_su_Edit) Then
                ' One row needs no choice from the user, so it is loaded at once and focus moves
                ' on to the year field.
                If DataGridViewEX2.RowCount = 1 Then
                    ' Cells 5 and 6 refer to the grid columns built by Gaido_Set layout 7.
                    ' Changing that layout or the select list must keep these indexes pointing at
                    ' the same values. Both values are stored before the two read routines are
                    ' called.
                    Tintai_Keiyaku_No = DataGridViewEX2.Rows(0).Cells(5).Value
                    Kosin_Kaisu = DataGridViewEX2.Rows(0).Cells(6).Value
                    TinKeyHed_tbl_read()                    '賃貸契約ヘッダー情報面の表示
                    BukenHed_tbl_read()
                    Text_YY.Focus()
                Else
                    ' Several rows leave the grid focused for selection. Grd_Dsp_No records layout
                    ' "7", the same number that was passed to Gaido_Set.
                    Grd_Dsp_No = "7"                   '表示データ番号
                    DataGridViewEX2.Focus()
                End If
            Else
                ' Reached both when the query finds nothing and when a field fails the digit
                ' check. Grd_Dsp_No is cleared so no grid layout stays recorded.
                OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                Grd_Dsp_No = ""
                Text_KeiYakuNo.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs when the contractor number box gets focus. It configures the numeric-input helper for
    ''' that box and clears the fields from a previous lookup.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuShyaNo.Enter

        ' Up to 6 digits are allowed, with no comma, no decimals and no minus sign. ZeroStart is
        ' set to True.
        With clsNum
            .SetText(Me.Text_KeiYakuShyaNo)
            .Comma = False
            .MaxLen = 6
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        ' With the F9 flag on, the earlier values are kept and only the memo text below is
        ' updated. Otherwise the contractor number, result labels, date fields and detail grid are
        ' all reset.
        If Key_F9_Sw = "ON" Then
            Exit Sub
        Else                              ' 'F9キーが押されていない場合
            Text_KeiYakuShyaNo.Text = ""
            Labe_Name.Text = ""
            Labe_KaiYMD.Text = ""
            Labe_Yokin.Text = ""
            Label_Goukei.Text = ""
            Labe_Sasihiki.Text = ""
            Label_Siharai.Text = ""
            Label_Tyousyu.Text = ""
            Text_MM.Text = ""
            Text_YY.Text = ""
            Text_DD.Text = ""
            ' The row count is reset only when the grid has rows.
            If DataGridViewEXA1.RowCount > 0 Then
                DataGridViewEXA1.RowCount = 0
            End If
        End If
        ' Set after the If, so the F9 hint shows whether or not the fields were cleared.
        Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' Handles F9 in the contractor number box and opens a guide grid. The layout depends on which
    ''' fields are filled.
    ''' </summary>
    Private Sub Text_KeiYakuShyaNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuShyaNo.KeyDown
        Dim SQL_su_Edit As String = ""

        ' Every other key is ignored by this handler.
        If e.KeyCode = Keys.F9 Then
            If Text_BukenCD.Text <> "" Then
                ' With a property code present, this branch repeats the Leave handler's four-way
                ' search, digit check and result handling line for line. Any change to one copy
                ' must also be made to the other.
                GaidoSet.Gaido_Set(DataGridViewEX2, 7)

                If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text = "" Then

                    SQL_su_Edit = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                    SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " "
                    SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"

                End If

                If Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
                    SQL_su_Edit = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                    SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分 = " & Text_KashiKbn.Text & " AND "
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                    SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
                End If

                If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text <> "" Then
                    SQL_su_Edit = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                    SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " AND "
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.契約№ = " & Text_KeiYakuNo.Text & " "
                    SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
                End If

                If Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text = "" Then
                    SQL_su_Edit = "SELECT 賃貸契約ヘッダー情報.契約№, 賃貸契約ヘッダー情報.契約者№, 契約者情報.氏名, 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.解約日, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.貸付区分,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日 "
                    SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№"
                    SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                    SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.物件コード =" & Text_BukenCD.Text & " "
                    SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
                End If

                If IsDigitsOnly(Text_BukenCD.Text) AndAlso IsDigitsOnly(Text_KashiKbn.Text) AndAlso IsDigitsOnly(Text_KeiYakuNo.Text) AndAlso _
                   GaidoSet.Tbl_Sel_Set_7(DataGridViewEX2, DB_KBN, DB_SET, SQL_su_Edit) Then
                    If DataGridViewEX2.RowCount = 1 Then
                        Tintai_Keiyaku_No = DataGridViewEX2.Rows(0).Cells(5).Value
                        Kosin_Kaisu = DataGridViewEX2.Rows(0).Cells(6).Value
                        TinKeyHed_tbl_read()                    '賃貸契約ヘッダー情報面の表示
                        BukenHed_tbl_read()
                        Text_YY.Focus()
                    Else
                        Grd_Dsp_No = "7"                   '表示データ番号
                        DataGridViewEX2.Focus()
                    End If
                Else
                    OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                    Grd_Dsp_No = ""
                    ' On failure, focus returns to the contract number box, not to this contractor
                    ' box.
                    Text_KeiYakuNo.Focus()
                End If
            Else
                ' With no property code and no contractor number, the grid lists every 契約者情報 row
                ' in 契約者№ order using layout 2.
                If Text_BukenCD.Text = "" And Text_KeiYakuShyaNo.Text = "" Then
                    GaidoSet.Gaido_Set(DataGridViewEX2, 2)
                    SQL_su_Edit = "SELECT * FROM 契約者情報 ORDER BY 契約者№"
                    ' If the layout 2 load fails, no message is shown. Grd_Dsp_No is only cleared
                    ' and focus stays here.
                    If GaidoSet.Tbl_Sel_Set_2(DataGridViewEX2, DB_KBN, DB_SET, SQL_su_Edit) Then
                        Grd_Dsp_No = "2"
                        DataGridViewEX2.Focus()
                    Else
                        Grd_Dsp_No = ""
                        Text_KeiYakuShyaNo.Focus()
                    End If
                End If

                ' With a contractor number but no property code, the search switches to layout 8
                ' and filters on 契約者№. It uses the same 解約日 and 精算日 conditions and the same sort
                ' order as the property searches.
                If Text_BukenCD.Text = "" And Text_KeiYakuShyaNo.Text <> "" Then
                    GaidoSet.Gaido_Set(DataGridViewEX2, 8)
                    SQL_su_Edit = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                    ' The join matches on both 物件コード and 貸付区分, so each contract row pairs only
                    ' with the property header that has the same code and category.
                    SQL_su_Edit = SQL_su_Edit & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"
                    SQL_su_Edit = SQL_su_Edit & " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                    SQL_su_Edit = SQL_su_Edit & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "

                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.契約者№ = " & Text_KeiYakuShyaNo.Text & " "
                    SQL_su_Edit = SQL_su_Edit & " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                    SQL_su_Edit = SQL_su_Edit & " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
                    ' Only the contractor number is joined into this SQL, so it is the only field
                    ' checked for digits here.
                    If IsDigitsOnly(Text_KeiYakuShyaNo.Text) AndAlso _
                       GaidoSet.Tbl_Sel_Set_8(DataGridViewEX2, DB_KBN, DB_SET, SQL_su_Edit) Then
                        If DataGridViewEX2.RowCount = 1 Then
                            ' Here cells 5 and 6 refer to layout 8 columns, which Gaido_Set built
                            ' with a different select list than layout 7. Each layout needs its
                            ' own index check.
                            Tintai_Keiyaku_No = DataGridViewEX2.Rows(0).Cells(5).Value
                            Kosin_Kaisu = DataGridViewEX2.Rows(0).Cells(6).Value
                            TinKeyHed_tbl_read()                    '賃貸契約ヘッダー情報面の表示
                            BukenHed_tbl_read()
                            Text_YY.Focus()
                        Else
                            ' Records layout "8" so the shown grid is known to be the
                            ' contractor-based list.
                            Grd_Dsp_No = "8"                   '表示データ番号
                            DataGridViewEX2.Focus()
                        End If
                    Else
                        OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                        Grd_Dsp_No = ""
                        Text_KeiYakuShyaNo.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when every character is an ASCII digit from 0 to 9. For example, "0123" gives
    ''' True, "12a" stops at 'a' and gives False, and full-width digits give False because they fall
    ''' outside that code range.
    ''' </summary>
    Private Function IsDigitsOnly(ByVal value As String) As Boolean
        ' Nothing and "" both return True, since neither has a character to reject.
        If value Is Nothing Then Return True
        For Each c As Char In value
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function

End Class
