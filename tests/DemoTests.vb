''' <summary>
''' Runs the demo as a separate mono process and checks that xdotool finds a window titled exactly
''' Form1 within 60 seconds. It then drives Form1 in-process: Clicked sets three process-wide PSBOX
''' variables, clicks btnCheckPort, and a 100 ms timer reads and closes the open form holding
''' msgbox_text.
''' </summary>
Public Class DemoTests

    <Fact>
    Public Sub StartOpensForm1()
        Dim demo = Process.Start("mono", """" & GetType(Form1).Assembly.Location & """")
        Try
            Dim search = Process.Start("timeout", "60 xdotool search --sync --name ^Form1$")
            search.WaitForExit()
            ' A nonzero exit means timeout stopped the search before a match appeared.
            Assert.Equal(0, search.ExitCode)
            Assert.False(demo.HasExited)
        Finally
            ' Killing in Finally stops the demo outliving a failed assertion.
            demo.Kill()
        End Try
    End Sub

    ' Shows Form1 with the box set by the stand-in's settings, clicks CheckBox and returns the message box's text.
    Private Function Clicked(port As String, code As String, data As String) As String
        ' Passing Nothing removes the variable.
        Environment.SetEnvironmentVariable("PSBOX_PORT", port)
        Environment.SetEnvironmentVariable("PSBOX_CODE", code)
        Environment.SetEnvironmentVariable("PSBOX_DATA", data)
        Dim text As String = Nothing
        Using form As New Form1(), closer As New Timer() With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms
                        Dim field = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        If field IsNot Nothing Then
                            text = field.GetValue(box)
                            box.Close()
                            Exit For
                        End If
                    Next
                End Sub
            form.Show()
            ' The timer is started before the click, since a modal box would block the click until
            ' closed.
            closer.Start()
            CType(form.Controls("btnCheckPort"), Button).PerformClick()
        End Using
        Return text
    End Function

    <Fact>
    Public Sub CheckBoxShowsWhatTheBoxAnswers()
        ' Data 255 is expected back as FF.
        Assert.Equal("FF", Clicked("5", Nothing, "255"))
        Assert.Equal("1", Clicked(Nothing, Nothing, Nothing))
        Assert.Equal("3", Clicked("0", "3", "7"))
    End Sub

End Class
