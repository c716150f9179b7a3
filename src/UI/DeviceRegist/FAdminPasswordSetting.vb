' Shows a dialog for applying an administrator password and a registration group to a chosen set
' of devices. The caller sets DeviceList and TargetDeviceKeyList before the form loads. On load
' the form fills the group combo box, decides whether the password panel can be edited, and lists
' the targeted devices in the grid. After the dialog closes, the caller reads the choices through
' the public properties, which read the controls directly. Check boxes enable or disable their
' panels as they change.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.DataContainer

Namespace UI.DeviceRegist
Public Class FAdminPasswordSetting

  Private m_RegistGroupList As AppOption.RegistGroup.CRegistGroupList

  ''' <summary>
  ''' Holds the keys of the devices to act on. A device in DeviceList is shown or examined only when
  ''' its "Key" value is in this collection.
  ''' </summary>
  Private m_TargetDeviceKeyList As Specialized.StringCollection
  Public Property TargetDeviceKeyList() As Specialized.StringCollection
    Get
      Return Me.m_TargetDeviceKeyList
    End Get
    Set(ByVal value As Specialized.StringCollection)
      Me.m_TargetDeviceKeyList = value
    End Set
  End Property

  Private m_DeviceList As List(Of DataContainer.BeanDefine.Bean)
  Public Property DeviceList() As List(Of DataContainer.BeanDefine.Bean)
    Get
      Return Me.m_DeviceList
    End Get
    Set(ByVal value As List(Of DataContainer.BeanDefine.Bean))
      Me.m_DeviceList = value
    End Set
  End Property

  Private Sub FAdminPasswordSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    CCommonUI.InitFormCommonUi(Me, ToolTip1)    'フォーム属性の統一措置
    CCommonUI.InitLabel(New Control() {Me.lblAdminPassword_Acs, Me.lblAdminPasswordConfirm_Acs, Me.lblGroupName, Me.lblDeviceList}, Nothing)

    ' The combo box must already hold the default group before updateDeviceList runs, because that
    ' method may then replace the text with the group the targets share.
    Me.iniGroupCombobox()
    Me.initAdminPanel()
    Me.updateDeviceList()
  End Sub

  Private Sub iniGroupCombobox()
    Me.m_RegistGroupList = MainModule.MyApp.RegistGroupList
    Me.cmbGroupName.DropDownStyle = ComboBoxStyle.DropDown
    Me.cmbGroupName.Items.Clear()
    ' defNo stays 0 when no group is marked default, so the first entry is selected. If several
    ' groups are default, the last one wins.
    Dim defNo As Integer
    For idx As Integer = 0 To Me.m_RegistGroupList.Count - 1
      Me.cmbGroupName.Items.Add(Me.m_RegistGroupList(idx).GroupName)
      If Me.m_RegistGroupList(idx).IsDefault = True Then
        defNo = idx
      End If
    Next
    Me.cmbGroupName.SelectedIndex = defNo
  End Sub

  Private Sub updateDeviceList()

    Dim data() As String = New String() {My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME _
      , My.Resources.DEVICE_ITEMNAME_MODELNAME _
      , My.Resources.DEVICE_ITEMNAME_HOSTADDRESS}
    ' Columns are added without clearing first, so this method runs only once per form, from Load.
    Me.DeviceDataGridView.Columns.Add("RegistName", data(0))
    Me.DeviceDataGridView.Columns.Add("ModelName", data(1))
    Me.DeviceDataGridView.Columns.Add("HostAddress", data(2))

    Dim groupName As String
    Dim modelName As String
    Dim hostAddress As String
    Dim registName As String
    Dim key As String
    Dim ht As Hashtable = New Hashtable

    ' When either list is Nothing, the grid keeps its new headers but no rows, and the widths and
    ' group panel state below are not applied.
    If Me.m_TargetDeviceKeyList Is Nothing Then
      Exit Sub
    End If
    If Me.m_DeviceList Is Nothing Then
      Exit Sub
    End If
    groupName = ""
    modelName = ""
    hostAddress = ""
    For Each dev As DataContainer.BeanDefine.Bean In Me.m_DeviceList
      key = dev.GetValueAsString("Key")
      If Me.m_TargetDeviceKeyList.Contains(key) = True Then
        registName = dev.GetValueAsString("RegistrationName")
        groupName = dev.GetValueAsString("GroupName")
        modelName = dev.GetValueAsString("ModelName")
        hostAddress = dev.GetValueAsString("HostAddress")
        ' The hashtable works as a set of distinct group names. Targets in groups "A" and "A" give
        ' Count 1, while "A" and "B" give Count 2. An empty name counts as a group too.
        ht(groupName) = groupName
        Me.DeviceDataGridView.Rows.Add(New Object() {registName, modelName, hostAddress})
      End If
    Next
    Me.pnlGroupName.Enabled = Me.chkSetGroupname.Checked
    ' The combo text is replaced only when every target shares one non-empty group. groupName then
    ' holds that shared group.
    If ht.Count = 1 AndAlso groupName IsNot Nothing AndAlso groupName.Length > 0 Then
      Me.cmbGroupName.Text = groupName
    End If
    Me.DeviceDataGridView.Columns(0).Width = 200
    Me.DeviceDataGridView.Columns(1).Width = 200
    Me.DeviceDataGridView.Columns(2).Width = 200
  End Sub

  Private Sub initAdminPanel()
    Dim bAccessLimitEnable As Boolean = False
    Dim bLocalFileManagement As Boolean = False
    Dim key As String
    For Each dev As DataContainer.BeanDefine.Bean In Me.m_DeviceList
      key = dev.GetValueAsString("Key")
      If Me.m_TargetDeviceKeyList.Contains(key) = True Then
        ' Each flag stays True once any target device reports it.
        If bAccessLimitEnable = False Then
          bAccessLimitEnable = dev.GetValueAsBoolean("IsAccessLimitEnable")
        End If
        If bLocalFileManagement = False Then
          bLocalFileManagement = dev.GetValueAsBoolean("IsLocalFileManagement")
        End If
      End If
    Next
    ' The password panel is editable only when no target device has access limiting or local file
    ' management enabled.
    Me.pnlAdminPasswordSetting.Enabled = Not (bAccessLimitEnable OrElse bLocalFileManagement)
  End Sub


  Public ReadOnly Property SetPassword() As Boolean
    Get
      Return Me.chkSetAdminpassword.Checked
    End Get
  End Property


  Public Property IsAdminPasswordSaved() As Boolean
    Get
      Return Me.chkSaveAdminPassword_Acs.Checked
    End Get
    Set(ByVal value As Boolean)
      Me.chkSaveAdminPassword_Acs.Checked = value
    End Set
  End Property
  ''' <summary>
  ''' The getter returns an empty string whenever saving is unchecked, even if text was typed. The
  ''' setter fills both boxes, so a preset value passes the match check in btnOK_Click.
  ''' </summary>
  Public Property AdministratorPassword() As String
    Get
      If Me.chkSaveAdminPassword_Acs.Checked = True Then
        Return Me.txtAdminPassword.Text
      Else
        Return ""
      End If
    End Get
    Set(ByVal value As String)
      Me.txtAdminPassword.Text = value
      Me.txtAdminPassword_Confirm.Text = value
    End Set
  End Property
  Public ReadOnly Property IsGroupNameSaved() As Boolean
    Get
      Return Me.chkSetGroupname.Checked
    End Get
  End Property
  Public ReadOnly Property GroupName() As String
    Get
      Return Me.cmbGroupName.Text
    End Get
  End Property

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    ' A mismatch is checked only when both setting and saving are on. Resetting DialogResult to
    ' None keeps the dialog open so the user can correct the entry.
    If Me.chkSetAdminpassword.Checked = True AndAlso _
       Me.chkSaveAdminPassword_Acs.Checked = True AndAlso _
       Me.txtAdminPassword.Text.Equals(Me.txtAdminPassword_Confirm.Text) = False Then
      'パスワードが一致しない
      Me.DialogResult = Windows.Forms.DialogResult.None
      Me.txtAdminPassword.Focus()
      MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
  End Sub

  Private Sub chkSaveAdminPassword_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveAdminPassword_Acs.CheckedChanged
    Me.pnlAdminPassword.Enabled = Me.chkSaveAdminPassword_Acs.Checked
  End Sub

  Private Sub chkSetGroupname_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetGroupname.CheckedChanged
    Me.pnlGroupName.Enabled = Me.chkSetGroupname.Checked
  End Sub

  Private Sub chkSetAdminpassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetAdminpassword.CheckedChanged
    Me.pnlPassword.Enabled = Me.chkSetAdminpassword.Checked
    ' Reapplies the save check box state to the inner panel whenever the outer check box is
    ' toggled.
    Me.pnlAdminPassword.Enabled = Me.chkSaveAdminPassword_Acs.Checked
  End Sub
End Class
End Namespace
