Imports System.IO
Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass

Namespace AppUtility
''' <summary>
''' Owns the registered-device list. It is kept like the other stores: a bean define and a
''' plain-XML default list in the system folder, and an AES copy in the Core document folder that
''' Save writes. Exported, imported and access-limit files are the same list encrypted with a
''' password.
''' </summary>
Public Class CDeviceListManager

    Private Const BEANDEFINE_FILENAME As String = "\DeviceListBeansDefine.xml"
    Private Const DEVICELIST_FILENAME_SOURCE As String = "\DeviceListData.xml"
    Private Const DEVICELIST_FILENAME As String = "\DeviceListData.bin"
    Private Const LIST_BEAN_NAME As String = "DeviceListBean"
    Private Const DEVICE_BEAN_NAME As String = "DeviceBean"

    ''' <summary>
    ''' The device properties offered as list columns, with the resource that labels each.
    ''' </summary>
    Private Shared ReadOnly ITEM_NAMES() As String = { _
        "RegistrationName", "HostAddress", "ModelName", "GroupName", "sysName", "sysLocation", _
        "IPv4", "IPv6Global", "IPv6Local", "SmbHostName", "DnsHostName", "MacAddress", "sysObjectID", _
        "TcpSocketPort", "TcpSocketSslPort", "IsAccessLimitEnable", "IsLocalFileManagement", _
        "RegistrationDatetime", "SupportFunction"}

    Private m_Proxy As BeansProxy
    Private m_ListBean As Bean
    Private m_DeviceList As List(Of Bean)
    Private m_FileName As String
    Private m_ItemNameList As New StringCollection
    Private m_ItemLabelTable As New Hashtable
    Private m_PluginProperties As New List(Of CProperty)

    Public Sub New(ByVal appContext As Bean, ByVal manifestList As List(Of CPluginManifest))
        Dim systemFolder As String = appContext.GetValueAsString("AppSystemFolder")
        m_Proxy = ProxyLoader.CreateIntance(systemFolder & BEANDEFINE_FILENAME)
        m_FileName = appContext.GetValueAsString("CoreDocumentFolder") & DEVICELIST_FILENAME

        ' On first run the XML default seeds the list and an encrypted copy is written.
        If File.Exists(m_FileName) Then
            m_ListBean = BeanLoader.LoadFromWithAES(m_FileName, m_Proxy, LIST_BEAN_NAME)
        Else
            m_ListBean = BeanLoader.LoadFromXml(systemFolder & DEVICELIST_FILENAME_SOURCE, m_Proxy, LIST_BEAN_NAME)
            BeanLoader.SaveWithAES(m_ListBean, m_FileName)
        End If
        m_DeviceList = m_ListBean.GetValue("DeviceList")

        For Each name As String In ITEM_NAMES
            m_ItemNameList.Add(name)
            m_ItemLabelTable(name) = My.Resources.ResourceManager.GetString("DEVICE_ITEMNAME_" & name.ToUpper())
        Next

        ' Plugins declare extra device properties in their manifests' DeviceInfoItem.
        For Each manifest As CPluginManifest In manifestList
            For Each extension As CExtension In manifest.ExtensionList
                If extension.DeviceInfoItem Is Nothing OrElse extension.DeviceInfoItem.PropertyInfo Is Nothing Then
                    Continue For
                End If
                For Each prop As CProperty In extension.DeviceInfoItem.PropertyInfo
                    m_PluginProperties.Add(prop)
                    If Not m_ItemNameList.Contains(prop.Name) Then
                        m_ItemNameList.Add(prop.Name)
                    End If
                    m_ItemLabelTable(prop.Name) = prop.Label
                Next
            Next
        Next
    End Sub

    Public Property DeviceList() As List(Of Bean)
        Get
            Return m_DeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_DeviceList = value
        End Set
    End Property

    Public ReadOnly Property ItemNameList() As StringCollection
        Get
            Return m_ItemNameList
        End Get
    End Property

    Public ReadOnly Property ItemLabelTable() As Hashtable
        Get
            Return m_ItemLabelTable
        End Get
    End Property

    Public Sub Save()
        m_ListBean.SetValue("DeviceList", m_DeviceList)
        BeanLoader.SaveWithAES(m_ListBean, m_FileName)
    End Sub

    ''' <summary>
    ''' A new device with a fresh Key, its sub-beans and the plugin-declared properties.
    ''' </summary>
    Public Function CreateNewDeviceBean() As Bean
        Dim device As Bean = GetNewDeviceSeed()
        device.SetValue("Key", Guid.NewGuid().ToString("N"))
        device.SetValue("RegistrationDatetime", DateTime.Now)
        Return device
    End Function

    ''' <summary>
    ''' A device template whose Key is "0", the Key a plugin gives a device it adds.
    ''' </summary>
    Public Function GetNewDeviceSeed() As Bean
        Dim device As Bean = BeanFactory.CreateInstanceByBeanName(m_Proxy, DEVICE_BEAN_NAME)
        device.SetValue("Key", "0")
        For Each prop As CProperty In m_PluginProperties
            Dim value As Object = prop.DefaultValue
            If prop.DefaultValue = CProperty.NOVALUESTRING Then
                value = ""
            End If
            Select Case prop.TypeName.ToLower()
                Case "boolean"
                    value = "true".Equals(value.ToString().ToLower())
                Case "integer"
                    value = CInt(Val(value))
            End Select
            device.SetValue(prop.Name, value)
        Next
        Return device
    End Function

    Public Sub SaveAsWithCrypto(ByVal filePath As String, ByVal password As String)
        Dim listBean As Bean = BeanFactory.CreateInstanceByBeanName(m_Proxy, LIST_BEAN_NAME)
        listBean.SetValue("DeviceList", m_DeviceList)
        BeanLoader.SaveWithPassword(listBean, filePath, password)
    End Sub

    ''' <summary>
    ''' Nothing on a wrong password or a damaged file.
    ''' </summary>
    Public Function LoadFromWithCrypto(ByVal filePath As String, ByVal password As String) As List(Of Bean)
        Dim listBean As Bean = BeanLoader.LoadFromWithPassword(filePath, m_Proxy, LIST_BEAN_NAME, password)
        If listBean Is Nothing Then
            Return Nothing
        End If
        Return listBean.GetValue("DeviceList")
    End Function

End Class
End Namespace
