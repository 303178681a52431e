''' <summary>YK1M06 契約者情報設定: register, change (with the tenant's contracts), delete a tenant, the F9 guide, the refusals.</summary>
<Collection("UI")>
Public Class YK1M06Tests
    ''' <summary>
    ''' The form that Open sets; each helper reads it, so every test calls Open before anything
    ''' else.
    ''' </summary>
    Private F As Form

    Private Sub Open(ParamArray Fixtures() As String)
        Env.NewDb()
        For Each Fixture In Fixtures
            Env.Exec(Fixture)
        Next
        Ui.Start("YK1M06")
        F = Ui.WaitForm("YK1M06F")
        Assert.True(F IsNot Nothing, Ui.State())
    End Sub


    ' Enter until the confirm box has the focus.
    Private Sub ToConfirm()
        ' At most 25 Enters. The focus is checked before each one, so a form already on the
        ' confirm box gets none. If 25 are not enough, the assertion below fails and names the
        ' control that has the focus.
        For I = 1 To 25
            If Focused() = "Text_kaku" Then Exit Sub
            Ui.Keys("{ENTER}")
        Next
        Assert.Equal("Text_kaku", Focused())
    End Sub

    Private Function Text(ByVal Name As String) As String
        Return Ui.Get(Function() F.Controls.Find(Name, True)(0).Text)
    End Function

    Private Function Focused() As String
        Return Ui.Get(Function() F.ActiveControl.Name)
    End Function

    Private Function Grid() As String()
        ' Each grid line becomes its cell values joined with "|" in column order; a cell with no
        ' value leaves nothing between its separators.
        Return Ui.Get(Function() CType(F.Controls.Find("DataGridViewEX1", True)(0), DataGridView).Rows.Cast(Of DataGridViewRow)() _
            .Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray())
    End Function



    Private Shared Function Tenant(ByVal No As Integer, ByVal Name As String) As String
        ' 削除日 is '00000000', so the tenant counts as live. The last two values are the update date
        ' and time.
        Return "INSERT INTO 契約者情報 VALUES (" & No & ", '" & Name & "', 'ヤマダ', 1, 1, '03-1111-2222', '', '1000001', '東京都', '', '', '', '', '', '', '0000000', '', '', '', '', '', '00000000', '20200101', '000000')"
    End Function

    ' A property and, for tenant 1, contract 101 in two generations and contract 102.
    Private Const Contracts As String =
        "INSERT INTO 物件ヘッダー情報 (物件コード, 物件区分, 貸付区分, 物件名, 物件削除日) VALUES (1, 1, 1, 'ハイツＡ', '00000000');" &
        "INSERT INTO 賃貸契約ヘッダー情報 (賃貸契約№, 更新回数, 契約者№, 物件コード, 物件区分, 貸付区分, 契約№, 契約期間FROM, 契約期間TO) VALUES " &
        "(1, 0, 1, 1, 1, 1, 101, '20240401', '20260331'), (2, 1, 1, 1, 1, 1, 101, '20260401', '20280331'), (3, 0, 1, 1, 1, 1, 102, '20250501', '20270430')"

    Private Function Count(ByVal Where As String) As Long
        ' The condition is pasted in as SQL text, so callers write the whole condition with its
        ' own quotes.
        Return CLng(Env.Value("SELECT COUNT(*) FROM 契約者情報 WHERE " & Where))
    End Function

    <Fact>
    Public Sub RegisterWritesTheTypedTenant()
        Open()
        ' The postcode is typed in two parts, 100 and 0001, and stored as 1000001. The phones are
        ' typed after the address but come before it in the row.
        Type("1", "山田太郎", "ヤマダタロウ", "1", "1", "100", "0001", "東京都千代田区1-1", "", "03-1111-2222", "090-1111-2222",
             "山田花子", "使用備考", "山田一郎", "保証備考", "", "1")
        Dim Row = Env.Rows("SELECT * FROM 契約者情報").Single().Select(Function(v) CStr(v)).ToArray()
        Assert.Equal({"1", "山田太郎", "ヤマダタロウ", "1", "1", "03-1111-2222", "090-1111-2222", "1000001", "東京都千代田区1-1", "",
                      "山田花子", "", "使用備考", "山田一郎", "", "0000000", "", "", "", "", "保証備考"}, Row.Take(21).ToArray())
        ' The other screens look for live tenants with 削除日 = '00000000'.
        Assert.Equal(1, Count("削除日 = '00000000'"))
        ' Row(21) is 削除日; 22 and 23 are the update date and time, and the time is only checked for
        ' shape because it follows the clock.
        Assert.Equal(Today(), Row(22))
        Assert.Matches("^\d{6}$", Row(23))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub ChangeListsTheContractsAndRewritesTheRow()
        Open(Tenant(1, "山田太郎"), Contracts)
        Type("1")
        Assert.Equal("山田太郎", Text("Text_Simei"))
        ' One line per contract number. Contract 101 shows its later generation (20260401–20280331
        ' as R.08/04/01 ～ R.10/03/31, 更新回数 01), and 102 shows its only one.
        Assert.Equal({"ハイツＡ|1：部屋|000101|R.08/04/01 ～ R.10/03/31|01", "ハイツＡ|1：部屋|000102|R.07/05/01 ～ R.09/04/30|00"}, Grid())
        ' The empty entries keep the loaded values; only the ninth replaces the phone.
        Type("", "", "", "", "", "", "", "", "03-9999-0000")
        ToConfirm()
        Type("1")
        ' The count also requires the unchanged 性別 and 削除日, so the update must not reset the
        ' fields left as loaded.
        Assert.Equal(1, Count("電話番号 = '03-9999-0000' AND 性別 = 1 AND 削除日 = '00000000' AND ＵＰＤ日付 = '" & Today() & "'"))
        ' UPDATE wrote the time unquoted: before 10:00 it lost its leading zero.
        Assert.Matches("^\d{6}$", CStr(Env.Value("SELECT ＵＰＤ時間 FROM 契約者情報")))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTenant()
        Open(Tenant(1, "山田太郎"), Tenant(2, "佐藤商事"), Contracts)
        Type("2")
        ToConfirm()
        ' Ctrl+X at the confirm box deletes. Tenant 2 has no contracts in the fixtures, so the
        ' delete goes through.
        Ui.Keys("^x")
        Assert.Equal(0, Count("契約者№ = 2"))
        Assert.Equal(1, Count("契約者№ = 1"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileAContractExists()
        Open(Tenant(1, "山田太郎"), Contracts)
        Type("1")
        ToConfirm()
        Ui.Keys("^x")
        ' Tenant 1 has three contracts, so the delete is answered with this message and the row
        ' stays.
        Assert.Equal("賃貸契約情報が有り、削除出来ません。", Ui.Answer())
        Assert.Equal(1, Count("契約者№ = 1"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub GuidePickLoadsTheTenant()
        Open(Tenant(1, "山田太郎"), Tenant(2, "佐藤商事"))
        Ui.Keys("{F9}")
        Assert.Equal("DataGridViewEX1", Focused())
        Assert.Equal(2, Grid().Length)
        Ui.Keys("{DOWN}")
        Ui.Keys("{F9}")
        Assert.Equal("Text_Simei", Focused())
        ' The picked number comes back zero-padded to six digits.
        Assert.Equal({"000002", "佐藤商事"}, {Text("Text_Keiyaku_No"), Text("Text_Simei")})
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub RefusedInputKeepsTheFocus()
        Open(Tenant(1, "山田太郎"))
        ' No number.
        Type("")
        Assert.Equal("Text_Keiyaku_No", Focused())
        ' A deletion month outside 01-12 is cleared.
        Type("1", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "07", "13")
        ' 07 is accepted as the year, but 13 is no month, so the month box is emptied and keeps
        ' the focus.
        Assert.Equal({"Text_DelMM", ""}, {Focused(), Text("Text_DelMM")})
        ' A day that is no date: SYS032, the day is cleared.
        Type("02")
        Ui.Keys("30{ENTER}")
        ' 02/30 is no calendar date, so the answer is the date error, and the day box is emptied
        ' with the focus kept.
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answer())
        Assert.Equal({"Text_DelDD", ""}, {Focused(), Text("Text_DelDD")})
        Ui.Quit()
    End Sub

End Class
