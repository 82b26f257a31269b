' Drives a GrandDogClass object from a Windows form, with one button handler per library call:
' opening, checking and closing the device, passwords, keys, encryption, signing, random bytes,
' directories and files, algorithm files, license details and upgrades. OpenDogButton_Click fills
' DogHandle, and every other call takes that handle, so opening must come first for the rest to
' reach a device. Combo box and radio handlers store OpenDogFlag, bPasswordType and bKeyType,
' which later clicks read. Each handler clears ResultBox, makes one call, reads GrandDog.LastError
' and prints either a success line or the code in hexadecimal.
Imports RC_GRANDDOGLib


Public Class Form1

    ''' <summary>
    ''' InitializeComponent creates the controls that every handler below writes to or reads from,
    ''' so it must finish before any event can be handled.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' One library object is shared by all handlers. LastError reflects the most recent call, so
    ''' each handler reads it straight after its own call and before any other GrandDog call.
    ''' </summary>
    Public GrandDog As New GrandDogClass()
    ''' <summary>
    ''' Filled by OpenDog through the variable passed to it, then passed unchanged to every other
    ''' GrandDog call. It stays Nothing until OpenDog has set it.
    ''' </summary>
    Public DogHandle As Object
    ''' <summary>
    ''' Open mode handed to OpenDog, one of the RC_OPEN_* values below. Form1_Load sets it to 1, and
    ''' the combo box handler replaces it when an item is chosen.
    ''' </summary>
    Public OpenDogFlag As Integer

    ''' <summary>
    ''' Chooses which password VerifyPassword and ChangePassword act on, and which wording their
    ''' messages use. The two password radio-button handlers set it.
    ''' </summary>
    Public bPasswordType As Byte
    ''' <summary>
    ''' Key kind passed to SetKey. Only SetKeyButton_Click reads it.
    ''' </summary>
    Public bKeyType As Byte
    Public bUpgradeData(399) As Byte 'define upgrade data buffer
    ''' <summary>
    ''' Buffer shared by two handlers: EncryptButton_Click receives its output here and
    ''' DecryptButton_Click uses it as input. Decrypting before any encryption therefore feeds in 16
    ''' zero bytes, the array default.
    ''' </summary>
    Public bData1(15) As Byte
    ''' <summary>
    ''' Receives the DecryptData output. It has 16 elements, matching the default length that the
    ''' decrypt display loop walks.
    ''' </summary>
    Public bData2(15) As Byte


    'define the open dog flag
    Public Const RC_OPEN_FIRST_IN_LOCAL As Integer = 1
    Public Const RC_OPEN_NEXT_IN_LOCAL As Integer = 2
    Public Const RC_OPEN_IN_LAN As Integer = 3
    Public Const RC_OPEN_LOCAL_FIRST As Integer = 4
    Public Const RC_OPEN_LAN_FIRST As Integer = 5

    'define password type
    Public Const RC_PASSWORDTYPE_USER As Byte = 1
    Public Const RC_PASSWORDTYPE_DEVELOPER As Byte = 2

    'define the dog type
    Public Const RC_DOGTYPE_LOCAL As Byte = 1
    Public Const RC_DOGTYPE_NET As Byte = 2

    'define the file type
    Public Const RC_TYPEFILE_DATA As Byte = 1
    Public Const RC_TYPEFILE_LICENSE As Byte = 2
    Public Const RC_TYPEFILE_ALGORITHMS As Byte = 3

    'define the key type
    Public Const RC_KEY_AES As Byte = 1
    Public Const RC_KEY_SIGN As Byte = 2

    ''' <summary>
    ''' Validates both text boxes before touching the device. A bad serial number or an empty
    ''' product name returns early, so OpenDog is not called and DogHandle keeps its old value.
    ''' TryParse accepts only a plain Int32, so text such as "1.5" or "3000000000" is rejected.
    ''' </summary>
    Private Sub OpenDogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenDogButton.Click
        Dim lErr As Integer
        Dim iSerialNumber As Integer

        'reset the results box
        ResultBox.ResetText()

        'check the serial number
        If Not Integer.TryParse(SerialNumberText.Text, iSerialNumber) Then
            ResultBox.AppendText("Please enter an integer serial number!")
            Exit Sub
        End If

        'check the product name
        If ProductNameText.Text = "" Then
            ResultBox.AppendText("Please input product name!")
            Exit Sub
        End If

        'open dog
        GrandDog.OpenDog(OpenDogFlag, iSerialNumber, ProductNameText.Text, DogHandle)

        'get the last error code
        lErr = GrandDog.LastError

        ' LastError of zero means success. Any other code is printed with Hex, which drops leading
        ' zeros and shows a negative Integer in eight-digit two's-complement form; for example, -1
        ' prints as FFFFFFFF.
        If (lErr = 0) Then
            ResultBox.AppendText("Open Dog succeeded!")
        Else
            ResultBox.AppendText("Open Dog failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If

    End Sub

    ''' <summary>
    ''' Sets the defaults used until the user changes anything: open flag 1, user password and
    ''' signature key. The combo box starts with no selection, so OpenDogFlag stays 1 until an item
    ''' is picked.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize the Open Dog flag
        OpenFlagComboBox.Items.AddRange(New Object() {"1:OpenFirstInLocal", "2:OpenNextInLocal", "3:OpenInLan", "4:OpenLocalFirst", "5:OpenLanFirst"})
        ' The order of the items added above must match the RC_OPEN_* values, because the
        ' selection handler turns an index into a flag by adding one.
        OpenDogFlag = RC_OPEN_FIRST_IN_LOCAL

        'Initialize the password type
        bPasswordType = RC_PASSWORDTYPE_USER

        'Initialize the Key type
        bKeyType = RC_KEY_SIGN
    End Sub


    Private Sub OpenFlagComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFlagComboBox.SelectedIndexChanged
        ' Index 0 to 4 becomes flag 1 to 5; for example, picking "3:OpenInLan" (index 2) stores 3.
        ' If the selection is cleared, SelectedIndex is -1, so the stored flag becomes 0, which
        ' matches none of the constants.
        OpenDogFlag = OpenFlagComboBox.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this button becomes checked and when it becomes unchecked.
    ''' The handler stores the user type in both cases without looking at Checked.
    ''' </summary>
    Private Sub UserRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserRadioButton.CheckedChanged
        bPasswordType = RC_PASSWORDTYPE_USER
    End Sub

    ''' <summary>
    ''' Like the user handler, this runs on either change of Checked and always stores the developer
    ''' type.
    ''' </summary>
    Private Sub DeveloperRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeveloperRadioButton.CheckedChanged
        bPasswordType = RC_PASSWORDTYPE_DEVELOPER
    End Sub

    ''' <summary>
    ''' PasswordText is passed exactly as typed, including empty text. The library reports through
    ''' bRemainCount how many attempts remain. That count is printed only in the failure branch.
    ''' </summary>
    Private Sub VerifyPasswordButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyPasswordButton.Click
        Dim lErr As Integer
        Dim bRemainCount As Byte

        'reset the results box
        ResultBox.ResetText()

        'verify password
        GrandDog.VerifyPassword(DogHandle, bPasswordType, PasswordText.Text, bRemainCount)

        'get the last error code
        lErr = GrandDog.LastError

        ' Only RC_PASSWORDTYPE_USER selects the user wording. Any other value of bPasswordType
        ' gets the developer wording, in both branches.
        If (lErr = 0) Then
            If (bPasswordType = RC_PASSWORDTYPE_USER) Then
                ResultBox.AppendText("Verify User Password succeeded!")
            Else
                ResultBox.AppendText("Verify Developer Password succeeded!")
            End If
        Else
            If (bPasswordType = RC_PASSWORDTYPE_USER) Then
                ResultBox.AppendText("Verify User Password failed!")
            Else
                ResultBox.AppendText("Verify Developer Password failed!")
            End If
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The left verify count is:")
            ResultBox.AppendText(CType(bRemainCount, String))
        End If
    End Sub

    ''' <summary>
    ''' Sets the password of the kind held in bPasswordType to the contents of PasswordText. Nothing
    ''' checks the text locally, so any rule on its length or content comes back only through
    ''' LastError.
    ''' </summary>
    Private Sub ChangePasswordButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordButton.Click
        Dim lErr As Integer

        'reset the results box
        ResultBox.ResetText()

        'change password
        GrandDog.ChangePassword(DogHandle, bPasswordType, PasswordText.Text)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            If (bPasswordType = RC_PASSWORDTYPE_USER) Then
                ResultBox.AppendText("Change User Password succeeded!")
            Else
                ResultBox.AppendText("Change Deveoper Password succeeded!")
            End If
        Else
            If (bPasswordType = RC_PASSWORDTYPE_USER) Then
                ResultBox.AppendText("Change User Password failed!")
            Else
                ResultBox.AppendText("Change Deveoper Password failed!")
            End If
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Releases the device opened by OpenDogButton_Click, using the same shared handle that the
    ''' other handlers pass.
    ''' </summary>
    Private Sub CloseDogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseDogButton.Click
        Dim lErr As Integer

        'reset the results box
        ResultBox.ResetText()

        'close and release dog
        GrandDog.CloseDog(DogHandle)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Close Dog succeeded!")
        Else
            ResultBox.AppendText("Close Dog failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If

    End Sub

    ''' <summary>
    ''' Runs on either change of the radio button's Checked state and stores the signature key type
    ''' both times.
    ''' </summary>
    Private Sub SignKeyRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignKeyRadio.CheckedChanged
        bKeyType = RC_KEY_SIGN
    End Sub

    ''' <summary>
    ''' Runs on either change of Checked and always stores the AES key type.
    ''' </summary>
    Private Sub AESKeyRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AESKeyRadio.CheckedChanged
        bKeyType = RC_KEY_AES
    End Sub

    ''' <summary>
    ''' Builds a fixed 16-byte key whose bytes are 65 plus their index, so they run 65, 66 and so on
    ''' up to 80. It passes the key to SetKey with length 16, and bKeyType decides whether it
    ''' becomes the signing key or the AES key. EncryptButton_Click builds the same byte sequence.
    ''' </summary>
    Private Sub SetKeyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetKeyButton.Click
        Dim lErr As Integer
        Dim bKey(15) As Byte
        Dim i As Byte

        'reset the results box
        ResultBox.ResetText()

        'initialize key data
        For i = 0 To 15
            bKey(i) = CType(65 + i, Byte)
        Next

        'set signature key or the key of AES used for decrypting and encrypting data
        GrandDog.SetKey(DogHandle, bKeyType, bKey, 16)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ' The message depends on bKeyType: only RC_KEY_SIGN gets the sign wording, and any
            ' other value gets the AES wording.
            If (bKeyType = RC_KEY_SIGN) Then
                ResultBox.AppendText("Set Sign Key succeeded!")
            Else
                ResultBox.AppendText("Set AES Key succeeded!")
            End If
        Else
            If (bKeyType = RC_KEY_SIGN) Then
                ResultBox.AppendText("Set Sign Key failed!")
            Else
                ResultBox.AppendText("Set AES Key failed!")
            End If
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Builds the same 65-to-80 byte sequence as SetKeyButton_Click and passes it in the argument
    ''' position paired with iSourceDataLength. The output lands in the shared bData1, which
    ''' DecryptButton_Click reads later.
    ''' </summary>
    Private Sub EncryptButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptButton.Click
        Dim lErr As Integer
        Dim bKey(15) As Byte
        Dim i As Integer

        'The length of source data and the length returned for encrypt data buffer can be changed
        Dim iSourceDataLength As Object = 16
        Dim iDestDataLength As Object = 16

        'initialize key data
        For i = 0 To 15
            bKey(i) = CType(65 + i, Byte)
        Next

        'reset the results box
        ResultBox.ResetText()

        'Encrypt the data using AES algorithm and by setting a key
        GrandDog.EncryptData(DogHandle, bKey, iSourceDataLength, bData1, iDestDataLength)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Encrypt Data succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The encrypt data is:")
            ResultBox.AppendText(ControlChars.CrLf)
            ' The first loop prints the 16 input bytes from bKey. Hex drops leading zeros, so a
            ' byte of 10 would show as 0xA.
            For i = 0 To CType(iSourceDataLength - 1, Integer)
                ResultBox.AppendText(" 0x")
                ResultBox.AppendText(Hex(bKey(i)))
            Next i
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Result is:")
            ResultBox.AppendText(ControlChars.CrLf)
            ' The second loop prints bData1 up to whatever length iDestDataLength holds after the
            ' call.
            For i = 0 To CType(iDestDataLength - 1, Integer)
                ResultBox.AppendText(" 0x")
                ResultBox.AppendText(Hex(bData1(i)))
            Next i
        Else
            ResultBox.AppendText("Set Key failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If

    End Sub

    ''' <summary>
    ''' Decrypts the 16 bytes in bData1 into bData2. The call itself takes no key argument. For
    ''' bData1 to hold encrypted data, EncryptButton_Click must have run first in this session;
    ''' otherwise the input is whatever bData1 last held, which is all zeros at the start.
    ''' </summary>
    Private Sub DecryptButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecryptButton.Click
        Dim lErr As Integer
        Dim i As Integer

        'The length source data and returned for decrypt data buffer can be changed
        Dim iSourceDataLength As Object = 16
        Dim iDestDataLength As Object = 16

        'reset the results box
        ResultBox.ResetText()

        'Decrypt the data by setting the same key as encryption 
        GrandDog.DecryptData(DogHandle, bData1, iSourceDataLength, bData2, iDestDataLength)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Decrypt Data succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Decrypt Data is:")
            ResultBox.AppendText(ControlChars.CrLf)
            ' Prints the input from bData1 first and the output from bData2 second. Both loops
            ' rely on their lengths staying at 16 or below, the size of both arrays.
            For i = 0 To CType(iSourceDataLength - 1, Integer)
                ResultBox.AppendText(" 0x")
                ResultBox.AppendText(Hex(bData1(i)))
            Next i
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Result is:")
            ResultBox.AppendText(ControlChars.CrLf)
            For i = 0 To CType(iDestDataLength - 1, Integer)
                ResultBox.AppendText(" 0x")
                ResultBox.AppendText(Hex(bData2(i)))
            Next i
        Else
            ResultBox.AppendText("Decrypt Data failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If

    End Sub

    ''' <summary>
    ''' Signs the 16 bytes 0, 1 and so on up to 15, and collects the signature in bSign. The display
    ''' loop uses iSigLen as it stands after the call, so that value must not exceed 16 for the loop
    ''' to stay inside bSign.
    ''' </summary>
    Private Sub SignDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignDataButton.Click
        Dim lErr As Integer
        Dim bSrc(15) As Byte
        Dim bSign(15) As Byte
        Dim i As Integer

        'The length of source data and the length returned for sign buffer can be changed
        Dim iSrcLen As Object = 16
        Dim iSigLen As Object = 16

        'initialize sign data 
        For i = 0 To CType(iSrcLen - 1, Integer)
            bSrc(i) = CType(i, Byte)
        Next i

        'reset the results box
        ResultBox.ResetText()

        'call GrandDog.SignData() to sign the source data by signature key
        GrandDog.SignData(DogHandle, bSrc, iSrcLen, bSign, iSigLen)

        'get the last error code 
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Sign Data succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Result is: ")
            ResultBox.AppendText(ControlChars.CrLf)
            For i = 0 To CType(iSigLen - 1, Integer)
                ResultBox.AppendText(" 0x" & Hex(bSign(i)))
            Next i
        Else
            ResultBox.AppendText("Sign Data failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If

    End Sub

    ''' <summary>
    ''' Sends the 16 bytes 65 to 80 to ConvertData. The single value it returns comes back through
    ''' the Object lResult, and only that value is printed after the input bytes.
    ''' </summary>
    Private Sub ConvertDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertDataButton.Click
        Dim lErr As Integer
        Dim lResult As Object
        Dim i As Integer
        Dim bData(15) As Byte

        'The length of source data can be changed
        Dim iLength As Object = 16

        'initialize convert data
        For i = 0 To CType(iLength - 1, Integer)
            bData(i) = CType(i + 65, Byte)
        Next i

        'reset the results box
        ResultBox.ResetText()

        'Convert the data by signature key
        GrandDog.ConvertData(DogHandle, bData, iLength, lResult)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Convert Data succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Convert Data is:")
            ResultBox.AppendText(ControlChars.CrLf)
            ' The input bytes are reprinted from bData, using the same iLength that bounded the
            ' fill loop.
            For i = 0 To CType(iLength - 1, Integer)
                ResultBox.AppendText(" 0x")
                ResultBox.AppendText(Hex(bData(i)))
            Next i
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Result is:")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("0x" & Hex(lResult))
        Else
            ResultBox.AppendText("Convert Data failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If

    End Sub

    ''' <summary>
    ''' Asks for 20 random bytes into a 20-byte buffer. The display loop uses iLength as it stands
    ''' after the call, so it relies on that value being 20 or less.
    ''' </summary>
    Private Sub GetRandomButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetRandomButton.Click
        Dim lErr As Integer
        Dim i As Integer
        Dim bData(19) As Byte

        'The length of source data can be changed
        Dim iLength As Object = 20

        'reset the results box
        ResultBox.ResetText()

        GrandDog.GetRandom(DogHandle, bData, iLength)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Get Random Data succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Random Data is:")
            For i = 0 To CType(iLength - 1, Integer)
                ResultBox.AppendText(" 0x")
                ResultBox.AppendText(Hex(bData(i)))
            Next i
        Else
            ResultBox.AppendText("Get Random Data failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Checks the device behind the current DogHandle. Only the error code tells the outcome; no
    ''' other value is returned.
    ''' </summary>
    Private Sub CheckDogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDogButton.Click
        Dim lErr As Integer

        'reset the results box
        ResultBox.ResetText()

        'check dog
        GrandDog.CheckDog(DogHandle)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Check Dog succeeded!")
        Else
            ResultBox.AppendText("Check Dog failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Creates the directory whose number is typed in DirIDText. The fixed attribute value 266 is
    ''' passed to the library as it stands.
    ''' </summary>
    Private Sub CreateDirButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateDirButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If Not Integer.TryParse(DirIDText.Text, iDirID) Then
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        Dim ATTRIBUTE As Integer = 266

        ResultBox.ResetText()
        GrandDog.CreateDir(DogHandle, iDirID, ATTRIBUTE)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Create Directory succeeded!")
        Else
            ResultBox.AppendText("Create Directory failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Creates a data-type file (RC_TYPEFILE_DATA) with the typed directory and file numbers and
    ''' the fixed attribute value 60. Both numbers must pass TryParse before the device is touched.
    ''' </summary>
    Private Sub CreateFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateFileButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer
        Dim iFileID As Integer

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If Not Integer.TryParse(DirIDText.Text, iDirID) Then
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'check the FileID
        If Not Integer.TryParse(FileIDText.Text, iFileID) Then
            ResultBox.AppendText("Please enter an integer FileID!")
            Exit Sub
        End If

        Dim iFileAttr As Short = 60

        ResultBox.ResetText()
        GrandDog.CreateFile(DogHandle, iDirID, iFileID, RC_TYPEFILE_DATA, iFileAttr)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Create File succeeded!")
        Else
            ResultBox.AppendText("Create File failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Reads from the chosen file into bData, which holds exactly 50 bytes. Offset and length are
    ''' Object. The display loop indexes bData up to iLength minus one after the call, so it relies
    ''' on iLength staying at 50 or below.
    ''' </summary>
    Private Sub ReadFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadFileButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer
        Dim iFileID As Integer
        Dim i As Integer
        Dim iLength As Object
        Dim iOffset As Object
        Dim bData(49) As Byte

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If Not Integer.TryParse(DirIDText.Text, iDirID) Then
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'check the FileID
        If Not Integer.TryParse(FileIDText.Text, iFileID) Then
            ResultBox.AppendText("Please enter an integer FileID!")
            Exit Sub
        End If

        ' Offset 0 with length 50 requests the whole of bData in a single call.
        iOffset = 0
        iLength = 50
        ResultBox.ResetText()
        GrandDog.ReadFile(DogHandle, iDirID, iFileID, iOffset, iLength, bData)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Read File succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Data is:  ")
            For i = 0 To CType(iLength - 1, Integer)
                ResultBox.AppendText(" 0x")
                ResultBox.AppendText(Hex(bData(i)))
            Next i
        Else
            ResultBox.AppendText("Read File failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Writes 50 bytes at offset 0 of the chosen file, the same span that ReadFileButton_Click
    ''' reads. Both IDs must parse with TryParse first.
    ''' </summary>
    Private Sub WriteFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteFileButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer
        Dim iFileID As Integer
        Dim i As Integer
        Dim iLength As Object
        Dim iOffset As Object
        Dim bData(49) As Byte

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If Not Integer.TryParse(DirIDText.Text, iDirID) Then
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'check the FileID
        If Not Integer.TryParse(FileIDText.Text, iFileID) Then
            ResultBox.AppendText("Please enter an integer FileID!")
            Exit Sub
        End If

        iOffset = 0
        iLength = 50

        ResultBox.ResetText()

        ' Each byte is 48 plus its index, so bData runs 48, 49 and so on up to 97.
        For i = 0 To CType(iLength - 1, Integer)
            bData(i) = CType(i + 48, Byte)
        Next

        GrandDog.WriteFile(DogHandle, iDirID, iFileID, iOffset, iLength, bData)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Write File succeeded!")
        Else
            ResultBox.AppendText("Write File failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Deletes the file identified by the DirID and FileID boxes. Both must parse as integers
    ''' before the call is made.
    ''' </summary>
    Private Sub DeleteFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFileButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer
        Dim iFileID As Integer

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If Not Integer.TryParse(DirIDText.Text, iDirID) Then
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'check the FileID
        If Not Integer.TryParse(FileIDText.Text, iFileID) Then
            ResultBox.AppendText("Please enter an integer FileID!")
            Exit Sub
        End If

        'delete file
        ResultBox.ResetText()
        GrandDog.DeleteFile(DogHandle, iDirID, iFileID)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Delete File succeeded!")
        Else
            ResultBox.AppendText("Delete File failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Deletes the directory named in DirIDText. FileIDText is not read here.
    ''' </summary>
    Private Sub DeleteDirButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteDirButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If Not Integer.TryParse(DirIDText.Text, iDirID) Then
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'delete directory
        ResultBox.ResetText()
        GrandDog.DeleteDir(DogHandle, iDirID)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Delete Directory succeeded!")
        Else
            ResultBox.AppendText("Delete Directory failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Unlike most handlers, this one checks input with IsNumeric and then converts with CType.
    ''' Text such as "2.5" passes the check and is rounded to 2, because halves go to the even
    ''' neighbour. A number outside the Integer range passes IsNumeric but makes CType throw an
    ''' OverflowException.
    ''' </summary>
    Private Sub VisitLicenseFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitLicenseFileButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer
        Dim iFileID As Integer

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If IsNumeric(DirIDText.Text) Then
            iDirID = CType(DirIDText.Text, Integer)
        Else
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'check the FileID
        If IsNumeric(FileIDText.Text) Then
            iFileID = CType(FileIDText.Text, Integer)
        Else
            ResultBox.AppendText("Please enter an integer FileID!")
            Exit Sub
        End If

        'visit license file
        ResultBox.ResetText()
        GrandDog.VisitLicenseFile(DogHandle, iDirID, iFileID, 0)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Visit License File succeeded!")
        Else
            ResultBox.AppendText("Visit License File failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Runs DefragFileSystem for the directory typed in DirIDText. FileIDText is not read.
    ''' </summary>
    Private Sub DefragFileSystemButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefragFileSystemButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If Not Integer.TryParse(DirIDText.Text, iDirID) Then
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'defrag file system
        ResultBox.ResetText()
        GrandDog.DefragFileSystem(DogHandle, iDirID)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Defrag File System succeeded!")
        Else
            ResultBox.AppendText("Defrag File System failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Runs the file named by DirID and FileID on 32 input bytes and collects output into a 32-byte
    ''' buffer. Unlike the other buffer handlers, both lengths here are Integer rather than Object.
    ''' The display loops use them as they stand after the call, so neither may exceed 32.
    ''' </summary>
    Private Sub ExecuteFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteFileButton.Click
        Dim lErr As Integer
        Dim iDirID As Integer
        Dim iFileID As Integer
        Dim i As Integer

        'The length of output data can be changed
        Dim iInputDataLength As Integer = 32
        Dim iOutputDataLength As Integer = 32

        Dim bInputData(31) As Byte
        Dim bOutputData(31) As Byte

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If Not Integer.TryParse(DirIDText.Text, iDirID) Then
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'check the FileID
        If Not Integer.TryParse(FileIDText.Text, iFileID) Then
            ResultBox.AppendText("Please enter an integer FileID!")
            Exit Sub
        End If

        'Initialize input data
        For i = 0 To iInputDataLength - 1
            bInputData(i) = 0
        Next

        'Execute the algorithm file given by the dir ID and file ID on the input data
        GrandDog.ExecuteFile(DogHandle, iDirID, iFileID, bInputData, iInputDataLength, bOutputData, iOutputDataLength)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Execute File succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Input Data is:")
            ResultBox.AppendText(ControlChars.CrLf)
            For i = 0 To iInputDataLength - 1
                ResultBox.AppendText(" 0x" & Hex(bInputData(i)))
            Next i
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Output Data is:")
            ResultBox.AppendText(ControlChars.CrLf)
            For i = 0 To iOutputDataLength - 1
                ResultBox.AppendText(" 0x" & Hex(bOutputData(i)))
            Next i
        Else
            ResultBox.AppendText("Execute File failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Fetches the upgrade request into a 100-byte buffer and prints it as text, one character per
    ''' byte. iLength starts at 100 and is read after the call as the number of bytes to show, so it
    ''' must stay within the buffer.
    ''' </summary>
    Private Sub GetRequestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetRequestButton.Click
        Dim lErr As Integer
        Dim i As Integer
        Dim bRequest(99) As Byte
        Dim iLength As Object
        iLength = 100

        'reset the results box
        ResultBox.ResetText()

        'get upgrade request information so that you can send the request string to your supplier and ask for upgrade file
        GrandDog.GetUpgradeRequestString(DogHandle, bRequest, iLength)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Get Upgrade Request String succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Request String is:")
            ResultBox.AppendText(ControlChars.CrLf)
            For i = 0 To CType(iLength - 1, Integer)
                ' Chr turns each byte into one character. A zero byte is appended as a null
                ' character rather than ending the output.
                ResultBox.AppendText(Chr(bRequest(i)))
            Next
        Else
            ResultBox.AppendText("Get Upgrade Request String failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If

    End Sub

    ''' <summary>
    ''' Passes the text in FilePathText straight to Upgrade. The path is not checked before the
    ''' call, so it can be empty or point at a missing file.
    ''' </summary>
    Private Sub UpgradeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeButton.Click
        Dim lErr As Integer

        'reset the results box
        ResultBox.ResetText()

        GrandDog.Upgrade(DogHandle, FilePathText.Text)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Upgrade succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
        Else
            ResultBox.AppendText("Upgrade failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a file with the .upg extension. RestoreDirectory puts back the process's
    ''' current directory when the dialog closes. FilePathText changes only when the user confirms
    ''' with OK.
    ''' </summary>
    Private Sub BrowseUpgradeFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseUpgradeFileButton.Click
        Dim Dialog As New OpenFileDialog
        Dialog.Filter = "Upgrade files (*.upg)|*.upg"
        Dialog.FilterIndex = 2
        Dialog.RestoreDirectory = True

        If Dialog.ShowDialog() = DialogResult.OK Then
            FilePathText.Text = Dialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' The product's current number comes back through the Object iProductNo, which starts as
    ''' Nothing. It is converted to text only in the success branch.
    ''' </summary>
    Private Sub GetProductCurrentNoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetProductCurrentNoButton.Click
        Dim lErr As Integer
        Dim iProductNo As Object

        'reset the results box
        ResultBox.ResetText()

        GrandDog.GetProductCurrentNo(DogHandle, iProductNo)
        lErr = GrandDog.LastError


        If (lErr = 0) Then
            ResultBox.AppendText("Get product current number succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The product current number is: ")
            ResultBox.AppendText(CType(iProductNo, String))
        Else
            ResultBox.AppendText("Get product current number failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

    ''' <summary>
    ''' The call fills the device number, type and model through three Object variables. Any type
    ''' value other than RC_DOGTYPE_LOCAL (1) is reported as NET, so an unknown code is shown that
    ''' way too.
    ''' </summary>
    Private Sub GetDogInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetDogInfoButton.Click
        Dim lErr As Integer
        Dim iDogNumber As Object = 0
        Dim iDogType As Object
        Dim sDogModel As Object

        iDogType = 0

        'reset the results box
        ResultBox.ResetText()

        GrandDog.GetDogInfo(DogHandle, iDogNumber, iDogType, sDogModel)
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Get Dog information succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("The Dog current number is: ")
            ResultBox.AppendText(CType(iDogNumber, String))
            ResultBox.AppendText(ControlChars.CrLf)

            If (iDogType = RC_DOGTYPE_LOCAL) Then
                ResultBox.AppendText("The Dog type is STAND-ALONE.")
            Else
                ResultBox.AppendText("The Dog type is NET.")
            End If

            ResultBox.AppendText(ControlChars.CrLf)
            ' The & operator converts sDogModel to text. If the call left it Nothing, it adds an
            ' empty string, so the line ends after "is ".
            ResultBox.AppendText("The Dog model is " & sDogModel)
        Else
            ResultBox.AppendText("Get Dog information failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If

    End Sub


    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Reads the limits stored in a license file and prints one section for each bit set in
    ''' byLimitFlag. Bit value 1 shows the count, 2 the used run time and 4 the start and end times.
    ''' The bits are tested separately, so a flag of 5 prints the count and the time window but not
    ''' the run time, and a flag of 0 prints only the success line.
    ''' </summary>
    Private Sub GetLicenseInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetLicenseInfo.Click
        Dim lErr As Integer
        Dim iDirID As Integer
        Dim iFileID As Integer

        ' These are the output slots passed to GetLicenseInfo, all starting at 0, so any slot the
        ' call leaves untouched prints as 0.
        Dim byLimitFlag As Object = 0
        Dim nLeftCount As Object = 0
        ' month, hour and minute receive the parts of dwUsedMinutes. month holds the number of
        ' whole 1440-minute days.
        Dim month As Short
        Dim hour As Short
        Dim minute As Short

        Dim dwUsedMinutes As Object = 0
        Dim wStartYear As Object = 0
        Dim wStartMonth As Object = 0
        Dim wStartDay As Object = 0
        Dim wStartHour As Object = 0
        Dim wStartMinute As Object = 0
        Dim wStartSecond As Object = 0
        Dim wEndYear As Object = 0
        Dim wEndMonth As Object = 0
        Dim wEndDay As Object = 0
        Dim wEndHour As Object = 0
        Dim wEndMinute As Object = 0
        Dim wEndSecond As Object = 0

        'reset the results box
        ResultBox.ResetText()

        'check the DirID
        If IsNumeric(DirIDText.Text) Then
            ' Input is parsed with IsNumeric and CType, as in VisitLicenseFileButton_Click.
            ' Fractional text is rounded, and out-of-range numbers throw.
            iDirID = CType(DirIDText.Text, Integer)
        Else
            ResultBox.AppendText("Please enter an integer DirID!")
            Exit Sub
        End If

        'check the FileID
        If IsNumeric(FileIDText.Text) Then
            iFileID = CType(FileIDText.Text, Integer)
        Else
            ResultBox.AppendText("Please enter an integer FileID!")
            Exit Sub
        End If

        ResultBox.ResetText()

        'get license information
        GrandDog.GetLicenseInfo(DogHandle, iDirID, iFileID, byLimitFlag, nLeftCount, dwUsedMinutes, wStartYear, wStartMonth, wStartDay, _
                                wStartHour, wStartMinute, wStartSecond, wEndYear, wEndMonth, wEndDay, wEndHour, _
                                wEndMinute, wEndSecond)

        'get the last error code
        lErr = GrandDog.LastError

        If (lErr = 0) Then
            ResultBox.AppendText("Get License information succeeded!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText(ControlChars.CrLf)
            ' Bit value 1 prints nLeftCount as returned, with no arithmetic.
            If ((byLimitFlag And 1) <> 0) Then
                ResultBox.AppendText("Check Limit Count!")
                ResultBox.AppendText(ControlChars.CrLf)
                ResultBox.AppendText("The Limit Count is :")
                ResultBox.AppendText(CType(nLeftCount, String))
                ResultBox.AppendText(ControlChars.CrLf)
            End If
            If ((byLimitFlag And 2) <> 0) Then
                ' Splits the minute total into whole days, hours and minutes. For example, 3000
                ' minutes gives 3000 Mod 1440 = 120, so (3000 - 120) / 1440 = 2 days, (120 - 0) /
                ' 60 = 2 hours and 120 Mod 60 = 0 minutes. Subtracting the remainder before
                ' dividing makes each / division exact, so the conversion to Short has nothing to
                ' round.
                month = CType((dwUsedMinutes - (dwUsedMinutes Mod 1440)) / 1440, Short)
                hour = CType(((dwUsedMinutes Mod 1440) - ((dwUsedMinutes Mod 1440) Mod 60)) / 60, Short)
                minute = CType((dwUsedMinutes Mod 1440) Mod 60, Short)
                ResultBox.AppendText("Check Runtime!")
                ResultBox.AppendText(ControlChars.CrLf)
                ResultBox.AppendText("The Runtime is :")
                ResultBox.AppendText(CType(month, String))
                ResultBox.AppendText(" Days  ")
                ResultBox.AppendText(CType(hour, String))
                ResultBox.AppendText(" Hours  ")
                ResultBox.AppendText(CType(minute, String))
                ResultBox.AppendText(" Minutes")
                ResultBox.AppendText(ControlChars.CrLf)
            End If
            ' Bit value 4 prints both times as year-month-day hour:minute:second with no zero
            ' padding, so a minute of 5 shows as 5, not 05.
            If ((byLimitFlag And 4) <> 0) Then
                ResultBox.AppendText("Check expiration date!")
                ResultBox.AppendText(ControlChars.CrLf)
                ResultBox.AppendText("The begin time is:")
                ResultBox.AppendText(CType(wStartYear, String))
                ResultBox.AppendText("-")
                ResultBox.AppendText(CType(wStartMonth, String))
                ResultBox.AppendText("-")
                ResultBox.AppendText(CType(wStartDay, String))
                ResultBox.AppendText(" ")
                ResultBox.AppendText(CType(wStartHour, String))
                ResultBox.AppendText(":")
                ResultBox.AppendText(CType(wStartMinute, String))
                ResultBox.AppendText(":")
                ResultBox.AppendText(CType(wStartSecond, String))
                ResultBox.AppendText(ControlChars.CrLf)

                ResultBox.AppendText("The end time is:")
                ResultBox.AppendText(CType(wEndYear, String))
                ResultBox.AppendText("-")
                ResultBox.AppendText(CType(wEndMonth, String))
                ResultBox.AppendText("-")
                ResultBox.AppendText(CType(wEndDay, String))
                ResultBox.AppendText(" ")
                ResultBox.AppendText(CType(wEndHour, String))
                ResultBox.AppendText(":")
                ResultBox.AppendText(CType(wEndMinute, String))
                ResultBox.AppendText(":")
                ResultBox.AppendText(CType(wEndSecond, String))
                ResultBox.AppendText(ControlChars.CrLf)
            End If
        Else
            ResultBox.AppendText("Get License information failed!")
            ResultBox.AppendText(ControlChars.CrLf)
            ResultBox.AppendText("Error Code is: 0x")
            ResultBox.AppendText(Hex(lErr))
        End If
    End Sub

End Class
