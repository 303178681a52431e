' Appends a three-line error entry to SystemErrLog.txt in the directory held by ClassItem.CrntDir.
' The entry records a timestamp, the program, the failing routine and the message.
Imports System.IO

Public Class ClassErrRog

    Public Function ErrLogTextOut(ByVal PgItem As String, _
                                  ByVal itemNM As String, _
                                  ByVal ErrNM As String) As String


        Dim timeStampTxt As String
        Dim sectionStr As String
        Dim sysDate As Date = Date.Now
        Dim logFileNM As String

        logFileNM = "SystemErrLog.txt"

        sectionStr = ClassItem.CrntDir & "\" & logFileNM

        ' FileMode.Append creates the file if it is missing and writes at its end, encoding the
        ' text as Shift-JIS.
        Dim dLg As New System.IO.StreamWriter( _
            New System.IO.FileStream(sectionStr, FileMode.Append), _
            System.Text.Encoding.GetEncoding("Shift-JIS"))

        dLg.WriteLine("-------エラーログの開始 " & sysDate & " --------------------------------------------")
        dLg.WriteLine("実行プログラム：" & PgItem & " エラー発生クラス：" & itemNM)
        dLg.WriteLine("エラー内容：" & ErrNM)

        dLg.Close()
        ' Returns True, which the String return type turns into "True".
        Return True

    End Function

End Class
