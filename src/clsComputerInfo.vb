Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

Public Class clsComputerInfo
    ''' <summary>
    ''' Key and IV text for both RJ256 methods. Their ASCII bytes are passed in directly, so each
    ''' must give 32 bytes to match the 256-bit key and block sizes. Values written by EncryptRJ256
    ''' can only be read back while both stay the same.
    ''' </summary>
    Dim sKy As String = "KEY_PLACEHOLDER_0123456789ABCDEF"
    Dim sIV As String = "IV_PLACEHOLDER__0123456789ABCDEF"

    ''' <summary>
    ''' Builds a machine fingerprint from the processor ID, the C: volume serial and the first
    ''' IP-enabled MAC, joined in that order. It hashes them with MD5 and stores the 32 hex digits
    ''' in hwid in upper case. Errors raised by the WMI helpers are not caught here.
    ''' </summary>
    Public Sub Get_Hardware_ID()
        Dim pr As String = GetProcessorId()
        Dim bo As String = GetVolumeSerial("C")
        Dim ma As String = GetMACAddress()
        Dim md5 As String = getMD5Hash(pr + bo + ma)
        hwid = UCase(md5)
    End Sub

    Friend Function GetProcessorId() As String
        Dim sId As String = String.Empty
        Dim query As Management.SelectQuery = Nothing
        'A select query is used to query for particular information
        'All fields will be selected if no parameters are passed into the constructor
        'The equivalent to the query below is:
        'Select * From Win32_processor

        query = New Management.SelectQuery("Win32_processor")
        Dim search1 As New Management.ManagementObjectSearcher(query)
        Dim info1 As Management.ManagementObject

        ' Each row overwrites sId, so the last processor's ID is returned. If no rows come back,
        ' the result is an empty string.
        For Each info1 In search1.Get()
            sId = info1("processorId").ToString()
        Next

        Return sId
    End Function

    Friend Function GetMACAddress() As String
        'working OK
        Dim mc As New System.Management.ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As System.Management.ManagementObjectCollection = mc.GetInstances()
        Dim MACAddress As String = String.Empty
        For Each mo As System.Management.ManagementObject In moc
            ' Only the first adapter with IPEnabled true sets the address, and later adapters are
            ' skipped once it is filled. If no adapter is enabled, the result stays empty.
            If MACAddress.Equals(String.Empty) Then
                If CBool(mo("IPEnabled")) Then MACAddress = mo("MacAddress").ToString()
                mo.Dispose()
            End If
            ' Strips separators, e.g. 00:1A:2B:3C:4D:5E becomes 001A2B3C4D5E.
            MACAddress = MACAddress.Replace(":", String.Empty)

        Next

        Return MACAddress
    End Function


    Friend Function GetVolumeSerial(Optional ByVal strDriveLetter As String = "C") As String
        'working OK
        Dim disk As New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", strDriveLetter))
        ' Get loads the instance keyed as deviceid="C:", which fills its properties before the
        ' serial is read.
        disk.Get()
        Return disk("VolumeSerialNumber").ToString()

    End Function


    Friend Function GetMotherBoardID() As String
        'working OK

        Dim sMbId As String = String.Empty
        Dim query As Management.SelectQuery = Nothing

        query = New Management.SelectQuery("Win32_BaseBoard")
        Dim search As New Management.ManagementObjectSearcher(query)
        Dim info As Management.ManagementObject
        ' As in GetProcessorId, the last board's serial is kept.
        For Each info In search.Get()
            sMbId = info("SerialNumber").ToString()

        Next

        Return sMbId
    End Function
#Region "مولد اكواد عشوائيه"
    Friend Function get_rundom() As String
        Dim s As String = Nothing
        Dim provbyte As New System.Security.Cryptography.RNGCryptoServiceProvider()
        ' Bounds 0 to 16 hold 17 random bytes, giving 34 uppercase hex characters.
        Dim r(16) As Byte
        provbyte.GetBytes(r)
        For Each i As Byte In r
            s = s + i.ToString("X2")
        Next
        Return s
    End Function
