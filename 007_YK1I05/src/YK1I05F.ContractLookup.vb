' Handles key and focus events for the property code, lease type and contract number fields,
' letting the user pick a rental contract from a guide list in DataGridViewEX1 or by direct entry.
' Each F5 and Leave handler builds the same join of 賃貸契約ヘッダー情報, 契約者情報 and 物件ヘッダー情報, limited to
' contracts whose 契約期間TO falls in the month before the year and month in Text_KouYY/Text_KouMM,
' and narrowed by the filled fields. GaidoSet.Tbl_Sel_Set_10 loads the rows into the grid. A
' single row is taken at once into Text_KeiYakuNo, Tintai_Keiyaku_No and Kousin_Kaisu, and
' TinKeyHed_tbl_read is then called. When F5 finds several rows, the grid gets focus, and
' Grd_Dsp_No and Dgex1_10_SW mark which list is open. The Leave handlers stop while Key_Dwn_Sw,
' Key_Up_Sw or Key_F5_Sw is "ON", and the Enter handlers rebind clsNum and clear the field before
' input.
Partial Public Class YK1I05F
    Inherits System.Windows.Forms.Form

    '初期処理

    ' ガイド表示

#Region "部件CD   Text_BuKenCD_KeyDown"
    '************************************************************************************************
    '処理概要   : 部件CD 
    '引数       :     Sedner    : 発生したイベントを発生させたオブジェクトへの参照
    '           :  As KeyEventArgs : イベントデータを格納しているオブジェクト 
    '戻り値     : なし
    ' 備考      : 
    '************************************************************************************************
    Private Sub Text_BuKenCD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BuKenCD.KeyDown
        Dim str_SQLw As String = ""
        Dim str_Ke_e As String
        Dim S_DATE As Date                                      '処理日付（開始）
        Dim SS_DATE As String                                   '処理日付（開始）
        Dim EE_DATE As String                                   '処理日付（終了）

        ' The date locals are filled only inside the F5 branch; str_Ke_e holds the computed year
        ' as text and goes back through CInt when the Date is built.
        str_Ke_e = ""
        SS_DATE = ""
        EE_DATE = ""
        ' F9 opens the property guide in layout 3: every 物件ヘッダー情報 row whose 物件削除日 equals the
        ' literal '00000000', sorted by property code and then lease type; no field on the form
        ' narrows it.
        If e.KeyCode = Keys.F9 Then
            GaidoSet.Gaido_Set(DataGridViewEX1, 3)
            '物件ヘッダー情報を検索
            str_SQLw = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            str_SQLw &= " ORDER BY 物件コード,貸付区分"
            ' After a successful load the grid takes focus and Grd_Dsp_No = 3 records which list
            ' it holds; otherwise the marker is cleared and focus returns to the property code.
            If GaidoSet.Tbl_Sel_Set_3(DataGridViewEX1, DB_KBN, DB_SET, str_SQLw) = True Then
                Grd_Dsp_No = 3
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_BuKenCD.Focus()
            End If
        End If

        ' F5 here needs only the year and month; the property code filter is added only when that
        ' field is filled, so an empty code lists contracts for all properties.
        If e.KeyCode = Keys.F5 Then '賃貸契約ヘッダー情報ガイド
            If Text_KouYY.Text <> "" And Text_KouMM.Text <> "" Then
                ' Dgex1_10_SW is reset before the search and set again only in the several-rows
                ' branch, so a value left from an earlier list does not carry over.
                Dgex1_10_SW = ""
                GaidoSet.Gaido_Set(DataGridViewEX1, 10)
                '賃貸契約ヘッダー情報を検索
                str_SQLw = "SELECT 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名, 契約者情報.使用者氏名,"
                str_SQLw &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, 賃貸契約ヘッダー情報.解約日,"
                str_SQLw &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数"
                str_SQLw &= " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№) "
                str_SQLw &= " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"


                ' The target year is the entered year plus Kei_Seiyy. CInt throws on non-numeric
                ' text, and New Date throws ArgumentOutOfRangeException for a month outside 1 to
                ' 12; neither is caught here.
                str_Ke_e = CInt(Text_KouYY.Text) + Kei_Seiyy

                ' Stepping back one day from the first of the entered month gives the last day of
                ' the previous month: month 4 gives the 31st of month 3, and month 1 rolls back to
                ' December 31 of the year before, so the year changes too.
                S_DATE = New Date(CInt(str_Ke_e), CInt(Text_KouMM.Text), 1)
                S_DATE = S_DATE.AddDays(-1)

                ' EE_DATE is that last day and SS_DATE the first of the same month, both as
                ' yyyyMMdd text, so the range below covers the whole previous month inclusive at
                ' both ends.
                EE_DATE = Format(S_DATE, "yyyyMMdd")
                SS_DATE = Mid(Format(S_DATE, "yyyyMMdd"), 1, 6) & "01"

                str_SQLw &= " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & SS_DATE & "' AND "
                str_SQLw &= " 賃貸契約ヘッダー情報.契約期間TO <= '" & EE_DATE & "' "

                str_SQLw &= " AND 賃貸契約ヘッダー情報.解約日 = '00000000' "
                str_SQLw &= " AND 賃貸契約ヘッダー情報.更新日 = '00000000' "
                If Text_BuKenCD.Text <> "" Then
                    ' Val takes the leading numeric part of the text and the result is appended
                    ' unquoted as a number; text with no leading digits becomes 0.
                    str_SQLw &= " AND 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BuKenCD.Text)
                End If

                str_SQLw &= " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約期間TO,賃貸契約ヘッダー情報.契約№"
                'DBのコネクト
                If GaidoSet.Tbl_Sel_Set_10(DataGridViewEX1, DB_KBN, DB_SET, str_SQLw) = True Then
                    ' Exactly one match is taken at once: cells 2, 6 and 7 of the grid row, as
                    ' laid out by Tbl_Sel_Set_10, become the shown contract number,
                    ' Tintai_Keiyaku_No and Kousin_Kaisu before TinKeyHed_tbl_read is called. The
                    ' grid rows are emptied after focus moves to Text_YY_f.
                    If DataGridViewEX1.RowCount = 1 Then
                        Me.Text_KeiYakuNo.Text = DataGridViewEX1.Rows(0).Cells(2).Value
                        Me.Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(6).Value
                        Me.Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(7).Value
                        TinKeyHed_tbl_read()
                        Me.Text_YY_f.Focus()

                        DataGridViewEX1.RowCount = 0
                    Else
                        ' Grd_Dsp_No is a String, so 10 is stored as "10". Each F5 handler that
                        ' shows a multi-row list sets its own value in Dgex1_10_SW: "02" from the
                        ' property code, "03" from the lease type and "04" from the contract number.
                        Grd_Dsp_No = 10
                        Me.Dgex1_10_SW = "02"
                        DataGridViewEX1.Focus()
                    End If
                Else
                    ' When Tbl_Sel_Set_10 returns False, the list marker is cleared, message
                    ' SYS034 reports that no 賃貸契約ヘッダー情報 matched, and the user stays on the
                    ' property code.
                    Grd_Dsp_No = ""
                    Call OrgMsgBox.MsgBoxSetFunc("SYS034", "該当データが存在しません。(賃貸契約ヘッダー情報)")
                    Text_BuKenCD.Focus()
                End If
            End If
        End If

    End Sub

