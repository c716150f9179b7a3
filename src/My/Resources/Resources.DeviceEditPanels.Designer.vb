Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_chkSaveAdminPassword_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_chkSaveAdminPas" & _
                        "sword_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_pnlAdminPassword_lblAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_pnlAdminPasswor" & _
                        "d_lblAdminPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_pnlAdminPassword_lblAdminPasswordConfirm_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_pnlAdminPasswor" & _
                        "d_lblAdminPasswordConfirm_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_pnlAdminPassword_txtAdminPassword_Confirm_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_pnlAdminPasswor" & _
                        "d_txtAdminPassword_Confirm_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_pnlAdminPassword_txtAdminPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_pnlAdminPasswor" & _
                        "d_txtAdminPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlGroupNameSetting_chkSetGroupname() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlGroupNameSetting_chkSetGroupname", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlGroupNameSetting_chkSetGroupname_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlGroupNameSetting_chkSetGroupname_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlGroupNameSetting_pnlGroupName_cmbGroupName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlGroupNameSetting_pnlGroupName_cmbGroupName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlGroupNameSetting_pnlGroupName_lblGroupName() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlGroupNameSetting_pnlGroupName_lblGroupName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_btnChangeHostAddress() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_btnChangeHostAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_btnChangeHostAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_btnChangeHostAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_chkVisible() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_chkVisible", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_chkVisible_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_chkVisible_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_cmbGroupName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_cmbGroupName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_GetSystemInfoButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_GetSystemInfoButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_GetSystemInfoButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_GetSystemInfoButton_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_Label1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_lblGroupName_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_lblGroupName_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_lbllblSysName() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_lbllblSysName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_lblModelName() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_lblModelName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_lblRegistName_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_lblRegistName_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPassword_" & _
                        "Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPasswordConfirm_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPasswordCo" & _
                        "nfirm_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_Confirm_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_C" & _
                        "onfirm_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_T" & _
                        "oolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_txtHostAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_txtHostAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_txtModelName_No() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_txtModelName_No", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_txtRegisterName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_txtRegisterName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel1_txtSysName_No() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel1_txtSysName_No", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_GetAddressButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_GetAddressButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_GetAddressButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_GetAddressButton_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_Label1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_Label2() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_Label2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_Label3() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_Label3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_Label4() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_Label4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_Label5() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_Label5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_Label6() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_Label6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_txtDnsHostName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_txtDnsHostName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_txtIPv4_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_txtIPv4_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_txtIPv6Global_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_txtIPv6Global_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_txtIPv6Local_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_txtIPv6Local_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_txtMacAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_txtMacAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel2_txtSmbHostName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel2_txtSmbHostName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_Label3() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_Label3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_Label4() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_Label4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_lblModelName() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_lblModelName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_lblOpenApiPort() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_lblOpenApiPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_lblOpenApiPortSsl() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_lblOpenApiPortSsl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_chkIsOpenApiPasswordSaved() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_chkIsOpenApiPasswordSaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_chkIsOpenApiPasswordSaved_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_chkIsOpenApiPasswordSaved_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_lblPassword() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_lblPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_lblPasswordConfirm() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_lblPasswordConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_lblUsername() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_lblUsername", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_txtOpenApiLoginName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_txtOpenApiLoginNa" & _
                        "me_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_txtOpenApiPassword_Confirm_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_txtOpenApiPasswor" & _
                        "d_Confirm_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_txtOpenApiPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_pnlAdminPasswordSetting_pnlAdminPassword_txtOpenApiPasswor" & _
                        "d_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_txtOpenApiPort_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_txtOpenApiPort_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel3_txtOpenApiSslPort_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel3_txtOpenApiSslPort_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel4() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel4_Label2() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel4_Label2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel4_Label4() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel4_Label4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel4_lblTcpSocketPort() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel4_lblTcpSocketPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel4_lblTcpSocketPortSSL() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel4_lblTcpSocketPortSSL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel4_txtTcpSocketPort_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel4_txtTcpSocketPort_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel4_txtTcpSocketSslPort_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel4_txtTcpSocketSslPort_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_lblCommunity() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_lblCommunity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_lblContext() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_lblContext", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_lblPort() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_lblPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_lblSnmpPortDescription() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_lblSnmpPortDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_lblUser() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_lblUser", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_txtCommunity_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_txtCommunity_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_txtContextName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_txtContextName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_txtDiscoveryUsername_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_txtDiscoveryUsername_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FEditInfoPanel5_txtPort_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FEditInfoPanel5_txtPort_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_Label8() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_Label8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblCommunity() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblCommunity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblContext() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblContext", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblPort() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblSnmpPortDescription() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblSnmpPortDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblUser() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_lblUser", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_txtCommunity_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_txtCommunity_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_txtContext_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_txtContext_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_txtPortNumber_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_txtPortNumber_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_txtUserName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_GroupBoxDetail_txtUserName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_Label1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_Label3() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_Label3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_lblHostAddress() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_lblHostAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FHostAddressSetting_txtHostAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FHostAddressSetting_txtHostAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_Label8() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_Label8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblCommunity() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblCommunity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblContext() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblContext", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblPort() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblSnmpPortDescription() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblSnmpPortDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblUser() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_lblUser", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_txtCommunity_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_txtCommunity_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_txtContextName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_txtContextName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_txtDiscoveryUsername_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_txtDiscoveryUsername_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_txtPort_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_GroupBoxDetail_txtPort_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_Label1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_Label1", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
