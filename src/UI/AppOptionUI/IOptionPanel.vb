Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace UI.AppOptionUI
    ''' <summary>
    ''' Option panel contract. When UpdateData returns False, GetErrorControl and GetErrorMessage
    ''' report the failing input.
    ''' </summary>
    Public Interface IOptionPanel
		''' <summary>
		''' 画面の状態をAppContextに反映する
		''' </summary>
		''' <returns>True:正常終了 False:入力エラー </returns>
		''' <remarks></remarks>
		Function UpdateData(ByVal oAppContext As Bean) As Boolean
		''' <summary>
		''' AppContextの状態を画面に反映する
		''' </summary>
		''' <remarks></remarks>
		Sub UpdateUI(ByVal oAppContext As Bean)
		''' <summary>
		''' 入力エラー時のエラーを返す
		''' </summary>
		''' <returns>エラーコントロール</returns>
		''' <remarks></remarks>
		Function GetErrorControl() As Control
		''' <summary>
		''' 入力エラー時のメッセージを返す
		''' </summary>
		''' <returns>エラーメッセージ</returns>
		''' <remarks></remarks>
		Function GetErrorMessage() As String
	End Interface
End Namespace
