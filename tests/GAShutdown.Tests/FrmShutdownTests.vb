<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FrmShutdownTests
    ' Clicks the named button of a new form, the picker set first if given, and returns the text of
    ' the message box that the click shows, if any.
    Private Shared Function Click(button As String, Optional picked As Date? = Nothing) As String
        Dim shown As String = Nothing
        Using form As New GAShutdown.frmShutdown, closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms
                                            If box IsNot form Then
                                                shown = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                                box.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            If picked.HasValue Then CType(form.Controls("DateTimePicker1"), DateTimePicker).Value = picked.Value
            form.Show()
            closer.Start()
            CType(form.Controls(button), Button).PerformClick()
        End Using
        ' Lets the closed windows go, so that only the program's own window bears its title.
        Application.DoEvents()
        Return shown
    End Function

    <Fact>
    Public Sub EscapeClosesTheProgram()
        Dim program As Process = Process.Start("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GAShutdown.exe"))
        ' Escape, sent again until the window has taken it.
        For tries As Integer = 1 To 30
            Process.Start("xdotool", "search --name ""^Systeem herstarten$"" windowfocus --sync key Escape").WaitForExit()
            If program.WaitForExit(1000) Then Exit For
        Next
        If Not program.HasExited Then program.Kill()
        Assert.Equal(0, program.ExitCode)
    End Sub

    <Fact>
    Public Sub OkAtThePresentTimeWarns()
        Assert.Equal("Voer een later tijdstip in!", Click("btnOK", Now))
    End Sub
End Class
