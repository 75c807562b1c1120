' Drives a results browser over SQLite databases. A run is chosen from the subfolders of .\results
' that hold a database with the folder's own name. A category then maps to one of six tables, and
' altitude and particle filters are read from that table. Each filter change recounts the matching
' rows into a label, and the export reuses that count as its total for progress. Export runs on a
' background worker that walks altitude and particle groups and writes semicolon-separated rows
' into numbered CSV files, with the button toggling between "Export" and "Stop". Choices must be
' made in order (run, category, filters), since each earlier step clears the later lists.
Imports System.ComponentModel
Imports System.IO
Imports System.Data.SQLite
Imports System.Globalization
Imports System.Threading

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

#Region "RESULTS"
    ''' <summary>
    ''' Opening the run list first clears every later choice and both counts, so no category, filter
    ''' or count from a previous run survives. A folder is offered only when it holds a database
    ''' named after itself. For example, .\results\run1\run1.db makes "run1" appear.
    ''' </summary>
    Private Sub resultsid_cb_DropDown(sender As Object, e As EventArgs) Handles resultsid_cb.DropDown
        Try
            resultsid_cb.Items.Clear()
            resultscategory_cb.Items.Clear()
            resultsaltitude_cb.Items.Clear()
            resultsparticle_cb.Items.Clear()
            resultsevents_lb.Text = ""
            resultsrecords_lb.Text = ""
            ' Refresh repaints the cleared lists and labels at once, before the directory scan
            ' runs on the UI thread.
            Refresh()
            ' The results folder is resolved against the process's current working directory, not
            ' the executable's folder.
            If Directory.Exists(".\results") Then
                For Each d As String In Directory.GetDirectories(".\results")
                    Dim di As New DirectoryInfo(d)
                    If File.Exists(".\results\" & di.Name & "\" & di.Name & ".db") Then

                        resultsid_cb.Items.Add(di.Name)
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the total of the number column in the events table for the chosen run. A connection is
    ''' opened for this one query and closed afterwards.
    ''' </summary>
    Private Sub resultsid_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles resultsid_cb.SelectedIndexChanged
        Try
            If resultsid_cb.SelectedIndex >= 0 Then
                ' The database path repeats the run name as both folder and file name, matching
                ' the check in resultsid_cb_DropDown.
                Dim dbfile As String = ".\results\" & resultsid_cb.SelectedItem & "\" & resultsid_cb.SelectedItem & ".db"
                Dim con As New SQLiteConnection("URI=file:" & dbfile)
                con.Open()
                Dim com As New SQLiteCommand(con)
                com.CommandText = "SELECT SUM(`number`) FROM `events`"
                Dim reader As SQLiteDataReader = com.ExecuteReader()
                ' SUM yields a single row, so one Read positions the reader on the total.
                reader.Read()
                resultsevents_lb.Text = "Events: " & reader(0)
                con.Close()
                Refresh()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Categories are offered only after a run is chosen. Opening this list clears the filters and
    ''' record count so they are rebuilt for the new category.
    ''' </summary>
    Private Sub resultscategory_cb_DropDown(sender As Object, e As EventArgs) Handles resultscategory_cb.DropDown
        Try
            resultscategory_cb.Items.Clear()
            resultsaltitude_cb.Items.Clear()
            resultsparticle_cb.Items.Clear()
            resultsrecords_lb.Text = ""
            Refresh()
            If resultsid_cb.SelectedIndex >= 0 Then
                ' The position of each entry is its category index. That index picks the table
                ' here, in countresults and in the worker, so the order must match all three
                ' Select Case blocks.
                resultscategory_cb.Items.Add("Energy of new particles @ production")
                resultscategory_cb.Items.Add("Energy @ tracking layers")
                resultscategory_cb.Items.Add("Time @ tracking layers")
                resultscategory_cb.Items.Add("Direction @ tracking layers")
                resultscategory_cb.Items.Add("Position @ tracking layers")
                resultscategory_cb.Items.Add("Energy Deposition @ tracking layers")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub resultscategory_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles resultscategory_cb.SelectedIndexChanged
        Try
            ' Both a run and a category must be selected, because the database path and the table
            ' name come from them.
            If resultsid_cb.SelectedIndex >= 0 And resultscategory_cb.SelectedIndex >= 0 Then
                readdb_lb.Text = "Reading Database. Please wait!"
                ' The arrow keys change the category without opening the list, so the lists of
                ' the former category are cleared here too.
                resultsaltitude_cb.Items.Clear()
                resultsparticle_cb.Items.Clear()
                Refresh()
                Dim table As String = ""
                ' Maps the category index to its table. A new category needs a matching case here,
                ' in countresults and in bgworker_results_DoWork.
                Select Case resultscategory_cb.SelectedIndex
                    Case 0
                        table = "production_energy"
                    Case 1
                        table = "layers_energy"
                    Case 2
                        table = "layers_time"
                    Case 3
                        table = "layers_direction"
                    Case 4
                        table = "layers_position"
                    Case 5
                        table = "layers_energy_deposit"
                    Case Else
                        table = ""
                End Select
                Dim dbfile As String = ".\results\" & resultsid_cb.SelectedItem & "\" & resultsid_cb.SelectedItem & ".db"
                Dim con As New SQLiteConnection("URI=file:" & dbfile)
                con.Open()
                Dim com As New SQLiteCommand(con)
                ' The table name is joined into the SQL text because SQLite cannot bind
                ' identifiers as parameters. It only ever comes from the fixed mapping above.
                com.CommandText = "SELECT DISTINCT `altitude` FROM `" & table & "` ORDER BY `altitude` ASC"
                Dim reader As SQLiteDataReader = com.ExecuteReader()
                ' "All Results" always sits at index 0 and means no filter. countresults and
                ' export_btn_Click both test for index 0, so it must stay first.
                resultsaltitude_cb.Items.Add("All Results")
                Do While reader.Read()
                    resultsaltitude_cb.Items.Add(reader(0))
                Loop
                ' The reader is closed before the same command is reused for the particle query.
                reader.Close()
                ' Selecting index 0 raises resultsaltitude_cb_SelectedIndexChanged, but the
                ' particle list is still empty (index -1) at this point, so no count runs yet.
                resultsaltitude_cb.SelectedIndex = 0
                com.CommandText = "SELECT DISTINCT `particle` FROM `" & table & "` ORDER BY `particle` ASC"
                reader = com.ExecuteReader()
                resultsparticle_cb.Items.Add("All Results")
                Do While reader.Read()
                    resultsparticle_cb.Items.Add(reader(0))
                Loop
                ' The particle list now has a selection, so its change handler finds both indexes
                ' at 0 and countresults runs once for the unfiltered total.
                resultsparticle_cb.SelectedIndex = 0
                con.Close()
                readdb_lb.Text = ""
                Refresh()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A new altitude recounts the records. The guard skips the count while the particle list is
    ''' still being refilled.
    ''' </summary>
    Private Sub resultsaltitude_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles resultsaltitude_cb.SelectedIndexChanged
        Try
            If resultsaltitude_cb.SelectedIndex >= 0 And resultsparticle_cb.SelectedIndex >= 0 Then
                countresults()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A new particle recounts the records, under the same guard as the altitude handler.
    ''' </summary>
    Private Sub resultsparticle_cb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles resultsparticle_cb.SelectedIndexChanged
        Try
            If resultsaltitude_cb.SelectedIndex >= 0 And resultsparticle_cb.SelectedIndex >= 0 Then
                countresults()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the rows of the category's table that match the altitude and particle filters, where
    ''' index 0 in either list means no filter. Callers ensure both indexes are 0 or more, so
    ''' exactly one of the four query forms below is chosen. The result is shown as "Records: N",
    ''' which export_btn_Click parses back.
    ''' </summary>
    Private Sub countresults()
        Try
            readdb_lb.Text = "Reading Database. Please wait!"
            resultsrecords_lb.Text = ""
            Refresh()
            Dim table As String = ""
            Select Case resultscategory_cb.SelectedIndex
                Case 0
                    table = "production_energy"
                Case 1
                    table = "layers_energy"
                Case 2
                    table = "layers_time"
                Case 3
                    table = "layers_direction"
                Case 4
                    table = "layers_position"
                Case 5
                    table = "layers_energy_deposit"
                Case Else
                    table = ""
            End Select
            Dim dbfile As String = ".\results\" & resultsid_cb.SelectedItem & "\" & resultsid_cb.SelectedItem & ".db"
            Dim con As New SQLiteConnection("URI=file:" & dbfile)
            con.Open()
            Dim com As New SQLiteCommand(con)
            ' The four blocks cover every pairing of "All Results" (index 0) and a real value
            ' (index above 0). For example, altitude 0 with particle 2 counts only rows whose
            ' particle equals the selected item.
            If resultsaltitude_cb.SelectedIndex = 0 And resultsparticle_cb.SelectedIndex = 0 Then

                com.CommandText = "SELECT count(*) FROM `" & table & "`"
            End If
            If resultsaltitude_cb.SelectedIndex = 0 And resultsparticle_cb.SelectedIndex > 0 Then
                com.CommandText = "SELECT count(*) FROM `" & table & "` WHERE `particle`=@particle"
                ' Filter values are bound as parameters; only the table name is joined into the
                ' text.
                com.Parameters.AddWithValue("@particle", resultsparticle_cb.SelectedItem)
            End If
            If resultsaltitude_cb.SelectedIndex > 0 And resultsparticle_cb.SelectedIndex = 0 Then
                com.CommandText = "SELECT count(*) FROM `" & table & "` WHERE `altitude`=@altitude"
                com.Parameters.AddWithValue("@altitude", resultsaltitude_cb.SelectedItem)
            End If
            If resultsaltitude_cb.SelectedIndex > 0 And resultsparticle_cb.SelectedIndex > 0 Then
                com.CommandText = "SELECT count(*) FROM `" & table & "` WHERE `altitude`=@altitude AND `particle`=@particle"
                com.Parameters.AddWithValue("@altitude", resultsaltitude_cb.SelectedItem)
                com.Parameters.AddWithValue("@particle", resultsparticle_cb.SelectedItem)
            End If
            Dim reader As SQLiteDataReader = com.ExecuteReader()
            reader.Read()
            ' The "Records: " prefix is stripped by export_btn_Click to recover the number, so
            ' both places must keep the same wording.
            resultsrecords_lb.Text = "Records: " & reader(0)
            readdb_lb.Text = ""
            Refresh()
            reader.Close()
            con.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One button both starts and stops the export: the "Export" caption starts it, and any other
    ''' caption cancels the running worker.
    ''' </summary>
    Private Sub export_btn_Click(sender As Object, e As EventArgs) Handles export_btn.Click
        Try
            results_pgr.Value = 0
            If export_btn.Text = "Export" Then
                ' All four lists must have a selection, and the split size must pass the current
                ' scenario's positive-integer check, before anything is exported.
                If resultsid_cb.SelectedIndex < 0 Or resultscategory_cb.SelectedIndex < 0 Or resultsaltitude_cb.SelectedIndex < 0 Or resultsparticle_cb.SelectedIndex < 0 Or Not settingsObj.scenarioObj(settingsObj.currentscenario).check_positive_int(resultssplit_txt.Text) Then
                    MsgBox("Check parameters for exporting results", MsgBoxStyle.Exclamation, "DYASTIMA")
                    Exit Sub
                End If
                ' The record count is taken from the label text rather than requeried. It is
                ' passed to the worker as the 100% mark for progress.
                Dim records As String = resultsrecords_lb.Text.Replace("Records: ", "")
                If records = "0" Then
                    MsgBox("No records available", MsgBoxStyle.Exclamation, "DYASTIMA")
                    Exit Sub
                End If
                ' The caption changes to "Stop" here, and bgworker_results_RunWorkerCompleted
                ' changes it back.
                export_btn.Text = "Stop"
                results_pgr.Visible = True
                ' Index 0 ("All Results") becomes Nothing. The worker then reads every distinct
                ' altitude or particle itself instead of using a single value.
                Dim res_alt As String = resultsaltitude_cb.SelectedItem
                If resultsaltitude_cb.SelectedIndex = 0 Then
                    res_alt = Nothing
                End If
                Dim res_part As String = resultsparticle_cb.SelectedItem
                If resultsparticle_cb.SelectedIndex = 0 Then
                    res_part = Nothing
                End If
                ' The worker reads the argument array by position: run name, category index,
                ' altitude, particle, record count, split size.
                bgworker_results.RunWorkerAsync(New Object() {resultsid_cb.SelectedItem, resultscategory_cb.SelectedIndex, res_alt, res_part, records, resultssplit_txt.Text})
            Else
                ' CancelAsync only raises a flag. The worker checks it after each written row, so
                ' the export stops at the next row.
                bgworker_results.CancelAsync()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the rows of view_&lt;table&gt; for every chosen altitude and particle pair into CSV
    ''' files under the run's CSVs folder. A new file is started once the split size has been used
    ''' up.
    ''' </summary>
    Private Sub bgworker_results_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgworker_results.DoWork
        Dim con As SQLiteConnection = Nothing
        Dim csv As StreamWriter = Nothing
        Try
            ' The invariant culture makes numbers written to the CSV use a period as the decimal
            ' point. It also governs how the altitude string is converted to Double below.
            Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
            Dim path As String = e.Argument(0)
            Dim categoryidx As String = e.Argument(1)
            Dim altitude As String = e.Argument(2)
            Dim particle As String = e.Argument(3)
            Dim records As Integer = Convert.ToInt32(e.Argument(4))
            Dim splitrecords As Integer = Convert.ToInt32(e.Argument(5))
            Dim table As String = ""
            Dim header As String = ""
            Dim columns As Integer
            ' Each category sets its table, its CSV header and the count of leading view columns
            ' written per row. The column count must match the header's fields.
            Select Case categoryidx
                Case 0
                    table = "production_energy"
                    header = "ALTITUDE(m);PARTICLE;ENERGY_BIN(eV);FLUX(#/(m3*s));COUNTS(#)"
                    columns = 5
                Case 1
                    table = "layers_energy"
                    header = "ALTITUDE(m);DEPTH(g/cm2);DENSITY(kg/m3);PARTICLE;ENERGY_BIN(eV);FLUX(#/(m2*s));COUNTS(#)"
                    columns = 7
                Case 2
                    table = "layers_time"
                    header = "ALTITUDE(m);DEPTH(g/cm2);DENSITY(kg/m3);PARTICLE;TIME_BIN(sec);FLUX(#/(m2*s));AVG_ENERGY(eV);COUNTS(#)"
                    columns = 8
                Case 3
                    table = "layers_direction"
                    header = "ALTITUDE(m);DEPTH(g/cm2);DENSITY(kg/m3);PARTICLE;ZENITH_BIN(deg);AZIMUTH_BIN(deg);FLUX(#/(m2*s));AVG_ENERGY(eV);COUNTS(#)"
                    columns = 9
                Case 4
                    table = "layers_position"
                    header = "ALTITUDE(m);DEPTH(g/cm2);DENSITY(kg/m3);PARTICLE;LONGITUDE_BIN(km);LATITUDE_BIN(km);FLUX(#/(m2*s));AVG_ENERGY(eV);COUNTS(#)"
                    columns = 9
                Case 5
                    table = "layers_energy_deposit"
                    header = "ALTITUDE(m);DEPTH(g/cm2);DENSITY(kg/m3);PARTICLE;IONIZING(eV/(m3*s));NON_IONIZING(eV/(m3*s));COUNTS(#)"
                    columns = 7
                Case Else
                    table = ""
            End Select
            Dim dbfile As String = ".\results\" & path & "\" & path & ".db"
            con = New SQLiteConnection("URI=file:" & dbfile)
            con.Open()
            Dim com As New SQLiteCommand(con)
            ' Files are numbered from 1, such as layers_energy_1.csv, then layers_energy_2.csv.
            ' tmpsplitrecords counts down the rows still allowed in the current file.
            Dim csvcount As Integer = 1
            Dim tmpsplitrecords As Integer = splitrecords
            Dim reader As SQLiteDataReader
            Dim altlist As New List(Of Double)
            Dim recordsprooceded As Integer = 0
            ' With no altitude filter, every distinct altitude in the table is exported in
            ' ascending order. Otherwise only the given one is exported.
            If altitude = Nothing Then
                com.CommandText = "SELECT DISTINCT `altitude` FROM `" & table & "` ORDER BY `altitude` ASC"
                reader = com.ExecuteReader()
                Do While reader.Read()
                    altlist.Add(reader(0))
                Loop
                reader.Close()
            Else
                altlist.Add(altitude)
            End If
            If Not Directory.Exists(".\results\" & path & "\CSVs") Then
                Directory.CreateDirectory(".\results\" & path & "\CSVs")
            End If
            ' A StreamWriter opened this way overwrites any file of the same name left by an
            ' earlier export.
            csv = New StreamWriter(".\results\" & path & "\CSVs\" & table & "_" & csvcount & ".csv")
            csv.WriteLine(header)
            For a As Integer = 0 To altlist.Count - 1
                Dim particlelist As New List(Of String)
                ' With no particle filter, only particles that actually occur at this altitude are
                ' listed, so empty altitude and particle pairs are never queried.
                If particle = Nothing Then
                    com.CommandText = "SELECT DISTINCT `particle` FROM `" & table & "` WHERE `altitude`=@altitude ORDER BY `particle` ASC"
                    com.Parameters.Clear()
                    com.Parameters.AddWithValue("@altitude", altlist(a))
                    reader = com.ExecuteReader()
                    Do While reader.Read()
                        particlelist.Add(reader(0))
                    Loop
                    reader.Close()
                Else
                    particlelist.Add(particle)
                End If
                For p As Integer = 0 To particlelist.Count - 1
                    ' The split is checked only before each altitude and particle group, so a
                    ' group always lands in one file. For example, with a split of 1000, groups of
                    ' 800 and 500 rows both go into file 1 (1300 rows), and the next group opens
                    ' file 2.
                    If tmpsplitrecords <= 0 Then
                        ' Close CSV FILE and prepare a new one
                        csvcount = csvcount + 1
                        tmpsplitrecords = splitrecords
                        csv.Close()
                        csv = New StreamWriter(".\results\" & path & "\CSVs\" & table & "_" & csvcount & ".csv")
                        csv.WriteLine(header)
                    End If
                    ' Rows come from the view for this category, filtered to one altitude and
                    ' particle pair, and are written in the order the view returns them.
                    com.CommandText = "SELECT * FROM `view_" & table & "` WHERE `altitude`=@altitude AND `particle`=@particle"
                    com.Parameters.Clear()
                    com.Parameters.AddWithValue("@altitude", altlist(a))
                    com.Parameters.AddWithValue("@particle", particlelist(p))
                    reader = com.ExecuteReader()
                    Do While reader.Read()
                        Dim line As String = ""
                        ' Every field is followed by a semicolon, so each data line ends with one,
                        ' unlike the header.
                        For c As Integer = 0 To columns - 1
                            line = line & reader(c) & ";"
                        Next
                        csv.WriteLine(line)
                        tmpsplitrecords = tmpsplitrecords - 1
                        recordsprooceded = recordsprooceded + 1
                        ' Progress is reported every 1000 rows as a share of the record count. For
                        ' example, 3000 of 12000 rows reports 25.
                        If recordsprooceded Mod 1000 = 0 Then
                            bgworker_results.ReportProgress((100 * recordsprooceded) / records)
                        End If
                        ' On a stop request, the open file, reader and connection are closed, and
                        ' e.Cancel marks the run as cancelled. Files written so far stay on disk.
                        If bgworker_results.CancellationPending Then
                            csv.Close()
                            reader.Close()
                            con.Close()
                            e.Cancel = True
                            Exit Sub
                        End If
                    Loop
                    reader.Close()
                Next
            Next
            csv.Close()
            con.Close()
        Catch ex As Exception
            ' The writer and connection are declared before the Try, so whichever was opened can
            ' be closed here after a failure.
            If csv IsNot Nothing Then csv.Close()
            If con IsNot Nothing Then con.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this event on the UI thread, so the progress bar can be updated
    ''' directly.
    ''' </summary>
    Private Sub bgworker_results_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgworker_results.ProgressChanged
        Try
            results_pgr.Value = e.ProgressPercentage
            results_pgr.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after a normal finish, a stop or a caught error. It hides the progress bar and restores
    ''' the "Export" caption so the next click starts a new export.
    ''' </summary>
    Private Sub bgworker_results_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgworker_results.RunWorkerCompleted
        Try
            results_pgr.Visible = False
            export_btn.Text = "Export"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "HELP COMPONENT"
    ''' <summary>
    ''' One handler serves every help label. The clicked label is passed to help_message, and the
    ''' text it returns is shown in an information box.
    ''' </summary>
    Private Sub help_MouseClick(sender As Object, e As MouseEventArgs) Handles particle_hlp.MouseClick, _
                                                                                tracking_hlp.MouseClick, _
                                                                                production_hlp.MouseClick, _
                                                                                layerstype_hlp.MouseClick, _
                                                                                layers_hlp.MouseClick, _
                                                                                temperature_hlp.MouseClick, _
                                                                                composition_hlp.MouseClick, _
                                                                                spectrum_hlp.MouseClick, _
                                                                                density_hlp.MouseClick, _
                                                                                physics_hlp.MouseClick, _
                                                                                range_hlp.MouseClick, _
                                                                                northB_hlp.MouseClick, _
                                                                                eastB_hlp.MouseClick, _
                                                                                verticalB_hlp.MouseClick, _
                                                                                altitude_hlp.MouseClick, _
                                                                                pressure_hlp.MouseClick, _
                                                                                g_hlp.MouseClick, _
                                                                                radius_hlp.MouseClick, _
                                                                                width_hlp.MouseClick, _
                                                                                surface_hlp.MouseClick, _
                                                                                maxazimuth_hlp.MouseClick, _
                                                                                minazimuth_hlp.MouseClick, _
                                                                                maxzenith_hlp.MouseClick, _
                                                                                minzenith_hlp.MouseClick, _
                                                                                sectionend_hlp.MouseClick, _
                                                                                sectionstart_hlp.MouseClick, _
                                                                                runid_hlp.MouseClick, _
                                                                                id_hlp.MouseClick, _
                                                                                datasets_hlp.MouseClick, _
                                                                                library_hlp.MouseClick, _
                                                                                geometry_hlp.MouseClick, _
                                                                                resultsid_hlp.MouseClick, _
                                                                                resultssplit_hlp.MouseClick, _
                                                                                testgeometry_hlp.MouseClick, _
                                                                                track_spatial_hlp.MouseClick, _
                                                                                bins_hlp.MouseClick, _
                                                                                register_dosimetry_hlp.MouseClick, _
                                                                                planet_hlp.MouseClick, _
                                                                                simulation_hlp.MouseClick, _
                                                                                simulation1_hlp.MouseClick, _
                                                                                energyATproduction_hlp.MouseClick, _
                                                                                log_energyATproduction_hlp.MouseClick, _
                                                                                longitudeATtracking_hlp.MouseClick, _
                                                                                latitudeATtracking_hlp.MouseClick, _
                                                                                timeATtracking_hlp.MouseClick, _
                                                                                log_timeATtracking_hlp.MouseClick, _
                                                                                azimuthATtracking_hlp.MouseClick, _
                                                                                zenithATtracking_hlp.MouseClick, _
                                                                                energyATtracking_hlp.MouseClick, _
                                                                                log_energyATtracking_hlp.MouseClick, _
                                                                                dosimery_runid_hlp.MouseClick
        Try
            MsgBox(help_message(CType(sender, Label)), MsgBoxStyle.Information, "DYASTIMA operation helper")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
