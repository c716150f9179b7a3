''' <summary>
''' 操作パネル自動保護設定情報クラス
''' </summary>
Namespace AppOption.AutoProtect
''' <summary>
''' Holds the auto-protect settings kept in the registry: an on/off flag, a timeout in minutes and
''' an MD5 hash of the unlock password.
''' </summary>
Public Class CProtectSetting

    ''' <summary>
    ''' Read from the root key: the value 2 marks a first run, and the constructor then rewrites it
    ''' as 1.
    ''' </summary>
    Dim myInitialKey As String = "Install"  'レジストリValue名(Install画面使用フラグ)
    Dim myProtectKey As String = "protect"  'レジストリ操作用Subkey
    ''' <summary>
    ''' Timeout choices in minutes; the default index 2 selects 30.
    ''' </summary>
    Dim lstTimeout As Integer() = {1, 10, 30, 60, 120, 180, 240, 300}
    Dim intDefaultTimeoutIndex As Integer = 2
    Dim blnIsNew As Boolean = False
    Dim blnProtectOn As Boolean
    ''' <summary>
    ''' Last plain text given to Password; Save never writes it.
    ''' </summary>
    Dim strPassword As String
    Dim intTimeoutMinutes As Integer
    ''' <summary>
    ''' The 16-byte MD5 digest; Nothing means no password is set, and Save then deletes the registry
    ''' value.
    ''' </summary>
    Dim hashPassword As Byte()

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()

        Dim strIniValue As String
        Dim oReg As DeviceManager.Utility.CRegistry

        oReg = New DeviceManager.Utility.CRegistry("")
        strIniValue = Convert.ToString(oReg.GetValue(myInitialKey))
        ' On a first run the protect subkey is deleted and recreated empty, so protection stays
        ' off, the timeout is 0 and there is no password until Save runs.
        If strIniValue.Equals("2") Then
            blnIsNew = True
            oReg.SetValue(myInitialKey, "1")
            oReg.DeleteSubKey(myProtectKey)
            oReg.CreateSubKey(myProtectKey)
        Else
            Dim strPassword As String
            oReg = New DeviceManager.Utility.CRegistry(myProtectKey)
            ' When GetValue yields Nothing, Convert gives False and 0.
            blnProtectOn = Convert.ToBoolean(oReg.GetValue("protect"))
            intTimeoutMinutes = Convert.ToInt32(oReg.GetValue("timeout"))
            strPassword = Convert.ToString(oReg.GetValue("password"))
            ' A missing or blank value leaves hashPassword as Nothing, meaning no password is set.
            If Not strPassword Is Nothing AndAlso strPassword.Trim.Length <> 0 Then
                hashPassword = CType(oReg.GetValue("password"), Byte())
            End If
        End If

    End Sub

    ''' <summary>
    ''' レジストリに保存
    ''' </summary>
    Public Sub Save()

        Dim oReg As DeviceManager.Utility.CRegistry

        ' Writes only into the protect subkey; the Install flag keeps whatever the constructor
        ' left there.
        oReg = New DeviceManager.Utility.CRegistry(myProtectKey)
        oReg.SetValue("protect", blnProtectOn)
        If hashPassword Is Nothing Then
            oReg.DeleteValue("password")
        Else
            oReg.SetValue("password", hashPassword)
        End If
        oReg.SetValue("timeout", intTimeoutMinutes)

    End Sub

    ''' <summary>
    ''' Hashes the input the same way as the Password setter and compares the digests byte by byte;
    ''' while no hash is stored, every input returns False.
    ''' </summary>
    Public Function checkPassword(ByVal inputPassword As String) As Boolean

        Dim hashInput As Byte()
        Dim hashRegist As Byte()
        Dim lngIdx As Integer

        hashInput = getHashByte(inputPassword)
        hashRegist = hashPassword
        ' Checking the lengths first keeps the loop from reading past the end of hashInput.
        If hashRegist Is Nothing OrElse hashRegist.Length <> hashInput.Length Then
            checkPassword = False
            Exit Function
        End If
        Try
            For lngIdx = 0 To hashRegist.Length - 1
                If hashRegist(lngIdx) <> hashInput(lngIdx) Then
                    checkPassword = False
                    Exit Function
                End If
            Next
        Catch e As Exception
            checkPassword = False
            Exit Function
        End Try
        checkPassword = True

    End Function

    ''' <summary>
    ''' 文字列のMD5ハッシュ値を取得(日本語対応)
    ''' </summary>
    ''' <param name="strDist">文字列</param>
    ''' <returns>ハッシュ値</returns>
    Private Function getHashByte(ByVal strDist As String) As Byte()

        Dim oMd5 As System.Security.Cryptography.MD5CryptoServiceProvider
        Dim oEnc As System.Text.Encoding
        Dim byDigest As Byte()

        ' Text is encoded as UTF-8 before hashing, so Japanese input gives stable bytes; any
        ' string yields a 16-byte digest.
        oMd5 = New System.Security.Cryptography.MD5CryptoServiceProvider
        oEnc = System.Text.Encoding.UTF8
        byDigest = oMd5.ComputeHash(oEnc.GetBytes(strDist))
        getHashByte = byDigest

    End Function

    ''' <summary>
    ''' 画面保護機能利用フラグ
    ''' </summary>
    Public Property UseProtect() As Boolean
        Get
            Return blnProtectOn
        End Get
        Set(ByVal Value As Boolean)
            blnProtectOn = Value
        End Set
    End Property

    ''' <summary>
    ''' 保護解除パスワード（平文）
    ''' </summary>
    Public Property Password() As String
        Get
            ' Returns the hash as uppercase hex rather than the plain text: 32 characters for a
            ' 16-byte digest, or an empty string when unset.
            If hashPassword Is Nothing Then
                Return ""
            End If
            Return hexDump(hashPassword)
        End Get
        Set(ByVal Value As String)
            ' Any string, even an empty one, stores a hash, so assigning "" does not clear the
            ' password.
            strPassword = Value
            hashPassword = getHashByte(strPassword)
        End Set
    End Property

    ''' <summary>
    ''' バイト配列を16進文字列に変換
    ''' </summary>
    ''' <param name="target">変換元データ</param>
    ''' <returns>16進文字列</returns>
    Private Function hexDump(ByVal target As Byte()) As String

        Dim strHex As String = ""
        Dim byteVal As System.Byte

        For Each byteVal In target
            ' X2 pads each byte to two uppercase hex digits, e.g. 10 becomes 0A.
            strHex &= byteVal.ToString("X2")
        Next

        Return strHex

    End Function

    ''' <summary>
    ''' 画面保護機能タイムアウト(分)
    ''' </summary>
    Public Property TimeoutMinutes() As Integer
        Get
            Return intTimeoutMinutes
        End Get
        Set(ByVal Value As Integer)
            ' Not checked against TimeoutList; any integer is stored as it is.
            intTimeoutMinutes = Value
        End Set
    End Property

    ''' <summary>
    ''' Install対象(DeviceManager初回実行)か否か
    ''' </summary>
    Public ReadOnly Property IsNew() As Boolean
        Get
            Return blnIsNew
        End Get
    End Property

    ''' <summary>
    ''' タイムアウトリスト(タイムアウト設定候補)
    ''' </summary>
    Public ReadOnly Property TimeoutList() As Integer()
        Get
            Return lstTimeout
        End Get
    End Property

    ''' <summary>
    ''' タイムアウト初期設定インデックス
    ''' </summary>
    Public ReadOnly Property DefaultTimeoutIndex() As Integer
        Get
            Return intDefaultTimeoutIndex
        End Get
    End Property

    ''' <summary>
    ''' タイムアウトの時間表記（引数なし）
    ''' </summary>
    ''' <returns>時間表記</returns>
    Public Function GetTimeoutExpression() As String
        Return CProtectSetting.ConvertTimeoutExpression(TimeoutMinutes)
    End Function

    ''' <summary>
    ''' タイムアウトの時間表記（引数あり）
    ''' </summary>
    ''' <param name="_minutes">時間数(分)</param>
    ''' <returns>時間表記</returns>
    Public Shared Function ConvertTimeoutExpression(ByVal _minutes As Integer) As String

        Dim intHour As Integer

        ' Below 60 the text shows minutes, singular only for 1; 0 and negative values also land
        ' here. From 60 up it shows whole hours by integer division, so 90 shows as 1 hour and 150
        ' as 2 hours.
        If _minutes < 60 Then
            If _minutes = 1 Then
                Return String.Format(My.Resources.COMMON_LABEL_MINUTEAFTER, _minutes)
            Else
                Return String.Format(My.Resources.COMMON_LABEL_MINUTESAFTER, _minutes)
            End If
        Else
            intHour = _minutes \ 60
            If intHour = 1 Then
                Return String.Format(My.Resources.COMMON_LABEL_HOURAFTER, intHour)
            Else
                Return String.Format(My.Resources.COMMON_LABEL_HOURSAFTER, intHour)
            End If
        End If

    End Function

End Class
End Namespace