#End Region

#Region "部件CD   Text_BuKenCD_Leave"
    '************************************************************************************************
    '処理概要   : 部件CD 
    '引数       :     Sedner    : 発生したイベントを発生させたオブジェクトへの参照
    '           :  As KeyEventArgs : イベントデータを格納しているオブジェクト 
    '戻り値     : なし
    ' 備考      : 
    '************************************************************************************************
    Private Sub Text_BuKenCD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BuKenCD.Leave
        Dim str_SQLw As String = ""
        Dim str_Ke_e As String
        Dim S_DATE As Date                                      '処理日付（開始）
        Dim SS_DATE As String                                   '処理日付（開始）
        Dim EE_DATE As String                                   '処理日付（終了）

        ' Any one of these three flags set to "ON" stops the lookup before a query is built; these
        ' handlers only read the flags, never set them.
        If Me.Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        If Me.Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        If Me.Key_F5_Sw = "ON" Then
            Exit Sub
        End If

        str_Ke_e = ""
        SS_DATE = ""
        EE_DATE = ""

        ' Unlike F5, Leave also requires the property code and always filters on it; if year,
        ' month or code is empty, nothing is searched and focus moves on normally.
        If Text_KouYY.Text <> "" And Text_KouMM.Text <> "" And Text_BuKenCD.Text <> "" Then
            GaidoSet.Gaido_Set(DataGridViewEX1, 10)
            '賃貸契約ヘッダー情報を検索
            str_SQLw = "SELECT 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名, 契約者情報.使用者氏名,"
            str_SQLw &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, 賃貸契約ヘッダー情報.解約日,"
            str_SQLw &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数"
            str_SQLw &= " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№) "
            str_SQLw &= " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"

            ' Same month arithmetic as in the F5 handler: the range is the whole month before the
            ' entered one, and the same CInt and New Date exceptions apply.
            str_Ke_e = CInt(Text_KouYY.Text) + Kei_Seiyy

            S_DATE = New Date(CInt(str_Ke_e), CInt(Text_KouMM.Text), 1)
            S_DATE = S_DATE.AddDays(-1)

            EE_DATE = Format(S_DATE, "yyyyMMdd")
            SS_DATE = Mid(Format(S_DATE, "yyyyMMdd"), 1, 6) & "01"

            str_SQLw &= " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & SS_DATE & "' AND "
            str_SQLw &= " 賃貸契約ヘッダー情報.契約期間TO <= '" & EE_DATE & "' "

            str_SQLw &= " AND 賃貸契約ヘッダー情報.解約日 = '00000000' "
            str_SQLw &= " AND 賃貸契約ヘッダー情報.更新日 = '00000000' "
            str_SQLw &= " AND 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BuKenCD.Text)
            str_SQLw &= " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約期間TO,賃貸契約ヘッダー情報.契約№"
            'DBのコネクト
            If GaidoSet.Tbl_Sel_Set_10(DataGridViewEX1, DB_KBN, DB_SET, str_SQLw) = True Then
                ' Only a single match fills the contract fields. With several matches the grid is
                ' loaded, but neither Grd_Dsp_No nor Dgex1_10_SW is set and the grid does not get
                ' focus.
                If DataGridViewEX1.RowCount = 1 Then
                    Me.Text_KeiYakuNo.Text = DataGridViewEX1.Rows(0).Cells(2).Value
                    Me.Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(6).Value
                    Me.Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(7).Value
                    TinKeyHed_tbl_read()
                    Me.Text_YY_f.Focus()

                    DataGridViewEX1.RowCount = 0
                End If
            Else
                ' On failure the message is shown and focus is pulled back to the property code.
                Grd_Dsp_No = ""
                Call OrgMsgBox.MsgBoxSetFunc("SYS034", "該当データが存在しません。(賃貸契約ヘッダー情報)")
                Text_BuKenCD.Focus()
            End If

        End If

    End Sub

