' Edits one device registration record through a set of category panels, shown one at a time
' beside a category tree. On load, five built-in panels and any plugin panels are created in the
' same order as the tree nodes, so a node's index picks its panel, and the help anchors for the
' built-in nodes follow that order too. Selecting a node first validates the panel being left and
' goes back to it if validation fails; otherwise the record is handed to the new panel and that
' panel is marked as visited. OK validates only the visited panels and closes the form once all of
' them pass. Plugin panels receive the record when they are created, so TargetData should be set
' before the form loads.
Imports System.Collections.Generic
Imports System.Collections
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports System.Resources
Namespace UI.DeviceRegist
Public Class EditDeviceForm

    ''' <summary>
    ''' The record being edited; every panel reads from and writes into this one object.
    ''' </summary>
    Private m_EditInfo As Bean

#Region "INITPANEL"
    ''' <summary>
    ''' Panels in tree-node order; a node's index in trvCatetory is its panel's index here.
    ''' </summary>
    Private m_DeviceRegistPanelList As New List(Of IDeviceRegistPanel)
    ''' <summary>
    ''' Parallel to the panel list; an entry becomes True once its panel has been shown, and only
    ''' those panels are validated on OK.
    ''' </summary>
    Private m_DeviceRegistPanelLoaded As New List(Of Boolean)
    ''' <summary>
    ''' Control reported by a failing panel; focus moves to it when the tree next gains focus.
    ''' </summary>
    Private m_NextFocusControl As Control
    ''' <summary>
    ''' Index of the node whose panel is shown; it stays -1 until the first selection, so nothing is
    ''' validated then.
    ''' </summary>
    Private m_LastNodeIndex As Integer = -1
    Private m_CurrentPanel As CPanel
    ''' <summary>
    ''' Help anchors for the built-in nodes, indexed by node position.
    ''' </summary>
    Private m_HelpKeywordList As Specialized.StringCollection
#End Region

#Region "EVENT"
    Private Sub EditDeviceForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    Private Sub EditDeviceForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Language
        InitFormCommonUi(Me, ToolTip1)
        InitLabel(New Control() {lblSettingList}, Nothing)

        ' loadPanel selects the first node, which raises AfterSelect and shows the first panel.
        loadPanel()

    End Sub
#End Region

#Region "PRIVATE"
    Private Sub loadPanel()
        'Load built-in Item

        m_DeviceRegistPanelList.Add(New FEditInfoPanel1)
        m_DeviceRegistPanelList.Add(New FEditInfoPanel2)
        m_DeviceRegistPanelList.Add(New FEditInfoPanel3)
        m_DeviceRegistPanelList.Add(New FEditInfoPanel4)
        m_DeviceRegistPanelList.Add(New FEditInfoPanel5)
        ' Node order must match the panel order above, because a selection maps the node index
        ' straight to the panel index.
        trvCatetory.Nodes.Add(My.Resources.EDITDEVICEFORM_NODE_BASIC)
        trvCatetory.Nodes.Add(My.Resources.EDITDEVICEFORM_NODE_ADDRESS)
        trvCatetory.Nodes.Add(My.Resources.EDITDEVICEFORM_NODE_OPENAPI)
        trvCatetory.Nodes.Add(My.Resources.EDITDEVICEFORM_NODE_TCPSOCKET)
        trvCatetory.Nodes.Add(My.Resources.EDITDEVICEFORM_NODE_SNMP)
        '⑳
        m_HelpKeywordList = New Specialized.StringCollection
        ' One anchor per built-in node, in the same order; plugin nodes fall past this count and
        ' take their help from their CPanel.
        m_HelpKeywordList.Add("/data/DM_EditRegDevice.html#basic")
        m_HelpKeywordList.Add("/data/DM_EditRegDevice.html#devaddr")
        m_HelpKeywordList.Add("/data/DM_EditRegDevice.html#oapi")
        m_HelpKeywordList.Add("/data/DM_EditRegDevice.html#tcps")
        m_HelpKeywordList.Add("/data/DM_EditRegDevice.html#snmp")

        'Load Plugin Item
        For Each pnl As CPanel In MyApp.DeviceRegistViewList
            Dim pluginFac = MyApp.GetPluginFactory(pnl.pluginid)
            Dim iPanel As IDeviceRegistPanel = pluginFac.GetDeviceRegistPanel(pnl.extensionid, pnl.id, pnl.targetCategory, m_EditInfo)
            ' A plugin that returns no panel gets no node, which keeps nodes and panels aligned;
            ' for example, with two plugin entries where the second returns Nothing, there are six
            ' panels and six nodes.
            If iPanel IsNot Nothing Then
                m_DeviceRegistPanelList.Add(iPanel)
                Dim nd As TreeNode = trvCatetory.Nodes.Add(pnl.label)
                nd.Tag = pnl
            End If
        Next

        ' Every panel starts as not yet visited.
        For i As Integer = 0 To m_DeviceRegistPanelList.Count - 1
            m_DeviceRegistPanelLoaded.Add(False)
        Next


        trvCatetory.Focus()
        ' Node 0 is selected while m_LastNodeIndex is still -1, so panel 0 is shown without any
        ' validation.
        trvCatetory.SelectedNode = trvCatetory.Nodes(0)
        m_CurrentPanel = Nothing

    End Sub
#End Region

