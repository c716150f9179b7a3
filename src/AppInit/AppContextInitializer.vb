' Builds the application context bean. The private prepare step makes sure the per-user document
' and Core folders exist. It then loads the context from the AES-saved binary file, or, when that
' file is missing, seeds it from the default XML in the system folder and saves it encrypted. The
' public method adds runtime values such as culture, host name, MAC address and user, then passes
' the bean to the application's save. Either method returns Nothing when no bean was loaded.
Imports System.IO

Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.MainModule


Namespace AppInit
Public Class AppContextInitializer

#Region "Constructor"
	Private Const CORE_FOLDER As String = "\Core"
	' AppContextData.binファイルパス
	Private Const CONTEXT_FILENAME As String = "\AppContextData.bin"
	' AppContextData.xmlファイルパス
	Private Const CONTEXT_FILENAME_SOURCE As String = "\AppContextData.xml"
	Private Const CONTEXTBEAN_FILENAME As String = "\AppContextBeansDefine.xml"
#End Region

	Private Shared Function GetAppSystemFolder() As String
		' The system folder sits under the executable's startup folder, for example "C:\App" gives
		' "C:\App\System".
		Return Application.StartupPath + "\System"
	End Function

#Region "Public Method"

	Public Shared Function CreateAppContext() As Bean
		Dim _context As Bean = prepareAppContext()

		If (_context Is Nothing) Then
			Return Nothing
		End If

		Dim tcpUtil As New CTcpUtil
		' Runs before the MAC address property is read below.
		tcpUtil.GetLocalGatewayAndSubnet()

		_context.SetValue("WindowStyle", "Normal")
		_context.SetValue("IsGeneric", MainModule.MyApp.ConstDefine.IS_GENERIC)
		_context.SetValue("Language", MainModule.MyApp.InstalledCulture.Name)
		_context.SetValue("SmbHostName", My.Computer.Name)
		_context.SetValue("HostMacAddress", tcpUtil.MyMacAddress)
		_context.SetValue("LoginUserName", My.User.Name)

		MainModule.MyApp.SaveAppContext(_context)

		Return _context
	End Function


#End Region


#Region "Privte Method"

	Private Shared Function prepareAppContext() As Bean

		' appSystemFolderは、プログラムファイルを配置する場所です
		Dim appSystemFolder As String = GetAppSystemFolder()

		' AppContextBeansDefine.xmlファイルパスを作成する
		Dim beansDefineFilePath As String = appSystemFolder + CONTEXTBEAN_FILENAME

		' ドキュメントフォルダを作成する
		Dim documentFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + MainModule.MyApp.ConstDefine.DOC_FOLDER
		' コアファイルフォルダを作成する
		Dim coreFolder As String = documentFolder + CORE_FOLDER

		' This is the seed shipped beside the program, read only when the per-user binary file
		' does not yet exist.
		Dim defaultContextFile As String = appSystemFolder + CONTEXT_FILENAME_SOURCE

		' AppContextData.binファイルパス
		Dim contextFilePath As String = coreFolder + CONTEXT_FILENAME


		'ドキュメントフォルダを作成する
		If Not IO.Directory.Exists(documentFolder) Then
			IO.Directory.CreateDirectory(documentFolder)
		End If

		'Coreフォルダを作成する
		If Not IO.Directory.Exists(coreFolder) Then
			' The Core folder must exist before SaveWithAES writes the binary file into it.
			IO.Directory.CreateDirectory(coreFolder)
		End If


		' create BeansProxy
		Dim beansProxy As BeansProxy = ProxyLoader.CreateIntance(beansDefineFilePath)

		Dim _context As Bean

		'コンテキストファイルがない場合、
		If Not File.Exists(contextFilePath) Then

			'デフォルトコンテキストファイルを読み込む
			_context = BeanLoader.LoadFromXml(defaultContextFile, beansProxy, "AppContextBean")

			' On the first run the seed is written encrypted, so later runs take the other branch
			' and never read the XML again.
			BeanLoader.SaveWithAES(_context, contextFilePath)
		Else

			_context = BeanLoader.LoadFromWithAES(contextFilePath, beansProxy, "AppContextBean")

		End If


		' Both loaders can end here, and in that case none of the folder values below are set.
		If (_context Is Nothing) Then
			Return Nothing
		End If

		' Folder paths are recomputed on every run, replacing whatever the stored file held.
		_context.SetValue("ApplicationFolder", Application.StartupPath)
		_context.SetValue("AppSystemFolder", appSystemFolder)
		_context.SetValue("DocumentFolder", documentFolder)
		_context.SetValue("CoreDocumentFolder", documentFolder + CORE_FOLDER)
		' This path is the Core document folder plus "\Group.xml".
		_context.SetValue("RegistGroupListPath", documentFolder + "\Core\Group.xml")

		Return _context
	End Function

#End Region

End Class
End Namespace
