' Shared right-click editing for the form's data grids, plus copying of form values into the
' current scenario. The right-click handler decides which menu items are visible and stores the
' clicked grid in dg; the copy, cut, paste, delete and add/remove-row handlers then act only on
' that stored grid, so the menu must be opened through the handler first. dg_to_dt and dt_to_dg
' move cell values between a grid and a DataTable. write_scenario copies text boxes, combo boxes,
' check boxes and grids into settingsObj.scenarioObj(currentscenario), then calls
' write_composition and write_spectrum. Every handler catches its own exceptions and shows the
' message in a box.
Imports System.Data.SQLite
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports Ionic.Zip

Partial Public Class mainForm
  Inherits System.Windows.Forms.Form

  Public Sub New()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' Shared by seven grids. It reacts only to the right button, either on a data row or header (row
  ''' index 0 or more) or on the top-left corner cell (row and column both -1); a right click on a
  ''' column header (row -1, column 0 or more) opens no menu.
  ''' </summary>
  Private Sub dg_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles layers.CellMouseClick, composition.CellMouseClick, production.CellMouseClick, simulation.CellMouseClick, temperature.CellMouseClick, tracking.CellMouseClick, spectrum.CellMouseClick
    Try
      If e.Button = Windows.Forms.MouseButtons.Right And (e.RowIndex >= 0 Or (e.RowIndex = -1 And e.ColumnIndex = -1)) Then

        Dim dgv As DataGridView = CType(sender, DataGridView)

        ' To deal with multiple right click
        Dim rowlist As New ArrayList()
        ' Stays False unless the clicked cell is already selected; in that case the existing
        ' selection is kept, otherwise the clicked cell becomes current.
        Dim rightClickOnSelection As Boolean = False                'single mouse clic ------> RESET cells selection
        Dim showpasteoption As Boolean = False

        ' The distinct row indexes are read before any of the branches below change the selection,
        ' so they describe what the user had selected.
        For Each c As DataGridViewCell In dgv.SelectedCells
          If c.RowIndex = e.RowIndex And c.ColumnIndex = e.ColumnIndex Then
            rightClickOnSelection = True           'Right Click on a selected cell
          End If
          If rowlist.IndexOf(c.RowIndex) < 0 Then
            rowlist.Add(c.RowIndex)         'skip duplicate row index (can happen where multiple columns are selected)
          End If
        Next

        ' Select complete grid
        If (e.ColumnIndex = -1 And e.RowIndex = -1) Then
          ' Rows.Count includes the new-row placeholder when the grid allows adding rows, so one
          ' data row plus the placeholder already counts as multiple lines.
          dgv.SelectAll()
          If dgv.Rows.Count > 1 Then                   'Selection Multiple Lines ? 
            showpasteoption = True
          End If
        End If

        ' Select complete line
        If (e.ColumnIndex = -1 And e.RowIndex >= 0) Then
          ' A row header outside the current selection selects only that row; a row header inside
          ' it keeps the selection and flags multiple lines when more than one distinct row was
          ' selected.
          If rowlist.IndexOf(e.RowIndex) < 0 Then
            dgv.ClearSelection()
            dgv.Rows(e.RowIndex).Selected = True
          Else
            If rowlist.Count > 1 Then                    'Selection Multiple Lines ? 
              showpasteoption = True
            End If
          End If
        End If

        'Select individual Cell
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
          ' Moves the current cell to the clicked one so the menu actions start from it.
          If rightClickOnSelection = False Then
            dgv.CurrentCell = dgv.Rows(e.RowIndex).Cells(e.ColumnIndex)
          Else
            If rowlist.Count > 1 Then                    ' Selection Multiple Lines
              showpasteoption = True
            End If
          End If
        End If

        ' Paste is offered only for a single selected cell, because paste_Click anchors the pasted
        ' block at the first selected cell and fills rightward and downward from there.
        If dgv.SelectedCells.Count > 1 Then
          rc_menu.Items("paste").Visible = False
        Else
          rc_menu.Items("paste").Visible = True
        End If

        ' Despite its name, showpasteoption controls the insert items: they are hidden when
        ' several rows are involved, since each inserts exactly one row next to the first selected
        ' cell.
        If showpasteoption = True Then
          rc_menu.Items("add_above").Visible = False
          rc_menu.Items("add_below").Visible = False
        Else
          rc_menu.Items("add_above").Visible = True
          rc_menu.Items("add_below").Visible = True
        End If

        'Store control for processing in menu events
        dg = sender
        ' dg is assigned just above because every menu handler reads it; the menu opens at the
        ' screen position of the cursor.
        rc_menu.Show(Control.MousePosition)

      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles copy.Click
    Try
      ' GetClipboardContent includes a tab-separated text form of the selected cells, which is the
      ' layout paste_Click splits on.
      Windows.Forms.Clipboard.SetDataObject(dg.GetClipboardContent)
      dg.Update()
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub cut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cut.Click
    Try
      ' Cut is copy followed by emptying the selected cells; the rows themselves stay in the grid.
      Windows.Forms.Clipboard.SetDataObject(dg.GetClipboardContent)
      For Each c As System.Windows.Forms.DataGridViewCell In dg.SelectedCells
        c.Value = Nothing
      Next
      dg.Update()
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles paste.Click
    Try

      ' With a single selected cell, the only case in which paste is shown, the first entry of
      ' SelectedCells is that cell and is the top-left corner of the pasted block.
      Dim rowindex As Integer = dg.SelectedCells.Item(0).RowIndex
      Dim columnindex As Integer = dg.SelectedCells.Item(0).ColumnIndex
      Dim textlines As String() = Clipboard.GetText.Split(vbNewLine)

      ' Loop over each selected cell
      For l As Integer = 0 To textlines.Count - 1
        ' Copied text usually ends with a line break, which leaves an empty final element; only
        ' that last element is skipped, and a blank line in the middle still writes an empty
        ' string into the anchor column.
        If (l = textlines.Count - 1) And String.IsNullOrWhiteSpace(textlines(l)) Then Exit For 'avoid to add the last empty line
        ' Pasting onto the last row first appends a row. Example: with rows 0 to 2 and two lines
        ' pasted at row 1, the first goes to row 1, then rowindex is 2, a row is added and the
        ' second line goes to row 2.
        If rowindex = dg.Rows.Count - 1 Then dg.Rows.Add() 'avoid row out of range if paste multiple lines on the last line
        Dim celllist As String() = textlines(l).Split(vbTab)

        Dim col As Integer = columnindex
        For Each cell As String In celllist
          ' Values that would fall past the last column are dropped, because col stops advancing
          ' once it reaches Columns.Count.
          If col < dg.Columns.Count Then
            dg.Item(col, rowindex).Value = cell.Trim
            col += 1
          End If
        Next
        rowindex += 1
      Next

      dg.Update()

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Only values are cleared; the row count does not change.
  ''' </summary>
  Private Sub delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles delete.Click
    Try
      For Each c As System.Windows.Forms.DataGridViewCell In dg.SelectedCells
        c.Value = Nothing
      Next
      dg.Update()
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub add_above_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles add_above.Click
    Try
      ' Inserts one empty row at the first selected row, pushing that row down; a negative index
      ' is clamped to 0 so the row goes to the top.
      Dim rowindex As Integer = dg.SelectedCells.Item(0).RowIndex
      If rowindex < 0 Then rowindex = 0
      dg.Rows.Insert(rowindex)
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try

  End Sub

  Private Sub add_below_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles add_below.Click
    Try
      ' Example: with 5 rows and the first selected cell on row 2, the new row is inserted at 3;
      ' with the selection on row 4, the last row, Rows.Add appends instead.
      If dg.SelectedCells.Item(0).RowIndex < dg.Rows.Count - 1 Then
        dg.Rows.Insert(dg.SelectedCells.Item(0).RowIndex + 1)
      Else
        dg.Rows.Add()
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub delete_line_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles delete_line.Click
    Try
      Dim linelist As New ArrayList()
      For Each c As DataGridViewCell In dg.SelectedCells
        ' The grid's last row is never added to the list, so it is never removed.
        If linelist.IndexOf(c.RowIndex) < 0 And c.RowIndex <> dg.rowcount - 1 Then
          linelist.Add(c.RowIndex)         'remove duplicate
        End If
      Next

      ' Remove from the bottom up so that the remaining indexes stay valid
      linelist.Sort()
      ' Example: rows 2, 5 and 3 selected become 2, 3, 5 after sorting and 5, 3, 2 after
      ' reversing, so each removal leaves the smaller indexes unchanged.
      linelist.Reverse()
      For Each i As Integer In linelist

        dg.rows.remove(dg.rows(i))

      Next
      dg.Update()

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Rebuilds target from the grid as trimmed strings, with empty cells stored as "". An offset of
  ''' 2 excludes the new-row placeholder: 4 grid rows including the placeholder copy rows 0 to 2.
  ''' Target must have at least as many columns as the grid; otherwise the exception is shown and
  ''' target is left with only the rows copied so far.
  ''' </summary>
  Private Sub dg_to_dt(ByRef source As DataGridView, ByRef target As DataTable)
    Try
      Dim end_offset As Integer
      If source.AllowUserToAddRows Then end_offset = 2
      If source.AllowUserToAddRows = False Then end_offset = 1
      target.Clear()
      For i As Integer = 0 To source.Rows.Count - end_offset
        target.Rows.Add()
        For j As Integer = 0 To source.Columns.Count - 1
          If source.Item(j, i).Value IsNot Nothing Then
            target.Rows(i).Item(j) = source.Item(j, i).Value.ToString.Trim
          Else
            target.Rows(i).Item(j) = ""
          End If
        Next
      Next
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Replaces the grid's rows with one row per table row, copying values column by column, so the
  ''' grid needs at least as many columns as the table.
  ''' </summary>
  Private Sub dt_to_dg(ByRef source As datatable, ByRef target As DataGridView)
    Try
      target.Rows.Clear()
      For i As Integer = 0 To source.Rows.Count - 1
        target.Rows.Add()
        For j As Integer = 0 To source.Columns.Count - 1
          target(j, i).Value = source.Rows(i).Item(j)
        Next
      Next
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Every value goes into the scenario selected by currentscenario, so that index must point to
  ''' the scenario shown on the form when this runs. Most text is trimmed, but the tracking and
  ''' production fields are stored as typed, and combo boxes store their selected item.
  ''' </summary>
  Private Sub write_scenario()
    Try
      settingsObj.scenarioObj(settingsObj.currentscenario).id = id_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).radius = radius_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).pressure = pressure_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).g = g_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).northB = northB_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).eastB = eastB_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).verticalB = verticalB_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).surface = surface_txt.SelectedItem
      dg_to_dt(temperature, settingsObj.scenarioObj(settingsObj.currentscenario).temperature)
      settingsObj.scenarioObj(settingsObj.currentscenario).width = width_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).geometry = geometry_txt.SelectedItem
      settingsObj.scenarioObj(settingsObj.currentscenario).density = density_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).physics = physics_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).range = range_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).altitude = altitude_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).layerstype = layerstype_txt.SelectedItem
      dg_to_dt(layers, settingsObj.scenarioObj(settingsObj.currentscenario).layers)
      dg_to_dt(production, settingsObj.scenarioObj(settingsObj.currentscenario).production_cut)
      dg_to_dt(tracking, settingsObj.scenarioObj(settingsObj.currentscenario).tracking_cut)
      dg_to_dt(simulation, settingsObj.scenarioObj(settingsObj.currentscenario).simulation_cut)

      settingsObj.scenarioObj(settingsObj.currentscenario).energyATtracking = energyATtracking_txt.Text
      settingsObj.scenarioObj(settingsObj.currentscenario).zenithATtracking = zenithATtracking_txt.Text
      settingsObj.scenarioObj(settingsObj.currentscenario).azimuthATtracking = azimuthATtracking_txt.Text
      settingsObj.scenarioObj(settingsObj.currentscenario).latitudeATtracking = latitudeATtracking_txt.Text
      settingsObj.scenarioObj(settingsObj.currentscenario).longitudeATtracking = longitudeATtracking_txt.Text
      settingsObj.scenarioObj(settingsObj.currentscenario).timeATtracking = timeATtracking_txt.Text
      settingsObj.scenarioObj(settingsObj.currentscenario).energyATproduction = energyATproduction_txt.Text
      settingsObj.scenarioObj(settingsObj.currentscenario).log_energyATtracking = log_energyATtracking_chk.Checked
      settingsObj.scenarioObj(settingsObj.currentscenario).log_timeATtracking = log_timeATtracking_chk.Checked
      settingsObj.scenarioObj(settingsObj.currentscenario).log_energyATproduction = log_energyATproduction_chk.Checked
      settingsObj.scenarioObj(settingsObj.currentscenario).track_spatial = track_spatial_chk.Checked
      settingsObj.scenarioObj(settingsObj.currentscenario).register_dosimetry = register_dosimetry_chk.Checked

      ' Composition and spectrum values are written last, after the scenario's own fields and
      ' grids.
      write_composition()
      write_spectrum()

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub write_spectrum()
    Try

      ' Spectrum values are indexed twice, first by the current scenario and then by that
      ' scenario's currentspectrum, so only the spectrum shown on the form is overwritten.
      settingsObj.scenarioObj(settingsObj.currentscenario).particle(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum) = particle_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).maxzenith(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum) = maxzenith_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).minzenith(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum) = minzenith_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).maxazimuth(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum) = maxazimuth_txt.Text.Trim
      settingsObj.scenarioObj(settingsObj.currentscenario).minazimuth(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum) = minazimuth_txt.Text.Trim
      dg_to_dt(spectrum, settingsObj.scenarioObj(settingsObj.currentscenario).spectrum(settingsObj.scenarioObj(settingsObj.currentscenario).currentspectrum))

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ' ======================================================================= '
  'Remote  libraries and datasets
  Dim library_url As String = "https://geant4-data.web.cern.ch/releases/lib4.10.4.p02/"
  Dim library_file As String = "WIN32-VC140-7.zip"
  Dim library_extracted As String = "Geant4-10.4.2-Windows-"
  Dim datasets_url As String = "https://geant4-data.web.cern.ch/datasets/"
  ''' <summary>
  ''' Eleven archive names, listed in the same order as the two arrays that follow.
  ''' </summary>
  Dim datasets_files As String() = {"G4ABLA.3.1.tar.gz",
                                    "G4EMLOW.7.3.tar.gz",
                                    "G4ENSDFSTATE.2.2.tar.gz",
                                    "G4NDL.4.5.tar.gz",
                                    "G4NEUTRONXS.1.4.tar.gz",
                                    "G4PhotonEvaporation.5.2.tar.gz",
                                    "G4PII.1.3.tar.gz",
                                    "G4RadioactiveDecay.5.2.tar.gz",
                                    "G4RealSurface.2.1.1.tar.gz",
                                    "G4SAIDDATA.1.1.tar.gz",
                                    "G4TENDL.1.3.2.tar.gz"}
  ''' <summary>
  ''' Eleven folder names, in the same order as datasets_files.
  ''' </summary>
  Dim datasets_extracted As String() = {"G4ABLA3.1",
                                       "G4EMLOW7.3",
                                       "G4ENSDFSTATE2.2",
                                       "G4NDL4.5",
                                       "G4NEUTRONXS1.4",
                                       "PhotonEvaporation5.2",
                                       "G4PII1.3",
                                       "RadioactiveDecay5.2",
                                       "RealSurface2.1.1",
                                       "G4SAIDDATA1.1",
                                       "G4TENDL1.3.2"}

  ''' <summary>
  ''' Eleven names, again in the same order as datasets_files and datasets_extracted.
  ''' </summary>
  Dim datasets_enviromental As String() = {"G4ABLADATA",
                                           "G4LEDATA",
                                           "G4ENSDFSTATEDATA",
                                           "G4NEUTRONHPDATA",
                                           "G4NEUTRONXSDATA",
                                           "G4LEVELGAMMADATA",
                                           "G4PIIDATA",
                                           "G4RADIOACTIVEDATA",
                                           "G4REALSURFACEDATA",
                                           "G4SAIDXSDATA",
                                           "G4PARTICLEHPDATA"}

  Dim layerstype As Integer = -1
  Dim spectrumtype As Integer = -1
  Dim validsender As Boolean = True

  ' ======================================================================== '
End Class
