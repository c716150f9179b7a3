' Settings page for the minimize-to-tray flag, kept in the application context, and for the online
' device check, kept as "docheck" and "interval" under the "onlinecheck" registry key. UpdateUI
' loads both into the controls and marks the page shown. UpdateData writes back only after that,
' so a page that was never displayed leaves both stores untouched. The interval combo offers 1, 2,
' 3, 5 or 10 and stores 60, 120, 180, 300 or 600. The page never reports an error.
Namespace UI.AppOptionUI
Public Class GeneralOptionDialogPanel1
    Implements IOptionPanel

    ''' <summary>
    ''' Set by UpdateUI and never cleared.
    ''' </summary>
    Private m_Showed As Boolean = False

    Public Function UpdateData(ByVal oAppContext As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean) As Boolean Implements IOptionPanel.UpdateData
        ' 未表示時にはデータ取得しないで取得処理成功扱いとする
        If (m_Showed = False) Then
            ' A page that was never displayed reports success without writing anything.
            Return True
        End If

        oAppContext.SetValue("MinimizeToTaskTray", Me.ShowOnlyTaskTrayCheckBox.Checked)

        ' 動作設定画面のレジストリ動的パラメータ反映処理
        updateGuiValueToReg()
        Return True
    End Function

    Public Sub UpdateUI(ByVal oAppContext As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean) Implements IOptionPanel.UpdateUI
        m_Showed = True
        ' GUI更新
        Me.ShowOnlyTaskTrayCheckBox.Checked = oAppContext.GetValueAsBoolean("MinimizeToTaskTray")

        ' 一般設定－レジストリ設定値の更新
        updateCurrentValueToGui()
    End Sub

    ''' <summary>
    ''' Always returns no control; UpdateData never returns False.
    ''' </summary>
    Public Function GetErrorControl() As System.Windows.Forms.Control Implements IOptionPanel.GetErrorControl
        Return Nothing
    End Function

    Public Function GetErrorMessage() As String Implements IOptionPanel.GetErrorMessage
        ' Empty text, so checkData would show no message box for this page.
        Return ""
    End Function

    Private Sub GeneralOptionDialogPanel1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Localize control text
        DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)

        ' Items must exist before updateCurrentValueToGui sets SelectedIndex in the range 0 to 4.
        initInterValCombo()
    End Sub

    Private Sub initInterValCombo()
        ' Each item is the number followed by a space and the resource text, for example "5 " plus
        ' that text.
        Dim MinutesLabelFmt As String = "{0} " & My.Resources.UI_AppOptionUI_GeneralOptionDialogPanel2_pnlProtectSetting_Label2
        ' Positions must match indexToMinutesValue and the buckets in getValueAsMinutesIndex.
        Dim minutesCandidate() As String = {"1", "2", "3", "5", "10"}

        UpdateIntervalComboBox.Items.Clear()
        For i As Integer = 0 To minutesCandidate.Length - 1
            UpdateIntervalComboBox.Items.Add(String.Format(MinutesLabelFmt, minutesCandidate(i)))
        Next
    End Sub

    Private Sub updateCurrentValueToGui()
        Dim valueDoCheck As Object
        Dim valueInterval As Object
        Dim reg As New Utility.CRegistry("onlinecheck")
        valueDoCheck = reg.GetValue("docheck")
        valueInterval = reg.GetValue("interval")

        ' A missing or unparsable interval selects index 0.
        UpdateIntervalComboBox.SelectedIndex = getValueAsMinutesIndex(valueInterval)
        UpdateDeviceListCheckBox.Checked = getValueAsBool(valueDoCheck)
    End Sub

    Private Sub updateGuiValueToReg()
        ' A combo index maps to the stored value; for example, the "5" entry at index 3 stores
        ' 300.
        Dim indexToMinutesValue() As Integer = {60, 120, 180, 300, 600}
        Dim valueDeCheck As Object
        Dim valueInterval As Object

        Dim reg As New Utility.CRegistry("onlinecheck")
        valueDeCheck = reg.GetValue("docheck")
        valueInterval = reg.GetValue("interval")

        reg.SetValue("docheck", UpdateDeviceListCheckBox.Checked)

        Dim index As Integer = UpdateIntervalComboBox.SelectedIndex
        reg.SetValue("interval", indexToMinutesValue(index))
    End Sub


    ''' <summary>
    ''' Returns True only when the text parses as a Boolean "True" (any casing). Nothing, empty
    ''' text, "1" or any exception give False.
    ''' </summary>
    Private Function getValueAsBool(ByVal target As Object) As Boolean
        Try
            If (target Is Nothing) Then
                Return False
            End If
            Dim str As String = Convert.ToString(target)
            If (str.Length = 0) Then
                Return False
            End If
            Dim ret As Boolean
            If (Boolean.TryParse(str, ret)) Then
                Return ret
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Buckets a stored number: 1–60 gives 0, up to 120 gives 1, up to 180 gives 2, up to 300 gives
    ''' 3, and above 300 gives 4. For example, 240 gives 3. Zero or a negative value fails the first
    ''' test and gives 1.
    ''' </summary>
    Private Function getValueAsMinutesIndex(ByVal target As Object) As Integer
        Try
            If (target Is Nothing) Then
                Return 0
            End If
            Dim str As String = Convert.ToString(target)
            If (str.Length = 0) Then
                Return 0
            End If
            Dim ret As Integer = 0
            If (Int32.TryParse(str, ret)) Then
                If ((0 < ret) AndAlso (ret <= 60)) Then
                    Return 0
                ElseIf (ret <= 120) Then
                    Return 1
                ElseIf (ret <= 180) Then
                    Return 2
                ElseIf (ret <= 300) Then
                    Return 3
                ElseIf (ret <= 600) Then
                    Return 4
                ElseIf (600 < ret) Then
                    Return 4
                End If
                Return 0
            End If
            Return 0
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub UpdateDeviceListCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateDeviceListCheckBox.CheckedChanged
        ' Also runs when UpdateUI changes Checked, so the interval combo is enabled only while the
        ' check is on.
        UpdateIntervalComboBox.Enabled = UpdateDeviceListCheckBox.Checked
    End Sub

End Class
End Namespace
