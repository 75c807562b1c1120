Imports DYASTIMA_GUI

''' <summary>The program as the launcher starts it, in its own process.</summary>
Public Class start_tests
    ''' <summary>
    ''' The main window's title, searched for on the display.
    ''' </summary>
    Private Const title As String = "DYASTIMA - Simulation"

    Private Function start(ParamArray arguments As String()) As Process
        ' Runs the program under mono with the given arguments; UseShellExecute False starts it
        ' directly.
        Dim gui As New ProcessStartInfo("mono", String.Join(" ", {"DYASTIMA_GUI.exe"}.Concat(arguments))) With {.UseShellExecute = False}
        Return Process.Start(gui)
    End Function

    Private Function two_scenarios() As settings
        Dim kept As New settings With {.library = "/opt/geant4/bin", .datasets = "/opt/geant4/data"}
        kept.scenarioObj.Add(valid_scenario())
        kept.scenarioObj.Add(valid_scenario())
        ' The second scenario differs in id and pressure so the closing test can tell the two
        ' apart after saving.
        kept.scenarioObj(1).id = "mars"
        kept.scenarioObj(1).pressure = "6.1"
        Return kept
    End Function

    <Fact>
    Public Sub it_starts_only_from_the_launcher()
        lay_out()
        save(two_scenarios())
        ' Without the launcher's argument the program says so and ends.
        Dim refused As Process = start()
        ' The refusal window is found by the program name and closed, so that the process can
        ' exit.
        close_window(window_of("DYASTIMA_GUI", 30))
        Assert.True(refused.WaitForExit(30000))
        Dim started As Process = start("dyastima_garrara")
        Try
            ' window_of returns 0 when no window appears within 30 seconds.
            Dim window As Long = window_of(title, 30)
            Assert.NotEqual(0L, window)
            Assert.False(started.HasExited)
            close_window(window)
            Assert.True(started.WaitForExit(30000))
        Finally
            ' Kills a process left running by a failed assertion, so it holds neither the shared
            ' display nor the folder for the next test.
            If Not started.HasExited Then started.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub closing_keeps_every_scenario_and_the_geant4_folders()
        lay_out()
        save(two_scenarios())
        Dim started As Process = start("dyastima_garrara")
        Try
            close_window(window_of(title, 30))
            Assert.True(started.WaitForExit(30000))
        Finally
            If Not started.HasExited Then started.Kill()
        End Try
        ' What Load read into the fields, closing wrote back.
        Dim kept As settings = saved()
        Assert.Equal({"earth", "mars"}, kept.scenarioObj.Select(Function(s) s.id))
        Assert.Equal("/opt/geant4/bin", kept.library)
        Assert.Equal("/opt/geant4/data", kept.datasets)
        ' The first scenario keeps the pressure of valid_scenario.
        Assert.Equal("1013.25", kept.scenarioObj(0).pressure)
        Assert.Equal("6.1", kept.scenarioObj(1).pressure)
        ' The third row of the first composition table must still name argon; ToUpper makes the
        ' comparison ignore case.
        Assert.Equal("AR", kept.scenarioObj(0).composition(0).Rows(2)(0).ToString.ToUpper)
        ' An empty string from check means the reloaded scenario still passes validation.
        Assert.Equal("", kept.scenarioObj(0).check())
    End Sub
End Class
