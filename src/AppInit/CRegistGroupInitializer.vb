Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.RegistGroup
Namespace AppInit
''' <summary>
''' Builds the registration group list from the CoreDocumentFolder value held in the application
''' context.
''' </summary>
Public Class CRegistGroupInitializer
    Public Const FILE_NAME As String = "\Group.xml"
    Public Shared Function CreateGroupList( _
        ByVal _appContext As Bean _
        ) As CRegistGroupList


        Dim sFilename As String
        Dim result As CRegistGroupList
        sFilename = _appContext.GetValueAsString( _
            "CoreDocumentFolder")
        ' FILE_NAME starts with a backslash, so the folder value is expected without a trailing
        ' separator.
        sFilename = sFilename & FILE_NAME
        ' CreateInstance reads this file when it exists; otherwise it writes a new file holding a
        ' single default group.
        result = CRegistGroupList.CreateInstance(sFilename)
        Return result

    End Function
End Class
End Namespace