#End Region
#Region "تشفير هو خط واحد لاتجعل له تعريف"
    ''' <summary>
    ''' The input is read as ASCII, so every non-ASCII character maps to the same byte. The hash
    ''' comes back as 32 lowercase hex digits.
    ''' </summary>
    Friend Function getMD5Hash(ByVal strToHash As String) As String
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte = System.Text.Encoding.ASCII.GetBytes(strToHash)
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""
        For Each b As Byte In bytesToHash
            strResult += b.ToString("x2")
        Next
        Return strResult
    End Function
    Public Function DecryptRJ256(ByVal prm_text_to_decrypt As String) As String

        Dim sEncryptedString As String = prm_text_to_decrypt

        Dim myRijndael As New System.Security.Cryptography.RijndaelManaged()
        ' Zero padding stores no length, so trailing zero bytes are not removed on decryption.
        myRijndael.Padding = PaddingMode.Zeros
        myRijndael.Mode = CipherMode.CBC
        myRijndael.KeySize = 256
        myRijndael.BlockSize = 256
        Dim key() As Byte
        Dim IV() As Byte

        key = System.Text.Encoding.ASCII.GetBytes(sKy)
        IV = System.Text.Encoding.ASCII.GetBytes(sIV)

        Dim decryptor As ICryptoTransform = myRijndael.CreateDecryptor(key, IV)
        Dim sEncrypted As Byte() = Convert.FromBase64String(sEncryptedString)
        ' The buffer is one byte longer than the ciphertext, and positions the read does not fill
        ' stay zero. Those zeros, plus any padding, end up as NUL characters at the end of the
        ' returned string.
        Dim fromEncrypt(sEncrypted.Length) As Byte

        '  Create the streams used for decryption.          
        Dim msDecrypt As New IO.MemoryStream(sEncrypted)
        Dim csDecrypt As New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)

        'Read the decrypted bytes from the decrypting stream  and place them in a string.
        csDecrypt.Read(fromEncrypt, 0, fromEncrypt.Length)

        Return System.Text.Encoding.ASCII.GetString(fromEncrypt)

    End Function

    ''' <summary>
    ''' Encrypts the ASCII bytes of the text and returns Base64. DecryptRJ256 with the same sKy and
    ''' sIV returns the text followed by NULs.
    ''' </summary>
    Public Function EncryptRJ256(ByVal prm_text_to_encrypt As String) As String

        Dim sToEncrypt As String

        sToEncrypt = prm_text_to_encrypt

        Dim myRijndael As New RijndaelManaged()
        myRijndael.Padding = PaddingMode.Zeros
        myRijndael.Mode = CipherMode.CBC
        myRijndael.KeySize = 256
        myRijndael.BlockSize = 256

        Dim encrypted As Byte()
        Dim toEncrypt() As Byte
        Dim key() As Byte
        Dim IV() As Byte

        key = System.Text.Encoding.ASCII.GetBytes(sKy)
        IV = System.Text.Encoding.ASCII.GetBytes(sIV)

        Dim encryptor As ICryptoTransform = myRijndael.CreateEncryptor(key, IV)

        ' Create the streams used for encryption.
        Dim msEncrypt As New IO.MemoryStream()
        Dim csEncrypt As New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)

        'convert data to byte array.
        toEncrypt = System.Text.Encoding.ASCII.GetBytes(sToEncrypt)

        'Write all data to the crypto stream and flush it.
        csEncrypt.Write(toEncrypt, 0, toEncrypt.Length)
        ' Pads the last block with zeros before ToArray is read. For example, a 5-character input
        ' becomes one 32-byte block, which is 44 Base64 characters.
        csEncrypt.FlushFinalBlock()

        'Get encrypted array of bytes.
        Return Convert.ToBase64String(msEncrypt.ToArray())

    End Function
#End Region


End Class
