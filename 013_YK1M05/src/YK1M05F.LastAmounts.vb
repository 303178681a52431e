' Handles focus for the later amount boxes of one grid-entry line. Each Enter handler points the
' shared clsNum helper at its box and sets integer-only input options. Each Leave handler fills a
' blank box from the same column of the row above, or with 0. When that box's column is the last
' in use (Max_Col), it then copies Text_KeiyakuNo, Text_Kasituke and every amount box up to itself
' into row Sv_Idx - 1 of DataGridViewEX2, and calls Leave_Focus. Box kingakuNN always maps to grid
' cell NN+1, and Sv_Idx, Max_Col and KeyUP_SW are state shared across the form.
Imports System.Math
Partial Public Class YK1M05F
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    '   変数定義
    '-------------------------------------------------------------------------------

    Private Sub Text_kingaku07_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku07.Leave
        ' When KeyUP_SW is "ON" the handler does nothing at all: no default is filled in and no
        ' grid row is written.
        If KeyUP_SW = "ON" Then : Exit Sub : End If

        ' A blank box takes the value of the same column in the previous row. Sv_Idx is used
        ' 1-based here, so Sv_Idx - 2 is the row above the one being edited. For example, Sv_Idx =
        ' 3 reads cell 8 of row index 1 and later writes row index 2.
        If Text_kingaku07.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(8).Value <> "" Then
                    ' The copied value goes through CDbl and "#,##0", so any fraction is rounded
                    ' away; for example, 1234.6 becomes "1,235".
                    Text_kingaku07.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(8).Value), "#,##0")
                Else
                    ' A blank cell in the row above gives 0 instead of a copy. Assigning the
                    ' integer stores the text "0".
                    Text_kingaku07.Text = 0
                End If
            Else
                ' On the first row (Sv_Idx below 2) there is no row above, so the default is
                ' always 0.
                Text_kingaku07.Text = 0
            End If
        End If

        ' Only the box whose cell index equals Max_Col writes the row. With Max_Col = 8 this
        ' handler commits the row, and the cell-9 and cell-10 handlers skip this block.
        If Max_Col = 8 Then
            ' Without a contract number, no grid cell is written and Leave_Focus is not called.
            If Text_KeiyakuNo.Text <> "" Then
                ' If the grid has no row at index Sv_Idx, RowCount is raised to Sv_Idx + 1 so that
                ' row Sv_Idx - 1 exists. It is then lowered to Sv_Idx after writing. For example,
                ' Sv_Idx = 3 with RowCount 2 goes to 4, row 2 is written, and RowCount ends at 3.
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    '更新
                    Dim d As Integer = Sv_Idx + 1 'Rowを増やす
                    DataGridViewEX2.RowCount = d
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    ' Cell 1 keeps two decimals. The amount cells go through CInt, so every amount
                    ' box up to this one must hold text that converts to an integer.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(6).Value = Format(CInt(Text_kingaku05.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(7).Value = Format(CInt(Text_kingaku06.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(8).Value = Format(CInt(Text_kingaku07.Text), "###,##0")
                    ' Lowering RowCount to d - 1 drops only the extra row added above; the row
                    ' just written at Sv_Idx - 1 stays.
                    DataGridViewEX2.RowCount = d - 1
                Else
                    ' Row Sv_Idx - 1 already exists, so it is overwritten in place with the same
                    ' cell layout as the branch above.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(6).Value = Format(CInt(Text_kingaku05.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(7).Value = Format(CInt(Text_kingaku06.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(8).Value = Format(CInt(Text_kingaku07.Text), "###,##0")
                End If

                ' Runs only after a row has been written, passing Text_KeiyakuNo, the box whose
                ' text fills cell 0.
                Leave_Focus(Text_KeiyakuNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each amount box reconfigures the shared clsNum on Enter, so the options below stay in force
    ''' until the next Enter handler replaces them.
    ''' </summary>
    Private Sub Text_kingaku08_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku08.Enter
        With clsNum
            .SetText(Text_kingaku08)
            .Comma = True
            ' MaxLen 7 with UseDec False and comma grouping on matches the whole-number "###,##0"
            ' format used when the row is written.
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        ' The memo label is set to a space-padded hint naming the Esc key.
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Same flow as the cell-8 handler, shifted to cell 9. A blank box copies cell 9 of the row
    ''' above, and the row is committed when Max_Col is 9.
    ''' </summary>
    Private Sub Text_kingaku08_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku08.Leave
        If KeyUP_SW = "ON" Then : Exit Sub : End If

        If Text_kingaku08.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(9).Value <> "" Then
                    Text_kingaku08.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(9).Value), "#,##0")
                Else
                    Text_kingaku08.Text = 0
                End If
            Else
                Text_kingaku08.Text = 0
            End If
        End If

        ' With Max_Col = 9, cells 0 through 9 are rewritten, so this box now also contributes to
        ' the committed row.
        If Max_Col = 9 Then
            If Text_KeiyakuNo.Text <> "" Then
                ' The grow-then-shrink of RowCount leaves exactly Sv_Idx rows, as in the cell-8
                ' handler.
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    '更新
                    Dim d As Integer = Sv_Idx + 1 'Rowを増やす
                    DataGridViewEX2.RowCount = d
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
                    DataGridViewEX2.RowCount = d - 1
                Else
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
                End If

                ' The focus call after a commit is the same as in the other Leave handlers, with
                ' Text_KeiyakuNo passed in.
                Leave_Focus(Text_KeiyakuNo)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same integer-only clsNum options and Esc hint to Text_kingaku09.
    ''' </summary>
    Private Sub Text_kingaku09_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku09.Enter
        With clsNum
            .SetText(Text_kingaku09)
            .Comma = True
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub

    ''' <summary>
    ''' Handles cell 10. A blank box defaults from cell 10 of the row above, or from 0 on the first
    ''' row.
    ''' </summary>
    Private Sub Text_kingaku09_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku09.Leave
        If KeyUP_SW = "ON" Then : Exit Sub : End If

        If Text_kingaku09.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(10).Value <> "" Then
                    Text_kingaku09.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(10).Value), "#,##0")
                Else
                    Text_kingaku09.Text = 0
                End If
            Else
                Text_kingaku09.Text = 0
            End If
        End If

        ' Commits cells 0 through 10 when Max_Col is 10; for a smaller Max_Col an earlier box's
        ' handler has already written the row.
        If Max_Col = 10 Then
            If Text_KeiyakuNo.Text <> "" Then
                ' The condition is the same as above: a missing row at index Sv_Idx triggers a
                ' temporary extra row so that index Sv_Idx - 1 can be written.
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    '更新
                    Dim d As Integer = Sv_Idx + 1 'Rowを増やす
                    DataGridViewEX2.RowCount = d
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
                    ' With Max_Col = 10, every amount box from 01 to 09 is copied along with this
                    ' one.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(10).Value = Format(CInt(Text_kingaku09.Text), "###,##0")
                    DataGridViewEX2.RowCount = d - 1
                Else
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
                End If

                Leave_Focus(Text_KeiyakuNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Configures clsNum for Text_kingaku10 with the same options and memo hint as the earlier
    ''' amount boxes.
    ''' </summary>
    Private Sub Text_kingaku10_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku10.Enter
        With clsNum
            .SetText(Text_kingaku10)
            .Comma = True
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
    End Sub

End Class
