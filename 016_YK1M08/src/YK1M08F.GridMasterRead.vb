Option Strict Off
Option Explicit On

Partial Public Class YK1M08F
	Inherits Form

	''' <summary>
	''' Handles a pick from the lookup grid. Grd_Dsp_No says which box the grid was filled for, and
	''' the cells of the picked row are copied into that box before the matching table reads run.
	''' Modes 1, 2 and 4 end by refilling the grid in layout 6 with the contract holder's contracts
	''' and clearing Grd_Dsp_No. Later clicks on that list then do nothing until a new lookup sets a
	''' mode again.
	''' </summary>
	Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
		Dim wk_index As Long

		' An empty mode or mode 6 means the grid is only showing data, not offering a choice.
		If Grd_Dsp_No = "" Then
			Exit Sub
		End If
		If Grd_Dsp_No = "6" Then
			Exit Sub
		End If

		' Clicks on the column header give a row index of -1 and are ignored.
		If e.RowIndex < 0 Then Exit Sub
		wk_index = e.RowIndex

		' Mode 1 picks a rental contract by number (cell 0) and renewal count (cell 1).
		' TinKeyHed_tbl_read then loads the header and every dependent table from those two boxes.
		If Grd_Dsp_No = "1" Then
			Text_TinKeiNo.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(0).Value
			Text_KaiSu.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(1).Value
			TinKeyHed_tbl_read()
			Call GaidoSet.Gaido_Set(DataGridViewEX1, 6)
			' The list groups the holder's headers by property code, lending kind and contract
			' number, so each contract gets one line with its latest start, latest end and highest
			' renewal count. SqlNumber makes a blank holder number match no rows.
			Dim sel_cmd As String = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分)," & _
					 "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM)," & _
					  "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) " & _
					 " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)" & _
					 " WHERE 賃貸契約ヘッダー情報.契約者№ = " & SqlNumber(Text_KeiYakuShyaNo.Text) & _
					 " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
			Call GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, sel_cmd)
			' Cleared so that the refilled contract list is display-only.
			Grd_Dsp_No = ""
			' Option Strict is Off, so the kind text is compared with the numbers in each Case.
			' Only kind 1 leaves the lending kind editable and names values 1 and 2. Kinds 2 to 4
			' set it to "0" and lock it, and other values change nothing.
			Select Case Text_BukenKbn.Text
				Case 1
					Labe_BukenKbnNm.Text = "建物"
					Text_KashiKbn.Enabled = True
					Select Case Text_KashiKbn.Text
						Case 1
							Labe_KasiKbnNm.Text = "部屋"
						Case 2
							Labe_KasiKbnNm.Text = "駐車場"
					End Select
				Case 2
					Labe_BukenKbnNm.Text = "駐車場"
					Text_KashiKbn.Enabled = False
					Labe_KasiKbnNm.Text = ""
					Text_KashiKbn.Text = "0"
				Case 3
					Labe_BukenKbnNm.Text = "土地"
					Text_KashiKbn.Enabled = False
					Labe_KasiKbnNm.Text = ""
					Text_KashiKbn.Text = "0"
				Case 4
					Labe_BukenKbnNm.Text = "その他"
					Text_KashiKbn.Enabled = False
					Labe_KasiKbnNm.Text = ""
					Text_KashiKbn.Text = "0"
			End Select
			Text_Zenki_Azukari.Focus()

		ElseIf Grd_Dsp_No = "2" Then
			' Mode 2 picks a contract holder. Keiyaku_tbl_read shows the holder's name, and the
			' grid then lists that holder's contracts for reference.
			Text_KeiYakuShyaNo.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(0).Value
			Keiyaku_tbl_read()
			Call GaidoSet.Gaido_Set(DataGridViewEX1, 6)
			Dim sel_cmd As String = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分)," & _
					 "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM)," & _
					  "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) " & _
					 " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)" & _
					 " WHERE 賃貸契約ヘッダー情報.契約者№ = " & SqlNumber(Text_KeiYakuShyaNo.Text) & _
					 " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
			Call GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, sel_cmd)
			Grd_Dsp_No = ""
			Text_BuKenCD.Focus()

		ElseIf Grd_Dsp_No = "3" Then
			' Mode 3 picks a property. Cells 1 and 2 each hold a code followed by its name: the
			' first character is taken as the code, and up to six characters from the third on are
			' taken as the name. This branch leaves Grd_Dsp_No set, so the grid still takes picks
			' afterwards.
			Text_BuKenCD.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(0).Value
			Labe_bukenNm.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(3).Value
			Text_BukenKbn.Text = Mid(DataGridViewEX1.Rows.Item(wk_index).Cells(1).Value, 1, 1)
			Labe_BukenKbnNm.Text = Mid(DataGridViewEX1.Rows.Item(wk_index).Cells(1).Value, 3, 6)
			Text_KashiKbn.Text = Mid(DataGridViewEX1.Rows.Item(wk_index).Cells(2).Value, 1, 1)
			Labe_KasiKbnNm.Text = Mid(DataGridViewEX1.Rows.Item(wk_index).Cells(2).Value, 3, 6)
			' Only the property header is read here; the contract number is chosen next.
			BukenHed_tbl_read()
			Text_KeiYakuNo.Focus()
		ElseIf Grd_Dsp_No = "4" Then
			' Mode 4 picks a contract number. The property detail reads use the property, lending
			' kind and contract boxes already on screen. TinKeyHed_tbl_read1 then looks for a
			' running rental header with those keys; when it finds one, it rewrites the key boxes
			' and runs both detail reads again.
			Text_KeiYakuNo.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(0).Value
			BukenDT1_tbl_read()
			BukenDT2_tbl_read()
			' TinKeyHed_tbl_read1 fills Label_Keiyaku_Kikan only when it finds a header and clears
			' it otherwise, so a non-empty period below is the found test.
			TinKeyHed_tbl_read1()
			'ds_Keiyaku 履歴　チェック
			If Label_Keiyaku_Kikan.Text <> "" Then
				Call GaidoSet.Gaido_Set(DataGridViewEX1, 6)
				Dim sel_cmd1 As String = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分)," & _
						 "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM)," & _
						  "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) " & _
						 " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)" & _
						 " WHERE 賃貸契約ヘッダー情報.契約者№ = " & SqlNumber(Text_KeiYakuShyaNo.Text) & _
						 " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
				Call GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, sel_cmd1)
				Text_Zenki_Azukari.Focus()
			Else
				Text_KeiYakuNo.Focus()
			End If
			' The mode is cleared whether or not a header was found.
			Grd_Dsp_No = ""

		End If

	End Sub

	''' <summary>
	''' Pressing F9 on the grid makes the same pick as a click, using the row of the current cell.
	''' Enter and Tab only move focus back to the box the lookup was opened from. As with clicks, an
	''' empty mode or mode 6 does nothing.
	''' </summary>
	Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridViewEX1.KeyDown
		Dim wk_index As Long
		If Grd_Dsp_No = "" Then
			Exit Sub
		End If
		If Grd_Dsp_No = "6" Then
			Exit Sub
		End If

		If e.KeyCode = Keys.F9 Then
			' With no current cell there is no row to take.
			If DataGridViewEX1.CurrentCell Is Nothing Then Exit Sub
			wk_index = DataGridViewEX1.CurrentCell.RowIndex
			If Grd_Dsp_No = "1" Then
				Text_TinKeiNo.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(0).Value
				Text_KaiSu.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(1).Value
				TinKeyHed_tbl_read()
				Call GaidoSet.Gaido_Set(DataGridViewEX1, 6)
				Dim sel_cmd As String = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分)," & _
						 "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM)," & _
						  "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) " & _
						 " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)" & _
						 " WHERE 賃貸契約ヘッダー情報.契約者№ = " & SqlNumber(Text_KeiYakuShyaNo.Text) & _
						 " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
				Call GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, sel_cmd)
				Grd_Dsp_No = ""
				Select Case Text_BukenKbn.Text
					Case 1
						Labe_BukenKbnNm.Text = "建物"
						Text_KashiKbn.Enabled = True
						Select Case Text_KashiKbn.Text
							Case 1
								Labe_KasiKbnNm.Text = "部屋"
							Case 2
								Labe_KasiKbnNm.Text = "駐車場"
						End Select
					Case 2
						Labe_BukenKbnNm.Text = "駐車場"
						Text_KashiKbn.Enabled = False
						Labe_KasiKbnNm.Text = ""
						Text_KashiKbn.Text = "0"
					Case 3
						Labe_BukenKbnNm.Text = "土地"
						Text_KashiKbn.Enabled = False
						Labe_KasiKbnNm.Text = ""
						Text_KashiKbn.Text = "0"
					Case 4
						Labe_BukenKbnNm.Text = "その他"
						Text_KashiKbn.Enabled = False
						Labe_KasiKbnNm.Text = ""
						Text_KashiKbn.Text = "0"
				End Select
				Text_Zenki_Azukari.Focus()


			ElseIf Grd_Dsp_No = "2" Then
				Text_KeiYakuShyaNo.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(0).Value
				Keiyaku_tbl_read()
				Call GaidoSet.Gaido_Set(DataGridViewEX1, 6)
				Dim sel_cmd As String = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分)," & _
						 "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM)," & _
						  "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) " & _
						 " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)" & _
						 " WHERE 賃貸契約ヘッダー情報.契約者№ = " & SqlNumber(Text_KeiYakuShyaNo.Text) & _
						 " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
				Call GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, sel_cmd)
				Grd_Dsp_No = ""
				Text_BuKenCD.Focus()

			ElseIf Grd_Dsp_No = "3" Then
				Text_BuKenCD.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(0).Value
				Labe_bukenNm.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(3).Value
				Text_BukenKbn.Text = Mid(DataGridViewEX1.Rows.Item(wk_index).Cells(1).Value, 1, 1)
				Labe_BukenKbnNm.Text = Mid(DataGridViewEX1.Rows.Item(wk_index).Cells(1).Value, 3, 6)
				Text_KashiKbn.Text = Mid(DataGridViewEX1.Rows.Item(wk_index).Cells(2).Value, 1, 1)
				Labe_KasiKbnNm.Text = Mid(DataGridViewEX1.Rows.Item(wk_index).Cells(2).Value, 3, 6)
				BukenHed_tbl_read()
				Text_KeiYakuNo.Focus()
			ElseIf Grd_Dsp_No = "4" Then
				Text_KeiYakuNo.Text = DataGridViewEX1.Rows.Item(wk_index).Cells(0).Value
				BukenDT1_tbl_read()
				BukenDT2_tbl_read()
				TinKeyHed_tbl_read1()
				'ds_Keiyaku 履歴　チェック
				If Label_Keiyaku_Kikan.Text <> "" Then
					Call GaidoSet.Gaido_Set(DataGridViewEX1, 6)
					Dim sel_cmd1 As String = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分)," & _
							 "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM)," & _
							  "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) " & _
							 " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)" & _
							 " WHERE 賃貸契約ヘッダー情報.契約者№ = " & SqlNumber(Text_KeiYakuShyaNo.Text) & _
							 " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"
					Call GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, sel_cmd1)
					Text_Zenki_Azukari.Focus()
				Else
					Text_KeiYakuNo.Focus()
				End If
				Grd_Dsp_No = ""
			End If

		ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
			' Each mode returns focus to its own box: 1 to the rental contract number, 2 to the
			' holder, 3 to the property code and 4 to the contract number.
			If Grd_Dsp_No = "1" Then Text_TinKeiNo.Focus()
			If Grd_Dsp_No = "2" Then Text_KeiYakuShyaNo.Focus()
			If Grd_Dsp_No = "3" Then Text_BuKenCD.Focus()
			If Grd_Dsp_No = "4" Then Text_KeiYakuNo.Focus()
		End If

	End Sub

	''' <summary>
	''' The F9 and Esc prompt appears only while the grid is offering a choice.
	''' </summary>
	Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter

		If Grd_Dsp_No <> "" Then
			Labe_Memo.Text = "行を選択してください　　　Ｆ９：行選択" & _
												"                                      Ｅｓｃ：終了"
		End If
	End Sub

	''' <summary>
	''' Resets the screen for a new entry and reloads the fixed rows that the header reads depend
	''' on. These are Kei_Seiyy from the system control row and the fiscal start and end, Ohnar_r(8)
	''' and Ohnar_r(9), from the owner row. It ends by putting the grid into layout 1.
	''' </summary>
	Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)

		' An ini_Md of 0 clears the rental contract number and renewal count, 2 clears only the
		' count, and any other value keeps both.
		If ini_Md = 0 Then
			Text_TinKeiNo.Text = ""
			Text_KaiSu.Text = ""
		End If
		If ini_Md = 2 Then
			Text_KaiSu.Text = ""
		End If
		Text_KeiYakuNo.Text = ""
		Text_KeiYakuShyaNo.Text = ""
		Text_BuKenCD.Text = ""
		Text_BukenKbn.Text = ""
		Text_KashiKbn.Text = ""
		Text_Kin01.Text = ""
		Text_Kin02.Text = ""
		Text_Kin03.Text = ""
		Text_Kin04.Text = ""
		Text_Kin05.Text = ""
		Text_Kin06.Text = ""
		Text_Kin07.Text = ""
		Text_Kin08.Text = ""
		Text_Kin09.Text = ""
		Text_kin10.Text = ""
		Text_kaku.Text = ""

		' The amount fields turn grey and disabled until a detail read finds named items for them.
		Text_Kin01.BackColor = Color.WhiteSmoke
		Text_Kin02.BackColor = Color.WhiteSmoke
		Text_Kin03.BackColor = Color.WhiteSmoke
		Text_Kin04.BackColor = Color.WhiteSmoke
		Text_Kin05.BackColor = Color.WhiteSmoke
		Text_Kin06.BackColor = Color.WhiteSmoke
		Text_Kin07.BackColor = Color.WhiteSmoke
		Text_Kin08.BackColor = Color.WhiteSmoke
		Text_Kin09.BackColor = Color.WhiteSmoke
		Text_kin10.BackColor = Color.WhiteSmoke

		Text_Kin01.Enabled = False
		Text_Kin02.Enabled = False
		Text_Kin03.Enabled = False
		Text_Kin04.Enabled = False
		Text_Kin05.Enabled = False
		Text_Kin06.Enabled = False
		Text_Kin07.Enabled = False
		Text_Kin08.Enabled = False
		Text_Kin09.Enabled = False
		Text_kin10.Enabled = False

		Labe_Name.Text = ""
		Labe_Kana.Text = ""
		Labe_bukenNm.Text = ""
		Labe_BukenKbnNm.Text = ""
		Labe_KasiKbnNm.Text = ""
		Label_Wareki.Text = ""
		Labe_KinNM01.Text = ""
		Labe_KinNM02.Text = ""
		Labe_KinNM03.Text = ""
		Labe_KinNM04.Text = ""
		Labe_KinNM05.Text = ""
		Labe_KinNM06.Text = ""
		Labe_KinNM07.Text = ""
		Labe_KinNM08.Text = ""
		Labe_KinNM09.Text = ""
		Labe_KinNM10.Text = ""
		Label_Kaikei_DD.Text = ""
		Label_Kaikei_Kikan.Text = ""
		Label_Kaikei_MM.Text = ""
		Label_Kaikei_Wareki.Text = ""
		Label_Kaikei_YY.Text = ""
		Label_Keiyaku_Kikan.Text = ""
		Label_Siyousya.Text = ""
		Label_Syunyu_Goukei.Text = ""
		Text_DD.Text = ""
		Text_MM.Text = ""
		Text_YY.Text = ""
		Text_Zenki_Azukari.Text = ""

		' Both reads must finish before any header read uses Kei_Seiyy or Ohnar_r.
		Call SysCon_tbl_read()

		Call Ohnar_tbl_read()

		Call GaidoSet.Gaido_Set(DataGridViewEX1, 1)

	End Sub

	''' <summary>
	''' Reads the single owner row stored under ＫＥＹ 1 into Ohnar_r, which the header reads use for
	''' the fiscal dates.
	''' </summary>
	Private Sub Ohnar_tbl_read()
		Dim RecCount As Integer
		Dim c_cmd As String = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

		Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, c_cmd, "オーナー基本情報", "オーナー基本情報は存在しません。")

		RecCount = Ohnar_r.Length - 1
		' Without this row the fiscal dates cannot be built, so the application is asked to exit.
		' Application.Exit returns to its caller, so the code after this call still runs until the
		' message loop ends.
		If Ohnar_r(RecCount) = "EOF" Or Ohnar_r(RecCount) = "ERR" Then
			Application.Exit()
		End If

	End Sub

	''' <summary>
	''' Column 18 of the system control row becomes Kei_Seiyy. The header reads subtract it from a
	''' YYYY year to get the two-digit figure shown after the era name.
	''' </summary>
	Private Sub SysCon_tbl_read()
		Dim RecCount As Integer
		Dim c_cmd As String = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"

		SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, c_cmd, "システムコントロール情報", "システムコントロール情報は存在しません。")

		RecCount = SysCon_r.Length - 1
		If SysCon_r(RecCount) = "EOF" Or SysCon_r(RecCount) = "ERR" Then
			Application.Exit()
		Else
			Kei_Seiyy = SysCon_r(18)
		End If
	End Sub

	''' <summary>
	''' Shows the contract holder's name, kana and user label from columns 1, 2 and 10. In the
	''' header reads this runs after Label_Siyousya has been set from the header row, so it
	''' overwrites that label, or clears it when the holder is missing.
	''' </summary>
	Private Sub Keiyaku_tbl_read()
		Dim RecCount As Integer
		' Val reads only the leading number, so a blank box gives 0 and "12a" gives 12. SqlNumber
		' instead turns such input into NULL.
		Dim c_cmd As String = "SELECT * FROM 契約者情報" & " WHERE 契約者№ = " & Val(Text_KeiYakuShyaNo.Text)
		Dim Keiyaku_r() As String

		Keiyaku_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, c_cmd, "契約者情報", "契約者情報は存在しません。")

		RecCount = Keiyaku_r.Length - 1
		If Keiyaku_r(RecCount) = "EOF" Or Keiyaku_r(RecCount) = "ERR" Then
			Labe_Name.Text = ""
			Labe_Kana.Text = ""
			Label_Siyousya.Text = ""
			Text_KeiYakuShyaNo.Focus()
		Else
			Labe_Name.Text = Keiyaku_r(1)
			Labe_Kana.Text = Keiyaku_r(2)
			Label_Siyousya.Text = Keiyaku_r(10)
		End If


	End Sub
	''' <summary>
	''' Shows the property name from column 3 and keeps column 15 in SV_KeiYaku_yy. An empty kind
	''' stops before any read.
	''' </summary>
	Private Sub BukenHed_tbl_read()
		Dim RecCount As Integer
		Dim c_cmd As String = ""
		Dim BukenHed_r() As String

		If Text_BukenKbn.Text = "" Then
			Exit Sub
		End If
		' Under Option Strict Off the kind text is compared as a number. For kind 1 the lending
		' kind must also match; other kinds match on property code and kind only.
		If Text_BukenKbn.Text <> 1 Then
			c_cmd = "SELECT * FROM 物件ヘッダー情報" & _
					" WHERE 物件コード = " & Val(Text_BuKenCD.Text) & " AND "
			c_cmd = c_cmd & "物件区分 = " & Val(Text_BukenKbn.Text)
		Else
			If Text_KashiKbn.Text <> "" Then
				c_cmd = "SELECT * FROM 物件ヘッダー情報" & _
						" WHERE 物件コード = " & Val(Text_BuKenCD.Text) & " AND "
				c_cmd = c_cmd & "物件区分 = " & Val(Text_BukenKbn.Text) & " AND "
				c_cmd = c_cmd & "貸付区分 = " & Val(Text_KashiKbn.Text)
			End If
		End If

		BukenHed_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, c_cmd, "物件ヘッダー情報", "物件ヘッダー情報は存在しません。")

		RecCount = BukenHed_r.Length - 1
		' On a miss, focus goes to the lending kind for kind 1 and to the kind box otherwise.
		If BukenHed_r(RecCount) = "EOF" Or BukenHed_r(RecCount) = "ERR" Then
			Labe_bukenNm.Text = ""
			If Text_BukenKbn.Text = 1 Then
				Text_KashiKbn.Focus()
			Else
				Text_BukenKbn.Focus()
			End If
		Else
			Labe_bukenNm.Text = BukenHed_r(3)
			' SV_KeiYaku_yy is set only on a hit, so a miss keeps the earlier value.
			SV_KeiYaku_yy = BukenHed_r(15)
		End If

	End Sub
	''' <summary>
	''' Keeps column 5 of the property detail 1 row in Tbl_DT1_AkiYMD, looked up by property code,
	''' lending kind and contract number.
	''' </summary>
	Private Sub BukenDT1_tbl_read()
		Dim RecCount As Integer
		Dim c_cmd As String = "SELECT * FROM 物件デｨテール１情報" & _
				" WHERE 物件コード = " & Val(Text_BuKenCD.Text)

		c_cmd = c_cmd & " AND 貸付区分 = " & Val(Text_KashiKbn.Text)
		c_cmd = c_cmd & " AND 契約№ = " & Val(Text_KeiYakuNo.Text)
		Dim BukenDT1_r() As String

		BukenDT1_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, c_cmd, "物件デｨテール１情報", "物件デｨテール１情報は存在しません。")

		RecCount = BukenDT1_r.Length - 1
		' Cleared first so that a miss leaves it empty instead of holding the previous contract's
		' value.
		Tbl_DT1_AkiYMD = ""
		If BukenDT1_r(RecCount) = "EOF" Or BukenDT1_r(RecCount) = "ERR" Then
			Text_KeiYakuNo.Focus()
		Else
			Tbl_DT1_AkiYMD = BukenDT1_r(5)
		End If

	End Sub
End Class
