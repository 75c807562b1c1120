Imports System.Globalization

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the section start, section end and composition grid from the form into the current
    ''' scenario at index currentcomposition. The navigation handlers call it before the index
    ''' changes, so edits land in the section that was on screen.
    ''' </summary>
    Private Sub write_composition()
        Try
            ' sectionstart, sectionend and composition are parallel lists indexed by
            ' currentcomposition, and the text is trimmed before it is stored.
            settingsObj.scenarioObj(settingsObj.currentscenario).sectionstart(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition) = sectionstart_txt.Text.Trim
            settingsObj.scenarioObj(settingsObj.currentscenario).sectionend(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition) = sectionend_txt.Text.Trim
            ' The grid goes to dg_to_dt together with the stored table at the same index. This is
            ' the counterpart of the dt_to_dg call in read_composition.
            dg_to_dt(composition, settingsObj.scenarioObj(settingsObj.currentscenario).composition.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition))
        Catch ex As Exception
            ' Errors are shown and not rethrown, so the calling handler carries on with its next
            ' step.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every field of the scenario at currentscenario into the controls, then its spectrum
    ''' and section at that scenario's own currentspectrum and currentcomposition. Load and scenario
    ''' navigation call it after they have set currentscenario.
    ''' </summary>
    Private Sub read_scenario()
        Try
            id_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).id
            radius_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).radius
            pressure_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).pressure
            g_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).g
            northB_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).northB
            eastB_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).eastB
            verticalB_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).verticalB
            ' Surface, geometry and layers type are combo boxes, so their stored values are
            ' matched against the list items rather than typed in.
            surface_txt.SelectedItem = settingsObj.scenarioObj(settingsObj.currentscenario).surface
            dt_to_dg(settingsObj.scenarioObj(settingsObj.currentscenario).temperature, temperature)
            width_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).width
            geometry_txt.SelectedItem = settingsObj.scenarioObj(settingsObj.currentscenario).geometry
            density_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).density
            physics_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).physics
            range_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).range
            altitude_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).altitude
            ' The layers type has to be selected before fill_layers runs, because fill_layers
            ' picks the column header from the combo's text.
            layerstype_txt.SelectedItem = settingsObj.scenarioObj(settingsObj.currentscenario).layerstype
            ' fill_layers clears the grid's columns, so it must run before the stored layers are
            ' loaded. In the other order the loaded rows would be wiped.
            fill_layers()
            ' The stored layers fill the single column that fill_layers just created.
            dt_to_dg(settingsObj.scenarioObj(settingsObj.currentscenario).layers, layers)
            dt_to_dg(settingsObj.scenarioObj(settingsObj.currentscenario).production_cut, production)
            dt_to_dg(settingsObj.scenarioObj(settingsObj.currentscenario).tracking_cut, tracking)
            dt_to_dg(settingsObj.scenarioObj(settingsObj.currentscenario).simulation_cut, simulation)
            energyATtracking_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).energyATtracking
            zenithATtracking_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).zenithATtracking
            azimuthATtracking_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).azimuthATtracking
            latitudeATtracking_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).latitudeATtracking
            longitudeATtracking_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).longitudeATtracking
            timeATtracking_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).timeATtracking
            energyATproduction_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).energyATproduction
            log_energyATtracking_chk.Checked = settingsObj.scenarioObj(settingsObj.currentscenario).log_energyATtracking
            log_timeATtracking_chk.Checked = settingsObj.scenarioObj(settingsObj.currentscenario).log_timeATtracking
            log_energyATproduction_chk.Checked = settingsObj.scenarioObj(settingsObj.currentscenario).log_energyATproduction
            track_spatial_chk.checked = settingsObj.scenarioObj(settingsObj.currentscenario).track_spatial
            register_dosimetry_chk.Checked = settingsObj.scenarioObj(settingsObj.currentscenario).register_dosimetry
            ' The spectrum and section are read last, each by its own method, so navigation inside
            ' a scenario can reload just that part.
            read_spectrum()
            read_composition()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows one spectrum: the particle, the zenith and azimuth limits and the spectrum table, all
    ''' taken from parallel lists at the scenario's currentspectrum. The previous and next handlers
    ''' change that index and then call this.
    ''' </summary>
    Private Sub read_spectrum()
        Try
            ' If an index lookup throws, the Catch reports it and the boxes after the failing one
            ' keep their old values.
            particle_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).particle.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
            maxzenith_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).maxzenith.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
            minzenith_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).minzenith.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
            maxazimuth_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).maxazimuth.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
            minazimuth_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).minazimuth.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
            ' The spectrum table is loaded last, through dt_to_dg into the spectrum grid.
            dt_to_dg(settingsObj.scenarioObj(settingsObj.currentscenario).spectrum.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum), spectrum)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of write_composition: shows the section start, section end and composition table
    ''' stored at currentcomposition.
    ''' </summary>
    Private Sub read_composition()
        Try
            sectionstart_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).sectionstart.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition)
            sectionend_txt.Text = settingsObj.scenarioObj(settingsObj.currentscenario).sectionend.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition)
            dt_to_dg(settingsObj.scenarioObj(settingsObj.currentscenario).composition.Item(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition), composition)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' PROGRAM STARTS HERE
    Private Sub mainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Declared outside the Try so the Catch can close the reader if deserializing fails.
        Dim myxml As System.IO.StreamReader = Nothing
        Try
            ' all decimals to have dot separator
            Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture

            ' check that the program was started with the expected launcher argument
            If Not (My.Application.CommandLineArgs.Count = 1) Or (My.Application.CommandLineArgs.Count = 1 AndAlso My.Application.CommandLineArgs(0) <> "dyastima_garrara") Then
                ' The check passes only with exactly one argument equal to the fixed token, the
                ' same token simulate_btn_Click passes first when it starts the simulation
                ' program. With validsender False, the FormClosing handler skips saving, so a
                ' refused start never rewrites the scenarios file.
                validsender = False
                MsgBox("Please use DYASTIMA.exe from the  DYASTIMA main folder")
                Me.Close()
            End If

            ' set the font of composition's first column
            composition.Columns(0).DefaultCellStyle.Font = New Font("Calibri", 12, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' One shared ToolTip serves every help label on the form.
            help = New ToolTip
            ' AutoPopDelay is in milliseconds, so each tip stays up for 10 seconds.
            help.AutoPopDelay = 10000
            ' put tooltips on labels
            help.SetToolTip(id_hlp, help_message(id_hlp))
            ' Each help label gets the text help_message returns for that same control.
            help.SetToolTip(planet_hlp, help_message(planet_hlp))
            help.SetToolTip(radius_hlp, help_message(radius_hlp))
            help.SetToolTip(pressure_hlp, help_message(pressure_hlp))
            help.SetToolTip(g_hlp, help_message(g_hlp))
            help.SetToolTip(northB_hlp, help_message(northB_hlp))
            help.SetToolTip(eastB_hlp, help_message(eastB_hlp))
            help.SetToolTip(verticalB_hlp, help_message(verticalB_hlp))
            help.SetToolTip(surface_hlp, help_message(surface_hlp))
            help.SetToolTip(composition_hlp, help_message(composition_hlp))
            help.SetToolTip(sectionstart_hlp, help_message(sectionstart_hlp))
            help.SetToolTip(sectionend_hlp, help_message(sectionend_hlp))
            help.SetToolTip(temperature_hlp, help_message(temperature_hlp))
            help.SetToolTip(spectrum_hlp, help_message(spectrum_hlp))
            help.SetToolTip(particle_hlp, help_message(particle_hlp))
            help.SetToolTip(minzenith_hlp, help_message(minzenith_hlp))
            help.SetToolTip(maxzenith_hlp, help_message(maxzenith_hlp))
            help.SetToolTip(minazimuth_hlp, help_message(minazimuth_hlp))
            help.SetToolTip(maxazimuth_hlp, help_message(maxazimuth_hlp))
            help.SetToolTip(simulation1_hlp, help_message(simulation1_hlp))
            help.SetToolTip(width_hlp, help_message(width_hlp))
            help.SetToolTip(geometry_hlp, help_message(geometry_hlp))
            help.SetToolTip(density_hlp, help_message(density_hlp))
            help.SetToolTip(physics_hlp, help_message(physics_hlp))
            help.SetToolTip(range_hlp, help_message(range_hlp))
            help.SetToolTip(altitude_hlp, help_message(altitude_hlp))
            help.SetToolTip(layers_hlp, help_message(layers_hlp))
            help.SetToolTip(layerstype_hlp, help_message(layerstype_hlp))
            help.SetToolTip(production_hlp, help_message(production_hlp))
            help.SetToolTip(simulation_hlp, help_message(simulation_hlp))
            help.SetToolTip(tracking_hlp, help_message(tracking_hlp))
            help.SetToolTip(bins_hlp, help_message(bins_hlp))
            help.SetToolTip(energyATtracking_hlp, help_message(energyATtracking_hlp))
            help.SetToolTip(log_energyATtracking_hlp, help_message(log_energyATtracking_hlp))
            help.SetToolTip(zenithATtracking_hlp, help_message(zenithATtracking_hlp))
            help.SetToolTip(azimuthATtracking_hlp, help_message(azimuthATtracking_hlp))
            help.SetToolTip(timeATtracking_hlp, help_message(timeATtracking_hlp))
            help.SetToolTip(log_timeATtracking_hlp, help_message(log_timeATtracking_hlp))
            help.SetToolTip(energyATproduction_hlp, help_message(energyATproduction_hlp))
            help.SetToolTip(log_energyATproduction_hlp, help_message(log_energyATproduction_hlp))
            help.SetToolTip(track_spatial_hlp, help_message(track_spatial_hlp))
            help.SetToolTip(longitudeATtracking_hlp, help_message(longitudeATtracking_hlp))
            help.SetToolTip(latitudeATtracking_hlp, help_message(latitudeATtracking_hlp))
            help.SetToolTip(register_dosimetry_hlp, help_message(register_dosimetry_hlp))
            help.SetToolTip(library_hlp, help_message(library_hlp))
            help.SetToolTip(datasets_hlp, help_message(datasets_hlp))
            help.SetToolTip(runid_hlp, help_message(runid_hlp))
            help.SetToolTip(testgeometry_hlp, help_message(testgeometry_hlp))
            help.SetToolTip(resultsid_hlp, help_message(resultsid_hlp))
            help.SetToolTip(resultssplit_hlp, help_message(resultssplit_hlp))
            help.SetToolTip(dosimery_runid_hlp, help_message(dosimery_runid_hlp))

            ' DYASTIMA's output runs pre-selection
            runid_cb.Items.Add("NEW RUN: Current Scenario")
            ' Index 0 is the new-run entry. simulate_btn_Click treats SelectedIndex 0 as a new run
            ' and higher indexes as existing results folders.
            runid_cb.SelectedIndex = 0

            ' EXISTING SCENARIO
            If System.IO.File.Exists(".\DYASTIMA_files\scenarios.xml") Then
                ' read the xml file
                myxml = New System.IO.StreamReader(".\DYASTIMA_files\scenarios.xml")
                ' The serializer is built for the settings type, the same type writeXML uses, so
                ' the file written on close reads back here.
                Dim serializer = New System.Xml.Serialization.XmlSerializer(GetType(settings))
                settingsObj = serializer.Deserialize(myxml)
                ' The reader is closed before the scenario is shown, so the file isn't held open
                ' during the session and writeXML can replace it on close.
                myxml.Close()
                ' read scenario #1
                read_scenario()

                ' The library and datasets folders belong to settings, not to a scenario, so every
                ' scenario shares them.
                library_txt.Text = settingsObj.library
                datasets_txt.Text = settingsObj.datasets

            Else
                ' NEW SCENARIO
                settingsObj = New settings
                ' Without a saved file, a fresh settings object gets its first scenario.
                ' read_scenario isn't called here, so the controls keep their designer values.
                settingsObj.newscenario

            End If

            ' The three counters are refreshed in both branches, once settingsObj exists.
            scenario_label()
            spectrum_label()
            composition_label()


        Catch ex As Exception
            ' Only the reader needs releasing here; the error is then shown to the user.
            If myxml IsNot Nothing Then myxml.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads a small text file of download details and keeps them in form fields. In order, it
    ''' holds the library base address, the library archive name, the folder that archive unpacks
    ''' to, the dataset base address, and then three comma-separated lists. Both download buttons
    ''' call it before they start a download.
    ''' </summary>
    Private Sub catch_geant4links()
        Dim myresponse As System.Net.WebResponse = Nothing
        Try
            ' taking the latest links for geant4 from the website
            Dim myrequest As System.Net.WebRequest = System.Net.HttpWebRequest.Create("https://downloads.example/apps/dyastima/geant4links")
            ' GetResponse is synchronous, so the UI thread waits for the server.
            myresponse = myrequest.GetResponse()
            Dim datastream As System.IO.StreamReader = New System.IO.StreamReader(myresponse.GetResponseStream())

            ' The lines are read in a fixed order. A missing line makes ReadLine return Nothing,
            ' and the Split calls below then throw, which the Catch reports.
            library_url = datastream.ReadLine()
            library_file = datastream.ReadLine()
            library_extracted = datastream.ReadLine()
            datasets_url = datastream.ReadLine()
            ' datasets_files, datasets_extracted and datasets_enviromental are parallel by
            ' position. simulate_btn_Click sets the variable at index i to the datasets folder
            ' joined with the extracted folder at the same i, and the dataset download walks
            ' datasets_files in order.
            datasets_files = datastream.ReadLine().Split(",")
            datasets_extracted = datastream.ReadLine().Split(",")
            datasets_enviromental = datastream.ReadLine().Split(",")

            datastream.Close()
            myresponse.Close()

        Catch ex As Exception
            ' The response is closed on failure too, so the connection is released.
            If myresponse IsNot Nothing Then myresponse.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The spectrum on screen is saved before the index moves, so leaving it doesn't lose edits.
    ''' </summary>
    Private Sub previousspectrum_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles previousspectrum_btn.Click
        Try
            ' save current spectrum
            write_spectrum()
            ' spectrum_label disables this button at index 0, so this path never takes the index
            ' below zero.
            settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum -= 1
            ' read previous spectrum
            read_spectrum()
            spectrum_label()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moving past the last spectrum creates a new one instead of stopping, so the next button is
    ''' never disabled.
    ''' </summary>
    Private Sub nextspectrum_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles nextspectrum_btn.Click
        Try
            ' save current spectrum
            write_spectrum()
            settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum += 1
            ' read next spectrum; in case it doesn't exist... create new spectrum
            If settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum > (settingsObj.scenarioObj(settingsObj.currentscenario).particle.Count - 1) Then
                settingsObj.scenarioObj(settingsObj.currentscenario).newspectrum()
            End If
            read_spectrum()
            spectrum_label()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the 1-based spectrum position and enables the previous button only when a spectrum
    ''' comes before this one.
    ''' </summary>
    Private Sub spectrum_label()
        Try
            ' + binds tighter than &, so the index is incremented before joining. Index 0 of 3
            ' spectra reads "particle 1 of 3".
            spectrumcount_lb.Text = "particle " & settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum + 1 & " of " & settingsObj.scenarioObj(settingsObj.currentscenario).spectrum.Count
            If settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum = 0 Then
                previousspectrum_btn.Enabled = False
            Else
                previousspectrum_btn.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The same save, move and reload sequence as for spectra, applied to sections.
    ''' </summary>
    Private Sub previouscomposition_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles previoussection_btn.Click
        Try
            ' save current composition
            write_composition()
            settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition -= 1
            ' read previous composition
            read_composition()
            composition_label()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub nextcomposition_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles nextsection_btn.Click
        Try
            ' save current composition
            write_composition()
            settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition += 1
            ' read next composition; in case it doesn't exist... create new composition
            If settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition > (settingsObj.scenarioObj(settingsObj.currentscenario).composition.Count - 1) Then
                settingsObj.scenarioObj(settingsObj.currentscenario).newcomposition()
            End If
            read_composition()
            composition_label()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub composition_label()
        Try
            ' Index 1 of 4 sections reads "section 2 of 4".
            sectioncount_lb.Text = "section " & settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition + 1 & " of " & settingsObj.scenarioObj(settingsObj.currentscenario).composition.Count
            If settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition = 0 Then
                previoussection_btn.Enabled = False
            Else
                previoussection_btn.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the scenario on screen and resets its spectrum and section indexes. It then moves to
    ''' the previous scenario and reloads all controls and counters.
    ''' </summary>
    Private Sub previousscenario_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles previousscenario_btn.Click
        Try
            ' save current scenario
            write_scenario()

            ' set spectrum and composition to #1, so if we get back they'll show from the very beginning
            settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum = 0
            ' These resets apply to the scenario being left, before currentscenario changes.
            settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition = 0

            ' scenario_label disables this button at scenario 0, which keeps the index in range.
            settingsObj.currentscenario -= 1
            read_scenario()

            scenario_label()
            spectrum_label()
            composition_label()
            ' The view returns to the first tab for the newly shown scenario.
            scenario_tabs.SelectedTab = planet_tab

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub nextscenario_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles nextscenario_btn.Click
        Try
            ' save current scenario
            write_scenario()

            ' set spectrum and composition to #1, so if we get back they'll show from the very beginning
            settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum = 0
            settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition = 0

            settingsObj.currentscenario += 1
            ' For example, with one scenario, index 0 becomes 1, and 1 > 0, so newscenario creates
            ' the second scenario before read_scenario reads it.
            If settingsObj.currentscenario > (settingsObj.scenarioObj.Count - 1) Then
                settingsObj.newscenario()
            End If
            read_scenario()

            scenario_label()
            spectrum_label()
            composition_label()
            scenario_tabs.SelectedTab = planet_tab

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub scenario_label()
        Try
            ' Index 2 with 5 scenarios reads "scenario 3 of 5".
            scenariocount_lb.Text = "scenario " & settingsObj.currentscenario + 1 & " of " & settingsObj.scenarioObj.Count
            If settingsObj.currentscenario = 0 Then
                previousscenario_btn.Enabled = False
            Else
                previousscenario_btn.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Serializes the whole settings object, every scenario plus the library and datasets folders,
    ''' to the file mainForm_Load reads. The StreamWriter replaces any existing file, and the path
    ''' is relative to the working directory, so the DYASTIMA_files folder must exist there.
    ''' </summary>
    Private Sub writeXML()
        Dim myxml As System.IO.StreamWriter = Nothing
        Try
            myxml = New System.IO.StreamWriter(".\DYASTIMA_files\scenarios.xml")
            Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(settings))
            ser.Serialize(myxml, settingsObj)
            myxml.Close()

        Catch ex As Exception
            ' Closing in the Catch releases the file even when serialization fails partway.
            If myxml IsNot Nothing Then myxml.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On each close of a validly started form, the scenario on screen and the two folder boxes are
    ''' copied into settingsObj, and the whole object is written out.
    ''' </summary>
    Private Sub mainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            'write current scenario
            If validsender Then
                ' write_scenario runs first so the last edits are part of what writeXML saves.
                write_scenario()
                settingsObj.library = library_txt.Text.Trim
                settingsObj.datasets = datasets_txt.Text.Trim
                ' set spectrum and composition to #1, so if we get back they'll show from the very beginning
                settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum = 0
                settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition = 0
                ' writeXML runs last, after the indexes were reset, so the saved file reopens at
                ' the first spectrum and section.
                writeXML()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' layerstype holds the index committed last time. Comparing it with the new index separates a
    ''' real switch between the two layer types from a reselection of the same one.
    ''' </summary>
    Private Sub layerstype_txt_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles layerstype_txt.SelectionChangeCommitted
        Try
            ' ask if I wanna delete the values when switching from altitude to depth or vice versa
            Dim empty As Boolean = True
            ' Any cell holding a value marks the grid as not empty.
            For row As Integer = 0 To (layers.RowCount - 1)
                For col As Integer = 0 To (layers.ColumnCount - 1)
                    If layers.Item(col, row).Value IsNot Nothing Then
                        empty = False
                    End If
                Next
            Next

            ' if the table is empty, fill it with no hesitations and without asking
            If empty = True Then
                ' An empty grid is rebuilt for the new type without asking.
                fill_layers()
            End If

            ' if the table is NOT empty and you switch from altitude to depth or vice versa
            If empty = False And layerstype_txt.SelectedIndex <> layerstype Then
                ' When the grid has values and the type really changed, rebuilding discards them,
                ' so the user must confirm first.
                If MsgBox("The values will be deleted. Continue?", vbOKCancel, "DYASTIMA") = MsgBoxResult.Ok Then
                    fill_layers()
                Else
                    ' Cancel flips the selection back: 1 - index maps 0 to 1 and 1 to 0, which
                    ' covers a two-item list. Setting SelectedIndex from code doesn't raise
                    ' SelectionChangeCommitted, so this handler isn't re-entered.
                    layerstype_txt.SelectedIndex = 1 - layerstype_txt.SelectedIndex
                End If
            End If

            ' Stored whatever the outcome, so after a cancel it holds the restored index.
            layerstype = layerstype_txt.SelectedIndex
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the layers grid as a single column whose header depends on the selected type.
    ''' Clearing the columns drops every value in the grid.
    ''' </summary>
    Private Sub fill_layers()
        Try
            ' switch from altitude to depth
            layers.Columns.Clear()
            ' Only the exact texts "ALTITUDE" and "DEPTH" produce a column. Any other text leaves
            ' the grid with no columns.
            If layerstype_txt.Text = "ALTITUDE" Then
                layers.columns.Add("layer_1", "Altitude (m)")
                layers.AllowUserToAddRows = True
                layers.AllowUserToDeleteRows = True
                ' The column can't be resized or sorted by a header click, so rows stay in the
                ' order they were entered.
                layers.Columns(0).Resizable = DataGridViewTriState.False
                layers.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            End If
            If layerstype_txt.Text = "DEPTH" Then
                layers.columns.Add("layer_1", "Atmospheric Depth (g/cm²)")
                layers.AllowUserToAddRows = True
                layers.AllowUserToDeleteRows = True
                layers.Columns(0).Resizable = DataGridViewTriState.False
                layers.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
