' Lets the user edit access-limit targets for several devices at once. On load it counts how often
' each "pluginid.id" key appears in the semicolon-separated AccessLimitTargetList values of the
' device beans. Each known target then appears as a checkbox whose three-way state reflects that
' count. On OK it requires at least one checked target, then writes the checked and unchecked
' choices back into every bean and leaves indeterminate ones untouched.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace UI.DeviceRegist.AccessControl
Public Class FEditAccessLimit

    Private m_AccessLimitTargetList As List(Of CAccessLimitTarget)
    Private m_TargetDeviceList As List(Of Bean)

    ''' <summary>
    ''' Maps each target key to its number of occurrences across all device beans; an id repeated
    ''' within one bean's string is counted each time.
    ''' </summary>
    Private m_AccessLimitTargetStringHash As New Hashtable
    ''' <summary>
    ''' Filled in the same order as AccessLimitCheckedListBox, so item index i names the key at
    ''' index i here.
    ''' </summary>
    Private m_AccessLimitIdList As New Specialized.StringCollection

    ''' <summary>
    ''' Must be set before the form loads, because Load iterates it.
    ''' </summary>
    Public Property TargetDeviceList() As List(Of Bean)
        Get
            Return m_TargetDeviceList
        End Get
        Set(ByVal value As List(Of Bean))
            m_TargetDeviceList = value
        End Set
    End Property

    Private Sub FEditAccessLimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CCommonUI.InitFormCommonUi(Me, ToolTip1)
        CCommonUI.InitLabel( _
        New Control() { _
            Me.lblFunction _
        }, New Control() {})

        m_AccessLimitTargetList = MyApp.AccessLimitTargetList

        ' The count table must be built before updateAccessLimitList reads it.
        updateAccessLimitTargetList()
        initHeader()
        updateDeviceList()

        updateAccessLimitList()
    End Sub

    Private Sub updateAccessLimitTargetList()
        Dim ids() As String
        Dim idStr As String
        Dim count As Integer

        For Each bean As Bean In m_TargetDeviceList
            idStr = bean.GetValueAsString("AccessLimitTargetList")
            ' A device with an empty value adds no counts.
            If "".Equals(idStr) = False Then

                ids = idStr.Split(";"c)

                For Each id As String In ids
                    If m_AccessLimitTargetStringHash.Contains(id) Then
                        count = Convert.ToInt32(m_AccessLimitTargetStringHash.Item(id))
                        m_AccessLimitTargetStringHash.Item(id) = count + 1
                    Else
                        m_AccessLimitTargetStringHash.Item(id) = 1
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub initHeader()
        With DeviceDataGridView
            .Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)

            .Columns(0).Width = .ClientRectangle.Width - 5
        End With

    End Sub

    Private Sub updateDeviceList()
        If m_TargetDeviceList Is Nothing Then
            Return
        End If

        For Each bean As Bean In m_TargetDeviceList
            DeviceDataGridView.Rows.Add(New Object() { _
                bean.GetValueAsString("RegistrationName") _
            })
        Next
    End Sub

    Private Sub updateAccessLimitList()
        Dim state As CheckState = CheckState.Indeterminate
        Dim count As Integer
        Dim key As String

        For Each targetObj As CAccessLimitTarget In m_AccessLimitTargetList

            ' Built the same way as the ids stored in the beans; for example, plugin "P" and id
            ' "7" give "P.7".
            key = String.Format("{0}.{1}", targetObj.pluginid, targetObj.id)
            ' Being listed on a device means the target is limited there. With 3 devices, a key
            ' found on none is Checked, a key on all 3 is Unchecked, and a key on 1 or 2 is
            ' Indeterminate.
            If (m_AccessLimitTargetStringHash.Contains(key) = False) Then
                state = CheckState.Checked
            Else
                count = Convert.ToInt32(m_AccessLimitTargetStringHash.Item(key))
                If (count = m_TargetDeviceList.Count) Then
                    state = CheckState.Unchecked
                Else
                    state = CheckState.Indeterminate
                End If
            End If

            AccessLimitCheckedListBox.Items.Add(targetObj.label, state)
            m_AccessLimitIdList.Add(key)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If (Me.validateInput() = False) Then
            ' None keeps the dialog open so the selection can be corrected.
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Runs only after validation passes, and changes the beans in TargetDeviceList in place.
        updateToData()
    End Sub

    Private Function validateInput() As Boolean
        For i As Integer = 0 To AccessLimitCheckedListBox.Items.Count - 1
            If (AccessLimitCheckedListBox.GetItemCheckState(i) = CheckState.Checked) Then
                Return True 'ｱｸｾｽｺﾝﾄﾛｰﾙ設定機能に！つは選択してください。
            End If
        Next

        MessageBox.Show(My.Resources.COMMON_INPUTERROR_SELECTACCESSLIMIT, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    Private Sub updateToData()
        Dim uncheckedIds As New Specialized.StringCollection
        Dim state As CheckState
        Dim checkedIds As New Specialized.StringCollection

        For i As Integer = 0 To AccessLimitCheckedListBox.Items.Count - 1
            state = AccessLimitCheckedListBox.GetItemCheckState(i)
            If (state = CheckState.Checked) Then
                checkedIds.Add(m_AccessLimitIdList.Item(i))
            ElseIf (state = CheckState.Unchecked) Then
                uncheckedIds.Add(m_AccessLimitIdList.Item(i))
            End If
        Next

        ' Unchecked keys are added to every device and checked keys are removed from every device.
        ' Indeterminate keys are in neither collection, so each device keeps its own setting for
        ' them.
        For Each bean As Bean In m_TargetDeviceList
            CAccessLimitConverter.AppendAccessId(bean, uncheckedIds)
            CAccessLimitConverter.RemoveAccessId(bean, checkedIds)
        Next
    End Sub

End Class
End Namespace
