Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer

Namespace AppInit
''' <summary>
''' Compares the plugin manifests found now with the plugin list saved from the previous run,
''' records which plugins were added, changed or removed, and stores the new list encrypted in the
''' document folder.
''' </summary>
Public Class PluginInitializer
    ''' <summary>
    ''' Filled by CheckUpdatedManifest with copies of the beans for new plugin ids; none of the
    ''' three result lists is ever cleared, so a second call adds to the results of the first.
    ''' </summary>
    Private m_AppendedList As List(Of Bean) = New List(Of Bean)
    Private m_UpdatedList As List(Of Bean) = New List(Of Bean)
    ''' <summary>
    ''' Ids present in the saved list but absent from the current manifests.
    ''' </summary>
    Private m_DeletedList As Specialized.StringCollection = New Specialized.StringCollection
    Private m_SystemFolder As String
    Private m_DocumentFolder As String
    Private oBeansProxy As BeansProxy
    Public ReadOnly Property AppendedList() As List(Of Bean)
        Get
            Return m_AppendedList
        End Get
    End Property

    Public ReadOnly Property UpdatedList() As List(Of Bean)
        Get
            Return m_UpdatedList
        End Get
    End Property

    Public ReadOnly Property DeletedList() As Specialized.StringCollection
        Get
            Return m_DeletedList
        End Get
    End Property

    Private Const DEFINE_FILE_NAME As String = "\PluginInfoListBeansDefine.xml"
    Private m_DefineFileName As String
    Private Const PLUGINLIST_FILE_NAME As String = "\PluginInfoList.bin"
    Private Const PLUGINLIST_FILE_NAME_SOURCE As String = "\PluginInfoList.xml"
    Private m_PluginListFileName As String
    Private m_SourcePluginListFileName As String
    Private Const PLUGIN_BEAN_NAME As String = "PluginInfoListBean"
    Private m_Plugin As Bean
    Private m_PluginList As List(Of Bean)
    Private m_PluginTemplate As Bean

    ''' <summary>
    ''' Names are joined with a leading backslash, so both folders should come without a trailing
    ''' separator; the definition and seed XML come from the system folder, and the encrypted list
    ''' lives in the document folder.
    ''' </summary>
    Public Sub New( _
        ByVal systemFolder As String, _
        ByVal DocumentFolder As String _
        )

        m_SystemFolder = systemFolder
        m_DocumentFolder = DocumentFolder
        m_DefineFileName = m_SystemFolder & DEFINE_FILE_NAME
        m_PluginListFileName = m_DocumentFolder & PLUGINLIST_FILE_NAME
        m_SourcePluginListFileName = m_SystemFolder & PLUGINLIST_FILE_NAME_SOURCE
    End Sub

    ''' <summary>
    ''' Call this before reading AppendedList, UpdatedList or DeletedList. Versions are compared as
    ''' exact strings, so saved 1.0 against manifest 1.00 counts as an update. Returns True when any
    ''' id was added, removed or changed.
    ''' </summary>
    Public Function CheckUpdatedManifest(ByVal manifestList As List(Of CPluginManifest)) As Boolean
        Dim plugineInfoList As List(Of Bean)
        Dim newPluginIDTable As Hashtable
        Dim oldPluginIDTable As Hashtable
        Dim appendPluginIDList As Specialized.StringCollection
        Dim updatePluginIDList As Specialized.StringCollection
        Dim pluginVersion As String
        Dim oldVersion As String
        Dim property1 As String
        Dim plugin As Bean
        Dim oldPlugin As Bean
        ' Fills m_Plugin, m_PluginList and m_PluginTemplate, which the conversion and the save
        ' below depend on.
        loadPluginList()
        plugineInfoList = convertManifestToPluginList(manifestList)
        oldPluginIDTable = New Hashtable
        newPluginIDTable = New Hashtable
        ' Keyed by plugin id, so when two manifests share an id, only the version of the last one
        ' is kept.
        For Each plugin In plugineInfoList
            newPluginIDTable(plugin.GetValueAsString("pluginid")) = _
            plugin.GetValueAsString("version")
        Next

        For Each oldPlugin In m_PluginList
            oldPluginIDTable(oldPlugin.GetValueAsString("pluginid")) = _
            oldPlugin.GetValueAsString("version")
        Next

        appendPluginIDList = New Specialized.StringCollection
        
        updatePluginIDList = New Specialized.StringCollection
        ' Ids found only among the current manifests are additions.
        For Each property1 In newPluginIDTable.Keys
            If Not oldPluginIDTable.Contains(property1) Then
                appendPluginIDList.Add(property1)
            End If
        Next

        ' A saved id missing from the manifests is a deletion; one still present with a different
        ' version string is an update.
        For Each property1 In oldPluginIDTable.Keys
            If Not newPluginIDTable.Contains(property1) Then
                m_DeletedList.Add(property1)
            Else
                pluginVersion = Convert.ToString(newPluginIDTable(property1))
                oldVersion = Convert.ToString(oldPluginIDTable(property1))
                If Not pluginVersion.Equals(oldVersion) Then
                    updatePluginIDList.Add(property1)
                End If
            End If
        Next

        ' Walks the beans in manifest order, so the result lists hold copies of whole beans rather
        ' than just ids; a duplicated id copies every bean that carries it.
        For Each plugin In plugineInfoList
            If appendPluginIDList.Contains(plugin.GetValueAsString("pluginid")) Then
                m_AppendedList.Add(plugin.Copy)
            ElseIf updatePluginIDList.Contains(plugin.GetValueAsString("pluginid")) Then
                m_UpdatedList.Add(plugin.Copy)
            End If
        Next

        ' The new list replaces the stored one and is saved even when nothing changed, so the next
        ' run compares against these manifests.
        m_Plugin.SetValue("PluginInfoBeanList", plugineInfoList)
        BeanLoader.SaveWithAES(m_Plugin, m_PluginListFileName)
        Return appendPluginIDList.Count > 0 OrElse updatePluginIDList.Count > 0 OrElse m_DeletedList.Count > 0
    End Function


    ''' <summary>
    ''' Each bean starts as a copy of the PluginInfoBean template created in loadPluginList, so that
    ''' method must run first; the runtime library path of the manifest is stored as runtimepath.
    ''' </summary>
    Private Function convertManifestToPluginList(ByVal manifestList As List(Of CPluginManifest)) As List(Of Bean)
        Dim manifest As CPluginManifest
        Dim plugin As Bean
        convertManifestToPluginList = New List(Of Bean)
        For Each manifest In manifestList
            plugin = m_PluginTemplate.Copy()
            plugin.SetValue("pluginid", manifest.id)
            plugin.SetValue("name", manifest.name)
            plugin.SetValue("version", manifest.version)
            plugin.SetValue("provider-name", manifest.providername)
            plugin.SetValue("runtimepath", manifest.runtime.library.path)
            convertManifestToPluginList.Add(plugin)
        Next
    End Function

    Private Sub loadPluginList()
        Dim sFileName As String
        oBeansProxy = ProxyLoader.CreateIntance(m_DefineFileName)
        sFileName = m_PluginListFileName
        ' On the first run there is no encrypted list, so the plain XML in the system folder seeds
        ' it and is saved encrypted at once; later runs read only the encrypted file.
        If System.IO.File.Exists(sFileName) = False Then
            m_Plugin = BeanLoader.LoadFromXml(m_SourcePluginListFileName, oBeansProxy, PLUGIN_BEAN_NAME)
            BeanLoader.SaveWithAES(m_Plugin, sFileName)
        Else
            m_Plugin = BeanLoader.LoadFromWithAES(sFileName, oBeansProxy, PLUGIN_BEAN_NAME)
        End If
        ' Assumes PluginInfoBeanList holds a List(Of Bean); a different type makes the cast throw.
        m_PluginList = CType(m_Plugin.GetValue("PluginInfoBeanList"), List(Of Bean))

        m_PluginTemplate = BeanFactory.CreateInstanceByBeanName(oBeansProxy, "PluginInfoBean")
    End Sub

    ''' <summary>
    ''' Manifestリストから、Manifest定義されたアクセス制限許可リストを作成します
    ''' </summary>
    Public Shared Function LoadAccessLimitTarget(ByVal manifestlist As List(Of CPluginManifest)) As List(Of CAccessLimitTarget)
        Dim result As List(Of CAccessLimitTarget) = New List(Of CAccessLimitTarget)
        Dim target As CAccessLimitTarget
        For Each manifest As CPluginManifest In manifestlist
            For Each ext As CExtension In manifest.ExtensionList
                ' Only extensions whose point is exactly accesslimittarget count, and one manifest
                ' may contribute several targets.
                If "accesslimittarget".Equals(ext.point) Then
                    target = ext.AccessLimitTarget
                    ' The owning manifest id is stamped on the target and on each of its limits.
                    target.pluginid = manifest.id
                    ' AccessLimit is Nothing when the target declares no limits.
                    If Not target.AccessLimit Is Nothing Then
                        For Each limit As CAccessLimit In target.AccessLimit
                            limit.targetPluginid = manifest.id
                        Next
                    End If
                    result.Add(target)
                End If
            Next
        Next
        Return result
    End Function
End Class
End Namespace
