' Stand-in for the third-party SNMP manager component nsoftware.IPWorksSSNMP.Snmpmgr.
' Three designers create it and set its About text; nothing calls it, so it only holds those members.
Public Class Snmpmgr
    Inherits System.ComponentModel.Component

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        container.Add(Me)
    End Sub

    Public Property About() As String = ""
End Class
