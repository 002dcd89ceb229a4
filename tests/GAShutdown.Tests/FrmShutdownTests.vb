<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets a new instance of this class, so each test has its own temp log, created empty,
''' and a fresh SHUTDOWN_LOG setting.
''' </summary>
Public Class FrmShutdownTests
    Private ReadOnly Log As String = Path.GetTempFileName()

    Shared Sub New()
        ' Walks five folders up from the test output folder to the stubs folder and puts it first
        ' on PATH, so commands started by name are looked up there before anywhere else.
        Dim stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs"))
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub New()
        Environment.SetEnvironmentVariable("SHUTDOWN_LOG", Log)
    End Sub

    ' Clicks the named button of a new form, the picker set first if given, and returns the text of
    ' the message box that the click shows, if any.
    Private Shared Function Click(button As String, Optional picked As Date? = Nothing) As String
        Dim shown As String = Nothing
        ' The WinForms timer ticks on the UI thread even while a modal box runs its own message
        ' loop, so it can find and close that box.
        Using form As New GAShutdown.frmShutdown, closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms
                                            If box IsNot form Then
                                                ' Any open form other than the one under test is
                                                ' taken to be the message box; its private
                                                ' msgbox_text field holds the shown text.
                                                shown = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                                box.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            If picked.HasValue Then CType(form.Controls("DateTimePicker1"), DateTimePicker).Value = picked.Value
            form.Show()
            closer.Start()
            ' PerformClick returns only after a modal box is closed, which the timer does; if no
            ' box appears, shown stays Nothing.
            CType(form.Controls(button), Button).PerformClick()
        End Using
        ' Lets the closed windows go, so that only the program's own window bears its title.
        Application.DoEvents()
        Return shown
    End Function

    Private Function Record() As String
        Dim until As Date = Now.AddSeconds(10)
        ' Polls for up to 10 seconds until the log has content; after that it returns whatever is
        ' there, possibly an empty string.
        While New FileInfo(Log).Length = 0 AndAlso Now < until
            Threading.Thread.Sleep(100)
        End While
        Return File.ReadAllText(Log)
    End Function

    <Fact>
    Public Sub EscapeClosesTheProgram()
        ' Runs as a separate process, so the window exists for xdotool to find by title.
        Dim program As Process = Process.Start("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GAShutdown.exe"))
        ' Escape, sent again until the window has taken it.
        For tries As Integer = 1 To 30
            ' Up to 30 tries, each followed by a wait of up to one second, so a window that never
            ' closes is killed after about 30 seconds.
            Process.Start("xdotool", "search --name ""^Systeem herstarten$"" windowfocus --sync key Escape").WaitForExit()
            If program.WaitForExit(1000) Then Exit For
        Next
        If Not program.HasExited Then program.Kill()
        Assert.Equal(0, program.ExitCode)
    End Sub

    <Fact>
    Public Sub OkAtThePresentTimeWarns()
        Assert.Equal("Voer een later tijdstip in!", Click("btnOK", Now))
        ' Read at once, without Record's wait, since nothing should have been written.
        Assert.Equal("", File.ReadAllText(Log))
    End Sub

    <Fact>
    Public Sub OkPlansTheRestartAtThePickedTime()
        Assert.Null(Click("btnOK", Now.AddMinutes(90)))
        Dim words As String() = Record().Split(" "c)
        Assert.Equal({"/R", "/T"}, words.Take(2))
        ' 90 minutes is 5400 seconds; 5399 is allowed because time passes between the test's Now
        ' and the program's own reading.
        Assert.InRange(CInt(words(2)), 5399, 5400)
    End Sub

    <Fact>
    Public Sub AbortCancelsThePlannedRestart()
        Assert.Null(Click("btnAbort"))
        Assert.StartsWith("/a ", Record())
    End Sub

    <Fact>
    Public Sub UpTimeShowsTheCounter()
        Dim counters As New CounterCreationDataCollection From {New CounterCreationData("System Up Time", "", PerformanceCounterType.NumberOfItems64)}
        PerformanceCounterCategory.Create("System", "", PerformanceCounterCategoryType.SingleInstance, counters)
        ' 93784 = 86400 (1 day) + 7200 (2 hours) + 180 (3 minutes) + 4 seconds, matching the
        ' expected label.
        Dim upTime As New PerformanceCounter("System", "System Up Time", False) With {.RawValue = 93784}
        Using form As New GAShutdown.frmShutdown
            form.Show()
            Dim label As Control = form.Controls("lblUpTime")
            Dim until As Date = Now.AddSeconds(5)
            ' Pumps messages until the label is filled or 5 seconds pass.
            While label.Text = "" AndAlso Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal("1 dag(en) 2 Uren 3 Minuten 4 Seconden", label.Text)
        End Using
        Application.DoEvents()
    End Sub
End Class
