' Thin XmlSerializer wrappers that read an object from an XML file and write one back. Failures
' are reported only as Nothing or False, never as exceptions.
Imports System.Xml.Serialization
Imports System.IO


Namespace plugin.loader
  Public Class CXmlUtil
    ''' <summary>
    ''' _target is used only for its runtime type; the result is a new deserialized object. Nothing
    ''' is returned for a Nothing or empty name, a missing file, a Nothing target or any
    ''' deserialization or IO error.
    ''' </summary>
    Public Shared Function LoadFromFile(ByVal _FileName As String, ByVal _target As Object) As Object
      Dim XmlSe As XmlSerializer
      Dim oReader As FileStream = Nothing

      If (_FileName Is Nothing) OrElse _FileName.Equals("") Then
        Return Nothing
      End If

      '存在確認
      Dim fileMng As New System.IO.FileInfo(_FileName)
      If (fileMng.Exists() = False) Then
        Return Nothing
      End If

      Try
        XmlSe = New XmlSerializer(_target.GetType)
        oReader = New FileStream(_FileName, FileMode.Open, FileAccess.Read)
        _target = XmlSe.Deserialize(oReader)
        oReader.Close()
        Return _target
      Catch ex As Exception
        Return Nothing
      Finally
        Try
          If oReader IsNot Nothing Then
            oReader.Close()
          End If
        Catch ex1 As Exception
          ' do nothing
        Finally
          oReader = Nothing
        End Try
      End Try
    End Function
    ''' <summary>
    ''' Creates or overwrites the file. A Nothing or empty name, a Nothing target, or any
    ''' serialization or IO error returns False.
    ''' </summary>
    Public Shared Function Save(ByVal _FileName As String, ByVal _target As Object) As Boolean
      Dim serializer As XmlSerializer = Nothing
      Dim writer As StreamWriter = Nothing
      If (_FileName Is Nothing) OrElse _FileName.Equals("") Then
        Return False
      End If

      Try
        serializer = New XmlSerializer(_target.GetType)
        writer = New StreamWriter(_FileName)
        serializer.Serialize(writer, _target)
        writer.Close()
        Return True
      Catch ex As Exception
        If writer IsNot Nothing Then
          writer.Close()
        End If
        Return False
      Finally
        writer = Nothing
      End Try
    End Function
  End Class
End Namespace
