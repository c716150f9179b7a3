Imports System.Net
Imports System.Net.Sockets
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.SNMP

Namespace UI
    ''' <summary>
    ''' Edits the search settings file named by SettingFileName: a list of entries with add, update
    ''' and remove; OK writes the file, Cancel leaves it as it was.
    ''' </summary>
    Public Class SettingList
        Inherits Form

        ''' <summary>
        ''' Indexed by the numeric value of SearchModeEnum. toItem and showEntry use
        ''' CInt(setting("Mode")) as the index, and readEntry and updateEnable treat
        ''' cmbMode.SelectedIndex as the enum value, so these texts must stay in the enum's value
        ''' order.
        ''' </summary>
        Private Shared ReadOnly MODE_TEXTS As String() = {"Broadcast", "IP range"}

        ''' <summary>
        ''' Created in Load from SettingFileName. Its SettingList is read once there and is replaced
        ''' as a whole in btnOK_Click.
        ''' </summary>
        Private m_Manager As CSnmpSettingManager
        ''' <summary>
        ''' Each item's Tag holds the Hashtable of its entry, and those Hashtables, not the column
        ''' texts, are what OK saves.
        ''' </summary>
        Private ReadOnly lvSettings As New ListView()
        Private ReadOnly cmbMode As New ComboBox()
        Private ReadOnly txtIpAddress As New TextBox()
        Private ReadOnly txtSubnetMask As New TextBox()
        Private ReadOnly txtPort As New TextBox()
        Private ReadOnly txtCommunity As New TextBox()
        Private ReadOnly txtUserName As New TextBox()
        Private ReadOnly txtContext As New TextBox()

        ''' <summary>Must be set before ShowDialog.</summary>
        Public Property SettingFileName As String

        ''' <summary>
        ''' Every control is laid out in code at fixed pixel positions, and AutoScaleMode None keeps
        ''' them from being rescaled.
        ''' </summary>
        Public Sub New()
            Text = "Search Settings"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            AutoScaleMode = AutoScaleMode.None
            ClientSize = New Size(640, 420)

            Controls.Add(New Label() With {.Text = "Search settings:", .Location = New Point(10, 10), .AutoSize = True})
            lvSettings.SetBounds(10, 32, 620, 170)
            lvSettings.View = View.Details
            lvSettings.FullRowSelect = True
            lvSettings.HideSelection = False
            lvSettings.MultiSelect = False
            ' Each string is header:width split at the colon, e.g. "Mode:80" makes a Mode column
            ' 80 pixels wide; the order must match the subitem order toItem writes.
            For Each column In {"Mode:80", "IP address:105", "Subnet mask:105", "Community:95", "v3 user:85", "Context:85", "Port:50"}
                lvSettings.Columns.Add(column.Split(":"c)(0), CInt(column.Split(":"c)(1)))
            Next
            AddHandler lvSettings.SelectedIndexChanged, AddressOf lvSettings_SelectedIndexChanged
            Controls.Add(lvSettings)

            Dim group As New GroupBox() With {.Text = "Entry", .Bounds = New Rectangle(10, 212, 620, 150)}
            cmbMode.DropDownStyle = ComboBoxStyle.DropDownList
            cmbMode.Items.AddRange(MODE_TEXTS)
            ' This also fires when showEntry sets SelectedIndex to a new value, so the address
            ' boxes follow the mode of a shown entry.
            AddHandler cmbMode.SelectedIndexChanged, Sub() updateEnable()
            addField(group, "Mode:", cmbMode, 10, 0)
            addField(group, "IP address:", txtIpAddress, 10, 1)
            addField(group, "Subnet mask:", txtSubnetMask, 10, 2)
            addField(group, "Port:", txtPort, 10, 3)
            addField(group, "Community:", txtCommunity, 320, 0)
            addField(group, "v3 user name:", txtUserName, 320, 1)
            addField(group, "Context name:", txtContext, 320, 2)
            Controls.Add(group)

            addButton("Add", 10, AddressOf btnAdd_Click)
            addButton("Update", 105, AddressOf btnUpdate_Click)
            addButton("Remove", 200, AddressOf btnRemove_Click)
            ' Enter presses OK, which saves. Escape or Cancel only sets DialogResult, which closes
            ' the dialog and leaves the file as it was.
            AcceptButton = addButton("OK", 450, AddressOf btnOK_Click)
            CancelButton = addButton("Cancel", 545, Sub() DialogResult = DialogResult.Cancel)
        End Sub

        Private Sub addField(group As GroupBox, caption As String, box As Control, x As Integer, row As Integer)
            ' Rows are 30 pixels apart and the box sits 115 pixels right of its label, e.g. row 2
            ' at x 10 puts the label at (10, 87) and the box at (125, 84).
            group.Controls.Add(New Label() With {.Text = caption, .Location = New Point(x, 27 + row * 30), .AutoSize = True})
            box.SetBounds(x + 115, 24 + row * 30, 160, 24)
            group.Controls.Add(box)
        End Sub

        Private Function addButton(caption As String, x As Integer, handler As EventHandler) As Button
            Dim button As New Button() With {.Text = caption, .Bounds = New Rectangle(x, 378, 85, 30)}
            AddHandler button.Click, handler
            Controls.Add(button)
            Return button
        End Function

        Private Sub SettingList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' This runs when the form loads, so SettingFileName has to be set before ShowDialog;
            ' Init is called before SettingList is read.
            m_Manager = New CSnmpSettingManager(SettingFileName)
            m_Manager.Init()
            For Each setting As Hashtable In m_Manager.SettingList
                lvSettings.Items.Add(toItem(setting))
            Next
            showEntry(New Hashtable() From {{"Mode", CSnmpSettingManager.SearchModeEnum.RANGE}, {"IpAddress", ""}, {"SubnetMask", "255.255.255.0"},
                                            {"CommunityName", "public"}, {"DiscoveryUserName", ""}, {"ContextName", ""}, {"Port", 161}})
        End Sub

        Private Function toItem(setting As Hashtable) As ListViewItem
            ' The mode text is column one and the six keys follow in column order. Tag keeps the
            ' Hashtable itself so a later selection can show it again.
            Dim item As New ListViewItem(MODE_TEXTS(CInt(setting("Mode"))))
            For Each key In {"IpAddress", "SubnetMask", "CommunityName", "DiscoveryUserName", "ContextName", "Port"}
                item.SubItems.Add(Convert.ToString(setting(key)))
            Next
            item.Tag = setting
            Return item
        End Function

        Private Sub showEntry(setting As Hashtable)
            cmbMode.SelectedIndex = CInt(setting("Mode"))
            txtIpAddress.Text = Convert.ToString(setting("IpAddress"))
            txtSubnetMask.Text = Convert.ToString(setting("SubnetMask"))
            txtPort.Text = Convert.ToString(setting("Port"))
            txtCommunity.Text = Convert.ToString(setting("CommunityName"))
            txtUserName.Text = Convert.ToString(setting("DiscoveryUserName"))
            txtContext.Text = Convert.ToString(setting("ContextName"))
        End Sub

        ''' <summary>The entry in the edit fields, or Nothing after telling the user what is wrong.</summary>
        Private Function readEntry() As Hashtable
            Dim mode = CType(cmbMode.SelectedIndex, CSnmpSettingManager.SearchModeEnum)
            ' Address, mask and port are trimmed before the check; for a broadcast entry only the
            ' port is checked.
            Dim message As String = CheckEntry(mode, txtIpAddress.Text.Trim(), txtSubnetMask.Text.Trim(), txtPort.Text.Trim())
            If message <> "" Then
                MessageBox.Show(Me, message, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
            Dim isRange As Boolean = (mode = CSnmpSettingManager.SearchModeEnum.RANGE)
            ' A broadcast entry is saved with empty address and mask. Community and context are
            ' kept untrimmed, and CInt cannot fail because CheckEntry has accepted the port.
            Return New Hashtable() From {{"Mode", mode}, {"IpAddress", If(isRange, txtIpAddress.Text.Trim(), "")},
                                         {"SubnetMask", If(isRange, txtSubnetMask.Text.Trim(), "")}, {"CommunityName", txtCommunity.Text},
                                         {"DiscoveryUserName", txtUserName.Text.Trim()}, {"ContextName", txtContext.Text}, {"Port", CInt(txtPort.Text.Trim())}}
        End Function

        ''' <summary>
        ''' "" when the entry is usable, else the message: a range needs a dotted IPv4 address and a
        ''' contiguous subnet mask (not 0.0.0.0); the port must be 1 to 65535.
        ''' </summary>
        Friend Shared Function CheckEntry(mode As CSnmpSettingManager.SearchModeEnum, ipAddress As String, subnetMask As String, port As String) As String
            If mode = CSnmpSettingManager.SearchModeEnum.RANGE Then
                If Not isIPv4(ipAddress) Then
                    Return "Enter a valid IP address (for example 192.168.0.0)."
                End If
                Dim inverse As Long = If(isIPv4(subnetMask), Not CSnmpSearchSetting.ToNumber(subnetMask) And &HFFFFFFFFL, -1)
                If inverse < 0 OrElse inverse = &HFFFFFFFFL OrElse (inverse And (inverse + 1)) <> 0 Then
                    Return "Enter a valid subnet mask (for example 255.255.255.0)."
                End If
            End If
            Dim number As Integer
            ' TryParse fails on empty or non-numeric text; "0" or "70000" parse but fall outside
            ' the range.
            If Not Integer.TryParse(port, number) OrElse number < 1 OrElse number > 65535 Then
                Return "Enter a port number from 1 to 65535."
            End If
            Return ""
        End Function

        Private Shared Function isIPv4(text As String) As Boolean
            Dim address As IPAddress = Nothing
            Return text.Split("."c).Length = 4 AndAlso IPAddress.TryParse(text, address) AndAlso address.AddressFamily = AddressFamily.InterNetwork
        End Function

        Private Sub updateEnable()
            Dim isRange As Boolean = (cmbMode.SelectedIndex = CSnmpSettingManager.SearchModeEnum.RANGE)
            txtIpAddress.Enabled = isRange
            txtSubnetMask.Enabled = isRange
        End Sub

        Private Sub lvSettings_SelectedIndexChanged(sender As Object, e As EventArgs)
            ' Only a single selection is shown; when the selection is cleared, the fields keep
            ' their last values.
            If lvSettings.SelectedItems.Count = 1 Then
                showEntry(CType(lvSettings.SelectedItems(0).Tag, Hashtable))
            End If
        End Sub

        Private Sub btnAdd_Click(sender As Object, e As EventArgs)
            Dim setting As Hashtable = readEntry()
            If setting IsNot Nothing Then
                ' The entry is appended at the end and selected, which shows it in the fields
                ' again; an identical entry is added as a separate item.
                lvSettings.Items.Add(toItem(setting)).Selected = True
            End If
        End Sub

        Private Sub btnUpdate_Click(sender As Object, e As EventArgs)
            If lvSettings.SelectedItems.Count = 1 Then
                Dim setting As Hashtable = readEntry()
                If setting IsNot Nothing Then
                    ' The new item replaces the old one at the same index, so order is kept, and
                    ' it is selected again because a new item starts unselected.
                    Dim index As Integer = lvSettings.SelectedIndices(0)
                    lvSettings.Items(index) = toItem(setting)
                    lvSettings.Items(index).Selected = True
                End If
            End If
        End Sub

        Private Sub btnRemove_Click(sender As Object, e As EventArgs)
            If lvSettings.SelectedItems.Count = 1 Then
                ' The fields keep the removed entry's values, so Add can put it back at the end.
                lvSettings.Items.Remove(lvSettings.SelectedItems(0))
            End If
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs)
            ' The manager's list is rebuilt from the Tags, so the file gets exactly the listed
            ' entries in their displayed order. DialogResult is set, closing the dialog, only
            ' after Save returns.
            m_Manager.SettingList.Clear()
            For Each item As ListViewItem In lvSettings.Items
                m_Manager.SettingList.Add(CType(item.Tag, Hashtable))
            Next
            m_Manager.Save()
            DialogResult = DialogResult.OK
        End Sub

    End Class
End Namespace
