' Lets the user reorder the kinds of address used for device registration. On load, the
' semicolon-separated "DeviceRegistAddressOrder" setting is split into m_OrderList, which holds
' keys, and the list box shows each key's localized caption from m_ResourceHash, so list box row i
' always corresponds to m_OrderList(i). Up and Down swap neighbouring keys, rebuild the rows and
' reselect the moved item. OK joins the keys back together and stores them under the same setting.
Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Namespace DeviceDiscover
Public Class DeviceDiscoverOption

    ''' <summary>
    ''' Maps each order key to its resource caption; it is filled in Load before updateToGui reads
    ''' it.
    ''' </summary>
    Private m_ResourceHash As Hashtable = New Hashtable

    ''' <summary>
    ''' Holds the keys themselves in display order; the list box only mirrors them, so moving and
    ''' saving both work on this collection.
    ''' </summary>
    Private m_OrderList As StringCollection = New StringCollection


    Private Sub DeviceDiscoverOption_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)

        m_ResourceHash.Clear()
        m_ResourceHash("IPv4") = My.Resources.DEVICE_ITEMNAME_IPV4
        m_ResourceHash("IPv6Global") = My.Resources.DEVICE_ITEMNAME_IPV6GLOBAL
        m_ResourceHash("IPv6Local") = My.Resources.DEVICE_ITEMNAME_IPV6LOCAL
        m_ResourceHash("SmbHostName") = My.Resources.DEVICE_ITEMNAME_SMBHOSTNAME
        m_ResourceHash("DnsHostName") = My.Resources.DEVICE_ITEMNAME_DNSHOSTNAME

        ' Order matters: updateToGui needs the keys loaded, and updateEnable reads the selection
        ' that updateToGui sets.
        loadOrder()
        updateToGui()
        updateEnable()
    End Sub

    Private Sub loadOrder()
        Dim value As String = MainModule.MyApp.AppContext.GetValueAsString("DeviceRegistAddressOrder")

        ' For example, "IPv4;DnsHostName" yields two keys, shown in that order.
        Dim array As String() = value.Split(CChar(";"))

        ' Clearing first lets the load run again without duplicating keys.
        m_OrderList.Clear()
        Dim item As String
        For Each item In array
            m_OrderList.Add(item)
        Next

    End Sub

    Private Sub updateToGui()
        Me.OrderListBox.Items.Clear()
        Dim item As String
        For Each item In m_OrderList
            Me.OrderListBox.Items.Add(Convert.ToString(m_ResourceHash(item)))
        Next

        If Me.OrderListBox.Items.Count > 0 Then
            ' Starting on the top row means updateEnable disables Up.
            OrderListBox.SelectedIndex = 0
        End If
    End Sub


    Private Sub updateEnable()
        Dim upEnable As Boolean = True
        Dim downEnable As Boolean = True

        ' With a single row, index 0 is both first and last, so both buttons end up disabled.
        If OrderListBox.SelectedIndex = 0 Then
            upEnable = False
        End If

        If OrderListBox.Items.Count = OrderListBox.SelectedIndex + 1 Then
            downEnable = False
        End If

        btnUp.Enabled = upEnable
        btnDown.Enabled = downEnable

    End Sub


    ''' <summary>
    ''' The selection can change by keyboard or mouse, and both paths refresh the buttons.
    ''' </summary>
    Private Sub OrderListBox_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles OrderListBox.KeyUp
        updateEnable()
    End Sub

    Private Sub OrderListBox_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles OrderListBox.MouseUp
        updateEnable()
    End Sub


    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        Dim selectedIndex As Integer = OrderListBox.SelectedIndex
        Dim work As String
        ' Relies on selectedIndex being at least 1, which holds because updateEnable disables
        ' btnUp on the first row; for example, from row 2 keys 1 and 2 swap and the selection
        ' moves to 1.
        work = m_OrderList(selectedIndex - 1)
        m_OrderList(selectedIndex - 1) = m_OrderList(selectedIndex)
        m_OrderList(selectedIndex) = work

        OrderListBox.SuspendLayout()
        updateToGui()
        ' The rebuild puts the selection back on row 0, so the moved item is selected again here.
        OrderListBox.SelectedIndex = selectedIndex - 1

        OrderListBox.ResumeLayout()

        updateEnable()
    End Sub

    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        Dim selectedIndex As Integer = OrderListBox.SelectedIndex
        Dim work As String
        ' Relies on the selection not being the last row, which holds because updateEnable
        ' disables btnDown there.
        work = m_OrderList(selectedIndex + 1)
        m_OrderList(selectedIndex + 1) = m_OrderList(selectedIndex)
        m_OrderList(selectedIndex) = work

        OrderListBox.SuspendLayout()
        updateToGui()
        OrderListBox.SelectedIndex = selectedIndex + 1

        OrderListBox.ResumeLayout()

        updateEnable()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        updateToData()
    End Sub

    Private Sub updateToData()
        ' A VB array bound is the upper index, so Count - 1 gives exactly Count slots.
        Dim array(m_OrderList.Count - 1) As String
        Dim i As Integer
        For i = 0 To m_OrderList.Count - 1
            array(i) = CStr(m_OrderList(i))
        Next

        ' Joining with ";" produces the format loadOrder splits, so saving and reloading keeps the
        ' order.
        Dim value As String = String.Join(";", array)

        MainModule.MyApp.AppContext.SetValue("DeviceRegistAddressOrder", value)
    End Sub
End Class
End Namespace
