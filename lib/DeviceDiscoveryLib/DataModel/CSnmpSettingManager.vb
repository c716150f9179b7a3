Imports System.IO
Imports System.Linq
Imports System.Xml.Linq

Namespace DataModel
    ''' <summary>
    ''' The search settings file (the callers name it searchsetting.bin; it is plain XML):
    ''' &lt;SearchSettings&gt;&lt;Setting Mode="RANGE" IpAddress="192.168.0.0" SubnetMask="255.255.255.0"
    ''' CommunityName="public" DiscoveryUserName="" ContextName="" Port="161" /&gt;...&lt;/SearchSettings&gt;
    ''' Each entry becomes a Hashtable with those keys; Mode is a SearchModeEnum, Port an Integer.
    ''' </summary>
    Public Class CSnmpSettingManager

        ''' <summary>BROADCAST sends to the broadcast address; RANGE to every host address of IpAddress/SubnetMask.</summary>
        Public Enum SearchModeEnum
            BROADCAST
            RANGE
        End Enum

        Friend Shared ReadOnly KEYS As String() = {"Mode", "IpAddress", "SubnetMask", "CommunityName", "DiscoveryUserName", "ContextName", "Port"}

        Private ReadOnly m_FileName As String
        Private m_SettingList As New List(Of Hashtable)()

        Public Sub New(settingFileName As String)
            m_FileName = settingFileName
        End Sub

        ''' <summary>Filled by Init; each call gives a new list.</summary>
        Public ReadOnly Property SettingList As List(Of Hashtable)
            Get
                Return m_SettingList
            End Get
        End Property

        ''' <summary>Reads the file; a missing file gives an empty list.</summary>
        Public Sub Init()
            m_SettingList = New List(Of Hashtable)()
            If Not File.Exists(m_FileName) Then
                Return
            End If
            Dim doc As XDocument
            Using stream As New FileStream(m_FileName, FileMode.Open, FileAccess.Read)
                doc = XDocument.Load(stream)
            End Using
            For Each element As XElement In doc.Root.Elements("Setting")
                Dim setting As New Hashtable()
                For Each key As String In KEYS
                    setting(key) = If(element.Attribute(key)?.Value, "")
                Next
                setting("Mode") = [Enum].Parse(GetType(SearchModeEnum), setting("Mode"))
                setting("Port") = Convert.ToInt32(setting("Port"))
                m_SettingList.Add(setting)
            Next
        End Sub

        ''' <summary>Writes SettingList to the file (used by UI.SettingList on OK).</summary>
        Friend Sub Save()
            Dim root As New XElement("SearchSettings")
            For Each setting As Hashtable In m_SettingList
                root.Add(New XElement("Setting", KEYS.Select(Function(key) New XAttribute(key, Convert.ToString(setting(key))))))
            Next
            Using stream As New FileStream(m_FileName, FileMode.Create, FileAccess.Write)
                Call New XDocument(root).Save(stream)
            End Using
        End Sub

    End Class
End Namespace
