' Drives field-by-field entry on a settlement form: a contract lookup, a prior-period deposit, a
' two-digit settlement year, month and day, up to ten amount boxes, and a one-digit confirmation.
' Each Enter handler binds the shared clsNum formatter to the box being entered, resets all its
' options, and writes the key hint into Labe_Memo. Each Leave handler defaults blanks, validates,
' and chooses where focus goes next. The shared flags Key_Up_Sw and Key_Dwn_Sw are set outside
' these handlers and let some Leave handlers skip their checks. The amount boxes rely on Cont_NM,
' which Enter writes and Leave reads, and the year handler decides whether month, day and amounts
' can be edited at all.
Option Strict Off
Option Explicit On
Imports System.Math
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class YK1M08F
    Inherits System.Windows.Forms.Form

#Region "メンバー　変数領域 （項目バッファｰ／フラグ／ワｰク） "
    ''---------------------------------------------------------------------------------
    ''　クラス生成
    ''---------------------------------------------------------------------------------

#End Region

#Region "連結　項目入力制御 "

    '''''************** — 契約№  **************
    Private Sub Text_KeiYakuNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text_KeiYakuNo.KeyDown
        Dim strSQL As String = ""

        ' F9 opens a lookup grid listing the contracts for the current property code and lending
        ' category, sorted by contract number.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F9 Then
            ' The grid is laid out as list 4 before the query runs. Grd_Dsp_No is set to 4 only
            ' when the fill succeeds.
            GaidoSet.Gaido_Set(DataGridViewEX1, 4)
            ' Property code and lending category are placed in the SQL without quotes, so they
            ' work only as numeric literals. The IsNumeric checks below keep the query from
            ' running otherwise.
            strSQL = "SELECT * FROM 物件デｨテール１情報 WHERE 物件コード = " & Text_BuKenCD.Text
            strSQL = strSQL & " AND 貸付区分 = " & Text_KashiKbn.Text
            strSQL &= " ORDER BY 契約№"
            ' AndAlso stops at the first False, so the fill is tried only when both values are
            ' numeric. Its Boolean result chooses between focusing the grid and clearing
            ' Grd_Dsp_No while sending focus back to the contract box.
            If IsNumeric(Text_BuKenCD.Text) AndAlso IsNumeric(Text_KashiKbn.Text) _
             AndAlso GaidoSet.Tbl_Sel_Set_4(DataGridViewEX1, DB_KBN, DB_SET, strSQL) Then
                Grd_Dsp_No = 4
                DataGridViewEX1.Focus()
            Else
                Grd_Dsp_No = ""
                Text_KeiYakuNo.Focus()
            End If
        End If
    End Sub
    Private Sub Text_KeiYakuNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_KeiYakuNo.Leave
        ' Nothing happens until all four key fields hold text. The detail 1, detail 2 and contract
        ' header reads then run in this order, and the code decides whether a contract was found
        ' by checking whether Label_Keiyaku_Kikan ends up non-empty.
        If Text_BuKenCD.Text <> "" And Text_BukenKbn.Text <> "" And Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
            BukenDT1_tbl_read()
            BukenDT2_tbl_read()
            TinKeyHed_tbl_read1()
            If Label_Keiyaku_Kikan.Text <> "" Then
                ' When a contract period is shown, the grid is laid out as list 6. It lists every
                ' contract of the same contractor, one row per property code, lending category and
                ' contract number, with the latest period start, period end and renewal count for
                ' each.
                GaidoSet.Gaido_Set(DataGridViewEX1, 6)
                Dim strSQL As String = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
                strSQL &= "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM),"
                strSQL &= "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) "
                strSQL &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
                strSQL = strSQL & " WHERE 賃貸契約ヘッダー情報.契約者№ = " & Text_KeiYakuShyaNo.Text
                strSQL &= " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
                ' The contractor number is placed in the SQL without quotes, so the query runs
                ' only when it is numeric. Otherwise the grid stays laid out but unfilled.
                If IsNumeric(Text_KeiYakuShyaNo.Text) Then
                    GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, strSQL)
                End If
                ' Grd_Dsp_No is cleared whether or not the list 6 fill ran.
                Grd_Dsp_No = ""
            Else
                ' If no contract period came back from the reads, focus returns to the contract
                ' number box.
                Text_KeiYakuNo.Focus()
            End If
        End If
    End Sub

    '''''************** — 前期預り  **************
    Private Sub Text_Zenki_Azukari_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_Zenki_Azukari.Enter
        ''---------------------------------------------------------------------------------
        ''　テキストボックス体裁設定
        ''---------------------------------------------------------------------------------
        With clsNum
            ' clsNum is one formatter shared by every box, and each Enter re-points it and sets
            ' every option again, so no setting carries over from the previous box. This box
            ' allows commas and up to 9 digits with no decimals, and it is the only one here that
            ' sets Mainasu to True.
            Call .SetText(Text_Zenki_Azukari)
            .Comma = True
            .MaxLen = 9
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = True
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_Zenki_Azukari_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_Zenki_Azukari.Leave
        ' A blank deposit is stored as 0 so that later code always finds a number.
        If Text_Zenki_Azukari.Text = "" Then
            Text_Zenki_Azukari.Text = 0
        End If
    End Sub

    '''''************** — 年（精算日の入力）  **************
    Private Sub Text_YY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_YY.Enter
        ''---------------------------------------------------------------------------------
        ''　テキストボックス体裁設定
        ''---------------------------------------------------------------------------------
        With clsNum
            Call .SetText(Text_YY)                                                            ' // 年\2桁
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_YY_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_YY.Leave
        ' When Key_Up_Sw is "ON", every year check and all enabling and disabling are skipped.
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If
        ' A blank year is treated as "00".
        If Text_YY.Text = "" Then
            Text_YY.Text = "00"
        End If
        ' Year "00" sets month and day to "00", disables them and greys them out. It zeroes and
        ' disables each amount box whose KIN_NM_CD slot is non-empty, then jumps straight to the
        ' confirmation box, so no date or amounts are entered.
        If Text_YY.Text = "00" Then
            Text_MM.Text = "00"
            Text_MM.Enabled = False
            Text_MM.BackColor = System.Drawing.Color.WhiteSmoke
            Text_DD.Text = "00"
            Text_DD.Enabled = False
            Text_DD.BackColor = System.Drawing.Color.WhiteSmoke
            ' KIN_NM_CD slots 0 through 9 map in order to Text_Kin01 through Text_kin10. A box
            ' whose slot is empty keeps its value and enabled state.
            If KIN_NM_CD(0) <> "" Then
                Text_Kin01.Text = 0
                Text_Kin01.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin01.Enabled = False
            End If
            If KIN_NM_CD(1) <> "" Then
                Text_Kin02.Text = 0
                Text_Kin02.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin02.Enabled = False
            End If
            If KIN_NM_CD(2) <> "" Then
                Text_Kin03.Text = 0
                Text_Kin03.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin03.Enabled = False
            End If
            If KIN_NM_CD(3) <> "" Then
                Text_Kin04.Text = 0
                Text_Kin04.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin04.Enabled = False
            End If
            If KIN_NM_CD(4) <> "" Then
                Text_Kin05.Text = 0
                Text_Kin05.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin05.Enabled = False
            End If
            If KIN_NM_CD(5) <> "" Then
                Text_Kin06.Text = 0
                Text_Kin06.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin06.Enabled = False
            End If
            If KIN_NM_CD(6) <> "" Then
                Text_Kin07.Text = 0
                Text_Kin07.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin07.Enabled = False
            End If
            If KIN_NM_CD(7) <> "" Then
                Text_Kin08.Text = 0
                Text_Kin08.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin08.Enabled = False
            End If
            If KIN_NM_CD(8) <> "" Then
                Text_Kin09.Text = 0
                Text_Kin09.BackColor = System.Drawing.Color.WhiteSmoke
                Text_Kin09.Enabled = False
            End If
            If KIN_NM_CD(9) <> "" Then
                Text_kin10.Text = 0
                Text_kin10.BackColor = System.Drawing.Color.WhiteSmoke
                Text_kin10.Enabled = False
            End If

            Text_kaku.Focus()
            Exit Sub
        Else
            ' Any other year re-enables month, day and each mapped amount box and turns them white
            ' again. Zeros written by an earlier "00" pass stay in place until the user edits
            ' them.
            Text_MM.Enabled = True
            Text_MM.BackColor = System.Drawing.Color.White
            Text_DD.Enabled = True
            Text_DD.BackColor = System.Drawing.Color.White

            If KIN_NM_CD(0) <> "" Then
                Text_Kin01.BackColor = System.Drawing.Color.White
                Text_Kin01.Enabled = True
            End If
            If KIN_NM_CD(1) <> "" Then
                Text_Kin02.BackColor = System.Drawing.Color.White
                Text_Kin02.Enabled = True
            End If
            If KIN_NM_CD(2) <> "" Then
                Text_Kin03.BackColor = System.Drawing.Color.White
                Text_Kin03.Enabled = True
            End If
            If KIN_NM_CD(3) <> "" Then
                Text_Kin04.BackColor = System.Drawing.Color.White
                Text_Kin04.Enabled = True
            End If
            If KIN_NM_CD(4) <> "" Then
                Text_Kin05.BackColor = System.Drawing.Color.White
                Text_Kin05.Enabled = True
            End If
            If KIN_NM_CD(5) <> "" Then
                Text_Kin06.BackColor = System.Drawing.Color.White
                Text_Kin06.Enabled = True
            End If
            If KIN_NM_CD(6) <> "" Then
                Text_Kin07.BackColor = System.Drawing.Color.White
                Text_Kin07.Enabled = True
            End If
            If KIN_NM_CD(7) <> "" Then
                Text_Kin08.BackColor = System.Drawing.Color.White
                Text_Kin08.Enabled = True
            End If
            If KIN_NM_CD(8) <> "" Then
                Text_Kin09.BackColor = System.Drawing.Color.White
                Text_Kin09.Enabled = True
            End If
            If KIN_NM_CD(9) <> "" Then
                Text_kin10.BackColor = System.Drawing.Color.White
                Text_kin10.Enabled = True
            End If

            Text_MM.Focus()
            Exit Sub
        End If
    End Sub
    '*************** — 月（精算日の入力）  **************
    Private Sub Text_MM_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_MM.Enter
        ''---------------------------------------------------------------------------------
        ''　テキストボックス体裁設定
        ''---------------------------------------------------------------------------------
        With clsNum
            Call .SetText(Text_MM)                                                            ' // 月\2桁
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_MM_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_MM.Leave
        ' A blank month is allowed here. The day handler later sends focus back to the month box
        ' if the month is still blank.
        If Text_MM.Text <> "" Then
            ' The comparison is numeric, so both "5" and "05" fall between 1 and 12 and are kept.
            ' Anything outside that range is cleared.
            If Val(Text_MM.Text) < 1 _
             Or Val(Text_MM.Text) > 12 Then
                Text_MM.Text = ""
                Text_MM.Focus()
            End If
        End If
    End Sub
    '*************** — 日（精算日の入力）  **************

    Private Sub Text_DD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_DD.Enter
        ''---------------------------------------------------------------------------------
        ''　テキストボックス体裁設定
        ''---------------------------------------------------------------------------------
        With clsNum
            Call .SetText(Text_DD)                                                            ' // 日\2桁
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub
    Private Sub Text_DD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_DD.Leave
        ' When Key_Up_Sw is "ON", validation is skipped and a partly entered date can be left as
        ' is.
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If

        Dim OHar_Moyou As String
        Dim OHnara_Chk As String

        OHar_Moyou = ""
        OHnara_Chk = ""

        ' The day is checked only when it is non-empty, and the year and month must be filled in
        ' first or focus goes back to them.
        If Text_DD.Text <> "" Then
            If Text_YY.Text = "" Then
                Text_YY.Focus()
                Exit Sub
            End If
            If Text_MM.Text = "" Then
                Text_MM.Focus()
                Exit Sub
            End If

            ' The two-digit year is converted to a four-digit year by adding Kei_Seiyy. For
            ' example, if Kei_Seiyy held 2000, year "24" would become "2024".
            OHar_Moyou = CStr(CInt(Text_YY.Text) + Kei_Seiyy)
            ' If the calendar check on year, month and day fails, only the day is cleared and
            ' focus stays on it.
            If DspYMDHMS.yymmddChkFuc(OHar_Moyou, Text_MM.Text, Text_DD.Text, "Y") = False Then
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If
            ' The date is packed as zero-padded yyyymmdd, so March 5 of year 2024 gives
            ' "20240305". Only the first six characters (year and month) are compared as strings
            ' against the first six of Ohnar_r(8) and Ohnar_r(9). Because every value has the same
            ' width, this string comparison orders them the same way numbers would, and the day is
            ' ignored.
            OHnara_Chk = Format(CInt(OHar_Moyou), "0000") & Format(CInt(Text_MM.Text), "00") & Format(CInt(Text_DD.Text), "00")
            If Mid(OHnara_Chk, 1, 6) >= Mid(Ohnar_r(8), 1, 6) And Mid(OHnara_Chk, 1, 6) <= Mid(Ohnar_r(9), 1, 6) Then
            Else
                ' If the year and month fall outside that range, message SYS032 is shown, month
                ' and day are cleared, and entry starts again at the month.
                OrgMsgBox.MsgBoxSetFunc("SYS032", "")
                Text_MM.Text = ""
                Text_DD.Text = ""
                Text_MM.Focus()
                Exit Sub
            End If
        End If
    End Sub

    '''''************** — 金額01  **************
    Private Sub Text_Kin01_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_Kin01.Enter
        ' The box is taken from eventSender, so the same setup applies to whichever amount box
        ' raised the event.
        Dim txt As System.Windows.Forms.TextBox
        txt = CType(eventSender, System.Windows.Forms.TextBox)

        ''---------------------------------------------------------------------------------
        ''　テキストボックス体裁設定
        ''---------------------------------------------------------------------------------
        With clsNum
            ' Amount boxes allow commas and up to 7 digits, with no decimals and no negative
            ' values.
            Call .SetText(txt)                                                            ' // 金額\7桁
            .Comma = True
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' The active control's name is saved in Cont_NM. The Leave handler uses it to decide which
        ' box to default, and only the branch whose name matches runs.
        Cont_NM = Me.ActiveControl.Name
        If Cont_NM = "Text_Kin01" Then
            If Text_Kin01.Text <> "" Then
                ' Passing the text through CDbl and writing it back removes the display formatting
                ' before editing. Under a culture that uses the comma as its thousands separator,
                ' "1,234" becomes "1234".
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

        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Leave decides which box to default from the Cont_NM saved at Enter, not from the sender, and
    ''' a blank amount becomes 0.
    ''' </summary>
    Private Sub Text_Kin01_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_Kin01.Leave
        If Cont_NM = "Text_Kin01" Then
            If Text_Kin01.Text = "" Then
                Text_Kin01.Text = 0
            End If
        End If

        If Cont_NM = "Text_Kin02" Then
            If Text_Kin02.Text = "" Then
                Text_Kin02.Text = 0
            End If
        End If
        If Cont_NM = "Text_Kin03" Then
            If Text_Kin03.Text = "" Then
                Text_Kin03.Text = 0
            End If
        End If
        If Cont_NM = "Text_Kin04" Then
            If Text_Kin04.Text = "" Then
                Text_Kin04.Text = 0
            End If
        End If
        If Cont_NM = "Text_Kin05" Then
            If Text_Kin05.Text = "" Then
                Text_Kin05.Text = 0
            End If
        End If
        If Cont_NM = "Text_Kin06" Then
            If Text_Kin06.Text = "" Then
                Text_Kin06.Text = 0
            End If
        End If
        If Cont_NM = "Text_Kin07" Then
            If Text_Kin07.Text = "" Then
                Text_Kin07.Text = 0
            End If
        End If
        If Cont_NM = "Text_Kin08" Then
            If Text_Kin08.Text = "" Then
                Text_Kin08.Text = 0
            End If
        End If
        If Cont_NM = "Text_Kin09" Then
            If Text_Kin09.Text = "" Then
                Text_Kin09.Text = 0
            End If
        End If
        If Cont_NM = "Text_kin10" Then
            If Text_kin10.Text = "" Then
                Text_kin10.Text = 0
            End If
        End If
    End Sub

    '''''************** — 確認  **************
    Private Sub Text_kaku_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_kaku.Enter
        ''---------------------------------------------------------------------------------
        ''　テキストボックス体裁設定
        ''---------------------------------------------------------------------------------
        With clsNum
            ' The confirmation takes a single digit with no commas or sign.
            Call .SetText(Text_kaku)                                                            ' // 確認\1桁
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力                                                       Ｅｓｃ：終了"
        ' The box is cleared on every entry, so an earlier answer cannot start the output again.
        Text_kaku.Text = ""
    End Sub


    Private Sub Text_kaku_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown
    End Sub
    Private Sub Text_kaku_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_kaku.Leave
        ' When either key flag is "ON", the update time is not refreshed and nothing is saved.
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        ' The timestamp comes from UP_YMD_TIME and is refreshed before the answer is checked. The
        ' date is zero-padded yyyymmdd and the time is hhmmss, so hour 9, minute 7, second 2 gives
        ' "090702".
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") & Format(UP_YMD_TIME.Month, "00") & Format(UP_YMD_TIME.Day, "00")
        UP_TIME = Format(UP_YMD_TIME.Hour, "00") & Format(UP_YMD_TIME.Minute, "00") & Format(UP_YMD_TIME.Second, "00")

        ' Any answer other than "1" or blank keeps focus in the confirmation box.
        If Text_kaku.Text <> "1" And Text_kaku.Text <> "" Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' A blank answer lets focus leave without saving.
        If Text_kaku.Text = "" Then
        Else

            ' When the entry check fails, nothing is written.
            If EntChk_Proc() = False Then
                Exit Sub
            End If


            ' If the update fails, focus moves to Text_TinKeiNo. If it succeeds, dsp_init(0)
            ' resets the screen for the next entry.
            If File_UPD_UP_Proc() = False Then

                Text_TinKeiNo.Focus()
            Else

                dsp_init(0)
            End If
        End If
    End Sub

#End Region

End Class
