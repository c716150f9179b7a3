Namespace AppOption.RegistGroup
''' <summary>
''' A registration group entry; Copy returns a separate instance carrying the same three fields.
''' </summary>
Public Class CRegistGroup
    Public GroupNumber As Integer
    Public GroupName As String
    Public IsDefault As Boolean

    Public Function Copy() As CRegistGroup
        Dim result As CRegistGroup = New CRegistGroup
        result.GroupName = GroupName
        result.GroupNumber = GroupNumber
        result.IsDefault = IsDefault
        Return result
    End Function

    Public Sub New()
    End Sub

    ''' <summary>
    ''' GroupNumber stays 0 here; only CRegistGroupList.Add(String) assigns a number, taken from the
    ''' list size.
    ''' </summary>
    Public Sub New(ByVal _GroupName As String)
        GroupName = _GroupName
        IsDefault = False
        GroupNumber = 0
    End Sub
End Class
End Namespace
