Imports DYASTIMA_GUI

''' <summary>The form starts the Geant4 programs (their stand-in here).</summary>
Public Class simulation_tests
    ''' <summary>
    ''' Absolute Geant4 folder under the working folder; the log assertions compare against this
    ''' exact text, so it must be the full path the form is given.
    ''' </summary>
    Private geant4 As String

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test.
    ''' </summary>
    Public Sub New()
        lay_out()
        ' Removing the log from an earlier test lets logged() see only this test's lines, and lets
        ' the refusal test assert that no log was written at all.
        If File.Exists("standin.log") Then File.Delete("standin.log")
        geant4 = Path.GetFullPath("geant4")
        ' Both folders must exist for the folder check to pass: a missing data folder gives "Check
        ' Geant4 folders". CreateDirectory does nothing when the folder is already there.
        Directory.CreateDirectory(geant4 & "/bin")
        Directory.CreateDirectory(geant4 & "/data")
    End Sub

    ''' <summary>
    ''' Tests pass "500" to resume a run, "" for the geometry test, and "0" to trigger the events
    ''' refusal.
    ''' </summary>
    Private Function ready_form(Optional events As String = "1000") As mainForm
        Dim form As mainForm = open_form(valid_scenario())
        find(form, "library_txt").Text = geant4 & "/bin"
        find(form, "datasets_txt").Text = geant4 & "/data"
        find(form, "runevents_txt").Text = events
        Return form
    End Function

    <Fact>
    Public Sub simulate_makes_a_new_run_and_starts_the_simulation()
        Dim form As mainForm = ready_form()
        ' Nothing may appear in boxes, the same helper whose texts the refusal test compares.
        Assert.Empty(boxes(Sub() click(form, "simulate_btn")))
        ' Single fails unless the click left exactly one folder under results.
        Dim run As String = New DirectoryInfo(Directory.GetDirectories("results").Single()).Name
        ' The run name is the scenario id, two underscores, a dd-dd-dddd group, two underscores,
        ' then a dd-dd-dd group.
        Assert.Matches("^earth__\d\d-\d\d-\d{4}__\d\d-\d\d-\d\d$", run)
        ' Both databases sit in the run folder and are named after the run: run.db and
        ' run_DOSIMETRY.db.
        Dim database As String = "results/" & run & "/" & run
        Assert.StartsWith("earth" & vbCrLf, query(database & ".db", "SELECT arguments FROM settings").Single()(0))
        ' Range(0, 50) gives k = 0 to 49, so 0, 1000, … 49000, and 50000 is appended: 51 altitudes
        ' in all, the count the dosimetry map must also have.
        Dim altitudes = Enumerable.Range(0, 50).Select(Function(k) 1000.0 * k).Concat({50000.0})
        Assert.Equal(altitudes, query(database & ".db", "SELECT altitude FROM altitude_map ORDER BY altitude").Select(Function(r) CDbl(r(0))))
        Assert.Equal(51, query(database & "_DOSIMETRY.db", "SELECT * FROM altitude_map").Count)
        Dim log As String() = logged()
        ' The first log line is the program, the launcher argument, the run id and the event
        ' count.
        Assert.Equal("DYASTIMA_SIMULATION dyastima_garrara " & run & " 1000", log(0))
        ' Lines indented by two spaces are environment entries; the EM data path is the data
        ' folder joined with a backslash.
        Assert.Contains("  G4LEDATA=" & geant4 & "/data\G4EMLOW7.3", log)
        ' The bin folder must come last in Path, after a semicolon.
        Assert.Contains(log, Function(l) l.StartsWith("  Path=") And l.EndsWith(";" & geant4 & "/bin"))
    End Sub

    <Fact>
    Public Sub a_radius_typed_with_a_decimal_comma_gives_the_same_altitude_map()
        ' The form runs check and generate_db under the invariant culture that its Load sets.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Matching that culture here means both runs are built as the form would build them. The
        ' Finally puts back the saved culture even when the assertion fails, so later tests are
        ' unaffected.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Dim sphere As Func(Of String, String, Double) = Function(id, radius)
                                                            make_run(id, Sub(s)
                                                                             s.geometry = "SPHERE" : s.radius = radius
                                                                         End Sub)
                                                            ' The normalization at altitude 0 stands for the
                                                            ' whole map when the two runs are compared.
                                                            Return query("results/" & id & "/" & id & ".db", "SELECT normalization FROM altitude_map WHERE altitude = 0").Single()(0)
                                                        End Function
        Try
            ' "6371,5" must be read as 6371.5, not rejected or read as another number, for the two
            ' normalizations to be equal.
            Assert.Equal(sphere("point", "6371.5"), sphere("comma", "6371,5"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub simulate_resumes_a_run_from_the_run_list()
        make_run("old_run")
        ' With the dosimetry database gone, its reappearance below shows that the resumed
        ' simulation wrote it again.
        File.Delete("results/old_run/old_run_DOSIMETRY.db")
        Dim form As mainForm = ready_form("500")
        Dim runs As ComboBox = find(form, "runid_cb")
        ' Raises DropDown as opening the list would, before old_run is selected.
        invoke(runs, "OnDropDown", EventArgs.Empty)
        runs.SelectedItem = "old_run"
        Assert.Empty(boxes(Sub() click(form, "simulate_btn")))
        Assert.True(File.Exists("results/old_run/old_run_DOSIMETRY.db"))
        ' The existing id is reused with the new event count; no new run folder is named.
        Assert.Equal("DYASTIMA_SIMULATION dyastima_garrara old_run 500", logged()(0))
    End Sub

    <Fact>
    Public Sub test_geometry_hands_on_its_particle_energy_and_angles()
        make_run("geometry")
        ' Events left empty: with the geometry test checked the click must still pass.
        Dim form As mainForm = ready_form("")
        Dim test_geometry As CheckBox = find(form, "testgeometry_chk")
        test_geometry.Checked = True
        Assert.True(shown(find(form, "geometryenergy_txt")))
        invoke(find(form, "runid_cb"), "OnDropDown", EventArgs.Empty)
        find(form, "runid_cb").SelectedItem = "geometry"
        find(form, "geometryparticle_txt").Text = "proton"
        ' Comma and point decimals are both accepted; the log shows 0.5 and 10.5.
        find(form, "geometryenergy_txt").Text = "0,5"
        find(form, "geometryzenith_txt").Text = "10.5"
        find(form, "geometryazimuth_txt").Text = "20"
        Assert.Empty(boxes(Sub() click(form, "simulate_btn")))
        Assert.Equal("DYASTIMA_SIMULATION dyastima_garrara geometry proton 0.5 10.5 20", logged()(0))
    End Sub

    <Fact>
    Public Sub dosimetry_runs_with_each_phantom()
        make_run("dose")
        ' The three phantom choices are checked in turn, each on a fresh form.
        For Each phantom As String In {"dosimetry_icru_rdb", "dosimetry_h10_rdb", "dosimetry_phantom_rdb"}
            Dim form As mainForm = ready_form()
            Dim runs As ComboBox = find(form, "dosimetry_runid_cb")
            invoke(runs, "OnDropDown", EventArgs.Empty)
            runs.SelectedItem = "dose"
            find(form, "dosimetry_particles_per_read_txt").Text = "1000000"
            find(form, "dosimetry_source_distance_txt").Text = "0,01"
            find(form, "dosimetry_source_dimension_txt").Text = "5"
            find(form, "dosimetry_iterations_txt").Text = "10"
            find(form, "dosimetry_physics_txt").Text = "QGSP_BIC_HP"
            find(form, "dosimetry_phantom_height_txt").Text = "1,8"
            find(form, "dosimetry_phantom_width_txt").Text = "0.4"
            find(form, "dosimetry_phantom_material_txt").Text = "WATER"
            find(form, phantom).Checked = True
            ' Only the custom phantom shows the height box.
            Assert.Equal(phantom = "dosimetry_phantom_rdb", shown(find(form, "dosimetry_phantom_height_txt")))
            Assert.Empty(boxes(Sub() click(form, "dosimetry_simulate_btn")))
        Next
        ' Unindented lines are command lines; indented ones are environment entries.
        Dim starts As String() = logged(3).Where(Function(l) Not l.StartsWith(" ")).ToArray()
        Dim common As String = "DYASTIMA_DOSIMETRY dyastima_garrara dose 1000000 0.01 5 10 QGSP_BIC_HP"
        ' icru and h10 take no phantom sizes; custom appends height, width and material, with 1,8
        ' written as 1.8.
        Assert.Equal({common & " icru", common & " h10", common & " custom 1.8 0.4 WATER"}, starts)
        Assert.Contains("  G4NEUTRONHPDATA=" & geant4 & "/data\G4NDL4.5", logged(3))
    End Sub

    <Fact>
    Public Sub simulate_refuses_what_it_cannot_run()
        ' Each step below corrects the field that caused the previous refusal, so the next check
        ' in order is reached.
        Dim form As mainForm = ready_form("0")
        Assert.Equal({"Check number of Events"}, boxes(Sub() click(form, "simulate_btn")))
        find(form, "runevents_txt").Text = "1000"
        find(form, "datasets_txt").Text = geant4 & "/missing"
        Assert.Equal({"Check Geant4 folders"}, boxes(Sub() click(form, "simulate_btn")))
        find(form, "datasets_txt").Text = geant4 & "/data"
        find(form, "testgeometry_chk").Checked = True
        ' A particle given as "ion 2" fails the geometry parameters.
        find(form, "geometryparticle_txt").Text = "ion 2"
        Assert.Equal({"Check parameters of geometry test"}, boxes(Sub() click(form, "simulate_btn")))
        find(form, "testgeometry_chk").Checked = False
        find(form, "id_txt").Text = ""
        Assert.StartsWith("scenario ID", boxes(Sub() click(form, "simulate_btn")).Single())
        make_run("dose")
        invoke(find(form, "dosimetry_runid_cb"), "OnDropDown", EventArgs.Empty)
        find(form, "dosimetry_runid_cb").SelectedItem = "dose"
        ' The dosimetry fields were left unfilled on this form, so the run is refused.
        Assert.Equal({"Check dosimetry parameters"}, boxes(Sub() click(form, "dosimetry_simulate_btn")))
        ' No log file means none of the refused clicks started a program.
        Assert.False(File.Exists("standin.log"))
        ' Only the folder make_run created remains; the refused clicks made no run folder.
        Assert.Equal({"dose"}, Directory.GetDirectories("results").Select(Function(d) Path.GetFileName(d)))
    End Sub
End Class
