Namespace Utility.OldVersion.DeviceManagement
''' <summary>
''' Typed list of CAccessPermission entries built on CollectionBase.
''' </summary>
Public Class CAccessPermissionCollection
    Inherits System.Collections.CollectionBase

#Region "プロパティー定義"

    Default Public Property Item(ByVal index As Integer) As CAccessPermission
        Get
            Return CType(List(index), CAccessPermission)
        End Get
        Set(ByVal Value As CAccessPermission)
            List(index) = Value
        End Set
    End Property

    Public Property ItemByFunction(ByVal _Function As CEnumDefine.EFunction) As CAccessPermission
        Get
            ' Linear search that returns the first entry with a matching FunctionKind, or Nothing.
            For Index As Integer = 0 To Count - 1
                If Item(Index).FunctionKind = _Function Then
                    Return Item(Index)
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal Value As CAccessPermission)
            ' Replaces every entry with the same FunctionKind by a copy of Value. When none
            ' matches, nothing is added.
            For Index As Integer = 0 To Count - 1
                If Item(Index).FunctionKind = Value.FunctionKind Then
                    Item(Index) = Value.Copy
                End If
            Next
        End Set
    End Property

#End Region

#Region "メソッド定義"

    Public Function Add(ByVal value As CAccessPermission) As Integer
        Return (List.Add(value))
    End Function

    Public Function IndexOf(ByVal value As CAccessPermission) As Integer
        ' IndexOf, Contains and Remove rely on Equals(Object), which CAccessPermission does not
        ' override. They therefore match the same instance, not an equal copy.
        Return (List.IndexOf(value))
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As CAccessPermission)
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As CAccessPermission)
        List.Remove(value)
    End Sub

    Public Function Contains(ByVal value As CAccessPermission) As Boolean
        Return (List.Contains(value))
    End Function


    Public Function Copy() As CAccessPermissionCollection
        Dim objInfo As CAccessPermissionCollection
        Dim Index As Integer
        objInfo = New CAccessPermissionCollection

        For Index = 0 To Count - 1
            ' Each entry is copied, so the new collection shares no CAccessPermission objects with
            ' this one.
            objInfo.Add(Item(Index).Copy)
        Next
        Return objInfo
    End Function
    Public Function Equals(ByVal objInfo As CAccessPermissionCollection) As Boolean
        Dim Index As Integer
        If objInfo Is Nothing Then Return False
        If objInfo.Count <> Count Then Return False

        ' Compares entries position by position, so the same permissions in a different order
        ' count as unequal.
        For Index = 0 To Count - 1
            If objInfo(Index).Equals(Item(Index)) = False Then Return False
        Next
        Return True
    End Function
#End Region
End Class
End Namespace
