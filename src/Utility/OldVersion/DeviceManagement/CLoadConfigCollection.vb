' Holds a typed list of CLoadConfig, one per device function. It adds lookup by function kind and
' a check that no function has been accessed. Copy and Equals work item by item through
' CLoadConfig's own Copy and Equals.
Namespace Utility.OldVersion.DeviceManagement
    Public Class CLoadConfigCollection
        Inherits CollectionBase

        Default Public Property Item(ByVal index As Integer) As CLoadConfig
            Get
                Return CType(Me.List(index), CLoadConfig)
            End Get
            Set(ByVal Value As CLoadConfig)
                Me.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the device collection, Add assigns no key, and a duplicate FunctionKind is not
        ''' rejected.
        ''' </summary>
        Public Function Add(ByVal value As CLoadConfig) As Integer
            Return (MyBase.List.Add(value))
        End Function

        Public Function IndexOf(ByVal value As CLoadConfig) As Integer
            Return (MyBase.List.IndexOf(value))
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As CLoadConfig)
            MyBase.List.Insert(index, value)
        End Sub

        Public Sub Remove(ByVal value As CLoadConfig)
            MyBase.List.Remove(value)
        End Sub

        Public Function Contains(ByVal value As CLoadConfig) As Boolean
            Return (MyBase.List.Contains(value))
        End Function


        ''' <summary>
        ''' Deep copy: each config is copied, so changes to the copy do not reach the original.
        ''' </summary>
        Public Function Copy() As CLoadConfigCollection
            Dim ResultValue As New CLoadConfigCollection
            For Ctr As Integer = 0 To Me.Count - 1
                ResultValue.Add(Item(Ctr).Copy())
            Next
            Return ResultValue
        End Function

        ''' <summary>
        ''' Order-sensitive: the same configs in another order compare unequal.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CLoadConfigCollection) As Boolean
            If objInfo Is Nothing Then
                Return False
            End If

            If objInfo.Count <> Me.Count Then
                Return False
            End If
            For Loop1 As Integer = 0 To Me.Count - 1
                If objInfo(Loop1).Equals(Me(Loop1)) = False Then
                    Return False
                End If
            Next
            Return True
        End Function
        ''' <summary>
        ''' Returns the stored config itself, not a copy, so edits affect the collection. The first
        ''' match wins, and Nothing is returned if no config has that kind.
        ''' </summary>
        Public ReadOnly Property ItemByFunction(ByVal func As CEnumDefine.EFunction) As CLoadConfig
            Get
                ItemByFunction = Nothing
                For Loop1 As Integer = 0 To Me.Count - 1
                    If Item(Loop1).FunctionKind = func Then
                        Return Item(Loop1)
                    End If
                Next Loop1
            End Get
        End Property

        ''' <summary>
        ''' True only if every config still has the sentinel access date. An empty collection also
        ''' returns True, because no item fails the check.
        ''' </summary>
        Public Function IsNoAccess() As Boolean
            For Loop1 As Integer = 0 To Me.Count - 1
                If Me.Item(Loop1).IsNoAccess Then
                Else
                    Return False
                End If
            Next

            Return True
        End Function

    End Class
End Namespace
