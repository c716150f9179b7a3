' Keeps the user's preferred order of basic actions as a list of action ids. The list is loaded
' from and saved to the "BasicActionOrder" value of the settings bean as a semicolon-joined
' string. UpdateUI fills m_OrderList and the list box, the Up and Down buttons swap entries in
' m_OrderList and redraw it, and UpdateData writes the list back. Ids with no matching action stay
' in the list but get no row, so rows are mapped to list positions through getOrderIndex.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace UI.AppOptionUI
Public Class GeneralOptionDialogPanel4
    Implements IOptionPanel

    Private m_ResourceHash As New Hashtable
    ''' <summary>
    ''' Full saved order of action ids, including ids with no matching action in
    ''' MyApp.BasicActionList; only matching ids appear as rows in OrderListBox.
    ''' </summary>
    Private m_OrderList As New System.Collections.Specialized.StringCollection
    ''' <summary>
    ''' Set by UpdateUI; until then UpdateData leaves the stored order untouched, so a panel that
    ''' was never shown cannot overwrite the setting with an empty list.
    ''' </summary>
    Private m_Showed As Boolean = False
    Private m_LastErrorMessage As String
    Private m_LastErrorControl As Control
    Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub GeneralOptionDialogPanel4_Load(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles MyBase.Load
        Call CCommonUI.InitFormCommonUi(Me, ToolTip1)

        Call CCommonUI.InitLabel( _
            New Control() {Me.lblHeaderList}, _
            New Control() {})
        updateEnable()
    End Sub

    Public Function UpdateData(ByVal oAppContext As Bean) As Boolean Implements IOptionPanel.UpdateData
        If (Not m_Showed) Then
            Return True
        End If
        Dim target As String() = New String(m_OrderList.Count - 1) {}
        Dim i As Integer
        For i = 0 To m_OrderList.Count - 1
            target(i) = m_OrderList.Item(i)
        Next
        ' Joining with ";" mirrors the Split in UpdateUI; for ids A, X and B the stored value
        ' becomes "A;X;B", unmatched ids included.
        Dim combined As String = String.Join(";", target)
        oAppContext.SetValue("BasicActionOrder", combined)

        Return True
    End Function

    Public Sub UpdateUI(ByVal oAppContext As Bean) Implements IOptionPanel.UpdateUI
        m_Showed = True
        Dim str As String = oAppContext.GetValueAsString("BasicActionOrder")
        ' A missing or empty setting returns before clearing, so m_OrderList and the list box keep
        ' their earlier contents, though m_Showed is already set.
        If (str Is Nothing) Or ("".Equals(str)) Then
            Return
        End If
        Dim i As Integer
        Dim items As String() = str.Split(";"c)
        m_OrderList.Clear()
        For i = 0 To items.Length - 1
            m_OrderList.Add(items(i))
        Next
        myUpdateUI()
        If OrderListBox.Items.Count > 0 Then
            OrderListBox.SelectedIndex = 0
        End If
        updateEnable()
    End Sub

    ''' <summary>
    ''' Turns null into "" and drops one trailing "..." from an action label, so "Print..." shows as
    ''' "Print".
    ''' </summary>
    Private Function getNormalized(ByVal target As String) As String
        If target Is Nothing Then
            Return ""
        End If
        If target.EndsWith("...") Then
            Return target.Substring(0, target.Length - 3)
        End If
        Return target
    End Function
    
    ''' <summary>
    ''' Rebuilds the rows from m_OrderList in order, adding a row only for ids that getAction
    ''' resolves, so row numbers can fall behind list positions.
    ''' </summary>
    Private Sub myUpdateUI()
        OrderListBox.SuspendLayout()
        OrderListBox.Items.Clear()
        Dim one As DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass.CAction
        Dim key As String
        For Each key In m_OrderList
            one = getAction(key)
            If one IsNot Nothing Then
                OrderListBox.Items.Add(getNormalized(one.label))
            End If
        Next
        OrderListBox.ResumeLayout()
    End Sub

    Private Function getAction(ByVal id As String) As DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass.CAction
        For Each action As DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass.CAction In MyApp.BasicActionList
            If id.Equals(action.GetFullId()) Then
                Return action
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps a list box row to its position in m_OrderList by counting only resolvable ids. With
    ''' m_OrderList A, X, B where X has no action, row 0 gives 0 and row 1 gives 2, and a row past
    ''' the last resolved id gives -1.
    ''' </summary>
    Private Function getOrderIndex(ByVal row As Integer) As Integer
        Dim i As Integer
        For i = 0 To m_OrderList.Count - 1
            If getAction(m_OrderList.Item(i)) IsNot Nothing Then
                If row = 0 Then
                    Return i
                End If
                row -= 1
            End If
        Next
        Return -1
    End Function

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnUp.Click
        Dim index As Integer = OrderListBox.SelectedIndex
        ' Both rows are turned into list positions, so the swap steps over any unmatched ids
        ' between them; updateEnable keeps Up disabled on row 0.
        Dim prevPos As Integer = getOrderIndex(index - 1)
        Dim curPos As Integer = getOrderIndex(index)
        Dim tmp As String = m_OrderList.Item(prevPos)
        m_OrderList.Item(prevPos) = m_OrderList.Item(curPos)
        m_OrderList.Item(curPos) = tmp
        OrderListBox.SuspendLayout()
        myUpdateUI()
        ' Set after myUpdateUI because rebuilding clears the selection; it follows the moved item.
        OrderListBox.SelectedIndex = index - 1
        OrderListBox.ResumeLayout()
        updateEnable()
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnDown.Click
        Dim index As Integer = OrderListBox.SelectedIndex
        ' Mirrors btnUp_Click one row down; Down is disabled on the last row.
        Dim nextPos As Integer = getOrderIndex(index + 1)
        Dim curPos As Integer = getOrderIndex(index)
        Dim tmp As String = m_OrderList.Item(nextPos)
        m_OrderList.Item(nextPos) = m_OrderList.Item(curPos)
        m_OrderList.Item(curPos) = tmp
        OrderListBox.SuspendLayout()
        myUpdateUI()
        OrderListBox.SelectedIndex = index + 1
        OrderListBox.ResumeLayout()
        updateEnable()
    End Sub

    Private Sub OrderListBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles OrderListBox.KeyUp
        updateEnable()
    End Sub

    Private Sub OrderListBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles OrderListBox.MouseUp
        updateEnable()
    End Sub

    Private Sub updateEnable()
        Dim isZero As Boolean = False
        Dim isMaxIndex As Boolean = False
        Dim allowUp As Boolean = True
        Dim allowDown As Boolean = True
        ' Cases are tried in order, so with one row index 0 hits Case 0 first. With three rows and
        ' row 2 selected, isMaxIndex is set, leaving Up on and Down off.
        Select Case OrderListBox.SelectedIndex
            Case 0
                isZero = True
            Case OrderListBox.Items.Count - 1
                isMaxIndex = True
            Case -1
                allowUp = False
                allowDown = False
        End Select
        If (isZero) Then
            allowUp = False
        End If
        If (isMaxIndex) Then
            allowDown = False
        End If
        If (OrderListBox.Items.Count <= 1) Then
            allowUp = False
            allowDown = False
        End If
        btnUp.Enabled = allowUp
        btnDown.Enabled = allowDown
    End Sub

    Public Function GetErrorControl() As System.Windows.Forms.Control Implements IOptionPanel.GetErrorControl
        Return m_LastErrorControl
    End Function

    Public Function GetErrorMessage() As String Implements IOptionPanel.GetErrorMessage
        Return m_LastErrorMessage
    End Function
End Class
End Namespace
