''' <summary>
''' Drives Form1's directory, file, licence, algorithm and upgrade buttons. The constructor opens
''' the dog. CreateDirAndFile makes the directory and data file that several tests need, using the
''' IDs the boxes hold at start. The checks cover a missing directory, duplicate IDs, a non-empty
''' directory, a wrong file type and an upgrade file that is missing or refused.
''' </summary>
Public Class FileAndUpgradeTests
    Inherits WindowTests

    Public Sub New()
        OpenDog()
    End Sub

    ''' <summary>
    ''' The directory must come first, since CreateFile reports RC_ERR_DIRECTORY_NOT_FOUND without
    ''' it.
    ''' </summary>
    Private Sub CreateDirAndFile()
        Assert.Equal("Create Directory succeeded!", Click("CreateDirButton"))
        Assert.Equal("Create File succeeded!", Click("CreateFileButton"))
    End Sub

    <Fact>
    Public Sub FileButtons_NeedNumericIDs()
        Fill("DirIDText", "x")
        ' Form1 rejects non-integer IDs itself, before calling the dog.
        Assert.Equal("Please enter an integer DirID!", Click("CreateDirButton"))
        Fill("DirIDText", "1")
        Fill("FileIDText", "x")
        Assert.Equal("Please enter an integer FileID!", Click("ReadFileButton"))
    End Sub

    <Fact>
    Public Sub CreateDirAndCreateFile_RefuseWhatExistsOrIsMissing()
        Dim result As String = Click("CreateFileButton")
        Assert.StartsWith("Create File failed!", result)
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_DIRECTORY_NOT_FOUND), result)
        CreateDirAndFile()
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_DIRECTORY_EXISTS), Click("CreateDirButton"))
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_FILE_EXISTS), Click("CreateFileButton"))
    End Sub

    <Fact>
    Public Sub ReadFile_GivesWhatWriteFileWrote()
        CreateDirAndFile()
        ' A new file holds no bytes, so any read past its end reports RC_ERR_OUT_OF_RANGE.
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_OUT_OF_RANGE), Click("ReadFileButton"))
        Assert.Equal("Write File succeeded!", Click("WriteFileButton"))
        Dim expected As String = ""
        ' The written bytes run from 0x30 to 0x61, fifty values; Hex writes no leading zero, as
        ' the results do.
        For b As Integer = &H30 To &H61
            expected &= " 0x" & Hex(b)
        Next
        Dim result As String = Click("ReadFileButton")
        Assert.StartsWith("Read File succeeded!", result)
        Assert.EndsWith("The Data is:  " & expected, result)
    End Sub

    <Fact>
    Public Sub DeleteDir_WaitsUntilDeleteFileEmptiesIt()
        CreateDirAndFile()
        ' DeleteDir refuses while the directory still holds a file.
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_DIRECTORY_NOT_EMPTY), Click("DeleteDirButton"))
        Assert.Equal("Delete File succeeded!", Click("DeleteFileButton"))
        ' The file is already gone, so FindFile reports RC_ERR_FILE_NOT_FOUND.
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_FILE_NOT_FOUND), Click("DeleteFileButton"))
        Assert.Equal("Delete Directory succeeded!", Click("DeleteDirButton"))
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_DIRECTORY_NOT_FOUND), Click("DeleteDirButton"))
    End Sub

    <Fact>
    Public Sub DefragFileSystem_NeedsTheDirectory()
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_DIRECTORY_NOT_FOUND), Click("DefragFileSystemButton"))
        Click("CreateDirButton")
        Assert.Equal("Defrag File System succeeded!", Click("DefragFileSystemButton"))
    End Sub

    <Fact>
    Public Sub LicenceAndAlgorithmCalls_RefuseDataAndMissingFiles()
        ' With no file yet, FindFile reports RC_ERR_FILE_NOT_FOUND before any type check.
        Assert.Contains(ErrorText(GrandDogClass.RC_ERR_FILE_NOT_FOUND), Click("GetLicenseInfo"))
        CreateDirAndFile()
        ' The file now exists but is a data file, while these three calls ask for licence or
        ' algorithm files.
        Dim wrongType As String = ErrorText(GrandDogClass.RC_ERR_WRONG_FILE_TYPE)
        Dim result As String = Click("VisitLicenseFileButton")
        Assert.StartsWith("Visit License File failed!", result)
        Assert.Contains(wrongType, result)
        result = Click("GetLicenseInfo")
        Assert.StartsWith("Get License information failed!", result)
        Assert.Contains(wrongType, result)
        result = Click("ExecuteFileButton")
        Assert.StartsWith("Execute File failed!", result)
        Assert.Contains(wrongType, result)
    End Sub

    <Fact>
    Public Sub GetRequest_ShowsTheRequestThatNamesTheDog()
        Dim result As String = Click("GetRequestButton")
        Assert.StartsWith("Get Upgrade Request String succeeded!", result)
        ' GetUpgradeRequestString builds this text from the serial number, dog number and product
        ' current number.
        Assert.EndsWith("Serial number 10000, dog number 1, product current number 0", result)
    End Sub

    <Fact>
    Public Sub Upgrade_RefusesEveryFile()
        ' GetTempFileName creates the file, so path exists while path & ".missing" does not.
        ' Upgrade reports RC_ERR_FILE_NOT_FOUND for the missing one and RC_ERR_UPGRADE_REFUSED for
        ' any existing file.
        Dim path As String = IO.Path.GetTempFileName()
        Try
            Fill("FilePathText", path & ".missing")
            Dim result As String = Click("UpgradeButton")
            Assert.StartsWith("Upgrade failed!", result)
            Assert.Contains(ErrorText(GrandDogClass.RC_ERR_FILE_NOT_FOUND), result)
            Fill("FilePathText", path)
            Assert.Contains(ErrorText(GrandDogClass.RC_ERR_UPGRADE_REFUSED), Click("UpgradeButton"))
        Finally
            ' Removes the temporary file even when an assertion fails.
            IO.File.Delete(path)
        End Try
    End Sub

End Class
