' Handles focus events for a row of amount text boxes that feed DataGridViewEX2, one grid row per
' entry. Each Enter handler sets the guidance label and rebinds the shared clsNum object to the
' box being entered, so those settings follow the focus. Each Leave handler fills an empty box
' from the same column of the previous grid row, or with 0. When the box is the last column in
' use, given by Max_Col, it also writes Text_KeiyakuNo, Text_Kasituke and every amount up to that
' column into row Sv_Idx - 1 and calls Leave_Focus with Text_KeiyakuNo. Sv_Idx, Max_Col and
' KeyUP_SW are form-level state that these handlers only read, and Option Strict Off is what
' allows the late-bound cell comparisons and the integer-to-Text assignments.
Option Strict Off
Option Explicit On

Imports GarneNo.ClassNum
Imports GarneNo.iraSysDiskDat
Imports GarneNo.ClassStr

Partial Public Class YK1M05F
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Cell mapping used by every Leave handler here: cell 0 holds Text_KeiyakuNo, cell 1 holds
    ''' Text_Kasituke, and Text_kingakuNN goes to cell NN + 1. This box therefore owns cell 3 and
    ''' commits the row when Max_Col is 3.
    ''' </summary>
    Private Sub Text_kingaku02_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku02.Leave
        ' While KeyUP_SW is "ON" the handler does nothing at all: the box is neither defaulted nor
        ' copied into the grid.
        If KeyUP_SW = "ON" Then
            Exit Sub
        End If
        ' An empty box inherits the value from the row above. With Sv_Idx = 3, row 1 is read, and
        ' a cell holding "12,000" goes through CDbl to 12000 and back out as "12,000".
        If Text_kingaku02.Text = "" Then
            ' Sv_Idx counts rows from 1, so Sv_Idx - 1 is the row being edited and Sv_Idx - 2 is
            ' the one above it. Below 2 there is no row above, and the box falls back to 0.
            If Sv_Idx >= 2 Then
                ' The Object cell value is compared late-bound with the empty string. A non-empty
                ' cell must parse as a number, or CDbl throws.
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(3).Value <> "" Then
                    Text_kingaku02.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(3).Value), "#,##0")
                Else
                    ' The integer 0 becomes the string "0" by implicit conversion, which is
                    ' allowed because Option Strict is Off.
                    Text_kingaku02.Text = 0
                End If
            Else
                Text_kingaku02.Text = 0
            End If
        End If
        ' Only the box sitting in the last used column commits the row; boxes in earlier columns
        ' just keep their text until then.
        If Max_Col = 3 Then
            ' Without a contract number nothing is written to the grid and Leave_Focus is not
            ' called.
            If Text_KeiyakuNo.Text <> "" Then
                ' RowCount <= Sv_Idx means row Sv_Idx - 1 may not exist yet. The grid is grown to
                ' Sv_Idx + 1 rows, the row is filled, and then RowCount is cut back to Sv_Idx, so
                ' the grid ends with exactly Sv_Idx rows and the edited row last. For example,
                ' RowCount 2 with Sv_Idx 3 goes 2 → 4 → 3.
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    Dim ww As Integer = Sv_Idx + 1
                    DataGridViewEX2.RowCount = ww
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    ' Text_Kasituke keeps two decimals, while every amount box is converted with
                    ' CInt, which throws if any of them is empty or not numeric. "###,##0" and
                    ' "#,##0" give the same grouping, e.g. 1234567 → "1,234,567".
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.RowCount = ww - 1
                Else
                    ' The row already exists, so it is overwritten in place and RowCount is left
                    ' alone; rows after it are untouched.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                End If
                ' Leave_Focus runs only after a row has been written, so it is called once per
                ' committed row.
                Leave_Focus(Text_KeiyakuNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every amount box's Enter handler is identical apart from the box passed to SetText, so the
    ''' clsNum settings below apply uniformly to all of them.
    ''' </summary>
    Private Sub Text_kingaku03_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku03.Enter
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
        ' clsNum is one shared object: binding it here replaces whichever box it was set up for
        ' before.
        With clsNum
            .SetText(Text_kingaku03)
            .Comma = True
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
    End Sub

    ''' <summary>
    ''' Same flow as Text_kingaku02_Leave, one column to the right: this box owns cell 4, defaults
    ''' from cell 4 of the row above, and commits when Max_Col is 4.
    ''' </summary>
    Private Sub Text_kingaku03_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku03.Leave
        If KeyUP_SW = "ON" Then
            Exit Sub
        End If
        If Text_kingaku03.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(4).Value <> "" Then
                    Text_kingaku03.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(4).Value), "#,##0")
                Else
                    Text_kingaku03.Text = 0
                End If
            Else
                Text_kingaku03.Text = 0
            End If
        End If
        ' Committing from here writes cells 0 to 4; cells beyond Max_Col are not touched.
        If Max_Col = 4 Then
            If Text_KeiyakuNo.Text <> "" Then
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    Dim ww As Integer = Sv_Idx + 1
                    DataGridViewEX2.RowCount = ww
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.RowCount = ww - 1
                Else
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                End If
                Leave_Focus(Text_KeiyakuNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds clsNum to Text_kingaku04 with the same property values as the other amount boxes.
    ''' </summary>
    Private Sub Text_kingaku04_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku04.Enter
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
        With clsNum
            .SetText(Text_kingaku04)
            .Comma = True
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
    End Sub

    ''' <summary>
    ''' Cell 5 variant: empty text is filled from cell 5 of the previous row, and the row is
    ''' committed when Max_Col is 5, writing cells 0 through 5.
    ''' </summary>
    Private Sub Text_kingaku04_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku04.Leave
        If KeyUP_SW = "ON" Then
            Exit Sub
        End If
        If Text_kingaku04.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(5).Value <> "" Then
                    Text_kingaku04.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(5).Value), "#,##0")
                Else
                    Text_kingaku04.Text = 0
                End If
            Else
                Text_kingaku04.Text = 0
            End If
        End If
        If Max_Col = 5 Then
            If Text_KeiyakuNo.Text <> "" Then
                ' The grow-then-shrink step has the same net effect here: RowCount ends at Sv_Idx
                ' whenever it started at or below that.
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    Dim ww As Integer = Sv_Idx + 1
                    DataGridViewEX2.RowCount = ww
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.RowCount = ww - 1
                Else
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                End If
                Leave_Focus(Text_KeiyakuNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds clsNum to Text_kingaku05, using the same property values as the other amount boxes.
    ''' </summary>
    Private Sub Text_kingaku05_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku05.Enter
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
        With clsNum
            .SetText(Text_kingaku05)
            .Comma = True
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
    End Sub

    ''' <summary>
    ''' Cell 6 variant of the shared Leave logic: the box defaults from cell 6 of the row above and
    ''' commits when Max_Col is 6, writing cells 0 through 6.
    ''' </summary>
    Private Sub Text_kingaku05_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku05.Leave
        If KeyUP_SW = "ON" Then
            Exit Sub
        End If
        If Text_kingaku05.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(6).Value <> "" Then
                    Text_kingaku05.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(6).Value), "#,##0")
                Else
                    Text_kingaku05.Text = 0
                End If
            Else
                Text_kingaku05.Text = 0
            End If
        End If
        ' Each handler checks its own fixed Max_Col value, so only one box per row layout triggers
        ' the commit. For any other Max_Col, this handler only does the defaulting above.
        If Max_Col = 6 Then
            If Text_KeiyakuNo.Text <> "" Then
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    Dim ww As Integer = Sv_Idx + 1
                    DataGridViewEX2.RowCount = ww
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(6).Value = Format(CInt(Text_kingaku05.Text), "###,##0")
                    DataGridViewEX2.RowCount = ww - 1
                Else
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(6).Value = Format(CInt(Text_kingaku05.Text), "###,##0")
                End If
                Leave_Focus(Text_KeiyakuNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds clsNum to Text_kingaku06 with the same property values as the other amount boxes.
    ''' </summary>
    Private Sub Text_kingaku06_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku06.Enter
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
        With clsNum
            .SetText(Text_kingaku06)
            .Comma = True
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
    End Sub

    ''' <summary>
    ''' Cell 7 variant: the widest commit in these handlers, writing Text_KeiyakuNo, Text_Kasituke
    ''' and Text_kingaku01 through Text_kingaku06 into cells 0 to 7 when Max_Col is 7.
    ''' </summary>
    Private Sub Text_kingaku06_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku06.Leave
        If KeyUP_SW = "ON" Then
            Exit Sub
        End If
        If Text_kingaku06.Text = "" Then
            If Sv_Idx >= 2 Then
                If DataGridViewEX2.Rows(Sv_Idx - 2).Cells(7).Value <> "" Then
                    Text_kingaku06.Text = Format(CDbl(DataGridViewEX2.Rows(Sv_Idx - 2).Cells(7).Value), "#,##0")
                Else
                    Text_kingaku06.Text = 0
                End If
            Else
                Text_kingaku06.Text = 0
            End If
        End If
        If Max_Col = 7 Then
            If Text_KeiyakuNo.Text <> "" Then
                If DataGridViewEX2.RowCount < Sv_Idx + 1 Then
                    Dim ww As Integer = Sv_Idx + 1
                    DataGridViewEX2.RowCount = ww
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(6).Value = Format(CInt(Text_kingaku05.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(7).Value = Format(CInt(Text_kingaku06.Text), "###,##0")
                    DataGridViewEX2.RowCount = ww - 1
                Else
                    ' The existing row is overwritten with all eight cells; any previous contents
                    ' of cells 0 to 7 in that row are replaced.
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(1).Value = Format(CDbl(Text_Kasituke.Text), "#,##0.00")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(2).Value = Format(CInt(Text_kingaku01.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(3).Value = Format(CInt(Text_kingaku02.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(4).Value = Format(CInt(Text_kingaku03.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(5).Value = Format(CInt(Text_kingaku04.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(6).Value = Format(CInt(Text_kingaku05.Text), "###,##0")
                    DataGridViewEX2.Rows(Sv_Idx - 1).Cells(7).Value = Format(CInt(Text_kingaku06.Text), "###,##0")
                End If
                Leave_Focus(Text_KeiyakuNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Last Enter handler in this part of the class; it binds clsNum to Text_kingaku07 with the
    ''' same settings as the others.
    ''' </summary>
    Private Sub Text_kingaku07_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kingaku07.Enter
        Labe_Memo.Text = "                                                                           Ｅｓｃ：終了"
        With clsNum
            .SetText(Text_kingaku07)
            .Comma = True
            .MaxLen = 7
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
    End Sub

End Class
