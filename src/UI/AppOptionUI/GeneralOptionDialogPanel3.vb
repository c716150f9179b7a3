' Lets the user choose which device-view columns are visible and in what order, using a checked
' list box. Load reads the full key list and key-to-label table from MainModule.MyApp, and
' UpdateUI reads the saved order and visible keys from the context as semicolon-separated strings.
' It then rebuilds the list with initList and restores check marks with myUpdateUI. Up and Down
' swap keys in m_SortedItemNameList and rebuild the list. UpdateData collects the checked keys,
' rejects an empty selection through GetErrorControl and GetErrorMessage, and writes both strings
' back. UpdateUI depends on the lists from Load when no saved order exists.
Namespace UI.AppOptionUI
Public Class GeneralOptionDialogPanel3

    Implements IOptionPanel

#Region "Member value"

    ''' <summary>
    ''' Every key the application knows; initList shows only keys found here.
    ''' </summary>
    Private m_ItemNameList As Specialized.StringCollection
    ''' <summary>
    ''' Display order of keys; it may hold saved keys no longer in m_ItemNameList, so its indices
    ''' can differ from list box positions.
    ''' </summary>
    Private m_SortedItemNameList As Specialized.StringCollection
    Private m_ItemLabelTable As Hashtable
    ''' <summary>
    ''' Set by UpdateUI; UpdateData does nothing until then, so a panel that was never shown keeps
    ''' stored values.
    ''' </summary>
    Private m_Showed As Boolean = False

    ''' <summary>
    ''' Keys currently checked, refreshed from the list box by myUpdateData and from the context by
    ''' UpdateUI; myUpdateUI uses it to restore checks after each rebuild.
    ''' </summary>
    Private m_VisibleItemList As New Specialized.StringCollection
    
    ''' <summary>
    ''' Set by a failed UpdateData and cleared at the start of each one that runs.
    ''' </summary>
    Private m_LastErrorMessage As String
    Private m_LastErrorControl As Control

#End Region

#Region "Method"
    Private Sub GeneralOptionDialogPanel3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DeviceManager.Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        DeviceManager.Utility.UIUtility.CCommonUI.InitLabel(New Control() {lblHeaderList}, New Control() {})
        m_ItemNameList = MainModule.MyApp.ItemNameList
        m_ItemLabelTable = MainModule.MyApp.ItemLabelTable

    End Sub

    Private Sub initList()
        DeviceViewOptionCheckListBox.Items.Clear()
        Dim label As String
        For Each key As String In m_SortedItemNameList
            ' A key is shown only if it is both known and labelled. For example, a saved order
            ' "A;X;B" where X is unknown shows A then B. Known keys missing from the saved order
            ' are not shown at all.
            If (m_ItemNameList.Contains(key) AndAlso m_ItemLabelTable.ContainsKey(key)) Then
                label = Convert.ToString(m_ItemLabelTable(key))
                DeviceViewOptionCheckListBox.Items.Add( _
                    New DeviceManager.Utility.UIUtility.CListItem(key, label) _
                )
            End If
        Next
    End Sub

