Imports System.Reflection

''' <summary>
''' Opens locky as the program does, with the stand-in encoders' files in a fresh folder, and
''' clicks its buttons as a person would, closing the dialog that a job opens.
''' </summary>
Public MustInherit Class FormTest
    Protected Form As locky
    Protected Dir As String

    <SetUp>
    Public Sub OpenForm()
        Dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Dir)
        Environment.SetEnvironmentVariable("VKYMRF_DIR", Dir)
        Form = New locky()
        Form.Show()
    End Sub

    <TearDown>
    Public Sub CloseForm()
        Form.Dispose()
        Directory.Delete(Dir, True)
    End Sub

    Protected Function Field(name As String) As Control
        Return Form.Controls(name)
    End Function

    ''' <summary>Lays a card on the encoder of a channel, as the stand-in's README shows; "" is an encoder with no card.</summary>
    Protected Sub Lay(channel As Integer, card As String)
        File.WriteAllText(Path.Combine(Dir, "USB00" & channel), card)
    End Sub

    Protected Function Card(channel As Integer) As String
        Return File.ReadAllText(Path.Combine(Dir, "USB00" & channel)).Trim()
    End Function

    ''' <summary>Clicks a button and returns the text of the dialog it opened, or Nothing.</summary>
    Protected Function Click(button As String) As String
        Dim text As String = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each open As Form In Application.OpenForms
                        If open IsNot Form Then
                            text = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)
                            open.Close()
                            Exit For
                        End If
                    Next
                End Sub
            timer.Start()
            CType(Field(button), Button).PerformClick()
        End Using
        Return text
    End Function
End Class
