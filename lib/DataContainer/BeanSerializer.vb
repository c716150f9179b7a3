Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy

Namespace BeanSerializer

    ''' <summary>
    ''' Reads beans from instance XML (see Bean.GetXml) and keeps them in AES-encrypted files. An
    ''' encrypted file is the 16-byte IV and the ciphertext of the XML text (UTF-8); a password file
    ''' starts with the 16-byte salt of its key. Every load gives Nothing when the file is missing,
    ''' unreadable, undecryptable or not a bean.
    ''' </summary>
    Public Class BeanLoader
        Private Const SALT_SIZE As Integer = 16
        Private Const KEY_SIZE As Integer = 32
        Private Const PASSWORD_ITERATIONS As Integer = 10000

        Public Shared Function LoadFromXml(ByVal xmlFilePath As String, ByVal proxy As BeansProxy, ByVal beanName As String) As Bean
            Try
                Dim doc As New XmlDocument
                doc.PreserveWhitespace = True
                doc.Load(xmlFilePath)
                Return ReadDocument(doc, proxy, beanName)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Public Shared Function LoadFromWithAES(ByVal filePath As String, ByVal proxy As BeansProxy, ByVal beanName As String) As Bean
            Return LoadEncrypted(filePath, proxy, beanName, Nothing)
        End Function

        Public Shared Function LoadFromWithPassword(ByVal filePath As String, ByVal proxy As BeansProxy, ByVal beanName As String, ByVal password As String) As Bean
            Return LoadEncrypted(filePath, proxy, beanName, If(password, ""))
        End Function

        Public Shared Sub SaveWithAES(ByVal bean As Bean, ByVal filePath As String)
            Save(bean.GetXml(), filePath, Nothing)
        End Sub

        Public Shared Sub SaveWithPassword(ByVal bean As Bean, ByVal filePath As String, ByVal password As String)
            Save(bean.GetXml(), filePath, If(password, ""))
        End Sub

        ''' <summary>A new file, encrypted as SaveWithAES does, open for writing; closing it finishes the file.</summary>
        Public Shared Function GetStreamWithAES(ByVal filePath As String) As Stream
            Return OpenWrite(filePath, Nothing)
        End Function

        Private Shared Sub Save(ByVal xml As String, ByVal filePath As String, ByVal password As String)
            Using writer As New StreamWriter(OpenWrite(filePath, password))
                writer.Write(xml)
            End Using
        End Sub

        ''' <summary>The key is the MAC-derived one when password is Nothing, else derived from the password and salt.</summary>
        Private Shared Function GetKey(ByVal password As String, ByVal salt As Byte()) As Byte()
            If password Is Nothing Then
                Return KeyControl.GetKey(KEY_SIZE)
            End If
            Using derive As New Rfc2898DeriveBytes(password, salt, PASSWORD_ITERATIONS)
                Return derive.GetBytes(KEY_SIZE)
            End Using
        End Function

        Private Shared Function OpenWrite(ByVal filePath As String, ByVal password As String) As Stream
            Dim salt(SALT_SIZE - 1) As Byte
            Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                rng.GetBytes(salt)
            End Using
            Dim aes As Aes = Aes.Create()
            aes.Key = GetKey(password, salt)
            Dim file As New FileStream(filePath, FileMode.Create, FileAccess.Write)
            If password IsNot Nothing Then file.Write(salt, 0, salt.Length)
            file.Write(aes.IV, 0, aes.IV.Length)
            Return New CryptoStream(file, aes.CreateEncryptor(), CryptoStreamMode.Write)
        End Function

        Private Shared Function LoadEncrypted(ByVal filePath As String, ByVal proxy As BeansProxy, ByVal beanName As String, ByVal password As String) As Bean
            Try
                Using file As New FileStream(filePath, FileMode.Open, FileAccess.Read), aes As Aes = Aes.Create()
                    Dim salt As Byte() = Nothing
                    If password IsNot Nothing Then salt = ReadBytes(file, SALT_SIZE)
                    aes.Key = GetKey(password, salt)
                    aes.IV = ReadBytes(file, aes.IV.Length)
                    Using reader As New StreamReader(New CryptoStream(file, aes.CreateDecryptor(), CryptoStreamMode.Read))
                        Dim doc As New XmlDocument
                        doc.PreserveWhitespace = True
                        doc.LoadXml(reader.ReadToEnd())
                        Return ReadDocument(doc, proxy, beanName)
                    End Using
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Shared Function ReadBytes(ByVal stream As Stream, ByVal count As Integer) As Byte()
            Dim bytes(count - 1) As Byte
            stream.Read(bytes, 0, count)
            Return bytes
        End Function

        Private Shared Function ReadDocument(ByVal doc As XmlDocument, ByVal proxy As BeansProxy, ByVal beanName As String) As Bean
            If doc.DocumentElement.Name <> "bean" Then
                Return Nothing
            End If
            Return ReadBean(doc.DocumentElement, proxy, beanName)
        End Function

        ''' <summary>
        ''' The bean's define defaults overlaid with the properties in the XML. A declared property
        ''' takes its declared type; one the define lacks is added with the type written in the XML.
        ''' </summary>
        Private Shared Function ReadBean(ByVal node As XmlElement, ByVal proxy As BeansProxy, ByVal beanName As String) As Bean
            Dim result As Bean = proxy.CreateBean(beanName)
            For Each propNode As XmlElement In node.SelectNodes("property")
                Dim name As String = propNode.GetAttribute("name")
                Dim p As BeanProperty = result.GetProperty(name)
                If p Is Nothing Then
                    Dim type As String = propNode.GetAttribute("type")
                    p = New BeanProperty(name, type, propNode.GetAttribute(If(type = "list", "itemBeanName", "beanName")), Nothing)
                    result.AddProperty(p)
                End If
                If p.Type = "bean" Then
                    Dim child As XmlElement = propNode.SelectSingleNode("bean")
                    If child IsNot Nothing Then p.Value = ReadBean(child, proxy, child.GetAttribute("name"))
                ElseIf p.Type = "list" Then
                    Dim items As New List(Of Bean)
                    For Each child As XmlElement In propNode.SelectNodes("value/bean")
                        items.Add(ReadBean(child, proxy, child.GetAttribute("name")))
                    Next
                    p.Value = items
                Else
                    p.Value = Bean.ConvertTo(propNode.InnerText, p.Type)
                End If
            Next
            Return result
        End Function
    End Class

    ''' <summary>The key of the *WithAES files, made from this machine's network adapter.</summary>
    Public Class KeyControl

        ''' <summary>Whether a non-loopback, IPv4-enabled network adapter with a MAC address exists.</summary>
        Public Shared Function IsEnableNIC() As Boolean
            Return GetMacAddress() IsNot Nothing
        End Function

        ''' <summary>
        ''' As the old Crypto.KeyControl and CCryptoControl make it: the MAC twice (12 bytes), each
        ''' byte pair swapped, as Base64 text whose ASCII bytes are padded with zeros to the key size.
        ''' </summary>
        Friend Shared Function GetKey(ByVal size As Integer) As Byte()
            Dim mac As Byte() = GetMacAddress()
            If mac Is Nothing Then
                Throw New InvalidOperationException("No usable network adapter.")
            End If
            Dim bytes(11) As Byte
            Array.Copy(mac, bytes, 6)
            Array.Copy(mac, 0, bytes, 6, 6)
            For i As Integer = 0 To bytes.Length - 1 Step 2
                Dim swap As Byte = bytes(i)
                bytes(i) = bytes(i + 1)
                bytes(i + 1) = swap
            Next
            Dim key As Byte() = Encoding.ASCII.GetBytes(Convert.ToBase64String(bytes))
            ReDim Preserve key(size - 1)
            Return key
        End Function

        ''' <summary>
        ''' The MAC address of the IPv4-enabled, non-loopback adapter with the lowest interface index
        ''' (the old code took the IP-enabled adapter with the lowest index), or Nothing.
        ''' </summary>
        Private Shared Function GetMacAddress() As Byte()
            Dim result As Byte() = Nothing
            Dim lowest As Integer = Integer.MaxValue
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If nic.NetworkInterfaceType = NetworkInterfaceType.Loopback OrElse Not nic.Supports(NetworkInterfaceComponent.IPv4) Then
                    Continue For
                End If
                Dim mac As Byte() = nic.GetPhysicalAddress().GetAddressBytes()
                If mac.Length <> 6 OrElse Array.TrueForAll(mac, Function(b) b = 0) Then
                    Continue For
                End If
                Dim index As Integer = nic.GetIPProperties().GetIPv4Properties().Index
                If index < lowest Then
                    lowest = index
                    result = mac
                End If
            Next
            Return result
        End Function
    End Class

End Namespace
