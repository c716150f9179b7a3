Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_Label3() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_Label3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_lblHostAddress() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_lblHostAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_FNewHostAddressSetting_txtHostAddress_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_FNewHostAddressSetting_txtHostAddress_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword_lblPassword() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword_lblPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword_lblPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword_lblPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_FInputEditPassword_txtPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_FInputEditPassword_txtPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel1_lblPage() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel1_lblPage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel1_lblTitle() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel1_lblTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnBack() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnBack", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnBack_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnBack_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnNext() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnNext", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnNext_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_btnNext_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizard_Panel2_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel1_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel1_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel1_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel1_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel1_OperationPanel_btnSelect() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel1_OperationPanel_btnSelect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel1_OperationPanel_btnSelect_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel1_OperationPanel_btnSelect_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel1_OperationPanel_btnUnselect() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel1_OperationPanel_btnUnselect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel1_OperationPanel_btnUnselect_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel1_OperationPanel_btnUnselect_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel2() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel2_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel2_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel2_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel2_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel2_OperationPanel_btnAbort() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel2_OperationPanel_btnAbort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel2_OperationPanel_btnAbort_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel2_OperationPanel_btnAbort_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel2_OperationPanel_btnReflesh() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel2_OperationPanel_btnReflesh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_Import_ImportDeviceWizardPanel2_OperationPanel_btnReflesh_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_Import_ImportDeviceWizardPanel2_OperationPanel_btnReflesh_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel1_lblPage() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel1_lblPage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel1_lblTitle() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel1_lblTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnBack() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnBack", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnBack_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnBack_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnNext() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnNext", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnNext_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_btnNext_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizard_Panel2_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_OperationPanel_btnSelect() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_OperationPanel_btnSelect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_OperationPanel_btnSelect_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_OperationPanel_btnSelect_ToolT" &
                        "ip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_OperationPanel_btnUnselect() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_OperationPanel_btnUnselect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_OperationPanel_btnUnselect_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel1_OperationPanel_btnUnselect_Too" &
                        "lTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_OperationPanel_btnAbort() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_OperationPanel_btnAbort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_OperationPanel_btnAbort_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_OperationPanel_btnAbort_ToolTip" &
                        "", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_OperationPanel_btnReflesh() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_OperationPanel_btnReflesh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_OperationPanel_btnReflesh_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_ImportFromPlugin_ImportDeviceWizardPanel2_OperationPanel_btnReflesh_ToolT" &
                        "ip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Label1() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_btnNo() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_btnNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_btnNo_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_btnNo_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_btnYes() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_btnYes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_btnYes_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_btnYes_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel2_btnSelect() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel2_btnSelect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel2_btnSelect_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel2_btnSelect_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel2_btnUnselect() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel2_btnUnselect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel2_btnUnselect_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_DeviceRegist_UpdateHostAddress_UpdateHostAddressDialog_Panel2_btnUnselect_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Launcher_LauncherView() As String
            Get
                Return ResourceManager.GetString("UI_Launcher_LauncherView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Launcher_LauncherView_FunctionToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("UI_Launcher_LauncherView_FunctionToolStripMenuItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Launcher_LauncherView_MainTab_DeviceListTabPage_SplitContainer1_SplitterPanel_DeviceListHeaderPanel_lblCount() As String
            Get
                Return ResourceManager.GetString("UI_Launcher_LauncherView_MainTab_DeviceListTabPage_SplitContainer1_SplitterPanel_DeviceL" &
                        "istHeaderPanel_lblCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Launcher_LauncherView_MainTab_DeviceListTabPage_SplitContainer1_SplitterPanel_DeviceListHeaderPanel_lblDeviceList() As String
            Get
                Return ResourceManager.GetString("UI_Launcher_LauncherView_MainTab_DeviceListTabPage_SplitContainer1_SplitterPanel_DeviceL" &
                        "istHeaderPanel_lblDeviceList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_AboutToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_AboutToolStripMenuItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_AccessLimitCreateMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_AccessLimitCreateMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_AccessLimitMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_AccessLimitMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_AccessLimitOpenMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_AccessLimitOpenMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_DeviceMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_DeviceMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_FileDeviceExportMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_FileDeviceExportMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_FileDeviceImportMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_FileDeviceImportMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_FileDeviceImportOldVersion() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_FileDeviceImportOldVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_FileDeviceMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_FileDeviceMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_FileExitMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_FileExitMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_FileMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_FileMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_GeneralOptionMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_GeneralOptionMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_GotoNormalWindowMenuItem() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_GotoNormalWindowMenuItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_HelpDeviceManagerMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_HelpDeviceManagerMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_HelpHelpMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_HelpHelpMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_HelpMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_HelpMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_LdapServerSettingMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_LdapServerSettingMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_NetworkSetupMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_NetworkSetupMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_NetworkSetupToolStripButton() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_NetworkSetupToolStripButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_OptionsToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_OptionsToolStripMenuItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_RegistDeviceMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_RegistDeviceMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_RegistDeviceToolStripButton() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_RegistDeviceToolStripButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_RegistGroupMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_RegistGroupMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_ShowAccessLogMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_ShowAccessLogMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_ShowDeviceListToolStripButton() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_ShowDeviceListToolStripButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_ShowLockTableMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_ShowLockTableMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_ShowMainPanelMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_ShowMainPanelMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_TileCascadeToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_TileCascadeToolStripMenuItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_TileHorizontalToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_TileHorizontalToolStripMenuItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_TileVerticalToolStripMenuItem() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_TileVerticalToolStripMenuItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_ToolsMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_ToolsMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_ToolStripSeparator2() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_ToolStripSeparator2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_ToolStripSeparator8() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_ToolStripSeparator8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_ViewMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_ViewMenu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_MDIMain_MDIMainForm_WindowsMenu() As String
            Get
                Return ResourceManager.GetString("UI_MDIMain_MDIMainForm_WindowsMenu", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
