Imports DYASTIMA_GUI

''' <summary>Results that the simulation programs would write, exported to CSV.</summary>
Public Class export_tests
    ''' <summary>
    ''' lay_out deletes the results folder before each test, so a run made here never meets a
    ''' database left by another test.
    ''' </summary>
    Public Sub New()
        lay_out()
    End Sub

    ''' <summary>Runs the statements on a run database; here they stand for what a simulation writes.</summary>
    Private Sub simulated(database As String, ParamArray statements As String())
        ' Each statement goes through query, which opens and closes its own connection, so the
        ' rows are written before the form reads the file.
        For Each statement As String In statements
            query(database, statement)
        Next
    End Sub

    Private Sub pick(form As mainForm, list As String, item As Object)
        Dim box As ComboBox = find(form, list)
        ' Raises DropDown as opening the list does, then chooses the item, so whatever the form
        ' does for an opened list runs first.
        invoke(box, "OnDropDown", EventArgs.Empty)
        box.SelectedItem = item
    End Sub

    <Fact>
    Public Sub results_are_exported_in_files_of_whole_altitude_particle_groups()
        make_run("exported")
        ' The event counts 600 and 400 add up for the events label, and the four energy rows fall
        ' into three altitude-particle groups: (0, e-) with two bins, (0, gamma) and (10000, e-).
        simulated("results/exported/exported.db",
                  "INSERT INTO events VALUES (600)", "INSERT INTO events VALUES (400)",
                  "INSERT INTO layers_energy VALUES (0, 'e-', 1, 10), (0, 'e-', 2, 20), (0, 'gamma', 1, 30), (10000, 'e-', 1, 40)")
        Dim form As mainForm = open_form(valid_scenario())
        pick(form, "resultsid_cb", "exported")
        Assert.Equal("Events: 1000", find(form, "resultsevents_lb").Text)
        pick(form, "resultscategory_cb", "Time @ tracking layers")
        ' No time rows were inserted, so this category has no records and exporting it only
        ' reports that.
        Assert.Equal("Records: 0", find(form, "resultsrecords_lb").Text)
        find(form, "resultssplit_txt").Text = "1"
        Assert.Equal({"No records available"}, boxes(Sub() click(form, "export_btn")))
        ' The arrow keys change the category without opening the list.
        find(form, "resultscategory_cb").SelectedItem = "Energy @ tracking layers"
        Dim altitudes As ComboBox = find(form, "resultsaltitude_cb")
        Dim particles As ComboBox = find(form, "resultsparticle_cb")
        Assert.Equal({"All Results", "0", "10000"}, altitudes.Items.Cast(Of Object).Select(Function(a) a.ToString))
        Assert.Equal({"All Results", "e-", "gamma"}, particles.Items.Cast(Of Object))
        Assert.Equal("Records: 4", find(form, "resultsrecords_lb").Text)
        particles.SelectedItem = "e-"
        ' Filtering on e- leaves three of the four rows: two at altitude 0 and one at 10000.
        Assert.Equal("Records: 3", find(form, "resultsrecords_lb").Text)
        particles.SelectedIndex = 0
        find(form, "resultssplit_txt").Text = "0"
        Assert.Equal({"Check parameters for exporting results"}, boxes(Sub() click(form, "export_btn")))
        find(form, "resultssplit_txt").Text = "1"
        Assert.Empty(boxes(Sub()
                               click(form, "export_btn")
                               ' The export runs while the form keeps handling events, and its
                               ' button shows other text until the export is done, so the test
                               ' pumps events until the button reads Export again.
                               wait_until(Function() find(form, "export_btn").Text = "Export")
                           End Sub))
        Const header As String = "ALTITUDE(m);DEPTH(g/cm2);DENSITY(kg/m3);PARTICLE;ENERGY_BIN(eV);FLUX(#/(m2*s));COUNTS(#)"
        Dim csv As Func(Of Integer, String()) = Function(n) File.ReadAllLines("results/exported/CSVs/layers_energy_" & n & ".csv")
        ' With a split of 1 each group gets its own numbered file, and the two e- bins at altitude
        ' 0 stay together in file 1.
        Assert.Equal(3, Directory.GetFiles("results/exported/CSVs").Length)
        Assert.Equal(header, csv(1)(0))
        Assert.Equal({"0;e-;1;", "0;e-;2;"}, csv(1).Skip(1).Select(Function(l) split_fields(l, 0, 3, 4)))
        Assert.Equal({"0;gamma;1;"}, csv(2).Skip(1).Select(Function(l) split_fields(l, 0, 3, 4)))
        Assert.Equal({"10000;e-;1;"}, csv(3).Skip(1).Select(Function(l) split_fields(l, 0, 3, 4)))
        ' Seven fields, each followed by ';': the flux is normalization x counts / events.
        Dim first As String() = csv(1)(1).Split(";"c)
        ' Seven fields that each end in ';' split into eight pieces, and the last piece is empty.
        Assert.Equal(8, first.Length)
        Dim normalization As Double = query("results/exported/exported.db", "SELECT normalization FROM altitude_map WHERE altitude = 0").Single()(0)
        ' The first row has 10 counts over 1000 events, so its flux is the normalization of
        ' altitude 0 divided by 100, compared to 9 decimal places.
        Assert.Equal(normalization * 10 / 1000, CDbl(first(5)), 9)
    End Sub

    Private Function split_fields(line As String, ParamArray kept As Integer()) As String
        Dim fields As String() = line.Split(";"c)
        ' Keeps the chosen fields, each followed by its ';'; fields 0, 3 and 4 of an e- row give
        ' "0;e-;1;".
        Return String.Concat(kept.Select(Function(k) fields(k) & ";"))
    End Function

    <Fact>
    Public Sub dosimetry_results_are_exported_from_view_results()
        make_run("dose")
        simulated("results/dose/dose_DOSIMETRY.db",
                  "INSERT INTO iterations VALUES ('icru', 2, 0, 100), ('icru', 2, 0, 300)",
                  "INSERT INTO results VALUES ('icru', 0, 'e-', 1, 4, 8), ('icru', 0, 'e-', 1, 4, 8)")
        Dim form As mainForm = open_form(valid_scenario())
        pick(form, "dosimetry_runid_cb", "dose")
        ' Unlike the layer export, this one answers with a completion message, and the file can be
        ' read as soon as the click returns.
        Assert.Equal({"Export of results is completed"}, boxes(Sub() click(form, "dosimetry_export_btn")))
        Dim lines As String() = File.ReadAllLines("results/dose/CSVs/dosimetry.csv")
        Assert.Equal("SETUP;ALTITUDE(m);DEPTH(g/cm2);DENSITY(kg/m3);PARTICLE;NON_IONIZING_ENERGY(J/s);IONIZING_ENERGY(J/s);RADIATION_DOSE(Gy/s);EQUIVELENT_RADIATION_DOSE(Sv/s)", lines(0))
        Dim fields As String() = lines.Single(Function(l) l.StartsWith("icru;")).Split(";"c)
        ' The header names nine columns and a data line splits into nine fields, so these lines
        ' carry no trailing ';', unlike the layer CSVs.
        Assert.Equal(9, fields.Length)
        Dim normalization As Double = query("results/dose/dose_DOSIMETRY.db", "SELECT normalization FROM altitude_map WHERE altitude = 0").Single()(0)
        ' Summed over iterations and results: 8 of ionizing energy over 400 primaries and 2 kg.
        Assert.Equal(normalization * 8 / 400, CDbl(fields(6)), 9)
        ' The dose divides the same energy rate by the mass of 2 as well.
        Assert.Equal(normalization * 8 / (2 * 400), CDbl(fields(7)), 9)
    End Sub
End Class
