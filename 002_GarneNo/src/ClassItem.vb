''' <summary>
''' Shared settings: the working directory captured at first use, the INI file name, and the
''' caller's program name and id used to label error logs.
''' </summary>
Public Class ClassItem

    '-------------------------------------------------------
    '共通変数定義
    '-------------------------------------------------------
    Public Shared CrntDir As String = My.Computer.FileSystem.CurrentDirectory
    Public Shared Ini_NM As String = "COMMON.INI"
    '-------------------------------------------------------
    '呼び出し元引数定義（mainメニュー参照）
    '-------------------------------------------------------
    Public Shared PgNM As String
    Public Shared PgId As String

End Class
