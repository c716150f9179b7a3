Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_txtPasswordConfirm_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_FInputCryptoKeyWithConfirm_txtPasswordConfirm_Toolti" & _
                        "p", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Label1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_lblDeviceList_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_lblDeviceList_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel1_btnSelectDevice_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel1_btnSelectDevice_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel1_btnSelectDevice_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel1_btnSelectDevice_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel1_btnUnselect_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel1_btnUnselect_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel1_btnUnselect_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel1_btnUnselect_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel2_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel2_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel2_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel2_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel2_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel2_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel2_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel2_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_AccessControl_SelectDevice_Panel2_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_AccessControl_SelectDevice_Panel2_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_FEditGroup() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_FEditGroup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_FEditGroup_lblGroupname() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_FEditGroup_lblGroupname", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_FEditGroup_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_FEditGroup_txtRegistGroupName_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_FEditGroup_txtRegistGroupName_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnAppend() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnApp" & _
                        "end", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnAppend_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnApp" & _
                        "end_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnDelete() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnDele" & _
                        "te", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnDelete_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnDele" & _
                        "te_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnEdit() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnEdit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnEdit_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnEdit_" & _
                        "ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnSetDefault() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnSetDe" & _
                        "fault", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnSetDefault_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_btnSetDe" & _
                        "fault_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_Panel2_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_Panel2_l" & _
                        "blCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_Panel2_lblGroupListHeader() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceGroup_RegistGroupListForm_SplitContainer1_SplitterPanel_Panel2_l" & _
                        "blGroupListHeader", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_AppendButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_AppendButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_AppendButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_AppendButton_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_CloseButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_CloseButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_CloseButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_CloseButton_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_DeleteButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_DeleteButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_DeleteButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_DeleteButton_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_EditButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_EditButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_EditButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_EditButton_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_ImportFromAccessLimitButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_ImportFromAccessLimitButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_ImportFromAccessLimitButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_ImportFromAccessLimitButton_T" & _
                        "oolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_SearchButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_SearchButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_SearchButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_SearchButton_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_UpdateHostAddressButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_UpdateHostAddressButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_UpdateHostAddressButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceList_SplitContainer1_SplitterPanel_UpdateHostAddressButton_ToolTi" & _
                        "p", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_Panel1_CloseButton() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_Panel1_CloseButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_Panel1_CloseButton_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_Panel1_CloseButton_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_DeviceSearch_ConfirmRegistDialog_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_EditDeviceForm() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_EditDeviceForm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_EditDeviceForm_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_EditDeviceForm_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_EditDeviceForm_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_EditDeviceForm_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_EditDeviceForm_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_EditDeviceForm_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_EditDeviceForm_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_EditDeviceForm_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_EditDeviceForm_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_EditDeviceForm_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_EditDeviceForm_SplitContainer1_SplitterPanel_lblSettingList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_EditDeviceForm_SplitContainer1_SplitterPanel_lblSettingList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel1_lblPage() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel1_lblPage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel1_lblTitle() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel1_lblTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnBack() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnBack", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnBack_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnBack_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnNext() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnNext", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnNext_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_btnNext_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizard_Panel2_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel1_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel1_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel1_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel1_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel1_OperationPanel_btnSelect() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel1_OperationPanel_btnSelect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel1_OperationPanel_btnSelect_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel1_OperationPanel_btnSelect_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel1_OperationPanel_btnUnselect() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel1_OperationPanel_btnUnselect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel1_OperationPanel_btnUnselect_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel1_OperationPanel_btnUnselect_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel2() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel2_lblCryptoKeyComment() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel2_lblCryptoKeyComment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel2_lblFilename() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel2_lblFilename", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel2_lblPassword() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel2_lblPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel2_lblPasswordConfirm() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel2_lblPasswordConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel2_txtFilename_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel2_txtFilename_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel2_txtPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel2_txtPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Export_ExportDeviceWizardPanel2_txtPasswordConfirm_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Export_ExportDeviceWizardPanel2_txtPasswordConfirm_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSaveAdminPassword_Acs" & _
                        "_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSetAdminpassword() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSetAdminpassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSetAdminpassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_chkSetAdminpassword_ToolT" & _
                        "ip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_lblAdmi" & _
                        "nPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_lblAdminPasswordConfirm_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_lblAdmi" & _
                        "nPasswordConfirm_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_Confirm_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_txtAdmin" & _
                        "Password_Confirm_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_txtAdminPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlAdminPassword_txtAdmin" & _
                        "Password_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_chkSaveAdminPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FAdminPasswordSetting_pnlAdminPasswordSetting_pnlPassword_chkSaveAdminP" & _
                        "assword_Acs", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