#End Region

#Region "貸貸区分   Text_KashiKbn_Enter"
    '************************************************************************************************
    '処理概要   : 貸貸区分 
    '引数       : sender: 発生したイベントを発生させたオブジェクトへの参照
    '           : e     : イベントデータを格納しているオブジェクト 2003/08/28
    '戻り値     : なし
    '備考       : 
    '************************************************************************************************
    Private Sub Text_KashiKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Enter
        ' Mono still enters this field after a Leave above has moved focus on (Windows does not).
        If Me.ActiveControl IsNot Text_KashiKbn Then Exit Sub
        '数字クラス
        With clsNum
            ' clsNum is one helper rebound by SetText to whichever field is entered; here it
            ' allows a single unsigned digit with no comma and no decimals.
            .SetText(Text_KashiKbn)
            .Comma = False              'カンマなし
            .MaxLen = 1                 '入力範囲桁数　１桁
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        '変数初期化
        Text_KashiKbn.Text = ""
        Labe_KasiKbnNm.Text = ""
        Text_KeiYakuNo.Text = ""

        ' The memo lists the accepted values, 1 for a room and 2 for parking, plus the Esc and F5
        ' keys.
        Labe_Memo.Text = "１：部屋　２：駐車場                                                       Ｅｓｃ：終了" & vbCrLf
        Labe_Memo.Text &= "[Ｆ５＝賃貸契約情報ガイド表示選択]"

    End Sub

#End Region

