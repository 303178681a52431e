' Handles the entry fields of the contract-period screen. Each Enter handler configures the clsNum
' or clsNomal input helper and puts a key hint in Labe_Memo, and the Leave or LostFocus handlers
' validate the value, show its name label and send focus back when the value is rejected. The
' property code, building class and lending class boxes clear the fields that depend on them on
' Enter. Once the holder number and these key fields are filled, leaving the contract number loads
' the property and rental-contract records. F9 on the property code or contract number fills
' DataGridViewEX1 with a lookup list and records which list is shown in Grd_Dsp_No. Leaving the
' start-date day box checks the full date against stored dates and fills the end-date boxes.
Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

    '契約者Ｎｏ入力後
    Private Sub Text_KeiYakuShyaNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuShyaNo.Leave
        Dim SQLExp As String = ""
        Dim KeiYakuShyaNo As Long

        ' An empty holder number skips everything, so neither the contract table read nor the grid
        ' changes.
        If (Text_KeiYakuShyaNo.Text = "") Then
            Exit Sub
        End If

        ' Keiyaku_tbl_read runs before the number is parsed, so it also runs for text that is not
        ' a valid Long.
        Call Keiyaku_tbl_read()

        ' The grid is switched to layout 6 before parsing; if parsing then fails, the handler
        ' exits with that layout set but not filled.
        Call GaidoSet.Gaido_Set(Me.DataGridViewEX1, 6)

        If Not Long.TryParse(Me.Text_KeiYakuShyaNo.Text, KeiYakuShyaNo) Then
            Exit Sub
        End If

        ' One row per property code, lending class and contract number of this holder. MAX picks
        ' the latest period start, period end and update count within each group, and FIRST takes
        ' the other columns from a row of it. For example, two rows of one contract with update
        ' counts 0 and 1 become one row showing 1.
        SQLExp = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
        SQLExp = SQLExp & "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM),"
        SQLExp = SQLExp & "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) "
        SQLExp = SQLExp & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
        ' The parsed Long, not the raw text, is joined into the SQL, so only a number reaches the
        ' WHERE clause.
        SQLExp = SQLExp & " WHERE 賃貸契約ヘッダー情報.契約者№ = " & KeiYakuShyaNo
        SQLExp = SQLExp & " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
        ' The return value of Tbl_Sel_Set_6 is ignored, so focus is not moved to the grid, unlike
        ' the F9 lookups below.
        Call GaidoSet.Tbl_Sel_Set_6(Me.DataGridViewEX1, DB_KBN, DB_SET, SQLExp)

    End Sub
    '使用目的
    Private Sub Text_SiyouNM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_SiyouNM.Enter
        ' Usage purpose is free text, so the general clsNomal helper is used instead of clsNum,
        ' with a limit of 10.
        With clsNomal
            .SetText(Me.Text_SiyouNM)
            .MaxLen = 10
        End With
        Me.Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_SiyouNM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_SiyouNM.Leave
        ' On leaving, the text goes through OrgFormat.StrHanZenFunc with the same limit of 10 that
        ' was set on Enter.
        Me.Text_SiyouNM.Text = OrgFormat.StrHanZenFunc(Me.Text_SiyouNM.Text, 10)
    End Sub

    '物件ＣＤ入力時
    Private Sub Text_BuKenCD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BuKenCD.Enter
        ' clsNum is set up again in every numeric box's Enter. In this file only MaxLen differs: 6
        ' for the property code and contract number, 1 for the class codes and 2 for the date
        ' parts.
        With clsNum
            .SetText(Me.Text_BuKenCD)
            .Comma = False   'カンマ無し
            .MaxLen = 6      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としませｎ
        End With
        ' Entering the property code clears everything that depends on it. The contract number
        ' goes back to "00000000" and the update count to "00", which Text_DD_f_Leave treats as
        ' the new-contract case because CLng gives 0.
        Me.Labe_bukenNm.Text = ""
        Me.Text_TinKeiNo.Text = "00000000"
        Me.Text_KaiSu.Text = "00"
        Me.Text_BukenKbn.Text = ""
        Me.Labe_BukenKbnNm.Text = ""
        Me.Text_KashiKbn.Text = ""
        Me.Labe_KasiKbnNm.Text = ""
        Me.Text_KeiYakuNo.Text = ""
        ' The hint mentions F9 because Text_BuKenCD_KeyDown opens a lookup on that key.
        Me.Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
    End Sub
    Private Sub Text_BuKenCD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_BuKenCD.KeyDown
        '物件ガイド
        Dim SQLExp As String = ""      'SQL文

        ' F9 lists property header rows whose deletion date field is '00000000', ordered by code
        ' and lending class.
        If e.KeyCode = Keys.F9 Then

            Call GaidoSet.Gaido_Set(Me.DataGridViewEX1, 3)

            SQLExp = "SELECT * FROM 物件ヘッダー情報 WHERE 物件削除日 = '00000000' "
            SQLExp = SQLExp & " ORDER BY 物件コード,貸付区分"
            ' On success, Grd_Dsp_No records that lookup 3 is on the grid and focus moves there.
            ' On failure it is cleared and focus stays in the code box.
            If GaidoSet.Tbl_Sel_Set_3(Me.DataGridViewEX1, DB_KBN, DB_SET, SQLExp) = True Then
                Grd_Dsp_No = ("3")
                Me.DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Me.Text_BuKenCD.Focus()
            End If
        End If
    End Sub

    Private Sub Text_BuKenCD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BuKenCD.Leave
        '物件ＣＤ入力後
    End Sub
    '建物区分入力時
    Private Sub Text_BukenKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenKbn.Enter
        With clsNum
            .SetText(Me.Text_BukenKbn)
            .Comma = False   'カンマ無し
            .MaxLen = 1      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        ' The box clears itself on Enter, so the class must be typed again each time, and the
        ' later fields are reset because they depend on it. Text_KashiKbn is enabled again here
        ' because classes 2 to 4 disable it.
        Me.Text_BukenKbn.Text = ""
        Me.Labe_BukenKbnNm.Text = ""
        Me.Text_TinKeiNo.Text = "00000000"
        Me.Text_KaiSu.Text = "00"
        Me.Text_KashiKbn.Text = ""
        Me.Labe_KasiKbnNm.Text = ""
        Me.Text_KeiYakuNo.Text = ""
        Me.Text_KashiKbn.Enabled = True
        Me.Labe_Memo.Text = "１：建物　２：駐車場　３：土地　４：その他                                  Ｅｓｃ：終了"
    End Sub

    Private Sub Text_BukenKbn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_BukenKbn.LostFocus
        '建物区分入力後
        If (Text_BukenKbn.Text = "") = False Then
            Me.Labe_BukenKbnNm.Text = ""
            ' The text is compared with integer cases through implicit conversion. Classes 2, 3
            ' and 4 have no lending class, so the box is disabled and set to "0", which
            ' Text_KashiKbn_Leave skips.
            Select Case Text_BukenKbn.Text
                Case 1
                    Me.Labe_BukenKbnNm.Text = "建物"
                    Me.Text_KashiKbn.Enabled = True
                Case 2
                    Me.Labe_BukenKbnNm.Text = "駐車場"
                    Me.Text_KashiKbn.Enabled = False
                    Me.Labe_KasiKbnNm.Text = ""
                    Me.Text_KashiKbn.Text = 0
                Case 3
                    Me.Labe_BukenKbnNm.Text = "土地"
                    Me.Text_KashiKbn.Enabled = False
                    Me.Labe_KasiKbnNm.Text = ""
                    Me.Text_KashiKbn.Text = 0
                Case 4
                    Me.Labe_BukenKbnNm.Text = "その他"
                    Me.Text_KashiKbn.Enabled = False
                    Me.Labe_KasiKbnNm.Text = ""
                    Me.Text_KashiKbn.Text = 0
            End Select
            ' Any other value leaves the label empty and focus returns. For class 1 the header
            ' read waits until the lending class is left in Text_KashiKbn_Leave; the other classes
            ' read it now.
            If Labe_BukenKbnNm.Text = "" Then
                Me.Text_BukenKbn.Focus()
            Else
                If Text_BukenKbn.Text <> 1 Then
                    Call BukenHed_tbl_read()
                End If
            End If
        End If
    End Sub
    '貸し区分入力時
    Private Sub Text_KashiKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Enter
        With clsNum
            .SetText(Me.Text_KashiKbn)
            .Comma = False   'カンマ無し
            .MaxLen = 1      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        ' Because the box and the contract number are cleared here, leaving the box blank reads
        ' nothing.
        Me.Text_KashiKbn.Text = ""
        Me.Labe_KasiKbnNm.Text = ""
        Me.Text_TinKeiNo.Text = "00000000"
        Me.Text_KaiSu.Text = "00"
        Me.Text_KeiYakuNo.Text = ""
        Me.Labe_Memo.Text = "１：部屋　２：駐車場                                                       Ｅｓｃ：終了"

    End Sub

    Private Sub Text_KashiKbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KashiKbn.Leave
        '貸し区分入力後
        If (Text_KashiKbn.Text = "") = False Then
            ' "0" is the value set when the building class is 2 to 4, so it gets no name lookup
            ' and no read.
            If Text_KashiKbn.Text <> "0" Then
                Me.Labe_KasiKbnNm.Text = ""
                Select Case Text_KashiKbn.Text
                    Case 1
                        Me.Labe_KasiKbnNm.Text = "部屋"
                    Case 2
                        Me.Labe_KasiKbnNm.Text = "駐車場"
                End Select
                ' Only 1 and 2 are accepted; any other value leaves the label empty and focus
                ' returns. A valid value triggers the header read that building class 1 deferred.
                If Labe_KasiKbnNm.Text = "" Then
                    Me.Text_KashiKbn.Focus()
                Else
                    Call BukenHed_tbl_read()
                End If
            End If
        End If

    End Sub
    '契約者№入力時
    Private Sub Text_KeiYakuNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Enter
        With clsNum
            .SetText(Me.Text_KeiYakuNo)
            .Comma = False   'カンマ無し
            .MaxLen = 6      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "[Ｆ９＝ガイド表示選択]                                                     Ｅｓｃ：終了"
        ' The number is cleared on Enter, so leaving without typing it again skips the record
        ' reads in Text_KeiYakuNo_Leave.
        Me.Text_KeiYakuNo.Text = ""
    End Sub

    Private Sub Text_KeiYakuNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuNo.KeyDown
        '契約№ガイド
        Dim SQLExp As String = ""      'SQL文
        Dim BukenCD As Long
        Dim KashiKbn As Long

        If e.KeyCode = Keys.F9 Then

            ' Grid layout 4 is set before the SQL is built, even if no list is then loaded.
            Call GaidoSet.Gaido_Set(Me.DataGridViewEX1, 4)

            ' The lookup lists detail rows for the entered property code and lending class. If
            ' either does not parse, SQLExp stays empty, AndAlso skips Tbl_Sel_Set_4, and the Else
            ' branch clears Grd_Dsp_No and keeps focus here.
            If Long.TryParse(Text_BuKenCD.Text, BukenCD) AndAlso Long.TryParse(Text_KashiKbn.Text, KashiKbn) Then
                SQLExp = "SELECT * FROM 物件デｨテール１情報 WHERE 物件コード = " & BukenCD
                SQLExp &= " AND 貸付区分 = " & KashiKbn
                SQLExp = SQLExp & " ORDER BY 契約№"
            End If
            If SQLExp <> "" AndAlso GaidoSet.Tbl_Sel_Set_4(Me.DataGridViewEX1, DB_KBN, DB_SET, SQLExp) = True Then
                Grd_Dsp_No = ("4")
                Me.DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Me.Text_KeiYakuNo.Focus()
            End If
        End If
    End Sub

    Private Sub Text_KeiYakuNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuNo.Leave
        ' While Key_Up_Sw, Key_Dwn_Sw or Key_F9_Sw is "ON", the handler returns before any read.
        If Key_Up_Sw = "ON" Then Exit Sub
        If Key_Dwn_Sw = "ON" Then Exit Sub
        If Key_F9_Sw = "ON" Then Exit Sub
        '契約№入力後
        If (Text_KeiYakuShyaNo.Text = "") = False Then
            ' All five key fields must be non-empty. The reads then run in this order:
            ' BukenDT1_tbl_read, BukenDT2_tbl_read, then TinKeyHed_tbl_read1.
            If (Text_BuKenCD.Text = "") = False Then
                If (Text_BukenKbn.Text = "") = False Then
                    If (Text_KashiKbn.Text = "") = False Then
                        If (Text_KeiYakuNo.Text = "") = False Then
                            Call BukenDT1_tbl_read()
                            Call BukenDT2_tbl_read()
                            Call TinKeyHed_tbl_read1()
                        End If
                    End If
                End If
            End If
        End If

    End Sub
    '使用区分入力時
    Private Sub Text_SiyouKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_SiyouKbn.Enter
        With clsNum
            .SetText(Me.Text_SiyouKbn)
            .Comma = False   'カンマ無し
            .MaxLen = 1      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "1:住宅用　2:駐車場　3:店舗・事務所　4:その他　5:店舗併用住宅　6:住宅用以外   Ｅｓｃ：終了"
    End Sub

    Private Sub Text_SiyouKbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_SiyouKbn.Leave
        '使用区分入力後
        If (Text_SiyouKbn.Text = "") = False Then
            Me.Labe_SiyouKbnNm.Text = ""
            ' Codes 1 to 6 map to names, and any other value leaves the label empty and returns
            ' focus. An empty box is skipped, so the previous label stays.
            Select Case Text_SiyouKbn.Text
                Case 1
                    Me.Labe_SiyouKbnNm.Text = "居住用"
                Case 2
                    Me.Labe_SiyouKbnNm.Text = "駐車場"
                Case 3
                    Me.Labe_SiyouKbnNm.Text = "店舗・事務所"
                Case 4
                    Me.Labe_SiyouKbnNm.Text = "その他"
                Case 5
                    Me.Labe_SiyouKbnNm.Text = "店舗併用住宅"
                Case 6
                    Me.Labe_SiyouKbnNm.Text = "住宅用以外"
            End Select
            If Labe_SiyouKbnNm.Text = "" Then
                Me.Text_SiyouKbn.Focus()
            End If
        End If
    End Sub

    '消費税区分入力時
    Private Sub Text_ZeiKbn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_ZeiKbn.Enter
        With clsNum
            .SetText(Me.Text_ZeiKbn)
            .Comma = False   'カンマ無し
            .MaxLen = 1      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "０：消費税無し　１：内税　２：外税                                           Ｅｓｃ：終了"
    End Sub

    Private Sub Text_ZeiKbn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_ZeiKbn.Leave
        '消費税区分入力後
        If (Text_ZeiKbn.Text = "") Then
            ' Unlike the other class boxes, an empty tax class becomes "0" (no tax), so this field
            ' is never left blank. The cases are string compares, so "3" to "9" fail and focus
            ' returns.
            Text_ZeiKbn.Text = "0"
        End If
        Me.Label_ZeiKbn.Text = ""
        Select Case Text_ZeiKbn.Text
            Case "0"
                Me.Label_ZeiKbn.Text = "消費税無し"
            Case "1"
                Me.Label_ZeiKbn.Text = "内税"
            Case "2"
                Me.Label_ZeiKbn.Text = "外税"
        End Select
        If Label_ZeiKbn.Text = "" Then
            Me.Text_ZeiKbn.Focus()
        End If
    End Sub

    '更新日付(FROM)入力時
    Private Sub Text_YY_f_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY_f.Enter
        With clsNum
            .SetText(Me.Text_YY_f)
            .Comma = False   'カンマ無し
            .MaxLen = 2      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub

    ''' <summary>
    ''' The year is not checked here; the full date is checked when the day box is left.
    ''' </summary>
    Private Sub Text_YY_f_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY_f.Leave
        '=====================更新日付(FROM)入力 年＝入力後=========================
    End Sub

    Private Sub Text_MM_f_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM_f.Enter
        With clsNum
            .SetText(Me.Text_MM_f)
            .Comma = False   'カンマ無し
            .MaxLen = 2      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub

    Private Sub Text_MM_f_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM_f.Leave
        '=======更新日付(FROM)月入力後
        If (Text_MM_f.Text = "") = False Then
            ' Compared as a number from 1 to 12. An out-of-range month is cleared and focus stays here.
            If Val(Text_MM_f.Text) < 1 Or Val(Text_MM_f.Text) > 12 Then
                Text_MM_f.Text = ""
                Text_MM_f.Focus()
            End If
        End If
    End Sub

    Private Sub Text_DD_f_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD_f.Enter
        '更新日付(FROM)日入力
        With clsNum
            .SetText(Me.Text_DD_f)
            .Comma = False   'カンマ無し
            .MaxLen = 2      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub

    Private Sub Text_DD_f_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD_f.Leave
        '更新日付(FROM)日入力後
        Dim WK_STr As String = ""
        Dim WK_DateSTr As String = ""
        Dim InDate As Date

        Dim cnt As Integer
        Dim MstRet() As String
        Dim SQLExp As String
        Dim Kei_Sdd As String = ""
        Dim Kei_Smm As String = ""
        Dim Kei_Syy As String = ""
        ' Nothing happens until a day is entered. If the year or month is still blank, focus moves
        ' to that box and the typed day is kept.
        If (Text_DD_f.Text = "") = False Then
            If Text_YY_f.Text = "" Then
                Me.Text_YY_f.Focus()
                Exit Sub
            End If
            If Text_MM_f.Text = "" Then
                Me.Text_MM_f.Focus()
                Exit Sub
            End If

            ' The two-digit year plus Kei_Seiyy gives the four-digit year used for the date check
            ' and the comparisons; the end-date calculation below uses Wareki_Sta_yy instead.
            WK_STr = CInt(Text_YY_f.Text) + Kei_Seiyy

            'エラーチェック
            If DspYMDHMS.yymmddChkFuc(WK_STr, Text_MM_f.Text, Text_DD_f.Text, "Y") = False Then
                ' When yymmddChkFuc returns False, only the day is cleared and focus returns to
                ' it.
                Me.Text_DD_f.Text = ""
                Me.Text_DD_f.Focus()
                Exit Sub
            End If
            ' A contract number of 0 is the new-contract case, in which the start must not be
            ' earlier than Tbl_DT1_AkiYMD.
            If CLng(Text_TinKeiNo.Text) = 0 Then
                WK_DateSTr = Format(CInt(WK_STr), "0000") & Format(CInt(Text_MM_f.Text), "00") & Format(CInt(Text_DD_f.Text), "00")

                ' Both sides are 8-digit yyyymmdd strings, so string order matches date order, for
                ' example "20230401" < "20230415".
                If WK_DateSTr < Tbl_DT1_AkiYMD Then
                    'エラー
                    Call OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                    Text_DD_f.Text = ""
                    Me.Text_DD_f.Focus()
                    Exit Sub
                End If
                ' The end date ignores the entered day. It starts from the 1st of the start month,
                ' adds SV_KeiYaku_yy years and steps back one day. With a start in April 2023 and
                ' SV_KeiYaku_yy of 2, 2023-04-01 becomes 2025-04-01 and then 2025-03-31.
                Kei_Syy = CInt(Text_YY_f.Text) + Wareki_Sta_yy
                Kei_Smm = Text_MM_f.Text
                Kei_Sdd = 1
                InDate = New Date(Kei_Syy, Kei_Smm, Kei_Sdd)
                InDate = InDate.AddYears(SV_KeiYaku_yy)
                InDate = InDate.AddDays(-1)
                ' The year goes back to two digits by subtracting Wareki_Sta_yy. The month and day
                ' are cut from the yyyyMMdd text, so they keep their leading zeros.
                Text_YY_t.Text = Mid(Format(InDate, "yyyyMMdd"), 1, 4)
                Text_YY_t.Text = Format((CInt(Text_YY_t.Text) - Wareki_Sta_yy), "00")
                Text_MM_t.Text = Mid(Format(InDate, "yyyyMMdd"), 5, 2)
                Text_DD_t.Text = Mid(Format(InDate, "yyyyMMdd"), 7, 2)
            End If
            ' For an existing contract with an update count above 0, the previous period row is
            ' read (update count KaiSu - 1, so "03" reads 2). A nonzero contract with count 0 runs
            ' neither branch, and the end boxes keep their values.
            If CLng(Text_TinKeiNo.Text) <> 0 And CDbl(Text_KaiSu.Text) > 0 Then
                SQLExp = ""
                SQLExp = "SELECT * FROM 賃貸契約ヘッダー情報 WHERE "
                SQLExp = SQLExp & "賃貸契約№ = " & Text_TinKeiNo.Text & " AND "
                SQLExp = SQLExp & "更新回数 = " & CInt(Text_KaiSu.Text) - 1
                ' The last element is "EOF" or "ERR" when there is no usable row. In that case the
                ' start date is accepted without the check and no end date is filled.
                MstRet = CType(MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, SQLExp, "賃貸契約ヘッダー情報", ""), String())
                cnt = MstRet.Length - 1
                If MstRet(cnt) <> "EOF" And MstRet(cnt) <> "ERR" Then
                    WK_DateSTr = Format(CInt(WK_STr), "0000") & Format(CInt(Text_MM_f.Text), "00") & Format(CInt(Text_DD_f.Text), "00")

                    ' Index 10 is a position in the returned row, so it depends on the column
                    ' order of 賃貸契約ヘッダー情報. The new start must be later than that stored date.
                    If WK_DateSTr <= MstRet(10) Then
                        'エラー
                        Call OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                        Text_DD_f.Text = ""
                        Me.Text_DD_f.Focus()
                        Exit Sub
                    End If
                    '終了日
                    Kei_Syy = CInt(Text_YY_f.Text) + Wareki_Sta_yy
                    Kei_Smm = Text_MM_f.Text
                    Kei_Sdd = 1
                    ' Same end-date calculation as in the new-contract branch, worked from the 1st
                    ' of the start month.
                    InDate = New Date(Kei_Syy, Kei_Smm, Kei_Sdd)
                    InDate = InDate.AddYears(SV_KeiYaku_yy)
                    InDate = InDate.AddDays(-1)
                    Text_YY_t.Text = Mid(Format(InDate, "yyyyMMdd"), 1, 4)
                    Text_YY_t.Text = Format((CInt(Text_YY_t.Text) - Wareki_Sta_yy), "00")
                    Text_MM_t.Text = Mid(Format(InDate, "yyyyMMdd"), 5, 2)
                    Text_DD_t.Text = Mid(Format(InDate, "yyyyMMdd"), 7, 2)
                End If
            End If
        End If

    End Sub
    '更新日付(TO)やり入力時
    Private Sub Text_YY_t_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY_t.Enter
        With clsNum
            .SetText(Me.Text_YY_t)
            .Comma = False   'カンマ無し
            .MaxLen = 2      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub

    Private Sub Text_YY_t_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY_t.Leave
        '更新日付(TO)やり入力後
    End Sub


    Private Sub Text_MM_t_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM_t.Enter
        With clsNum
            .SetText(Me.Text_MM_t)
            .Comma = False   'カンマ無し
            .MaxLen = 2      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub

    Private Sub Text_MM_t_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM_t.Leave
        '=======更新日付(TO)月入力後
        If (Text_MM_t.Text = "") = False Then
            ' Same range check as the start month.
            If Val(Text_MM_t.Text) < 1 Or Val(Text_MM_t.Text) > 12 Then
                Text_MM_t.Text = ""
                Text_MM_t.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The end day has the same two-digit setup; Text_DD_f_Leave may already have filled it with
    ''' the computed last day.
    ''' </summary>
    Private Sub Text_DD_t_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD_t.Enter
        '更新日付(TO)日入力
        With clsNum
            .SetText(Me.Text_DD_t)
            .Comma = False   'カンマ無し
            .MaxLen = 2      'バイト数
            .UseDec = False  '少数点　無し
            .ZeroStart = True   '先頭ゼロ有り
            .UseSetFocus = True  'カーソル移動　有り
            .Mainasu = False    'マイナスの扱い負号としない
        End With
        Me.Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"

    End Sub
End Class
