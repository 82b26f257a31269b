'The base of the test classes: each test gets a new Form1, shown, and drives it as a person would.
'It fills the boxes, clicks buttons and radio buttons by name, and reads what ResultBox then shows.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class WindowTests
    Implements IDisposable

    Private ReadOnly Form As New Form1()

    Protected Sub New()
        Form.Show()
    End Sub

    Protected Sub Fill(ByVal name As String, ByVal text As String)
        Form.Controls.Find(name, True)(0).Text = text
    End Sub

    Protected Sub SelectOpenFlag(ByVal flag As Integer)
        CType(Form.Controls.Find("OpenFlagComboBox", True)(0), System.Windows.Forms.ComboBox).SelectedIndex = flag - 1
    End Sub

    'clicks the button or radio button, and gives the text ResultBox then shows
    Protected Function Click(ByVal name As String) As String
        Dim control As Object = Form.Controls.Find(name, True)(0)
        control.PerformClick()
        Return Form.Controls.Find("ResultBox", True)(0).Text
    End Function

    Protected Function OpenDog() As String
        Return Click("OpenDogButton")
    End Function

    'the last line of a result, where the crypt buttons show their result bytes
    Protected Shared Function LastLine(ByVal result As String) As String
        Return result.Substring(result.LastIndexOf(ControlChars.Lf) + 1)
    End Function

    Protected Shared Function ErrorText(ByVal code As Integer) As String
        Return "Error Code is: 0x" & Hex(code)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

End Class