#Region "貸貸区分   Text_KashiKbn_KeyDown"
    '************************************************************************************************
    '処理概要   : 貸貸区分 
    '引数       :     Sedner    : 発生したイベントを発生させたオブジェクトへの参照
    '           :  As KeyEventArgs : イベントデータを格納しているオブジェクト 
    '戻り値     : なし
    ' 備考      : 
    '************************************************************************************************
    Private Sub Text_KashiKbn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KashiKbn.KeyDown
        Dim str_SQLw As String = ""
        Dim str_Ke_e As String
        Dim S_DATE As Date                                      '処理日付（開始）
        Dim SS_DATE As String                                   '処理日付（開始）
        Dim EE_DATE As String                                   '処理日付（終了）

        str_Ke_e = ""
        SS_DATE = ""
        EE_DATE = ""

        ' F5 here requires the property code too, so the property filter below is always applied;
        ' the lease type filter is added only when a digit has been typed.
        If e.KeyCode = Keys.F5 Then '賃貸契約ヘッダー情報ガイド
            If Text_KouYY.Text <> "" And Text_KouMM.Text <> "" And Text_BuKenCD.Text <> "" Then
                GaidoSet.Gaido_Set(DataGridViewEX1, 10)
                Me.Dgex1_10_SW = ""
                '賃貸契約ヘッダー情報を検索
                str_SQLw = "SELECT 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名, 契約者情報.使用者氏名,"
                str_SQLw &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, 賃貸契約ヘッダー情報.解約日,"
                str_SQLw &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数"
                str_SQLw &= " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№) "
                str_SQLw &= " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"

                str_Ke_e = CInt(Text_KouYY.Text) + Kei_Seiyy

                S_DATE = New Date(CInt(str_Ke_e), CInt(Text_KouMM.Text), 1)
                S_DATE = S_DATE.AddDays(-1)

                EE_DATE = Format(S_DATE, "yyyyMMdd")
                SS_DATE = Mid(Format(S_DATE, "yyyyMMdd"), 1, 6) & "01"

                str_SQLw &= " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & SS_DATE & "' AND "
                str_SQLw &= " 賃貸契約ヘッダー情報.契約期間TO <= '" & EE_DATE & "' "

                str_SQLw &= " AND 賃貸契約ヘッダー情報.解約日 = '00000000' "
                str_SQLw &= " AND 賃貸契約ヘッダー情報.更新日 = '00000000' "
                If Text_BuKenCD.Text <> "" Then
                    str_SQLw &= " AND 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BuKenCD.Text)
                End If
                If Text_KashiKbn.Text <> "" Then
                    str_SQLw &= " AND 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text)
                End If

                str_SQLw &= " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約期間TO,賃貸契約ヘッダー情報.契約№"
                'DBのコネクト
                If GaidoSet.Tbl_Sel_Set_10(DataGridViewEX1, DB_KBN, DB_SET, str_SQLw) = True Then
                    ' A single match is taken at once, as in the property code handler; several
                    ' matches open the list with Dgex1_10_SW = "03".
                    If DataGridViewEX1.RowCount = 1 Then
                        Me.Text_KeiYakuNo.Text = DataGridViewEX1.Rows(0).Cells(2).Value
                        Me.Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(6).Value
                        Me.Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(7).Value
                        TinKeyHed_tbl_read()
                        Me.Text_YY_f.Focus()
                        DataGridViewEX1.RowCount = 0
                    Else
                        Grd_Dsp_No = 10
                        Me.Dgex1_10_SW = "03"
                        DataGridViewEX1.Focus()
                    End If
                Else
                    ' On failure Dgex1_10_SW is still set to "03", no message is shown, and focus
                    ' returns to the lease type.
                    Grd_Dsp_No = ""
                    Me.Dgex1_10_SW = "03"
                    Text_KashiKbn.Focus()
                End If
            End If

        End If

    End Sub

#End Region

