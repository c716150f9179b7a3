Imports System.Collections.Generic
Imports System.Text
Imports System.Management
Imports System.Collections

Namespace Utility.OldVersion.Crypto

    ''' <summary>
    ''' キー作成機能
    ''' </summary>
    ''' <remarks></remarks>
    Public Class KeyControl

        ''' <summary>
        ''' 暗号化用キー取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetCryptoKey() As String
            ' Base64 of the 12-byte value is 16 characters with no padding. The key depends only
            ' on the chosen adapter's MAC, so it repeats on one machine while that adapter stays
            ' first. Empty text means no MAC could be read.
            Dim bytes As Byte() = GetAccessPassForGetData()
            If bytes Is Nothing Then
                '取得できなかった
                '----------------
                Return ""
                '----------------
            End If
            Return System.Convert.ToBase64String(bytes)

        End Function
        ''' <summary>
        ''' 復号化用キー取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetAccessPassForGetData() As Byte()
            '結果保持用
            Dim result(11) As Byte
            'MACアドレス取得
            Dim macByte() As Byte = KeyControl.GetMacAddressByBytes()
            ' Nothing here means GetMacAddressByBytes found no usable address.
            If macByte Is Nothing Then
                'Mac取れず終了
                Return Nothing
            End If
            '6byteコピー
            Array.Copy(macByte, result, 6)
            ' The six MAC bytes fill positions 0–5, then again 6–11. After the pair swap, bytes
            ' b0..b5 end up as b1 b0 b3 b2 b5 b4 b1 b0 b3 b2 b5 b4.
            Array.Copy(macByte, 0, result, 6, 6)
            '入替
            KeyControl.shuffleByteForGetData(result)
            Return result
        End Function
        ''' <summary>
        ''' 暗号化用キー取得（旧仕様用）
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetAccessPassForSetData() As Byte()
            '結果保持用
            Dim result(11) As Byte
            'MACアドレス取得
            Dim macByte() As Byte = KeyControl.GetMacAddressByBytes()
            '２つづつコピーループ
            For i As Integer = 0 To macByte.Length - 1
                ' Writes each MAC byte twice in a row, so b0..b5 gives b0 b0 b1 b1 … b5 b5 across
                ' all 12 slots, with no swap afterwards.
                result(i * 2) = macByte(i)
                result(i * 2 + 1) = macByte(i)
            Next
            Return result
        End Function

        ''' <summary>
        ''' MACアドレス取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetMacAddressByBytes() As Byte()
            ' Expects WMI's colon-separated form of six hex pairs. When no adapter qualified, the
            ' split leaves fewer than six parts and Nothing is returned.
            Dim sMacString As String = KeyControl.getMacAddressOnlyIPEnabled()
            Dim result() As Byte = New Byte(5) {}
            Dim stringMac() As String = sMacString.Split(":"c)
            If stringMac.Length < result.Length Then
                'エラー
                Return Nothing
                '--------------
            End If
            For index As Integer = 0 To stringMac.Length - 1
                ' The first two characters of each part are joined after "&H" and parsed as hex by
                ' CByte. For example, "1F" becomes &H1F = 31.
                result(index) = CByte("&H" & stringMac(index)(0) & stringMac(index)(1))
            Next
            Return result
        End Function

        ''' <summary>
        ''' MACアドレス取得（旧型）
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetMacAddress_Old() As String
            '毎回、MACアドレスが返されないと終了するまで操作受付できない
            Dim searcher As ManagementObjectSearcher
            ' Returns the first non-empty MACAddress in the order WMI lists adapters, with no IP
            ' filter. Any error gives empty text.
            Dim collection As ManagementObjectCollection
            Dim mo As System.Management.ManagementObject
            Try
                'MacAddressがあるやつのみ
                searcher = New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
                collection = searcher.Get()

                'Macが初期値でない場合、Macアドレスが採用
                For Each mo In collection
                    If mo.Item("MacAddress") Is Nothing = False AndAlso CStr(mo.Item("MacAddress")) <> "" Then
                        Return CStr(mo.Item("MacAddress"))
                    End If
                Next
                '無ければ
                Return ""
            Catch ex As Exception
                'MACアドレスが取れない
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' IP有効なデバイス先頭のMACアドレスを返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function getMacAddressOnlyIPEnabled() As String
            ' The SortedList keys adapters by WMI Index, so GetByIndex(0) gives the enabled
            ' adapter with the lowest Index whatever order WMI returns. A repeated Index makes Add
            ' throw, and the Catch turns that into empty text.
            Dim nicList As New SortedList
            Try
                'MacAddressがあるやつのみ
                Dim searcher As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE MACAddress is not null")
                '全ての_NetworkAdapterConfiguration(物理IFとは限らない)
                Dim collection As ManagementObjectCollection = searcher.Get()
                'Macが初期値でない場合、Macアドレスが採用
                For Each mo As System.Management.ManagementObject In collection
                    Dim index As Integer = Convert.ToInt32(mo.Item("Index"))
                    Dim macAddress As String = Convert.ToString(mo.Item("MacAddress"))
                    ' Convert.ToBoolean of a missing IPEnabled value gives False, so such adapters
                    ' are skipped.
                    Dim ipEnabled As Boolean = Convert.ToBoolean(mo.Item("IPEnabled"))
                    'IP有効かつ有効なMACが取れること
                    If ipEnabled AndAlso macAddress IsNot Nothing AndAlso Not macAddress.Equals("") Then
                        Dim nic As New CNicInfo(index, macAddress)
                        nicList.Add(index, nic)
                    End If
                Next
                If nicList.Count > 0 Then
                    Return CType(nicList.GetByIndex(0), CNicInfo).MacAddress
                Else
                    Return ""
                End If
            Catch ex As Exception
                'MACアドレスが取れない
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' バイト入れ替え
        ''' </summary>
        ''' <param name="target"></param>
        ''' <remarks></remarks>
        Private Shared Sub shuffleByteForGetData(ByVal target As Byte())
            ' Swaps in place, and the caller sees the change because it holds the same array.
            ' Nothing or an odd length leaves the array unchanged. For 12 bytes the loop runs six
            ' times, swapping (0,1), (2,3) … (10,11).
            If target Is Nothing Then
                Return
            End If
            If target.Length Mod 2 <> 0 Then
                Return
            End If
            'ループ回数=要素の半分
            For i As Integer = 0 To target.Length \ 2 - 1
                '交換先のインデックス
                Dim one As Integer = i * 2
                Dim two As Integer = one + 1
                'Swap
                Dim swap As Byte = target(one)
                target(one) = target(two)
                target(two) = swap
            Next
        End Sub

    End Class


End Namespace