#Region "PROPERTY"
    Public Property TargetData() As Bean
        Get
            Return m_EditInfo
        End Get
        Set(ByVal value As Bean)
            m_EditInfo = value
        End Set
    End Property

#End Region

#Region "EVENT TREE"
    Private Sub trvCatetory_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvCatetory.AfterSelect
        Try
            ' The handler is detached so that reselecting the old node below does not re-enter it;
            ' Finally attaches it again on every path.
            RemoveHandler trvCatetory.AfterSelect, AddressOf trvCatetory_AfterSelect
            If m_LastNodeIndex >= 0 Then
                Dim preControl As Control
                ' The only child of pnlSetting is the panel being left.
                preControl = pnlSetting.Controls(0)
                Dim iPanel As IDeviceRegistPanel = preControl
                ' The panel being left writes its values into the record; if that fails, its error
                ' control and message are shown and the previous node is selected again.
                If iPanel.UpdateTargetData(m_EditInfo, False) = False Then
                    m_NextFocusControl = iPanel.GetErrorControl
                    Dim pMessage As String = iPanel.GetErrorMessage
                    If m_NextFocusControl IsNot Nothing Then
                        m_NextFocusControl.Select()
                    End If
                    If pMessage IsNot Nothing AndAlso "".Equals(pMessage.Trim) = False Then
                        MessageBox.Show(pMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    trvCatetory.SelectedNode = trvCatetory.Nodes(m_LastNodeIndex)
                    preControl.Select()
                    pnlSetting.Select()
                    SplitContainer1.Panel2.Focus()
                    SplitContainer1.Panel2.Select()
                    Exit Sub
                End If
            End If

            ' The title shows the record's registration name and is refreshed on every switch, so
            ' a name edited in a panel appears here.
            Me.Text = String.Format(My.Resources.EDITDEVICEFORM_TITLE, TargetData.GetValueAsString("RegistrationName"))
            Dim nextControl As Control = Nothing
            ' Panels are taken from the list rather than created again, so their state survives
            ' switching between nodes.
            nextControl = m_DeviceRegistPanelList.Item(e.Node.Index)

            Dim iPanel1 As IDeviceRegistPanel = nextControl
            ' The panel gets the current record before it is displayed.
            iPanel1.SetTargetData(m_EditInfo)
            pnlSetting.Controls.Clear()
            pnlSetting.Controls.Add(nextControl)
            m_LastNodeIndex = e.Node.Index
            m_DeviceRegistPanelLoaded.Item(e.Node.Index) = True

            changeHelpKeyword()

        Catch ex As Exception
        Finally
            AddHandler trvCatetory.AfterSelect, AddressOf trvCatetory_AfterSelect
        End Try

    End Sub
#End Region

#Region "BTN EVENT"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Visited panels are checked in list order, stopping at the first that fails; unvisited
        ' panels never write to the record.
        For i As Integer = 0 To m_DeviceRegistPanelList.Count - 1
            Dim vPanel As IDeviceRegistPanel = m_DeviceRegistPanelList.Item(i)
            If m_DeviceRegistPanelLoaded.Item(i) = True AndAlso vPanel.UpdateTargetData(m_EditInfo, True) = False Then
                Dim pMessage As String = vPanel.GetErrorMessage
                m_NextFocusControl = vPanel.GetErrorControl
                If m_NextFocusControl IsNot Nothing Then
                    m_NextFocusControl.Focus()
                End If
                If pMessage IsNot Nothing AndAlso "".Equals(pMessage.Trim) = False Then
                    MessageBox.Show(pMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' None keeps the dialog open so the user can correct the input.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
#End Region

#Region "SOUKAI"
    Private Sub trvCatetory_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvCatetory.Enter
        ' Focus goes through pnlSetting to the stored error control, and the field is then cleared
        ' so this happens only once.
        If m_NextFocusControl IsNot Nothing Then
            pnlSetting.Focus()
            m_NextFocusControl.Focus()
            m_NextFocusControl = Nothing
        End If
    End Sub
#End Region
#Region "⑳"
    Private Sub changeHelpKeyword()
        Try
            ' Default help file and anchor, used for built-in nodes and as the fallback.
            Dim hpFile As String = MyApp.AppContext.GetValueAsString("ApplicationFolder") & "\Help\DeviceManager.chm"
            Dim hpKeyword As String = "/data/DM_EditRegDevice.html#basic"
            ' Built-in nodes index the keyword list directly, so node 3 maps to "#tcps"; plugin
            ' nodes, at index 5 and above, take the file and anchor from their CPanel tag and keep
            ' the basic anchor when no URL is given.
            If trvCatetory.SelectedNode.Index < m_HelpKeywordList.Count Then
                hpKeyword = m_HelpKeywordList(trvCatetory.SelectedNode.Index)
            Else
                Dim nd As TreeNode = trvCatetory.SelectedNode
                If nd.Tag IsNot Nothing Then
                    Dim proxyClass As CPanel = nd.Tag
                    hpFile = proxyClass.helpfileFullpath
                    If proxyClass.helpfileurl IsNot Nothing Then
                        hpKeyword = proxyClass.helpfileurl
                    End If
                End If
            End If
            ' Pressing F1 on the form opens this file at this anchor.
            HelpProvider1.HelpNamespace = hpFile
            HelpProvider1.SetHelpKeyword(Me, hpKeyword)
        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
End Namespace
