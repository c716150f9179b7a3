' Exports a user-chosen subset of the registered devices to an encrypted file. Execute runs the
' steps in order. A save dialog picks the target path. ExportDeviceWizard is then shown with that
' path and the full device list. After OK, the wizard's selected keys, password and path are
' stored in fields that doExport reads. doExport filters the registered list by those keys and
' hands the result to CDeviceListManager, which saves it with the password.
Namespace UI.DeviceRegist.Export
Public Class CExportWizard

    Private m_FileName As String

    Private m_RegisteredDeviceList As List(Of DataContainer.BeanDefine.Bean)

    Private m_SelectedDeviceList As New Specialized.StringCollection

    Private m_Password As String

    Public Sub Execute()

        Dim filename As String
        Dim exportDeviceWizard As ExportDeviceWizard

        ' An empty string is getFileName's cancel signal, so backing out of the save dialog ends
        ' the export before the wizard appears.
        filename = getFileName()
        If ("".Equals(filename)) Then
            Return
        End If
        m_RegisteredDeviceList = MyApp.DeviceList

        exportDeviceWizard = New ExportDeviceWizard()
        exportDeviceWizard.RegisteredDeviceList = m_RegisteredDeviceList
        exportDeviceWizard.Filename = filename

        If exportDeviceWizard.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        m_SelectedDeviceList = exportDeviceWizard.SelectedDeviceList

        m_Password = exportDeviceWizard.Password

        ' The path is read back from the wizard rather than reusing the one passed in, and
        ' doExport saves to this field.
        m_FileName = exportDeviceWizard.Filename

        ' doExport returns True whenever it reaches its end, so the completion message follows
        ' every save that does not throw.
        If doExport() Then
            MessageBox.Show(My.Resources.EXPORT_MESSAGE_COMPLETE, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Function getFileName() As String

        Dim saveFileDialog As SaveFileDialog
        Dim fileName As String

        saveFileDialog = New SaveFileDialog()

        saveFileDialog.Title = My.Resources.EXPORT_MESSAGE_TITLE
        ' SaveFileDialog appends this extension to a typed name that has none.
        saveFileDialog.DefaultExt = "psa"
        saveFileDialog.Filter = My.Resources.EXPORT_MESSAGE_FILTER
        saveFileDialog.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If (saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            Return ""
        End If

        fileName = saveFileDialog.FileName()

        Return fileName

    End Function

    Private Function doExport() As Boolean

        Dim exportList As List(Of DataContainer.BeanDefine.Bean)
        Dim mgr As AppUtility.CDeviceListManager
        Dim newExportBean As DataContainer.BeanDefine.Bean

        exportList = New List(Of DataContainer.BeanDefine.Bean)

        ' Devices are written in registered-list order, not selection order, and each bean is kept
        ' when its Key string is in the selected collection.
        For Each bean As DataContainer.BeanDefine.Bean In m_RegisteredDeviceList
            If m_SelectedDeviceList.Contains(bean.GetValueAsString("Key")) Then
                newExportBean = bean.Copy()
                exportList.Add(newExportBean)
            End If
        Next

        mgr = New AppUtility.CDeviceListManager(MyApp.AppContext, MyApp.ManifestList)
        mgr.DeviceList = exportList
        mgr.SaveAsWithCrypto(m_FileName, m_Password)

        Return True

    End Function

End Class
End Namespace
