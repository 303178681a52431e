' Reads property header and property item records from the database into this form and keeps the
' detail grid in step with them. BukenHed_tbl_read fills the header fields for the typed property
' code and lending division, and sets Up_Md to tell whether a record was found. BukenHed_tbl2_read
' fills the same descriptive fields from the record with the other lending division. Buken_Chk
' sets Chk_Sw to "NG" when a conflicting header already exists. Grid_Hed_Set builds the
' DataGridViewEX2 columns from the item records and sets Max_Col, which Delete_Gyo_Proc then uses
' to shift grid rows when a contract number is removed.
Partial Public Class YK1M05F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up one header by property code and lending division. On a hit it fills every header
    ''' field and sets Up_Md to "1"; on a miss it sets Up_Md to "0" and resets the descriptive
    ''' fields. Both paths clear the contract number, lending field and the ten amount boxes.
    ''' </summary>
    Private Sub BukenHed_tbl_read()

        Dim Wrk_Text As String
        Dim KeyWrk As String
        Dim bukken_data() As String
        Dim Key_Max As Integer

        ' Val turns the typed text into a number before it is concatenated, so non-numeric input
        ' becomes 0 in the query instead of breaking its syntax.
        KeyWrk = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Val(Text_Buken_Cd.Text) & " AND "
        KeyWrk = KeyWrk & "貸付区分 = " & Val(Text_Kasituke_Kbn.Text)
        KeyWrk = KeyWrk & " ORDER BY 物件コード,物件区分,貸付区分"

        bukken_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, KeyWrk, "物件ヘッダー情報", "")

        ' The reader returns an array whose last element is "EOF" or "ERR" when no row comes back;
        ' any other last element means bukken_data holds the row's columns by position.
        Key_Max = bukken_data.Length - 1

        If (bukken_data(Key_Max) <> "EOF") And
                       (bukken_data(Key_Max) <> "ERR") Then

            Up_Md = "1"
            ' The code is reformatted to five digits, so a typed "12" is shown as "00012".
            Text_Buken_Cd.Text = Format(CInt(bukken_data(0)), "00000")
            Text_Buken_Kbn.Text = Format(CInt(bukken_data(1)), "0")
            ' The Text values are compared with numbers through VB's implicit conversion, so "1"
            ' matches 1. Divisions 2 and 3 disable the lending-division box. Division 1 and other
            ' values leave its Enabled state as it was, so this method never re-enables it.
            If Text_Buken_Kbn.Text = 1 Then
                Label_Buken.Text = "建物　"
            ElseIf Text_Buken_Kbn.Text = 2 Then
                Label_Buken.Text = "駐車場"
                Text_Kasituke_Kbn.Enabled = False
            ElseIf Text_Buken_Kbn.Text = 3 Then
                Label_Buken.Text = "土地　"
                Text_Kasituke_Kbn.Enabled = False
            Else
                Label_Buken.Text = ""
            End If
            ' Text_Kasituke_Kbn is rewritten from the record, so it matches the stored value even
            ' though the query already filtered on it.
            Text_Kasituke_Kbn.Text = Format(CInt(bukken_data(2)), "0")

            If Text_Kasituke_Kbn.Text = 1 Then
                Label_Kasituke.Text = "部屋　"
            ElseIf Text_Kasituke_Kbn.Text = 2 Then
                Label_Kasituke.Text = "駐車場"
            Else
                Label_Kasituke.Text = ""
            End If
            Text_Buken_Nm.Text = bukken_data(3)
            Text_Ryakusyou.Text = bukken_data(5)
            ' Column 6 is split into a 3-character and a 4-character part; for example "1234567"
            ' becomes "123" and "4567". A shorter value gives a shorter or empty second part.
            Text_YuNo1.Text = Mid(Format((bukken_data(6)), ""), 1, 3)
            Text_YuNo2.Text = Mid(Format((bukken_data(6)), ""), 4, 4)
            Text_Jyusyo1.Text = bukken_data(7)
            Text_Jyusyo2.Text = bukken_data(8)
            Text_Syurui.Text = Format(CInt(bukken_data(10)), "0")
            ' Types 1 through 9 each map to a fixed label text. Any other value, including 0,
            ' leaves Label_Syurui empty.
            If Text_Syurui.Text = 1 Then
                Label_Syurui.Text = "アパート"
            ElseIf Text_Syurui.Text = 2 Then
                Label_Syurui.Text = "貸マンション"
            ElseIf Text_Syurui.Text = 3 Then
                Label_Syurui.Text = "駐車場"
            ElseIf Text_Syurui.Text = 4 Then
                Label_Syurui.Text = "貸農園"
            ElseIf Text_Syurui.Text = 5 Then
                Label_Syurui.Text = "貸地"
            ElseIf Text_Syurui.Text = 6 Then
                Label_Syurui.Text = "貸店舗"
            ElseIf Text_Syurui.Text = 7 Then
                Label_Syurui.Text = "貸事務所"
            ElseIf Text_Syurui.Text = 8 Then
                Label_Syurui.Text = "貸家"
            ElseIf Text_Syurui.Text = 9 Then
                Label_Syurui.Text = "貸間"
            Else
                Label_Syurui.Text = ""
            End If

            ' Column 9 holds a packed number, and zero means no date. Otherwise characters 1-4
            ' give the year, 5-6 the month and 7-8 the day.
            If Val(bukken_data(9)) <> 0 Then
                Wrk_Text = Mid(bukken_data(9), 1, 4)
                ' Only the year is converted, by subtracting Wareki_Sta_yy and padding to two
                ' digits. Month and day are copied as text without checks.
                Text_DelYY.Text = Format(CInt(Wrk_Text) - Wareki_Sta_yy, "00")
                Text_DelMM.Text = Mid(bukken_data(9), 5, 2)
                Text_DelDD.Text = Mid(bukken_data(9), 7, 2)
            Else
                Text_DelYY.Text = "00"
                Text_DelMM.Text = "00"
                Text_DelDD.Text = "00"
            End If
            ' Column 15 is padded to two digits, for example 5 becomes "05". Columns 4 and 11 to
            ' 14 are not read here.
            Text_KeiyakuNensu.Text = Format(CInt(bukken_data(15)), "00")
            ' The contract entry fields are cleared whenever a header is loaded, so no contract
            ' from a previous property stays on screen.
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
        Else
            ' When no record is found, the code, division fields and their labels keep what the
            ' user typed. Every other field gets the same zero or blank placeholders as a fresh
            ' entry.
            Up_Md = "0"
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
        End If

    End Sub

    ''' <summary>
    ''' Reads the header with the other lending division of the same property code and copies only
    ''' its name, address, type and date fields. Up_Md, the division fields and the contract fields
    ''' are left untouched. When no record exists, nothing on the form changes.
    ''' </summary>
    Private Sub BukenHed_tbl2_read()

        Dim Wrk_Text As String
        Dim KeyWrk As String
        Dim bukken_data() As String
        Dim Key_Max As Integer
        Dim Key_KB2 As String

        ' A lending division of "1" looks up 2; any other value, including blank, looks up 1.
        If Text_Kasituke_Kbn.Text = "1" Then
            Key_KB2 = "2"
        Else
            Key_KB2 = "1"
        End If

        KeyWrk = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Val(Text_Buken_Cd.Text) & " AND "
        KeyWrk = KeyWrk & "貸付区分 = " & Key_KB2
        KeyWrk = KeyWrk & " ORDER BY 物件コード,物件区分,貸付区分"

        bukken_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, KeyWrk, "物件ヘッダー情報", "")

        Key_Max = bukken_data.Length - 1

        ' On a hit these steps repeat the descriptive part of BukenHed_tbl_read, so a change to
        ' the column layout must be made in both places.
        If (bukken_data(Key_Max) <> "EOF") And
                       (bukken_data(Key_Max) <> "ERR") Then

            Text_Buken_Nm.Text = bukken_data(3)
            Text_Ryakusyou.Text = bukken_data(5)
            Text_YuNo1.Text = Mid(Format((bukken_data(6)), ""), 1, 3)
            Text_YuNo2.Text = Mid(Format((bukken_data(6)), ""), 4, 4)
            Text_Jyusyo1.Text = bukken_data(7)
            Text_Jyusyo2.Text = bukken_data(8)
            Text_Syurui.Text = Format(CInt(bukken_data(10)), "0")
            If Text_Syurui.Text = 1 Then
                Label_Syurui.Text = "アパート"
            ElseIf Text_Syurui.Text = 2 Then
                Label_Syurui.Text = "貸マンション"
            ElseIf Text_Syurui.Text = 3 Then
                Label_Syurui.Text = "駐車場"
            ElseIf Text_Syurui.Text = 4 Then
                Label_Syurui.Text = "貸農園"
            ElseIf Text_Syurui.Text = 5 Then
                Label_Syurui.Text = "貸地"
            ElseIf Text_Syurui.Text = 6 Then
                Label_Syurui.Text = "貸店舗"
            ElseIf Text_Syurui.Text = 7 Then
                Label_Syurui.Text = "貸事務所"
            ElseIf Text_Syurui.Text = 8 Then
                Label_Syurui.Text = "貸家"
            ElseIf Text_Syurui.Text = 9 Then
                Label_Syurui.Text = "貸間"
            Else
                Label_Syurui.Text = ""
            End If

            If Val(bukken_data(9)) <> 0 Then
                Wrk_Text = Mid(bukken_data(9), 1, 4)
                Text_DelYY.Text = Format(CInt(Wrk_Text) - Wareki_Sta_yy, "00")
                Text_DelMM.Text = Mid(bukken_data(9), 5, 2)
                Text_DelDD.Text = Mid(bukken_data(9), 7, 2)
            Else
                Text_DelYY.Text = "00"
                Text_DelMM.Text = "00"
                Text_DelDD.Text = "00"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets Chk_Sw to "NG" if the property code already has a header that clashes with the chosen
    ''' property division, and leaves it "" otherwise. Callers read Chk_Sw after this returns.
    ''' </summary>
    Private Sub Buken_Chk()

        Dim KeyWrk As String
        Dim bukken_data() As String
        Dim Key_Max As Integer
        Dim Key_KB2 As String

        ' Chk_Sw is reset first, so an "NG" from an earlier check does not carry over.
        Chk_Sw = ""

        ' Property division "1" only checks lending division 0. Any other division checks lending
        ' division 1 first and then 2.
        If Text_Buken_Kbn.Text = "1" Then
            Key_KB2 = "0"
        Else
            Key_KB2 = "1"
        End If

        KeyWrk = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Val(Text_Buken_Cd.Text) & " AND "
        KeyWrk = KeyWrk & "貸付区分 = " & Key_KB2
        KeyWrk = KeyWrk & " ORDER BY 物件コード,物件区分,貸付区分"

        bukken_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, KeyWrk, "物件ヘッダー情報", "")

        Key_Max = bukken_data.Length - 1

        ' For division "1", any row with lending division 0 is a clash. For other divisions, a row
        ' with lending division 1 is a clash and the second lookup is skipped.
        If (bukken_data(Key_Max) <> "EOF") And
                       (bukken_data(Key_Max) <> "ERR") Then

            Chk_Sw = "NG"

        Else
            ' For division "1", a miss on lending division 0 ends the check with Chk_Sw still "".
            If Key_KB2 = "0" Then
                Return
            End If

            ' This second lookup only runs for divisions other than "1" after lending division 1
            ' was not found.
            Key_KB2 = "2"

            KeyWrk = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Val(Text_Buken_Cd.Text) & " AND "
            KeyWrk = KeyWrk & "貸付区分 = " & Key_KB2
            KeyWrk = KeyWrk & " ORDER BY 物件コード,物件区分,貸付区分"

            bukken_data = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, KeyWrk, "物件ヘッダー情報", "")

            Key_Max = bukken_data.Length - 1

            If (bukken_data(Key_Max) <> "EOF") And
                           (bukken_data(Key_Max) <> "ERR") Then
                Chk_Sw = "NG"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes the grid row whose contract number matches Text_KeiyakuNo by moving every later row
    ''' up one place and then shrinking RowCount. It copies columns 0 to Max_Col, so Grid_Hed_Set
    ''' must have run first to set Max_Col. The entry fields are cleared even when no row matches.
    ''' </summary>
    Private Sub Delete_Gyo_Proc()

        Dim IDX As Integer
        Dim Max_Row As Integer
        Dim Row_Idx As Integer

        Max_Row = DataGridViewEX2.RowCount
        ' Sv_Idx is a shared field that is reset to 1 here on every call.
        Sv_Idx = 1

        ' Row_Idx is 1-based, so Rows(Row_Idx - 1) is the current row. Only the first matching row
        ' is removed.
        For Row_Idx = 1 To Max_Row

            If DataGridViewEX2.Rows(Row_Idx - 1).Cells(0).Value = Text_KeiyakuNo.Text Then

                ' Each pass copies row Row_Idx onto row Row_Idx - 1 and moves on. Example with
                ' keys A, B, C and B deleted: C is copied into slot 1, Row_Idx becomes 3, the loop
                ' stops, slot 2 is cleared and RowCount becomes 2, which leaves A, C.
                While Row_Idx < Max_Row

                    ' A row with a blank contract number marks the end of the data. Rows after it
                    ' are not shifted.
                    If DataGridViewEX2.Rows(Row_Idx).Cells(0).Value <> "" Then
                        For IDX = 0 To Max_Col
                            DataGridViewEX2.Rows(Row_Idx - 1).Cells(IDX).Value = DataGridViewEX2.Rows(Row_Idx).Cells(IDX).Value
                        Next
                        Row_Idx = Row_Idx + 1
                    Else
                        For IDX = 0 To Max_Col
                            DataGridViewEX2.Rows(Row_Idx - 1).Cells(IDX).Value = ""
                        Next
                        ' When a blank row is reached, RowCount is cut to just before it. This
                        ' also drops the blank row and any rows below it, and Exit For leaves the
                        ' outer loop, skipping the clean-up below.
                        DataGridViewEX2.RowCount = Row_Idx - 1
                        Exit For
                    End If
                End While
                ' This point is reached only when shifting ran to the last row. The last row, now
                ' a duplicate, is cleared and then removed by reducing RowCount by one.
                For IDX = 0 To Max_Col
                    DataGridViewEX2.Rows(Row_Idx - 1).Cells(IDX).Value = ""
                Next
                DataGridViewEX2.RowCount = Row_Idx - 1

                Exit For
            End If
        Next

        ' The entry fields are cleared and focus returns to the contract number, ready for the
        ' next entry.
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
        Text_KeiyakuNo.Focus()

    End Sub

    ''' <summary>
    ''' Loads up to ten item definitions for the current property and lending divisions into the
    ''' shared Koumoku_* arrays. It then adds one grid column per item after the two fixed columns
    ''' and enables the matching amount box. Read_Ok_Sw is "NG" when no item exists, and
    ''' DGV_EX2_Midasi_Sw is "ON" only after the grid has been fully built.
    ''' </summary>
    Private Sub Grid_Hed_Set()

        Dim IDX As Integer
        Dim kouidx As Integer
        Dim ColIdx As Integer

        ' The header flag is cleared first, so a failed read leaves it "" and callers can see that
        ' the grid was not rebuilt.
        DGV_EX2_Midasi_Sw = ""

        kouidx = 0
        ColIdx = 0

        ' All ten slots are reset, so items from a previous property do not survive when fewer
        ' items are read this time.
        For IDX = 0 To 9
            Koumoku_Cd(IDX) = 0
            Koumoku_Nm(IDX) = ""
            Hyoujiiti(IDX) = 0
            Sinki_Kbn(IDX) = 0
            Tujyou_Kbn(IDX) = 0
            Kousin_Kbn(IDX) = 0
        Next
        Read_Ok_Sw = ""

        Dim Key_Max As Integer
        Dim KeyWrk As String
        Dim bukken_koumoku() As String

        ' Only items with a payment-management division of 1 and a positive display position are
        ' selected, in display-position order. That order becomes the column order.
        KeyWrk = "SELECT * FROM 物件項目情報 WHERE 物件区分 = " & Val(Text_Buken_Kbn.Text) & " AND "
        KeyWrk = KeyWrk & "貸付区分 = " & Val(Text_Kasituke_Kbn.Text) & " AND "
        KeyWrk = KeyWrk & "入金管理区分 = 1 AND "
        KeyWrk = KeyWrk & "表示位置 > 0 "
        KeyWrk = KeyWrk & " ORDER BY 物件区分,貸付区分,表示位置"

        ' The open call returns a status array and does not return a row; the loop below fetches
        ' rows one by one with DbIndxMltReadFuc.
        bukken_koumoku =
        MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, KeyWrk, "物件項目情報")

        ' Key_Max comes from the open call's result and is reused for every fetched row, so each
        ' row array is expected to have the same length.
        Key_Max = bukken_koumoku.Length - 1

        ' If the open finds nothing or fails, a message is shown, the cursor is reset and
        ' Read_Ok_Sw becomes "NG". The grid and labels are left as they were.
        If (bukken_koumoku(Key_Max) = "EOF") Or
        (bukken_koumoku(Key_Max) = "ERR") Then
            OrgMsgBox.MsgBoxSetFunc("SYS997", "該当物件項目情報はありません。")
            Me.Cursor = Cursors.Default
            Read_Ok_Sw = "NG"
            Exit Sub
        End If

        Do Until (bukken_koumoku(Key_Max) = "EOF") Or
                 (bukken_koumoku(Key_Max) = "ERR")
            bukken_koumoku = MltRead.DbIndxMltReadFuc(DB_KBN)

            If (bukken_koumoku(Key_Max) = "EOF") Or
                (bukken_koumoku(Key_Max) = "ERR") Then
                Exit Do
            End If

            ' Rows with an empty name (column 3) are skipped without using a slot. The other
            ' values come from columns 2 (code), 5 (position) and 6 to 8 (the three divisions).
            If bukken_koumoku(3) <> "" Then
                Koumoku_Nm(kouidx) = bukken_koumoku(3)
                Koumoku_Cd(kouidx) = CInt(bukken_koumoku(2))
                Hyoujiiti(kouidx) = CInt(bukken_koumoku(5))
                Sinki_Kbn(kouidx) = CInt(bukken_koumoku(6))
                Tujyou_Kbn(kouidx) = CInt(bukken_koumoku(7))
                Kousin_Kbn(kouidx) = CInt(bukken_koumoku(8))
                kouidx = kouidx + 1
            End If

        Loop

        ' The editable item grid replaces DataGridViewEX1 on screen.
        DataGridViewEX2.Visible = True

        DataGridViewEX1.Visible = False

        ' Columns 0 and 1 are fixed, for the contract number and lending area, so item columns
        ' start at index 2.
        DspGridSet.Org_Grd_Hed(DataGridViewEX2, 0, "契約№",
                           Label30.Size.Height, Label30.Size.Width, "TEXT", "", "000")
        DspGridSet.Org_Grd_Hed(DataGridViewEX2, 1, "貸付面積",
                           Label31.Size.Height, Label31.Size.Width, "TEXT", "", "000")

        DataGridViewEX2.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewEX2.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewEX2.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewEX2.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

        DspGridSet.Org_Grd_Mei(DataGridViewEX2, 0, 1, 0, 25)
        DspGridSet.Org_Grd_Mei(DataGridViewEX2, 1, 1, 0, 25)

        ''--- 項目名
        kouidx = 0
        ' Max_Col stays 0 if no item name is filled.
        Max_Col = 0
        ColIdx = 2

        ' Items fill slots 0, 1, 2 and so on, so the first empty name marks the end. Example with
        ' three items: columns 2, 3 and 4 are added, Set_Idx ends at 2 and Max_Col at 4. At slot 3
        ' the labels 04 to 10 are cleared and their amount boxes disabled.
        Do While kouidx <= 9

            If Koumoku_Nm(kouidx) <> "" Then

                DspGridSet.Org_Grd_Hed(DataGridViewEX2, ColIdx, Koumoku_Nm(kouidx),
            Label32.Size.Height, Label32.Size.Width, "TEXT", "", "000")

                DataGridViewEX2.Columns(ColIdx).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                DataGridViewEX2.Columns(ColIdx).SortMode = DataGridViewColumnSortMode.NotSortable

                DspGridSet.Org_Grd_Mei(DataGridViewEX2, ColIdx, 1, 0, 25)

                ' Slot n is paired with Label_koumoku(n+1) and Text_kingaku(n+1); only boxes that
                ' have an item column are enabled.
                If kouidx = 0 Then
                    Label_koumoku01.Text = Koumoku_Nm(kouidx)
                    Text_kingaku01.Enabled = True
                End If
                If kouidx = 1 Then
                    Label_koumoku02.Text = Koumoku_Nm(kouidx)
                    Text_kingaku02.Enabled = True
                End If
                If kouidx = 2 Then
                    Label_koumoku03.Text = Koumoku_Nm(kouidx)
                    Text_kingaku03.Enabled = True
                End If
                If kouidx = 3 Then
                    Label_koumoku04.Text = Koumoku_Nm(kouidx)
                    Text_kingaku04.Enabled = True
                End If
                If kouidx = 4 Then
                    Label_koumoku05.Text = Koumoku_Nm(kouidx)
                    Text_kingaku05.Enabled = True
                End If
                If kouidx = 5 Then
                    Label_koumoku06.Text = Koumoku_Nm(kouidx)
                    Text_kingaku06.Enabled = True
                End If
                If kouidx = 6 Then
                    Label_koumoku07.Text = Koumoku_Nm(kouidx)
                    Text_kingaku07.Enabled = True
                End If
                If kouidx = 7 Then
                    Label_koumoku08.Text = Koumoku_Nm(kouidx)
                    Text_kingaku08.Enabled = True
                End If
                If kouidx = 8 Then
                    Label_koumoku09.Text = Koumoku_Nm(kouidx)
                    Text_kingaku09.Enabled = True
                End If
                If kouidx = 9 Then
                    Label_koumoku10.Text = Koumoku_Nm(kouidx)
                    Text_kingaku10.Enabled = True
                End If

                ' Set_Idx ends as the last filled slot and Max_Col as the last grid column index;
                ' Delete_Gyo_Proc uses Max_Col.
                Set_Idx = kouidx

                Max_Col = ColIdx

                kouidx = kouidx + 1
                ColIdx = ColIdx + 1
            Else
                ' Each branch clears the labels and disables the amount boxes from the current
                ' slot to the tenth, so nothing is left over from a property that had more items.
                If kouidx = 0 Then
                    Label_koumoku01.Text = ""
                    Label_koumoku02.Text = ""
                    Label_koumoku03.Text = ""
                    Label_koumoku04.Text = ""
                    Label_koumoku05.Text = ""
                    Label_koumoku06.Text = ""
                    Label_koumoku07.Text = ""
                    Label_koumoku08.Text = ""
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku01.Enabled = False
                    Text_kingaku02.Enabled = False
                    Text_kingaku03.Enabled = False
                    Text_kingaku04.Enabled = False
                    Text_kingaku05.Enabled = False
                    Text_kingaku06.Enabled = False
                    Text_kingaku07.Enabled = False
                    Text_kingaku08.Enabled = False
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 1 Then
                    Label_koumoku02.Text = ""
                    Label_koumoku03.Text = ""
                    Label_koumoku04.Text = ""
                    Label_koumoku05.Text = ""
                    Label_koumoku06.Text = ""
                    Label_koumoku07.Text = ""
                    Label_koumoku08.Text = ""
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku02.Enabled = False
                    Text_kingaku03.Enabled = False
                    Text_kingaku04.Enabled = False
                    Text_kingaku05.Enabled = False
                    Text_kingaku06.Enabled = False
                    Text_kingaku07.Enabled = False
                    Text_kingaku08.Enabled = False
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 2 Then
                    Label_koumoku03.Text = ""
                    Label_koumoku04.Text = ""
                    Label_koumoku05.Text = ""
                    Label_koumoku06.Text = ""
                    Label_koumoku07.Text = ""
                    Label_koumoku08.Text = ""
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku03.Enabled = False
                    Text_kingaku04.Enabled = False
                    Text_kingaku05.Enabled = False
                    Text_kingaku06.Enabled = False
                    Text_kingaku07.Enabled = False
                    Text_kingaku08.Enabled = False
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 3 Then
                    Label_koumoku04.Text = ""
                    Label_koumoku05.Text = ""
                    Label_koumoku06.Text = ""
                    Label_koumoku07.Text = ""
                    Label_koumoku08.Text = ""
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku04.Enabled = False
                    Text_kingaku05.Enabled = False
                    Text_kingaku06.Enabled = False
                    Text_kingaku07.Enabled = False
                    Text_kingaku08.Enabled = False
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 4 Then
                    Label_koumoku05.Text = ""
                    Label_koumoku06.Text = ""
                    Label_koumoku07.Text = ""
                    Label_koumoku08.Text = ""
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku05.Enabled = False
                    Text_kingaku06.Enabled = False
                    Text_kingaku07.Enabled = False
                    Text_kingaku08.Enabled = False
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 5 Then
                    Label_koumoku06.Text = ""
                    Label_koumoku07.Text = ""
                    Label_koumoku08.Text = ""
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku06.Enabled = False
                    Text_kingaku07.Enabled = False
                    Text_kingaku08.Enabled = False
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 6 Then
                    Label_koumoku07.Text = ""
                    Label_koumoku08.Text = ""
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku07.Enabled = False
                    Text_kingaku08.Enabled = False
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 7 Then
                    Label_koumoku08.Text = ""
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku08.Enabled = False
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 8 Then
                    Label_koumoku09.Text = ""
                    Label_koumoku10.Text = ""
                    Text_kingaku09.Enabled = False
                    Text_kingaku10.Enabled = False
                End If
                If kouidx = 9 Then
                    Label_koumoku10.Text = ""
                    Text_kingaku10.Enabled = False
                End If

                ' Adding 10 pushes kouidx past 9 and ends the loop. When all ten slots are filled,
                ' the loop ends at 10 and nothing is cleared.
                kouidx = kouidx + 10
            End If
        Loop

        DspGridSet.Org_Grd_Hed_IroFont(DataGridViewEX2, Color.Azure, Color.Black, "ＭＳ ゴシック", 11, FontStyle.Bold)

        ' The grid is set up for in-place editing, but users cannot add rows themselves; rows are
        ' added and removed by code such as Delete_Gyo_Proc.
        DataGridViewEX2.AllowUserToDeleteRows = True

        DataGridViewEX2.RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        DataGridViewEX2.AlternatingRowsDefaultCellStyle.BackColor = Color.White

        DataGridViewEX2.RowHeadersVisible = False

        DataGridViewEX2.ReadOnly = False
        DataGridViewEX2.AllowUserToAddRows = False
        DataGridViewEX2.TabStop = False

        ' "ON" is set only on this path, after the columns and styles are complete.
        DGV_EX2_Midasi_Sw = "ON"

    End Sub
End Class
