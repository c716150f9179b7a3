Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Partial Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DRADEVIO.bt.psda.Core.DeviceManager.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property ACCESSLIMIT_ALLOW() As String
            Get
                Return ResourceManager.GetString("ACCESSLIMIT_ALLOW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ACCESSLIMIT_NOTALLOW() As String
            Get
                Return ResourceManager.GetString("ACCESSLIMIT_NOTALLOW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property APPLICATION_TITLE() As String
            Get
                Return ResourceManager.GetString("APPLICATION_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_COUNTLABEL() As String
            Get
                Return ResourceManager.GetString("COMMON_COUNTLABEL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_COUNTLABEL_2() As String
            Get
                Return ResourceManager.GetString("COMMON_COUNTLABEL_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_FILTER_ACCESSLIMIT() As String
            Get
                Return ResourceManager.GetString("COMMON_FILTER_ACCESSLIMIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_CURRENTPASSWORD() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_CURRENTPASSWORD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_IPADDRESS() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_IPADDRESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_NEWPASSWORD_NOTSAME() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_NEWPASSWORD_NOTSAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_NOTASCII() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_NOTASCII", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_PASSWORD_LETTER4() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_PASSWORD_LETTER4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_PASSWORD_NOTSAME() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_PASSWORD_NOTSAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_REQUIRED() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_REQUIRED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_SELECT_ATLEASTONE() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_SELECT_ATLEASTONE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_INPUTERROR_SELECTACCESSLIMIT() As String
            Get
                Return ResourceManager.GetString("COMMON_INPUTERROR_SELECTACCESSLIMIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_LABEL_DEFAULT_GROUPNAME() As String
            Get
                Return ResourceManager.GetString("COMMON_LABEL_DEFAULT_GROUPNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_LABEL_HOURAFTER() As String
            Get
                Return ResourceManager.GetString("COMMON_LABEL_HOURAFTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_LABEL_HOURSAFTER() As String
            Get
                Return ResourceManager.GetString("COMMON_LABEL_HOURSAFTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_LABEL_MINUTEAFTER() As String
            Get
                Return ResourceManager.GetString("COMMON_LABEL_MINUTEAFTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_LABEL_MINUTESAFTER() As String
            Get
                Return ResourceManager.GetString("COMMON_LABEL_MINUTESAFTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_LABEL_NO() As String
            Get
                Return ResourceManager.GetString("COMMON_LABEL_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_LABEL_YES() As String
            Get
                Return ResourceManager.GetString("COMMON_LABEL_YES", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_OPTIONTITLE_1() As String
            Get
                Return ResourceManager.GetString("COMMON_OPTIONTITLE_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_OPTIONTITLE_2() As String
            Get
                Return ResourceManager.GetString("COMMON_OPTIONTITLE_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_OPTIONTITLE_3() As String
            Get
                Return ResourceManager.GetString("COMMON_OPTIONTITLE_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_OPTIONTITLE_4() As String
            Get
                Return ResourceManager.GetString("COMMON_OPTIONTITLE_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_PLUGIN_NAME() As String
            Get
                Return ResourceManager.GetString("COMMON_PLUGIN_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_PLUGIN_PATH() As String
            Get
                Return ResourceManager.GetString("COMMON_PLUGIN_PATH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_PLUGIN_VERSION() As String
            Get
                Return ResourceManager.GetString("COMMON_PLUGIN_VERSION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_VERSION_INFO() As String
            Get
                Return ResourceManager.GetString("COMMON_VERSION_INFO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_VERSION_TITLE() As String
            Get
                Return ResourceManager.GetString("COMMON_VERSION_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_WIZARD_BACK() As String
            Get
                Return ResourceManager.GetString("COMMON_WIZARD_BACK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_WIZARD_COMPLETE() As String
            Get
                Return ResourceManager.GetString("COMMON_WIZARD_COMPLETE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COMMON_WIZARD_NEXT() As String
            Get
                Return ResourceManager.GetString("COMMON_WIZARD_NEXT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_DNSHOSTNAME() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_DNSHOSTNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_END() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_END", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_FUNCTION() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_FUNCTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_GROUPNAME() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_GROUPNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_HOSTADDRESS() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_HOSTADDRESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_HOSTADDRESS_AFTER() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_HOSTADDRESS_AFTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_HOSTADDRESS_BEFORE() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_HOSTADDRESS_BEFORE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_IP() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_IP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_IPV4() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_IPV4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_IPV6GLOBAL() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_IPV6GLOBAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_IPV6LOCAL() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_IPV6LOCAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_ISACCESSLIMITENABLE() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_ISACCESSLIMITENABLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_ISLOCALFILEMANAGEMENT() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_ISLOCALFILEMANAGEMENT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_ISTCPSOCKETSSL() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_ISTCPSOCKETSSL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_MACADDRESS() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_MACADDRESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_MODELNAME() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_MODELNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_NUMBER() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_NUMBER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_NUMBER2() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_NUMBER2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_REGISTRATIONDATETIME() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_REGISTRATIONDATETIME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_REGISTRATIONNAME() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_REGISTRATIONNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_SELECT() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_SELECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_SMBHOSTNAME() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_SMBHOSTNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_START() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_START", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_STATUS() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_STATUS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_STATUS2() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_STATUS2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_STATUS3() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_STATUS3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_SUPPORTFUNCTION() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_SUPPORTFUNCTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_SYSLOCATION() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_SYSLOCATION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_SYSNAME() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_SYSNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_SYSOBJECTID() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_SYSOBJECTID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_TCPSOCKETPORT() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_TCPSOCKETPORT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_ITEMNAME_TCPSOCKETSSLPORT() As String
            Get
                Return ResourceManager.GetString("DEVICE_ITEMNAME_TCPSOCKETSSLPORT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICE_VALUENAME_LOCALFILE() As String
            Get
                Return ResourceManager.GetString("DEVICE_VALUENAME_LOCALFILE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_Panel2_btnCancel() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_Panel2_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_Panel2_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_Panel2_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_Panel2_btnOK() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_Panel2_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_Panel2_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_Panel2_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_Panel2_LinkLabel1() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_Panel2_LinkLabel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnDetail() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnDetail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnDetail_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnDetail_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnReflesh() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnReflesh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnReflesh_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnReflesh_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnSearchSetting() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnSearchSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnSearchSetting_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnSearchSetting_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnSelect() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnSelect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnSelect_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnSelect_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnUnselect() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnUnselect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnUnselect_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_btnUnselect_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_cmbTimeout_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_cmbTimeout_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_Label1() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_lblCount() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_lblTimeout() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverDialog_SplitContainer1_SplitterPanel_lblTimeout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_btnDown() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_btnDown", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_btnDown_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_btnDown_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_btnUp() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_btnUp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_btnUp_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_btnUp_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_FooterPanel_btnCancel() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_FooterPanel_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_FooterPanel_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_FooterPanel_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_FooterPanel_btnOK() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_FooterPanel_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_FooterPanel_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_FooterPanel_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_FooterPanel_LinkLabel1() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_FooterPanel_LinkLabel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceDiscover_DeviceDiscoverOption_lblHeaderList() As String
            Get
                Return ResourceManager.GetString("DeviceDiscover_DeviceDiscoverOption_lblHeaderList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICELIST_CONFIRM_DELETE() As String
            Get
                Return ResourceManager.GetString("DEVICELIST_CONFIRM_DELETE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICELIST_MAINTAB_MAINSETTING() As String
            Get
                Return ResourceManager.GetString("DEVICELIST_MAINTAB_MAINSETTING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICELIST_MAINTAB_MAINSETTING_TOOLTIP() As String
            Get
                Return ResourceManager.GetString("DEVICELIST_MAINTAB_MAINSETTING_TOOLTIP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICELIST_WARNING_CANTDELETE() As String
            Get
                Return ResourceManager.GetString("DEVICELIST_WARNING_CANTDELETE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DEVICELIST_WARNING_CANTEDIT() As String
            Get
                Return ResourceManager.GetString("DEVICELIST_WARNING_CANTEDIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_BootProtocl() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_BootProtocl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_Gateway() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_Gateway", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_IPv4() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_IPv4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_IPv6AutoConfig() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_IPv6AutoConfig", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_IPv6Global() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_IPv6Global", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_IPv6PrefixLength() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_IPv6PrefixLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_IPv6Router() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_IPv6Router", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_Subnet() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_Subnet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_sysLocation() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_sysLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DISPLAY_ITEMNAME_sysName() As String
            Get
                Return ResourceManager.GetString("DISPLAY_ITEMNAME_sysName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EDITDEVICEFORM_NODE_ADDRESS() As String
            Get
                Return ResourceManager.GetString("EDITDEVICEFORM_NODE_ADDRESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EDITDEVICEFORM_NODE_BASIC() As String
            Get
                Return ResourceManager.GetString("EDITDEVICEFORM_NODE_BASIC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EDITDEVICEFORM_NODE_OPENAPI() As String
            Get
                Return ResourceManager.GetString("EDITDEVICEFORM_NODE_OPENAPI", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EDITDEVICEFORM_NODE_SNMP() As String
            Get
                Return ResourceManager.GetString("EDITDEVICEFORM_NODE_SNMP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EDITDEVICEFORM_NODE_TCPSOCKET() As String
            Get
                Return ResourceManager.GetString("EDITDEVICEFORM_NODE_TCPSOCKET", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EDITDEVICEFORM_TITLE() As String
            Get
                Return ResourceManager.GetString("EDITDEVICEFORM_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EXPORT_MESSAGE_COMPLETE() As String
            Get
                Return ResourceManager.GetString("EXPORT_MESSAGE_COMPLETE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EXPORT_MESSAGE_FILTER() As String
            Get
                Return ResourceManager.GetString("EXPORT_MESSAGE_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EXPORT_MESSAGE_TITLE() As String
            Get
                Return ResourceManager.GetString("EXPORT_MESSAGE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EXPORTDEVICEWIZARD_TITLE1() As String
            Get
                Return ResourceManager.GetString("EXPORTDEVICEWIZARD_TITLE1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EXPORTDEVICEWIZARD_TITLE2() As String
            Get
                Return ResourceManager.GetString("EXPORTDEVICEWIZARD_TITLE2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IMPORT_CONFIRM_ACCESSLIMIT() As String
            Get
                Return ResourceManager.GetString("IMPORT_CONFIRM_ACCESSLIMIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IMPORT_MESSAGE_FAILS() As String
            Get
                Return ResourceManager.GetString("IMPORT_MESSAGE_FAILS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IMPORT_MESSAGE_FILTER() As String
            Get
                Return ResourceManager.GetString("IMPORT_MESSAGE_FILTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IMPORT_MESSAGE_SUCCESS() As String
            Get
                Return ResourceManager.GetString("IMPORT_MESSAGE_SUCCESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IMPORT_MESSAGE_TITLE() As String
            Get
                Return ResourceManager.GetString("IMPORT_MESSAGE_TITLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IMPORTDEVICEWIZARD_LOADBUTTON() As String
            Get
                Return ResourceManager.GetString("IMPORTDEVICEWIZARD_LOADBUTTON", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IMPORTDEVICEWIZARD_TITLE1() As String
            Get
                Return ResourceManager.GetString("IMPORTDEVICEWIZARD_TITLE1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IMPORTDEVICEWIZARD_TITLE2() As String
            Get
                Return ResourceManager.GetString("IMPORTDEVICEWIZARD_TITLE2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_BULKSETTING() As String
            Get
                Return ResourceManager.GetString("LABEL_BULKSETTING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_DEFAULT_MARK() As String
            Get
                Return ResourceManager.GetString("LABEL_DEFAULT_MARK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_DEFAULTLAUNCH() As String
            Get
                Return ResourceManager.GetString("LABEL_DEFAULTLAUNCH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_LAUNCH_HOME() As String
            Get
                Return ResourceManager.GetString("LABEL_LAUNCH_HOME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_MFP_LOCALFILE() As String
            Get
                Return ResourceManager.GetString("LABEL_MFP_LOCALFILE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_MFP_NOT_SSL() As String
            Get
                Return ResourceManager.GetString("LABEL_MFP_NOT_SSL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_MFP_OFFLINE() As String
            Get
                Return ResourceManager.GetString("LABEL_MFP_OFFLINE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_MFP_ONLINE() As String
            Get
                Return ResourceManager.GetString("LABEL_MFP_ONLINE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_MFPFILTER_BYFUNCTION() As String
            Get
                Return ResourceManager.GetString("LABEL_MFPFILTER_BYFUNCTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_MFPFILTER_BYFUNCTION_TOOLTIP() As String
            Get
                Return ResourceManager.GetString("LABEL_MFPFILTER_BYFUNCTION_TOOLTIP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_SELECTFUNCTION() As String
            Get
                Return ResourceManager.GetString("LABEL_SELECTFUNCTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LABEL_SHOWALL() As String
            Get
                Return ResourceManager.GetString("LABEL_SHOWALL", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
