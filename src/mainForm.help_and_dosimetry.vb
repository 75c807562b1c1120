' Supplies the form's help texts and runs its dosimetry tab. help_message turns a help label into
' its explanatory text. Other handlers keep the result and phantom input controls enabled or
' visible to match the current checkbox and radio button states. The run ID list is rebuilt each
' time it drops down, and both the simulate and export buttons read the selected entry from it.
' Simulating validates the inputs, builds a positional command line and a Geant4 environment for
' the external dosimetry executable, refuses to start if a process for that run is already open,
' then closes the form; exporting copies the database's result view into a semicolon-separated CSV
' file.
Imports System.Runtime.InteropServices

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Function help_message(ByVal x As Label) As String
        Try
            Dim message As String = Nothing
            ' Each help label is matched by its Name against the named labels. A label not listed
            ' leaves message as Nothing, so the caller gets Nothing back; an exception is shown in
            ' a message box and also yields Nothing.
            Select Case x.Name
                Case id_hlp.Name
                    ' Chr(34) inserts a double quote, which cannot appear bare inside the string
                    ' literal.
                    message = "Name of the simulation scenario" & vbCrLf & "Blank spaces and special characters ( / \ : * ? " & Chr(34) & " < > | ) are not allowed"
                Case planet_hlp.Name
                    message = "Settings describing the Planet"
                Case radius_hlp.Name
                    message = "Radius of the planet in Km"
                Case pressure_hlp.Name
                    message = "Surface pressure of the planet in mbar"
                Case g_hlp.Name
                    message = "Surface gravitational accelaration in m/s" & ChrW(178)
                Case northB_hlp.Name
                    message = "North-South component of the magnetic field in nT" & vbCrLf & _
                              "Positive values are towards North direction" & vbCrLf & _
                              "Values can be found at http://www.ngdc.noaa.gov/geomag/"
                Case eastB_hlp.Name
                    message = "East-West component of the magnetic field in nT" & vbCrLf & _
                             "Positive values are towards East direction" & vbCrLf & _
                             "Values can be found at http://www.ngdc.noaa.gov/geomag/"
                Case verticalB_hlp.Name
                    message = "Downward-Upward component of the magnetic field in nT" & vbCrLf & _
                             "Positive values are towards downward direction" & vbCrLf & _
                             "Values can be found at http://www.ngdc.noaa.gov/geomag/"
                Case surface_hlp.Name
                    message = "Surface type of the planet. Available choices are NONE, typical GROUND composition of Earth and SEA water."
                Case composition_hlp.Name
                    message = "Composition of the atmosphere" & vbCrLf & _
                              "The user should define sequential sections from the bottom to the top of the atmosphere" & vbCrLf & _
                              "For each section, Molecule type - Abundance(%Vol) pairs should be defined" & vbCrLf & _
                              "Abundances in each section should sum to 100%"
                Case sectionstart_hlp.Name
                    message = "Bottom altitude of the section in m" & vbCrLf & _
                              "It should be equal to the top altitude of the previous section"
                Case sectionend_hlp.Name
                    message = "Top altitude of the section in m"
                Case temperature_hlp.Name
                    message = "Temperature of the atmosphere" & vbCrLf & _
                              "The user should define Altitude(m) - Temprerature(°C) pairs from bottom to top of the atmosphere"
                Case spectrum_hlp.Name
                    message = "Differential spectra of Cosmic Rays" & vbCrLf & _
                              "Each spectrum is defined as Energy/nucleon - Flux pairs" & vbCrLf & _
                              "Units are MeV/n - Particles/(m²·Sr·s·MeV/n) respectively"
                Case particle_hlp.Name
                    message = "Particle name according to Geant4 notation. Examples can be found in Geant4 documentation."
                Case minzenith_hlp.Name
                    message = "Minimum zenith angle of the incoming particles in degrees"
                Case maxzenith_hlp.Name
                    message = "Maximum zenith angle of the incoming particles in degrees"
                Case minazimuth_hlp.Name
                    message = "Minimum azimuth angle of the incoming particles in degrees"
                Case maxazimuth_hlp.Name
                    message = "Maximum azimuth angle of the incoming particles in degrees"
                Case simulation1_hlp.Name
                    message = "Settings regarding the simulation parameters"
                Case width_hlp.Name
                    message = "The horizontal dimension of the simulation area in Km" & vbCrLf & _
                              "Representative value is 500-800 Km"
                Case geometry_hlp.Name
                    message = "The shape of the atmosphere" & vbCrLf & _
                              "FLAT model provides speed - the atmosphere is a rectangular box" & vbCrLf & _
                              "SPHERE model provides accuracy - the atmosphere is spherical to represent the curvature of the planet"
                Case density_hlp.Name
                    message = "Percentage decrease (%) of the density within the layers," & vbCrLf & _
                              "used for the division of the atmosphere in slices." & vbCrLf & _
                              "Representative value is 5%"
                Case physics_hlp.Name
                    message = "Reference physics list of Geant4 that is used in the simulation" & vbCrLf & _
                              "Optimal physics lists are predefined" & vbCrLf & _
                              "The user can declare another reference physics list than the predefined ones"
                Case range_hlp.Name
                    message = "Production range cut of the particles in m" & vbCrLf & _
                              "Particles of a range smaller than the range cut are not produced" & vbCrLf & _
                              "Optimal value is 1m" & vbCrLf & _
                              "Small values increase accuracy with a trade off to performance"

                Case altitude_hlp.Name
                    message = "Altitude of the particle source in m"
                Case layers_hlp.Name
                    message = "Altitude in which the tracking of particles is performed" & vbCrLf & _
                              "The layers can be defined either in altitude (m) or in atmospheric depth (g/cm²)"
                Case layerstype_hlp.Name
                    message = "Selection between altitude(m) or atmospheric depth(g/cm²) for the definition of tracking layers"
                Case production_hlp.Name
                    message = "Energy cuts for the production of particles" & vbCrLf & _
                              "Particles with energy smaller than the defined value are excluded from the production" & vbCrLf & _
                              "Pairs of Particle name(Geant4 notation) - Energy(MeV)" & vbCrLf & _
                              "A negative energy value excludes the particles completely from the production"
                Case simulation_hlp.Name
                    message = "Energy cuts for the simulation of particles" & vbCrLf & _
                               "Particles with energy smaller than the defined value are excluded from the simulation" & vbCrLf & _
                               "Pairs of Particle name(Geant4 notation) - Energy(MeV)" & vbCrLf & _
                               "A negative energy value excludes the particles completely from the simulation"
                Case tracking_hlp.Name
                    message = "Energy cuts for the tracking of particles" & vbCrLf & _
                              "Particles with energy smaller than the defined value are excluded from the tracking" & vbCrLf & _
                              "Pairs of Particle name(Geant4 notation) - Energy(MeV)" & vbCrLf & _
                              "A negative energy value excludes the particles completely from the tracking"
                Case bins_hlp.Name
                    message = "Range of bins that are used in histograms"
                Case energyATtracking_hlp.Name
                    message = "Energy range bin of particles at each tracking layer."
                Case log_energyATtracking_hlp.Name
                    message = "Check to use bins in logarithmic scale"
                Case zenithATtracking_hlp.Name
                    message = "Zenith angle range bin of particles at each tracking layer"
                Case azimuthATtracking_hlp.Name
                    message = "Azimuth angle range bin of particles at each tracking layer"
                Case timeATtracking_hlp.Name
                    message = " Arrival time range bins of particles at each tracking layer"
                Case log_timeATtracking_hlp.Name
                    message = "Check to use bins in logarithmic scale"
                Case energyATproduction_hlp.Name
                    message = "Energy range bin of particles at production time and altitude"
                Case log_energyATproduction_hlp.Name
                    message = "Check to use bins in logarithmic scale"
                Case track_spatial_hlp.Name
                    message = "Tracking of the horizontal position of particles" & vbCrLf & _
                              "This is useful only for directional beams in order to study the horizontal dimension of the shower" & vbCrLf & _
                              "The tracking increases significantly the required disk space"
                Case longitudeATtracking_hlp.Name
                    message = "Longitudinal range bin of particles at each atmospheric layer"
                Case latitudeATtracking_hlp.Name
                    message = "Latitudinal range bin of particles at each atmospheric layer"
                Case register_dosimetry_hlp.Name
                    message = "Check only if you wish to perform dosimetry simulation.This will increase significantly the required disk space"
                Case library_hlp.Name
                    message = "Folder in which the Geant4 dlls (bin folder) are located" & vbCrLf & _
                              "Geant4 Version: 10.4.p2" & vbCrLf & _
                              "Visit http://geant4.web.cern.ch/geant4/support/source_archive.shtml or download via the form"
                Case datasets_hlp.Name
                    message = "Folder in which the Geant4 datasets are located" & vbCrLf & _
                              "Geant4 Version: 10.4.p2" & vbCrLf & _
                              "Visit http://geant4.web.cern.ch/geant4/support/source_archive.shtml or download via the form"
                Case runid_hlp.Name
                    message = "Starts a new simulation or resumes a previous one for the defined number of events"
                Case testgeometry_hlp.Name
                    message = "Simulation of 1 particle with specific energy, zenith and azimuth angle" & vbCrLf & _
                              "The result is exported in HepRep format that can be viewed with the HepRApp Browser" & vbCrLf & _
                              "Visit http://www.slac.stanford.edu/~perl/HepRApp/"
                Case resultsid_hlp.Name
                    message = "Export of the results in .csv files"
                Case resultssplit_hlp.Name
                    message = "The line after which a new file is created" & vbCrLf & _
                              "The results are extracted from the DB in altitude-particle sets"

                Case dosimery_runid_hlp.Name
                    message = "Select the run ID to perform a new simulation for dosimetry calculations. The simulation settings concern 1) number of iterations 2) required physics list 3) phantom (selection between a cylindrical phantom or ICRU phantom)"


            End Select
            ' message is still Nothing here when no Case matched.
            Return message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs whenever the list opens, so runs finished since the last open appear without restarting
    ''' the form. Clearing first keeps repeated opens from adding duplicate entries. With no results
    ''' folder, the list stays empty. The relative paths resolve against the process's current
    ''' directory.
    ''' </summary>
    Private Sub dosimetry_runid_cb_DropDown(sender As Object, e As System.EventArgs) Handles dosimetry_runid_cb.DropDown
        Try
            dosimetry_runid_cb.Items.Clear()
            If IO.Directory.Exists(".\results") Then
                Dim ids() As String = IO.Directory.GetDirectories(".\results")
                For Each dir As String In ids
                    Dim folder As New IO.DirectoryInfo(dir)
                    ' A subfolder is offered only when it holds a database named after itself; for
                    ' example, folder run1 needs run1\run1_DOSIMETRY.db.
                    If IO.File.Exists(".\results\" & folder.Name & "\" & folder.Name & "_DOSIMETRY.db") Then
                        dosimetry_runid_cb.Items.Add(folder.Name)
                    End If

                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four checkboxes and recomputes every dependent control from the
    ''' current check states rather than from sender. The outcome is therefore the same whichever
    ''' box changed.
    ''' </summary>
    Private Sub results_chk_changed(sender As Object, e As System.EventArgs) Handles track_spatial_chk.CheckedChanged, log_energyATproduction_chk.CheckedChanged, log_energyATtracking_chk.CheckedChanged, log_timeATtracking_chk.CheckedChanged
        Try
            ' Checking a logarithmic-scale box disables the matching bin range text box, while the
            ' spatial tracking box below does the opposite and enables the longitude and latitude
            ' boxes.
            energyATtracking_txt.Enabled = Not log_energyATtracking_chk.Checked
            timeATtracking_txt.Enabled = Not log_timeATtracking_chk.Checked
            longitudeATtracking_txt.Enabled = track_spatial_chk.Checked
            latitudeATtracking_txt.Enabled = track_spatial_chk.Checked
            energyATproduction_txt.Enabled = Not log_energyATproduction_chk.Checked
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dosimetry_simulate_btn_Click(sender As System.Object, e As System.EventArgs) Handles dosimetry_simulate_btn.Click
        Try
            ' A run ID must be picked first, because later steps build file paths and the command
            ' line from the selected item.
            If Me.dosimetry_runid_cb.SelectedIndex < 0 Then
                MsgBox("Select a Run ID", MsgBoxStyle.Exclamation, "DYASTIMA")
                Exit Sub
            End If
            ' Validation is delegated to the current scenario object, passing the trimmed texts
            ' and the three phantom radio states. A False result stops here, so nothing below ever
            ' sees values that failed this check.
            If Not settingsObj.scenarioObj(settingsObj.currentscenario).check_dosimetry_arguments(Me.dosimetry_particles_per_read_txt.Text.Trim, _
                                                                                           Me.dosimetry_source_distance_txt.Text.Trim, _
                                                                                           Me.dosimetry_source_dimension_txt.Text.Trim, _
                                                                                           Me.dosimetry_iterations_txt.Text.Trim, _
                                                                                           Me.dosimetry_physics_txt.Text.Trim, _
                                                                                           Me.dosimetry_phantom_height_txt.Text.Trim, _
                                                                                           Me.dosimetry_phantom_width_txt.Text.Trim, _
                                                                                           Me.dosimetry_phantom_material_txt.Text.Trim, _
                                                                                           Me.dosimetry_phantom_rdb.Checked, Me.dosimetry_icru_rdb.Checked, Me.dosimetry_h10_rdb.Checked) Then
                MsgBox("Check dosimetry parameters", MsgBoxStyle.Exclamation, "DYASTIMA")
                Exit Sub
            End If
            ' Both Geant4 folders must exist. The library folder is added to the child's Path, and
            ' the datasets folder is the base of every dataset variable set below.
            If Not IO.Directory.Exists(Me.library_txt.Text.Trim) Or Not IO.Directory.Exists(Me.datasets_txt.Text.Trim) Then
                MsgBox("Check Geant4 folders", MsgBoxStyle.Exclamation, "DYASTIMA")
                Exit Sub
            End If

            Dim run_id As String = Nothing
            Dim args As String = Nothing
            run_id = dosimetry_runid_cb.SelectedItem
            ' The database is checked again here, since it may have been removed after the
            ' dropdown listed the run.
            If Not IO.File.Exists(".\results\" & run_id & "\" & run_id & "_DOSIMETRY.db") Then
                MsgBox("File " & run_id & "_DOSIMETRY.db not found", MsgBoxStyle.Exclamation, "DYASTIMA")
                Exit Sub
            End If
            ' The command line is positional: a fixed first token, then run ID, particles per
            ' read, source distance, source dimension, iterations and physics list, separated by
            ' single spaces. Commas become dots only in the decimal fields, so a source distance
            ' typed as 1,5 is passed as 1.5.
            args = "dyastima_garrara " & run_id & " " & Me.dosimetry_particles_per_read_txt.Text.Trim & " " & Me.dosimetry_source_distance_txt.Text.Trim.Replace(",", ".") & " " & _
                                                                     Me.dosimetry_source_dimension_txt.Text.Trim & " " & _
                                                                     Me.dosimetry_iterations_txt.Text.Trim & " " & _
                                                                     Me.dosimetry_physics_txt.Text.Trim
            ' The custom phantom adds the keyword custom followed by height, width and material,
            ' in that order. The ICRU and H10 choices below add one keyword each, and every
            ' checked radio appends its own part.
            If Me.dosimetry_phantom_rdb.Checked Then
                args = args & " custom " & Me.dosimetry_phantom_height_txt.Text.Trim.Replace(",", ".") & " " & _
                       Me.dosimetry_phantom_width_txt.Text.Trim.Replace(",", ".") & " " & _
                       Me.dosimetry_phantom_material_txt.Text.Trim
            End If


            If dosimetry_icru_rdb.Checked Then
                args &= " icru"
            End If
            If dosimetry_h10_rdb.Checked Then
                args &= " h10"
            End If

            Dim datasets_mainpath As String = Me.datasets_txt.Text.Trim
            ' The trailing backslash lets dataset folder names be appended directly. For example,
            ' D:\data becomes D:\data\, and each variable then points at D:\data\ followed by its
            ' entry from datasets_extracted.
            If datasets_mainpath.EndsWith("\") = False Then datasets_mainpath = datasets_mainpath & "\"

            Dim p As New ProcessStartInfo("DYASTIMA_DOSIMETRY.exe")
            p.Arguments = args
            ' Environment variables in ProcessStartInfo reach the child only when shell execute is
            ' off. The changes below affect only the started process, not this one.
            p.UseShellExecute = False
            ' The library folder is appended to Path only when its text does not already occur
            ' anywhere in Path.
            If p.EnvironmentVariables.Item("Path").IndexOf(Me.library_txt.Text.Trim) < 0 Then
                p.EnvironmentVariables("Path") = p.EnvironmentVariables("Path") & ";" & Me.library_txt.Text.Trim
            End If
            ' datasets_enviromental and datasets_extracted are read as parallel lists paired by
            ' index: each variable name gets the folder at the same position.
            For i = 0 To (datasets_enviromental.Count - 1)
                ' Adding a key that already exists would throw, hence the separate branch that
                ' overwrites an inherited value.
                If Not p.EnvironmentVariables.ContainsKey(datasets_enviromental(i)) Then
                    p.EnvironmentVariables.Add(datasets_enviromental(i), datasets_mainpath & datasets_extracted(i))
                Else
                    p.EnvironmentVariables(datasets_enviromental(i)) = datasets_mainpath & datasets_extracted(i)
                End If
            Next

            ' Process names are given without the .exe extension. A run is refused if a simulation
            ' process whose window title names this run ID is open. The same applies to a
            ' dosimetry process carrying the title set at the end of this method. Matching is by
            ' exact window title.
            Dim processes As Process() = Process.GetProcessesByName("DYASTIMA_SIMULATION")
            For Each proc In processes
                If proc.MainWindowTitle = "DYASTIMA RUN ID: " & run_id Then
                    MsgBox("Simulation for RUN ID: " & run_id & " is already running", MsgBoxStyle.Exclamation, "DYASTIMA")
                    Exit Sub
                End If
            Next

            Dim processes_garrara As Process() = Process.GetProcessesByName("DYASTIMA_DOSIMETRY")
            For Each proc In processes_garrara
                If proc.MainWindowTitle = "DYASTIMA DOSIMETRY RUN ID: " & run_id Then
                    MsgBox("Simulation for DOSIMETRY RUN ID: " & run_id & " is already running", MsgBoxStyle.Exclamation, "DYASTIMA")
                    Exit Sub
                End If
            Next

            Dim simprocess As Process = Process.Start(p)
            ' The pause gives the new process time to create its main window before its handle is
            ' read. The title set next is the one the dosimetry check above looks for on a later
            ' click.
            Threading.Thread.Sleep(500)
            SetWindowText(simprocess.MainWindowHandle, "DYASTIMA DOSIMETRY RUN ID: " & run_id)
            ' The form closes only after a successful start; an exception anywhere earlier is
            ' shown in a message box and the form stays open.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the selected run's dosimetry database to CSVs\dosimetry.csv inside the run folder.
    ''' The connection and the writer are declared outside Try so that the Catch can close whichever
    ''' of them was opened.
    ''' </summary>
    Private Sub dosimetry_export_btn_Click(sender As System.Object, e As System.EventArgs) Handles dosimetry_export_btn.Click
        Dim m_dbConnection As SQLite.SQLiteConnection = Nothing
        Dim dosimetry_result As System.IO.StreamWriter = Nothing
        Try
            If Me.dosimetry_runid_cb.SelectedIndex < 0 Then
                MsgBox("Select a Run ID", MsgBoxStyle.Exclamation, "DYASTIMA")
                Exit Sub
            End If
            Dim runid As String = Me.dosimetry_runid_cb.SelectedItem

            Dim db As String = ".\results\" & runid & "\" & runid & "_DOSIMETRY.db"
            ' The connection string uses the URI=file: form, pointing at the same relative
            ' database path the dropdown checks for.
            m_dbConnection = New SQLite.SQLiteConnection("URI=file:" & db)
            m_dbConnection.Open()
            Dim m_command As New SQLite.SQLiteCommand(m_dbConnection)

            ' The folder must exist first, because the StreamWriter constructor does not create
            ' missing directories.
            If Not System.IO.Directory.Exists(".\results\" & runid & "\CSVs") Then
                System.IO.Directory.CreateDirectory(".\results\" & runid & "\CSVs")
            End If

            Dim reader As SQLite.SQLiteDataReader
            ' Opening the writer with only a path overwrites an earlier dosimetry.csv instead of
            ' appending to it.
            dosimetry_result = New System.IO.StreamWriter(".\results\" & runid & "\CSVs\dosimetry.csv")
            ' The header lists nine semicolon-separated columns. Each row below writes columns 0
            ' to 8 of view_results by position, so the view's column order must match this header.
            dosimetry_result.WriteLine("SETUP;ALTITUDE(m);DEPTH(g/cm2);DENSITY(kg/m3);PARTICLE;NON_IONIZING_ENERGY(J/s);IONIZING_ENERGY(J/s);RADIATION_DOSE(Gy/s);EQUIVELENT_RADIATION_DOSE(Sv/s)")
            m_command.CommandText = "SELECT * FROM `view_results`"
            reader = m_command.ExecuteReader
            While reader.Read
                dosimetry_result.WriteLine(reader(0) & ";" & reader(1) & ";" & reader(2) & ";" & reader(3) & ";" & reader(4) & ";" & reader(5) & ";" & reader(6) & ";" & reader(7) & ";" & reader(8))
            End While
            reader.Close()

            ' Closing the writer flushes any buffered rows to disk. The completion message appears
            ' only after both the writer and the connection are closed.
            dosimetry_result.Close()
            m_dbConnection.Close()
            MsgBox("Export of results is completed", MsgBoxStyle.Information, "DYASTIMA")
        Catch ex As Exception
            ' Only the handles are closed on failure, so a partly written CSV may remain on disk.
            If dosimetry_result IsNot Nothing Then dosimetry_result.Close()
            If m_dbConnection IsNot Nothing Then m_dbConnection.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all three radio buttons. Visibility depends only on whether the custom phantom
    ''' radio is checked, so choosing ICRU or H10 hides the height, width and material labels and
    ''' boxes. Running on every radio's change keeps the fields correct whichever one triggered the
    ''' event.
    ''' </summary>
    Private Sub dosimetry_phantom_rdb_CheckedChanged(sender As Object, e As System.EventArgs) Handles dosimetry_phantom_rdb.CheckedChanged, dosimetry_icru_rdb.CheckedChanged, dosimetry_h10_rdb.CheckedChanged
        Try
            Dim my_checked As Boolean = Me.dosimetry_phantom_rdb.Checked

            Me.dosimetry_phantom_height_lb.Visible = my_checked
            Me.dosimetry_phantom_width_lb.Visible = my_checked
            Me.dosimetry_phantom_material_lb.Visible = my_checked

            Me.dosimetry_phantom_height_txt.Visible = my_checked
            Me.dosimetry_phantom_width_txt.Visible = my_checked
            Me.dosimetry_phantom_material_txt.Visible = my_checked
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only on an explicit Dispose call, when disposing is True. The
        ' Finally makes sure the base Form disposal runs even if that call throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
