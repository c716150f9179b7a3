Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_chkPasswordLock_Acs() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_chkPasswordLock_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_chkPasswordLock_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_chkPasswordLock_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_bnChangePassword() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_bnChangePassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_bnChangePassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_bnChangePassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_btnChangeTimeout() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_btnChangeTimeout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_btnChangeTimeout_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_btnChangeTimeout_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_Label1() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_Label2() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_Label2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_lblTimeOutValue_No() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_lblTimeOutValue_No", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel3() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel3_lblHeaderList() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel3_lblHeaderList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel3_Panel1_btnDown() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel3_Panel1_btnDown", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel3_Panel1_btnDown_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel3_Panel1_btnDown_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel3_Panel1_btnUp() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel3_Panel1_btnUp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel3_Panel1_btnUp_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel3_Panel1_btnUp_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel4() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel4_lblHeaderList() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel4_lblHeaderList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel4_lblWarning() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel4_lblWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel4_Panel1_btnDown() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel4_Panel1_btnDown", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel4_Panel1_btnDown_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel4_Panel1_btnDown_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel4_Panel1_btnUp() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel4_Panel1_btnUp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel4_Panel1_btnUp_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel4_Panel1_btnUp_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_Label1() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPassword_Ac" &
                        "s", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPasswordConfirm_Acs() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPasswordConf" &
                        "irm_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_Confirm_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_Con" &
                        "firm_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_Too" &
                        "lTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FCommonProgress() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FCommonProgress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FCommonProgress_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FCommonProgress_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FCommonProgress_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FCommonProgress_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FCommonProgress_lblDescription() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FCommonProgress_lblDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword_Label1() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword_lblAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword_lblAdminPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FInputDecryptPassword_txtPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FInputDecryptPassword_txtPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FProtect() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FProtect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FProtect_lblDesciption() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FProtect_lblDesciption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FProtect_lblMessage() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FProtect_lblMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FProtect_lblPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FProtect_lblPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FProtect_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FProtect_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FProtect_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FProtect_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FProtect_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FProtect_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FProtect_txtPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FProtect_txtPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FWriteCommunitySetting() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FWriteCommunitySetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FWriteCommunitySetting_lblCommunitName_Acs() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FWriteCommunitySetting_lblCommunitName_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FWriteCommunitySetting_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FWriteCommunitySetting_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FWriteCommunitySetting_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FWriteCommunitySetting_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FWriteCommunitySetting_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FWriteCommunitySetting_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FWriteCommunitySetting_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FWriteCommunitySetting_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FWriteCommunitySetting_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FWriteCommunitySetting_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_CommonUI_FWriteCommunitySetting_txtWriteCommunityName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_CommonUI_FWriteCommunitySetting_txtWriteCommunityName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_lblTopDiscription_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_lblTopDiscription_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel1_btnClose_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel1_btnClose_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel1_btnClose_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel1_btnClose_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnEdit_AcsD() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnEdit_AcsD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnEdit_AcsD_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnEdit_AcsD_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnImport_AcsD() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnImport_AcsD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnImport_AcsD_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnImport_AcsD_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnNew_AcsD() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnNew_AcsD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnNew_AcsD_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnNew_AcsD_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnRemove_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnRemove_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnRemove_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnRemove_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnSaveAs_AcsD() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnSaveAs_AcsD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnSaveAs_AcsD_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_AccessControlFileList_Panel2_btnSaveAs_AcsD_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit_Label1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit_lblDevice() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit_lblDevice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit_lblFunction() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit_lblFunction", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FEditAccessLimit_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_lblEditPasssword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_lblEditPasssword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_lblPasssword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_lblPasssword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_txtEditPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_txtEditPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_txtPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyAndEditPassword_txtPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblCryptoKeyComment() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblCryptoKeyComment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblEditCryptoKeyComment() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblEditCryptoKeyComment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblEditPasssword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblEditPasssword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblEditPasswordConfirm_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblEditPasswordConfirm_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblPasssword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblPasssword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblPasswordConfirm_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lblPasswordConfirm_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_txtEditPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_txtEditPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_txtEditPasswordConfirm_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_txtEditPasswordConfirm_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_txtPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_txtPassword_ToolTip", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
