' A wizard shares old, registered and imported device lists plus the application context; each
' page exposes the imported list and Reflesh.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace UI.DeviceRegist.Import

	Public Interface IWizard
		Property OldAppDeviceList() As List(Of Bean)
		Property RegistedDeviceList() As List(Of Bean)
		Property ImportedDeviceList() As List(Of Bean)
		Property AppContext() As Bean


	End Interface

	Public Interface IWizardPanel

		Property ImportedDeviceList() As List(Of Bean)
		Sub Reflesh()
	End Interface
End Namespace
