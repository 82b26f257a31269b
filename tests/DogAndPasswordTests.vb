Public Class DogAndPasswordTests
    Implements IDisposable

    Private ReadOnly Window As New DemoWindow()

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
    End Sub

    <Fact>
    Public Sub OpenDog_WithTheStartValues_Succeeds()
        Assert.Equal("Open Dog succeeded!", Window.OpenDog())
    End Sub

    <Fact>
    Public Sub OpenDog_ChecksSerialNumberAndProductName()
        Window.Fill("SerialNumberText", "abc")
        Assert.Equal("Please enter an integer serial number!", Window.OpenDog())
        Window.Fill("SerialNumberText", "10000")
        Window.Fill("ProductNameText", "")
        Assert.Equal("Please input product name!", Window.OpenDog())
    End Sub

    <Fact>
    Public Sub OpenDog_FindsNoDogForAnotherSerialOrTheNetwork()
        Window.Fill("SerialNumberText", "10001")
        Dim result As String = Window.OpenDog()
        Assert.StartsWith("Open Dog failed!", result)
        Assert.Contains(DemoWindow.ErrorText(GrandDogClass.RC_ERR_DOG_NOT_FOUND), result)
        Window.Fill("SerialNumberText", "10000")
        Window.SelectOpenFlag(3)
        Assert.Contains(DemoWindow.ErrorText(GrandDogClass.RC_ERR_DOG_NOT_FOUND), Window.OpenDog())
    End Sub

    <Fact>
    Public Sub GetDogInfo_ShowsNumberTypeAndModel()
        Window.OpenDog()
        Dim result As String = Window.Click("GetDogInfoButton")
        Assert.StartsWith("Get Dog information succeeded!", result)
        Assert.Contains("The Dog current number is: 1", result)
        Assert.Contains("The Dog type is STAND-ALONE.", result)
        Assert.Contains("The Dog model is Stand-in", result)
    End Sub

    <Fact>
    Public Sub GetProductCurrentNo_ShowsZero()
        Window.OpenDog()
        Assert.EndsWith("The product current number is: 0", Window.Click("GetProductCurrentNoButton"))
    End Sub

    <Fact>
    Public Sub CheckDog_FailsAfterCloseDog()
        Assert.Contains(DemoWindow.ErrorText(GrandDogClass.RC_ERR_INVALID_HANDLE), Window.Click("CheckDogButton"))
        Window.OpenDog()
        Assert.Equal("Check Dog succeeded!", Window.Click("CheckDogButton"))
        Assert.Equal("Close Dog succeeded!", Window.Click("CloseDogButton"))
        Assert.Contains(DemoWindow.ErrorText(GrandDogClass.RC_ERR_INVALID_HANDLE), Window.Click("CheckDogButton"))
    End Sub

    <Fact>
    Public Sub VerifyPassword_WithTheStartPassword_Succeeds()
        Window.OpenDog()
        Assert.Equal("Verify User Password succeeded!", Window.Click("VerifyPasswordButton"))
    End Sub

    <Fact>
    Public Sub VerifyPassword_CountsWrongTriesDownToTheLock()
        Window.OpenDog()
        Window.Fill("PasswordText", "wrong")
        Dim result As String = Window.Click("VerifyPasswordButton")
        Assert.Contains(DemoWindow.ErrorText(GrandDogClass.RC_ERR_WRONG_PASSWORD), result)
        Assert.EndsWith("The left verify count is:14", result)
        For i As Integer = 1 To 14
            Window.Click("VerifyPasswordButton")
        Next
        Window.Fill("PasswordText", "12345678")
        result = Window.Click("VerifyPasswordButton")
        Assert.Contains(DemoWindow.ErrorText(GrandDogClass.RC_ERR_PASSWORD_LOCKED), result)
        Assert.EndsWith("The left verify count is:0", result)
    End Sub

    <Fact>
    Public Sub ChangePassword_NeedsVerifyPasswordOnTheOpenHandle()
        Window.OpenDog()
        Window.Click("DeveloperRadioButton")
        Dim result As String = Window.Click("ChangePasswordButton")
        Assert.StartsWith("Change Deveoper Password failed!", result)
        Assert.Contains(DemoWindow.ErrorText(GrandDogClass.RC_ERR_PASSWORD_NOT_VERIFIED), result)
        Window.Click("VerifyPasswordButton")
        Window.Fill("PasswordText", "new pass")
        Assert.Equal("Change Deveoper Password succeeded!", Window.Click("ChangePasswordButton"))
        Assert.Equal("Verify Developer Password succeeded!", Window.Click("VerifyPasswordButton"))
        Window.Click("UserRadioButton")
        Assert.StartsWith("Verify User Password failed!", Window.Click("VerifyPasswordButton"))
        Window.Click("CloseDogButton")
        Window.OpenDog()
        Window.Click("DeveloperRadioButton")
        Assert.Contains(DemoWindow.ErrorText(GrandDogClass.RC_ERR_PASSWORD_NOT_VERIFIED), Window.Click("ChangePasswordButton"))
    End Sub

End Class
