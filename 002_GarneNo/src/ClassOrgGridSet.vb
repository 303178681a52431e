' Configures a Windows Forms DataGridView that is passed in as a late-bound Object, one column at
' a time. Org_Grd_Hed adds a column of the requested kind at index Set_Rows and sets its header.
' Org_Grd_Mei then sets that same column's editability and alignment and applies grid-wide row
' styling, so it must run after Org_Grd_Hed for the same index. Org_Grd_Hed_IroFont can recolour
' the headers afterwards. Each function catches every exception and returns "True" or "False". The
' nested progress-bar column and cell types draw an Integer cell value as a bar with a percentage
' label, and the column pushes range changes to its template and to every existing row.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles


''' <summary>
''' Holds no state of its own, so one instance can configure any number of grids; every function
''' acts only on the objNM it receives.
''' </summary>
Public Class ClassOrgGridSet

    '----------------------------------------------------------------------
    '    機能：　 グリッドのヘッダ設定用関数
    '    引数：   objNM:グリッド名
    '             set_rows:設定行
    '             set_midnm:HEADER中項目名
    '             僅か　COMMON
    '                   HED_TAKASA    = 38 'ヘッダー行の高さ
    '             YOKO_HABA     = 128 'ヘッダー行の横幅
    '             STYLE         = "CHEK" '項目属性
    '    戻り値： True:成功   False:失敗
    '--------------------------------------------------------------------------
    '　TEXT:      Windows.Forms.DataGridViewTextBoxColumn()      テキスト     ○
    '   CHEK:      Windows.Forms.DataGridViewCheckBoxColumn()     チェックボックス
    '   BUTT:      Windows.Forms.DataGridViewButtonColumn()       ボタン
    '   IMAG:      Windows.Forms.DataGridViewImageColumn()        イメージ
    '   COMB:      Windows.Forms.DataGridViewComboBoxColumn()     コンボボックス
    '   AOUT:      DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn() オートコンプリート
    '   LINK:      Windows.Forms.DataGridViewLinkColumn()         ハイパーリンク
    '   ※PROG:    ClassOrgGridSet.DataGridViewProgressBarColumn()        プログレスバー
    '   CALN:      CalendarColumn()             カレンダー
    '   MASK:      DataGridViewMaskedTextBoxColumn()      マスクテキスト
    '   GRAP:      DataGridViewBarGraphColumn()      グラフセル
    '----------------------------------------------------------------------
    Public Function Org_Grd_Hed(ByVal objNM As Object, ByVal Set_Rows As Integer, ByVal Set_MidNm As String, ByVal Hed_Takasa As Integer, ByVal Yoko_Haba As Integer, ByVal STYLE As String, Optional ByVal DB_ComNm As String = "", Optional ByVal MaskFormat As String = "000") As String


        ' Every column kind is created on each call, but at most one of them is added to the grid,
        ' and the rest are simply dropped.
        Dim tax As New Windows.Forms.DataGridViewTextBoxColumn           'グリッドヘッダー（設定行数分作成）テキスト型
        Dim chk As New Windows.Forms.DataGridViewCheckBoxColumn          'グリッドヘッダー（設定行数分作成）チェック型
        Dim com As New Windows.Forms.DataGridViewComboBoxColumn          'コンボボックス
        Dim but As New Windows.Forms.DataGridViewButtonColumn            'ボタン
        Dim Img As New Windows.Forms.DataGridViewImageColumn            'イメージ列
        Dim Aut As New DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn 'AutoComp
        Dim Pro As New ClassOrgGridSet.DataGridViewProgressBarColumn '' ProGress;
        Dim Lnk As New Windows.Forms.DataGridViewLinkColumn '' LINK列    
        Dim S_CalenderCol As New CalendarColumn         '////////////// カレンダーカラム //////////////
        Dim S_Mask As New DataGridViewMaskedTextBoxColumn 'Maskテキスト
        '##   2017/12/05 グラフセル　ADD START　  ###############################
        Dim S_Grap As New DataGridViewBarGraphColumn 'GRAP
        '##   2017/12/05 グラフセル　ADD END　  ###############################

        Dim Value1 As String
        ' Any failure, such as objNM lacking a member or Set_Rows being out of range, is caught
        ' and turned into "False", but changes made before the failing line stay on the grid.
        Try

            ' STYLE matches only in all-upper, all-lower or capitalised spelling; "tExt" or an
            ' unknown code adds no column here.
            If STYLE = "TEXT" Or STYLE = "text" Or STYLE = "Text" Then
                objNM.Columns.ADD(tax)
            End If
            If STYLE = "CHEK" Or STYLE = "chek" Or STYLE = "Chek" Then
                objNM.Columns.ADD(chk)
            End If
            If STYLE = "BUTT" Or STYLE = "butt" Or STYLE = "Butt" Then
                objNM.Columns.ADD(but)
            End If
            If STYLE = "IMAG" Or STYLE = "imag" Or STYLE = "Imag" Then
                objNM.Columns.ADD(Img)
            End If
            If STYLE = "COMB" Or STYLE = "comb" Or STYLE = "Comb" Then
                objNM.Columns.ADD(com)
            End If
            If STYLE = "AOUT" Or STYLE = "Aout" Or STYLE = "aout" Then
                objNM.Columns.ADD(Aut)
            End If
            If STYLE = "PROG" Or STYLE = "Prog" Or STYLE = "prog" Then '//////////
                objNM.Columns.ADD(Pro)
            End If
            If STYLE = "LINK" Or STYLE = "Link" Or STYLE = "link" Then
                objNM.Columns.ADD(Lnk)
            End If
            If STYLE = "CALN" Or STYLE = "Caln" Or STYLE = "caln" Then
                objNM.Columns.ADD(S_CalenderCol)
            End If
            If STYLE = "MASK" Or STYLE = "Mask" Or STYLE = "mask" Then
                objNM.Columns.ADD(S_Mask)
            End If
            '##   2017/12/05 グラフセル　ADD START　  ###############################
            If STYLE = "GRAP" Or STYLE = "Grap" Or STYLE = "grap" Then
                objNM.Columns.ADD(S_Grap)
            End If
            '##   2017/12/05 グラフセル　ADD END　  ###############################

            objNM.ColumnCount = Set_Rows + 1

            objNM.BorderStyle = BorderStyle.Fixed3D
            objNM.CellBorderStyle = DataGridViewCellBorderStyle.Sunken
            objNM.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Sunken
            ' Header text and column name both come from Set_MidNm unless DB_ComNm overrides the
            ' name just below.
            objNM.Columns(Set_Rows).HeaderText = Set_MidNm
            objNM.Columns(Set_Rows).Name = Set_MidNm


            ' An empty DB_ComNm leaves the column unbound; a non-empty one becomes both the column
            ' name and the DataPropertyName, so a bound data source fills this column from the
            ' field of that name.
            If DB_ComNm <> "" Then
                objNM.Columns(Set_Rows).Name = DB_ComNm
                objNM.Columns(Set_Rows).DataPropertyName = DB_ComNm
            End If
            objNM.ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
            ' Header colour and font are fixed here on every call, so Org_Grd_Hed_IroFont must run
            ' after the last Org_Grd_Hed call, or its header font is overwritten.
            objNM.ColumnHeadersDefaultCellStyle.Font = New Font("ＭＳ ゴシック", 11, FontStyle.Bold)

            ' The header height is only honoured while resizing is enabled, so the mode is
            ' switched on, the height is assigned, and then the mode is switched off to lock the
            ' height against user dragging.
            objNM.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            objNM.ColumnHeadersHeight = Hed_Takasa
            objNM.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            objNM.Columns(Set_Rows).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Link styling is applied to the column object after it is already in the grid, which
            ' still affects that column.
            If STYLE = "LINK" Or STYLE = "Link" Or STYLE = "link" Then
                Lnk.LinkBehavior = LinkBehavior.HoverUnderline
                Lnk.TrackVisitedState = True
            End If
            ' The mask is set only for MASK columns; the default MaskFormat "000" accepts exactly
            ' three required digits.
            If STYLE = "MASK" Or STYLE = "Mask" Or STYLE = "mask" Then
                S_Mask.Mask = MaskFormat
            End If

            ' Row headers are hidden on every call, whatever the column kind.
            objNM.RowHeadersVisible = False                              '行ヘッダは表示しない

            objNM.ColumnHeadersVisible = True
            objNM.Columns(Set_Rows).Width = Yoko_Haba

            ' Value1 is a String, so True is stored as "True"; callers get the text "True" or
            ' "False", not a Boolean.
            Value1 = True

        Catch ex As Exception
            Value1 = False

        End Try

        Return Value1

    End Function

    '----------------------------------------------------------------------
    '    機能：　 グリッドの明細行設定
    '    引数：   objNM:グリッド名
    '    戻り値： True:成功   False:失敗
    '----------------------------------------------------------------------
    Public Function Org_Grd_Mei(ByVal objNM As Object, ByVal Set_Rows As Integer, ByVal IO_kbn As Integer, ByVal Dsp_Iti As Integer, ByVal Mei_Takasa As Integer) As String

        Dim Value1 As String

        ' Must follow Org_Grd_Hed for the same Set_Rows, since every column setting here indexes
        ' Columns(Set_Rows).
        Try
            '///////////////////////////////////// 明細設定ReadOnly
            If IO_kbn = 0 Then '入力不可
                ' IO_kbn 0 makes the column read-only, 9 hides it and also makes it read-only, and
                ' any other value makes it editable.
                objNM.Columns(Set_Rows).ReadOnly = True
            Else
                If IO_kbn = 9 Then  '非表示
                    objNM.Columns(Set_Rows).Visible = False
                    objNM.Columns(Set_Rows).ReadOnly = True
                Else
                    objNM.Columns(Set_Rows).ReadOnly = False
                End If
            End If
            ' Dsp_Iti 0 right-aligns, 1 centres and 2 left-aligns the cells; any other value
            ' leaves the column's existing alignment untouched.
            If Dsp_Iti = 0 Then '表示位置　右寄せ 
                objNM.Columns(Set_Rows).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If

            If Dsp_Iti = 1 Then '表示位置　中央寄せ 
                objNM.Columns(Set_Rows).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If

            If Dsp_Iti = 2 Then '表示位置　左寄せ
                objNM.Columns(Set_Rows).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End If

            ' From here on the settings are grid-wide, so calling this once per column simply
            ' reapplies them each time.
            objNM.Font = New Font("ＭＳ ゴシック", 11, FontStyle.Bold)
            objNM.ForeColor = Color.Navy
            objNM.AllowUserToAddRows = False     '新規行表示しない   
            ' RowTemplate height applies to rows created after this line; rows that already exist
            ' keep their height.
            objNM.RowTemplate.Height = Mei_Takasa '行高

            objNM.AllowUserToResizeColumns = False
            objNM.AllowUserToResizeRows = False
            objNM.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSkyBlue
            objNM.BackColor = Color.WhiteSmoke
            objNM.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            objNM.MultiSelect = False   '複数選択不可

            objNM.AllowUserToResizeColumns = False
            objNM.AllowUserToResizeRows = False
            ' Empties the grid of rows. Because AllowUserToAddRows was switched off above, there
            ' is no new-row placeholder, so RowCount 1 gives exactly one row and RemoveAt(0)
            ' leaves zero. Swapping that order would remove a different row. On a data-bound grid,
            ' setting RowCount throws, and the result is "False".
            objNM.RowCount = 1
            objNM.Rows.RemoveAt(0) '最初の行を削除
            Value1 = True

        Catch ex As Exception
            Value1 = False
        End Try

        Return Value1

    End Function

    '----------------------------------------------------------------------
    '    機能：　 グリッドのヘッダー色、フォント、フォントサイズ、スタイル設定
    '    引数：   objNM:グリッド名 'DataGridView1
    '    　　　　 HedCol:ヘッダー色 'Color.LightYellow
    '        　　 FontCol:文字色 'Color.Red
    '        　　 SetFont:フォント 'Times New Roman
    '          　　SetFontSiz:フォントサイズ　'９
    '          　　SetFontstyle:フォントスタイル 'FontStyle.Bold + FontStyle.Italic + FontStyle.Underline
    '    戻り値： 成功　文字列"True"
    '            失敗　文字列"False"
    '----------------------------------------------------------------------

    Public Function Org_Grd_Hed_IroFont(ByVal objNM As Object, ByVal HedCol As System.Drawing.Color, ByVal FontCol As System.Drawing.Color, ByVal SetFont As String, ByVal SetFontSiz As Integer, ByVal SetFontstyle As System.Drawing.FontStyle) As String

        Dim Value1 As String

        Try
            '///////////////////////////////////// ヘッダー色、文字色、フォント設定  //////////////////////////////
            objNM.EnableHeadersVisualStyles = False
            ' The header back colour only shows because EnableHeadersVisualStyles was switched off
            ' just above; with visual styles on, the theme paints the header instead.
            objNM.ColumnHeadersDefaultCellStyle.BackColor = HedCol
            objNM.ColumnHeadersDefaultCellStyle.ForeColor = FontCol
            ' A font size of zero or less makes the Font constructor throw, which is caught and
            ' returned as "False".
            objNM.ColumnHeadersDefaultCellStyle.Font = New Font(SetFont, SetFontSiz, SetFontstyle)

            Value1 = True

        Catch ex As Exception
            Value1 = False

        End Try

        Return Value1

    End Function

    '#################################  定型　プログレスバー列  #################################
    Public Class DataGridViewProgressBarColumn : Inherits DataGridViewTextBoxColumn
        '/////////////////////////////////////////////////////////////////////
        '/////////////////////////////////////////////////////////////////////
        '/////////////////////////////////////////////////////////////////////
        '/////////////////////////////////////////////////////////////////////
        '/////////////////////////////////////////////////////////////////////
        '/////////////////////////////////////////////////////////////////////
        '/////////////////////////////////////////////////////////////////////

        Public Sub New()
            ' Cells for new rows are cloned from this template, so every cell in the column is a
            ' progress-bar cell carrying the template's range.
            CellTemplate = New ClassOrgGridSet.DataGridViewProgressBarCell
        End Sub

        Public Overrides Property CellTemplate As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As DataGridViewCell)
                ' Rejects any other cell type, so the inherited text-box column can never be given
                ' a plain text cell template.
                If Not TypeOf value Is ClassOrgGridSet.DataGridViewProgressBarCell Then
                    Throw New InvalidCastException("DataGridViewProgressBarCellオブジェクトを指定してください。")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property

        ''' <summary>
        ''' The getter reads the range from the template. The setter writes it to the template and
        ''' then to this column's cell in every existing row, so old and new rows share one range.
        ''' </summary>
        Public Property Maximum As Integer
            Get
                Return DirectCast(Me.CellTemplate, ClassOrgGridSet.DataGridViewProgressBarCell).Maximum
            End Get
            Set(ByVal value As Integer)
                ' An unchanged value returns early and skips the row loop.
                If Me.Maximum = value Then
                    Return
                End If
                DirectCast(Me.CellTemplate, ClassOrgGridSet.DataGridViewProgressBarCell).Maximum = value

                ' When the column is not yet in a grid, only the template changes; rows created
                ' later clone it.
                If Me.DataGridView Is Nothing Then
                    Return
                End If
                Dim rowCount As Integer = Me.DataGridView.RowCount
                Dim rowIndex As Integer = 0
                While rowIndex < rowCount
                    ' SharedRow fetches the row without unsharing it. Writing to a shared row's
                    ' cell changes every row sharing it, which is harmless here because each row
                    ' receives the same value.
                    Dim dataGridViewRow As DataGridViewRow = Me.DataGridView.Rows.SharedRow(rowIndex)
                    DirectCast(dataGridViewRow.Cells(Me.Index), ClassOrgGridSet.DataGridViewProgressBarCell).Maximum = value
                    rowIndex = rowIndex + 1
                End While
            End Set
        End Property

        ''' <summary>
        ''' Mirrors Maximum for the lower bound, using the same template-then-rows update.
        ''' </summary>
        Public Property Mimimum As Integer
            Get
                Return DirectCast(Me.CellTemplate, ClassOrgGridSet.DataGridViewProgressBarCell).Mimimum
            End Get
            Set(ByVal value As Integer)
                If Me.Mimimum = value Then
                    Return
                End If
                DirectCast(Me.CellTemplate, ClassOrgGridSet.DataGridViewProgressBarCell).Mimimum = value

                If Me.DataGridView Is Nothing Then
                    Return
                End If
                Dim rowCount As Integer = Me.DataGridView.RowCount
                Dim rowIndex As Integer = 0
                While rowIndex < rowCount
                    Dim dataGridViewRow As DataGridViewRow = Me.DataGridView.Rows.SharedRow(rowIndex)
                    DirectCast(dataGridViewRow.Cells(Me.Index), ClassOrgGridSet.DataGridViewProgressBarCell).Mimimum = value
                    rowIndex = rowIndex + 1

                End While
            End Set
        End Property


    End Class

    ''' <summary>
    ''' Paints an Integer value as a horizontal bar filled in proportion to where it lies between
    ''' Mimimum and Maximum, with the rounded percentage drawn over it.
    ''' </summary>
    Public Class DataGridViewProgressBarCell : Inherits DataGridViewTextBoxCell
        '//////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////
        Private maximumValue As Integer = 100
        ''' <summary>
        ''' The defaults of 0 to 100 make the drawn percentage equal to the value itself.
        ''' </summary>
        Private mimimumValue As Integer = 0

        Public Sub New()

        End Sub

        Public Property Maximum As Integer
            Get
                Return Me.maximumValue
            End Get
            Set(ByVal value As Integer)
                Me.maximumValue = value
            End Set
        End Property

        Public Property Mimimum As Integer
            Get
                Return Me.mimimumValue
            End Get
            Set(ByVal value As Integer)
                Me.mimimumValue = value
            End Set
        End Property

        ''' <summary>
        ''' Declares Integer as the value type; Paint draws only Integer values as progress.
        ''' </summary>
        Public Overrides ReadOnly Property ValueType As Type
            Get
                Return GetType(Integer)
            End Get
        End Property

        ''' <summary>
        ''' Rows added through the grid start at 0, which with the default range draws as an empty
        ''' bar and "0%".
        ''' </summary>
        Public Overrides ReadOnly Property DefaultNewRowValue As Object
            Get
                Return 0
            End Get
        End Property


        ''' <summary>
        ''' Copies the range onto the clone, so cells created from a column template whose range was
        ''' changed keep that range instead of the field defaults.
        ''' </summary>
        Public Overrides Function Clone() As Object
            Dim dataGridViewCell As DataGridViewProgressBarCell = DirectCast(MyBase.Clone(), DataGridViewProgressBarCell)
            dataGridViewCell.Maximum = Me.Maximum
            dataGridViewCell.Mimimum = Me.Mimimum
            Return dataGridViewCell
        End Function

        ''' <summary>
        ''' 描画
        ''' </summary>
        ''' <param name="graphics">描画対象の Graphics</param>
        ''' <param name="clipBounds">クリッピング矩形</param>
        ''' <param name="cellBounds">セルの境界を表す Rectangle</param>
        ''' <param name="rowIndex">セルの行のインデックス</param>
        ''' <param name="cellState">セルの状態</param>
        ''' <param name="value">描画する値</param>
        ''' <param name="formattedValue">描画する書式設定された値</param>
        ''' <param name="errorText">セルに関連付けるエラー メッセージ</param>
        ''' <param name="cellStyle">描画する書式とスタイルの情報</param>
        ''' <param name="advancedBorderStyle">描画するセルの境界線のスタイル。</param>
        ''' <param name="paintParts">セルを構成するどの部分を描画するか。0個以上のビット フラグの組み合わせ</param>
        Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
            '背景のブラシの色
            Dim backgroundColor As Color

            '表示する値のチェックと補正
            Dim checkedValue As Integer = 0
            ' Anything that is not an Integer (Nothing, a string, a Long) is drawn as 0, and the
            ' value is then clamped into the range. For example, with range 20..120 a value of 70
            ' gives (70-20)/(120-20) = 0.5, a value of 150 clamps to 120 and gives 1.0, and "70"
            ' as text gives 20 and 0.0.
            If TypeOf value Is Integer Then checkedValue = CType(value, Integer)
            If checkedValue < Me.mimimumValue Then checkedValue = Me.mimimumValue
            If checkedValue > Me.maximumValue Then checkedValue = Me.maximumValue

            'プログレスバーの表示パーセントを計算
            Dim percent As Double = CType(checkedValue - Me.mimimumValue, Double) / CType(Me.maximumValue - Me.mimimumValue, Double)

            '境界線
            If (paintParts And DataGridViewPaintParts.Border) = DataGridViewPaintParts.Border Then
                Me.PaintBorder(graphics, clipBounds, cellBounds, cellStyle, advancedBorderStyle)
            End If

            '境界線の幅
            Dim adjustBounds As Rectangle = Me.BorderWidths(advancedBorderStyle)

            ' Inner area: the origin is moved past the left and top border widths, and the size is
            ' reduced by the right and bottom widths.
            Dim spaceBounds As New Rectangle(cellBounds.Left + adjustBounds.Left, cellBounds.Top + adjustBounds.Top,
                cellBounds.Width - adjustBounds.Right, cellBounds.Height - adjustBounds.Bottom)


            '選択されているか調べる
            Dim mIsSelected As Boolean = (cellState And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected

            '選択されている時の背景色
            If mIsSelected AndAlso (paintParts And DataGridViewPaintParts.SelectionBackground) = DataGridViewPaintParts.SelectionBackground Then
                ' The selection colour is used only when the cell is selected and the selection
                ' background is among the parts to paint.
                backgroundColor = cellStyle.SelectionBackColor
            Else
                backgroundColor = cellStyle.BackColor
            End If

            '背景
            If (paintParts And DataGridViewPaintParts.Background) = DataGridViewPaintParts.Background Then
                'いったん背景を単色で塗りつぶす
                Using backgroundBrush As New SolidBrush(backgroundColor)
                    ' Fills the whole inner area first, so nothing from an earlier paint shows
                    ' through around the bar.
                    graphics.FillRectangle(backgroundBrush, spaceBounds)
                End Using
            End If

            'セルの表示域の調整
            spaceBounds.Offset(cellStyle.Padding.Left, cellStyle.Padding.Top)
            ' Padding is applied after the background fill, so the padded margin keeps the
            ' background colour while the bar and text sit inside it.
            spaceBounds.Width -= cellStyle.Padding.Horizontal
            spaceBounds.Height -= cellStyle.Padding.Vertical

            'プログレスバーの表示
            If (paintParts And DataGridViewPaintParts.ContentForeground) = DataGridViewPaintParts.ContentForeground Then
                'バーの表示域を作った上でその幅を上記のパーセントに縮める
                Dim spaceBounds2 As Rectangle
                ' The renderer is supported only when visual styles are enabled; otherwise a plain
                ' white box with a blue fill is drawn by hand.
                If ProgressBarRenderer.IsSupported Then
                    '見た目がきれいで最近の感じのプログレスバー
                    'プログレスバーを描画
                    ProgressBarRenderer.DrawHorizontalBar(graphics, spaceBounds)
                    'スペースを作った上でその幅をパーセント分縮める
                    spaceBounds2 = New Rectangle(spaceBounds.Left + 3, spaceBounds.Top + 3, spaceBounds.Width - 4, spaceBounds.Height - 6)
                    ' The chunk area is inset 3 pixels from the left and top, trimmed by 4 in
                    ' width and 6 in height, and then scaled. For example, a 104-pixel space gives
                    ' 100, and at 0.5 the chunks span 50 pixels.
                    spaceBounds2.Width = CType(Math.Round(CType(spaceBounds2.Width * percent, Double)), Integer)
                    ProgressBarRenderer.DrawHorizontalChunks(graphics, spaceBounds2)
                Else
                    '古くさい、昔ながらのものを直接描画する
                    graphics.FillRectangle(Brushes.White, spaceBounds)
                    graphics.DrawRectangle(Pens.Black, spaceBounds)
                    Dim spaceBounds3 As New Rectangle(spaceBounds.Left + 1, spaceBounds.Top + 1, spaceBounds.Width - 1, spaceBounds.Height - 1)
                    ' The classic bar fills an area inset by 1 pixel; for example, a 101-pixel
                    ' space gives 100, which at 0.25 fills 25 pixels in blue.
                    spaceBounds3.Width = CType(Math.Round(CType(spaceBounds3.Width * percent, Double)), Integer)
                    graphics.FillRectangle(Brushes.Blue, spaceBounds3)
                End If

            End If

            'フォーカス表示
            If Me.DataGridView.CurrentCellAddress.X = Me.ColumnIndex AndAlso Me.DataGridView.CurrentCellAddress.Y = Me.RowIndex AndAlso (paintParts And DataGridViewPaintParts.Focus) = DataGridViewPaintParts.Focus AndAlso Me.DataGridView.Focused Then
                ' A focus rectangle, inset 3 pixels, is drawn only when this cell is the grid's
                ' current cell and the grid itself has focus.
                Dim spaceBounds4 As Rectangle = spaceBounds
                spaceBounds4.Inflate(-3, -3)
                ControlPaint.DrawFocusRectangle(graphics, spaceBounds4)
            End If

            'パーセンテージの文字表示
            If (paintParts And DataGridViewPaintParts.ContentForeground) = DataGridViewPaintParts.ContentForeground Then
                ' Math.Round uses round-half-to-even, so a fraction of 0.125 shows as "12%" rather
                ' than "13%". The text is centred over the bar in the cell's ForeColor, 2 pixels
                ' in from the edges.
                Dim contentValue As String = String.Format("{0}%", Math.Round(percent * CType(100, Double)))
                Dim flag As TextFormatFlags = (TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Dim foreColor As Color = cellStyle.ForeColor
                spaceBounds.Inflate(-2, -2)
                TextRenderer.DrawText(graphics, contentValue, cellStyle.Font, spaceBounds, foreColor, flag)
            End If

            'エラー表示
            If (paintParts And DataGridViewPaintParts.ErrorIcon) = DataGridViewPaintParts.ErrorIcon AndAlso Me.DataGridView.ShowCellErrors AndAlso Not String.IsNullOrEmpty(errorText) Then
                ' The error icon bounds come back relative to the cell, so they are shifted by the
                ' cell's position before the icon is painted.
                Dim iconRectangle As Rectangle = MyBase.GetErrorIconBounds(graphics, cellStyle, rowIndex)
                iconRectangle.Offset(cellBounds.X, cellBounds.Y)
                MyBase.PaintErrorIcon(graphics, iconRectangle, cellBounds, errorText)
            End If
        End Sub
    End Class


End Class
