' Restricts a TextBox to numeric entry and formats its value when focus leaves. SetText attaches
' one box through the WithEvents field, which routes that box's KeyPress and Leave events to the
' handlers below. SetText also resets the options and highlights the box, so options such as
' UseDec or Mainasu must be set after calling it. KeyPress drops disallowed characters and
' enforces digit limits, and Enter can move focus as Tab does. Leave trims, rounds, pads and
' recolours the text, and NoThingText detaches the box.
Imports VB = Microsoft.VisualBasic
''' <summary>
''' テキストボックス制限処理クラス　
''' </summary>
''' <remarks>テキストボックスを制限する</remarks>
Public Class ClassNumTxt



    ''' <summary>
    ''' These are Win32 key message and virtual-key codes, posted to the box so that Enter behaves
    ''' like Tab.
    ''' </summary>
    Private Const WM_KEYDOWN As Short = &H100S
    Private Const WM_KEYUP As Short = &H101S
    Private Const VK_TAB As Short = &H9S

    ''' <summary>
    ''' Only one box is attached at a time. Assigning this WithEvents field unhooks the previous
    ''' box's handlers and hooks the new box's.
    ''' </summary>
    Private WithEvents NumBox As System.Windows.Forms.TextBox
    '数値入力ボックス
    Private NumHwnd As Integer
    'ハンドル

    Public Comma As Boolean
    'カンマ使用フラグ
    Public UseDec As Boolean
    '小数点使用フラグ
    Public ZeroStart As Boolean
    '先頭ゼロフラグ
    Public MaxLen As Integer
    '最大桁数（整数部）
    Public Mainasu As Boolean
    'マイナス使用フラグ
    Public UseSetFocus As Boolean
    '次のテキストボックスにフォーカスを設定
    Public MaxDecLen As Integer
    '最大桁数（小数部）

    Public Sub NumBox_KeyPress(ByVal eventSender As System.Object,
                               ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
                               Handles NumBox.KeyPress

        Dim sKey As Integer
        Dim FixLen As Double
        Dim sTmp As String
        Dim WkTextBox As TextBox

        WkTextBox = NumBox

        sKey = Asc(eventArgs.KeyChar)
        sTmp = WkTextBox.Text & ""

        ' Setting sKey to 0 rejects the character. Accepted keys are digits, Backspace (8) and
        ' Enter (13), plus '.' (46) and '-' (45) when their options allow.
        Select Case sKey
            Case 13
                ' With UseSetFocus off, Enter stays in sKey and goes through the length check
                ' below. With it on, a Tab key-down and key-up are posted to the box's window, and
                ' the Enter itself is discarded, skipping the length check.
                If UseSetFocus = False Then
                    Exit Select
                End If
                PostMessage(NumHwnd, WM_KEYDOWN, VK_TAB, 1)
                PostMessage(NumHwnd, WM_KEYUP, VK_TAB, 1)
                sKey = 0
                GoTo Break
            Case Asc(Format(0)) To Asc(Format(9))
            Case 8
            Case 46
                '小数点入力時
                If UseDec = True Then
                    ' A second '.' is refused unless the existing one lies inside the selection
                    ' that the keystroke will replace. For example, text "1.5" with ".5" selected
                    ' accepts '.'.
                    If InStr(1, sTmp, ".") <> 0 Then _
                       If InStr(1, Mid(sTmp, WkTextBox.SelectionStart + 1, WkTextBox.SelectionLength), ".") = 0 Then _
                          sKey = 0
                Else
                    sKey = 0
                End If
            Case 45
                'マイナス入力時
                If Mainasu Then
                    ' '-' is accepted only into an empty box, so it can only be the first
                    ' character. It is refused even when the whole text is selected.
                    If sTmp.Length.ToString > 0 Then
                        sKey = 0
                    End If
                Else
                    sKey = 0
                End If
            Case Else
                sKey = 0
        End Select
        ' Length limits apply only when nothing is selected and MaxLen is set, and never to
        ' Backspace or '.'.
        If WkTextBox.SelectionLength = 0 Then
            If MaxLen <> 0 Then
                If sKey <> 8 And sKey <> 46 Then
                    ' Without a '.', FixLen is the digit count after the new key. For example,
                    ' "123" gives 4, so with MaxLen 3 a fourth digit is refused. For "-12" the
                    ' sign offsets the new digit, giving 3. Non-numeric text, such as an empty
                    ' box, counts only its length.
                    If InStr(1, sTmp, ".") = 0 Then
                        If IsNumeric(NumBox.Text) = True Then
                            If NumBox.Text.Contains("-") = True Then
                                FixLen = sTmp.Length.ToString
                            Else
                                FixLen = sTmp.Length.ToString + 1
                            End If
                        Else
                            FixLen = Len(sTmp)
                        End If
                    Else
                        ' With a '.', FixLen is the number of integer digits of the current value,
                        ' with the sign removed for negatives. For example, "-12.5" gives 2.
                        If IsNumeric(NumBox.Text) = True Then
                            If NumBox.Text.Contains("-") = True Then
                                FixLen = Len(Format(Fix(CDbl(sTmp)), "###0")) - 2 + 1
                            Else
                                FixLen = Len(Format(Fix(CDbl(sTmp)), "###0")) - 1 + 1
                            End If
                        Else
                            FixLen = Len(sTmp)
                        End If

                        ' With the caret after the '.', the new character is counted as if appended at the end. With MaxDecLen
                        ' 2, "1.25" plus '7' gives 5 - 2 = 3 decimals and is refused.
                        If WkTextBox.SelectionStart < InStr(1, sTmp, ".") Then
                            ' A caret before the '.' means the key adds an integer digit. For
                            ' example, "123.4" with MaxLen 3 and the caret at the start gives 4,
                            ' so the key is refused.
                            FixLen = FixLen + 1
                        ElseIf Len(WkTextBox.Text & Chr(sKey)) - InStr(1, WkTextBox.Text & Chr(sKey), ".") > MaxDecLen Then
                            sKey = 0
                        End If
                    End If
                    If MaxLen < FixLen Then
                        sKey = 0
                    End If
                End If
            End If

        End If

        WkTextBox = Nothing
Break:
        ' A rejected key becomes Chr(0) and is marked handled, so the TextBox does not insert it.
        eventArgs.KeyChar = Chr(sKey)
        If sKey = 0 Then eventArgs.Handled = True


    End Sub


    '数値入力ボックスの初期設定
    Public Sub SetText(ByRef NumText As TextBox)

        NumBox = Nothing
        NumBox = NumText
        ' Reading Handle creates the window handle if it does not exist yet. The handle is kept as
        ' the target of the Enter-to-Tab messages.
        NumHwnd = NumText.Handle.ToInt32
        ' Every option except MaxLen is reset here. MaxLen keeps its previous value, which is 0
        ' (no limit) on a new instance.
        UseSetFocus = True
        UseDec = False
        Comma = False
        ZeroStart = True
        MaxDecLen = 2
        Mainasu = False
        '***** 2003/12/1 追加 v *****
        NumBox.BackColor = Color.Yellow
        '***** 2003/12/1 追加 ^ *****
        NumBox.SelectionStart = 0
        ' Selecting the whole text makes the first keystroke replace it.
        NumBox.SelectionLength = Len((NumBox.Text))
    End Sub


    Public Sub NoThingText()

        ' Clearing the WithEvents field stops the handlers from firing for the old box, and
        ' NumHwnd becomes 0.
        NumBox = Nothing
        NumHwnd = Nothing

    End Sub
    '数値が入った時の処理
    Public Sub NumBox_Leave(ByVal eventSender As System.Object,
                            ByVal eventArgs As System.EventArgs) _
                            Handles NumBox.Leave

        Dim RepStr As String
        Dim FixLen As Integer
        Dim jc As Integer

        ' RepStr is the format for the final text: "###0" or "#,##0", plus '.' and MaxDecLen zeros
        ' when UseDec is on. For example, the default MaxDecLen of 2 gives "###0.00".
        If Comma = True Then
            RepStr = "#,##0"
        Else
            RepStr = "###0"
        End If
        If UseDec = True Then
            RepStr = RepStr & "."
            For jc = 0 To MaxDecLen - 1
                RepStr = RepStr & "0"
            Next
        End If
        ' Non-numeric text, including an empty box, is left unchanged; only the background is
        ' reset.
        If IsNumeric(NumBox.Text) = True Then
            If MaxLen <> 0 Then
                ' FixLen counts the integer digits. When it exceeds MaxLen, the text is cut to its
                ' first MaxLen characters.
                If InStr(1, NumBox.Text, ".") <> 0 Then
                    FixLen = Len(Format(Fix(Math.Abs(CDbl(NumBox.Text))), "###0"))
                ElseIf InStr(1, NumBox.Text, "-") <> 0 Then
                    FixLen = Len(Format(Fix(CLng(NumBox.Text)), "###0")) - 1
                Else
                    FixLen = Len(Format(Fix(CLng(NumBox.Text)), "###0"))
                End If
                If MaxLen < FixLen Then
                    NumBox.Text = Left(NumBox.Text, MaxLen)
                End If
            End If
            ' A trailing '.' or '-' is removed before the text is converted.
            If Right(NumBox.Text, 1) = "." Then
                NumBox.Text = Left(NumBox.Text, Len(NumBox.Text) - 1)
            End If
            If Right(NumBox.Text, 1) = "-" Then
                NumBox.Text = Left(NumBox.Text, Len(NumBox.Text) - 1)
            End If
            ' With UseDec on, decimals are rounded or padded to MaxDecLen places. For example,
            ' "12.3" becomes "12.30".
            NumBox.Text = Format(CDbl(NumBox.Text), RepStr)
            If ZeroStart = True And Comma = False Then
                ' Leading zeros are added until the integer part has MaxLen digits, placed after
                ' the sign for negatives. For example, MaxLen 5 turns "42" into "00042" and "-42"
                ' into "-00042". No padding is added when commas are in use.
                For jc = MaxLen - Len(Format(Fix(Math.Abs(Val(NumBox.Text))), "")) To 1 Step -1
                    If Left(NumBox.Text, 1) = "-" Then
                        NumBox.Text = "-0" & Mid(NumBox.Text, 2)
                    Else
                        NumBox.Text = "0" & NumBox.Text
                    End If
                Next
            End If
        End If
        ' The background returns to white, replacing the yellow set by SetText.
        NumBox.BackColor = Color.White

    End Sub

End Class