#Region "Option Interface Implement"
    Public Function UpdateData(ByVal oAppContext As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean) As Boolean Implements IOptionPanel.UpdateData
        If (Not m_Showed) Then
            Return True
        End If

        m_LastErrorControl = Nothing
        m_LastErrorMessage = ""

        ' Reads the check marks again so the result matches the list box even if no mouse or key
        ' event followed the last change.
        myUpdateData()
        If (m_VisibleItemList.Count = 0) Then
            m_LastErrorControl = Me.DeviceViewOptionCheckListBox
            m_LastErrorMessage = My.Resources.COMMON_INPUTERROR_SELECT_ATLEASTONE
            Return False
        End If

        Dim oItem As DeviceManager.Utility.UIUtility.CListItem
        Dim i As Integer

        Dim NameList(m_VisibleItemList.Count - 1) As String
        For i = 0 To m_VisibleItemList.Count - 1
            NameList(i) = m_VisibleItemList(i)
        Next
        ' For example, with A and C checked the stored value is "A;C", in list order.
        Dim Names As String = String.Join(";", NameList)
        oAppContext.SetValue("DeviceViewColNameList", Names)

        ' Every displayed key, checked or not, in its current order; UpdateUI reads this back as
        ' the saved order, so keys dropped by initList are no longer saved.
        ReDim NameList(Me.DeviceViewOptionCheckListBox.Items.Count - 1)
        For i = 0 To Me.DeviceViewOptionCheckListBox.Items.Count - 1
            oItem = DirectCast(Me.DeviceViewOptionCheckListBox.Items(i), DeviceManager.Utility.UIUtility.CListItem)
            NameList(i) = oItem.Key
        Next
        Names = String.Join(";", NameList)
        oAppContext.SetValue("DeviceViewColNameListAll", Names)

        Return True

    End Function

    Private Sub myUpdateData()
        Dim oItem As DeviceManager.Utility.UIUtility.CListItem

        m_VisibleItemList.Clear()

        For i As Integer = 0 To Me.DeviceViewOptionCheckListBox.Items.Count - 1
            oItem = DirectCast(Me.DeviceViewOptionCheckListBox.Items(i), DeviceManager.Utility.UIUtility.CListItem)
            If (Me.DeviceViewOptionCheckListBox.GetItemChecked(i)) Then
                Me.m_VisibleItemList.Add(oItem.Key)
            End If
        Next

    End Sub

    Public Sub UpdateUI(ByVal oAppContext As DataContainer.BeanDefine.Bean) Implements IOptionPanel.UpdateUI
        m_Showed = True

        Dim Names As String = oAppContext.GetValueAsString("DeviceViewColNameList")
        Dim NameList() As String = Names.Split(";"c)
        Dim AllNames As String = oAppContext.GetValueAsString("DeviceViewColNameListAll")

        Dim SortedNameList() As String
        ' With no saved order, the order from m_ItemNameList is used.
        If (AllNames Is Nothing OrElse AllNames.Length = 0) Then
            m_SortedItemNameList = New Specialized.StringCollection
            For Each name As String In m_ItemNameList
                m_SortedItemNameList.Add(name)
            Next
        Else
            SortedNameList = AllNames.Split(";"c)
            m_SortedItemNameList = New Specialized.StringCollection
            For Each name As String In SortedNameList
                m_SortedItemNameList.Add(name)
            Next
        End If

        ' Replaced rather than merged, so checks always reflect the stored visible list.
        m_VisibleItemList.Clear()
        For Each name As String In NameList
            m_VisibleItemList.Add(name)
        Next

        initList()

        myUpdateUI()

    End Sub

    Private Sub myUpdateUI()
        Dim oItem As DeviceManager.Utility.UIUtility.CListItem
        For i As Integer = 0 To Me.DeviceViewOptionCheckListBox.Items.Count - 1
            oItem = DirectCast(Me.DeviceViewOptionCheckListBox.Items(i), DeviceManager.Utility.UIUtility.CListItem)
            If (m_VisibleItemList.Contains(oItem.Key)) Then
                Me.DeviceViewOptionCheckListBox.SetItemChecked(i, True)
            Else
                Me.DeviceViewOptionCheckListBox.SetItemChecked(i, False)
            End If
        Next
    End Sub
#End Region

