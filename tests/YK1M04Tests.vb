''' <summary>YK1M04 入金口座情報設定: register (1), change (3), delete (9) an account, the F9 guide, the refusals.</summary>
<Collection("UI")>
Public Class YK1M04Tests
    ''' <summary>
    ''' The form that Open sets; every helper and assertion below reads it, so each test calls Open
    ''' first.
    ''' </summary>
    Private F As Form

    ' Fresh database with the given fixture rows, YK1M04 started as the menu starts it.
    Private Sub Open(ParamArray Fixtures() As String)
        ' The fixtures run after NewDb and before the program starts, so YK1M04 sees them from its
        ' first query; Open() with none leaves 入金口座情報 empty.
        Env.NewDb()
        For Each Fixture In Fixtures
            Env.Exec(Fixture)
        Next
        Ui.Start("YK1M04")
        F = Ui.WaitForm("YK1M04F")
        ' Ui.State() is the failure message, shown only when the form never appears.
        Assert.True(F IsNot Nothing, Ui.State())
    End Sub


    Private Function Text(ByVal Name As String) As String
        ' Find also searches nested controls, and only the first match is read; a name that is not
        ' on the form throws instead of giving an empty string.
        Return Ui.Get(Function() F.Controls.Find(Name, True)(0).Text)
    End Function

    Private Function Focused() As String
        Return Ui.Get(Function() F.ActiveControl.Name)
    End Function



    ''' <summary>
    ''' Eleven columns in table order, starting with the number and the name. The last two are the
    ''' update date 20200101 and the time 000000.
    ''' </summary>
    Private Const Acct1 As String = "INSERT INTO 入金口座情報 VALUES (1, 'Ａ口座', 1, 'Ａ銀行', 10, '本店', 1, 1234567, '', '20200101', '000000')"
    Private Const Acct2 As String = "INSERT INTO 入金口座情報 VALUES (2, 'Ｂ口座', 9, 'Ｂ銀行', 20, '駅前', 2, 7654321, '', '20200101', '000000')"

    Private Function Account(ByVal No As Integer) As String()
        Dim R = Env.Rows("SELECT * FROM 入金口座情報 WHERE 入金口座番号 = " & No)
        ' Gives Nothing when no row has the number, which the delete and refusal tests check with
        ' Assert.Null. Otherwise each column is turned into a string in table order.
        Return If(R.Count = 0, Nothing, R(0).Select(Function(v) CStr(v)).ToArray())
    End Function

    <Fact>
    Public Sub RegisterWritesTheTypedAccount()
        Open()
        Type("1", "1", "Test Kouza", "1", "Mizuho", "10", "Honten", "1", "1234567", "abc", "1")
        Dim Row = Account(1)
        Assert.True(Row IsNot Nothing, Ui.State())
        Assert.Equal({"1", "Ｔｅｓｔ　Ｋｏｕｚａ", "1", "Ｍｉｚｕｈｏ", "10", "Ｈｏｎｔｅｎ", "1", "1234567", "ａｂｃ", Today()}, Row.Take(10).ToArray())
        ' The time column depends on the clock, so only its six-digit shape is checked.
        Assert.Matches("^\d{6}$", Row(10))
        Assert.Equal("Text_SYORIKBN", Focused())
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub ChangeRewritesTheRowWithASixDigitTime()
        Open(Acct1)
        Type("3", "1")
        ' The stored row loads into the boxes before anything is typed over it.
        Assert.Equal("Ａ口座", Text("Text_NYUKIN"))
        Type("", "", "", "", "Shibuya", "", "", "changed", "1")
        Dim Row = Account(1)
        Assert.Equal({"Ａ口座", "Ｓｈｉｂｕｙａ", "ｃｈａｎｇｅｄ", Today()}, {Row(1), Row(5), Row(8), Row(9)})
        ' UPDATE wrote the time unquoted: before 10:00 it lost its leading zero ("90702").
        Assert.Matches("^\d{6}$", Row(10))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRow()
        Open(Acct1, Acct2)
        Type("9", "1")
        Assert.Equal("Text_kaku", Focused())
        Type("1")
        Assert.Null(Account(1))
        ' Account 2 still being there shows that the delete touched only the chosen number.
        Assert.NotNull(Account(2))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub GuidePickLoadsTheAccount()
        Open(Acct1, Acct2)
        Type("3")
        Ui.Keys("{F9}")
        Assert.Equal("DataGridViewEX1", Focused())
        Assert.Equal(2, Ui.Get(Function() CType(F.Controls.Find("DataGridViewEX1", True)(0), DataGridView).RowCount))
        Ui.Keys("{DOWN}")
        ' {DOWN} moves to the second line; F9 there fills the boxes from that account and returns
        ' the focus to the number.
        Ui.Keys("{F9}")
        Assert.Equal("Text_NYUKINNO", Focused())
        Assert.Equal({"2", "Ｂ口座", "Ｂ銀行", "駅前"}, {Text("Text_NYUKINNO"), Text("Text_NYUKIN"), Text("Text_GINKOUNM"), Text("Text_SITENNM")})
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub RegisterOfAnExistingNumberIsRefused()
        Open(Acct1)
        Type("1", "1")
        ' Number 1 is on file, so the cursor stays on the number box, and the next entry 2
        ' replaces it.
        Assert.Equal("Text_NYUKINNO", Focused())
        Type("2", "Second", "", "", "", "", "", "", "", "1")
        ' Account 1 is unchanged, so the refused number did not overwrite the existing row.
        Assert.Equal("Ａ口座", Account(1)(1))
        Assert.Equal("Ｓｅｃｏｎｄ", Account(2)(1))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub RefusedInputKeepsTheFocus()
        Open(Acct1)
        ' A processing type other than 1, 3, 9.
        Type("2")
        Assert.Equal("Text_SYORIKBN", Focused())
        ' A number not on file for a change: the note on the memo line.
        Type("3", "5")
        Assert.Equal("Text_NYUKINNO", Focused())
        Assert.StartsWith("入金口座情報未登録", Text("Labe_Memo"))
        ' A deposit type other than 0-4.
        Ui.Keys("{UP}")
        Type("1", "3", "", "", "", "", "", "5")
        Assert.Equal("Text_YOKINKBN", Focused())
        ' The name left empty: confirm goes back to it and writes nothing.
        Type("0", "", "", "1")
        Assert.Equal("Text_NYUKIN", Focused())
        Assert.Null(Account(3))
        Ui.Quit()
    End Sub

End Class
