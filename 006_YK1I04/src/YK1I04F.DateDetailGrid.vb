' Drives a form's lookup and entry flow. Leaving the contractor-number box builds a query on
' 賃貸契約ヘッダー情報 joined to 物件ヘッダー情報, narrowed by whichever key boxes hold text, and loads the matches
' into DataGridViewEX2 as list 8. One match loads the headers at once and moves on to the year
' box; several wait for a click, which DataGridViewEX2_CellClick resolves using Grd_Dsp_No to tell
' which list is shown. Leaving the day box checks the date and prepares DataGridViewEXA1, whose
' column-1 edits are digit-filtered and then rolled into the last row and the balance labels. The
' fields colNo and rowNo, set on cell entry, are read by the other grid handlers.
Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the text through only when it is non-empty and has no character outside 0-9, so
    ''' "000123" stays "000123" while "12a" and "" become NULL. An equality test against NULL is not
    ''' true in SQL, so such a filter matches no row.
    ''' </summary>
    Private Function ToSqlNumber(ByVal value As String) As String
        If value <> "" AndAlso Not value Like "*[!0-9]*" Then
            Return value
        End If
        Return "NULL"
    End Function

    Private Sub Text_KeiYakuShyaNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_KeiYakuShyaNo.Leave
        ' Arrow-key and F9 moves leave the box without running the lookup; only other exits reach
        ' the query.
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If
        If Key_F9_Sw = "ON" Then
            Exit Sub
        End If

        Dim strSQL As String = ""

        If Text_KeiYakuShyaNo.Text <> "" Then
            Keiyaku_tbl_read()
            GaidoSet.Gaido_Set(DataGridViewEX2, 8)

            ' The branches test different boxes, so some combinations match none of them: an empty
            ' property code with a contract number, or a property code and contract number with no
            ' lending class. Those leave strSQL empty.
            If Text_BukenCD.Text = "" And Text_KeiYakuNo.Text = "" Then
                strSQL = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                strSQL &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                strSQL &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                strSQL &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                strSQL &= " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"
                ' Keeps only rows whose 解約日 is not '00000000' and whose 精算日 is either '00000000'
                ' or, compared as text, not earlier than Ohnar_r(8).
                strSQL &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                strSQL = strSQL & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.契約者№ = " & ToSqlNumber(Text_KeiYakuShyaNo.Text) & " "
                ' All four branches share this ordering: 精算日 ascending first, then 解約日 newest
                ' first, then the key columns.
                strSQL &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                strSQL &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            If Text_BukenCD.Text <> "" And Text_KashiKbn.Text = "" And Text_KeiYakuNo.Text = "" Then
                strSQL = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                strSQL &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                strSQL &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                strSQL &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                strSQL &= " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"
                strSQL &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                strSQL = strSQL & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.物件コード = " & ToSqlNumber(Text_BukenCD.Text) & " AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.契約者№ = " & ToSqlNumber(Text_KeiYakuShyaNo.Text) & " "
                strSQL &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                strSQL &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            If Text_BukenCD.Text <> "" And Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text = "" Then
                strSQL = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                strSQL &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                strSQL &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                strSQL &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                strSQL &= " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"
                strSQL &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                strSQL = strSQL & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.物件コード = " & ToSqlNumber(Text_BukenCD.Text) & " AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.貸付区分 = " & ToSqlNumber(Text_KashiKbn.Text) & " AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.契約者№ = " & ToSqlNumber(Text_KeiYakuShyaNo.Text) & " "
                strSQL &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                strSQL &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            If Text_BukenCD.Text <> "" And Text_KashiKbn.Text <> "" And Text_KeiYakuNo.Text <> "" Then
                strSQL = "SELECT 物件ヘッダー情報.物件名, 物件ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№,"
                strSQL &= " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.解約日,"
                strSQL &= " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数, 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.物件区分 "
                strSQL &= " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON 賃貸契約ヘッダー情報.物件コード=物件ヘッダー情報.物件コード AND "
                strSQL &= " 賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分"
                strSQL &= " WHERE (( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 = '00000000' ) "
                strSQL = strSQL & " OR ( 賃貸契約ヘッダー情報.解約日<>'00000000' AND 賃貸契約ヘッダー情報.精算日 >= '" & Ohnar_r(8) & "')) AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.物件コード = " & ToSqlNumber(Text_BukenCD.Text) & " AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.貸付区分 = " & ToSqlNumber(Text_KashiKbn.Text) & " AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.契約№ = " & ToSqlNumber(Text_KeiYakuNo.Text) & " AND "
                strSQL = strSQL & " 賃貸契約ヘッダー情報.契約者№ = " & ToSqlNumber(Text_KeiYakuShyaNo.Text) & " "
                strSQL &= " ORDER BY 賃貸契約ヘッダー情報.精算日, 賃貸契約ヘッダー情報.解約日 DESC ,賃貸契約ヘッダー情報.物件コード,"
                strSQL &= " 賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№,賃貸契約ヘッダー情報.契約者№"
            End If

            ' DataGridViewEX2_CellClick reads the same cells 5 and 6 for list 8, so both paths set
            ' Tintai_Keiyaku_No and Kosin_Kaisu from the same positions. This one-row path does
            ' not fill Text_KeiYakuNo, while the click path copies it from cell 2.
            If GaidoSet.Tbl_Sel_Set_8(DataGridViewEX2, DB_KBN, DB_SET, strSQL) Then
                If DataGridViewEX2.RowCount = 1 Then
                    Tintai_Keiyaku_No = CStr(DataGridViewEX2.Rows(0).Cells(5).Value)
                    Kosin_Kaisu = CStr(DataGridViewEX2.Rows(0).Cells(6).Value)
                    TinKeyHed_tbl_read()
                    BukenHed_tbl_read()
                    Text_YY.Focus()
                Else
                    ' Records which list the grid holds, so a later click on DataGridViewEX2 is
                    ' read with the list-8 column layout.
                    Grd_Dsp_No = "8"
                    DataGridViewEX2.Focus()
                End If
            Else
                OrgMsgBox.MsgBoxSetFunc("SYS997", "該当するデータが存在しません。")
                ' Clearing the list number makes DataGridViewEX2_CellClick ignore clicks on
                ' whatever the grid still shows.
                Grd_Dsp_No = ""
                Text_KeiYakuShyaNo.Focus()
            End If
        Else
            Text_KeiYakuShyaNo.Focus()
        End If
    End Sub

    Private Sub Text_YY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY.Enter
        ' The year, month and day boxes each hand themselves to the shared clsNum helper on entry,
        ' with the same settings: at most two characters, no separators, no decimals and no minus
        ' sign.
        With clsNum
            .SetText(Text_YY)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_YY_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_YY.Leave
    End Sub

    Private Sub Text_MM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Enter
        With clsNum
            .SetText(Text_MM)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
    End Sub

    Private Sub Text_MM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_MM.Leave
        ' The comparison is numeric, so "5" and "05" pass, while "00" and "13" are cleared.
        If Text_MM.Text <> "" AndAlso (Val(Text_MM.Text) < 1 Or Val(Text_MM.Text) > 12) Then
            Text_MM.Text = ""
            Text_MM.Focus()
        End If
    End Sub

    Private Sub Text_DD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD.Enter
        With clsNum
            .SetText(Text_DD)
            .Comma = False
            .MaxLen = 2
            .UseDec = False
            .ZeroStart = True
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                          Ｅｓｃ：終了"
        ' Re-entering the day clears any amounts already entered and every total label, so totals
        ' from an earlier date are never shown beside a new one.
        If DataGridViewEXA1.RowCount > 0 Then
            DataGridViewEXA1.RowCount = 0
            Labe_Yokin.Text = ""
            Label_Goukei.Text = ""
            Labe_Sasihiki.Text = ""
            Label_Tyousyu.Text = ""
            Label_Siharai.Text = ""
        End If
    End Sub

    Private Sub Text_DD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_DD.LostFocus
        ' Only the arrow-key flags are checked here, so F9 still runs the date check.
        If Key_Up_Sw = "ON" Then
            Exit Sub
        End If
        If Key_Dwn_Sw = "ON" Then
            Exit Sub
        End If

        Dim strSeisanYmd As String = ""
        Dim strSeirekiYY As String = ""

        ' Works only when every key box equals the header in read_T_Hed, with numeric parts padded
        ' to six digits. For example, a read_T_Hed(2) of "123" must match a contractor box holding
        ' "000123". An empty day box skips the block.
        If Text_KeiYakuNo.Text = Format(CInt(read_T_Hed(6)), "000000") And Text_KeiYakuShyaNo.Text = Format(CInt(read_T_Hed(2)), "000000") And Text_BukenCD.Text = Format(CInt(read_T_Hed(3)), "000000") And Text_KashiKbn.Text = read_T_Hed(5) AndAlso Text_DD.Text <> "" Then
            If Text_YY.Text = "" Then
                Text_YY.Focus()
                Exit Sub
            End If
            If Text_MM.Text = "" Then
                Text_MM.Focus()
                Exit Sub
            End If
            ' The two-digit year is added to Kei_Seiyy. The sum is the year used both for the
            ' validity check and for the date string.
            strSeirekiYY = CStr(CInt(Text_YY.Text) + Kei_Seiyy)
            If Not CBool(DspYMDHMS.yymmddChkFuc(strSeirekiYY, Text_MM.Text, Text_DD.Text, "Y")) Then
                Text_DD.Text = ""
                Text_DD.Focus()
                Exit Sub
            End If
            ' Zero padding gives a fixed eight-character string, for example year 2023, month "4",
            ' day "7" become "20230407". Only a fixed width makes the later text comparison order
            ' dates correctly.
            strSeisanYmd = Format(CInt(strSeirekiYY), "0000") & Format(CInt(Text_MM.Text), "00") & Format(CInt(Text_DD.Text), "00")
            init_Mei_Grid()
            ' The earlier-than-last-settlement check is made only when YatinNyu_tbl_read returns
            ' False and NyuYotei_tbl_read does not. In every other outcome the date is accepted as
            ' it is.
            If YatinNyu_tbl_read() = False Then
                If Not NyuYotei_tbl_read() = False Then
                    If strSeisanYmd < read_T_Hed(14) Then
                        OrgMsgBox.MsgBoxSetFunc("SYS997", "前回精算日より大きい日付のみ入力可能です。")
                        Text_DD.Text = ""
                        Text_DD.Focus()
                        Exit Sub
                    End If
                End If
            End If
            ' Setting the current cell raises CellEnter for row 0, column 1. That handler starts
            ' editing there, or sends focus to Text_kaku if the grid has only its last row.
            DataGridViewEXA1.CurrentCell = DataGridViewEXA1.Rows(0).Cells(1)
        End If
    End Sub

    ''' <summary>
    ''' Uses colNo and rowNo from CellEnter rather than the event arguments, and relies on
    ''' TextEditCtrl having been set by EditingControlShowing for column 1.
    ''' </summary>
    Private Sub DataGridViewEXA1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEXA1.CellEndEdit
        Dim intColIdx, intRowIdx, intRowCnt, intColCnt, intCol, intRow As Integer
        Dim dblKin, dblGoukei As Double

        intRowCnt = DataGridViewEXA1.RowCount
        intColCnt = DataGridViewEXA1.ColumnCount
        intColIdx = DataGridViewEXA1.CurrentCell.ColumnIndex
        intRowIdx = DataGridViewEXA1.CurrentCell.RowIndex

        If TextEditCtrl.Text = "" Then
            TextEditCtrl.Text = "0"
        End If
        ' An empty edit is stored as 0, and the value is redisplayed with separators, so "1200"
        ' becomes "1,200".
        DataGridViewEXA1(colNo, rowNo).Value = Format(CDbl(TextEditCtrl.Text), "#,##0")
        ' Detaching the filter and dropping the reference lets the next EditingControlShowing
        ' attach exactly one KeyPress handler to the reused editing control.
        RemoveHandler TextEditCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
        TextEditCtrl = Nothing

        ' Each column from 1 on is summed over all rows except the last, and the sum is written to
        ' the last row. A column whose cells are all empty is not written, so its last-row cell
        ' keeps what it held.
        For intCol = 1 To intColCnt - 1
            dblGoukei = 0
            For intRow = 0 To intRowCnt - 2
                If CStr(DataGridViewEXA1(intCol, intRow).Value) <> "" Then
                    ' Values are rounded to whole numbers before adding, so "1,200" plus "300.6"
                    ' gives a total of "1,501".
                    dblKin = CDbl(Format(CDbl(DataGridViewEXA1(intCol, intRow).Value), "###0"))
                    dblGoukei += dblKin
                    DataGridViewEXA1(intCol, intRowCnt - 1).Value = Format(dblGoukei, "#,##0")
                End If
            Next
        Next

        ' The balance is Labe_Yokin minus the column-1 total. For example, 100,000 minus 120,000
        ' gives -20,000, so Label_Tyousyu shows 20,000 and Label_Siharai shows 0. A positive
        ' balance goes to Label_Siharai instead, and zero sets both to 0.
        Labe_Sasihiki.Text = Format(CDbl(Labe_Yokin.Text) - CDbl(DataGridViewEXA1(1, intRowCnt - 1).Value), "#,##0")
        Label_Goukei.Text = Format(CDbl(DataGridViewEXA1(1, intRowCnt - 1).Value), "#,##0")
        If CDbl(Labe_Sasihiki.Text) > 0 Then
            Label_Siharai.Text = Format(CDbl(Labe_Sasihiki.Text), "#,##0")
            Label_Tyousyu.Text = "0"
        ElseIf CDbl(Labe_Sasihiki.Text) <> 0 Then
            Label_Tyousyu.Text = Format(CDbl(Labe_Sasihiki.Text) * -1, "#,##0")
            Label_Siharai.Text = "0"
        Else
            Label_Tyousyu.Text = "0"
            Label_Siharai.Text = "0"
        End If
    End Sub

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridViewEXA1.CellBeginEdit
        ' The last row holds the computed totals, so editing it is refused. rowNo is already
        ' current because CellEnter runs before this event.
        If rowNo = DataGridViewEXA1.RowCount - 1 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DataGridViewEXA1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEXA1.CellEnter
        ' These two fields are the only record of the active cell for the begin-edit,
        ' editing-control, key-press and end-edit handlers.
        colNo = e.ColumnIndex
        rowNo = e.RowIndex
        If colNo = 1 Then
            ' On the totals row, focus leaves the grid. On any other row, IME input is turned off
            ' and editing starts with the cell's text selected.
            If DataGridViewEXA1.RowCount - 1 = rowNo Then
                Text_kaku.Focus()
            Else
                DataGridViewEXA1.ImeMode = ImeMode.Disable
                DataGridViewEXA1.BeginEdit(True)
            End If
        End If
    End Sub

    Private Sub DataGridViewEXA1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewEXA1.EditingControlShowing
        Dim dgv As DataGridView
        Dim tb As DataGridViewTextBoxEditingControl

        Select Case colNo
            Case 1
                TextEditCtrl = CType(e.Control, DataGridViewTextBoxEditingControl)
                ' Separators are removed for editing, e.g. "1,200" shows as "1200". The digit
                ' filter is attached whether or not the cell already holds text.
                If TextEditCtrl.Text <> "" Then
                    TextEditCtrl.Text = Format(CDbl(DataGridViewEXA1(colNo, rowNo).Value), "##0")
                End If
                RemoveHandler TextEditCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
                AddHandler TextEditCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
        End Select

        ' The grid reuses one editing control from cell to cell, so the Up-key handler is removed
        ' every time and added back only for row 0, column 1.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            dgv = CType(sender, DataGridView)
            tb = CType(e.Control, DataGridViewTextBoxEditingControl)
            RemoveHandler tb.PreviewKeyDown, AddressOf DataGridViewEXA1_PreviewKeyDown
            If colNo = 1 And rowNo = 0 Then
                AddHandler tb.PreviewKeyDown, AddressOf DataGridViewEXA1_PreviewKeyDown
            End If
        End If
    End Sub

    Private Sub DataGridViewEXA1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles DataGridViewEXA1.PreviewKeyDown
        ' The same handler is also wired to the grid itself; the sender test makes only the
        ' editing control's event act, so Up from the first amount returns to the day box.
        If e.KeyCode = Keys.Up AndAlso sender IsNot DataGridViewEXA1 Then
            Text_DD.Focus()
        End If
    End Sub

    Private Sub TextEditCtrl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        Dim dblLen As Double

        Select Case colNo
            Case 1
                ' Backspace always passes. Digits pass until the text is exactly nine characters
                ' long, then further digits are swallowed. Every other character is blocked.
                Select Case e.KeyChar
                    Case ChrW(8)
                    Case "0"c To "9"c
                        dblLen = CDbl(TextEditCtrl.Text.Length.ToString())
                        If dblLen = 9 Then
                            KeyAscii = 0
                            e.KeyChar = Chr(KeyAscii)
                            If KeyAscii = 0 Then
                                e.Handled = True
                            End If
                        End If
                    Case Else
                        e.Handled = True
                End Select
        End Select
    End Sub

    Private Sub DataGridViewEX2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX2.CellClick
        ' An empty list number means no lookup list is active. RowIndex -1 is the header row.
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Dim lngRow As Long = e.RowIndex

        ' Each list number has its own column layout, and a value not tested below makes the click
        ' do nothing.
        If CDbl(Grd_Dsp_No) = 2 Then
            Text_KeiYakuShyaNo.Text = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(0).Value)
            Keiyaku_tbl_read()
            Text_KeiYakuShyaNo.Focus()
        End If
        If CDbl(Grd_Dsp_No) = 3 Then
            Text_BukenCD.Text = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(0).Value)
            Labe_BukenNM.Text = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(3).Value)
            ' Cell 2 holds the class code in its first character and its name from the third, so
            ' "1 XXXXXX" gives "1" and "XXXXXX". The name part is at most six characters.
            Text_KashiKbn.Text = Mid(CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(2).Value), 1, 1)
            Labe_KasiKbnNm.Text = Mid(CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(2).Value), 3, 6)
            BukenHed_tbl_read()
            Text_KeiYakuNo.Focus()
        End If
        If CDbl(Grd_Dsp_No) = 7 Then
            Text_KeiYakuNo.Text = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(0).Value)
            Tintai_Keiyaku_No = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(5).Value)
            Kosin_Kaisu = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(6).Value)
            TinKeyHed_tbl_read()
            BukenHed_tbl_read()
            Text_YY.Focus()
        End If
        ' Matches the list built when the contractor box is left, and loads the same headers as
        ' that handler's single-row path.
        If CDbl(Grd_Dsp_No) = 8 Then
            Text_KeiYakuNo.Text = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(2).Value)
            Tintai_Keiyaku_No = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(5).Value)
            Kosin_Kaisu = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(6).Value)
            TinKeyHed_tbl_read()
            BukenHed_tbl_read()
            Text_YY.Focus()
        End If
        ' List 9 uses wider rows: line number from cell 0, contract number from cell 4, and the
        ' two contract keys from cells 9 and 10. It also rereads the Keiyaku table.
        If CDbl(Grd_Dsp_No) = 9 Then
            Text_GyoNo.Text = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(0).Value)
            Text_KeiYakuNo.Text = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(4).Value)
            Tintai_Keiyaku_No = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(9).Value)
            Kosin_Kaisu = CStr(DataGridViewEX2.Rows(CInt(lngRow)).Cells(10).Value)
            TinKeyHed_tbl_read()
            BukenHed_tbl_read()
            Keiyaku_tbl_read()
            Text_YY.Focus()
        End If
    End Sub

    Private Sub DataGridViewEX2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX2.Enter
        ' Shows the grid's key hint, selecting a row with F9 and ending with Esc, while the lookup
        ' list has focus.
        Labe_Memo.Text = "選択してください。　　［Ｆ９：行選択］                                     Ｅｓｃ：終了"
    End Sub

End Class
