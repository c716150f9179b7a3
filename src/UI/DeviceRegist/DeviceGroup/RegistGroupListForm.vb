Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.RegistGroup
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Namespace UI.DeviceRegist.DeviceGroup
''' <summary>
''' The registration groups: add and rename through FEditGroup, delete, set the default. The
''' groups are edited in place and saved on OK; closing otherwise puts the old groups back.
''' </summary>
Public Class RegistGroupListForm

    ''' <summary>
    ''' The application's own list object, edited in place, so changes show in MyApp at once until
    ''' FormClosing restores them.
    ''' </summary>
    Private m_GroupList As CRegistGroupList
    ''' <summary>
    ''' Copies taken at load, which FormClosing puts back unless the form closes with OK.
    ''' </summary>
    Private m_OriginalGroups As New List(Of CRegistGroup)

    Private Sub RegistGroupListForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        UIUtility.CCommonUI.InitLabel(New Control() {Me.lblGroupListHeader}, New Control() {})

        m_GroupList = MainModule.MyApp.RegistGroupList
        For i As Integer = 0 To m_GroupList.Count - 1
            ' Copies rather than references, because btnEdit hands the live group object to
            ' FEditGroup.
            m_OriginalGroups.Add(m_GroupList(i).Copy)
        Next
        updateList(0)
    End Sub

    Private Sub updateList(ByVal selectedIndex As Integer)
        Me.lstGroup.Items.Clear()
        For i As Integer = 0 To m_GroupList.Count - 1
            If m_GroupList(i).IsDefault Then
                ' Rows follow m_GroupList one for one, with only a resource prefix on the default,
                ' so every handler can use the list box index directly as the group index.
                Me.lstGroup.Items.Add(My.Resources.LABEL_DEFAULT_MARK & m_GroupList(i).GroupName)
            Else
                Me.lstGroup.Items.Add(m_GroupList(i).GroupName)
            End If
        Next
        ' On an empty list index 0 is out of range and is left unselected, so Edit, Delete and Set
        ' default all stay disabled.
        If selectedIndex < Me.lstGroup.Items.Count Then
            Me.lstGroup.SelectedIndex = selectedIndex
        End If
        Me.lblCount.Text = String.Format(My.Resources.COMMON_COUNTLABEL, m_GroupList.Count)
        updateButtonEnable()
    End Sub

    ''' <summary>
    ''' The default group can't be deleted, so a default always remains.
    ''' </summary>
    Private Sub updateButtonEnable()
        Dim index As Integer = Me.lstGroup.SelectedIndex
        Me.btnEdit.Enabled = index >= 0
        Me.btnDelete.Enabled = index >= 0 AndAlso Not m_GroupList(index).IsDefault
        Me.btnSetDefault.Enabled = index >= 0 AndAlso Not m_GroupList(index).IsDefault
    End Sub

    Private Sub lstGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstGroup.SelectedIndexChanged
        updateButtonEnable()
    End Sub

    Private Sub btnAppend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAppend.Click
        Dim d As New FEditGroup
        d.RegistGroup = New CRegistGroup("")
        ' A cancelled dialog or a refused duplicate leaves the list untouched; a new group is
        ' added by name at the end and selected.
        If d.ShowDialog(Me) = DialogResult.OK AndAlso Not isDuplicate(d.RegistGroup.GroupName, -1) Then
            m_GroupList.Add(d.RegistGroup.GroupName)
            updateList(m_GroupList.Count - 1)
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEdit.Click, lstGroup.DoubleClick
        Dim index As Integer = Me.lstGroup.SelectedIndex
        If index < 0 Then
            Return
        End If
        Dim d As New FEditGroup
        d.RegistGroup = m_GroupList(index)
        If d.ShowDialog(Me) = DialogResult.OK AndAlso Not isDuplicate(d.RegistGroup.GroupName, index) Then
            m_GroupList(index) = d.RegistGroup
            updateList(index)
        End If
    End Sub

    ''' <summary>
    ''' A name that another group of the list already holds is refused with a message; the group
    ''' at ownIndex may keep its own name.
    ''' </summary>
    Private Function isDuplicate(ByVal groupName As String, ByVal ownIndex As Integer) As Boolean
        ' With groups "A" and "B": renaming index 0 to "A" keeps its own name and passes; renaming
        ' it to "B" is found by Contains and refused; adding "C" passes.
        If (ownIndex >= 0 AndAlso groupName.Equals(m_GroupList(ownIndex).GroupName)) OrElse Not m_GroupList.Contains(groupName) Then
            Return False
        End If
        MessageBox.Show(My.Resources.COMMON_INPUTERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return True
    End Function

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        Dim index As Integer = Me.lstGroup.SelectedIndex
        If MessageBox.Show(My.Resources.MESSAGE_CONFIRM_DELETESELECTEDDATA, Application.ProductName, _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            m_GroupList.RemoveAt(index)
            ' Selects the row above the deleted one, or the first row when row 0 went; deleting
            ' index 2 selects index 1.
            updateList(Math.Max(index - 1, 0))
        End If
    End Sub

    Private Sub btnSetDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetDefault.Click
        Dim index As Integer = Me.lstGroup.SelectedIndex
        ' Reached only for a non-default group, since the button is disabled for the default one.
        m_GroupList.SetDefault(index)
        updateList(index)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The setter saves the list.
        MainModule.MyApp.RegistGroupList = m_GroupList
        ' An OK result is what makes FormClosing keep the edits instead of restoring the snapshot.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub RegistGroupListForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close without OK, such as Cancel or the title-bar button, restores; the Nothing
        ' check covers a close before Load has run.
        If Me.DialogResult <> DialogResult.OK AndAlso m_GroupList IsNot Nothing Then
            ' The same list object is cleared and refilled, not replaced, because MyApp holds this
            ' instance.
            m_GroupList.Clear()
            For Each group As CRegistGroup In m_OriginalGroups
                m_GroupList.Add(group)
            Next
        End If
    End Sub

End Class
End Namespace
