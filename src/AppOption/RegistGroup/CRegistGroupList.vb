Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader

Namespace AppOption.RegistGroup
''' <summary>
''' Typed collection of CRegistGroup, stored as XML through CXmlUtil at the path remembered by
''' CreateInstance; a list built with New has no path to save to.
''' </summary>
Public Class CRegistGroupList
    Inherits System.Collections.CollectionBase

    Protected m_FileName As String

    Public Sub New()
    End Sub

    Default Public Property Item(ByVal index As Integer) As CRegistGroup
        Get
            Return CType(List(index), CRegistGroup)
        End Get
        Set(ByVal Value As CRegistGroup)
            List(index) = Value
        End Set
    End Property

    Public Function Add(ByVal value As CRegistGroup) As Integer
        Return List.Add(value)
    End Function

    Public Function Add(ByVal GroupName As String) As Integer
        Dim group As CRegistGroup = New CRegistGroup
        group.GroupName = GroupName
        ' The number is the count before adding, so it matches the new index only while nothing
        ' has been removed or inserted: numbered 0, 1, 2, remove 1, then the next group added gets
        ' 2 again.
        group.GroupNumber = List.Count
        group.IsDefault = False
        Return List.Add(group)
    End Function

    Public Function IndexOf(ByVal value As CRegistGroup) As Integer
        Return List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As CRegistGroup)
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As CRegistGroup)
        List.Remove(value)
    End Sub

    Public Function Contains(ByVal value As CRegistGroup) As Boolean
        Return List.Contains(value)
    End Function

    Public Function Contains(ByVal GroupName As String) As Boolean
        ' A Nothing or empty name counts as already present, so duplicate checks reject blank
        ' names; otherwise matching is exact and case-sensitive.
        If GroupName Is Nothing OrElse GroupName.Equals("") Then
            Return True
        End If
        Dim idx As Integer
        For idx = 0 To Count - 1
            If GroupName.Equals(Me(idx).GroupName) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub Save()
        CXmlUtil.Save(m_FileName, Me)
    End Sub

    Public Shared Function CreateInstance(ByVal sFileName As String) As CRegistGroupList
        Dim fileInfo As System.IO.FileInfo
        Dim result As CRegistGroupList = New CRegistGroupList
        fileInfo = New System.IO.FileInfo(sFileName)
        If fileInfo.Exists Then
            ' Loading replaces result with the deserialized list, so the file name has to be set
            ' after the load.
            result = CType(CXmlUtil.LoadFromFile(sFileName, result), CRegistGroupList)
            result.m_FileName = sFileName
        Else
            ' A missing file yields one group marked default, and the file is written at once so
            ' later calls load it.
            Dim defaultGroup As CRegistGroup = New CRegistGroup("Default Group")
            defaultGroup.IsDefault = True
            result.Add(defaultGroup)
            result.m_FileName = sFileName
            CXmlUtil.Save(sFileName, result)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the name of the first group marked default, or an empty string when none is marked.
    ''' </summary>
    Public Function GetDefaultGroupName() As String
        Dim idx As Integer
        For idx = 0 To Count - 1
            If Me(idx).IsDefault Then
                Return Me(idx).GroupName
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Clears every flag and sets only the given index; an index outside 0 to Count - 1 leaves no
    ''' default.
    ''' </summary>
    Public Sub SetDefault(ByVal index As Integer)
        Dim idx As Integer
        For idx = 0 To Count - 1
            If Me(idx).IsDefault Then
                Me(idx).IsDefault = False
            End If
            If idx = index Then
                Me(idx).IsDefault = True
            End If
        Next
    End Sub
End Class
End Namespace
