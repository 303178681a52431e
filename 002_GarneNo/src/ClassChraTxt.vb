' Makes one attached TextBox act as an edit field: Enter moves focus on like Tab, typing is held
' to a length limit, and the box is yellow while attached and recolored when it is left. SetText
' hooks a box through the WithEvents field and NoThingText detaches it; both handlers act only on
' the attached box.
Option Explicit On
Imports Microsoft.VisualBasic
Public Class ClassChraTxt
    ' ############# コントロール ------------------------------------------------------------
    Dim WithEvents NomalBox As TextBox                  '   .TextBox
    ' ############# API定数 -----------------------------------------------------------------
    Private Const WM_KEYDOWN As Short = &H100S            ' 256
    Private Const WM_KEYUP As Short = &H101S              ' 257
    Private Const VK_TAB As Short = &H9
    '  ############# API定義 ------------------------------------------------------------------
    ' ############# 変数 --------------------------------------------------------------------
    Dim NumHwnd As Integer
    Public UseSetFocus As Boolean
    Public MaxLen As Integer
    ''' <summary>
    ''' OLE color painted on the next leave only; it falls back to white after one use.
    ''' </summary>
    Public BC As Integer
    ' ############# 初期化 ------------------------------------------------------------------
    Private Sub Class_Initialize_Renamed()
        BC = ColorTranslator.ToOle(Color.White)
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    ' ############# キーイベント ------------------------------------------------------------
    Public Sub NomalBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles NomalBox.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        Dim txt As String
        With NomalBox
            txt = NomalBox.Text & ""

            ' Enter (13) is consumed and a Tab down and up are queued to the box's own handle, so
            ' focus moves on as with the Tab key.
            If KeyAscii = 13 AndAlso UseSetFocus Then
                Call PostMessage(NumHwnd, WM_KEYDOWN, VK_TAB, 1)
                Call PostMessage(NumHwnd, WM_KEYUP, VK_TAB, 1)
                KeyAscii = 0
            Else
                ' Limits apply only with no selection. With MaxLen 5 and five characters present,
                ' every key but backspace (8) is dropped; with MaxLen 0, every key but backspace
                ' is dropped at any length.
                If NomalBox.SelectionLength = 0 Then
                    If MaxLen <> 0 Then
                        If Len(NomalBox.Text) = MaxLen Then
                            If KeyAscii <> 8 Then
                                KeyAscii = 0
                            End If
                        End If
                    ElseIf MaxLen = 0 Then
                        If KeyAscii <> 8 Then
                            KeyAscii = 0
                        End If
                    End If
                End If
            End If

        End With
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A code of 0 becomes Chr(0) and is marked handled, so the key never reaches the box.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    ' ############# コントロール設定 -------------------------------------------------------
    Public Sub SetText(ByRef NumText As TextBox)
        ' Clearing the WithEvents field first unhooks the handlers from any earlier box.
        NomalBox = Nothing
        NomalBox = NumText
        NumHwnd = NumText.Handle.ToInt32
        UseSetFocus = True
        NomalBox.BackColor = Color.Yellow
        NomalBox.SelectionStart = 0
        NomalBox.SelectionLength = Len(NomalBox.Text)
    End Sub
    Public Sub NoThingText()
        NomalBox = Nothing
        NumHwnd = 0
    End Sub
    ' ############# LostFocus時のイベント --------------------------------------------------
    Public Sub NomalBox_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NomalBox.Leave
        If BC <> ColorTranslator.ToOle(Color.White) Then
            NomalBox.BackColor = ColorTranslator.FromOle(BC)
            BC = ColorTranslator.ToOle(Color.White)
        Else
            NomalBox.BackColor = Color.White
        End If
    End Sub
End Class
