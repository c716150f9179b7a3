Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property MESSAGE_CONFIRM_CLOSEWITHOUTSAVE() As String
            Get
                Return ResourceManager.GetString("MESSAGE_CONFIRM_CLOSEWITHOUTSAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_CONFIRM_DELETESELECTEDDATA() As String
            Get
                Return ResourceManager.GetString("MESSAGE_CONFIRM_DELETESELECTEDDATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_CONFIRM_QUIT_PROCESSINGAPP() As String
            Get
                Return ResourceManager.GetString("MESSAGE_CONFIRM_QUIT_PROCESSINGAPP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_CONFIRM_QUIT_REGIDENTALAPP() As String
            Get
                Return ResourceManager.GetString("MESSAGE_CONFIRM_QUIT_REGIDENTALAPP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_CONFIRM_REGISTDEVICE() As String
            Get
                Return ResourceManager.GetString("MESSAGE_CONFIRM_REGISTDEVICE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_CONFIRM_STARTDISCOVERTARGET() As String
            Get
                Return ResourceManager.GetString("MESSAGE_CONFIRM_STARTDISCOVERTARGET", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_CONFIRM_STARTDISCOVERY() As String
            Get
                Return ResourceManager.GetString("MESSAGE_CONFIRM_STARTDISCOVERY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_DONTHAVE_TARGETDATA() As String
            Get
                Return ResourceManager.GetString("MESSAGE_DONTHAVE_TARGETDATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_ERROR_DISABLENIC() As String
            Get
                Return ResourceManager.GetString("MESSAGE_ERROR_DISABLENIC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_ERROR_NOTALLOWMULTIINSTANCE() As String
            Get
                Return ResourceManager.GetString("MESSAGE_ERROR_NOTALLOWMULTIINSTANCE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_ERROR_NOTSTARTONLIMITEDUSER() As String
            Get
                Return ResourceManager.GetString("MESSAGE_ERROR_NOTSTARTONLIMITEDUSER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_RECOMMEND_UPDATEHOSTADDRESS() As String
            Get
                Return ResourceManager.GetString("MESSAGE_RECOMMEND_UPDATEHOSTADDRESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_SAVEACCESSLIMITFILE() As String
            Get
                Return ResourceManager.GetString("MESSAGE_SAVEACCESSLIMITFILE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_UPDATEHOSTADDRESS_COMPLETED() As String
            Get
                Return ResourceManager.GetString("MESSAGE_UPDATEHOSTADDRESS_COMPLETED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_WARNING_CANTFIND_HELP() As String
            Get
                Return ResourceManager.GetString("MESSAGE_WARNING_CANTFIND_HELP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_WARNING_CANTQUIT_INPROCESSINGAPP() As String
            Get
                Return ResourceManager.GetString("MESSAGE_WARNING_CANTQUIT_INPROCESSINGAPP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_WARNING_READFILEFAILS() As String
            Get
                Return ResourceManager.GetString("MESSAGE_WARNING_READFILEFAILS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_WARNING_SEARCHRESULTZERO() As String
            Get
                Return ResourceManager.GetString("MESSAGE_WARNING_SEARCHRESULTZERO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_WARNING_SETDISCOVERYRANGE() As String
            Get
                Return ResourceManager.GetString("MESSAGE_WARNING_SETDISCOVERYRANGE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_WARNING_UPDATETARGET() As String
            Get
                Return ResourceManager.GetString("MESSAGE_WARNING_UPDATETARGET", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NETWORKSETTING_COMPLETE_WITHSUCCESS() As String
            Get
                Return ResourceManager.GetString("NETWORKSETTING_COMPLETE_WITHSUCCESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NETWORKSETTING_CONFIRM_UPDATE() As String
            Get
                Return ResourceManager.GetString("NETWORKSETTING_CONFIRM_UPDATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NETWORKSETTING_FAILS() As String
            Get
                Return ResourceManager.GetString("NETWORKSETTING_FAILS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NETWORKSETTING_WARNING_REGIST() As String
            Get
                Return ResourceManager.GetString("NETWORKSETTING_WARNING_REGIST", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NETWORKSETTING_WARNING_RESTART() As String
            Get
                Return ResourceManager.GetString("NETWORKSETTING_WARNING_RESTART", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NETWORKSETTING_WARNING_UPDATE() As String
            Get
                Return ResourceManager.GetString("NETWORKSETTING_WARNING_UPDATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_AUTOIP() As String
            Get
                Return ResourceManager.GetString("STATUS_AUTOIP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_CONNECT_ERROR() As String
            Get
                Return ResourceManager.GetString("STATUS_CONNECT_ERROR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_CONNECT_OK() As String
            Get
                Return ResourceManager.GetString("STATUS_CONNECT_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_ERROR() As String
            Get
                Return ResourceManager.GetString("STATUS_ERROR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_ERROR_ALREADYREGISTEREDMFP() As String
            Get
                Return ResourceManager.GetString("STATUS_ERROR_ALREADYREGISTEREDMFP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_ERROR_ARG0() As String
            Get
                Return ResourceManager.GetString("STATUS_ERROR_ARG0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_ERROR_CONNECTTOMFP() As String
            Get
                Return ResourceManager.GetString("STATUS_ERROR_CONNECTTOMFP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_ERROR_NOTSAMEMFP() As String
            Get
                Return ResourceManager.GetString("STATUS_ERROR_NOTSAMEMFP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_NORMALTERMINATE() As String
            Get
                Return ResourceManager.GetString("STATUS_NORMALTERMINATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_PROCESSING() As String
            Get
                Return ResourceManager.GetString("STATUS_PROCESSING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_PROCESSING_ACCESSTOMFP() As String
            Get
                Return ResourceManager.GetString("STATUS_PROCESSING_ACCESSTOMFP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_PROCESSING_DISCOVERY() As String
            Get
                Return ResourceManager.GetString("STATUS_PROCESSING_DISCOVERY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_PROCESSING_REGISTER() As String
            Get
                Return ResourceManager.GetString("STATUS_PROCESSING_REGISTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_REGISTERED() As String
            Get
                Return ResourceManager.GetString("STATUS_REGISTERED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_SELECT() As String
            Get
                Return ResourceManager.GetString("STATUS_SELECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_SUCCESS() As String
            Get
                Return ResourceManager.GetString("STATUS_SUCCESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_UNSELECT() As String
            Get
                Return ResourceManager.GetString("STATUS_UNSELECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATUS_WAITCONFIRM() As String
            Get
                Return ResourceManager.GetString("STATUS_WAITCONFIRM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting_btnUpdate() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting_btnUpdate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting_btnUpdate_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting_btnUpdate_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting_lblEnd() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting_lblEnd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting_lblStart() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpRangeSetting_lblStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation_rdoLatest() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation_rdoLatest", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation_rdoLatest_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation_rdoLatest_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation_rdoSetRange() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation_rdoSetRange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation_rdoSetRange_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AccessHistory_AccessHistoryWindow_Panel1_grpSelectOperation_rdoSetRange_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_cmbTimeOut_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_cmbTimeOut_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Label1() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Label5() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Label5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_lblPassword() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_lblPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_lblPasswordConfirm() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_lblPasswordConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_lbTimeout() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_lbTimeout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_txtPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_txtPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FAutoProtectSetting_txtPasswordRetype_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FAutoProtectSetting_txtPasswordRetype_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_Label1() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_Label5() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_Label5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_lblNewPassword() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_lblNewPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_lblNewPasswordConfirm() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_lblNewPasswordConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_lblPassword() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_lblPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_txtNewPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_txtNewPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_txtOldPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_txtOldPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangePassword_txtRetypePassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangePassword_txtRetypePassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_cmbTimeOut_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_cmbTimeOut_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_Label1() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_Label1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_lblPassword() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_lblPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_lblTimeout() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_lblTimeout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FChangeTimeout_txtOldPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FChangeTimeout_txtOldPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_lblDescription() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_lblDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_lblDescription2() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_lblDescription2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_cmbTimeOut_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_cmbTimeOut_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_lblConfirmPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_lblConfirmPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_lblPassword_Acs() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_lblPassword_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_lblPasswordDescription() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_lblPasswordDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_lblTimeout_Acs() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_lblTimeout_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_txtPassword_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_txtPassword_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_txtPasswordRetype_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_pnlProtectSetting_txtPasswordRetype_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_rbtProtectOff_Acs() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_rbtProtectOff_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_rbtProtectOff_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_rbtProtectOff_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_rbtProtectOn_Acs() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_rbtProtectOn_Acs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_AutoProtect_FInitialSetting_rbtProtectOn_Acs_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_AutoProtect_FInitialSetting_rbtProtectOn_Acs_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialog() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialog_Panel1_btnCancel() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialog_Panel1_btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialog_Panel1_btnCancel_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialog_Panel1_btnCancel_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialog_Panel1_btnOK() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialog_Panel1_btnOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialog_Panel1_btnOK_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialog_Panel1_btnOK_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialog_Panel1_lnkHelp() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialog_Panel1_lnkHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialog_SplitContainer1_SplitterPanel_TreeHeaderLabel() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialog_SplitContainer1_SplitterPanel_TreeHeaderLabel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel1() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel1_ShowOnlyTaskTrayCheckBox() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel1_ShowOnlyTaskTrayCheckBox", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel1_ShowOnlyTaskTrayCheckBox_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel1_ShowOnlyTaskTrayCheckBox_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel1_UpdateDeviceListPanel_UpdateDeviceListCheckBox() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel1_UpdateDeviceListPanel_UpdateDeviceListCheckBox", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel1_UpdateDeviceListPanel_UpdateDeviceListCheckBox_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel1_UpdateDeviceListPanel_UpdateDeviceListCheckBox_Tool" & _
                        "Tip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel1_UpdateDeviceListPanel_UpdateIntervalComboBox_ToolTip() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel1_UpdateDeviceListPanel_UpdateIntervalComboBox_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel1_UpdateDeviceListPanel_UpdateIntervalLabel() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel1_UpdateDeviceListPanel_UpdateIntervalLabel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_AppOptionUI_GeneralOptionDialogPanel2() As String
            Get
                Return ResourceManager.GetString("UI_AppOptionUI_GeneralOptionDialogPanel2", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
