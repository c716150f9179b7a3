' Keeps a device bean's "AccessLimitTargetList" value, a semicolon-separated string of target IDs,
' in step with add, remove and membership requests. Each public operation reads the string and
' parses it with ConvertToHashtable into a Hashtable keyed by ID, then works on the keys. The add
' and remove operations write the result back through ConverToIdString, and nothing is kept
' between calls.
Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace Utility.DataConvert


  Public Class CAccessLimitConverter

#Region "Enum-class"


#End Region

#Region "Delegate-Eventhandler"


#End Region

#Region "Fields"


#End Region

#Region "Property accessor helper methods"


#End Region

#Region "Constructors"


#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Adds IDs as a set union, because assigning by key overwrites: an ID already present or
    ''' repeated in targetIDList ends up once. E.g. "a;b" plus {"b","c"} gives three IDs, in the
    ''' Hashtable's order rather than the input's.
    ''' </summary>
    Public Shared Sub AppendAccessId(ByVal target As Bean, ByVal targetIDList As StringCollection)

      Dim sourceIDs As String = target.GetValueAsString("AccessLimitTargetList")
      Dim sourceHash As Hashtable = ConvertToHashtable(sourceIDs)
      For Each targetID As String In targetIDList
        sourceHash(targetID) = targetID
      Next
      Dim newIDs As String = ConverToIdString(sourceHash)
      target.SetValue("AccessLimitTargetList", newIDs)

    End Sub

    ''' <summary>
    ''' IDs that are not present are skipped, and removing every ID writes an empty string.
    ''' </summary>
    Public Shared Sub RemoveAccessId(ByVal target As Bean, ByVal targetIDList As StringCollection)
      Dim sourceIDs As String = target.GetValueAsString("AccessLimitTargetList")
      Dim sourceHash As Hashtable = ConvertToHashtable(sourceIDs)
      For Each targetID As String In targetIDList
        If sourceHash.Contains(targetID) Then
          sourceHash.Remove(targetID)
        End If
      Next
      Dim newIDs As String = ConverToIdString(sourceHash)
      target.SetValue("AccessLimitTargetList", newIDs)

    End Sub

#Region "Util methods"

    ''' <summary>
    ''' Matches only by exact, case-sensitive string key.
    ''' </summary>
    Public Shared Function IsTarget(ByVal target As Bean, ByVal targetID As String) As Boolean

      Dim sourceIDs As String = target.GetValueAsString("AccessLimitTargetList")
      Dim sourceHash As Hashtable = ConvertToHashtable(sourceIDs)
      If sourceHash.Contains(targetID) Then
        Return True
      Else
        Return False
      End If

    End Function

    ''' <summary>
    ''' Splits on ';' and drops empty pieces, so "a;;b;" yields the keys a and b, each mapped to
    ''' itself.
    ''' </summary>
    Public Shared Function ConvertToHashtable(ByVal idlist As String) As Hashtable
      Dim tmp As String = idlist
      Dim targetIDs() As String = tmp.Split(New Char() {CChar(";")})
      Dim ht As New Hashtable
      For Each targetID As String In targetIDs
        If Not "".Equals(targetID) Then
          ht(targetID) = targetID
        End If
      Next
      Return ht

    End Function

    ''' <summary>
    ''' Copies the keys into an array sized from the key count. With no keys the array is empty and
    ''' the result is the empty string.
    ''' </summary>
    Public Shared Function ConverToIdString(ByVal idHash As Hashtable) As String

      Dim targetIDs(idHash.Keys.Count - 1) As String
      Dim index As Integer = 0
      Dim targetID As String
      For Each t As Object In idHash.Keys
        targetID = CStr(t)
        targetIDs(index) = targetID
        index = index + 1
      Next

      If targetIDs.Length > 0 Then
        Return String.Join(";", targetIDs)
      Else
        Return ""
      End If

    End Function

#End Region

#End Region

#Region "Events"


#End Region

#Region "Public virtual Functions"


#End Region

#Region "Properties"


#End Region

#Region "Private virtual Functions"


#End Region

#Region "Protected Functions"


#End Region

#Region "Private Functions"


#End Region

  End Class
End Namespace