#Region "Handle events"
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If (Me.DeviceViewOptionCheckListBox.SelectedIndices.Count = 0) Then
            Return
        End If
        Dim Index As Integer = Me.DeviceViewOptionCheckListBox.SelectedIndices(0)
        If (Index = 0) Then
            Return
        End If
        ' Positions are looked up in m_SortedItemNameList because hidden keys can sit between the
        ' two displayed items. For example, in the order A;X;B with X hidden, moving B (shown at
        ' index 1) up swaps positions 2 and 0, giving B;X;A, and the list shows B then A.
        Dim prevPos As Integer = Me.m_SortedItemNameList.IndexOf(DirectCast(Me.DeviceViewOptionCheckListBox.Items(Index - 1), DeviceManager.Utility.UIUtility.CListItem).Key)
        Dim curPos As Integer = Me.m_SortedItemNameList.IndexOf(DirectCast(Me.DeviceViewOptionCheckListBox.Items(Index), DeviceManager.Utility.UIUtility.CListItem).Key)
        Dim key As String = Me.m_SortedItemNameList(prevPos)
        Me.m_SortedItemNameList(prevPos) = Me.m_SortedItemNameList(curPos)
        Me.m_SortedItemNameList(curPos) = key
        ' Suppresses repainting while the list is cleared and refilled.
        Me.DeviceViewOptionCheckListBox.BeginUpdate()
        initList()
        ' initList cleared all checks, so they are restored from m_VisibleItemList, which the
        ' KeyUp and MouseUp handlers keep current.
        myUpdateUI()
        Me.DeviceViewOptionCheckListBox.SelectedIndex = Index - 1
        Me.DeviceViewOptionCheckListBox.EndUpdate()
        Me.updateEnable()
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If (Me.DeviceViewOptionCheckListBox.SelectedIndices.Count = 0) Then
            Return
        End If
        Dim Index As Integer = Me.DeviceViewOptionCheckListBox.SelectedIndices(0)
        ' The last displayed item cannot move further down.
        If (Index = Me.DeviceViewOptionCheckListBox.Items.Count - 1) Then
            Return
        End If
        Dim nextPos As Integer = Me.m_SortedItemNameList.IndexOf(DirectCast(Me.DeviceViewOptionCheckListBox.Items(Index + 1), DeviceManager.Utility.UIUtility.CListItem).Key)
        Dim curPos As Integer = Me.m_SortedItemNameList.IndexOf(DirectCast(Me.DeviceViewOptionCheckListBox.Items(Index), DeviceManager.Utility.UIUtility.CListItem).Key)
        Dim key As String = Me.m_SortedItemNameList(nextPos)
        Me.m_SortedItemNameList(nextPos) = Me.m_SortedItemNameList(curPos)
        Me.m_SortedItemNameList(curPos) = key
        Me.DeviceViewOptionCheckListBox.BeginUpdate()
        initList()
        myUpdateUI()
        Me.DeviceViewOptionCheckListBox.SelectedIndex = Index + 1
        Me.DeviceViewOptionCheckListBox.EndUpdate()
        updateEnable()
    End Sub

    ''' <summary>
    ''' Check marks can change by keyboard or mouse, so both events resync m_VisibleItemList before
    ''' a reorder rebuilds the list.
    ''' </summary>
    Private Sub DeviceViewOptionCheckListBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceViewOptionCheckListBox.KeyUp
        Me.myUpdateData()
        updateEnable()
    End Sub

    Private Sub DeviceViewOptionCheckListBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeviceViewOptionCheckListBox.MouseUp
        Me.myUpdateData()
        updateEnable()
    End Sub

#End Region

    Private Sub updateEnable()
        Dim FirstSelected As Boolean = False
        Dim LastSelected As Boolean = False


        ' Select Case takes the first match, so in a one-item list index 0 disables only Up and
        ' Down stays enabled; btnDown_Click then returns at its own guard. With no selection in a
        ' non-empty list, both buttons stay enabled.
        Select Case Me.DeviceViewOptionCheckListBox.SelectedIndex
            Case 0
                FirstSelected = True
            Case Me.DeviceViewOptionCheckListBox.Items.Count - 1
                LastSelected = True
        End Select

        Dim UpEnabled As Boolean = True
        Dim DownEnabled As Boolean = True

        If (FirstSelected) Then
            UpEnabled = False
        End If

        If (LastSelected) Then
            DownEnabled = False
        End If

        btnUp.Enabled = UpEnabled
        btnDown.Enabled = DownEnabled

    End Sub

    ''' <summary>
    ''' Holds the result of the most recent UpdateData; it is Nothing when that call succeeded.
    ''' </summary>
    Public Function GetErrorControl() As Control Implements IOptionPanel.GetErrorControl
        Return m_LastErrorControl
    End Function

    Public Function GetErrorMessage() As String Implements IOptionPanel.GetErrorMessage
        Return m_LastErrorMessage
    End Function

#End Region


End Class
End Namespace
