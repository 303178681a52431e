' Handles the entry steps of a rental-contract form: looking up a contract for the entered
' property and lending category, checking the contract-period start and end dates, and setting up
' the amount and confirmation boxes. Leaving the contract number box builds a SQL query, fills
' DataGridViewEX1 through GaidoSet, and when exactly one row comes back it stores that contract's
' keys in form fields and calls TinKeyHed_tbl_read. The date handlers turn each two-digit year box
' into a four-digit year by adding Kei_Seiyy (or Wareki_Sta_yy when the end date is derived) and
' compare dates as yyyyMMdd strings. The amount Enter and Leave handlers share state through
' Cont_NM, which Enter sets and Leave reads.
Option Explicit On

Partial Public Class YK1I05F
    Inherits System.Windows.Forms.Form

    '賃貸契約№を保存

    Private Sub Text_KeiYakuNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Leave
        ' Runs the contract lookup when focus leaves the contract number box: clears the grid,
        ' queries contracts whose period ends in the month before the one in Text_KouYY and
        ' Text_KouMM, and loads the single match into the form.
        Dim ChkKeiyaku As Boolean
        Dim SelKeiYaku_tbl As String = ""
        Dim BuF_YY As String
        Dim BuF_YYYYMMNext As String
        Dim BuF_YYYYMM As String
        Dim dNowDate As Date

        ' While any of these key flags is "ON", the handler returns before clearing the grid or
        ' querying, so the grid keeps its current rows.
        If Key_Dwn_Sw = "ON" Then               '下ボタン押下ならばリターン
            Exit Sub
        End If

        If Key_Up_Sw = "ON" Then               '上ボタン押下ならばリターン
            Exit Sub
        End If

        If Key_F5_Sw = "ON" Then               'F5キー押下ならばリターン
            Exit Sub
        End If

        BuF_YY = ""
        BuF_YYYYMMNext = ""
        BuF_YYYYMM = ""
        '------------------------
        ' グリッドクリア
        '------------------------
        GaidoSet.Gaido_Set(DataGridViewEX1, 10)

        ' Joins the contract header with the contractor on 契約者№, and with the property header on
        ' both 貸付区分 and 物件コード.
        SelKeiYaku_tbl = "SELECT 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名, 契約者情報.使用者氏名,"
        SelKeiYaku_tbl = SelKeiYaku_tbl & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, 賃貸契約ヘッダー情報.解約日,"
        SelKeiYaku_tbl = SelKeiYaku_tbl & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数"
        SelKeiYaku_tbl = SelKeiYaku_tbl & " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№) "
        SelKeiYaku_tbl = SelKeiYaku_tbl & " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"

        ' Text_KouYY and Text_KouMM must hold numbers, because both go through CInt before the
        ' date is built.
        BuF_YY = CInt(Text_KouYY.Text) + Kei_Seiyy
        dNowDate = New Date(CInt(BuF_YY), CInt(Text_KouMM.Text), 1)        '指定月の１日の抽出
        ' Stepping back one day from the first of the month gives the last day of the previous
        ' month, which also handles the year change. For example, a computed year of 2024 and
        ' month 4 give 2024-03-31, so BuF_YYYYMM is "20240331" and BuF_YYYYMMNext is "20240301".
        ' Month 1 of 2024 gives "20231231" and "20231201".
        dNowDate = dNowDate.AddDays(-1)                '１日前の指定月の末日の抽出
        BuF_YYYYMM = Format(dNowDate, "yyyyMMdd")
        BuF_YYYYMMNext = Mid(Format(dNowDate, "yyyyMMdd"), 1, 6) & "01"

        ' The dates are compared as fixed-width yyyyMMdd text, so string order matches date order
        ' and the range covers the whole previous month.
        SelKeiYaku_tbl = SelKeiYaku_tbl & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & BuF_YYYYMMNext & "' AND "
        SelKeiYaku_tbl = SelKeiYaku_tbl & " 賃貸契約ヘッダー情報.契約期間TO <= '" & BuF_YYYYMM & "' "

        ' Only rows whose 解約日 and 更新日 both hold '00000000' are selected.
        SelKeiYaku_tbl = SelKeiYaku_tbl & " AND 賃貸契約ヘッダー情報.解約日 = '00000000' "
        SelKeiYaku_tbl = SelKeiYaku_tbl & " AND 賃貸契約ヘッダー情報.更新日 = '00000000' "

        ' Text that is not all digits becomes NULL, and a comparison with NULL matches no row, so
        ' such input ends in the not-found message.
        SelKeiYaku_tbl = SelKeiYaku_tbl & " AND 賃貸契約ヘッダー情報.物件コード = " & SqlNumber(Text_BuKenCD.Text)
        SelKeiYaku_tbl = SelKeiYaku_tbl & " AND 賃貸契約ヘッダー情報.貸付区分 = " & SqlNumber(Text_KashiKbn.Text)

        ' When the contract number is blank, every contract for the property and category in that
        ' month is listed.
        If Text_KeiYakuNo.Text <> "" Then
            SelKeiYaku_tbl = SelKeiYaku_tbl & " AND 賃貸契約ヘッダー情報.契約№ = " & SqlNumber(Text_KeiYakuNo.Text)
        End If
        SelKeiYaku_tbl = SelKeiYaku_tbl & " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約期間TO,賃貸契約ヘッダー情報.契約№"
        ChkKeiyaku = GaidoSet.Tbl_Sel_Set_10(DataGridViewEX1, DB_KBN, DB_SET, SelKeiYaku_tbl)
        ' With more than one row the grid is left filled; the fields are set only when exactly one
        ' row matches.
        If ChkKeiyaku = True Then
            If DataGridViewEX1.RowCount = 1 Then                                '件数が１件の場合
                Text_KeiYakuNo.Text = DataGridViewEX1.Rows(0).Cells(2).Value    '契約№
                '賃貸契約№を保存
                Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells(6).Value      '賃貸契約№
                Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells(7).Value           '更新回数
                Call TinKeyHed_tbl_read()
                Text_YY_f.Focus()
                ' Once the row has been loaded into the form, the grid is emptied.
                DataGridViewEX1.RowCount = 0
            End If


        Else
            ' When GaidoSet reports no data, Grd_Dsp_No is cleared, the SYS034 message is shown,
            ' and focus goes back to the contract number box.
            Grd_Dsp_No = ""
            OrgMsgBox.MsgBoxSetFunc("SYS034", "該当データが存在しません。(賃貸契約ヘッダー情報)")
            Text_KeiYakuNo.Focus()
        End If
    End Sub

    ' 数字だけの入力値をSQLの数値として返す（それ以外はNULL）
    Private Function SqlNumber(ByVal value As String) As String
        ' The pattern "*[!0-9]*" matches any text that contains a character other than 0-9. So
        ' "12" is returned as is, while "1a", "-3" and "" all return "NULL".
        If value <> "" AndAlso Not value Like "*[!0-9]*" Then
            Return value
        End If
        Return "NULL"
    End Function

    Private Sub Text_YY_f_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY_f.Enter
        ' Sets up the shared clsNum for this box: two digits, leading zero allowed, and no commas,
        ' decimals or minus sign. The start-date and end-date Enter handlers below use the same
        ' settings.
        With clsNum
            .SetText(Me.Text_YY_f)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_YY_f_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY_f.Leave
    End Sub

    Private Sub Text_MM_f_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM_f.Enter
        With clsNum
            .SetText(Me.Text_MM_f)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_MM_f_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM_f.Leave
        If Text_MM_f.Text <> "" Then
            ' The month is compared as a number, so one-digit and two-digit input are both
            ' accepted when they fall between 1 and 12.
            If Val(Text_MM_f.Text) < 1 Or Val(Text_MM_f.Text) > 12 Then
                ' A blank month is left alone; "0" or "13" is cleared and focus stays in the box.
                Text_MM_f.Text = ""
                Text_MM_f.Focus()
            End If
        End If
    End Sub

    Private Sub Text_DD_f_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD_f.Enter
        With clsNum
            .SetText(Me.Text_DD_f)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Checks the start date once the day is entered, then fills the end date from the month of the
    ''' start date plus the contract length in years.
    ''' </summary>
    Private Sub Text_DD_f_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD_f.Leave
        Dim Chk_Buf As String = ""
        Dim BuF_YYYYMMDD As String = ""
        Dim BuDate1 As Date
        Dim Buf_YY As String = ""
        Dim Buf_MM As String = ""
        Dim BuF_DD As String = ""

        If Text_DD_f.Text <> "" Then
            ' The year and month must be entered first. Focus is sent to the first empty one and
            ' the day is kept.
            If Text_YY_f.Text = "" Then
                Text_YY_f.Focus()
                Exit Sub
            End If
            If Text_MM_f.Text = "" Then
                Text_MM_f.Focus()
                Exit Sub
            End If

            Chk_Buf = CInt(Text_YY_f.Text) + Kei_Seiyy
            ' When yymmddChkFuc rejects the year, month and day, the day is cleared and focus
            ' returns to it.
            If Not CBool(DspYMDHMS.yymmddChkFuc(Chk_Buf, Text_MM_f.Text, Text_DD_f.Text, "Y")) Then
                Text_DD_f.Text = ""
                Text_DD_f.Focus()
                Exit Sub
            End If

            ' Builds an 8-digit date with padding. For example, a year of 2024 with month "4" and
            ' day "1" gives "20240401".
            BuF_YYYYMMDD = Format(CInt(Chk_Buf), "0000") & Format(CInt(Text_MM_f.Text), "00") & Format(CInt(Text_DD_f.Text), "00")

            ' A start date earlier than Tbl_DT1_AkiYMD, compared as text, is rejected with SYS032.
            If BuF_YYYYMMDD < Tbl_DT1_AkiYMD Then
                OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                Text_DD_f.Text = ""
                Text_DD_f.Focus()
                Exit Sub
            End If

            ' The end date starts from the first of the start month, whatever day was entered, and
            ' uses Wareki_Sta_yy rather than Kei_Seiyy to get the four-digit year.
            Buf_YY = CInt(Text_YY_f.Text) + Wareki_Sta_yy
            Buf_MM = Text_MM_f.Text
            BuF_DD = 1
            BuDate1 = New Date(Buf_YY, Buf_MM, BuF_DD)

            '契約年数をプラスする
            BuDate1 = BuDate1.AddYears(SV_KeiYaku_yy)
            ' Adding the contract years and then taking one day away gives the day before the
            ' anniversary month. For example, 2024-04-01 with SV_KeiYaku_yy = 2 gives 2026-03-31,
            ' and 2024-01-01 gives 2025-12-31.
            BuDate1 = BuDate1.AddDays(-1)
            Text_YY_t.Text = Mid(Format(BuDate1, "yyyyMMdd"), 1, 4)                                          '和暦変換後の表示年号変数
            ' The four-digit year is turned back into the two-digit display form by subtracting
            ' Wareki_Sta_yy and padding to "00".
            Text_YY_t.Text = Format(CInt(Text_YY_t.Text) - Wareki_Sta_yy, "00")       '和暦変換後の表示年号用変数
            Text_MM_t.Text = Mid(Format(BuDate1, "yyyyMMdd"), 5, 2)
            Text_DD_t.Text = Mid(Format(BuDate1, "yyyyMMdd"), 7, 2)

        End If
    End Sub

    Private Sub Text_YY_t_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY_t.Enter
        With clsNum
            .SetText(Me.Text_YY_t)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_YY_t_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY_t.Leave
    End Sub

    Private Sub Text_MM_t_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM_t.Enter
        With clsNum
            .SetText(Me.Text_MM_t)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_MM_t_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM_t.Leave
        If Text_MM_t.Text <> "" Then
            ' This uses the same 1 to 12 check as the start month: a blank box is left alone, and
            ' an out-of-range value is cleared and focused again.
            If Val(Text_MM_t.Text) < 1 Or Val(Text_MM_t.Text) > 12 Then
                Text_MM_t.Text = ""
                Text_MM_t.Focus()
            End If
        End If
    End Sub

    Private Sub Text_DD_t_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD_t.Enter
        With clsNum
            .SetText(Me.Text_DD_t)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Checks the end date after the day is entered; the end date may not fall before the start
    ''' date.
    ''' </summary>
    Private Sub Text_DD_t_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD_t.Leave
        Dim Chk_Buf As String = ""
        Dim BuF_YYYYMMDD As String = ""

        '判定入力項目ＦＲＯＭ上契約開始日
        Dim Buf_FROMYY As String = ""
        Dim BuF_FROMYYYYMMDD As String = ""

        If Text_DD_t.Text <> "" Then
            ' All six date boxes must be filled. Focus goes to the first empty one, in the order
            ' end year, end month, then start year, month and day.
            If Text_YY_t.Text = "" Then
                Text_YY_t.Focus()
                Exit Sub
            End If
            If Text_MM_t.Text = "" Then
                Text_MM_t.Focus()
                Exit Sub
            End If
            If Text_YY_f.Text = "" Then
                Text_YY_f.Focus()
                Exit Sub
            End If
            If Text_MM_f.Text = "" Then
                Text_MM_f.Focus()
                Exit Sub
            End If
            If Text_DD_f.Text = "" Then
                Text_DD_f.Focus()
                Exit Sub
            End If


            Chk_Buf = CInt(Text_YY_t.Text) + Kei_Seiyy
            ' An invalid end date is cleared and focused again, in the same way as the start date.
            If Not CBool(DspYMDHMS.yymmddChkFuc(Chk_Buf, Text_MM_t.Text, Text_DD_t.Text, "Y")) Then
                Text_DD_t.Text = ""
                Text_DD_t.Focus()
                Exit Sub
            End If

            BuF_YYYYMMDD = Format(CInt(Chk_Buf), "0000") & Format(CInt(Text_MM_t.Text), "00") & Format(CInt(Text_DD_t.Text), "00")

            Buf_FROMYY = CInt(Text_YY_f.Text) + Kei_Seiyy
            ' The start date is rebuilt from its boxes in the same padded yyyyMMdd form, so the
            ' text comparison below orders the dates correctly.
            BuF_FROMYYYYMMDD = Format(CInt(Buf_FROMYY), "0000") & Format(CInt(Text_MM_f.Text), "00") & Format(CInt(Text_DD_f.Text), "00")

            ' Only an end date strictly earlier than the start date is rejected; a date equal to
            ' the start is accepted.
            If BuF_YYYYMMDD < BuF_FROMYYYYMMDD Then
                OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                Text_DD_t.Text = ""
                Text_DD_t.Focus()
                Exit Sub
            End If
        End If
    End Sub

