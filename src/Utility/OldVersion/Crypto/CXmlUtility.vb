Imports System.Xml.Serialization
Imports System.Xml
Imports System.Collections
Imports System.IO
Imports System.Security.Cryptography

Namespace Utility.OldVersion.Crypto

    ''' <summary>
    ''' Writes objects as XML files, either plain or through CCryptoControl's Rijndael streams, and
    ''' reads them back. All paths share XmlSerializer instances through GetSerializer. Failures
    ''' during serialization or file access become a False or Nothing result instead of an
    ''' exception.
    ''' </summary>
    Public Class CXmlUtility

        'シリアライザキャッシュ(マルチスレッドを押しえ)
        Public Shared SerializerChache As Hashtable = New Hashtable

        ''' <summary>
        ''' XMLファイル保存
        ''' </summary>
        ''' <param name="_FileName"></param>
        ''' <param name="_target"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Save(ByVal _FileName As String, ByVal _target As Object) As Boolean
            ' StreamWriter writes UTF-8 without a byte order mark. A Nothing target fails at
            ' GetType inside the Try and returns False like any other error.
            Dim serializer As XmlSerializer = Nothing
            Dim writer As StreamWriter = Nothing
            'オブジェクトがない
            '-------------
            If _FileName Is Nothing OrElse _FileName.Equals("") Then
                Return False
            End If
            Try
                'シリアライザ取得
                serializer = GetSerializer(_target.GetType())
                'ファイルオープン
                writer = New StreamWriter(_FileName)
                'シリアライズ実施
                serializer.Serialize(writer, _target)
                ' Closing before returning True makes sure buffered text reaches the file. The
                ' Catch also closes the writer, so a failed write does not leave the file locked.
                writer.Close()
                Return True
            Catch ex As Exception
                If writer Is Nothing = False Then
                    writer.Close()
                End If
                Return False
            Finally
                writer = Nothing
            End Try
        End Function

        ''' <summary>
        ''' AESにて暗号化してXMLファイル保存
        ''' </summary>
        ''' <param name="_FileName"></param>
        ''' <param name="_target"></param>
        ''' <param name="strKey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function SaveWithAES(ByVal _FileName As String, ByVal _target As Object, ByVal strKey As String, Optional sRootNameSpace As String = "") As Boolean
            ' Converts the key with ASCII, as CCryptoControl does, so a file saved with a string
            ' key loads through LoadFromFileWithAES given that same string.
            Dim rijnKey() As Byte = System.Text.Encoding.ASCII.GetBytes(strKey)
            Return SaveWithAES(_FileName, _target, rijnKey, sRootNameSpace)
        End Function
        ''' <summary>
        ''' AESにて暗号化してXMLファイル保存
        ''' </summary>
        ''' <param name="_FileName"></param>
        ''' <param name="_target"></param>
        ''' <param name="rijnKey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function SaveWithAES(ByVal _FileName As String, ByVal _target As Object, ByVal rijnKey() As Byte, Optional sRootNameSpace As String = "") As Boolean
            'オブジェクトがない
            '-------------
            If _FileName Is Nothing OrElse _FileName.Equals("") Then
                Return False
            End If
            Dim serializer As XmlSerializer = Nothing
            Dim fs As System.IO.Stream = Nothing
            Dim xtw As XmlTextWriter = Nothing
            Try
                'シリアライザ取得
                serializer = GetSerializer(_target.GetType, sRootNameSpace)
                ' The returned CryptoStream owns the newly created output file. The XmlTextWriter
                ' wraps it, and closing the writer closes both.
                fs = CCryptoControl.GetEncryptedStream(_FileName, rijnKey)
                xtw = New XmlTextWriter(fs, System.Text.Encoding.UTF8)
                'シリアライズ実施
                serializer.Serialize(xtw, _target)
                ' Closing the writer closes the CryptoStream beneath it, which writes the final
                ' padded block. Only then is the file complete, which is why True follows this
                ' call. Setting xtw to Nothing keeps Finally from closing it again.
                xtw.Close()
                xtw = Nothing
                Return True
            Catch ex As Exception
                '例外発生
                Return False
            Finally
                '後始末
                If xtw Is Nothing = False Then
                    Try
                        xtw.Close()
                    Catch ex As Exception
                    Finally
                        xtw = Nothing
                    End Try
                End If
                ' Forces a garbage collection after every save attempt, whether it succeeded or
                ' failed.
                System.GC.Collect()
            End Try

        End Function

        ''' <summary>
        ''' シリアライザ取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetSerializer(ByVal _targetType As Type, Optional sRootNameSpace As String = "") As XmlSerializer
            ' The cache key is the type's full name, a colon, and the namespace text, so one type
            ' used with and without a namespace is cached as two serializers. Entries are added on
            ' first request and never removed.
            Dim serializer As XmlSerializer
            'キャッシュキー
            Dim strKey As String = _targetType.FullName & ":" & sRootNameSpace
            'キャッシュに無い場合
            If SerializerChache.Contains(strKey) = False Then
                ' An empty namespace argument selects the one-argument constructor. Any other text
                ' is passed as the serializer's default namespace.
                If sRootNameSpace.Equals("") Then
                    serializer = New XmlSerializer(_targetType)
                Else
                    serializer = New XmlSerializer(_targetType, sRootNameSpace)
                End If
                SerializerChache.Item(strKey) = serializer
            Else
                '存在した場合
                serializer = CType(SerializerChache.Item(strKey), XmlSerializer)
            End If

            Return serializer
        End Function

        ''' <summary>
        ''' XMLファイル読み込み
        ''' </summary>
        ''' <param name="_FileName"></param>
        ''' <param name="_target"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function LoadFromFile(ByVal _FileName As String, ByVal _target As Object) As Object
            ' Only the type of _target is used. The deserialized object is a new instance returned
            ' to the caller, and because _target is ByVal the caller's variable is untouched. A
            ' Nothing target or XML that does not match the type returns Nothing.
            Dim serializer As XmlSerializer = Nothing
            Dim stream As FileStream = Nothing
            If _FileName Is Nothing OrElse _FileName.Equals("") Then
                Return Nothing
            End If
            Dim fi As New FileInfo(_FileName)
            ' Checking existence first returns Nothing for a missing file without going through an
            ' exception.
            If Not fi.Exists Then
                'ファイルがない
                '----------------
                Return Nothing
            End If
            Try
                'シリアライザ取得
                serializer = GetSerializer(_target.GetType())
                'ファイルオープン
                stream = New FileStream(_FileName, FileMode.Open, FileAccess.Read)
                'デシリアライズ実施
                _target = serializer.Deserialize(stream)
                stream.Close()
                'オブジェクト返却
                Return _target
            Catch ex As Exception

                Return Nothing
            Finally
                Try
                    If stream Is Nothing = False Then
                        stream.Close()
                    End If
                Catch ex As Exception
                Finally
                    stream = Nothing
                End Try
            End Try

        End Function

        ''' <summary>
        ''' AESにて暗号化されたXMLファイルを復号化して読み込み
        ''' </summary>
        ''' <param name="_FileName"></param>
        ''' <param name="_targetType"></param>
        ''' <param name="strKey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function LoadFromFileWithAES(ByVal _FileName As String, ByVal _targetType As Type, ByVal strKey As String, Optional sRootNameSpace As String = "") As Object
            Dim rijnKey() As Byte = System.Text.Encoding.ASCII.GetBytes(strKey)
            Return LoadFromFileWithAES(_FileName, _targetType, rijnKey, sRootNameSpace)
        End Function
        ''' <summary>
        ''' AESにて暗号化されたXMLファイルを復号化して読み込み
        ''' </summary>
        ''' <param name="_FileName"></param>
        ''' <param name="_targetType"></param>
        ''' <param name="rijnKey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function LoadFromFileWithAES(ByVal _FileName As String, ByVal _targetType As Type, ByVal rijnKey() As Byte, Optional sRootNameSpace As String = "") As Object
            ' An empty name or missing file returns Nothing before any crypto work. A wrong key,
            ' damaged ciphertext, or XML of another type also ends as Nothing, so the caller
            ' cannot tell these cases apart.
            If _FileName Is Nothing OrElse _FileName.Equals("") Then
                Return Nothing
            End If
            Dim fi As New FileInfo(_FileName)
            If Not fi.Exists Then
                'ファイルがない
                '----------------
                Return Nothing
            End If
            Dim serializer As XmlSerializer = Nothing
            Dim cstream As CryptoStream = Nothing
            Dim xtr As XmlTextReader = Nothing
            Dim obj As Object = Nothing
            Try
                'シリアライザ取得
                serializer = GetSerializer(_targetType, sRootNameSpace)
                cstream = CCryptoControl.GetDecryptedStream(_FileName, rijnKey)
                xtr = New XmlTextReader(cstream)
                ' With no resolver, the reader does not fetch external DTDs or entities named in
                ' the decrypted document.
                xtr.XmlResolver = Nothing
                ' CanDeserialize checks the root element against the serializer's type and
                ' namespace. A mismatch leaves obj as Nothing instead of throwing.
                If serializer.CanDeserialize(xtr) Then
                    'デシリアライズ可能な場合のみ実施
                    obj = serializer.Deserialize(xtr)
                End If
                'オブジェクト返却
                Return obj
            Catch ex As Exception
                Return Nothing
            Finally
                ' Clear on the CryptoStream releases it together with the file it reads. The
                ' reader is then closed in its own Try, so an error there is ignored.
                If cstream IsNot Nothing Then
                    cstream.Clear()
                End If
                If xtr Is Nothing = False Then
                    Try
                        xtr.Close()
                    Catch ex As Exception
                    Finally
                        xtr = Nothing
                    End Try
                End If
                'パスワード解放
                rijnKey = Nothing
                ' Forces a garbage collection after every load attempt.
                System.GC.Collect()
            End Try

        End Function

    End Class
End Namespace