#Region "貸貸区分   Text_KashiKbn_Leave"
    '************************************************************************************************
    '処理概要   : 貸貸区分 
    '引数       :     Sedner    : 発生したイベントを発生させたオブジェクトへの参照
    '           :  As KeyEventArgs : イベントデータを格納しているオブジェクト 
    '戻り値     : なし
    ' 備考      : 
    '************************************************************************************************
    Private Sub Text_KashiKbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Leave
        Dim str_SQLw As String = ""
        Dim str_Ke_e As String
        Dim S_DATE As Date                                      '処理日付（開始）
        Dim SS_DATE As String                                   '処理日付（開始）
        Dim EE_DATE As String                                   '処理日付（終了）

        ' Same three guard flags as in the property code Leave.
        If Me.Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        If Me.Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        If Me.Key_F5_Sw = "ON" Then
            Exit Sub
        End If
        ' An empty lease type becomes "0" before the lookup, so the lease type part of the check
        ' below always holds and only year, month and property code decide whether the search
        ' runs.
        If Text_KashiKbn.Text = "" Then
            Text_KashiKbn.Text = "0"
        End If

        ' The property lookup runs first; if Labe_bukenNm is still empty after BukenHed_tbl_read,
        ' focus stays on the lease type and the contract search is skipped.
        BukenHed_tbl_read()
        If Labe_bukenNm.Text = "" Then
            Text_KashiKbn.Focus()
            Exit Sub
        End If

        str_Ke_e = ""
        SS_DATE = ""
        EE_DATE = ""

        If Text_KouYY.Text <> "" And Text_KouMM.Text <> "" And Text_BuKenCD.Text <> "" And Text_KashiKbn.Text <> "" Then
            '賃貸契約ヘッダー情報ガイド
            GaidoSet.Gaido_Set(DataGridViewEX1, 10)
            '賃貸契約ヘッダー情報を検索
            str_SQLw = "SELECT 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名, 契約者情報.使用者氏名,"
            str_SQLw &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, 賃貸契約ヘッダー情報.解約日,"
            str_SQLw &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数"
            str_SQLw &= " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№) "
            str_SQLw &= " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"

            str_Ke_e = CInt(Text_KouYY.Text) + Kei_Seiyy

            S_DATE = New Date(CInt(str_Ke_e), CInt(Text_KouMM.Text), 1)
            S_DATE = S_DATE.AddDays(-1)

            EE_DATE = Format(S_DATE, "yyyyMMdd")
            SS_DATE = Mid(Format(S_DATE, "yyyyMMdd"), 1, 6) & "01"

            str_SQLw &= " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & SS_DATE & "' AND "
            str_SQLw &= " 賃貸契約ヘッダー情報.契約期間TO <= '" & EE_DATE & "' "

            str_SQLw &= " AND 賃貸契約ヘッダー情報.解約日 = '00000000' "
            str_SQLw &= " AND 賃貸契約ヘッダー情報.更新日 = '00000000' "
            ' Both filters are required here, for example property 12 with lease type 2 appends
            ' 物件コード = 12 AND 貸付区分 = 2; the date range and the '00000000' conditions match the F5
            ' handlers.
            str_SQLw &= " AND 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BuKenCD.Text)
            str_SQLw &= " AND 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text)


            str_SQLw &= " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約期間TO,賃貸契約ヘッダー情報.契約№"
            'DBのコネクト
            If GaidoSet.Tbl_Sel_Set_10(DataGridViewEX1, DB_KBN, DB_SET, str_SQLw) = True Then
                ' As in the property code Leave, several matches only load the grid: nothing is
                ' picked and focus is not moved to the list.
                If DataGridViewEX1.RowCount = 1 Then
                    Me.Text_KeiYakuNo.Text = DataGridViewEX1.Rows(0).Cells(2).Value
                    Me.Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(6).Value
                    Me.Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(7).Value
                    TinKeyHed_tbl_read()
                    Me.Text_YY_f.Focus()
                    DataGridViewEX1.RowCount = 0
                End If
            Else
                ' On failure, message SYS034 is shown and focus is pulled back to the lease type.
                Grd_Dsp_No = ""
                Call OrgMsgBox.MsgBoxSetFunc("SYS034", "該当データが存在しません。(賃貸契約ヘッダー情報)")
                Text_KashiKbn.Focus()
            End If

        End If

    End Sub

#End Region

#Region "賃貸契約№  Text_KeiYakuNo_Enter"
    '************************************************************************************************
    '処理概要   : 賃貸契約№ 
    '引数       : sender: 発生したイベントを発生させたオブジェクトへの参照
    '           : e     : イベントデータを格納しているオブジェクト 2003/08/28
    '戻り値     : なし
    '備考       : 
    '************************************************************************************************
    Private Sub Text_KeiYakuNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Enter
        ' Mono still enters this field after a Leave above has moved focus on (Windows does not).
        If Me.ActiveControl IsNot Text_KeiYakuNo Then Exit Sub

        '数字クラス
        With clsNum
            ' clsNum is rebound to the contract number: up to six unsigned digits with no comma
            ' and no decimals.
            .SetText(Text_KeiYakuNo)
            .Comma = False
            .MaxLen = 6                 '入力範囲桁数　６桁
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "[Ｆ５＝賃貸契約情報ガイド表示選択]                                          Ｅｓｃ：終了"

        ' The contract number is cleared and Init_Mesai_Proc resets the details and labels, so
        ' nothing from a previously chosen contract stays on screen while a new one is picked.
        Text_KeiYakuNo.Text = ""
        '明細初期化・ラベル初期化
        Call Init_Mesai_Proc()

    End Sub

#End Region

