' Drives the entry grid, the lookup list and the confirmation box of a payment form, which
' registers or deletes a payment. CellEnter stores the current cell in the shared colNo and rowNo
' fields, and the editing, key and begin-edit handlers below all read those fields, so CellEnter
' must run first. Picking a row from DataGridViewEX2 fills the header fields, and Grd_Dsp_No
' decides which fields. Leaving Text_kaku with "1" checks the grid total against Labe_Goukei and
' then stores the payment. dsp_init and Gaido_Clr reset the screen to different depths.
Imports System.Windows.Forms.Control
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports OrgUCDataGridViewEX
Imports OrgUCDataGridViewEXA
Imports GarneNo.ClassNumTxt
Imports GarneNo.ClassMsgBox
Imports NB = GaidoDsp

Partial Public Class YK1I02F
    Inherits System.Windows.Forms.Form

    '数値チックオブジェクト宣言


    '1999/12/31 23:59:59

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridViewEXA1.CellBeginEdit
        ' Reads the cell saved by CellEnter rather than e, so an empty cell or any cell of the
        ' last row can never be edited; only cells that already hold an amount can change.
        If DataGridViewEXA1(colNo, rowNo).Value = "" Or rowNo = DataGridViewEXA1.RowCount - 1 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DataGridViewEXA1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEXA1.CellEnter
        ' Becomes "NO" as soon as an amount is found in the current column or any later one in the
        ' row.
        Dim Chk_Sw As String = "OK"
        colNo = e.ColumnIndex
        rowNo = e.RowIndex
        ' Below the first row, entering the last (totals) row skips it and goes straight to the
        ' confirmation box.
        If rowNo > 0 AndAlso rowNo = DataGridViewEXA1.RowCount - 1 Then
            Text_kaku.Focus()
            Exit Sub
        End If
        ' Columns 3 to 12 hold the amounts; other columns are only entered, never put into edit
        ' mode here.
        If colNo >= 3 And colNo <= 12 Then
            Dim Col_Idx As Integer
            If DataGridViewEXA1(colNo, rowNo).Value <> "" Then
                ' The amount cell is opened for editing at once with its text selected, and IME is
                ' turned off so the typed digits arrive as plain characters.
                DataGridViewEXA1.ImeMode = System.Windows.Forms.ImeMode.Disable
                DataGridViewEXA1.BeginEdit(True)
                ' This branch is reached only when row 0 is also the last row, since later last
                ' rows exit above.
                If rowNo > DataGridViewEXA1.RowCount - 2 Then
                    Chk_Sw = "OK"
                    For Col_Idx = colNo To DataGridViewEXA1.ColumnCount - 2
                        If DataGridViewEXA1(Col_Idx, rowNo).Value <> "" Then
                            Chk_Sw = "NO"
                            Exit For
                        End If
                    Next
                    If Chk_Sw = "OK" Then
                        Text_kaku.Focus()
                    End If
                End If
            ElseIf rowNo = DataGridViewEXA1.RowCount - 2 Then
                Chk_Sw = "OK"
                For Col_Idx = colNo To DataGridViewEXA1.ColumnCount - 2
                    If DataGridViewEXA1(Col_Idx, rowNo).Value <> "" Then
                        Chk_Sw = "NO"
                        Exit For
                    End If
                Next
                If Chk_Sw = "OK" Then
                    Text_kaku.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub DataGridViewEXA1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewEXA1.EditingControlShowing
        Select Case colNo
            Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                ' TextEditCtrl is kept in a field so that TextEditCtrl_KeyPress can read the
                ' edited text.
                TextEditCtrl = CType(e.Control, System.Windows.Forms.DataGridViewTextBoxEditingControl)
                If TextEditCtrl.Text <> "" Then
                    ' Reformats the stored value with "##0", so the editor shows a bare integer
                    ' such as 1500, and 0 shows as "0" instead of an empty box.
                    TextEditCtrl.Text = Format(CDbl(DataGridViewEXA1(colNo, rowNo).Value), "##0")
                    ' Removing before adding keeps a single KeyPress subscription, because the
                    ' grid reuses the same editing control for every cell.
                    RemoveHandler TextEditCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
                    AddHandler TextEditCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
                End If
        End Select
        If TypeOf e.Control Is System.Windows.Forms.DataGridViewTextBoxEditingControl Then
            Dim dgv As System.Windows.Forms.DataGridView = CType(sender, System.Windows.Forms.DataGridView)
            Dim tb As System.Windows.Forms.DataGridViewTextBoxEditingControl = CType(e.Control, System.Windows.Forms.DataGridViewTextBoxEditingControl)
            ' The handler is always removed first and added back only for row 0, column 3, so the
            ' Up-arrow jump works from that one cell alone.
            RemoveHandler tb.PreviewKeyDown, AddressOf DataGridViewEXA1_PreviewKeyDown
            If colNo = 3 And rowNo = 0 Then
                AddHandler tb.PreviewKeyDown, AddressOf DataGridViewEXA1_PreviewKeyDown
            End If
        End If
    End Sub

    Private Sub DataGridViewEXA1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles DataGridViewEXA1.PreviewKeyDown
        ' Up from the first amount cell returns to Text_FuriTesu, the field before the grid. The
        ' method also handles the grid's own PreviewKeyDown.
        If colNo = 3 And rowNo = 0 AndAlso e.KeyCode = System.Windows.Forms.Keys.Up Then
            Text_FuriTesu.Focus()
        End If
    End Sub

    Private Sub TextEditCtrl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' KeyAscii is set to zero below and copied back into e.KeyChar together with Handled, so a
        ' rejected digit is swallowed.
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        Select Case colNo
            Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                Dim Txt_Len As Double
                Select Case e.KeyChar
                    ' Backspace always passes, so a full nine-digit entry can still be shortened.
                    Case ChrW(8)
                    Case "0"c To "9"c
                        Txt_Len = CDbl(TextEditCtrl.Text.Length.ToString())
                        ' Allows at most nine characters: with "123456789" in the box, another
                        ' digit is rejected.
                        If Txt_Len = 9 Then
                            KeyAscii = 0
                            e.KeyChar = Chr(KeyAscii)
                            If KeyAscii = 0 Then
                                e.Handled = True
                            End If
                        End If
                    Case Else
                        ' Anything other than a digit or backspace is dropped, so amounts can't be
                        ' signed or decimal.
                        e.Handled = True
                End Select
        End Select
    End Sub

    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        ' The shared clsNum helper is pointed at Text_kaku and set up each time focus arrives, so
        ' it accepts a single digit with no comma, decimal or sign.
        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "１：Ｅｎｔｅｒ：出力                                                         Ｅｓｃ：終了"
        ' Clearing the box means the "1" must be typed again on every visit before anything is
        ' saved.
        Text_kaku.Text = ""
    End Sub

    Private Sub Text_kaku_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave
        ' While Key_Dwn_Sw is "ON" the focus can't leave the box.
        If Key_Dwn_Sw = "ON" Then
            Text_kaku.Focus()
            Exit Sub
        End If
        ' Moving back up: in mode "1" with matching totals the cursor returns to Text_FuriTesu.
        ' Otherwise it goes to the first amount cell and carries on to the checks below, which
        ' stop unless Text_kaku holds "1". Other modes clear the amounts and return to the day
        ' field.
        If Key_Up_Sw = "ON" Then
            If Text_Mod.Text = "1" Then
                If Label_MesaiGoukei.Text = Labe_Goukei.Text Then
                    Text_FuriTesu.Focus()
                    Exit Sub
                End If
                DataGridViewEXA1.CurrentCell = DataGridViewEXA1.Rows(0).Cells(3)
            Else
                Gaido_Clr()
                Text_DD.Focus()
                Exit Sub
            End If
        End If
        Dim W_YY As String
        Dim Row_Idx, Col_Idx As Integer
        Dim Nyu_Goukei As Double
        Dim Mei_Goukei As Double = 0
        Nyu_Goukei = 0
        Row_Idx = 0
        Col_Idx = 0
        ' UP_YMD becomes an eight-digit yyyymmdd and UP_TIME a six-digit hhmmss, so 9:05:07 gives
        ' "090507".
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") & Format(UP_YMD_TIME.Month, "00") & Format(UP_YMD_TIME.Day, "00")
        UP_TIME = Format(UP_YMD_TIME.Hour, "00") & Format(UP_YMD_TIME.Minute, "00") & Format(UP_YMD_TIME.Second, "00")
        If Text_kaku.Text <> "1" Then
            Exit Sub
        End If
        If EntChk_Proc() = False Then
            Exit Sub
        End If
        If DataGridViewEXA1.RowCount <= 0 Then
            Text_kaku.Focus()
            Exit Sub
        End If
        Row_Idx = DataGridViewEXA1.RowCount - 1
        Col_Idx = DataGridViewEXA1.ColumnCount - 1
        ' Both totals are rounded to whole numbers before the compare. If the payment is 50000 and
        ' the grid total cell reads 49000, the save stops with message SYS997 and focus goes back
        ' to Text_FuriTesu.
        Nyu_Goukei = CDbl(Format(CDbl(Labe_Goukei.Text), "##0"))
        Mei_Goukei = CDbl(Format(CDbl(DataGridViewEXA1(Col_Idx, Row_Idx).Value), "###0"))
        If Nyu_Goukei <> Mei_Goukei Then
            Text_kaku.Text = ""
            OrgMsgBox.MsgBoxSetFunc("SYS997", "入金合計と明細合計が違います。")
            Text_FuriTesu.Focus()
            Exit Sub
        End If
        ' The two-digit year fields are turned into four-digit years by adding Kei_Seiyy. With MM
        ' "4" and DD "1", Nyu_YYYYMMDD ends in "0401" after that four-digit year. TinRyo_YYYYMM is
        ' built the same way from the month labels.
        W_YY = CStr(CInt(Text_YY.Text) + Kei_Seiyy)
        Nyu_YYYYMMDD = Format(CInt(W_YY), "0000") & Format(CInt(Text_MM.Text), "00") & Format(CInt(Text_DD.Text), "00")
        W_YY = CStr(CInt(Labe_YY_N.Text) + Kei_Seiyy)
        TinRyo_YYYYMM = Format(CInt(W_YY), "0000") & Format(CInt(Labe_MM_N.Text), "00")
        ' Mode "1" registers the payment. Every other mode deletes it. Nyj_No starts empty so the
        ' first 入金予定№ of this save always opens a new group.
        Nyj_No = ""
        If Text_Mod.Text = "1" Then
            If File_INS_UP_Proc() = False Then
                Text_KeiYakuShyaNo.Focus()
                Exit Sub
            End If
        ElseIf File_DEL_UP_Proc() = False Then
            Text_KeiYakuShyaNo.Focus()
            Exit Sub
        End If
        ' Passing 1 keeps mode, date, contract and property. It clears only the amounts and the
        ' grid, so the next payment can be entered without retyping them. SysCon_r is read again
        ' so that the next change numbers its 家賃収入 rows from the 家賃収入№ just stored.
        SysCon_tbl_read()
        dsp_init(1)
        Text_KeiYakuShyaNo.Focus()
    End Sub

    Private Sub DataGridViewEX2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX2.CellClick
        Dim W_YY As String = ""
        ' An empty Grd_Dsp_No means no list is loaded, and a RowIndex below zero is a header
        ' click, so both are ignored before CDbl runs.
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim Row_Idx As Long = e.RowIndex
        If CDbl(Grd_Dsp_No) = 2 Then
            Text_KeiYakuShyaNo.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(0).Value)
            Keiyaku_tbl_read()
            Text_YY.Focus()
        End If
        If CDbl(Grd_Dsp_No) = 3 Then
            Text_BukenCD.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(0).Value)
            Labe_BukenNM.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(3).Value)
            ' Cell 2 holds a code, one separator character and a name: the first character goes to
            ' Text_KashiKbn and characters 3 to 8 to the name label.
            Text_KashiKbn.Text = Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(2).Value), 1, 1)
            Labe_KasiKbnNm.Text = Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(2).Value), 3, 6)
            BukenHed_tbl_read()
            Text_KeiYakuShyaNo.Focus()
        End If
        If CDbl(Grd_Dsp_No) = 5 Then
            Label_KouzaNo.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(0).Value)
            NyuKouza_tbl_read()
            Text_Nyu_Kin.Focus()
        End If
        If CDbl(Grd_Dsp_No) = 9 Then
            ' Cell 4 is read as yyyymmdd: the first four digits, less Kei_Seiyy, give the
            ' two-digit year, then month, then the day from position 7 to the end. So a value
            ' ending in "0415" fills MM "04" and DD "15". Cell 6 is read the same way as yyyymm.
            W_YY = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(4).Value), 1, 4)) - Kei_Seiyy, "00")
            Text_YY.Text = W_YY
            Text_MM.Text = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(4).Value), 5, 2)), "00")
            Text_DD.Text = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(4).Value), 7, 8)), "00")
            Label_KouzaNo.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(5).Value)
            W_YY = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(6).Value), 1, 4)) - Kei_Seiyy, "00")
            Labe_YY_N.Text = W_YY
            Labe_MM_N.Text = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(6).Value), 5, 2)), "00")
            Labe_RekiNM.Text = Wareki_NM
            ' This click path also redraws the guide with dsp_Gaido_yatin, which the F9 path below
            ' does not call.
            dsp_Gaido_yatin()
            NyuKouza_tbl_read()
            ' The month grid is built only when it is empty, so a grid already on screen is kept.
            ' Its headings are redrawn first, as F9 does, since the last grid removed its unused
            ' columns.
            If DataGridViewEXA1.RowCount = 0 Then
                dsp_Grid_medasi()
                If dsp_Grid() = True Then
                    If Text_Mod.Text = "1" Then
                        Text_Nyu_Kin.Focus()
                    Else
                        Text_kaku.Focus()
                    End If
                Else
                    Text_YY.Focus()
                End If
            ElseIf Text_Mod.Text = "1" Then
                Text_Nyu_Kin.Focus()
            Else
                Text_DD.Focus()
            End If
        End If
    End Sub

    Private Sub DataGridViewEX2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX2.Enter
        Labe_Memo.Text = "行を選択してください。           Ｆ９：行選択                                Ｅｓｃ：終了"
    End Sub

    Private Sub DataGridViewEX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX2.KeyDown
        Dim W_YY As String = ""
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F9 Then
            Dim Row_Idx As Long
            ' F9 takes the row of the current cell instead of a clicked row and then runs the same
            ' fill steps as a click.
            Dim Cur_Row As Long = DataGridViewEX2.CurrentCell.RowIndex
            Row_Idx = Cur_Row
            If CDbl(Grd_Dsp_No) = 2 Then
                Text_KeiYakuShyaNo.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(0).Value)
                Keiyaku_tbl_read()
                Text_YY.Focus()
            End If
            If CDbl(Grd_Dsp_No) = 3 Then
                Text_BukenCD.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(0).Value)
                Labe_BukenNM.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(3).Value)
                Text_KashiKbn.Text = Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(2).Value), 1, 1)
                Labe_KasiKbnNm.Text = Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(2).Value), 3, 6)
                BukenHed_tbl_read()
                Text_KeiYakuShyaNo.Focus()
            End If
            If CDbl(Grd_Dsp_No) = 5 Then
                Label_KouzaNo.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(0).Value)
                NyuKouza_tbl_read()
                Text_Nyu_Kin.Focus()
            End If
            If CDbl(Grd_Dsp_No) = 9 Then
                W_YY = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(4).Value), 1, 4)) - Kei_Seiyy, "00")
                Text_YY.Text = W_YY
                Text_MM.Text = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(4).Value), 5, 2)), "00")
                Text_DD.Text = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(4).Value), 7, 8)), "00")
                Label_KouzaNo.Text = CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(5).Value)
                W_YY = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(6).Value), 1, 4)) - Kei_Seiyy, "00")
                Labe_YY_N.Text = W_YY
                Labe_MM_N.Text = Format(CInt(Mid(CStr(DataGridViewEX2.Rows(CInt(Row_Idx)).Cells(6).Value), 5, 2)), "00")
                Labe_RekiNM.Text = Wareki_NM
                NyuKouza_tbl_read()
                ' Unlike a click, F9 always redraws the headings and rebuilds the month grid, even
                ' when one is already on screen. If dsp_Grid returns False, the cursor goes back
                ' to the year field.
                dsp_Grid_medasi()
                If dsp_Grid() = True Then
                    If Text_Mod.Text = "1" Then
                        Text_Nyu_Kin.Focus()
                    Else
                        Text_kaku.Focus()
                    End If
                Else
                    Text_YY.Focus()
                End If
            End If
        End If
        ' Return and Tab leave the list and go back to the field it was opened from. When
        ' Grd_Dsp_No is 5, focus stays in the list.
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Tab Then
            If CDbl(Grd_Dsp_No) = 2 Then
                Text_KeiYakuShyaNo.Focus()
            End If
            If CDbl(Grd_Dsp_No) = 3 Then
                Text_BukenCD.Focus()
            End If
            If CDbl(Grd_Dsp_No) = 9 Then
                Text_YY.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties the amount fields and both grids but keeps mode, date, contract and property. Unlike
    ''' dsp_init, it doesn't redraw headings or the guide.
    ''' </summary>
    Private Sub Gaido_Clr()
        Text_Nyu_Kin.Text = ""
        Text_FuriTesu.Text = ""
        Text_kaku.Text = ""
        Labe_Goukei.Text = ""
        Labe_RekiNM.Text = ""
        Label_MesaiGoukei.Text = ""
        Labe_YY_N.Text = ""
        Labe_MM_N.Text = ""
        Labe_NyuKouzaNm.Text = ""
        Label_KouzaNo.Text = ""
        ' Row counts are set to zero only when rows exist, leaving an already empty grid
        ' untouched.
        If DataGridViewEX2.RowCount >= 1 Then
            DataGridViewEX2.RowCount = 0
        End If
        If DataGridViewEXA1.RowCount >= 1 Then
            DataGridViewEXA1.RowCount = 0
        End If
    End Sub

    ''' <summary>
    ''' With ini_Md 0 the header fields are also cleared and the SysCon and Ohnar tables are read
    ''' again. Any other value keeps the header. Every call clears the amounts and redraws the grid
    ''' headings and the guide.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        If ini_Md = 0 Then
            Text_Mod.Text = ""
            Text_YY.Text = ""
            Text_MM.Text = ""
            Text_DD.Text = ""
            Text_KeiYakuShyaNo.Text = ""
            Text_BukenCD.Text = ""
            Text_KashiKbn.Text = ""
            Labe_NyuRekiNM.Text = ""
            Labe_ModNM.Text = ""
            Labe_BukenNM.Text = ""
            Labe_Name.Text = ""
            Labe_KasiKbnNm.Text = ""
            SysCon_tbl_read()
            Ohnar_tbl_read()
        End If
        Text_Nyu_Kin.Text = ""
        Text_FuriTesu.Text = ""
        Text_kaku.Text = ""
        Labe_Goukei.Text = ""
        Labe_RekiNM.Text = ""
        Label_MesaiGoukei.Text = ""
        Labe_YY_N.Text = ""
        Labe_MM_N.Text = ""
        Labe_NyuKouzaNm.Text = ""
        Label_KouzaNo.Text = ""
        dsp_Grid_medasi()
        dsp_Gaido_yatin()
    End Sub

End Class
