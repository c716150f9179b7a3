' Validates text entered by a user: IPv4 and IPv6 addresses, port numbers, decimal numbers with
' digit limits, ASCII and alphanumeric content, and password rules. All members are shared and
' need no instance. IsIPAddress and IsPortNo return numeric codes, and the others return Booleans.
' CheckDecimalInData takes its separator from GetNumberDecimalSeparator, so its result depends on
' the current culture.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Namespace Utility.UIUtility
    Public Class CCheckUtil

        ''' <summary>
        ''' Overwritten on every call to GetNumberDecimalSeparator, so it holds the separator from
        ''' the most recent call.
        ''' </summary>
        Private Shared m_NumberDecimalSeparator As String

        ''' <summary>
        ''' IPアドレスの空白,不正をチェックする
        ''' </summary>
        ''' <param name="strIPAddress">IPアドレス</param>
        ''' <returns>0:OK、1:空白、2:不正</returns>
        ''' <remarks></remarks>
        Public Shared Function IsIPAddress(ByVal strIPAddress As String) As Integer
            ' In Visual Basic, comparing Nothing with an empty string gives True, so Nothing also
            ' returns 1.
            If strIPAddress = "" Then
                'IPアドレスが空白
                Return 1
            End If

            ' Exactly four parts are required: 1.2.3 has upper bound 2 and returns 2, as does any
            ' text containing a comma or a plus sign.
            Dim IPArray() As String = strIPAddress.Split("."c)
            If IPArray.GetUpperBound(0) <> 3 Or strIPAddress.IndexOf(","c) > -1 Or strIPAddress.IndexOf("+"c) > -1 Then
                'キャッチされたIPアドレスが書式と異なっている
                Return 2
            End If

            '4オクテットに分解された各々の値を評価する
            If Not IsNumeric(IPArray(0)) Or Not IsNumeric(IPArray(1)) Or Not IsNumeric(IPArray(2)) Or Not IsNumeric(IPArray(3)) Then
                Return 2
            End If
            If CInt(IPArray(0)) < 0 Or CInt(IPArray(0)) > 255 Or CInt(IPArray(1)) < 0 Or CInt(IPArray(1)) > 255 Or CInt(IPArray(2)) < 0 Or CInt(IPArray(2)) > 255 Or CInt(IPArray(3)) < 0 Or CInt(IPArray(3)) > 255 Then
                Return 2
            End If

            'OK
        End Function


        ''' <summary>
        ''' IPV4として有効かを検証する
        ''' </summary>
        ''' <param name="target"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsIPV4(ByVal target As String) As Boolean
            Try
                ' Parse throws on text that is not an address and on Nothing, and the catch turns
                ' that into False. Parse also accepts short forms such as 10.1, so the part checks
                ' below are still needed.
                Dim parsedAddress As IPAddress = IPAddress.Parse(target)
                '分割関数を使用した方法
                Dim strArray As String() = target.Split("."c)
                ' Only the dotted four-part form passes: 10.1 parses but has two parts, and an
                ' IPv6 literal without dots is a single part, so both give False.
                If strArray.Length <> 4 Then
                    Return False
                End If
                For Each one As String In strArray
                    If one IsNot Nothing Then
                        If one.Trim.Equals("") Then
                            Return False
                        End If
                        ' Each part must be non-blank and at most three characters long, so a part
                        ' such as 0004 is rejected.
                        If one.Length <= 3 Then
                            Continue For
                        End If
                    End If
                    Return False
                Next
                Return True
            Catch ex As Exception
            End Try
            Return False
        End Function
        ''' <summary>
        ''' IPV6として有効かを検証する
        ''' </summary>
        ''' <param name="source"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsIPV6(ByVal source As String) As Boolean
            Try
                ' Only a literal address is accepted, and no lookup is made. A host name
                ' returns False.
                Dim parsedAddress As IPAddress = Nothing
                Dim addresses As IPAddress() = Nothing
                ' TryParse does not throw; a failed parse leaves addresses as Nothing, which gives
                ' False below.
                If IPAddress.TryParse(source, parsedAddress) Then
                    addresses = New IPAddress() {parsedAddress}
                End If
                If addresses Is Nothing OrElse addresses.Length = 0 Then
                    Return False
                Else
                    If addresses(0).AddressFamily = AddressFamily.InterNetworkV6 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Catch ex As Exception
            End Try
            Return False
        End Function

        ''' <summary>
        ''' ポート番号チェック処理
        ''' 指定ポートが1～65535の範囲内かチェックする
        ''' </summary>
        ''' <param name="strPortNo">ポート番号</param>
        ''' <returns>0:OK,1:空白,2:数値ではない,3:範囲外</returns>
        ''' <remarks></remarks>
        Public Shared Function IsPortNo(ByVal strPortNo As String) As Integer
            Try
                '空白チェック
                If strPortNo = "" Then
                    Return 1
                End If

                Dim lngPort As Integer
                ' Integer.TryParse fails on letters and on values beyond the Integer range, such
                ' as 99999999999, and both give 2. It accepts a leading sign and surrounding
                ' spaces, so +80 and -1 pass this step.
                If Not Integer.TryParse(strPortNo, lngPort) Then
                    Return 2
                End If

                If Not IsNumeric(strPortNo) Then
                    Return 2
                End If
                ' Sign and separator characters give 3, so +80 is rejected even though its value
                ' is in range. Otherwise the value must lie between 1 and 65535: 0 and 65536 give
                ' 3, and 8080 gives 0.
                If strPortNo.IndexOf("+"c) > -1 Or strPortNo.IndexOf(","c) > -1 Or strPortNo.IndexOf("-"c) > -1 Or strPortNo.IndexOf("."c) > -1 Or CInt(strPortNo) < 1 Or CInt(strPortNo) > 65535 Then
                    Return 3
                End If
                Return 0

            Catch ex As Exception
                ' Any unexpected conversion error is reported with the not-numeric code.
                Return 2
            End Try
        End Function


        ''' <summary>
        ''' 指定された小数の整数部と少数部を含む全体の桁数をチェックする
        ''' </summary>
        ''' <param name="sData">チェック対象の文字列</param>
        ''' <param name="iMaxUp">整数部の桁数</param>
        ''' <param name="iMaxDown">少数部の桁数</param>
        ''' <returns>True:桁数OK,False:桁数オーバー</returns>
        ''' <remarks></remarks>
        Public Shared Function CheckDecimalInData(ByVal sData As String, ByVal iMaxUp As Integer, ByVal iMaxDown As Integer) As Boolean
            Dim i As Integer
            Dim sTemp As String
            Dim bDecimalFlag As Boolean
            Dim TMP As String
            Dim iUpperCount As Integer
            Dim iDownCount As Integer
            Try
                bDecimalFlag = False

                ' Assigning to the function name sets the value that Exit Function and the end of
                ' the function return. It starts as True and is set to False at the first failure.
                CheckDecimalInData = True

                TMP = ""
                iUpperCount = 0
                iDownCount = 0
                ' Mid is 1-based, so the loop runs from 1 to the length. An empty or Nothing
                ' string skips the loop and returns True.
                For i = 1 To Len(sData)
                    sTemp = Mid(sData, i, 1)
                    Select Case sTemp
                        ' Digits count toward the integer part until a separator has been seen,
                        ' and toward the fractional part after that.
                        Case "0" To "9"
                            TMP = TMP + sTemp
                            If bDecimalFlag Then
                                iDownCount = iDownCount + 1
                            Else
                                iUpperCount = iUpperCount + 1
                            End If
                        ' The separator comes from the current culture, so 1.5 passes where that
                        ' separator is a period and fails where it is a comma. A second separator
                        ' fails at once.
                        Case GetNumberDecimalSeparator()
                            If bDecimalFlag = True Then
                                CheckDecimalInData = False
                                Exit Function
                            Else
                                TMP = TMP + sTemp
                                bDecimalFlag = True
                            End If
                        Case Else
                            ' Any other character, including a minus sign, a space or a group
                            ' separator, fails.
                            CheckDecimalInData = False
                            Exit Function
                    End Select
                Next i

                ' For example, 123.45 with limits 3 and 2 gives counts 3 and 2 and returns True,
                ' while 1234.5 with an integer limit of 3 gives 4 and returns False.
                If iUpperCount > iMaxUp Then
                    CheckDecimalInData = False
                    Exit Function
                End If
                If iDownCount > iMaxDown Then
                    CheckDecimalInData = False
                    Exit Function
                End If
            Catch ex As Exception
            Finally
            End Try
        End Function

        ''' <summary>
        ''' 入力されたデータがASCII文字セットに含まれているかをチェックします
        ''' </summary>
        ''' <param name="strCheckValue">判定を行う文字列</param>
        ''' <returns>True:OK(ASCII文字セットに含まれる),False:NG(ASCII文字セットに含まれない)</returns>
        ''' <remarks></remarks>
        Public Shared Function IsAscii(ByVal strCheckValue As String) As Boolean
            Dim chkOk As Boolean = True
            ' UTF-8 encodes every non-ASCII character as bytes of 0x80 or more, so a single byte
            ' above 0x7F marks one; é becomes 0xC3 0xA9 and returns False. An empty string gives
            ' an empty array with UBound -1 and returns True, while Nothing throws
            ' ArgumentNullException.
            Dim byteArray() As Byte = Encoding.UTF8.GetBytes(strCheckValue)

            For Count As Integer = 0 To UBound(byteArray)
                If byteArray(Count) < &H0 Or byteArray(Count) > &H7F Then
                    chkOk = False
                    Exit For
                End If
            Next

            byteArray = Nothing
            Return chkOk
        End Function

        ''' <summary>
        ''' 入力されたデータがアルファベット(a/A～z/Z)・数字(0～9)に含まれているかをチェックする
        ''' </summary>
        ''' <param name="strCheckValue">判定を行う文字列</param>
        ''' <param name="bInSpace">スペースを含んでの判定かどうか:必要ならTrue:スペース含む(&H20から),False:スペース含まない(&H21から)</param>
        ''' <returns>True:OK(アルファベット・数字に含まれる),False:False(アルファベット・数字に含まれない)</returns>
        ''' <remarks></remarks>
        Public Shared Function IsAlphabetOrNumerical(ByVal strCheckValue As String, ByVal bInSpace As Boolean) As Boolean
            Dim chkOk As Boolean = True
            ' Sets the lowest allowed byte: 0x20 admits the space and 0x21 excludes it, because
            ' the range tests below never reject 0x20 themselves.
            Dim lngStart As Byte

            If bInSpace = True Then
                lngStart = &H20
            Else
                lngStart = &H21
            End If

            Dim byteArray() As Byte = Encoding.UTF8.GetBytes(strCheckValue)
            For Count As Integer = 0 To UBound(byteArray)
                ' The allowed bytes are 0x30 to 0x39, 0x41 to 0x5A and 0x61 to 0x7A, plus the
                ' space when bInSpace is True; every other byte fails, including every byte of a
                ' non-ASCII character. For ab 1, bInSpace True returns True and False returns
                ' False.
                If byteArray(Count) < lngStart Or _
                    (byteArray(Count) > &H20 And byteArray(Count) < &H30) Or _
                    (byteArray(Count) > &H39 And byteArray(Count) < &H41) Or _
                    (byteArray(Count) > &H5A And byteArray(Count) < &H61) Or _
                    byteArray(Count) > &H7A Then

                    chkOk = False
                    Exit For
                End If
            Next
            byteArray = Nothing

            Return chkOk
        End Function

        ''' <summary>
        ''' パスワードの入力規則をチェック（8文字以上で、すべて同一文字ではないこと）
        ''' </summary>
        ''' <param name="_Password">パスワード</param>
        ''' <returns>入力規則に適合していればTrue、適合しない場合はFalse</returns>
        ''' <remarks></remarks>
        Public Shared Function PasswordAgreementOk(ByVal _Password As String) As Boolean
            If _Password Is Nothing Then
                Return False
            End If
            ' Length counts UTF-16 code units, not displayed characters.
            If _Password.Length < 8 Then
                Return False
            End If
            ' Builds a string of the first character repeated to the full length. Equality means
            ' every character is the same, so aaaaaaaa fails and aaaaaaab passes.
            Dim repeatChar As Char = _Password.Chars(0)
            If _Password.Equals(New String(repeatChar, _Password.Length)) Then
                'すべて同一文字
                Return False
            End If
            'OK
            Return True
        End Function

        ''' <summary>
        ''' 数値の小数点記号を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetNumberDecimalSeparator() As String
            ' The separator is read from the current thread's culture on each call, so a culture
            ' change takes effect at the next check.
            m_NumberDecimalSeparator = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            Return m_NumberDecimalSeparator
        End Function

    End Class
End Namespace
