' Stand-in for the dog and its library: it simulates one stand-alone dog attached to this machine,
' held in memory and fresh at each start. It has only the members that Form1 calls, in the forms
' that Form1 calls them, and was written from those calls alone. Every call sets LastError: 0 on
' success, else one of the RC_ERR codes below.
Public Class GrandDogClass

    Public Const RC_ERR_INVALID_HANDLE As Integer = &HE001
    Public Const RC_ERR_INVALID_PARAMETER As Integer = &HE002
    Public Const RC_ERR_DOG_NOT_FOUND As Integer = &HE003
    Public Const RC_ERR_WRONG_PASSWORD As Integer = &HE004
    Public Const RC_ERR_PASSWORD_LOCKED As Integer = &HE005
    Public Const RC_ERR_PASSWORD_NOT_VERIFIED As Integer = &HE006
    Public Const RC_ERR_BUFFER_TOO_SMALL As Integer = &HE007
    Public Const RC_ERR_DIRECTORY_EXISTS As Integer = &HE008
    Public Const RC_ERR_DIRECTORY_NOT_FOUND As Integer = &HE009
    Public Const RC_ERR_DIRECTORY_NOT_EMPTY As Integer = &HE00A
    Public Const RC_ERR_FILE_EXISTS As Integer = &HE00B
    Public Const RC_ERR_FILE_NOT_FOUND As Integer = &HE00C
    Public Const RC_ERR_OUT_OF_RANGE As Integer = &HE00D
    Public Const RC_ERR_WRONG_FILE_TYPE As Integer = &HE00E
    Public Const RC_ERR_UPGRADE_REFUSED As Integer = &HE00F

    'factory state: serial number, product name and password are the texts Form1 shows at start
    Private Const FactorySerialNumber As Integer = 10000
    Private Const FactoryProductName As String = "GrandDog"
    Private Const FactoryPassword As String = "12345678"
    Private Const DogNumber As Integer = 1
    Private Const DogModel As String = "Stand-in"
    Private Const DogTypeStandAlone As Integer = 1
    Private Const ProductCurrentNo As Integer = 0
    Private Const VerifyTries As Byte = 15

    'open dog flags
    Private Const OpenFirstInLocal As Integer = 1
    Private Const OpenNextInLocal As Integer = 2
    Private Const OpenInLan As Integer = 3
    Private Const OpenLocalFirst As Integer = 4
    Private Const OpenLanFirst As Integer = 5

    'password types
    Private Const PasswordUser As Byte = 1
    Private Const PasswordDeveloper As Byte = 2

    'key types, and the length of either key
    Private Const KeyAes As Byte = 1
    Private Const KeySign As Byte = 2
    Private Const KeyLength As Integer = 16

    'file types
    Private Const FileData As Byte = 1
    Private Const FileLicense As Byte = 2
    Private Const FileAlgorithm As Byte = 3

    'a file in the dog: its type and the bytes written to it
    Private Class DogFile
        Public FileType As Byte
        Public Data(-1) As Byte
    End Class

    Private errorCode As Integer
    Private nextHandle As Integer = 1
    'the open handles, each with the password types verified on it
    Private ReadOnly openHandles As New Dictionary(Of Integer, HashSet(Of Byte))
    'indexed by password type
    Private ReadOnly passwords() As String = {Nothing, FactoryPassword, FactoryPassword}
    Private ReadOnly triesLeft() As Byte = {0, VerifyTries, VerifyTries}
    Private ReadOnly aesKey(KeyLength - 1) As Byte
    Private ReadOnly signKey(KeyLength - 1) As Byte
    'the directories by ID, each with its files by ID
    Private ReadOnly directories As New Dictionary(Of Integer, Dictionary(Of Integer, DogFile))

    Public ReadOnly Property LastError() As Integer
        Get
            Return errorCode
        End Get
    End Property

    Public Sub OpenDog(ByVal flag As Integer, ByVal serialNumber As Integer, ByVal productName As String, ByRef handle As Integer)
        Select Case flag
            Case OpenFirstInLocal, OpenLocalFirst, OpenLanFirst
                'the one local dog answers only to its own serial number and product name
                If serialNumber <> FactorySerialNumber OrElse productName <> FactoryProductName Then
                    Report(RC_ERR_DOG_NOT_FOUND)
                    Return
                End If
                handle = nextHandle
                nextHandle += 1
                openHandles.Add(handle, New HashSet(Of Byte))
                Report(0)
            Case OpenNextInLocal, OpenInLan
                'no second local dog is attached, and no dog server is reachable from here
                Report(RC_ERR_DOG_NOT_FOUND)
            Case Else
                Report(RC_ERR_INVALID_PARAMETER)
        End Select
    End Sub

    Public Sub CloseDog(ByVal handle As Integer)
        If IsOpen(handle) Then openHandles.Remove(handle)
    End Sub

    Public Sub CheckDog(ByVal handle As Integer)
        IsOpen(handle)
    End Sub

    Public Sub GetDogInfo(ByVal handle As Integer, ByRef number As Integer, ByRef dogType As Integer, ByRef model As String)
        If Not IsOpen(handle) Then Return
        number = DogNumber
        dogType = DogTypeStandAlone
        model = DogModel
    End Sub

    Public Sub GetProductCurrentNo(ByVal handle As Integer, ByRef productNo As Integer)
        If IsOpen(handle) Then productNo = ProductCurrentNo
    End Sub

    Public Sub VerifyPassword(ByVal handle As Integer, ByVal passwordType As Byte, ByVal password As String, ByRef remainCount As Byte)
        If Not IsOpen(handle) OrElse Not IsPasswordType(passwordType) Then Return
        If triesLeft(passwordType) = 0 Then
            remainCount = 0
            Report(RC_ERR_PASSWORD_LOCKED)
        ElseIf password = passwords(passwordType) Then
            triesLeft(passwordType) = VerifyTries
            remainCount = VerifyTries
            openHandles(handle).Add(passwordType)
            Report(0)
        Else
            triesLeft(passwordType) -= CByte(1)
            remainCount = triesLeft(passwordType)
            Report(RC_ERR_WRONG_PASSWORD)
        End If
    End Sub

    Public Sub ChangePassword(ByVal handle As Integer, ByVal passwordType As Byte, ByVal password As String)
        If Not IsOpen(handle) OrElse Not IsPasswordType(passwordType) Then Return
        If openHandles(handle).Contains(passwordType) Then
            passwords(passwordType) = password
            Report(0)
        Else
            Report(RC_ERR_PASSWORD_NOT_VERIFIED)
        End If
    End Sub

    Public Sub SetKey(ByVal handle As Integer, ByVal keyType As Byte, ByVal key() As Byte, ByVal length As Integer)
        If Not IsOpen(handle) Then Return
        If (keyType <> KeyAes AndAlso keyType <> KeySign) OrElse length <> KeyLength OrElse key.Length < KeyLength Then
            Report(RC_ERR_INVALID_PARAMETER)
        Else
            Array.Copy(key, If(keyType = KeyAes, aesKey, signKey), KeyLength)
        End If
    End Sub

    Public Sub EncryptData(ByVal handle As Integer, ByVal source() As Byte, ByRef sourceLength As Integer, ByVal dest() As Byte, ByRef destLength As Integer)
        Transform(handle, True, source, sourceLength, dest, destLength)
    End Sub

    Public Sub DecryptData(ByVal handle As Integer, ByVal source() As Byte, ByRef sourceLength As Integer, ByVal dest() As Byte, ByRef destLength As Integer)
        Transform(handle, False, source, sourceLength, dest, destLength)
    End Sub

    Public Sub SignData(ByVal handle As Integer, ByVal source() As Byte, ByRef sourceLength As Integer, ByVal sign() As Byte, ByRef signLength As Integer)
        Dim mac() As Byte = Hmac(handle, source, sourceLength)
        If mac IsNot Nothing Then GiveBack(mac, sign, signLength)
    End Sub

    Public Sub ConvertData(ByVal handle As Integer, ByVal data() As Byte, ByRef length As Integer, ByRef result As Integer)
        Dim mac() As Byte = Hmac(handle, data, length)
        If mac IsNot Nothing Then result = BitConverter.ToInt32(mac, 0)
    End Sub

    Public Sub GetRandom(ByVal handle As Integer, ByVal data() As Byte, ByRef length As Integer)
        If Not IsOpen(handle) OrElse Not Fits(length, data) Then Return
        Using generator As RandomNumberGenerator = RandomNumberGenerator.Create()
            generator.GetBytes(data, 0, length)
        End Using
    End Sub

    Public Sub CreateDir(ByVal handle As Integer, ByVal dirID As Integer, ByVal attribute As Integer)
        If Not IsOpen(handle) Then Return
        If directories.ContainsKey(dirID) Then
            Report(RC_ERR_DIRECTORY_EXISTS)
        Else
            directories.Add(dirID, New Dictionary(Of Integer, DogFile))
        End If
    End Sub

    Public Sub DeleteDir(ByVal handle As Integer, ByVal dirID As Integer)
        Dim files As Dictionary(Of Integer, DogFile) = FindDir(handle, dirID)
        If files Is Nothing Then Return
        If files.Count > 0 Then
            Report(RC_ERR_DIRECTORY_NOT_EMPTY)
        Else
            directories.Remove(dirID)
        End If
    End Sub

    Public Sub DefragFileSystem(ByVal handle As Integer, ByVal dirID As Integer)
        'the directory only has to be there: memory has nothing to compact
        FindDir(handle, dirID)
    End Sub

    Public Sub CreateFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal fileType As Byte, ByVal attribute As Short)
        If Not IsOpen(handle) Then Return
        If fileType <> FileData Then
            'licence and algorithm files reach a dog only in a supplier's upgrade file, which Upgrade refuses
            Report(RC_ERR_INVALID_PARAMETER)
            Return
        End If
        Dim files As Dictionary(Of Integer, DogFile) = FindDir(handle, dirID)
        If files Is Nothing Then Return
        If files.ContainsKey(fileID) Then
            Report(RC_ERR_FILE_EXISTS)
        Else
            files.Add(fileID, New DogFile With {.FileType = fileType})
        End If
    End Sub

    Public Sub WriteFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal offset As Integer, ByVal length As Integer, ByVal data() As Byte)
        Dim file As DogFile = FindFile(handle, dirID, fileID, FileData)
        If file Is Nothing OrElse Not Fits(length, data) Then Return
        If offset < 0 Then
            Report(RC_ERR_OUT_OF_RANGE)
            Return
        End If
        If file.Data.Length < offset + length Then ReDim Preserve file.Data(offset + length - 1)
        Array.Copy(data, 0, file.Data, offset, length)
    End Sub

    Public Sub ReadFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal offset As Integer, ByVal length As Integer, ByVal data() As Byte)
        Dim file As DogFile = FindFile(handle, dirID, fileID, FileData)
        If file Is Nothing OrElse Not Fits(length, data) Then Return
        If offset < 0 OrElse offset + length > file.Data.Length Then
            Report(RC_ERR_OUT_OF_RANGE)
        Else
            Array.Copy(file.Data, offset, data, 0, length)
        End If
    End Sub

    Public Sub DeleteFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer)
        If FindFile(handle, dirID, fileID, FileData) IsNot Nothing Then directories(dirID).Remove(fileID)
    End Sub

    'The stand-in never holds a licence or an algorithm file (see CreateFile), so the three calls
    'below never get past their checks.
    Public Sub VisitLicenseFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal flag As Integer)
        FindFile(handle, dirID, fileID, FileLicense)
    End Sub

    Public Sub GetLicenseInfo(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByRef limitFlag As Integer, ByRef leftCount As Integer, ByRef usedMinutes As Integer, _
                              ByRef startYear As Integer, ByRef startMonth As Integer, ByRef startDay As Integer, ByRef startHour As Integer, ByRef startMinute As Integer, ByRef startSecond As Integer, _
                              ByRef endYear As Integer, ByRef endMonth As Integer, ByRef endDay As Integer, ByRef endHour As Integer, ByRef endMinute As Integer, ByRef endSecond As Integer)
        FindFile(handle, dirID, fileID, FileLicense)
    End Sub

    Public Sub ExecuteFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal input() As Byte, ByVal inputLength As Integer, ByVal output() As Byte, ByRef outputLength As Integer)
        FindFile(handle, dirID, fileID, FileAlgorithm)
    End Sub

    Public Sub GetUpgradeRequestString(ByVal handle As Integer, ByVal request() As Byte, ByRef length As Integer)
        If Not IsOpen(handle) Then Return
        GiveBack(Encoding.ASCII.GetBytes(String.Format("Serial number {0}, dog number {1}, product current number {2}", FactorySerialNumber, DogNumber, ProductCurrentNo)), request, length)
    End Sub

    Public Sub Upgrade(ByVal handle As Integer, ByVal path As String)
        If Not IsOpen(handle) Then Return
        'the stand-in cannot verify a supplier's upgrade file, so it refuses every one
        Report(If(File.Exists(path), RC_ERR_UPGRADE_REFUSED, RC_ERR_FILE_NOT_FOUND))
    End Sub

    'AES-128 in ECB mode, no padding, with the AES key, from source into dest
    Private Sub Transform(ByVal handle As Integer, ByVal encrypt As Boolean, ByVal source() As Byte, ByRef sourceLength As Integer, ByVal dest() As Byte, ByRef destLength As Integer)
        If Not IsOpen(handle) OrElse Not Fits(sourceLength, source) Then Return
        If sourceLength Mod 16 <> 0 Then
            Report(RC_ERR_INVALID_PARAMETER)
            Return
        End If
        Using cipher As Aes = Aes.Create()
            cipher.Mode = CipherMode.ECB
            cipher.Padding = PaddingMode.None
            cipher.Key = aesKey
            Using transformer As ICryptoTransform = If(encrypt, cipher.CreateEncryptor(), cipher.CreateDecryptor())
                GiveBack(transformer.TransformFinalBlock(source, 0, sourceLength), dest, destLength)
            End Using
        End Using
    End Sub

    'the HMAC-MD5 of the first length bytes of data, keyed with the sign key; Nothing where the call fails
    Private Function Hmac(ByVal handle As Integer, ByVal data() As Byte, ByVal length As Integer) As Byte()
        If Not IsOpen(handle) OrElse Not Fits(length, data) Then Return Nothing
        Using mac As New HMACMD5(signKey)
            Return mac.ComputeHash(data, 0, length)
        End Using
    End Function

    'the directory's files, or Nothing where the call fails
    Private Function FindDir(ByVal handle As Integer, ByVal dirID As Integer) As Dictionary(Of Integer, DogFile)
        Dim files As Dictionary(Of Integer, DogFile) = Nothing
        If IsOpen(handle) AndAlso Not directories.TryGetValue(dirID, files) Then Report(RC_ERR_DIRECTORY_NOT_FOUND)
        Return files
    End Function

    'the file, or Nothing where the call fails: no open handle, no such file, or not of that type
    Private Function FindFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal fileType As Byte) As DogFile
        Dim files As Dictionary(Of Integer, DogFile) = Nothing
        Dim file As DogFile = Nothing
        If Not IsOpen(handle) Then Return Nothing
        If Not directories.TryGetValue(dirID, files) OrElse Not files.TryGetValue(fileID, file) Then
            Report(RC_ERR_FILE_NOT_FOUND)
        ElseIf file.FileType <> fileType Then
            Report(RC_ERR_WRONG_FILE_TYPE)
            file = Nothing
        End If
        Return file
    End Function

    'checks that length is no more than the caller's buffer holds
    Private Function Fits(ByVal length As Integer, ByVal buffer() As Byte) As Boolean
        Return Report(If(length >= 0 AndAlso length <= buffer.Length, 0, RC_ERR_INVALID_PARAMETER))
    End Function

    'copies bytes into the caller's buffer and sets length to their count, where the buffer holds them
    Private Sub GiveBack(ByVal bytes() As Byte, ByVal buffer() As Byte, ByRef length As Integer)
        If buffer.Length < bytes.Length Then
            Report(RC_ERR_BUFFER_TOO_SMALL)
        Else
            bytes.CopyTo(buffer, 0)
            length = bytes.Length
        End If
    End Sub

    'sets LastError, and tells whether it is success
    Private Function Report(ByVal code As Integer) As Boolean
        errorCode = code
        Return code = 0
    End Function

    Private Function IsOpen(ByVal handle As Integer) As Boolean
        Return Report(If(openHandles.ContainsKey(handle), 0, RC_ERR_INVALID_HANDLE))
    End Function

    Private Function IsPasswordType(ByVal passwordType As Byte) As Boolean
        Return Report(If(passwordType = PasswordUser OrElse passwordType = PasswordDeveloper, 0, RC_ERR_INVALID_PARAMETER))
    End Function

End Class
