' String helpers for the project's generated resources: a direct lookup by resource ID, and a
' function that strips a keyboard-access ampersand from a caption.
Namespace Utility
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' V4リソース用ユーティリティクラス
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' ----------------------------------------------------------------------------
    Public Class CV4Resource

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' リソースIDの文字列からリソースを取得する。（GetStringの代替え）
        ''' </summary>
        ''' <param name="resourceID">リソースID</param>
        ''' <returns>リソース値</returns>
        ''' <remarks>
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' --------------------------------------------------------------------------------
        Public Shared Function GetResource(ByVal resourceID As String) As String
            ' GetString with no culture argument uses the current UI culture and returns Nothing
            ' for an unknown ID. Unlike CResourceUtility, there is no English fallback and no "_"
            ' marker.
            Return My.Resources.ResourceManager.GetString(resourceID)
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' ショートカットキーの削除
        ''' </summary>
        '''<param name="target">対象オブジェクト</param>
        ''' <returns>ショートカットキーを削除した文字列</returns>
        ''' <remarks>
        '''  ex.   Person(&D)Search -> PersonSearch
        '''  ex.   &DPersonSearch    -> PersonSearch
        '''  ex.   Person&DSearch    -> PersonSearch
        '''  ex.   Person(&D)Search -> PersonSearch
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' --------------------------------------------------------------------------------
        Public Shared Function ClearKey(ByVal target As String) As String
            Dim Clear As String = ""
            Dim Key As String = ""

            Dim iRRPos2 As Integer
            ' First tries the bracketed form, where "(&" is followed by one character and ")" sits
            ' exactly three positions later. "Person(&D)Search" finds "(&" at 7 and ")" at 10, so
            ' "Person" and the tail "Search" join to "PersonSearch". When the bracket is at the
            ' end, "Search(&S)" becomes "Search".
            Dim iRRPos1 As Integer = InStr(target, "(&")
            If iRRPos1 > 0 Then
                iRRPos2 = InStr(iRRPos1, target, ")")
            Else
                iRRPos2 = 0
            End If
            'カッコで囲ってるだけの場合
            If iRRPos1 > 0 AndAlso iRRPos2 - iRRPos1 = 3 Then
                If iRRPos2 = Len(target) Then
                    Clear = Left(target, CInt(iRRPos1 - 1))
                Else
                    Clear = Left(target, CInt(iRRPos1 - 1)) & Mid(target, CInt(iRRPos2 + 1), CInt(target.Length - iRRPos2))
                End If
                Key = Mid(target, CInt(iRRPos1 + 2), 1)
            Else
                '通常のケース
                iRRPos1 = InStr(target, "&")
                ' Otherwise the first single ampersand is dropped, and a doubled "&&" is skipped
                ' as a literal. "Person&DSearch" gives "PersonDSearch", keeping the letter; "A &&
                ' B&C" gives "A && BC"; "&&Save" has no single ampersand and is returned
                ' unchanged.
                If iRRPos1 > 0 Then
                    Key = Mid(target, CInt(iRRPos1 + 1), 1)
                    Do While Key = "&"
                        iRRPos1 = InStr(iRRPos1 + 2, target, "&")
                        If iRRPos1 > 0 Then
                            Key = Mid(target, CInt(iRRPos1 + 1), 1)
                        Else
                            Key = ""
                        End If
                    Loop
                End If
                If iRRPos1 > 0 Then
                    Dim b As Boolean = True
                    iRRPos2 = iRRPos1
                    Clear = Left(target, CInt(iRRPos1 - 1)) & Mid(target, CInt(iRRPos1 + 1), Len(target) - 1)
                    Key = Mid(target, CInt(iRRPos1 + 1), 1)
                End If
            End If
            ' When nothing was removed, including for an empty input, the input is returned as it
            ' is.
            If Clear = "" Then
                Clear = target
            End If

            ' An ampersand followed by a space is not treated as an access key, so "Save & Exit"
            ' comes back unchanged.
            If " ".Equals(Key) Then
                Key = ""
                Clear = target
            End If

            If Key IsNot Nothing AndAlso Not "".Equals(Key) Then
                Key = Key.ToUpper
            End If

            Return Clear
        End Function
    End Class
End Namespace
