' Builds bean objects from the bean-definition XML in a given system folder. Each function loads
' the definition proxy from the folder plus one fixed file name, then asks the factory for a
' single named bean.
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace AppInit
Public Class AccessHistoryInitializer

#Region "Constructor"
	Private Const BEANDEFINE_FILENAME As String = "\AccessHistoryBeansDefine.xml"
#End Region


	Public Shared Function CreateAccessHistoryBean(ByVal sSystemFolder As String) As Bean

		' The constant begins with a backslash, so the folder must not end with one; for example
		' "C:\App\System" gives "C:\App\System\AccessHistoryBeansDefine.xml".
		Dim sBeanDefineFilePath As String = sSystemFolder + BEANDEFINE_FILENAME
		Dim beansProxy As BeansProxy = ProxyLoader.CreateIntance(sBeanDefineFilePath)

		Return BeanFactory.CreateInstanceByBeanName(beansProxy, "AccessHistoryBean")
	End Function

	''' <summary>
	''' Differs from the single-bean function only in the bean name requested. The definition file
	''' is read again on every call.
	''' </summary>
	Public Shared Function CreateAccessHistoryBeans(ByVal sSystemFolder As String) As Bean

		Dim sBeanDefineFilePath As String = sSystemFolder + BEANDEFINE_FILENAME
		Dim beansProxy As BeansProxy = ProxyLoader.CreateIntance(sBeanDefineFilePath)

		Return BeanFactory.CreateInstanceByBeanName(beansProxy, "AccessHistoryListBean")
	End Function

End Class
End Namespace