#Region "賃貸契約№  Text_KeiYakuNo_KeyDown"
    '************************************************************************************************
    '処理概要   : 賃貸契約№ 
    '引数       :     Sedner    : 発生したイベントを発生させたオブジェクトへの参照
    '           :  As KeyEventArgs : イベントデータを格納しているオブジェクト 
    '戻り値     : なし
    ' 備考      : 
    '************************************************************************************************
    Private Sub Text_KeiYakuNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuNo.KeyDown
        Dim str_SQLw As String = ""
        Dim str_Ke_e As String
        Dim S_DATE As Date                                      '処理日付（開始）
        Dim SS_DATE As String                                   '処理日付（開始）
        Dim EE_DATE As String                                   '処理日付（終了）

        str_Ke_e = ""
        SS_DATE = ""
        EE_DATE = ""

        ' Only the year and month are required; property code, lease type and contract number each
        ' narrow the search only when filled, so with all three empty every contract ending in the
        ' previous month is listed.
        If e.KeyCode = Keys.F5 Then '賃貸契約ヘッダー情報を検索
            If Text_KouYY.Text <> "" And Text_KouMM.Text <> "" Then
                GaidoSet.Gaido_Set(DataGridViewEX1, 10)
                Me.Dgex1_10_SW = ""
                '賃貸契約ヘッダー情報を検索
                str_SQLw = "SELECT 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名, 契約者情報.使用者氏名,"
                str_SQLw &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, 賃貸契約ヘッダー情報.解約日,"
                str_SQLw &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数"
                str_SQLw &= " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№) "
                str_SQLw &= " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"

                str_Ke_e = CInt(Text_KouYY.Text) + Kei_Seiyy

                S_DATE = New Date(CInt(str_Ke_e), CInt(Text_KouMM.Text), 1)
                S_DATE = S_DATE.AddDays(-1)

                EE_DATE = Format(S_DATE, "yyyyMMdd")
                SS_DATE = Mid(Format(S_DATE, "yyyyMMdd"), 1, 6) & "01"

                str_SQLw &= " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & SS_DATE & "' AND "
                str_SQLw &= " 賃貸契約ヘッダー情報.契約期間TO <= '" & EE_DATE & "' "

                str_SQLw &= " AND 賃貸契約ヘッダー情報.解約日 = '00000000' "
                str_SQLw &= " AND 賃貸契約ヘッダー情報.更新日 = '00000000' "
                If Text_BuKenCD.Text <> "" Then
                    str_SQLw &= " AND 賃貸契約ヘッダー情報.物件コード = " & Val(Text_BuKenCD.Text)
                End If
                If Text_KashiKbn.Text <> "" Then
                    str_SQLw &= " AND 賃貸契約ヘッダー情報.貸付区分 = " & Val(Text_KashiKbn.Text)
                End If
                If Text_KeiYakuNo.Text <> "" Then
                    ' The contract number goes through Val and is compared for equality, e.g.
                    ' "0012" becomes 12; there is no prefix or partial match.
                    str_SQLw &= " AND 賃貸契約ヘッダー情報.契約№ = " & Val(Text_KeiYakuNo.Text)
                End If

                str_SQLw &= " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約期間TO,賃貸契約ヘッダー情報.契約№"
                'DBのコネクト
                If GaidoSet.Tbl_Sel_Set_10(DataGridViewEX1, DB_KBN, DB_SET, str_SQLw) = True Then
                    ' A single match fills the fields, and the typed contract number is
                    ' overwritten with the value from cell 2 of the grid row.
                    If DataGridViewEX1.RowCount = 1 Then
                        Me.Text_KeiYakuNo.Text = DataGridViewEX1.Rows(0).Cells(2).Value

                        Me.Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(6).Value
                        Me.Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(7).Value
                        TinKeyHed_tbl_read()
                        Me.Text_YY_f.Focus()

                        DataGridViewEX1.RowCount = 0
                    Else
                        ' With several matches the list opens with Dgex1_10_SW = "04", so the grid
                        ' handlers can tell it came from the contract number field.
                        Grd_Dsp_No = 10
                        Me.Dgex1_10_SW = "04"
                        DataGridViewEX1.Focus()
                    End If
                Else
                    ' On failure, message SYS034 is shown, the list marker is cleared and the user
                    ' stays on the contract number.
                    Grd_Dsp_No = ""
                    Call OrgMsgBox.MsgBoxSetFunc("SYS034", "該当データが存在しません。(賃貸契約ヘッダー情報)")
                    Text_KeiYakuNo.Focus()
                End If
            End If
        End If
    End Sub

#End Region


End Class
