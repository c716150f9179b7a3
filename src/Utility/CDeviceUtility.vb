' Decides whether two device beans describe the same device by comparing their "MacAddress" values
' first and their "HostAddress" values second, so a match on either one makes them duplicates. The
' list overloads scan the list in order and stop at the first match, either reporting that there
' is one or returning that bean's "Key" value. A missing or empty value never matches, so two
' beans with blank addresses are not duplicates.
Imports psdaCDC_Bean = DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean

Namespace Utility
Public Class CDeviceUtility
    Public Shared Function IsDuplicate( _
            ByVal target As psdaCDC_Bean, _
            ByVal sourceList As List(Of psdaCDC_Bean)) As Boolean
        For Each source As psdaCDC_Bean In sourceList
            If True = IsDuplicate(target, source) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Shared Function GetSameDeviceKey( _
            ByVal target As psdaCDC_Bean, _
            ByVal sourceList As List(Of psdaCDC_Bean)) As String
        For Each source As psdaCDC_Bean In sourceList
            If True = IsDuplicate(target, source) Then
                ' The Key comes from the first matching bean in list order, and "" is returned
                ' when no bean matches or the list is empty.
                Return source.GetValueAsString("Key")
            End If
        Next
        Return ""
    End Function

    Public Shared Function IsDuplicate( _
            ByVal source As psdaCDC_Bean, _
            ByVal dest As psdaCDC_Bean) As Boolean
        ' HostAddress only decides when the MAC values differ or one is blank; for example, two
        ' beans with different MACs but the same host address still count as duplicates.
        If True = IsDuplicate(source, dest, "MacAddress") Then
            Return True
        ElseIf True = IsDuplicate(source, dest, "HostAddress") Then
            Return True
        End If
        Return False
    End Function

    Private Shared Function IsDuplicate( _
            ByVal source As psdaCDC_Bean, _
            ByVal dest As psdaCDC_Bean, _
            ByVal itemName As String) As Boolean
        Dim sourceValue As String = source.GetValueAsString(itemName)
        Dim destValue As String = dest.GetValueAsString(itemName)

        ' A blank value on either side returns False before comparing, so missing data never joins
        ' two devices.
        If sourceValue Is Nothing OrElse _
                sourceValue.Equals(String.Empty) Then
            Return False
        End If

        If destValue Is Nothing OrElse _
                destValue.Equals(String.Empty) Then
            Return False
        End If

        ' String.Equals compares ordinally and is case-sensitive, so "AA" and "aa" do not match.
        If sourceValue.Equals(destValue) Then
            Return True
        End If

        Return False
    End Function
End Class
End Namespace
