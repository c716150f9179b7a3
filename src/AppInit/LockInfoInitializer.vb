Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer
Namespace AppInit
Public Class LockInfoInitializer
    Private Const BEAN_DEFINE_FILENAME As String = "\LockInfoBeansDefine.xml"
    Private Const BEAN_DEFINE_NAME As String = "LockInfoBean"


    ''' <summary>
    ''' Builds a new bean of type LockInfoBean from the definitions in LockInfoBeansDefine.xml under
    ''' the given system folder, which is expected without a trailing separator.
    ''' </summary>
    Public Shared Function CreateLockInfoBean( _
    ByVal sSystemFolder As String _
    ) As Bean
        '定義ファイル名の作成
        Dim sDefineFileName As String = sSystemFolder & BEAN_DEFINE_FILENAME
        Dim sSetupFolder As String = System.Environment.GetFolderPath( _
         System.Environment.SpecialFolder.ApplicationData) & _
         MainModule.MyApp.ConstDefine.DOC_FOLDER
        Dim oDefineProxy As BeansProxy = _
           ProxyLoader.CreateIntance(sDefineFileName)
        ' BEAN_DEFINE_NAME must match a bean declared in the definition file just loaded.
        Return BeanFactory.CreateInstanceByBeanName(oDefineProxy, BEAN_DEFINE_NAME)
    End Function
End Class
End Namespace
