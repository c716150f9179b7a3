' First page of the export wizard. It lists registered devices in a grid and lets the user mark
' which ones to export. The wizard supplies the device beans and a key collection through the
' properties. updateList builds one row per device and stores the device's key in the row's Tag.
' The Select and Unselect buttons then add or remove those keys in the shared collection. After
' each change the count label and button states are recomputed, and updateButtonEnable also tells
' the parent ExportDeviceWizard whether it may move on, while Filename and Password are only
' stored here.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace UI.DeviceRegist.Export

    Public Class ExportDeviceWizardPanel1
        Implements IWizardPanel

        Private m_RegisteredDeviceList As List(Of Bean) = New List(Of Bean)
        ''' <summary>
        ''' The setters keep the assigned references rather than copies, so choices made on this
        ''' page change the caller's collection directly.
        ''' </summary>
        Private m_SelectedDeviceKeyList As Specialized.StringCollection = New Specialized.StringCollection

        Private m_Filename As String
        Private m_Password As String

        ''' <summary>
        ''' Format template that receives the chosen-key count as argument 0 and the grid row count
        ''' as argument 1.
        ''' </summary>
        Private COUNT_LABEL As String = My.Resources.COMMON_COUNTLABEL_2

        Public Sub New()
            InitializeComponent()

        End Sub

#Region "Public property"
        Public Property RegisteredDeviceList As List(Of Bean) Implements IWizardPanel.RegisteredDeviceList
            Get
                Return Me.m_RegisteredDeviceList
            End Get
            Set(ByVal value As List(Of Bean))
                Me.m_RegisteredDeviceList = value
            End Set
        End Property

        Public Property SelectedDeviceKeyList As Specialized.StringCollection Implements IWizardPanel.SelectedDeviceKeyList
            Get
                Return Me.m_SelectedDeviceKeyList
            End Get
            Set(ByVal value As Specialized.StringCollection)
                Me.m_SelectedDeviceKeyList = value
            End Set
        End Property

        Public Property ImportedDeviceList As List(Of Bean) Implements IWizardPanel.ImportedDeviceList
#End Region

#Region "Public method"
        ''' <summary>
        ''' Rebuilds the grid from whatever lists are currently assigned; button states are not
        ''' recomputed here.
        ''' </summary>
        Public Sub Reflesh() Implements IWizardPanel.Reflesh
            updateList()

        End Sub
#End Region

#Region "private method"

        Private Sub initHeader()
            DeviceDataGridView.Columns.Add("Select", My.Resources.DEVICE_ITEMNAME_SELECT)
            DeviceDataGridView.Columns.Add("RegistName", My.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)
            DeviceDataGridView.Columns.Add("GroupName", My.Resources.DEVICE_ITEMNAME_GROUPNAME)
            DeviceDataGridView.Columns.Add("ModelName", My.Resources.DEVICE_ITEMNAME_MODELNAME)
            DeviceDataGridView.Columns.Add("HostAddress", My.Resources.DEVICE_ITEMNAME_HOSTADDRESS)

            ' Widths apply by index in the order the columns were added above, so a new column
            ' needs a matching width here.
            Dim aryColumnWidth() As Integer = {80, 100, 100, 180, 180}

            For i = 0 To aryColumnWidth.Length - 1
                DeviceDataGridView.Columns(i).Width = aryColumnWidth(i)
            Next
        End Sub

        Private Sub updateList()
            ' Five slots, one per grid column; the array is reused for every row because Rows.Add
            ' copies the values into new cells.
            Dim arData(4) As Object
            Dim ret As Integer
            Dim key As String
            Dim IsLocalFileManagement as Boolean = False

            DeviceDataGridView.Rows.Clear()

            For Each oBean As Bean In m_RegisteredDeviceList

                key = oBean.GetValueAsString("Key")
                IsLocalFileManagement = oBean.GetValueAsBoolean("IsLocalFileManagement")

                ' Devices flagged as locally file-managed get no row and cannot be chosen here,
                ' but a key for one that is already in the list still counts in the label.
                If IsLocalFileManagement Then Continue For
                If m_SelectedDeviceKeyList.Contains(key) Then
                    arData(0) = My.Resources.STATUS_SELECT
                Else
                    arData(0) = ""
                End If
                arData(1) = oBean.GetValue("RegistrationName")
                arData(2) = oBean.GetValue("GroupName")
                arData(3) = oBean.GetValue("ModelName")
                arData(4) = oBean.GetValue("HostAddress")
                ret = DeviceDataGridView.Rows.Add(arData)
                ' The Tag lets the button handlers map a highlighted row back to its key. Example:
                ' keys {A} with non-local beans A and B give row A marked and row B blank.
                DeviceDataGridView.Rows(ret).Tag = key
            Next oBean

            updateCountLabel()

        End Sub

        Private Sub updateCountLabel()
            ' The first number counts keys in the collection, not marked rows, so it can exceed
            ' the number of rows shown.
            lblCount.Text = String.Format(COUNT_LABEL, m_SelectedDeviceKeyList.Count, DeviceDataGridView.RowCount)


        End Sub

        ''' <summary>
        ''' The header must exist before updateList adds five-value rows, and buttons are set last
        ''' so they match the loaded selection.
        ''' </summary>
        Private Sub ExportDeviceWizardPanel1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' 共通画面初期化
            Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)

            ' ラベル長初期化
            Utility.UIUtility.CCommonUI.InitLabel( _
                New Control() {lblDeviceList} _
                , New Control() {} _
                )

            ' ヘッダー設定
            initHeader()

            ' リスト表示を更新
            updateList()

            ' ボタン有効無効を設定
            updateButtonEnable()

        End Sub

