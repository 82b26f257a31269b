Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents GetLicenseInfo As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ProductNameText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GetDogInfoButton As System.Windows.Forms.Button
    Friend WithEvents OpenDogButton As System.Windows.Forms.Button
    Friend WithEvents CloseDogButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFlagComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UserRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DeveloperRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ResultBox As System.Windows.Forms.RichTextBox
    Friend WithEvents VerifyPasswordButton As System.Windows.Forms.Button
    Friend WithEvents PasswordText As System.Windows.Forms.TextBox
    Friend WithEvents ChangePasswordButton As System.Windows.Forms.Button
    Friend WithEvents DecryptButton As System.Windows.Forms.Button
    Friend WithEvents EncryptButton As System.Windows.Forms.Button
    Friend WithEvents SetKeyButton As System.Windows.Forms.Button
    Friend WithEvents SignDataButton As System.Windows.Forms.Button
    Friend WithEvents ConvertDataButton As System.Windows.Forms.Button
    Friend WithEvents GetRandomButton As System.Windows.Forms.Button
    Friend WithEvents SignKeyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AESKeyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CheckDogButton As System.Windows.Forms.Button
    Friend WithEvents WriteFileButton As System.Windows.Forms.Button
    Friend WithEvents ReadFileButton As System.Windows.Forms.Button
    Friend WithEvents CreateFileButton As System.Windows.Forms.Button
    Friend WithEvents CreateDirButton As System.Windows.Forms.Button
    Friend WithEvents DeleteFileButton As System.Windows.Forms.Button
    Friend WithEvents DeleteDirButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents VisitLicenseFileButton As System.Windows.Forms.Button
    Friend WithEvents DefragFileSystemButton As System.Windows.Forms.Button
    Friend WithEvents ExecuteFileButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GetRequestButton As System.Windows.Forms.Button
    Friend WithEvents BrowseUpgradeFileButton As System.Windows.Forms.Button
    Friend WithEvents DirIDText As System.Windows.Forms.TextBox
    Friend WithEvents FileIDText As System.Windows.Forms.TextBox
    Friend WithEvents FilePathText As System.Windows.Forms.TextBox
    Friend WithEvents GetProductCurrentNoButton As System.Windows.Forms.Button
    Friend WithEvents UpgradeButton As System.Windows.Forms.Button
    Friend WithEvents SerialNumberText As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SerialNumberText = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.CloseDogButton = New System.Windows.Forms.Button
        Me.GetProductCurrentNoButton = New System.Windows.Forms.Button
        Me.GetDogInfoButton = New System.Windows.Forms.Button
        Me.OpenDogButton = New System.Windows.Forms.Button
        Me.OpenFlagComboBox = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ProductNameText = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ResultBox = New System.Windows.Forms.RichTextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PasswordText = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.DeveloperRadioButton = New System.Windows.Forms.RadioButton
        Me.UserRadioButton = New System.Windows.Forms.RadioButton
        Me.ChangePasswordButton = New System.Windows.Forms.Button
        Me.VerifyPasswordButton = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckDogButton = New System.Windows.Forms.Button
        Me.AESKeyRadio = New System.Windows.Forms.RadioButton
        Me.SignKeyRadio = New System.Windows.Forms.RadioButton
        Me.GetRandomButton = New System.Windows.Forms.Button
        Me.ConvertDataButton = New System.Windows.Forms.Button
        Me.SignDataButton = New System.Windows.Forms.Button
        Me.DecryptButton = New System.Windows.Forms.Button
        Me.EncryptButton = New System.Windows.Forms.Button
        Me.SetKeyButton = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ExecuteFileButton = New System.Windows.Forms.Button
        Me.DefragFileSystemButton = New System.Windows.Forms.Button
        Me.VisitLicenseFileButton = New System.Windows.Forms.Button
        Me.FileIDText = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DirIDText = New System.Windows.Forms.TextBox
        Me.DeleteDirButton = New System.Windows.Forms.Button
        Me.DeleteFileButton = New System.Windows.Forms.Button
        Me.WriteFileButton = New System.Windows.Forms.Button
        Me.ReadFileButton = New System.Windows.Forms.Button
        Me.CreateFileButton = New System.Windows.Forms.Button
        Me.CreateDirButton = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.FilePathText = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.BrowseUpgradeFileButton = New System.Windows.Forms.Button
        Me.UpgradeButton = New System.Windows.Forms.Button
        Me.GetRequestButton = New System.Windows.Forms.Button
        Me.GetLicenseInfo = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SerialNumberText)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CloseDogButton)
        Me.GroupBox1.Controls.Add(Me.GetProductCurrentNoButton)
        Me.GroupBox1.Controls.Add(Me.GetDogInfoButton)
        Me.GroupBox1.Controls.Add(Me.OpenDogButton)
        Me.GroupBox1.Controls.Add(Me.OpenFlagComboBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ProductNameText)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dog operation"
        '
        'SerialNumberText
        '
        Me.SerialNumberText.Location = New System.Drawing.Point(104, 15)
        Me.SerialNumberText.Name = "SerialNumberText"
        Me.SerialNumberText.Size = New System.Drawing.Size(121, 20)
        Me.SerialNumberText.TabIndex = 0
        Me.SerialNumberText.Text = "10000"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Serial Number"
        '
        'CloseDogButton
        '
        Me.CloseDogButton.Location = New System.Drawing.Point(136, 100)
        Me.CloseDogButton.Name = "CloseDogButton"
        Me.CloseDogButton.Size = New System.Drawing.Size(144, 23)
        Me.CloseDogButton.TabIndex = 7
        Me.CloseDogButton.Text = "CloseDog"
        Me.CloseDogButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'GetProductCurrentNoButton
        '
        Me.GetProductCurrentNoButton.Location = New System.Drawing.Point(136, 77)
        Me.GetProductCurrentNoButton.Name = "GetProductCurrentNoButton"
        Me.GetProductCurrentNoButton.Size = New System.Drawing.Size(145, 23)
        Me.GetProductCurrentNoButton.TabIndex = 6
        Me.GetProductCurrentNoButton.Text = "GetProductCurrentNo"
        '
        'GetDogInfoButton
        '
        Me.GetDogInfoButton.Location = New System.Drawing.Point(7, 100)
        Me.GetDogInfoButton.Name = "GetDogInfoButton"
        Me.GetDogInfoButton.Size = New System.Drawing.Size(105, 23)
        Me.GetDogInfoButton.TabIndex = 5
        Me.GetDogInfoButton.Text = "GetDogInfo"
        '
        'OpenDogButton
        '
        Me.OpenDogButton.Location = New System.Drawing.Point(7, 77)
        Me.OpenDogButton.Name = "OpenDogButton"
        Me.OpenDogButton.Size = New System.Drawing.Size(105, 23)
        Me.OpenDogButton.TabIndex = 4
        Me.OpenDogButton.Text = "OpenDog"
        Me.OpenDogButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'OpenFlagComboBox
        '
        Me.OpenFlagComboBox.Location = New System.Drawing.Point(104, 54)
        Me.OpenFlagComboBox.Name = "OpenFlagComboBox"
        Me.OpenFlagComboBox.Size = New System.Drawing.Size(121, 21)
        Me.OpenFlagComboBox.TabIndex = 2
        Me.OpenFlagComboBox.Text = "1:OpenFirstInLocal"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Open Flag"
        '
        'ProductNameText
        '
        Me.ProductNameText.Location = New System.Drawing.Point(104, 34)
        Me.ProductNameText.Name = "ProductNameText"
        Me.ProductNameText.Size = New System.Drawing.Size(121, 20)
        Me.ProductNameText.TabIndex = 1
        Me.ProductNameText.Text = "GrandDog"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(13, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 15)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Open Flag"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(13, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Serial Number"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(7, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "ProductName"
        '
        'ResultBox
        '
        Me.ResultBox.Location = New System.Drawing.Point(340, 19)
        Me.ResultBox.Name = "ResultBox"
        Me.ResultBox.Size = New System.Drawing.Size(231, 511)
        Me.ResultBox.TabIndex = 1
        Me.ResultBox.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PasswordText)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.DeveloperRadioButton)
        Me.GroupBox2.Controls.Add(Me.UserRadioButton)
        Me.GroupBox2.Controls.Add(Me.ChangePasswordButton)
        Me.GroupBox2.Controls.Add(Me.VerifyPasswordButton)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 134)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 71)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Password operation"
        '
        'PasswordText
        '
        Me.PasswordText.Location = New System.Drawing.Point(176, 45)
        Me.PasswordText.Name = "PasswordText"
        Me.PasswordText.Size = New System.Drawing.Size(105, 20)
        Me.PasswordText.TabIndex = 10
        Me.PasswordText.Text = "12345678"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(120, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 19)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Password"
        '
        'DeveloperRadioButton
        '
        Me.DeveloperRadioButton.Location = New System.Drawing.Point(192, 19)
        Me.DeveloperRadioButton.Name = "DeveloperRadioButton"
        Me.DeveloperRadioButton.Size = New System.Drawing.Size(72, 19)
        Me.DeveloperRadioButton.TabIndex = 8
        Me.DeveloperRadioButton.Text = "Developer"
        '
        'UserRadioButton
        '
        Me.UserRadioButton.Checked = True
        Me.UserRadioButton.Location = New System.Drawing.Point(128, 19)
        Me.UserRadioButton.Name = "UserRadioButton"
        Me.UserRadioButton.Size = New System.Drawing.Size(50, 19)
        Me.UserRadioButton.TabIndex = 7
        Me.UserRadioButton.TabStop = True
        Me.UserRadioButton.Text = "User"
        '
        'ChangePasswordButton
        '
        Me.ChangePasswordButton.Location = New System.Drawing.Point(8, 45)
        Me.ChangePasswordButton.Name = "ChangePasswordButton"
        Me.ChangePasswordButton.Size = New System.Drawing.Size(104, 24)
        Me.ChangePasswordButton.TabIndex = 6
        Me.ChangePasswordButton.Text = "ChangePassword"
        '
        'VerifyPasswordButton
        '
        Me.VerifyPasswordButton.Location = New System.Drawing.Point(11, 19)
        Me.VerifyPasswordButton.Name = "VerifyPasswordButton"
        Me.VerifyPasswordButton.Size = New System.Drawing.Size(101, 24)
        Me.VerifyPasswordButton.TabIndex = 5
        Me.VerifyPasswordButton.Text = "VerifyPassword"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckDogButton)
        Me.GroupBox3.Controls.Add(Me.AESKeyRadio)
        Me.GroupBox3.Controls.Add(Me.SignKeyRadio)
        Me.GroupBox3.Controls.Add(Me.GetRandomButton)
        Me.GroupBox3.Controls.Add(Me.ConvertDataButton)
        Me.GroupBox3.Controls.Add(Me.SignDataButton)
        Me.GroupBox3.Controls.Add(Me.DecryptButton)
        Me.GroupBox3.Controls.Add(Me.EncryptButton)
        Me.GroupBox3.Controls.Add(Me.SetKeyButton)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 211)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(304, 100)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Crypt operation"
        '
        'CheckDogButton
        '
        Me.CheckDogButton.Location = New System.Drawing.Point(192, 72)
        Me.CheckDogButton.Name = "CheckDogButton"
        Me.CheckDogButton.Size = New System.Drawing.Size(88, 24)
        Me.CheckDogButton.TabIndex = 13
        Me.CheckDogButton.Text = "CheckDog"
        Me.CheckDogButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'AESKeyRadio
        '
        Me.AESKeyRadio.Location = New System.Drawing.Point(200, 45)
        Me.AESKeyRadio.Name = "AESKeyRadio"
        Me.AESKeyRadio.Size = New System.Drawing.Size(72, 19)
        Me.AESKeyRadio.TabIndex = 12
        Me.AESKeyRadio.Text = "AES Key"
        '
        'SignKeyRadio
        '
        Me.SignKeyRadio.Checked = True
        Me.SignKeyRadio.Location = New System.Drawing.Point(200, 19)
        Me.SignKeyRadio.Name = "SignKeyRadio"
        Me.SignKeyRadio.Size = New System.Drawing.Size(72, 19)
        Me.SignKeyRadio.TabIndex = 11
        Me.SignKeyRadio.TabStop = True
        Me.SignKeyRadio.Text = "Sign Key"
        '
        'GetRandomButton
        '
        Me.GetRandomButton.Location = New System.Drawing.Point(94, 70)
        Me.GetRandomButton.Name = "GetRandomButton"
        Me.GetRandomButton.Size = New System.Drawing.Size(82, 24)
        Me.GetRandomButton.TabIndex = 10
        Me.GetRandomButton.Text = "GetRandom"
        '
        'ConvertDataButton
        '
        Me.ConvertDataButton.Location = New System.Drawing.Point(94, 45)
        Me.ConvertDataButton.Name = "ConvertDataButton"
        Me.ConvertDataButton.Size = New System.Drawing.Size(82, 24)
        Me.ConvertDataButton.TabIndex = 9
        Me.ConvertDataButton.Text = "ConvertData"
        '
        'SignDataButton
        '
        Me.SignDataButton.Location = New System.Drawing.Point(94, 19)
        Me.SignDataButton.Name = "SignDataButton"
        Me.SignDataButton.Size = New System.Drawing.Size(82, 24)
        Me.SignDataButton.TabIndex = 8
        Me.SignDataButton.Text = "SignData"
        '
        'DecryptButton
        '
        Me.DecryptButton.Location = New System.Drawing.Point(11, 70)
        Me.DecryptButton.Name = "DecryptButton"
        Me.DecryptButton.Size = New System.Drawing.Size(77, 24)
        Me.DecryptButton.TabIndex = 7
        Me.DecryptButton.Text = "DecryptData"
        '
        'EncryptButton
        '
        Me.EncryptButton.Location = New System.Drawing.Point(11, 45)
        Me.EncryptButton.Name = "EncryptButton"
        Me.EncryptButton.Size = New System.Drawing.Size(77, 24)
        Me.EncryptButton.TabIndex = 6
        Me.EncryptButton.Text = "EncryptData"
        '
        'SetKeyButton
        '
        Me.SetKeyButton.Location = New System.Drawing.Point(11, 19)
        Me.SetKeyButton.Name = "SetKeyButton"
        Me.SetKeyButton.Size = New System.Drawing.Size(77, 24)
        Me.SetKeyButton.TabIndex = 5
        Me.SetKeyButton.Text = "SetKey"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GetLicenseInfo)
        Me.GroupBox4.Controls.Add(Me.ExecuteFileButton)
        Me.GroupBox4.Controls.Add(Me.DefragFileSystemButton)
        Me.GroupBox4.Controls.Add(Me.VisitLicenseFileButton)
        Me.GroupBox4.Controls.Add(Me.FileIDText)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.DirIDText)
        Me.GroupBox4.Controls.Add(Me.DeleteDirButton)
        Me.GroupBox4.Controls.Add(Me.DeleteFileButton)
        Me.GroupBox4.Controls.Add(Me.WriteFileButton)
        Me.GroupBox4.Controls.Add(Me.ReadFileButton)
        Me.GroupBox4.Controls.Add(Me.CreateFileButton)
        Me.GroupBox4.Controls.Add(Me.CreateDirButton)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 312)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(304, 141)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "File operation"
        '
        'ExecuteFileButton
        '
        Me.ExecuteFileButton.Location = New System.Drawing.Point(198, 102)
        Me.ExecuteFileButton.Name = "ExecuteFileButton"
        Me.ExecuteFileButton.Size = New System.Drawing.Size(100, 24)
        Me.ExecuteFileButton.TabIndex = 17
        Me.ExecuteFileButton.Text = "ExecuteFile"
        '
        'DefragFileSystemButton
        '
        Me.DefragFileSystemButton.Location = New System.Drawing.Point(81, 102)
        Me.DefragFileSystemButton.Name = "DefragFileSystemButton"
        Me.DefragFileSystemButton.Size = New System.Drawing.Size(111, 24)
        Me.DefragFileSystemButton.TabIndex = 16
        Me.DefragFileSystemButton.Text = "DefragFileSystem"
        '
        'VisitLicenseFileButton
        '
        Me.VisitLicenseFileButton.Location = New System.Drawing.Point(81, 74)
        Me.VisitLicenseFileButton.Name = "VisitLicenseFileButton"
        Me.VisitLicenseFileButton.Size = New System.Drawing.Size(111, 24)
        Me.VisitLicenseFileButton.TabIndex = 15
        Me.VisitLicenseFileButton.Text = "VisitLicenseFile"
        '
        'FileIDText
        '
        Me.FileIDText.Location = New System.Drawing.Point(210, 45)
        Me.FileIDText.Name = "FileIDText"
        Me.FileIDText.Size = New System.Drawing.Size(61, 20)
        Me.FileIDText.TabIndex = 14
        Me.FileIDText.Text = "1"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(166, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "FileID"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(166, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "DirID"
        '
        'DirIDText
        '
        Me.DirIDText.Location = New System.Drawing.Point(210, 19)
        Me.DirIDText.Name = "DirIDText"
        Me.DirIDText.Size = New System.Drawing.Size(61, 20)
        Me.DirIDText.TabIndex = 11
        Me.DirIDText.Text = "1"
        '
        'DeleteDirButton
        '
        Me.DeleteDirButton.Location = New System.Drawing.Point(81, 19)
        Me.DeleteDirButton.Name = "DeleteDirButton"
        Me.DeleteDirButton.Size = New System.Drawing.Size(67, 24)
        Me.DeleteDirButton.TabIndex = 10
        Me.DeleteDirButton.Text = "DeleteDir"
        '
        'DeleteFileButton
        '
        Me.DeleteFileButton.Location = New System.Drawing.Point(81, 47)
        Me.DeleteFileButton.Name = "DeleteFileButton"
        Me.DeleteFileButton.Size = New System.Drawing.Size(67, 24)
        Me.DeleteFileButton.TabIndex = 9
        Me.DeleteFileButton.Text = "DeleteFile"
        '
        'WriteFileButton
        '
        Me.WriteFileButton.Location = New System.Drawing.Point(11, 102)
        Me.WriteFileButton.Name = "WriteFileButton"
        Me.WriteFileButton.Size = New System.Drawing.Size(66, 24)
        Me.WriteFileButton.TabIndex = 8
        Me.WriteFileButton.Text = "WriteFile"
        '
        'ReadFileButton
        '
        Me.ReadFileButton.Location = New System.Drawing.Point(11, 74)
        Me.ReadFileButton.Name = "ReadFileButton"
        Me.ReadFileButton.Size = New System.Drawing.Size(66, 24)
        Me.ReadFileButton.TabIndex = 7
        Me.ReadFileButton.Text = "ReadFile"
        '
        'CreateFileButton
        '
        Me.CreateFileButton.Location = New System.Drawing.Point(11, 47)
        Me.CreateFileButton.Name = "CreateFileButton"
        Me.CreateFileButton.Size = New System.Drawing.Size(66, 24)
        Me.CreateFileButton.TabIndex = 6
        Me.CreateFileButton.Text = "CreateFile"
        '
        'CreateDirButton
        '
        Me.CreateDirButton.Location = New System.Drawing.Point(11, 19)
        Me.CreateDirButton.Name = "CreateDirButton"
        Me.CreateDirButton.Size = New System.Drawing.Size(66, 24)
        Me.CreateDirButton.TabIndex = 5
        Me.CreateDirButton.Text = "CreateDir"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.FilePathText)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.BrowseUpgradeFileButton)
        Me.GroupBox5.Controls.Add(Me.UpgradeButton)
        Me.GroupBox5.Controls.Add(Me.GetRequestButton)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 459)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(304, 78)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Upgrade operation"
        '
        'FilePathText
        '
        Me.FilePathText.Location = New System.Drawing.Point(160, 46)
        Me.FilePathText.Name = "FilePathText"
        Me.FilePathText.Size = New System.Drawing.Size(112, 20)
        Me.FilePathText.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(104, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "FilePath"
        '
        'BrowseUpgradeFileButton
        '
        Me.BrowseUpgradeFileButton.Location = New System.Drawing.Point(160, 20)
        Me.BrowseUpgradeFileButton.Name = "BrowseUpgradeFileButton"
        Me.BrowseUpgradeFileButton.Size = New System.Drawing.Size(120, 24)
        Me.BrowseUpgradeFileButton.TabIndex = 7
        Me.BrowseUpgradeFileButton.Text = "BrowseUpgradeFile"
        '
        'UpgradeButton
        '
        Me.UpgradeButton.Location = New System.Drawing.Point(11, 46)
        Me.UpgradeButton.Name = "UpgradeButton"
        Me.UpgradeButton.Size = New System.Drawing.Size(85, 24)
        Me.UpgradeButton.TabIndex = 6
        Me.UpgradeButton.Text = "Upgrade"
        '
        'GetRequestButton
        '
        Me.GetRequestButton.Location = New System.Drawing.Point(11, 20)
        Me.GetRequestButton.Name = "GetRequestButton"
        Me.GetRequestButton.Size = New System.Drawing.Size(85, 24)
        Me.GetRequestButton.TabIndex = 5
        Me.GetRequestButton.Text = "GetRequest"
        '
        'GetLicenseInfo
        '
        Me.GetLicenseInfo.Location = New System.Drawing.Point(198, 74)
        Me.GetLicenseInfo.Name = "GetLicenseInfo"
        Me.GetLicenseInfo.Size = New System.Drawing.Size(100, 24)
        Me.GetLicenseInfo.TabIndex = 18
        Me.GetLicenseInfo.Text = "GetLicenseInfo"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(585, 549)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ResultBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "VB.NET Demo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
