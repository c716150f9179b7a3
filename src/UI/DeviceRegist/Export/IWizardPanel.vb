' Contract for an export wizard page, exchanging registered, selected, imported devices, file name
' and password, validating input through Validate and redrawing through Reflesh.
Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace UI.DeviceRegist.Export

	Public Interface IWizardPanel

		Property RegisteredDeviceList() As List(Of Bean)
		Property SelectedDeviceKeyList() As StringCollection
		Property Filename() As String
		Property Password() As String
		Property ImportedDeviceList() As List(Of Bean)
		Function Validate() As Boolean
		Sub Reflesh()
	End Interface
End Namespace
