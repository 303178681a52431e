' Event handlers for an entry screen with two grids, plus the routine that resets it. Picking a
' row in DataGridViewEX1 loads a record into the upper boxes through BukenHed_tbl_read and
' Grid_Hed_Set. Picking a row in DataGridViewEX2 copies it into the detail boxes and stores its
' 1-based number in Sv_Idx. Leaving Text_kingaku10 writes those boxes back to that grid row, and
' Text_kaku confirms through File_UP_Proc, or runs a delete on Ctrl+X in Up_Md 1. Shared form
' state steers the flow: KeyUP_SW makes the Leave handlers return early, and up_mode carries the
' chosen action from KeyDown to Leave.
Option Strict Off
Option Explicit On

Partial Public Class YK1M05F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when focus leaves the last amount box, so it both defaults that box and commits the
    ''' whole detail row to DataGridViewEX2. It returns at once while KeyUP_SW is "ON", so going
    ''' back with the Up key writes nothing.
    ''' </summary>
    Private Sub Text_kingaku10_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku10.Leave
        If KeyUP_SW = "ON" Then
            Exit Sub
        End If
        ' An empty tenth amount takes column 11 of the row above the edited one. Sv_Idx is
        ' 1-based, so Sv_Idx 3 reads row index 1. The first row, or an empty cell, gives 0.
        ' Filling the box here gives the later CInt on it some text to convert.
        If Text_kingaku10.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(11).Value <> "" Then
                    Text_kingaku10.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(11).Value), "#,##0")
                Else
                    Text_kingaku10.Text = 0
                End If
            Else
                Text_kingaku10.Text = 0
            End If
        End If

        ' A row is written only when Max_Col is 11 and Text_KeiyakuNo is non-empty. Otherwise the
        ' grid is untouched and focus is not moved.
        If Max_Col = 11 Then
            If Text_KeiyakuNo.Text <> "" Then
                ' If the grid has no row after row Sv_Idx - 1, it is grown to Sv_Idx + 1 rows,
                ' that row is filled, and the count is set back to Sv_Idx. Example: RowCount 2 and
                ' Sv_Idx 3 gives 4 rows, row index 2 filled, then 3 rows kept. RowCount 3 with
                ' Sv_Idx 3 takes the same branch and rewrites the last row.
                If DataGridViewEX2.RowCount < (Sv_Idx + 1) Then
                    Dim Sv_Row_Cnt As Integer
                    Sv_Row_Cnt = Sv_Idx + 1
                    DataGridViewEX2.RowCount = Sv_Row_Cnt
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    ' Column 1 holds a value with two decimals. Columns 2 to 11 hold whole amounts
                    ' with thousands separators, taken in order from Text_kingaku01 to
                    ' Text_kingaku10.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(6).Value = Format(CInt(Text_kingaku05.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(7).Value = Format(CInt(Text_kingaku06.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(8).Value = Format(CInt(Text_kingaku07.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(9).Value = Format(CInt(Text_kingaku08.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(10).Value = Format(CInt(Text_kingaku09.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(11).Value = Format(CInt(Text_kingaku10.Text), "###,##0")
                    DataGridViewEX2.RowCount = Sv_Row_Cnt - 1
                Else
                    ' At least one row follows row Sv_Idx - 1 here, so it is overwritten in place
                    ' with the same column layout.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(6).Value = Format(CInt(Text_kingaku05.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(7).Value = Format(CInt(Text_kingaku06.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(8).Value = Format(CInt(Text_kingaku07.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(9).Value = Format(CInt(Text_kingaku08.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(10).Value = Format(CInt(Text_kingaku09.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(11).Value = Format(CInt(Text_kingaku10.Text), "###,##0")
                End If
                Leave_Focus(Text_KeiyakuNo)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A click on DataGridViewEX1 shows it in place of DataGridViewEX2 even when nothing gets
    ''' loaded. A header click (RowIndex below 0) or an empty Grd_Dsp_No loads nothing.
    ''' </summary>
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick

        DataGridViewEX2.Visible = False
        DataGridViewEX1.Visible = True

        If Grd_Dsp_No = "" Then
            Exit Sub
        End If

        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim intRow As Long
        intRow = e.RowIndex
        ' Only display number 3 loads a record. Column 0 goes to Text_Buken_Cd and the first
        ' character of columns 1 and 2 to the two Kbn boxes, before the read and Grid_Hed_Set run
        ' in that order.
        If CDbl(Grd_Dsp_No) = 3 Then
            Text_Buken_Cd.Text = DataGridViewEX1.Rows(intRow).Cells(0).Value
            Text_Buken_Kbn.Text = Mid(Format(DataGridViewEX1.Rows((intRow)).Cells(1).Value, ""), 1, 1)
            Text_Kasituke_Kbn.Text = Mid(Format(DataGridViewEX1.Rows(intRow).Cells(2).Value, ""), 1, 1)
            Call BukenHed_tbl_read()
            Call Grid_Hed_Set()
            ' An empty Read_Ok_Sw after the read counts as success. In that case Up_Md 1 also
            ' fills the detail grid, and focus moves to Text_Buken_Nm; any other value sends focus
            ' back to Text_Buken_Kbn.
            If Read_Ok_Sw = "" Then
                If CDbl(Up_Md) = 1 Then
                    Call Grid_Dtl_Set()
                End If
                Text_Buken_Nm.Focus()
            Else
                Text_Buken_Kbn.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The memo label says to choose a row, that F9 selects it and Esc ends; Space(37) pads the gap
    ''' before the Esc hint.
    ''' </summary>
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter
        Labe_Memo.Text = "行を選択して下さい。" & "　　　" & "Ｆ９：行選択" & _
        Space(37) & "Ｅｓｃ：終了"
    End Sub
    ''' <summary>
    ''' Keyboard twin of the click: F9 loads the focused cell's row the same way, but leaves grid
    ''' visibility as it is. Return or Tab moves to Text_Buken_Cd.
    ''' </summary>
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown

        If Grd_Dsp_No = "" Then
            Exit Sub
        End If

        If e.KeyCode = System.Windows.Forms.Keys.F9 Then
            Dim intRow As Long
            intRow = DataGridViewEX1.CurrentCell.RowIndex
            If CDbl(Grd_Dsp_No) = 3 Then
                Text_Buken_Cd.Text = DataGridViewEX1.Rows(intRow).Cells(0).Value
                Text_Buken_Kbn.Text = Mid(Format(DataGridViewEX1.Rows((intRow)).Cells(1).Value, ""), 1, 1)
                Text_Kasituke_Kbn.Text = Mid(Format(DataGridViewEX1.Rows(intRow).Cells(2).Value, ""), 1, 1)
                Call BukenHed_tbl_read()
                Call Grid_Hed_Set()
                If Read_Ok_Sw = "" Then
                    If CDbl(Up_Md) = 1 Then
                        Call Grid_Dtl_Set()
                    End If
                    Text_Buken_Nm.Focus()
                Else
                    Text_Buken_Kbn.Focus()
                End If
                Exit Sub
            End If
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Tab Then
            Text_Buken_Cd.Focus()
        End If

    End Sub
    ''' <summary>
    ''' A click on DataGridViewEX2 shows it in place of DataGridViewEX1 and copies the clicked row
    ''' into the detail boxes for editing.
    ''' </summary>
    Private Sub DataGridViewEX2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX2.CellClick

        DataGridViewEX2.Visible = True
        DataGridViewEX1.Visible = False

        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim intRow As Long
        intRow = e.RowIndex

        Text_KeiyakuNo.Text = DataGridViewEX2.Rows(intRow).Cells(0).Value
        Text_Kasituke.Text = DataGridViewEX2.Rows(intRow).Cells(1).Value
        ' An amount box is filled only when its label text is non-empty, so boxes whose label is
        ' blank keep their contents. Column n + 1 feeds amount box n.
        If Label_koumoku01.Text <> "" Then
            Text_kingaku01.Text = DataGridViewEX2.Rows(intRow).Cells(2).Value
        End If
        If Label_koumoku02.Text <> "" Then
            Text_kingaku02.Text = DataGridViewEX2.Rows(intRow).Cells(3).Value
        End If
        If Label_koumoku03.Text <> "" Then
            Text_kingaku03.Text = DataGridViewEX2.Rows(intRow).Cells(4).Value
        End If
        If Label_koumoku04.Text <> "" Then
            Text_kingaku04.Text = DataGridViewEX2.Rows(intRow).Cells(5).Value
        End If
        If Label_koumoku05.Text <> "" Then
            Text_kingaku05.Text = DataGridViewEX2.Rows(intRow).Cells(6).Value
        End If

        If Label_koumoku06.Text <> "" Then
            Text_kingaku06.Text = DataGridViewEX2.Rows(intRow).Cells(7).Value
        End If
        If Label_koumoku07.Text <> "" Then
            Text_kingaku07.Text = DataGridViewEX2.Rows(intRow).Cells(8).Value
        End If
        If Label_koumoku08.Text <> "" Then
            Text_kingaku08.Text = DataGridViewEX2.Rows(intRow).Cells(9).Value
        End If
        If Label_koumoku09.Text <> "" Then
            Text_kingaku09.Text = DataGridViewEX2.Rows(intRow).Cells(10).Value
        End If
        If Label_koumoku10.Text <> "" Then
            Text_kingaku10.Text = DataGridViewEX2.Rows(intRow).Cells(11).Value
        End If

        ' Stored 1-based: row index 0 gives Sv_Idx 1. Text_kingaku10_Leave later writes the edited
        ' boxes back into row Sv_Idx - 1, which is this same row.
        Sv_Idx = intRow + 1

        Text_KeiyakuNo.Focus()
    End Sub
    Private Sub DataGridViewEX2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX2.Enter
        Labe_Memo.Text = "行を選択して下さい。" & "　　　" & "Ｆ９：行選択" & _
         Space(37) & "Ｅｓｃ：終了"
    End Sub
    ''' <summary>
    ''' F9 copies the focused cell's row as a click does and sets Sv_Idx, without changing grid
    ''' visibility. Return or Tab only moves focus to Text_KeiyakuNo.
    ''' </summary>
    Private Sub DataGridViewEX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX2.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.F9 Then
            Dim intRow As Long
            intRow = DataGridViewEX2.CurrentCell.RowIndex

            Text_KeiyakuNo.Text = DataGridViewEX2.Rows(intRow).Cells(0).Value
            Text_Kasituke.Text = DataGridViewEX2.Rows(intRow).Cells(1).Value
            If Label_koumoku01.Text <> "" Then
                Text_kingaku01.Text = DataGridViewEX2.Rows(intRow).Cells(2).Value
            End If
            If Label_koumoku02.Text <> "" Then
                Text_kingaku02.Text = DataGridViewEX2.Rows(intRow).Cells(3).Value
            End If
            If Label_koumoku03.Text <> "" Then
                Text_kingaku03.Text = DataGridViewEX2.Rows(intRow).Cells(4).Value
            End If
            If Label_koumoku04.Text <> "" Then
                Text_kingaku04.Text = DataGridViewEX2.Rows(intRow).Cells(5).Value
            End If
            If Label_koumoku05.Text <> "" Then
                Text_kingaku05.Text = DataGridViewEX2.Rows(intRow).Cells(6).Value
            End If
            If Label_koumoku06.Text <> "" Then
                Text_kingaku06.Text = DataGridViewEX2.Rows(intRow).Cells(7).Value
            End If
            If Label_koumoku07.Text <> "" Then
                Text_kingaku07.Text = DataGridViewEX2.Rows(intRow).Cells(8).Value
            End If
            If Label_koumoku08.Text <> "" Then
                Text_kingaku08.Text = DataGridViewEX2.Rows(intRow).Cells(9).Value
            End If
            If Label_koumoku09.Text <> "" Then
                Text_kingaku09.Text = DataGridViewEX2.Rows(intRow).Cells(10).Value
            End If
            If Label_koumoku10.Text <> "" Then
                Text_kingaku10.Text = DataGridViewEX2.Rows(intRow).Cells(11).Value
            End If

            Sv_Idx = intRow + 1

            Text_KeiyakuNo.Focus()
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Return Or e.KeyCode = System.Windows.Forms.Keys.Tab Then
            Text_KeiyakuNo.Focus()
        End If
    End Sub
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter

        ' clsNum is pointed at Text_kaku with MaxLen 1, UseSetFocus on, and Comma, UseDec,
        ' ZeroStart and Mainasu off.
        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False

        End With
        Labe_Memo.Text = "１＋Ｅｎｔｅｒ：出力" & _
 "                                                       Ｅｓｃ：終了"
        ' Cleared on every entry, so an earlier answer never carries into the check in
        ' Text_kaku_Leave.
        Text_kaku.Text = ""

    End Sub
    Private Sub Text_kaku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown

        ' Cleared on every key press, so the 3 set by Ctrl+X lasts only until the next key in this
        ' box.
        up_mode = 0
        ' Up sets KeyUP_SW so the Leave handlers skip their work. Focus goes to Text_KeiyakuNo
        ' while Text_DelYY still holds the "00" that dsp_init puts there, and to Text_DelDD
        ' otherwise.
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
            KeyUP_SW = "ON"
            If Text_DelYY.Text = "00" Then
                Text_KeiyakuNo.Focus()
            Else
                Text_DelDD.Focus()
            End If
            Exit Sub
        End If
        If CDbl(Up_Md) <> 1 Then
            Exit Sub
        End If
        ' Ctrl+X, honoured only in Up_Md 1, sets up_mode 3 and runs Delete_Chk_Proc, then
        ' File_UP_Proc. dsp_init runs here only when both return True. Leaving the box while
        ' up_mode is still 3 also reaches dsp_init through Text_kaku_Leave.
        If e.Control = True And e.KeyCode = System.Windows.Forms.Keys.X Then
            up_mode = 3
            If Delete_Chk_Proc() = False Then
                Text_Buken_Cd.Focus()
                Exit Sub
            End If
            If File_UP_Proc() = False Then
                Text_Buken_Cd.Focus()
                Exit Sub
            End If
            Call dsp_init()
        End If
    End Sub
    ''' <summary>
    ''' Leaving the box does the confirming. It does nothing after an Up key and resets the screen
    ''' after Ctrl+X. Otherwise it runs Entry_Chk_Proc before reading the typed digit.
    ''' </summary>
    Private Sub Text_kaku_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave

        If KeyUP_SW = "ON" Then
            Exit Sub
        End If

        If CDbl(up_mode) = 3 Then
            Call dsp_init()
            Exit Sub
        End If

        ''内容チェック
        If Entry_Chk_Proc() = False Then
            ' A failed Entry_Chk_Proc ends here without calling File_UP_Proc and without moving
            ' focus.
            Exit Sub
        End If

        up_mode = 0
        ' Only 1 confirms. Up_Md 0 gives up_mode 1 and Up_Md 1 gives up_mode 2; any other digit or
        ' Up_Md leaves up_mode 0 and keeps focus here. An empty box also leaves up_mode 0.
        If Text_kaku.Text <> "" AndAlso CDbl(Text_kaku.Text) = 1 Then
            If CDbl(Up_Md) = 0 Then
                up_mode = 1
            ElseIf CDbl(Up_Md) = 1 Then
                up_mode = 2
            Else
                up_mode = 0
            End If
        End If
        '' Entry_Ok
        If CDbl(up_mode) = 0 Then
            ' Without a confirming digit, focus is pulled back into Text_kaku.
            Text_kaku.Focus()
            Exit Sub
        End If
        ' File_UP_Proc runs with up_mode 1 or 2 set. On failure, focus goes to Text_Buken_Cd and
        ' the boxes keep their values. On success, dsp_init clears them for the next entry.
        If File_UP_Proc() = False Then
            Text_Buken_Cd.Focus()
            Exit Sub
        End If
        Call dsp_init()

    End Sub
    ''' <summary>
    ''' Resets the screen for a new entry. The code, postal and date boxes and Text_KeiyakuNensu get
    ''' zero-filled defaults, and the Kbn boxes and Text_Syurui get "0". Names, addresses, labels,
    ''' Text_kaku and all detail boxes are emptied, and DataGridViewEX1 is shown in place of
    ''' DataGridViewEX2.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)
        Text_Buken_Cd.Text = "000000"
        Text_Buken_Kbn.Text = "0"
        Label_Buken.Text = ""
        Text_Kasituke_Kbn.Text = "0"
        Label_Kasituke.Text = ""
        Text_Buken_Nm.Text = ""
        Text_Ryakusyou.Text = ""
        Text_YuNo1.Text = "000"
        Text_YuNo2.Text = "0000"
        Text_Jyusyo1.Text = ""
        Text_Jyusyo2.Text = ""
        Text_Syurui.Text = "0"
        Label_Syurui.Text = ""
        Text_DelYY.Text = "00"
        Text_DelMM.Text = "00"
        Text_DelDD.Text = "00"
        Text_KeiyakuNensu.Text = "00"

        Text_kaku.Text = ""
        Text_KeiyakuNo.Text = ""
        Text_Kasituke.Text = ""
        Text_kingaku01.Text = ""
        Text_kingaku02.Text = ""
        Text_kingaku03.Text = ""
        Text_kingaku04.Text = ""
        Text_kingaku05.Text = ""
        Text_kingaku06.Text = ""
        Text_kingaku07.Text = ""
        Text_kingaku08.Text = ""
        Text_kingaku09.Text = ""
        Text_kingaku10.Text = ""
        DataGridViewEX2.Visible = False
        DataGridViewEX1.Visible = True

    End Sub
End Class
