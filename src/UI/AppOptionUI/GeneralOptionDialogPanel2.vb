' Edits the auto-protect settings: a checkbox turns protection on or off, a label shows the
' timeout, and buttons open modal dialogs that change the timeout or password. UpdateUI loads
' m_ProtectSetting from MainModule.MyApp.AutoProtectSetting and fills the controls. Toggling the
' checkbox opens a setup dialog when it becomes checked, or a protect dialog when it becomes
' unchecked, and a cancelled dialog puts the checkbox back. UpdateData copies the checkbox and
' timeout back into m_ProtectSetting and writes three values into the context. It writes nothing
' until UpdateUI has run at least once.
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.AutoProtect

Namespace UI.AppOptionUI
Public Class GeneralOptionDialogPanel2

    Implements IOptionPanel

#Region "memeber value defined"
    ''' <summary>
    ''' Set only by myUpdateUI; stays Nothing until the panel has been loaded through UpdateUI.
    ''' </summary>
    Private m_ProtectSetting As CProtectSetting
#End Region

#Region "Methods"

#Region "IOptionPanel Members"

    ''' <summary>
    ''' Returns True without touching oAppContext when the panel was never loaded, so an unopened
    ''' panel leaves stored values as they are; it never reports a validation failure.
    ''' </summary>
    Public Function UpdateData(ByVal oAppContext As DataContainer.BeanDefine.Bean) As Boolean Implements IOptionPanel.UpdateData
        If (m_ProtectSetting Is Nothing) Then
            Return True
        End If

        m_ProtectSetting.UseProtect = Me.chkPasswordLock_Acs.Checked
        ' The label text is only ever written from TimeoutMinutes.ToString() in myUpdateUI, so it
        ' parses back to the same number.
        m_ProtectSetting.TimeoutMinutes = Convert.ToInt32(Me.lblTimeOutValue_No.Text)
        oAppContext.SetValue("AutoprotectEnable", m_ProtectSetting.UseProtect)
        oAppContext.SetValue("AutoprotectPassword", m_ProtectSetting.Password)
        oAppContext.SetValue("AutoprotectTimeout", m_ProtectSetting.TimeoutMinutes)
        Return True
    End Function

    Public Sub UpdateUI(ByVal oAppContext As DataContainer.BeanDefine.Bean) Implements IOptionPanel.UpdateUI
        myUpdateUI()
    End Sub

    Private Sub myUpdateUI()

        m_ProtectSetting = MainModule.MyApp.AutoProtectSetting
        ' Detached while Checked is set from code, because raising CheckedChanged here would open
        ' the setup or protect dialog during a plain reload.
        RemoveHandler chkPasswordLock_Acs.CheckedChanged, AddressOf chkPasswordLock_Acs_CheckedChanged
        Me.chkPasswordLock_Acs.Checked = m_ProtectSetting.UseProtect
        pnlProtectSetting.Enabled = Me.chkPasswordLock_Acs.Checked
        Me.lblTimeOutValue_No.Text = m_ProtectSetting.TimeoutMinutes.ToString()
        AddHandler chkPasswordLock_Acs.CheckedChanged, AddressOf chkPasswordLock_Acs_CheckedChanged

    End Sub

#End Region

#Region "Handle events"

    ''' <summary>
    ''' Keeps the settings panel's enabled state in step with the checkbox after a user click;
    ''' myUpdateUI does the same on reload.
    ''' </summary>
    Private Sub chkPasswordLock_Acs_Click(sender As Object, e As EventArgs) Handles chkPasswordLock_Acs.Click
        pnlProtectSetting.Enabled = Me.chkPasswordLock_Acs.Checked
    End Sub

    ''' <summary>
    ''' Checking asks for protection setup, and on OK the controls are reloaded from the app
    ''' setting; unchecking asks for the protect dialog, and on OK protection is switched off on the
    ''' app setting directly.
    ''' </summary>
    Private Sub chkPasswordLock_Acs_CheckedChanged(sender As Object, e As EventArgs) Handles chkPasswordLock_Acs.CheckedChanged
        Dim dlg As UI.AppOptionUI.AutoProtect.FAutoProtectSetting
        If Me.chkPasswordLock_Acs.Checked Then
            dlg = New AutoProtect.FAutoProtectSetting()
            Dim result As DialogResult = dlg.ShowDialog(Me)
            ' The result is read before Dispose, so disposing the dialog here does not affect the
            ' branch below.
            dlg.Dispose()
            If result = DialogResult.OK Then
                myUpdateUI()
            Else
                ' Reverts the user's check without re-entering this handler; otherwise the
                ' reverted state would raise CheckedChanged again and open the other dialog.
                RemoveHandler chkPasswordLock_Acs.CheckedChanged, AddressOf chkPasswordLock_Acs_CheckedChanged
                Me.chkPasswordLock_Acs.Checked = False
                AddHandler chkPasswordLock_Acs.CheckedChanged, AddressOf chkPasswordLock_Acs_CheckedChanged
                Return
            End If
        Else
            Dim dlgProtect = New CommonUI.FProtect()
            Dim result As DialogResult = dlgProtect.ShowDialog(Me)
            dlgProtect.Dispose()
            If result = DialogResult.OK Then
                ' Only the app-level setting changes here; m_ProtectSetting and the panel picks it
                ' up on the next myUpdateUI.
                MainModule.MyApp.AutoProtectSetting.UseProtect = False
            Else
                RemoveHandler chkPasswordLock_Acs.CheckedChanged, AddressOf chkPasswordLock_Acs_CheckedChanged
                Me.chkPasswordLock_Acs.Checked = True
                AddHandler chkPasswordLock_Acs.CheckedChanged, AddressOf chkPasswordLock_Acs_CheckedChanged
                Return
            End If
        End If
    End Sub

    Private Sub btnChangeTimeout_Click(sender As Object, e As EventArgs) Handles btnChangeTimeout.Click
        Dim dlg As New UI.AppOptionUI.AutoProtect.FChangeTimeout()
        Dim result As DialogResult = dlg.ShowDialog(Me)
        dlg.Dispose()
        If result = DialogResult.OK Then
            myUpdateUI()
        End If

    End Sub

    Private Sub bnChangePassword_Click(sender As Object, e As EventArgs) Handles bnChangePassword.Click
        Dim dlg As New UI.AppOptionUI.AutoProtect.FChangePassword()
        Dim result As DialogResult = dlg.ShowDialog(Me)
        dlg.Dispose()
        If result = DialogResult.OK Then
            myUpdateUI()
        End If

    End Sub

    Private Sub GeneralOptionDialogPanel2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DeviceManager.Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
    End Sub
#End Region

    ''' <summary>
    ''' This panel has no input checks, so there is never an error control or message.
    ''' </summary>
    Public Function GetErrorControl() As Control Implements IOptionPanel.GetErrorControl
        Return Nothing
    End Function

    Public Function GetErrorMessage() As String Implements IOptionPanel.GetErrorMessage
        Return ""
    End Function

#End Region

End Class
End Namespace
