' Reads connection strings from the COMMON.INI file named by Ini_NM in the working directory, and
' moves values between a form and its numbered controls. ComminiRard scans the file for a key and
' returns the value that follows it. The other methods address controls by a base name plus a
' 1-based suffix, so a base name "Txt" with a count of 3 means Txt1, Txt2 and Txt3. SejCHSetFunc
' returns an array with a status flag in slot 0 and the texts in slots 1..n, which is the layout
' SejHCSetFunc reads back. Failures are logged through ClassErrRog, labelled with PgId and PgNM.
Option Explicit On

Public Class ClassIni

    '-------------------------------------------------------
    'モジュール変数定義
    '-------------------------------------------------------
    Private Abort As Boolean                'コモンINI
    ''' <summary>
    ''' These fields are scratch state for ComminiRard: the current line, its %-separated tokens,
    ''' the current token, the match flag, a key/value toggle and the result. They live on the
    ''' instance, so every call on the same ClassIni shares them. HitFlg and Conect are reset at the
    ''' start of each call.
    ''' </summary>
    Private Recdset As String               'レコード
    Private SesAdr() As String              'セッション
    Private SesRet As String                '戻り
    Private HitFlg As String                '戻り
    Private Ix As Integer                   '
    Private Conect As String                'DB接続文字


    '-------------------------------------------------------
    'メソッド
    '-------------------------------------------------------

    ''' <summary>
    ''' コモンINIセット関数
    ''' </summary>
    ''' <param name="SesKbn">DB1(MDB),DB2(SKDB)の区分</param>
    ''' <returns>DB接続文字列</returns>
    ''' <remarks>COMMON.INIでの接続先設定値を返す</remarks>
    Public Function ComminiRard(ByVal SesKbn As String) As String

        Dim Ret As String             '終了コード
        Dim HenSet As New ClassRegSet
        Dim ErrRog As New ClassErrRog
        Dim tFileNumOpen As String    'ファイルオープンナンバー

        Ret = "OK"
        ' FreeFile returns an unused file number. It is kept here as a String and converted back
        ' implicitly for FileOpen, EOF, LineInput and FileClose.
        tFileNumOpen = FreeFile()

        If Ret = "OK" Then
            With My.Computer.FileSystem
                ' Abort is True when the file exists. When the file is missing, nothing is read
                ' and the method returns the reset Conect.
                Abort = .FileExists(CrntDir & "\" & Ini_NM)
                HitFlg = "NG"

                ' Conect is reset so that a result from an earlier call on this instance is not
                ' returned when no key matches.
                Conect = ""

                If Abort = True Then          'ファイル存在の時

                    'ファイルオープン
                    FileOpen(tFileNumOpen, CrntDir & "\" & Ini_NM, OpenMode.Input)


                    Do Until EOF(tFileNumOpen) = True             '最終行まで

                        Recdset = LineInput(tFileNumOpen)         'レコードを読む）

                        ' A line with no '%' is skipped entirely.
                        If Recdset.Contains("%") = True Then      'ファイル種別見つける

                            '値の切り出し
                            SesAdr = Recdset.Split("%")

                            '最高端
                            Ix = 1
                            ' Tokens alternate key, value, key, value: Ix=1 marks a key position
                            ' and Ix=2 a value position. For example, with the line
                            ' "DB1%Provider=x%DB2%Provider=y" and SesKbn "DB2", DB1 sets HitFlg to
                            ' NG and Provider=x is skipped. DB2 then sets HitFlg to OK, and
                            ' Provider=y is returned. Ix restarts at 1 for every line, so a pair
                            ' never spans two lines.
                            For Each SesRet In SesAdr
                                If Ix = 1 Then
                                    Ix = 2
                                    If SesRet = SesKbn Then     '最高端キー

                                        HitFlg = "OK"
                                    Else
                                        HitFlg = "NG"
                                    End If
                                Else
                                    Ix = 1
                                    If HitFlg = "OK" Then
                                        Conect = SesRet       '最高端接続先
                                        ' Exit Do leaves both the For Each and the file loop, so
                                        ' the first matching line in the file wins. Control still
                                        ' reaches the FileClose after Loop.
                                        Exit Do
                                    End If

                                End If
                            Next

                        End If
                    Loop
                    'ファイルクローズ
                    FileClose(tFileNumOpen)

                End If

                ' The result is the same when the file is missing and when no key matches, so
                ' callers cannot tell these two cases apart.
                Return Conect

            End With

        Else
            ErrRog.ErrLogTextOut(PgId & "(" & PgNM & ")", "ClassIni", "著作権の不正使用が発生しています。・・いけない事ですよ！　異常終了（著作権侵害警告エラー）。")
            Return ""

        End If

    End Function

    ''' <summary>
    ''' コントロール使用可否関数
    ''' </summary>
    ''' <param name="MeForm">このフォーム</param>
    ''' <param name="control">コントロール</param>
    ''' <param name="initi">初期値</param>
    ''' <param name="ix">配列要素数（0:単体）</param>
    ''' <param name="enbset">使用（T,t:使用 F,f使用不可）</param>
    ''' <param name="ConKbn">コントロール区分(T:テキストボックス L:ラベル C:コンボボックス)</param>
    ''' <returns>True:成功 False:失敗</returns>
    ''' <remarks>テキストボックス・ラベル・コンボボックス・チェックボックスの使用・不可制御をする</remarks>
    Public Function ConIniSetFun(ByVal MeForm As System.Windows.Forms.Form,
                               ByVal control As String,
                               ByVal initi As String,
                               ByVal ix As Integer,
                               ByVal enbset As String,
                               ByVal ConKbn As String) As String

        Dim ErrRog As New ClassErrRog


        Try

            ' When ix is 0, the method works on the single control named exactly control. When ix
            ' is above 0, the loop works on control1..controlN. A negative ix makes the loop run
            ' zero times, and the method reports success without changing anything.
            If ix = 0 Then
                GoTo EXT_PARA
            Else
                For x010 As Integer = 1 To ix

                    'テキストボックス
                    If ConKbn = "T" Or ConKbn = "t" Then
                        ' An initi of "=" keeps the current text, and any other value replaces it.
                        ' Disabling the control also forces a white background, while enabling it
                        ' leaves BackColor as it is.
                        If initi <> "=" Then
                            MeForm.Controls(control & x010).Text = initi & ""
                        End If
                        If enbset = "F" Or enbset = "f" Then
                            MeForm.Controls(control & x010).Enabled = False
                            MeForm.Controls(control & x010).Backcolor = Color.White
                        Else
                            MeForm.Controls(control & x010).Enabled = True
                        End If
                    End If

                    'ラベル
                    If ConKbn = "L" Or ConKbn = "l" Then
                        ' Labels only receive text; enbset is ignored for them.
                        If (initi <> "=") Then
                            MeForm.Controls(control & x010).Text = initi & ""
                        End If
                    End If

                    'コンボボックス
                    If ConKbn = "C" Or ConKbn = "c" Then
                        If initi <> "=" Then
                            ' For combo boxes the value of initi is never used. Any initi other
                            ' than "=" only clears the selection, through a late-bound
                            ' SelectedIndex = -1.
                            CObj(MeForm.Controls(control & x010)).SelectedIndex = -1
                        End If
                        If enbset = "F" Or enbset = "f" Then
                            MeForm.Controls(control & x010).Enabled = False
                            MeForm.Controls(control & x010).Backcolor = Color.White
                        Else
                            MeForm.Controls(control & x010).Enabled = True
                        End If
                    End If

                Next x010
                ' The return type is String, so True and False come back as the strings "True" and
                ' "False".
                ConIniSetFun = True
                Exit Function

            End If
' This block applies the same rules as the loop body to the one control whose name has no suffix.
' A ConKbn other than T, L or C (in either case) matches no branch, and the method still returns
' True.
EXT_PARA:

            'テキストボックス
            If ConKbn = "T" Or ConKbn = "t" Then
                If initi <> "=" Then
                    MeForm.Controls(control).Text = initi & ""
                End If
                If enbset = "F" Or enbset = "f" Then
                    MeForm.Controls(control).Enabled = False
                    MeForm.Controls(control).Backcolor = Color.White
                Else
                    MeForm.Controls(control).Enabled = True
                End If

            End If

            'ラベル
            If ConKbn = "L" Or ConKbn = "l" Then
                If initi <> "=" Then
                    MeForm.Controls(control).Text = initi & ""
                End If
            End If

            'コンボボックス
            If ConKbn = "C" Or ConKbn = "c" Then
                If initi <> "=" Then
                    CObj(MeForm.Controls(control)).SelectedIndex = -1
                End If
                If enbset = "F" Or enbset = "f" Then
                    MeForm.Controls(control).Enabled = False
                    MeForm.Controls(control).Backcolor = Color.White
                Else
                    MeForm.Controls(control).Enabled = True
                End If

            End If
            ConIniSetFun = True
            Exit Function

        Catch ex As System.Exception

            ' Controls(name) searches only the form's direct children and yields Nothing for an
            ' unknown name or a control nested in a container, so the property access throws and
            ' lands here. Controls handled earlier in the loop keep their changes.
            ErrRog.ErrLogTextOut(PgId & "(" & PgNM & ")", "ConIniSetFun", "　異常終了（ｺﾝﾄﾛｰﾙが見つかりません）。")
            ConIniSetFun = False
            Exit Function

        End Try

    End Function

    ''' <summary>
    ''' コントロール値 配列変換関数
    ''' </summary>
    ''' <param name="MeForm">このフォーム</param>
    ''' <param name="control">コントロール</param>
    ''' <param name="ix">配列要素数</param>
    ''' <returns>配列 一次元</returns>
    ''' <remarks>コントロール値を配列に変換</remarks>
    Public Function SejCHSetFunc(ByVal MeForm As System.Windows.Forms.Form,
                               ByVal control As String,
                               ByVal ix As Integer)

        Dim FildAry() As String = {""}
        Dim Ary_ix As Integer = 0
        Dim ErrRog As New ClassErrRog

        ' The array is sized ix+1: slot 0 holds the status and slots 1..ix hold the texts. For
        ' example, ix 2 with controls reading "a" and "b" returns {"OK","a","b"}.
        ReDim Preserve FildAry(ix)

        Try

            FildAry(0) = "OK"
            For x010 As Integer = 1 To ix
                ' Ary_ix stays equal to x010 on every pass.
                Ary_ix = Ary_ix + 1
                FildAry(Ary_ix) = MeForm.Controls(control & x010).Text

            Next x010

        Catch ex As System.Exception
            FildAry(0) = "NG"
            ErrRog.ErrLogTextOut(PgId & "(" & PgNM & ")", "SejCHSetFunc", "　異常終了（配列変換が正常に終了しませんでした）。")
            ' Because the function has no declared type, a failure returns the Boolean False
            ' instead of the array. Callers must check the result's type before indexing it.
            Return False
        End Try

        Return FildAry

    End Function

    ''' <summary>
    ''' コントロールセット関数
    ''' </summary>
    ''' <param name="MeForm">このフォーム</param>
    ''' <param name="control">コントロール</param>
    ''' <param name="FildAry">戻り配列（一次元）</param>
    ''' <param name="ix1">配列要素数（0は内で0を作成）</param>
    ''' <returns>bool</returns>
    ''' <remarks>配列をコントロールにセットする</remarks>
    Public Function SejHCSetFunc(ByVal MeForm As System.Windows.Forms.Form,
                                 ByVal control As String,
                                 ByVal FildAry() As String,
                                 ByVal ix1 As Integer)

        Dim ErrRog As New ClassErrRog

        Try

            ' Slot 0 is skipped, so an array from SejCHSetFunc can be passed back unchanged. If
            ' ix1 exceeds the array's upper bound, the loop throws partway through: texts already
            ' written stay, and the method returns False.
            For fsx As Integer = 1 To ix1
                MeForm.Controls(control & fsx).Text = FildAry(fsx)

            Next

        Catch ex As System.Exception
            ErrRog.ErrLogTextOut(PgId & "(" & PgNM & ")", "SejCHSetFunc", "　異常終了（配列変換が正常に終了しませんでした）。")
            Return False
        End Try

        Return True

    End Function
End Class
