#Region " Imports "

Imports System.Collections.Generic
Imports System.IO

Imports DRADEVIO.bt.psda.Core.DataContainer
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

#End Region

Namespace UI.DeviceRegist.Import
#Region " Import wizard "

    ''' <summary>
    ''' Main class of import wizard. this object executes all process of import device list.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CImportWizard

        '' wizard member.
        Private m_FileName As String                                                '' target import file name.
        Private m_ImportTargetDeviceList As List(Of BeanDefine.Bean) '' imported device list.
        Private m_SelectedDeviceList As New Specialized.StringCollection            '' device list select by UI.
        Private m_Password As String                                                '' password string for decrypt. 

        Private m_ErrorMessageShown As Boolean = False
        ''' <summary>
        ''' Execute import wizard.
        ''' </summary>
        ''' <param name="parent">parent object of UI.</param>
        ''' <returns>execute result.
        ''' <list type="bullet">
        ''' <item><description>=true :successfly.</description></item>
        ''' <item><description>=false:cancel or failed.</description></item>
        ''' </list>
        ''' </returns>
        ''' <remarks></remarks>
        Public Function Execute(ByVal parent As Form) As Boolean

            '' step1. specify target file.
            m_FileName = Me.getFileName()
            ' getFileName returns "" only when the dialog is cancelled, so this is a cancel and
            ' shows no message.
            If "".Equals(m_FileName) Then Return False

            '' step2. password validate.
            If Not Me.getPassword(Me.m_Password) Then
                Return False
            End If

            '' step3. decrypt and get import target list.
            m_ErrorMessageShown = False
            ' OrElse skips doImport for passwords over 32 characters. A 33-character password ends
            ' here with the generic failure message and the file is never read.
            If m_Password.Length > 32 OrElse Not Me.doImport() Then
                If Not m_ErrorMessageShown Then
                    MessageBox.Show(My.Resources.IMPORT_MESSAGE_FAILS, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Return False
            End If

            '' step4. edit target list and import to this application.
            Dim da As New ImportDeviceWizard
            da.OldAppDeviceList = m_ImportTargetDeviceList
            da.RegistedDeviceList = MainModule.MyApp.DeviceList

            If da.ShowDialog(parent) = Windows.Forms.DialogResult.Cancel Then Return False
            Dim tmp As List(Of BeanDefine.Bean) = da.ImportedDeviceList

            '' step5. set key of imported device.
            For Each bean As BeanDefine.Bean In tmp
                ' A key read from the file is overwritten with the key of a newly created device
                ' before the bean joins the registered list.
                Dim temp As BeanDefine.Bean = MainModule.MyApp.GetNewDevice()
                bean.SetValue("Key", temp.GetValueAsString("Key"))
                MainModule.MyApp.DeviceList.Add(bean)
            Next

            '' step6. save to xml.
            MainModule.MyApp.SaveDeviceList()
            MessageBox.Show(My.Resources.IMPORT_MESSAGE_SUCCESS, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return True
        End Function

        ''' <summary>
        ''' Specify target file.
        ''' </summary>
        ''' <returns>target file name.</returns>
        ''' <remarks></remarks>
        Private Function getFileName() As String
            Dim fd As New OpenFileDialog()
            fd.Title = My.Resources.IMPORT_MESSAGE_TITLE
            fd.DefaultExt = "psa"
            fd.Filter = My.Resources.IMPORT_MESSAGE_FILTER
            fd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            '' cancel.
            If fd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return ""

            '' success. return file name.
            Return fd.FileName
        End Function

        ''' <summary>
        ''' Call dialog for input password.
        ''' </summary>
        ''' <param name="sPassword">input string.</param>
        ''' <returns>true:success. false:cancel.</returns>
        ''' <remarks></remarks>
        Private Function getPassword(ByRef sPassword As String) As Boolean
            Dim dlg As New FInputDecryptPassword

            '' cancel.
            If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return False
            End If

            '' success. return password.
            sPassword = dlg.Password
            Return True
        End Function

        ''' <summary>
        ''' Import device list.
        ''' </summary>
        ''' <returns> </returns>
        ''' <remarks></remarks>
        Private Function doImport() As Boolean
            Try
                Dim mgr As New AppUtility.CDeviceListManager(MainModule.MyApp.AppContext, MainModule.MyApp.ManifestList)
                ' The list may be Nothing here. isAccessLimitDeviceList returns False for Nothing,
                ' and the check further down then rejects it.
                Me.m_ImportTargetDeviceList = mgr.LoadFromWithCrypto(m_FileName, m_Password)

                Dim sPassword As String = ""
                ' Only the password of the first device with the limit enabled is taken. A match
                ' then clears the limit on every device in the list.
                If Me.isAccessLimitDeviceList(m_ImportTargetDeviceList, sPassword) Then
                    ' Answering No keeps the limit flags as loaded, and the import still goes on.
                    If MessageBox.Show(My.Resources.IMPORT_CONFIRM_ACCESSLIMIT, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        '' input password of access limit password.
                        Dim dlg As New FInputEditPassword
                        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' An exact, case-sensitive compare.
                            If sPassword.Equals(dlg.EditPassword) Then
                                '' clear access limit.
                                Me.clearAccessLimit(m_ImportTargetDeviceList)
                            Else
                                MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Me.m_ErrorMessageShown = True
                                Return False
                            End If
                        Else
                            ' Cancelling the password dialog ends the import without the mismatch
                            ' message, so Execute shows the generic failure.
                            Return False
                        End If
                    End If
                End If

                If m_ImportTargetDeviceList Is Nothing Then Return False
                Return True

            Catch ex As Exception
                ' Any exception during loading or the access check becomes a plain failure, and
                ' the caller reports it with the generic message.
                Return False
            End Try
        End Function

        Private Function isAccessLimitDeviceList(ByVal target As List(Of BeanDefine.Bean), ByRef sPassword As String) As Boolean
            If target Is Nothing Then Return False

            For Each bean As BeanDefine.Bean In target
                Dim accesslimit As Boolean = bean.GetValueAsBoolean("IsAccessLimitEnable")
                If accesslimit = True Then
                    ' sPassword is written only when True is returned. Otherwise the caller's ""
                    ' is left unchanged.
                    sPassword = bean.GetValueAsString("AccessLimitPassword")
                    Return True
                End If
            Next
            Return False
        End Function

        Private Sub clearAccessLimit(ByVal target As List(Of BeanDefine.Bean))
            For Each bean As BeanDefine.Bean In target
                bean.SetValue("IsAccessLimitEnable", False)
            Next
        End Sub

    End Class
#End Region

End Namespace
