''' <summary>
''' Builds display text for the current date, time, weekday and user, converts a date to its kanji
''' weekday name, and checks year/month/day input. The constructor reads the user name from the ini
''' settings once, and every later call to DspDateTimeFuc reuses it.
''' </summary>
Public Class ClassDspDateTime
    Private UZER_NM As String

    ''' <summary>
    ''' Appending "" turns a Nothing result from ComminiRard into an empty string, so a missing user
    ''' name still produces display text.
    ''' </summary>
    Public Sub New()
        Dim IniFile As New ClassIni

        '使用者識別
        UZER_NM = IniFile.ComminiRard("UzrName") & ""

    End Sub

    Public Function DspDateTimeFuc() As String

        Dim YOUBI As String = ""
        Dim RetMsg As String

        Dim I_HIDUKE As String
        Dim I_JIKAN As String
        Dim NOW_YMD As Date = Date.Now

        ' Each part is zero-padded, so hour 9, minute 5 and second 0 format as 09時05分00秒.
        I_JIKAN = Format(NOW_YMD.Hour, "00") & "時" _
                 & Format(NOW_YMD.Minute, "00") & "分" _
                 & Format(NOW_YMD.Second, "00") & "秒"

        I_HIDUKE = Format(NOW_YMD.Year, "0000") & "年" _
                 & Format(NOW_YMD.Month, "00") & "月" _
                 & Format(NOW_YMD.Day, "00") & "日"

        ' Each test is an equality check written as Not (a <> b). Exactly one of the seven
        ' weekdays matches, which leaves YOUBI set to the name in parentheses.
        If Not (DayOfWeek.Sunday <> NOW_YMD.DayOfWeek) Then
            YOUBI = "(日曜日)"
        End If
        If Not (DayOfWeek.Monday <> NOW_YMD.DayOfWeek) Then
            YOUBI = "(月曜日)"
        End If
        If Not (DayOfWeek.Tuesday <> NOW_YMD.DayOfWeek) Then
            YOUBI = "(火曜日)"
        End If
        If Not (DayOfWeek.Wednesday <> NOW_YMD.DayOfWeek) Then
            YOUBI = "(水曜日)"
        End If
        If Not (DayOfWeek.Thursday <> NOW_YMD.DayOfWeek) Then
            YOUBI = "(木曜日)"
        End If
        If Not (DayOfWeek.Friday <> NOW_YMD.DayOfWeek) Then
            YOUBI = "(金曜日)"
        End If
        If Not (DayOfWeek.Saturday <> NOW_YMD.DayOfWeek) Then
            YOUBI = "(土曜日)"
        End If

        ' The layout is date, space, weekday, space, time, then an ideographic full-width space
        ' (U+3000) before the user name.
        RetMsg = I_HIDUKE & " " & YOUBI & " " _
               & I_JIKAN & ChrW(&H3000) & UZER_NM

        Return RetMsg
    End Function

    ''' <summary>
    ''' Uses the same weekday mapping without parentheses. The catch returns "日付誤り" in place of a
    ''' name.
    ''' </summary>
    Public Function KanjiYoubiSetFuc(ByVal dt As Date) As String
        Dim YOUBI As String = ""

        Try
            If Not (DayOfWeek.Sunday <> dt.DayOfWeek) Then
                YOUBI = "日曜日"
            End If
            If Not (DayOfWeek.Monday <> dt.DayOfWeek) Then
                YOUBI = "月曜日"
            End If
            If Not (DayOfWeek.Tuesday <> dt.DayOfWeek) Then
                YOUBI = "火曜日"
            End If
            If Not (DayOfWeek.Wednesday <> dt.DayOfWeek) Then
                YOUBI = "水曜日"
            End If
            If Not (DayOfWeek.Thursday <> dt.DayOfWeek) Then
                YOUBI = "木曜日"
            End If
            If Not (DayOfWeek.Friday <> dt.DayOfWeek) Then
                YOUBI = "金曜日"
            End If
            If Not (DayOfWeek.Saturday <> dt.DayOfWeek) Then
                YOUBI = "土曜日"
            End If
        Catch ex As Exception
            YOUBI = "日付誤り"

        End Try

        Return YOUBI
    End Function

    ''' <summary>
    ''' The return type is String, so True and False reach the caller as the strings "True" and
    ''' "False".
    ''' </summary>
    Public Function yymmddChkFuc(ByVal yy As String, ByVal mm As String, ByVal dd As String, ByVal DspMsg As String) As String
        Dim pdt As DateTime
        Dim pstr As String
        Dim Msg As New ClassMsgBox

        ' 月指定ありで、日指定なしの場合は、1日をセット
        If mm <> "" And dd = "" Then
            dd = "01"
        End If

        ' The parts are joined with slashes and parsed in the current culture. A month of 13, or
        ' month 02 with day 30, makes Date.Parse throw, and so does an empty month with a given
        ' day, which gives a string like "yy//dd".
        pstr = yy & "/" & mm & "/" & dd
        Try
            pdt = Date.Parse(pstr)
        Catch ex As Exception
            GoTo LE_Exit
        End Try
        Return True

LE_Exit:
        ' Passing "N" suppresses the SYS032 message; any other value shows it before returning
        ' False.
        If Not DspMsg = "N" Then
            Msg.MsgBoxSetFunc("SYS032", "")
        End If
        Return False

    End Function
End Class
