''' <summary>
''' Every OID the libraries use: MIB-II and Host Resources where one exists, else the private
''' subtree 1.3.6.1.4.1.59999.2 (addresses as text, flags as INTEGER 1/0).
''' </summary>
Public Module SnmpOid

    Public Const SysDescr As String = "1.3.6.1.2.1.1.1.0"
    Public Const SysObjectID As String = "1.3.6.1.2.1.1.2.0"
    Public Const SysName As String = "1.3.6.1.2.1.1.5.0"
    Public Const SysLocation As String = "1.3.6.1.2.1.1.6.0"
    ''' <summary>ifPhysAddress.1, the MAC address of the first interface.</summary>
    Public Const IfPhysAddress As String = "1.3.6.1.2.1.2.2.1.6.1"
    ''' <summary>hrDeviceDescr.1, the model name.</summary>
    Public Const HrDeviceDescr As String = "1.3.6.1.2.1.25.3.2.1.3.1"

    Private Const PRIVATE_ROOT As String = "1.3.6.1.4.1.59999.2."
    ''' <summary>1 = automatic (DHCP), 0 = static.</summary>
    Public Const BootProtocol As String = PRIVATE_ROOT & "1.0"
    Public Const IPv4Address As String = PRIVATE_ROOT & "2.0"
    Public Const SubnetMask As String = PRIVATE_ROOT & "3.0"
    Public Const Gateway As String = PRIVATE_ROOT & "4.0"
    Public Const IPv6Enable As String = PRIVATE_ROOT & "5.0"
    Public Const IPv6AutoConfig As String = PRIVATE_ROOT & "6.0"
    Public Const IPv6Global As String = PRIVATE_ROOT & "7.0"
    Public Const IPv6Local As String = PRIVATE_ROOT & "8.0"
    Public Const IPv6PrefixLength As String = PRIVATE_ROOT & "9.0"
    Public Const IPv6Router As String = PRIVATE_ROOT & "10.0"
    Public Const SmbHostName As String = PRIVATE_ROOT & "11.0"
    Public Const DnsHostName As String = PRIVATE_ROOT & "12.0"
    ''' <summary>";"-list such as "1.0;2.0".</summary>
    Public Const OpenApiVersionList As String = PRIVATE_ROOT & "13.0"
    Public Const OpenApiSsl As String = PRIVATE_ROOT & "14.0"
    Public Const OpenApiPort As String = PRIVATE_ROOT & "15.0"
    Public Const OpenApiSslPort As String = PRIVATE_ROOT & "16.0"
    Public Const Ioption As String = PRIVATE_ROOT & "17.0"
    ''' <summary>Bit mask of the functions (1 printer, 2 copy, 4 scan, 8 fax, ...).</summary>
    Public Const SupportFunction As String = PRIVATE_ROOT & "18.0"

End Module
