' Handles the form's buttons for deleting scenario items, for launching the external simulation
' process, and for downloading and unpacking the two folders that process needs. Deleting a
' section, spectrum or scenario removes one index from several parallel lists, then clamps the
' current index before the form is re-read. Simulating saves and checks the scenario, creates or
' reuses a run folder under .\results, builds the command-line arguments and environment
' variables, starts the simulation executable and closes the form. Downloads run asynchronously on
' a WebClient whose completion callback extracts the archive. The datasets download chains one
' file after another through a shared index, and each Download/Stop button's caption doubles as
' its state.
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.Net
Imports System.Net.Mail
Imports System.Data.SQLite
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports Ionic.Zip
Imports ICSharpCode.SharpZipLib.GZip
Imports ICSharpCode.SharpZipLib.Tar

Partial Public Class mainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for confirmation using the one-based section number, then removes the entry at
    ''' currentcomposition from sectionstart, sectionend and composition, so the three lists stay
    ''' aligned by index.
    ''' </summary>
    Private Sub deletesection_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletesection_btn.Click
        Try
            If MsgBox("Section " & settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition + 1 & " will be deleted. Continue?", MsgBoxStyle.OkCancel, "DYASTIMA") = MsgBoxResult.Ok Then
                settingsObj.scenarioObj(settingsObj.currentscenario).sectionstart.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition)
                settingsObj.scenarioObj(settingsObj.currentscenario).sectionend.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition)
                settingsObj.scenarioObj(settingsObj.currentscenario).composition.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition)
                ' Clamps the index when the last item was removed: with three sections and index 2
                ' deleted, Count becomes 2 and 2 > 1, so the index drops to 1. Deleting from the
                ' middle keeps the index, which then points at the following section.
                If settingsObj.scenarioObj(settingsObj.currentscenario).composition.Count > 0 And settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition > settingsObj.scenarioObj(settingsObj.currentscenario).composition.Count - 1 Then settingsObj.scenarioObj(settingsObj.currentscenario).currentcomposition -= 1
                ' When nothing is left, newcomposition is called before the refresh below. The
                ' index is not decremented in this case because Count is 0, so it stays at 0.
                If settingsObj.scenarioObj(settingsObj.currentscenario).composition.Count = 0 Then settingsObj.scenarioObj(settingsObj.currentscenario).newcomposition()
                read_composition()
                composition_label()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as section deletion, but for spectra: particle, the zenith and
    ''' azimuth bounds and spectrum are indexed together by currentspectrum, and all of them lose
    ''' the same index.
    ''' </summary>
    Private Sub deletespectrum_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletespectrum_btn.Click
        Try
            If MsgBox("Spectrum " & settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum + 1 & " will be deleted. Continue?", MsgBoxStyle.OkCancel, "DYASTIMA") = MsgBoxResult.Ok Then
                settingsObj.scenarioObj(settingsObj.currentscenario).particle.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
                settingsObj.scenarioObj(settingsObj.currentscenario).maxzenith.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
                settingsObj.scenarioObj(settingsObj.currentscenario).minzenith.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
                settingsObj.scenarioObj(settingsObj.currentscenario).maxazimuth.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
                settingsObj.scenarioObj(settingsObj.currentscenario).minazimuth.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
                settingsObj.scenarioObj(settingsObj.currentscenario).spectrum.RemoveAt(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum)
                ' Example: with two spectra and index 1 removed, Count is 1 and 1 > 0, so
                ' currentspectrum becomes 0.
                If settingsObj.scenarioObj(settingsObj.currentscenario).spectrum.Count > 0 And settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum > settingsObj.scenarioObj(settingsObj.currentscenario).spectrum.Count - 1 Then settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum -= 1
                If settingsObj.scenarioObj(settingsObj.currentscenario).spectrum.Count = 0 Then settingsObj.scenarioObj(settingsObj.currentscenario).newspectrum()
                read_spectrum()
                spectrum_label()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the whole scenario at currentscenario. The spectrum and section labels are refreshed
    ''' too, and the tab control returns to the planet tab.
    ''' </summary>
    Private Sub deletescenario_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletescenario_btn.Click
        Try
            If MsgBox("scenario " & settingsObj.currentscenario + 1 & " will be deleted. Continue?", MsgBoxStyle.OkCancel, "DYASTIMA") = MsgBoxResult.Ok Then
                settingsObj.scenarioObj.RemoveAt(settingsObj.currentscenario)
                ' Uses the same clamp as for sections: removing the last of three scenarios moves
                ' currentscenario from 2 to 1. If none remain, newscenario is called and the index
                ' stays 0.
                If settingsObj.scenarioObj.Count > 0 And settingsObj.currentscenario > settingsObj.scenarioObj.Count - 1 Then settingsObj.currentscenario -= 1
                If settingsObj.scenarioObj.Count = 0 Then settingsObj.newscenario()
                read_scenario()
                scenario_label()
                spectrum_label()
                composition_label()
                scenario_tabs.SelectedTab = planet_tab
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '----------------------------------------------------Library and datasets----------------------------------------------------

    Private Sub library_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles library_btn.Click
        Try
            ' Only an OK result replaces the text box; cancelling keeps the earlier path.
            If browser.ShowDialog() = Windows.Forms.DialogResult.OK Then library_txt.Text = browser.SelectedPath
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub datasets_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datasets_btn.Click
        Try
            If browser.ShowDialog() = Windows.Forms.DialogResult.OK Then datasets_txt.Text = browser.SelectedPath
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A KeyPress filter attached only to the first composition column. A typed digit is replaced
    ''' by the character at &amp;H2080 plus its offset from '0', so '7' (&amp;H37) becomes
    ''' &amp;H2087. Other keys pass through unchanged.
    ''' </summary>
    Private Sub maskcomposition(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            If "0123456789".IndexOf(e.KeyChar) >= 0 Then
                e.KeyChar = ChrW(&H2080 + AscW(e.KeyChar) - &H30)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The grid reuses its editing control across cells, so the handler is always removed first and
    ''' re-added only for column 0. Without the removal, handlers would pile up and stay attached
    ''' while editing other columns.
    ''' </summary>
    Private Sub composition_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles composition.EditingControlShowing
        Try
            RemoveHandler e.Control.KeyPress, AddressOf maskcomposition
            If composition.CurrentCell.ColumnIndex = 0 Then AddHandler e.Control.KeyPress, AddressOf maskcomposition
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form's values into the current scenario with write_scenario before calling check,
    ''' so the check sees what is on screen. An empty warnings string means the scenario is valid.
    ''' </summary>
    Private Sub check_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_btn.Click
        Try
            Dim warnings As String
            write_scenario()
            check_lb.Text = "Checking Scenario. Please wait!"
            ' Refresh makes the label paint before check runs on the UI thread, which blocks
            ' painting until it returns.
            Refresh()
            warnings = settingsObj.scenarioObj(settingsObj.currentscenario).check()
            check_lb.Text = ""
            Refresh()
            If warnings = "" Then
                MsgBox("Valid scenario", MsgBoxStyle.Information, "DYASTIMA")
            Else
                MsgBox(warnings, MsgBoxStyle.Exclamation, "DYASTIMA")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The validations run in order, and the first failure shows a message and stops. A Run ID must
    ''' be picked, then either the event count or the geometry-test arguments are checked depending
    ''' on the check box, and finally both folders must exist.
    ''' </summary>
    Private Sub simulate_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles simulate_btn.Click
        Try
            If runid_cb.SelectedIndex < 0 Then
                MsgBox("Select a Run ID", MsgBoxStyle.Exclamation, "DYASTIMA")
            ElseIf (Not testgeometry_chk.Checked) AndAlso (Not settingsObj.scenarioObj(settingsObj.currentscenario).check_positive_int(runevents_txt.Text.Trim())) Then
                MsgBox("Check number of Events", MsgBoxStyle.Exclamation, "DYASTIMA")
            ElseIf testgeometry_chk.Checked AndAlso (Not settingsObj.scenarioObj(settingsObj.currentscenario).check_geometry_arguments(geometryparticle_txt.Text.Trim(), geometryenergy_txt.Text.Trim(), geometryzenith_txt.Text.Trim(), geometryazimuth_txt.Text.Trim())) Then
                MsgBox("Check parameters of geometry test", MsgBoxStyle.Exclamation, "DYASTIMA")
            ElseIf Not (IO.Directory.Exists(library_txt.Text.Trim())) Or Not (IO.Directory.Exists(datasets_txt.Text.Trim())) Then
                MsgBox("Check Geant4 folders", MsgBoxStyle.Exclamation, "DYASTIMA")
            Else
                Dim idfolder As String = Nothing
                Dim argument As String = Nothing
                Dim datadir As String = Nothing
                Dim warnings As String

                ' Index 0 is the new-run item added by runid_cb_DropDown; any other index is the
                ' name of an existing run folder.
                If runid_cb.SelectedIndex = 0 Then 'NEW RUN -> prepare scenario
                    write_scenario() 'save scenario
                    simulate_lb.Text = "Modeling Scenario. Please wait!"
                    Refresh()
                    warnings = settingsObj.scenarioObj(settingsObj.currentscenario).check() 'check values
                    simulate_lb.Text = ""
                    Refresh()
                    If warnings <> "" Then
                        MsgBox(warnings, MsgBoxStyle.Exclamation, "DYASTIMA")
                        Exit Sub
                    End If
                    'define unique id folder
                    idfolder = id_txt.Text.Trim & "__" & Now.ToString("dd-MM-yyyy__HH-mm-ss")
                    ' Paths are relative to the process working directory, the same base that
                    ' runid_cb_DropDown scans when listing runs.
                    If Not IO.Directory.Exists(".\results") Then IO.Directory.CreateDirectory(".\results")
                    IO.Directory.CreateDirectory(".\results\" & idfolder)
                    'save scenario and lookup tables on database
                    settingsObj.scenarioObj(settingsObj.currentscenario).generate_db(idfolder)
                Else
                    ' Reuses the folder name chosen in the list. The scenario is not written or
                    ' checked again on this path, so the run uses what is already stored in the
                    ' .db.
                    idfolder = runid_cb.SelectedItem
                    If Not IO.File.Exists(".\results\" & idfolder & "\" & idfolder & ".db") Then
                        MsgBox("File " & idfolder & ".db not found", MsgBoxStyle.Exclamation, "DYASTIMA")
                        Exit Sub
                    End If
                    If Not IO.File.Exists(".\results\" & idfolder & "\" & idfolder & "_DOSIMETRY.db") Then 'geometry options from old simulations
                        settingsObj.scenarioObj(settingsObj.currentscenario).generate_db_dosimetry(idfolder)
                    End If
                End If

                ' The first word of the argument string is a fixed token and the second is always
                ' the run folder name. A normal run adds the event count. A geometry test adds
                ' particle, energy, zenith and azimuth, with commas turned into dots, so a value
                ' typed as "1,5" is passed as "1.5".
                If Not testgeometry_chk.Checked Then
                    argument = "dyastima_garrara " & idfolder & " " & runevents_txt.Text.Trim()
                Else
                    argument = "dyastima_garrara " & idfolder & " " & geometryparticle_txt.Text.Trim() & " " & geometryenergy_txt.Text.Trim().Replace(",", ".") & " " & geometryzenith_txt.Text.Trim().Replace(",", ".") & " " & geometryazimuth_txt.Text.Trim().Replace(",", ".")
                End If

                datadir = datasets_txt.Text.Trim()
                ' Dataset paths below are built by plain concatenation, so the trailing backslash
                ' is required; otherwise "D:\g4data" and a folder name would run together.
                If Not datadir.EndsWith("\") Then datadir &= "\"

                Dim startInfo As New ProcessStartInfo("DYASTIMA_SIMULATION.exe")
                startInfo.Arguments = argument
                ' UseShellExecute must be False for the EnvironmentVariables set below to reach
                ' the child process.
                startInfo.UseShellExecute = False

                'add library folder to Path variable
                If startInfo.EnvironmentVariables("Path").IndexOf(library_txt.Text.Trim) < 0 Then
                    ' The check above is a plain substring search, so a Path that already contains
                    ' the folder text anywhere is left as it is.
                    startInfo.EnvironmentVariables("Path") = startInfo.EnvironmentVariables("Path") & ";" & library_txt.Text.Trim
                End If

                'add environmental variables for data sets
                For i As Integer = 0 To datasets_enviromental.Count - 1
                    ' datasets_enviromental and datasets_extracted are read as parallel lists: the
                    ' variable at index i is set to datadir plus the extracted folder name at the
                    ' same index, replacing any inherited value.
                    If Not startInfo.EnvironmentVariables.ContainsKey(datasets_enviromental(i)) Then
                        startInfo.EnvironmentVariables.Add(datasets_enviromental(i), datadir & datasets_extracted(i))
                    Else
                        startInfo.EnvironmentVariables(datasets_enviromental(i)) = datadir & datasets_extracted(i)
                    End If
                Next

                'run batches
                For Each Proc As Process In Process.GetProcessesByName("DYASTIMA_SIMULATION")
                    ' An already-running run is detected by the window title that this method sets
                    ' after starting a process, so the two strings must stay identical.
                    If Proc.MainWindowTitle = "DYASTIMA RUN ID: " & idfolder Then
                        MsgBox("Simulation for RUN ID: " & idfolder & " is already running", MsgBoxStyle.Exclamation, "DYASTIMA")
                        Exit Sub
                    End If
                Next
                ' The dosimetry executable is matched the same way, by its title for this run ID.
                ' A match in either loop stops before anything is started.
                For Each Proc As Process In Process.GetProcessesByName("DYASTIMA_DOSIMETRY")
                    If Proc.MainWindowTitle = "DYASTIMA DOSIMETRY RUN ID: " & idfolder Then
                        MsgBox("Simulation for DOSIMETRY RUN ID: " & idfolder & " is already running", MsgBoxStyle.Exclamation, "DYASTIMA")
                        Exit Sub
                    End If
                Next
                Dim proc2 As Process
                proc2 = Process.Start(startInfo)
                ' The title is set through the new process's MainWindowHandle after a half-second
                ' wait. That title is what the checks above compare on later launches.
                Threading.Thread.Sleep(500)
                SetWindowText(proc2.MainWindowHandle, "DYASTIMA RUN ID: " & idfolder)
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The button caption is the state: "Download" picks a target folder and starts the async
    ''' download, and "Stop" cancels it. catch_geant4links runs first, and library_url and
    ''' library_file are used right after it.
    ''' </summary>
    Private Sub librarydownload_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles librarydownload_btn.Click
        Try
            If librarydownload_btn.Text = "Download" Then
                If browser.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    catch_geant4links()
                    library_txt.Text = ""
                    library_btn.Enabled = False
                    ' library_aborted is reset here and set in the Stop branch;
                    ' DownloadCompletedCallback_library reads it to decide whether to extract.
                    library_aborted = False
                    librarydownload_pgr.Value = 0
                    librarydownload_btn.Text = "Stop"
                    librarydownload_lb.Text = "1/1"
                    librarydownload_lb1.Text = "0/0 MB"
                    librarydownload_lb.Visible = True
                    librarydownload_lb1.Visible = True
                    librarydownload_pgr.Visible = True

                    library_folder = browser.SelectedPath
                    Dim spath As String = library_folder
                    If Not spath.EndsWith("\") Then spath &= "\"

                    library_client = New WebClient()
                    ' The TLS 1.2 setting applies process-wide and is set before the request.
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    AddHandler library_client.DownloadProgressChanged, AddressOf DownloadProgressCallback_library
                    AddHandler library_client.DownloadFileCompleted, AddressOf DownloadCompletedCallback_library
                    ' The file is saved under its own name in the chosen folder. The completion
                    ' callback rebuilds the same path from library_folder and library_file to open
                    ' it.
                    library_client.DownloadFileAsync(New Uri(library_url & library_file), spath & library_file)
                End If
            ElseIf librarydownload_btn.Text = "Stop" Then
                library_aborted = True
                library_client.CancelAsync()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DownloadProgressCallback_library(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        Try
            ' Bytes are shown as whole megabytes. Math.Round uses banker's rounding, so 2.5 MB
            ' (2,621,440 bytes) shows as 2 and 3.5 MB shows as 4.
            librarydownload_lb1.Text = Math.Round(e.BytesReceived / (1024 * 1024), 0) & "/" & Math.Round(e.TotalBytesToReceive / (1024 * 1024), 0) & " MB"
            librarydownload_pgr.Value = e.ProgressPercentage
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DownloadCompletedCallback_library(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        Try
            ' This event also fires after CancelAsync. The flag set in the Stop branch makes this
            ' path only reset the UI. A failed download is reported and not unpacked.
            If Not library_aborted And e.Error IsNot Nothing Then MsgBox(e.Error.Message)
            If Not library_aborted And e.Error Is Nothing Then
                librarydownload_pgr.Value = 100
                librarydownload_lb1.Text = "Extracting file"
                librarydownload_pgr.Refresh()
                librarydownload_lb1.Refresh()

                Dim spath As String = library_folder
                If Not spath.EndsWith("\") Then spath &= "\"

                Dim zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(spath & library_file)
                ' Every entry is checked before ExtractAll runs, so an archive with even one entry
                ' resolving outside library_folder is rejected before any file is written. The
                ' exception is shown by the Catch below.
                For Each libEntry As Ionic.Zip.ZipEntry In zip
                    If Not PathStaysInside(library_folder, IO.Path.Combine(library_folder, libEntry.FileName)) Then
                        Throw New IO.IOException("Invalid entry path in archive: " & libEntry.FileName)
                    End If
                Next
                zip.ExtractAll(library_folder, ExtractExistingFileAction.OverwriteSilently)
                zip.Dispose()
                ' The library text box is pointed at the bin folder inside the extracted folder
                ' named by library_extracted, not at the download folder itself.
                library_txt.Text = spath & library_extracted & "\bin"
            End If
            librarydownload_lb.Visible = False
            librarydownload_lb1.Visible = False
            librarydownload_pgr.Visible = False
            librarydownload_btn.Text = "Download"
            library_btn.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads each entry of datasets_files one at a time into the chosen folder. datasets_index
    ''' is the shared cursor that the completion callback advances, and the first label shows the
    ''' position, e.g. "1/3" for three files.
    ''' </summary>
    Private Sub datasetsdownload_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datasetsdownload_btn.Click
        Try
            If datasetsdownload_btn.Text = "Download" Then
                If browser.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    catch_geant4links()
                    datasets_txt.Text = ""
                    datasets_btn.Enabled = False
                    datasets_aborted = False
                    datasets_index = 0
                    datasetsdownload_pgr.Value = 0
                    datasetsdownload_btn.Text = "Stop"
                    datasetsdownload_lb.Text = datasets_index + 1 & "/" & datasets_files.Count
                    datasetsdownload_lb1.Text = "0/0 MB"
                    datasetsdownload_lb.Visible = True
                    datasetsdownload_lb1.Visible = True
                    datasetsdownload_pgr.Visible = True

                    datasets_folder = browser.SelectedPath
                    Dim spath As String = datasets_folder
                    If Not spath.EndsWith("\") Then spath &= "\"

                    datasets_client = New WebClient()
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    AddHandler datasets_client.DownloadProgressChanged, AddressOf DownloadProgressCallback_datasets
                    AddHandler datasets_client.DownloadFileCompleted, AddressOf DownloadCompletedCallback_datasets
                    ' Only the first file is started here. Each later file is started from
                    ' DownloadCompletedCallback_datasets after the previous archive has been
                    ' extracted.
                    datasets_client.DownloadFileAsync(New Uri(datasets_url & datasets_files(datasets_index)), spath & datasets_files(datasets_index))
                End If
            ElseIf datasetsdownload_btn.Text = "Stop" Then
                datasets_aborted = True
                datasets_client.CancelAsync()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DownloadProgressCallback_datasets(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        Try
            ' Uses the same megabyte rounding as the library progress display.
            datasetsdownload_lb1.Text = Math.Round(e.BytesReceived / (1024 * 1024), 0) & "/" & Math.Round(e.TotalBytesToReceive / (1024 * 1024), 0) & " MB"
            datasetsdownload_pgr.Value = e.ProgressPercentage
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After each successful file, the archive is unpacked into datasets_folder. The next file is
    ''' then requested on the same client, or, after the last one, the text box is set and the UI is
    ''' reset.
    ''' </summary>
    Private Sub DownloadCompletedCallback_datasets(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        Try
            If Not datasets_aborted And e.Error IsNot Nothing Then MsgBox(e.Error.Message)
            If Not datasets_aborted And e.Error Is Nothing Then
                datasetsdownload_pgr.Value = 100
                datasetsdownload_lb1.Text = "Extracting file"
                datasetsdownload_pgr.Refresh()
                datasetsdownload_lb1.Refresh()

                Dim spath As String = datasets_folder
                If Not spath.EndsWith("\") Then spath &= "\"

                ' ExtractTGZ reports its own errors in a message box and does not throw, so a
                ' failed extraction still moves on to the next file.
                ExtractTGZ(spath & datasets_files(datasets_index), datasets_folder)
                If datasets_index < datasets_files.Count - 1 Then
                    datasets_index += 1
                    datasetsdownload_lb.Text = datasets_index + 1 & "/" & datasets_files.Count
                    datasets_client.DownloadFileAsync(New Uri(datasets_url & datasets_files(datasets_index)), spath & datasets_files(datasets_index))
                    ' Exit Sub skips the UI reset below, so the progress controls and the Stop
                    ' caption stay active while the chain continues. With three files, indexes 0
                    ' and 1 continue here; at index 2 the test 2 < 2 fails and the chain ends.
                    Exit Sub
                Else
                    datasets_txt.Text = datasets_folder
                End If
            End If
            datasetsdownload_lb.Visible = False
            datasetsdownload_lb1.Visible = False
            datasetsdownload_pgr.Visible = False
            datasetsdownload_btn.Text = "Download"
            datasets_btn.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list each time it opens. Item 0 is always the new-run entry, followed by every
    ''' folder in .\results that holds a database named after itself, e.g. results\abc\abc.db.
    ''' </summary>
    Private Sub runid_cb_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles runid_cb.DropDown
        Try
            runid_cb.Items.Clear()
            runid_cb.Items.Add("NEW RUN: Current Scenario")
            If IO.Directory.Exists(".\results") Then
                For Each folder As String In IO.Directory.GetDirectories(".\results")
                    Dim info As New IO.DirectoryInfo(folder)
                    If IO.File.Exists(".\results\" & info.Name & "\" & info.Name & ".db") Then runid_cb.Items.Add(info.Name)
                Next
            End If
            ' Opening the list resets the selection to the new-run item, so an existing run must
            ' be picked again after each open.
            runid_cb.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the file, decompresses it through a GZip stream and extracts the tar contents into
    ''' destFolder. On failure the file stream is closed and the message is shown, and the caller is
    ''' not told of the failure.
    ''' </summary>
    Private Sub ExtractTGZ(ByVal gzArchiveName As String, ByVal destFolder As String)
        Dim inStream As IO.FileStream = Nothing
        Try
            inStream = IO.File.OpenRead(gzArchiveName)
            Dim gzipStream As IO.Stream = New GZipInputStream(inStream)

            Dim tarArc As TarArchive = TarArchive.CreateInputTarArchive(gzipStream)
            tarArc.ExtractContents(destFolder)
            tarArc.Close()

            gzipStream.Close()
            inStream.Close()
        Catch ex As Exception
            If inStream IsNot Nothing Then inStream.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Extracts every file entry of a zip archive into outFolder with SharpZipLib, creating
    ''' subfolders as needed; a password is set only when one is given. Exceptions are not caught
    ''' here, so the caller sees them, and the Finally block releases the archive either way.
    ''' </summary>
    Public Sub ExtractZipFile(ByVal archiveFilenameIn As String, ByVal password As String, ByVal outFolder As String)
        Dim zf As ICSharpCode.SharpZipLib.Zip.ZipFile = Nothing
        Dim fs As IO.FileStream = Nothing
        Try
            fs = IO.File.OpenRead(archiveFilenameIn)
            zf = New ICSharpCode.SharpZipLib.Zip.ZipFile(fs)
            If (Not String.IsNullOrEmpty(password)) Then
                zf.Password = password
            End If
            For Each entry As ICSharpCode.SharpZipLib.Zip.ZipEntry In zf
                If Not entry.IsFile Then
                    Continue For           ' Ignore directories
                End If
                Dim entryFileName As String = entry.Name

                Dim fullZipToPath As String = IO.Path.Combine(outFolder, entryFileName)
                ' Each entry's target is checked before anything is written for it; files written
                ' for earlier entries stay on disk if a later one is rejected.
                If Not PathStaysInside(outFolder, fullZipToPath) Then
                    Throw New IO.IOException("Invalid entry path in archive: " & entryFileName)
                End If

                ' A 4 KB buffer is allocated for each entry and used by StreamUtils.Copy to move
                ' the data.
                Dim buffer As Byte() = New Byte(4095) {}
                Dim zipStream As IO.Stream = zf.GetInputStream(entry)

                Dim directoryName As String = IO.Path.GetDirectoryName(fullZipToPath)
                If directoryName.Length > 0 Then
                    IO.Directory.CreateDirectory(directoryName)
                End If

                ' Eventually unzip file
                Using streamWriter As IO.FileStream = IO.File.Create(fullZipToPath)
                    StreamUtils.Copy(zipStream, streamWriter, buffer)
                End Using
                zipStream.Close()
            Next
        Finally
            ' If the ZipFile was built, setting IsStreamOwner makes Close shut both it and fs. If
            ' construction failed, only the raw FileStream needs closing.
            If (zf IsNot Nothing) Then
                zf.IsStreamOwner = True   ' Makes close also shut the underlying stream
                zf.Close()   ' Ensure we release resources
            ElseIf fs IsNot Nothing Then
                fs.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Resolves both paths to absolute form and returns True when the candidate begins with the
    ''' root plus a trailing separator; the separator stops "C:\data2\x" from matching root
    ''' "C:\data". For example, base "C:\data" with entry "..\x.dll" resolves to "C:\x.dll" and
    ''' fails. An empty base means the current directory, and case is ignored.
    ''' </summary>
    Private Function PathStaysInside(ByVal baseFolder As String, ByVal candidate As String) As Boolean
        Dim root As String = IO.Path.GetFullPath(If(String.IsNullOrEmpty(baseFolder), ".", baseFolder))
        If Not root.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then root &= IO.Path.DirectorySeparatorChar.ToString()
        Dim full As String = IO.Path.GetFullPath(candidate)
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Switches between a normal run and a geometry test. When checked, the event count box is
    ''' disabled and the geometry fields are shown, matching the inputs that simulate_btn_Click
    ''' validates.
    ''' </summary>
    Private Sub testgeometry_chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles testgeometry_chk.CheckedChanged
        Try
            Dim testgeometryvisibility As Boolean = testgeometry_chk.Checked
            runevents_txt.Enabled = Not testgeometryvisibility
            runid_hlp.Enabled = Not testgeometryvisibility

            testgeometry_hlp.Visible = testgeometryvisibility
            geomentryparticle_lb.Visible = testgeometryvisibility
            geometryenergy_lb.Visible = testgeometryvisibility
            geometryzenith_lb.Visible = testgeometryvisibility
            geometryazimuth_lb.Visible = testgeometryvisibility
            geometryparticle_txt.Visible = testgeometryvisibility
            geometryenergy_txt.Visible = testgeometryvisibility
            geometryzenith_txt.Visible = testgeometryvisibility
            geometryazimuth_txt.Visible = testgeometryvisibility
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
