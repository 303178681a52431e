Imports System.Windows.Forms

'----------------------------------------------------------------------
'    Org_Grd_Hed が生成するグリッド列（CALN・MASK・GRAP・AOUT）
'----------------------------------------------------------------------
''' <summary>カレンダーカラム</summary>
Public Class CalendarColumn : Inherits DataGridViewTextBoxColumn
End Class

''' <summary>マスクテキストカラム</summary>
Public Class DataGridViewMaskedTextBoxColumn : Inherits DataGridViewTextBoxColumn
    ''' <summary>
    ''' Only the mask text is added to the text-box column it inherits from. It starts as an empty
    ''' string rather than Nothing, so reading it before it is set gives "".
    ''' </summary>
    Public Property Mask As String = ""
End Class

''' <summary>グラフセルカラム</summary>
Public Class DataGridViewBarGraphColumn : Inherits DataGridViewTextBoxColumn
End Class

Namespace DataGridViewAutoFilter
    ''' <summary>オートフィルターカラム</summary>
    Public Class DataGridViewAutoFilterTextBoxColumn : Inherits DataGridViewTextBoxColumn
    End Class
End Namespace