#Region "センターフォーカス追加"
    Private Sub Text_Kin01_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kin01.Enter
        '-------------------------------------------------------------------------------
        '   処理概要：テキストボックス選択時の動作
        '   備　　考：なし
        '-------------------------------------------------------------------------------
        Dim TextBox1 As System.Windows.Forms.TextBox
        TextBox1 = CType(sender, System.Windows.Forms.TextBox)
        ' テキストボックスの書式を設定する
        With clsNum
            ' The amount box takes up to 7 digits with comma grouping and no decimals or minus
            ' sign.
            .SetText(TextBox1)
            .Comma = True       'カンマ編集する場合は、True
            .MaxLen = 7         '入力可能桁数の設定
            .UseDec = False     '小数点を扱う場合は、True
            .ZeroStart = False  '先頭ゼロを表示する場合は、True
            .UseSetFocus = True '数値専用にする場合は、True
            .Mainasu = False    'マイナスを扱う場合は、True
        End With

        ' Cont_NM keeps the active control's name so that the Leave handler can tell which amount
        ' box to fill.
        Cont_NM = Me.ActiveControl.Name
        If Cont_NM = "Text_Kin01" Then
            If Text_Kin01.Text <> "" Then
                ' The text is written back as the Double's default string form, so, for example,
                ' "0500" becomes "500".
                Text_Kin01.Text = CType(Text_Kin01.Text, Double)
            End If
        End If
        If Cont_NM = "Text_Kin02" Then
            If Text_Kin02.Text <> "" Then
                Text_Kin02.Text = CType(Text_Kin02.Text, Double)
            End If
        End If
        If Cont_NM = "Text_Kin03" Then
            If Text_Kin03.Text <> "" Then
                Text_Kin03.Text = CType(Text_Kin03.Text, Double)
            End If
        End If
        If Cont_NM = "Text_Kin04" Then
            If Text_Kin04.Text <> "" Then
                Text_Kin04.Text = CType(Text_Kin04.Text, Double)
            End If
        End If

        If Cont_NM = "Text_Kin05" Then
            If Text_Kin05.Text <> "" Then
                Text_Kin05.Text = CType(Text_Kin05.Text, Double)
            End If
        End If
        If Cont_NM = "Text_Kin06" Then
            If Text_Kin06.Text <> "" Then
                Text_Kin06.Text = CType(Text_Kin06.Text, Double)
            End If
        End If
        If Cont_NM = "Text_Kin07" Then
            If Text_Kin07.Text <> "" Then
                Text_Kin07.Text = CType(Text_Kin07.Text, Double)
            End If
        End If
        If Cont_NM = "Text_Kin08" Then
            If Text_Kin08.Text <> "" Then
                Text_Kin08.Text = CType(Text_Kin08.Text, Double)
            End If
        End If
        If Cont_NM = "Text_Kin09" Then
            If Text_Kin09.Text <> "" Then
                Text_Kin09.Text = CType(Text_Kin09.Text, Double)
            End If
        End If
        If Cont_NM = "Text_Kin10" Then
            If Text_kin10.Text <> "" Then
                Text_kin10.Text = CType(Text_kin10.Text, Double)
            End If
        End If
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' The name stored in Cont_NM by the Enter handler, not the sender, decides which box is set. A
    ''' box left empty is given "0".
    ''' </summary>
    Private Sub Text_Kin01_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Kin01.Leave
        '-------------------------------------------------------------------------------
        '   処理概要：テキストボックスを離れた時の動作
        '   備　　考：なし
        '-------------------------------------------------------------------------------

        If Cont_NM = "Text_Kin01" Then
            If Text_Kin01.Text = "" Then
                Text_Kin01.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin02" Then
            If Text_Kin02.Text = "" Then
                Text_Kin02.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin03" Then
            If Text_Kin03.Text = "" Then
                Text_Kin03.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin04" Then
            If Text_Kin04.Text = "" Then
                Text_Kin04.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin05" Then
            If Text_Kin05.Text = "" Then
                Text_Kin05.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin06" Then
            If Text_Kin06.Text = "" Then
                Text_Kin06.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin07" Then
            If Text_Kin07.Text = "" Then
                Text_Kin07.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin08" Then
            If Text_Kin08.Text = "" Then
                Text_Kin08.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin09" Then
            If Text_Kin09.Text = "" Then
                Text_Kin09.Text = CType(0, Integer)
            End If
        End If
        If Cont_NM = "Text_Kin10" Then
            If Text_kin10.Text = "" Then
                Text_kin10.Text = CType(0, Integer)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets up the one-digit confirmation box and shows the "1 + Enter: output" hint.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        With clsNum
            .SetText(Me.Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With

        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力                                                       Ｅｓｃ：終了"       '20130729追加
        ' The box is cleared on every entry, so a value typed earlier does not carry into the next
        ' confirmation.
        Text_kaku.Text = ""
    End Sub
#End Region

End Class
