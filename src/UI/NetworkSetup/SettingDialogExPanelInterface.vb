Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace UI.NetworkSetup
	''' <summary>
	''' Dialog拡張Panel用のInterface
	''' </summary>
	''' <remarks></remarks>
	Public Interface SettingDialogExPanelInterface

		''' <returns>True:正常終了 False:入力エラー </returns>
		''' <remarks></remarks>
		Function UpdateData(ByRef deviceBean As Bean) As Boolean

		Sub UpdateUI(ByVal deviceBean As Bean)

		Function GetErrorControl() As Windows.Forms.Control

		Function GetErrorMessage() As String
		''' <summary>
		''' 指定された項目を返却します
		''' </summary>
		''' <param name="ItemName"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Function GetControl(ByVal ItemName As String) As Windows.Forms.Control

	End Interface

End Namespace
