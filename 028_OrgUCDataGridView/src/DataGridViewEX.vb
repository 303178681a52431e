' 画面デザイナーが使うグリッド（一覧・ガイド用）。フォームは DataGridView のメンバーとイベントだけを使う。
Namespace OrgUCDataGridViewEX
    ''' <summary>
    ''' Inherits everything from DataGridView and adds nothing; DataGridViewEXA below is built the
    ''' same way.
    ''' </summary>
    Public Class DataGridViewEX
        Inherits DataGridView
    End Class
End Namespace

Namespace OrgUCDataGridViewEXA
    Public Class DataGridViewEXA
        Inherits DataGridView
    End Class
End Namespace
