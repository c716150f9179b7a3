' Replaces placeholder strings in a loaded plugin manifest with text from a culture-specific
' key=value properties file. Update finds the file in the plugin's folder through
' getManifestUpdateFileName and loads it once into m_ResourceTable with getResourceTable. It then
' walks every extension and passes each display string to updateResource, which reads that shared
' table. Because updateResource depends on the table, it only works after Update has loaded it.
' Only values beginning with "%" are looked up; every other value, and any key missing from the
' file, is kept unchanged.
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass

Namespace plugin.loader

  ''' <summary>
  ''' Update plugin manifest string resource
  ''' </summary>
  ''' <remarks>
  ''' </remarks>
  Public Class CUpdateManifestForCulture
    ''' <summary>
    ''' Key=value table store in properties file
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ResourceTable As Hashtable
    ''' <summary>
    ''' Get resource file path(properties file)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getManifestUpdateFileName(ByVal targetPath As String) As String
      ' get culture name
      Dim cultureName As String = "en"
      ' A failure while reading the UI culture leaves the default "en". For "ja-JP" the parent
      ' name is "ja", which gives plugin_ja.properties. The Chinese parents "zh-Hans" and
      ' "zh-Hant", and an empty parent name, fall back to the full culture name, so "zh-TW" gives
      ' plugin_zh-TW.properties.
      Try
        cultureName = Globalization.CultureInfo.CurrentUICulture.Parent.Name
        If "zh-Hans".Equals(cultureName) OrElse _
           "zh-Hant".Equals(cultureName) OrElse _
           "".Equals(cultureName) Then
          cultureName = Globalization.CultureInfo.CurrentUICulture.Name
        End If
      Catch ex As Exception
      End Try

      ' check resource file existed
      Dim oResourceFile As String = String.Format("{0}\plugin_{1}.properties", targetPath, cultureName)
      ' When no file exists for the chosen culture, the English file in the same folder is used
      ' instead. The English file may not exist either, so the caller still checks the returned
      ' path.
      If IO.File.Exists(oResourceFile) = False Then
        oResourceFile = String.Format("{0}\plugin_{1}.properties", targetPath, "en")
      End If
      Return oResourceFile
    End Function
    ''' <summary>
    ''' Update manifest file
    ''' </summary>
    ''' <param name="oPluginManifest">Manifest'CPluginManifest' object</param>
    ''' <remarks></remarks>
    Public Sub Update(ByVal oPluginManifest As CPluginManifest)
      ' FullPath is treated as a folder, because the file name is appended after a backslash.
      Dim sPluginManifestPath As String = getManifestUpdateFileName(oPluginManifest.FullPath)
      ' If neither the culture file nor the English file exists, the manifest is left untouched
      ' and m_ResourceTable keeps its previous value.
      If IO.File.Exists(sPluginManifestPath) = False Then Return

      ' The table has to be loaded here, before the loop, because every updateResource call below
      ' reads it.
      m_ResourceTable = getResourceTable(sPluginManifestPath)

      ' extension = 0..*
      For Each oExtension As CExtension In oPluginManifest.ExtensionList
        ' entry category label
        If oExtension.category IsNot Nothing Then
          oExtension.category.label = updateResource(oExtension.category.label)
        End If
        ' entry multi action label
        If oExtension.action IsNot Nothing Then
          For Each oAction As CAction In oExtension.action
            oAction.label = updateResource(oAction.label)
            oAction.tooltip = updateResource(oAction.tooltip)
          Next
        End If
        ' entry multi panel label
        If oExtension.panel IsNot Nothing Then
          For Each oPanel As CPanel In oExtension.panel
            oPanel.label = updateResource(oPanel.label)
            oPanel.tooltip = updateResource(oPanel.tooltip)
            oPanel.helpfilepath = updateResource(oPanel.helpfilepath)
          Next
        End If
        ' entry multi accesslimittarget label
        If oExtension.AccessLimitTarget IsNot Nothing Then
          oExtension.AccessLimitTarget.label = updateResource(oExtension.AccessLimitTarget.label)
        End If
        If oExtension.DeviceInfoItem IsNot Nothing AndAlso _
           oExtension.DeviceInfoItem.PropertyInfo IsNot Nothing _
           Then
          For Each oProperty As CProperty In oExtension.DeviceInfoItem.PropertyInfo
            oProperty.Label = updateResource(oProperty.Label)
          Next
        End If
        ' entry hook label
        If oExtension.hook IsNot Nothing Then
          oExtension.hook.label = updateResource(oExtension.hook.label)
          oExtension.hook.tooltip = updateResource(oExtension.hook.tooltip)
        End If
        ' entry help label
        If oExtension.help IsNot Nothing Then
          oExtension.help.path = updateResource(oExtension.help.path)
          oExtension.help.label = updateResource(oExtension.help.label)
          oExtension.help.tooltip = updateResource(oExtension.help.tooltip)
        End If
      Next
    End Sub
    ''' <summary>
    ''' Nothing and empty strings pass through unchanged. A string without a leading "%" is returned
    ''' as it is. For "%menu.title" the key "menu.title" is looked up, and the original
    ''' "%menu.title" is returned when the file has no such key.
    ''' </summary>
    Private Function updateResource(ByVal target As String) As String
      If target Is Nothing Then Return Nothing
      If target.Length = 0 Then Return ""

      ' 0 = no start with %
      If target.StartsWith("%") = False Then Return target

      ' resource key = start by %
      Dim resourceKey As String = target.Substring(1)
      ' Keys are matched exactly as written in the file, including any spaces around the "=".
      If m_ResourceTable.ContainsKey(resourceKey) Then
        ' return resource by key
        Return Convert.ToString(m_ResourceTable(resourceKey))
      Else
        ' not found resourcekey return original
        Return target
      End If
    End Function
    ''' <summary>
    ''' Reads the properties file as UTF-8, one entry per line. Any read error is swallowed, so the
    ''' table may be empty or hold only the lines read before the error. The reader is always closed
    ''' in Finally.
    ''' </summary>
    Private Function getResourceTable(ByVal targetFileName As String) As Hashtable
      Dim result As New Hashtable
      Dim words() As String = Nothing

      Dim oReader As IO.StreamReader = Nothing
      Try
        oReader = New IO.StreamReader(targetFileName, System.Text.Encoding.UTF8)
        ' read data by line
        Dim data As String = oReader.ReadLine
        Do While data IsNot Nothing
          ' split by "="
          words = data.Split(CChar("="))
          ' A line is stored only when it holds exactly one "=". Lines with no "=", or with a
          ' value that itself contains "=", are skipped. A repeated key keeps the value from its
          ' last line, and text is not trimmed, so "a = b" stores the key "a " with the value "
          ' b".
          If words.Length = 2 Then
            result(words(0)) = words(1)
          End If
          data = oReader.ReadLine
        Loop
      Catch ex As Exception
      Finally
        If oReader IsNot Nothing Then
          oReader.Close()
          oReader = Nothing
        End If
      End Try
      Return result
    End Function

  End Class

End Namespace
