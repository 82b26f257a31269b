' Stand-in for the dog and its library: it simulates one stand-alone dog attached to this machine,
' held in memory and fresh at each start. It has only the members that Form1 calls, in the forms
' that Form1 calls them, and was written from those calls alone. Every call sets LastError: 0 on
' success, else one of the RC_ERR codes below.
Public Class GrandDogClass

    Public Const RC_ERR_NOT_SUPPORTED As Integer = &HE000
    Public Const RC_ERR_INVALID_HANDLE As Integer = &HE001
    Public Const RC_ERR_INVALID_PARAMETER As Integer = &HE002
    Public Const RC_ERR_DOG_NOT_FOUND As Integer = &HE003
    Public Const RC_ERR_WRONG_PASSWORD As Integer = &HE004
    Public Const RC_ERR_PASSWORD_LOCKED As Integer = &HE005
    Public Const RC_ERR_PASSWORD_NOT_VERIFIED As Integer = &HE006

    'factory state: serial number, product name and password are the texts Form1 shows at start
    Private Const FactorySerialNumber As Integer = 10000
    Private Const FactoryProductName As String = "GrandDog"
    Private Const FactoryPassword As String = "12345678"
    Private Const DogNumber As Integer = 1
    Private Const DogModel As String = "Stand-in"
    Private Const DogTypeStandAlone As Integer = 1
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

    Private errorCode As Integer
    Private nextHandle As Integer = 1
    'the open handles, each with the password types verified on it
    Private ReadOnly openHandles As New Dictionary(Of Integer, HashSet(Of Byte))
    'indexed by password type
    Private ReadOnly passwords() As String = {Nothing, FactoryPassword, FactoryPassword}
    Private ReadOnly triesLeft() As Byte = {0, VerifyTries, VerifyTries}
    Private productCurrentNo As Integer = 0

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
        If IsOpen(handle) Then productNo = productCurrentNo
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
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub EncryptData(ByVal handle As Integer, ByVal source() As Byte, ByRef sourceLength As Integer, ByVal dest() As Byte, ByRef destLength As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub DecryptData(ByVal handle As Integer, ByVal source() As Byte, ByRef sourceLength As Integer, ByVal dest() As Byte, ByRef destLength As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub SignData(ByVal handle As Integer, ByVal source() As Byte, ByRef sourceLength As Integer, ByVal sign() As Byte, ByRef signLength As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub ConvertData(ByVal handle As Integer, ByVal data() As Byte, ByRef length As Integer, ByRef result As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub GetRandom(ByVal handle As Integer, ByVal data() As Byte, ByRef length As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub CreateDir(ByVal handle As Integer, ByVal dirID As Integer, ByVal attribute As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub DeleteDir(ByVal handle As Integer, ByVal dirID As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub DefragFileSystem(ByVal handle As Integer, ByVal dirID As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub CreateFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal fileType As Byte, ByVal attribute As Short)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub WriteFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal offset As Integer, ByVal length As Integer, ByVal data() As Byte)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub ReadFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal offset As Integer, ByVal length As Integer, ByVal data() As Byte)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub DeleteFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub VisitLicenseFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal flag As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub GetLicenseInfo(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByRef limitFlag As Integer, ByRef leftCount As Integer, ByRef usedMinutes As Integer, _
                              ByRef startYear As Integer, ByRef startMonth As Integer, ByRef startDay As Integer, ByRef startHour As Integer, ByRef startMinute As Integer, ByRef startSecond As Integer, _
                              ByRef endYear As Integer, ByRef endMonth As Integer, ByRef endDay As Integer, ByRef endHour As Integer, ByRef endMinute As Integer, ByRef endSecond As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub ExecuteFile(ByVal handle As Integer, ByVal dirID As Integer, ByVal fileID As Integer, ByVal input() As Byte, ByVal inputLength As Integer, ByVal output() As Byte, ByRef outputLength As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub GetUpgradeRequestString(ByVal handle As Integer, ByVal request() As Byte, ByRef length As Integer)
        Report(RC_ERR_NOT_SUPPORTED)
    End Sub

    Public Sub Upgrade(ByVal handle As Integer, ByVal path As String)
        Report(RC_ERR_NOT_SUPPORTED)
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
