'Drives Form1 as a person would: it shows the window, fills its boxes, clicks its buttons and
'radio buttons by name, and reads what ResultBox then shows.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DemoWindow
    Implements IDisposable

    Private ReadOnly Form As New Form1()

    Public Sub New()
        Form.Show()
    End Sub

    Public Sub Fill(ByVal name As String, ByVal text As String)
        Form.Controls.Find(name, True)(0).Text = text
    End Sub

    Public Sub SelectOpenFlag(ByVal flag As Integer)
        CType(Form.Controls.Find("OpenFlagComboBox", True)(0), System.Windows.Forms.ComboBox).SelectedIndex = flag - 1
    End Sub

    'clicks the button or radio button, and gives the text ResultBox then shows
    Public Function Click(ByVal name As String) As String
        Dim control As Object = Form.Controls.Find(name, True)(0)
        control.PerformClick()
        Return Form.Controls.Find("ResultBox", True)(0).Text
    End Function

    Public Function OpenDog() As String
        Return Click("OpenDogButton")
    End Function

    'the last line of a result, where the crypt buttons show their result bytes
    Public Shared Function LastLine(ByVal result As String) As String
        Return result.Substring(result.LastIndexOf(ControlChars.Lf) + 1)
    End Function

    Public Shared Function ErrorText(ByVal code As Integer) As String
        Return "Error Code is: 0x" & Hex(code)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

End Class
