Namespace My.Resources

    Friend Module Resources

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_Panel2_btnClose() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_Panel2_btnClose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_Panel2_btnClose_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_Panel2_btnClose_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_Panel2_LinkLabel1() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_Panel2_LinkLabel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnReflesh() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnReflesh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnReflesh_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnReflesh_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnSearchSetting() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnSearchSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnSearchSetting_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnSearchSetting_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnSetting() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnSetting_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_btnSetting_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_cmbTimeout_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_cmbTimeout_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_Label1() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_lblTimeout() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_NetworkSetupDialog_SplitContainer1_SplitterPanel_lblTimeout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogEx() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogEx", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogEx_Panel1_btnApplySetting() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogEx_Panel1_btnApplySetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogEx_Panel1_btnApplySetting_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogEx_Panel1_btnApplySetting_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogEx_Panel1_btnClose() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogEx_Panel1_btnClose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogEx_Panel1_btnClose_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogEx_Panel1_btnClose_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogEx_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogEx_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogEx_SplitContainer1_SplitterPanel_Panel2_TreeHeaderLabel() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogEx_SplitContainer1_SplitterPanel_Panel2_TreeHeaderLabel"& _ 
                        "", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpBasic() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpBasic", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpBasic_lblSyslocation() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpBasic_lblSyslocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpBasic_lblSysname() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpBasic_lblSysname", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpBasic_txtsysLocation_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpBasic_txtsysLocation_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpBasic_txtsysName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpBasic_txtsysName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_lblIpAddress() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_lblIpAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_lblMacaddress() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_lblMacaddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_lblModelname() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_lblModelname", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_txtIpAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_txtIpAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_txtMacAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_txtMacAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_txtModelName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpKeyInfo_txtModelName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_lblDefaultGateway() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_lblDefaultGateway", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_lblIpAddress_After() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_lblIpAddress_After", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_lblIpSettingMethod() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_lblIpSettingMethod", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_lblSubnetmask() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_lblSubnetmask", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_rdoIpAddress_Auto() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_rdoIpAddress_Auto", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_rdoIpAddress_Auto_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_rdoIpAddress_Auto_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_rdoIpAddress_Manual() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_rdoIpAddress_Manual", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_rdoIpAddress_Manual_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_rdoIpAddress_Manual_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_txtDefaultGateway_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_txtDefaultGateway_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_txtIpAddress_Setting_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_txtIpAddress_Setting_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel1_grpSetting_txtSubnetMask_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel1_grpSetting_txtSubnetMask_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6Auto() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6Auto", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6Global() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6Global", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6Local() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6Local", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6PrefixLength() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6PrefixLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6RouerterAddress() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblIpv6RouerterAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblPrefixRange() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_lblPrefixRange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_rdoIpAddress_Auto() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_rdoIpAddress_Auto", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_rdoIpAddress_Auto_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_rdoIpAddress_Auto_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_rdoIpAddress_Manual() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_rdoIpAddress_Manual", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_rdoIpAddress_Manual_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_rdoIpAddress_Manual_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_txtIpv6Global_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_txtIpv6Global_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_txtIpv6Local_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_txtIpv6Local_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_txtIpv6PrefixLength_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_txtIpv6PrefixLength_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_txtIpv6Router_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpIpv6Setting_txtIpv6Router_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_lblIpAddress() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_lblIpAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_lblMacaddress() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_lblMacaddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_lblModelname() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_lblModelname", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_txtIpAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_txtIpAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_txtMacAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_txtMacAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_txtModelName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_NetworkSetup_SettingDialogExPanel2_grpKeyInfo_txtModelName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_PluginVersion() As String
            Get
                Return ResourceManager.GetString("Version_PluginVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_PluginVersion_btnDetail() As String
            Get
                Return ResourceManager.GetString("Version_PluginVersion_btnDetail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_PluginVersion_btnDetail_ToolTip() As String
            Get
                Return ResourceManager.GetString("Version_PluginVersion_btnDetail_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_PluginVersion_btnOK() As String
            Get
                Return ResourceManager.GetString("Version_PluginVersion_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_PluginVersion_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("Version_PluginVersion_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_PluginVersion_lblVersionListHeader() As String
            Get
                Return ResourceManager.GetString("Version_PluginVersion_lblVersionListHeader", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_PluginVersion_lnkHelp() As String
            Get
                Return ResourceManager.GetString("Version_PluginVersion_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_VersionInfomation() As String
            Get
                Return ResourceManager.GetString("Version_VersionInfomation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_VersionInfomation_btnOK() As String
            Get
                Return ResourceManager.GetString("Version_VersionInfomation_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_VersionInfomation_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("Version_VersionInfomation_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_VersionInfomation_btnPluginVersion() As String
            Get
                Return ResourceManager.GetString("Version_VersionInfomation_btnPluginVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_VersionInfomation_btnPluginVersion_ToolTip() As String
            Get
                Return ResourceManager.GetString("Version_VersionInfomation_btnPluginVersion_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_VersionInfomation_LabelCopyright() As String
            Get
                Return ResourceManager.GetString("Version_VersionInfomation_LabelCopyright", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version_VersionInfomation_LabelVersion() As String
            Get
                Return ResourceManager.GetString("Version_VersionInfomation_LabelVersion", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.DRADEVIO.bt.psda.Core.DeviceManager.My.MySettings
            Get
                Return Global.DRADEVIO.bt.psda.Core.DeviceManager.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
