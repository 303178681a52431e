''' <summary>
''' Helpers for postal code formatting, half-width and full-width conversion, kana conversion and
''' truncation by Shift_JIS byte length. Each method is independent and works only on its arguments.
''' </summary>
Public Class ClassFormat
    ''郵便番号の編集（表示用）
    ''「9〒」の時は「999-9999」形式に編集、「〒9」の時はハイフンを除去する
    Public Function YubinFormatFunc(ByVal HnKbn As String, _
                                    ByVal TextNM As String) As String

        YubinFormatFunc = ""
        ' Both the full-width and half-width spellings of the mode are accepted. Any other HnKbn
        ' value makes the function return "".
        If HnKbn = "〒９" Or HnKbn = "〒9" Then
            YubinFormatFunc = TextNM
            If TextNM.Contains(Chr(45)) = True Then
                YubinFormatFunc = TextNM.Replace(Chr(45), "")
            End If
        End If

        If HnKbn = "９〒" Or HnKbn = "9〒" Then
            YubinFormatFunc = TextNM
            If TextNM.Contains(Chr(45)) = True Then
                YubinFormatFunc = TextNM.Replace(Chr(45), "")
            End If
            ' Hyphens are removed first, so input with or without one is reformatted the same way:
            ' "1234567" and "123-4567" both give "123-4567". Shorter input still gets the hyphen,
            ' so "12" gives "12-".
            YubinFormatFunc = Mid(YubinFormatFunc, 1, 3) & Chr(45) & Mid(YubinFormatFunc, 4, 4)

        End If
        Return YubinFormatFunc

    End Function

    '半角／全角 変換
    Public Function StrHanZenFunc(ByVal TextNM As String, ByVal ketasu As Integer) As String

        StrHanZenFunc = StrConv(TextNM, VbStrConv.Wide)
        ' Mid cuts the result to ketasu characters, counted after conversion. A ketasu longer than
        ' the string returns the whole string.
        StrHanZenFunc = Mid(StrHanZenFunc, 1, ketasu)

    End Function

    Public Function StrZenHanFunc(ByVal TextNM As String, ByVal ketasu As Integer) As String

        StrZenHanFunc = StrConv(TextNM, VbStrConv.Narrow)
        StrZenHanFunc = Mid(StrZenHanFunc, 1, ketasu)

    End Function

    Public Function StrZenKnaFunc(ByVal TextNM As String, ByVal ketasu As Integer) As String

        ' Hiragana becomes katakana first, then widening turns any half-width katakana into
        ' full-width.
        StrZenKnaFunc = StrConv(TextNM, VbStrConv.Katakana)
        StrZenKnaFunc = StrConv(StrZenKnaFunc, VbStrConv.Wide)
        StrZenKnaFunc = Mid(StrZenKnaFunc, 1, ketasu)

    End Function

    Public Function StrHanKnaFunc(ByVal TextNM As String, ByVal ketasu As Integer) As String

        StrHanKnaFunc = StrConv(TextNM, VbStrConv.Katakana)
        ' Narrowing after the katakana step produces half-width katakana.
        StrHanKnaFunc = StrConv(StrHanKnaFunc, VbStrConv.Narrow)
        StrHanKnaFunc = Mid(StrHanKnaFunc, 1, ketasu)

    End Function

    '全角／半角　バイトチェック
    Public Function StrByteChk(ByVal stTarget As String, ByVal ketasu As Integer) As String

        Dim nLength As Integer
        Dim bCaptionByte As Byte()

        ' The length is counted in Shift_JIS bytes: half-width characters take one byte and
        ' full-width ones two.
        nLength = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
        bCaptionByte = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(stTarget)

        '一度全部取得する
        If nLength > ketasu Then
            ' Only the first ketasu bytes are decoded, and then the last decoded character is
            ' dropped, which is where a double-byte character split by the cut ends up. For
            ' example, "ABCDE" with ketasu 3 gives "AB".
            StrByteChk = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(bCaptionByte, 0, ketasu)
            StrByteChk = StrByteChk.Substring(0, StrByteChk.Length - 1)
        Else
            If nLength = ketasu Then
                ' When the length is exactly ketasu bytes the last character is still dropped, so
                ' "ABC" with ketasu 3 gives "AB".
                StrByteChk = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(bCaptionByte, 0, ketasu)
                StrByteChk = StrByteChk.Substring(0, StrByteChk.Length - 1)
            Else
                ' Strings shorter than the limit are returned unchanged.
                StrByteChk = stTarget
            End If
        End If

    End Function

End Class