#End Region

#Region "Implement Method"

        Public Property Filename As String Implements IWizardPanel.Filename
            Get
                Return m_Filename
            End Get
            Set(ByVal value As String)
                m_Filename = value
            End Set
        End Property


        Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
            Dim key As String

            For Each grv As DataGridViewRow In DeviceDataGridView.SelectedRows
                key = Convert.ToString(grv.Tag)
                ' The Contains check keeps the collection free of duplicates, so its count equals
                ' the number of distinct chosen devices.
                If Me.m_SelectedDeviceKeyList.Contains(key) = False Then
                    Me.m_SelectedDeviceKeyList.Add(key)
                    ' Cell 0 is the Select column, so the marker shown in the grid stays in step
                    ' with the key collection.
                    grv.Cells(0).Value = My.Resources.STATUS_SELECT
                End If
            Next
            updateCountLabel()
            updateButtonEnable()

        End Sub

        Private Sub btnUnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnselect.Click
            Dim key As String

            For Each grv As DataGridViewRow In DeviceDataGridView.SelectedRows
                key = Convert.ToString(grv.Tag)
                If Me.m_SelectedDeviceKeyList.Contains(key) Then
                    ' Only keys that are present are removed, so highlighted rows that were never
                    ' chosen are left as they are.
                    Me.m_SelectedDeviceKeyList.Remove(key)
                    grv.Cells(0).Value = ""
                End If
            Next
            updateCountLabel()
            updateButtonEnable()

        End Sub

        Private Sub updateButtonEnable()

            ' Requires the panel to be hosted on an ExportDeviceWizard for the cast to succeed.
            ' Moving on is allowed once at least one key is chosen, and the second flag is False
            ' either way.
            If m_SelectedDeviceKeyList.Count = 0 Then
                CType(Me.ParentForm, ExportDeviceWizard).UpdateWizardButtonEnable(False, False)
            Else
                CType(Me.ParentForm, ExportDeviceWizard).UpdateWizardButtonEnable(True, False)
            End If

            'グリッドの選択情報から選択・解除ボタンの有効無効を制御する
            Dim key As String

            Dim selectedCount As Integer = 0
            Dim unselectedCount As Integer = 0

            ' Splits the highlighted rows into those already chosen and those not yet chosen.
            For Each grv As DataGridViewRow In DeviceDataGridView.SelectedRows
                key = Convert.ToString(grv.Tag)
                If Me.m_SelectedDeviceKeyList.Contains(key) Then
                    selectedCount += 1
                Else
                    unselectedCount += 1
                End If
            Next

            Dim enableSelect As Boolean = True
            Dim enableSelectCancel As Boolean = True

            ' Example: highlighting two chosen rows and one unchosen row gives 2 and 1, which
            ' enables both buttons; with nothing highlighted, both buttons are disabled.
            If selectedCount = 0 Then enableSelectCancel = False
            If unselectedCount = 0 Then enableSelect = False
    
            Me.btnUnselect.Enabled = enableSelectCancel
            Me.btnSelect.Enabled = enableSelect

        End Sub

        Public Property Password As String Implements IWizardPanel.Password
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property

        ''' <summary>
        ''' Returns validity of information.
        ''' </summary>
        ''' <returns>Valid : True / Invalid : False</returns>
        ''' <remarks></remarks>
        Public Function Validate() As Boolean Implements IWizardPanel.Validate
            ' This page accepts any state, including no chosen devices; the zero-key case is
            ' handled by the wizard button state instead.
            Return True
        End Function
#End Region

        ''' <summary>
        ''' Row highlighting changes through both keyboard and mouse, so button states are
        ''' recomputed after each.
        ''' </summary>
        Private Sub DeviceDataGridView_KeyUp(sender As Object, e As KeyEventArgs) Handles DeviceDataGridView.KeyUp
            updateButtonEnable()
        End Sub

        Private Sub DeviceDataGridView_MouseUp(sender As Object, e As MouseEventArgs) Handles DeviceDataGridView.MouseUp
            updateButtonEnable()
        End Sub
    End Class
End Namespace
