Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Namespace Utility.OldVersion.Crypto

    ''' <summary>
    ''' Encrypts and decrypts with RijndaelManaged in its default CBC mode with PKCS7 padding, using
    ''' caller key bytes and the fixed IV below. Each method passes key and IV through ResizeKey so
    ''' they fit the lengths the algorithm instance expects.
    ''' </summary>
    Public Class CCryptoControl

        ''' <summary>
        ''' The 16 ASCII characters become 16 IV bytes, the IV size for Rijndael's default 128-bit
        ''' block, so ResizeKey leaves them as they are. Every method here uses this one IV, so
        ''' files written here decrypt here when the key bytes match.
        ''' </summary>
        Public Const IV As String = "ABCDEFGH12345678"

        ''' <summary>
        ''' ファイル暗号化
        ''' </summary>
        ''' <param name="inStream">入ってるStream</param>
        ''' <param name="outName">出力ファイル名</param>
        ''' <param name="sKEY">RijndaelManagedキー</param>
        ''' <remarks></remarks>
        Public Shared Sub EncryptData(ByRef inStream As MemoryStream, ByVal outName As String, ByVal sKEY As String)

            ' The key string becomes one byte per character in ASCII. For example, a 16-character
            ' string gives 16 bytes, which the byte overload zero-pads to the default 32-byte key.
            ' Each non-ASCII character becomes the same replacement byte.
            Dim rijnKey() As Byte = System.Text.Encoding.ASCII.GetBytes(sKEY)
            EncryptData(inStream, outName, rijnKey)
        End Sub

        ''' <summary>
        ''' ファイル暗号化(修正前)
        ''' </summary>
        ''' <param name="inStream">入ったCrypto</param>
        ''' <param name="outName">出力ファイル名</param>
        ''' <param name="rijnKey">RijndaelManagedキー</param>
        ''' <remarks></remarks>
        Public Shared Sub EncryptDataOld(ByRef inStream As MemoryStream, ByVal outName As String, ByVal rijnKey() As Byte)

            Dim rijnIV() As Byte = System.Text.Encoding.ASCII.GetBytes(IV)
            Dim fsCrypt As FileStream = Nothing
            Dim rijnAlg As SymmetricAlgorithm = Nothing
            Dim csEncrypt As CryptoStream = Nothing
            ' The buffer is sized to the whole stream, so the input is read in one Read call from
            ' the stream's current position and encrypted in one Write. A stream longer than
            ' Integer.MaxValue makes CInt throw an OverflowException.
            Dim dataFile() As Byte = New Byte(CInt(inStream.Length) - 1) {}
            Try
                ' OpenOrCreate keeps an existing file's contents, so SetLength(0) is needed to
                ' drop old bytes that would otherwise stay past the end of shorter new ciphertext.
                fsCrypt = New FileStream(outName, FileMode.OpenOrCreate, FileAccess.Write)
                fsCrypt.SetLength(0)
                inStream.Read(dataFile, 0, dataFile.Length)
                rijnAlg = New RijndaelManaged
                ' ResizeKey swaps the local array for one of exactly rijnAlg.Key.Length bytes,
                ' cutting a longer key or zero-padding a shorter one. ReDim Preserve builds a new
                ' array, so the caller's array object keeps its length.
                ResizeKey(rijnKey, rijnAlg.Key.Length)
                ResizeKey(rijnIV, rijnAlg.IV.Length)
                csEncrypt = New CryptoStream(fsCrypt, _
                    rijnAlg.CreateEncryptor(rijnKey, rijnIV), _
                    CryptoStreamMode.Write)
                csEncrypt.Write(dataFile, 0, dataFile.Length)
                ' Closing the CryptoStream writes the final padded block and closes fsCrypt
                ' beneath it. Without this call the file would lack its last block.
                csEncrypt.Close()
                csEncrypt.Clear()
            Catch ex As Exception
                Throw

            Finally
                ' Each cleanup step has its own Try, so a failure in one does not skip the others.
                ' The plaintext copy is zeroed before its reference is dropped.
                Try
                    System.Array.Clear(dataFile, 0, dataFile.Length)
                Catch ex As Exception
                Finally
                    dataFile = Nothing
                End Try
                Try
                    If rijnAlg Is Nothing = False Then
                        rijnAlg.Clear()
                    End If
                Catch ex As Exception
                Finally
                    rijnAlg = Nothing
                End Try
                Try
                    If csEncrypt Is Nothing = False Then
                        ' This Close covers an exception that left the CryptoStream open. On the
                        ' normal path it was already closed above.
                        csEncrypt.Close()
                    End If
                Catch ex As Exception
                Finally
                    csEncrypt = Nothing
                End Try
                Try
                    If fsCrypt Is Nothing = False Then
                        fsCrypt.Close()
                    End If
                Catch ex As Exception
                Finally
                    fsCrypt = Nothing
                End Try
            End Try

        End Sub


        ''' <summary>
        ''' ファイル暗号化
        ''' </summary>
        ''' <param name="inStream">入ったCrypto</param>
        ''' <param name="outName">出力ファイル名</param>
        ''' <param name="rijnKey">RijndaelManagedキー</param>
        ''' <remarks></remarks>
        Public Shared Sub EncryptData(ByRef inStream As MemoryStream, ByVal outName As String, ByVal rijnKey() As Byte)
            ' Unlike EncryptDataOld, this streams the input in 1024-byte chunks from its current
            ' position, so memory use does not grow with input size. FileMode.Create truncates an
            ' existing output file itself.
            Dim rijnIV() As Byte = System.Text.Encoding.ASCII.GetBytes(IV)
            Dim fsCrypt As FileStream = Nothing
            Dim rijnAlg As SymmetricAlgorithm = Nothing
            Dim csEncrypt As CryptoStream = Nothing
            Dim byteCount As Integer
            Dim bData As Byte()
            bData = New Byte(1023) {}
            Try
                rijnAlg = New RijndaelManaged
                ResizeKey(rijnKey, rijnAlg.Key.Length)
                ResizeKey(rijnIV, rijnAlg.IV.Length)
                fsCrypt = New FileStream(outName, FileMode.Create, FileAccess.Write)
                csEncrypt = New CryptoStream(fsCrypt, _
                    rijnAlg.CreateEncryptor(rijnKey, rijnIV), _
                    CryptoStreamMode.Write)

                '1024ずつ読み込み・書き込みを繰り返す
                byteCount = inStream.Read(bData, 0, 1024)
                ' Read returns 0 at end of stream, which ends the loop. An input already at its
                ' end yields a file holding one padding block of 16 bytes.
                While byteCount > 0
                    '読み込むデータがなくなるまで繰り返す
                    csEncrypt.Write(bData, 0, byteCount)
                    byteCount = inStream.Read(bData, 0, 1024)
                End While
                ' Close emits the last padded block and closes fsCrypt along with it.
                csEncrypt.Close()
                csEncrypt.Clear()
                csEncrypt = Nothing
            Catch ex As Exception
                Throw

            Finally
                Try
                    If bData Is Nothing = False Then
                        ' Zeroes the last plaintext chunk left in the buffer before the reference
                        ' is released.
                        System.Array.Clear(bData, 0, 1024)
                    End If
                Catch ex As Exception
                Finally
                    bData = Nothing
                End Try
                Try
                    If rijnAlg Is Nothing = False Then
                        rijnAlg.Clear()
                    End If
                Catch ex As Exception
                Finally
                    rijnAlg = Nothing
                End Try
                Try
                    If fsCrypt Is Nothing = False Then
                        fsCrypt.Close()
                    End If
                Catch ex As Exception
                Finally
                    fsCrypt = Nothing
                End Try
            End Try
        End Sub



        ''' <summary>
        ''' 暗号化されたストリームを返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetEncryptedStream(ByVal outName As String, ByVal rijnKey() As Byte) As Stream
            ' Builds the same encryptor chain as EncryptData but returns the open CryptoStream to
            ' the caller. The caller writes plaintext into it and must close it to flush the final
            ' block and close the file. Any setup exception is swallowed and Nothing is returned.
            Dim rijnIV() As Byte = System.Text.Encoding.ASCII.GetBytes(IV)
            Dim rijnAlg As SymmetricAlgorithm
            Dim fsCrypt As FileStream
            Dim csEncrypt As CryptoStream
            Dim ret As Stream
            Try

                rijnAlg = New RijndaelManaged
                ResizeKey(rijnKey, rijnAlg.Key.Length)
                ResizeKey(rijnIV, rijnAlg.IV.Length)
                fsCrypt = New FileStream(outName, FileMode.Create, FileAccess.Write)
                csEncrypt = New CryptoStream(fsCrypt, _
                    rijnAlg.CreateEncryptor(rijnKey, rijnIV), _
                    CryptoStreamMode.Write)
                ret = csEncrypt
            Catch ex As Exception
                ret = Nothing
            Finally

            End Try
            Return ret
        End Function

        ''' <summary>
        ''' ファイル復号化
        ''' </summary>
        ''' <param name="outStream">復号化するたストリーム</param>
        ''' <param name="inName">入力ファイル名</param>
        ''' <param name="sKEY">RijndaelManagedキー</param>
        ''' <remarks></remarks>
        Public Shared Sub DecryptFile(ByRef outStream As MemoryStream, ByVal inName As String, ByVal sKEY As String)
            ' Uses the same ASCII conversion as the string EncryptData overload, so decrypting
            ' needs the same string that was used to encrypt.
            Dim rijnKey() As Byte = System.Text.Encoding.ASCII.GetBytes(sKEY)

            DecryptFile(outStream, inName, rijnKey)
        End Sub

        ''' <summary>
        ''' ファイル復号化
        ''' </summary>
        ''' <param name="outStream">復号化するたストリーム</param>
        ''' <param name="inName">入力ファイル名</param>
        ''' <param name="rijnKey">RijndaelManagedキー</param>
        ''' <remarks></remarks>
        Public Shared Sub DecryptFile(ByRef outStream As MemoryStream, ByVal inName As String, ByVal rijnKey() As Byte)
            ' The FileStream and the algorithm are created before the Try, so a missing file
            ' throws FileNotFoundException straight to the caller. Decrypted bytes are appended to
            ' outStream at its current position.
            Dim rijnIV() As Byte = System.Text.Encoding.ASCII.GetBytes(IV)
            Dim fsCrypt As FileStream = New FileStream(inName, FileMode.Open, FileAccess.Read)
            Dim rijnAlg As SymmetricAlgorithm = New RijndaelManaged
            Dim csDecrypt As CryptoStream = Nothing
            Try
                'キー適用
                ResizeKey(rijnKey, rijnAlg.Key.Length)
                ResizeKey(rijnIV, rijnAlg.IV.Length)
                csDecrypt = New CryptoStream(fsCrypt, _
                                             rijnAlg.CreateDecryptor(rijnKey, rijnIV), _
                                             CryptoStreamMode.Read)
                Dim bBuf(1023) As Byte
                ' A wrong key or damaged ciphertext typically shows up as a CryptographicException
                ' when the last block is unpadded, and it is rethrown.
                Dim nRead As Integer = csDecrypt.Read(bBuf, 0, bBuf.Length)
                While nRead > 0
                    outStream.Write(bBuf, 0, nRead)
                    nRead = csDecrypt.Read(bBuf, 0, bBuf.Length)
                End While
                csDecrypt.Close()
                csDecrypt.Clear()
                csDecrypt = Nothing
                ' Rewinding lets the caller read the plaintext from the start without seeking
                ' first.
                outStream.Position = 0
            Catch ex As Exception
                Throw
            Finally
                Try
                    If rijnAlg Is Nothing = False Then
                        rijnAlg.Clear()
                    End If
                Catch ex As Exception
                Finally
                    rijnAlg = Nothing
                End Try
                Try
                    If csDecrypt Is Nothing = False Then
                        csDecrypt.Close()
                    End If
                Catch ex As Exception
                Finally
                    csDecrypt = Nothing
                End Try
                Try
                    If fsCrypt Is Nothing = False Then
                        fsCrypt.Close()
                    End If
                Catch ex As Exception
                Finally
                    fsCrypt = Nothing
                End Try
                fsCrypt = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' 暗号を解除された返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDecryptedStream(ByVal inName As String, ByVal rijnKey() As Byte) As Security.Cryptography.CryptoStream
            ' Returns the decrypting CryptoStream open over the file, so the caller reads
            ' plaintext directly, as CXmlUtility.LoadFromFileWithAES does. The caller owns it and
            ' must close it to release the file. A missing file throws before the Try, while later
            ' setup errors return Nothing.
            Dim rijnIV() As Byte = System.Text.Encoding.ASCII.GetBytes(IV)
            Dim fsCrypt As FileStream = New FileStream(inName, FileMode.Open, FileAccess.Read)
            Dim rijnAlg As SymmetricAlgorithm = New RijndaelManaged
            Dim csDecrypt As CryptoStream
            Try
                'キー適用
                ResizeKey(rijnKey, rijnAlg.Key.Length)
                ResizeKey(rijnIV, rijnAlg.IV.Length)
                csDecrypt = New CryptoStream(fsCrypt, _
                                             rijnAlg.CreateDecryptor(rijnKey, rijnIV), _
                                             CryptoStreamMode.Read)

                Return csDecrypt
            Catch ex As Exception
                Return Nothing
            Finally

            End Try
        End Function

        ''' <summary>
        '''  指定された長さに変更する
        ''' </summary>
        ''' <param name="sourceArray">変更対象</param>
        ''' <param name="keySize">新しいサイズ</param>
        Private Shared Sub ResizeKey(ByRef sourceArray() As Byte, ByVal keySize As Integer)
            ' ReDim Preserve keeps the first keySize bytes and fills any new slots with zero. For
            ' example, a 16-byte key with keySize 32 keeps its 16 bytes and gains 16 zeros.
            ' Because sourceArray is ByRef, the caller's variable now points to the new array.
            ReDim Preserve sourceArray(keySize - 1)
        End Sub

    End Class

End Namespace
