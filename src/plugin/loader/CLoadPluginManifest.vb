' Scans each subfolder of the application's plugins folder for a plugin.xml manifest, deserialises
' it, and returns the manifests that loaded. Each loaded manifest records its folder path and is
' adjusted for the current culture. It then gets back-references filled in: extensions point to
' their plugin, actions carry their extension point, and panels get a full help-file path.
Namespace plugin.loader

	''' <summary>
	''' pluginフォルダー内のマニフェストファイルを読み込む
	''' </summary>
	Public Class CLoadPluginManifest

		''' <summary>
		''' Plugin フォルダー以下のマニュフェストを読み込む
		''' </summary>
		Public Shared Function Load() As System.Collections.Generic.List(Of proxyclass.CPluginManifest)

			Dim PluginFolder As String = getPluginFoder()
			Dim plugin As proxyclass.CPluginManifest
			Dim ResultList As New System.Collections.Generic.List(Of proxyclass.CPluginManifest)
			' Folders with no plugin.xml, or whose file fails to load, are skipped, so the result
			' can be empty; a missing plugins folder makes GetDirectories throw.
			For Each PluginDirectory As String In System.IO.Directory.GetDirectories(PluginFolder)
				plugin = loadPluginManifest(PluginDirectory & "\plugin.xml")

				If Not plugin Is Nothing Then
					ResultList.Add(plugin)
				End If
			Next

			Return ResultList

		End Function

		''' <summary>
		''' プラグインのマニフェストフォルダー取得
		''' </summary>
		Private Shared Function getPluginFoder() As String
			Return Application.StartupPath & "\plugins"
		End Function


		''' <summary>
		''' プラグインマニフェストの読み込み
		''' </summary>
		Private Shared Function loadPluginManifest(ByVal sPluginManifestFileName As String) As proxyclass.CPluginManifest
			Dim xml As New proxyclass.CPluginManifest


			If Not (System.IO.File.Exists(sPluginManifestFileName)) Then
				Return Nothing
			End If

			xml = CType(CXmlUtil.LoadFromFile(sPluginManifestFileName, xml), proxyclass.CPluginManifest)

			If xml Is Nothing Then
				Return Nothing
			End If

			Dim info As New System.IO.FileInfo(sPluginManifestFileName)
			' FullPath is the manifest's folder, without a trailing separator.
			xml.FullPath = info.DirectoryName

			Dim sUpdater As New CUpdateManifestForCulture
			sUpdater.Update(xml)

			If Not xml.ExtensionList Is Nothing Then
				For Each ext As proxyclass.CExtension In xml.ExtensionList
					ext.ParentPlugin = xml
					If Not ext.action Is Nothing Then
						For Each act As proxyclass.CAction In ext.action
							act.ExtensionPoint = ext.point
						Next
					End If

					If Not ext.panel Is Nothing Then
						For Each pnl As proxyclass.CPanel In ext.panel
							' Joined by plain concatenation, so helpfilepath must begin with a
							' separator, as in C:\App\plugins\p1 plus \help\index.html.
							pnl.helpfileFullpath = xml.FullPath & pnl.helpfilepath
						Next
					End If

				Next
			End If

			Return xml

		End Function

		''' <summary>
		''' プラグイン情報のテスト出力
		''' </summary>
		''' <param name="target"></param>
		Private Shared Sub debuglog(ByVal target As proxyclass.CPluginManifest)
			If target Is Nothing Then Exit Sub
			If target.ExtensionList Is Nothing Then Exit Sub
			If target.ExtensionList.Length = 0 Then Exit Sub

			For Each ext As proxyclass.CExtension In target.ExtensionList
				Dim actions() As proxyclass.CAction = ext.action
			Next

		End Sub

	End Class

End Namespace
