Imports DYASTIMA_GUI

''' <summary>What the main window edits by itself.</summary>
Public Class editing_tests
    ''' <summary>
    ''' The grids show molecule counts as subscript characters, so expected cell text is built with
    ''' ChrW; an "N2" with a plain digit would never match a cell.
    ''' </summary>
    Private ReadOnly N2 As String = "N" & ChrW(8322)

    ''' <summary>
    ''' xUnit makes a new instance for each test, so lay_out runs before every test and the form
    ''' starts in the build folder without results or DYASTIMA_files from another test.
    ''' </summary>
    Public Sub New()
        lay_out()
    End Sub

    ''' <summary>
    ''' Returns one column as strings and skips the new-row placeholder that the grid keeps for
    ''' typing; a cell with no value comes back as Nothing, which is what the menu test expects for
    ''' added blank lines.
    ''' </summary>
    Private Function grid_column(grid As DataGridView, column As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(column).Value)).ToArray()
    End Function

    <Fact>
    Public Sub scenarios_are_added_past_the_last_shown_in_turn_and_deleted()
        Dim form As mainForm = open_form(valid_scenario())
        Dim tabs As TabControl = find(form, "scenario_tabs")
        tabs.SelectedIndex = 2
        ' Moving past the last scenario adds an empty one instead of stopping, so the counter
        ' reads 2 of 2, the ID is blank and the planet tab comes to the front.
        click(form, "nextscenario_btn")
        Assert.Equal("scenario 2 of 2", find(form, "scenariocount_lb").Text)
        Assert.Equal("", find(form, "id_txt").Text)
        Assert.Equal("planet_tab", tabs.SelectedTab.Name)
        find(form, "id_txt").Text = "mars"
        ' Going back and then forward shows that text typed into a field stays with the scenario
        ' being left.
        click(form, "previousscenario_btn")
        Assert.Equal(("scenario 1 of 2", "earth"), (find(form, "scenariocount_lb").Text, find(form, "id_txt").Text))
        click(form, "nextscenario_btn")
        Assert.Equal("mars", find(form, "id_txt").Text)
        ' Answering Cancel must keep both scenarios; the question names the scenario by its
        ' 1-based number.
        Assert.Equal({"scenario 2 will be deleted. Continue?"}, boxes(Sub() click(form, "deletescenario_btn"), DialogResult.Cancel))
        Assert.Equal("scenario 2 of 2", find(form, "scenariocount_lb").Text)
        boxes(Sub() click(form, "deletescenario_btn"))
        Assert.Equal(("scenario 1 of 1", "earth"), (find(form, "scenariocount_lb").Text, find(form, "id_txt").Text))
    End Sub

    <Fact>
    Public Sub composition_sections_keep_their_own_values_and_type_subscripts()
        Dim form As mainForm = open_form(valid_scenario())
        Dim grid As DataGridView = find(form, "composition")
        click(form, "nextsection_btn")
        Assert.Equal("section 2 of 2", find(form, "sectioncount_lb").Text)
        Assert.Empty(grid_column(grid, 0))
        find(form, "sectionstart_txt").Text = "50000"
        grid.Rows.Add("Ar", "100")
        click(form, "previoussection_btn")
        ' Section 1 still shows its own three molecules, not the Ar row typed into section 2.
        Assert.Equal({N2, "O" & ChrW(8322), "Ar"}, grid_column(grid, 0))
        Assert.Equal({"Section 1 will be deleted. Continue?"}, boxes(Sub() click(form, "deletesection_btn")))
        ' Deleting section 1 renumbers the former section 2 as section 1, which keeps its start
        ' altitude and its single row.
        Assert.Equal(("section 1 of 1", "50000"), (find(form, "sectioncount_lb").Text, find(form, "sectionstart_txt").Text))
        Assert.Equal({"Ar"}, grid_column(grid, 0))
        ' A digit typed in the Molecule column becomes its subscript; in the Abundance column it stays.
        For Each column As Integer In {0, 1}
            grid.CurrentCell = grid(column, 0)
            ' BeginEdit must succeed so that EditingControl exists; OnKeyPress is protected, so it
            ' is raised by reflection, and the form's handler changes KeyChar on the same event
            ' object that the test reads afterwards.
            Assert.True(grid.BeginEdit(True))
            Dim typed As New KeyPressEventArgs("2"c)
            invoke(grid.EditingControl, "OnKeyPress", typed)
            grid.EndEdit()
            Assert.Equal(If(column = 0, ChrW(8322), "2"c), typed.KeyChar)
        Next
    End Sub

    <Fact>
    Public Sub spectra_keep_their_own_particle_angles_and_table()
        Dim form As mainForm = open_form(valid_scenario())
        click(form, "nextspectrum_btn")
        Assert.Equal(("particle 2 of 2", ""), (find(form, "spectrumcount_lb").Text, find(form, "particle_txt").Text))
        find(form, "particle_txt").Text = "alpha"
        find(form, "maxzenith_txt").Text = "45"
        click(form, "previousspectrum_btn")
        Assert.Equal(("proton", "90"), (find(form, "particle_txt").Text, find(form, "maxzenith_txt").Text))
        Assert.Equal({"100", "1000"}, grid_column(find(form, "spectrum"), 0))
        boxes(Sub() click(form, "deletespectrum_btn"))
        ' Deleting the shown spectrum 1 leaves the former spectrum 2, with alpha and 45, as the
        ' only one.
        Assert.Equal(("particle 1 of 1", "alpha", "45"), (find(form, "spectrumcount_lb").Text, find(form, "particle_txt").Text, find(form, "maxzenith_txt").Text))
    End Sub

    <Fact>
    Public Sub the_layers_type_names_the_column_and_asks_before_clearing()
        Dim form As mainForm = open_form(valid_scenario())
        Dim type As ComboBox = find(form, "layerstype_txt")
        Dim layers As DataGridView = find(form, "layers")
        Assert.Equal("Altitude (m)", layers.Columns(0).HeaderText)
        ' Setting SelectedItem in code does not raise SelectionChangeCommitted, which a ComboBox
        ' raises only for a user's choice, so the test raises it itself.
        type.SelectedItem = "DEPTH"
        Assert.Equal({"The values will be deleted. Continue?"}, boxes(Sub() invoke(type, "OnSelectionChangeCommitted", EventArgs.Empty), DialogResult.Cancel))
        Assert.Equal(("ALTITUDE", "Altitude (m)"), (type.Text, layers.Columns(0).HeaderText))
        Assert.Equal({"0", "10000", "50000"}, grid_column(layers, 0))
        type.SelectedItem = "DEPTH"
        boxes(Sub() invoke(type, "OnSelectionChangeCommitted", EventArgs.Empty))
        ' Confirming puts the depth unit in the first column's header and empties the table.
        Assert.Equal("Atmospheric Depth (g/cm²)", layers.Columns(0).HeaderText)
        Assert.Empty(grid_column(layers, 0))
        ' An empty table changes without asking.
        type.SelectedItem = "ALTITUDE"
        Assert.Empty(boxes(Sub() invoke(type, "OnSelectionChangeCommitted", EventArgs.Empty)))
        Assert.Equal("Altitude (m)", layers.Columns(0).HeaderText)
    End Sub

    Private Sub right_click(form As mainForm, grid As DataGridView, column As Integer, row As Integer)
        ' Calls the form's cell click handler directly with the grid as sender; a column of -1 is
        ' the row header, which the delete test clicks to pick a whole line.
        invoke(form, "dg_CellMouseClick", grid, New DataGridViewCellMouseEventArgs(column, row, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
    End Sub

    Private Function menu(form As mainForm, item As String) As ToolStripItem
        ' rc_menu is a non-public property of the form and is read by reflection; its items are
        ' found by name.
        Dim rc_menu As ContextMenuStrip = form.GetType.GetProperty("rc_menu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
        Return rc_menu.Items(item)
    End Function

    <Fact>
    Public Sub the_grid_menu_cuts_pastes_and_adds_and_deletes_lines()
        Dim form As mainForm = open_form(valid_scenario())
        Dim grid As DataGridView = find(form, "tracking")
        right_click(form, grid, 0, 0)
        ' Tabs separate columns and line breaks separate rows; the trailing line break must not
        ' give a third, empty row.
        Clipboard.SetText("gamma" & vbTab & "0.5" & vbCrLf & "e-" & vbTab & "1" & vbCrLf)
        menu(form, "paste").PerformClick()
        Assert.Equal({"gamma", "e-"}, grid_column(grid, 0))
        Assert.Equal({"0.5", "1"}, grid_column(grid, 1))
        right_click(form, grid, 0, 1)
        menu(form, "add_above").PerformClick()
        ' add_above puts a blank line before row 1, and add_below then puts one after row 2 (e-),
        ' so the blanks end up at index 1 and at the end.
        Assert.Equal({"gamma", Nothing, "e-"}, grid_column(grid, 0))
        right_click(form, grid, 0, 2)
        menu(form, "add_below").PerformClick()
        Assert.Equal({"gamma", Nothing, "e-", Nothing}, grid_column(grid, 0))
        right_click(form, grid, -1, 1)
        menu(form, "delete_line").PerformClick()
        ' The blank line at index 1 is removed and the rows after it move up.
        Assert.Equal({"gamma", "e-", Nothing}, grid_column(grid, 0))
        right_click(form, grid, 1, 1)
        menu(form, "cut").PerformClick()
        ' Cut empties the clicked cell, the "1" beside e-, and puts its text on the clipboard;
        ' only the start of the clipboard text is compared.
        Assert.Equal({"0.5", Nothing, Nothing}, grid_column(grid, 1))
        Assert.StartsWith("1", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub each_help_label_has_its_text_and_shows_it_on_click()
        Dim form As mainForm = open_form()
        Dim help_labels As New List(Of Label)
        ' Controls lists only direct children, so a stack walks every nested panel and tab down to
        ' the labels.
        Dim pending As New Stack(Of Control)(form.Controls.Cast(Of Control))
        While pending.Count > 0
            Dim shown_control As Control = pending.Pop()
            If shown_control.Name.EndsWith("_hlp") Then help_labels.Add(shown_control)
            For Each child As Control In shown_control.Controls
                pending.Push(child)
            Next
        End While
        ' Adding a help label to the form or removing one changes this count, and this test has to
        ' change with it.
        Assert.Equal(51, help_labels.Count)
        For Each label As Label In help_labels
            Dim text As String = invoke(form, "help_message", label)
            Assert.False(String.IsNullOrEmpty(text), label.Name)
            Assert.Equal({text}, boxes(Sub() invoke(label, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))))
        Next
        Assert.Contains("Surface pressure of the planet in mbar", invoke(form, "help_message", find(form, "pressure_hlp")))
    End Sub

    <Fact>
    Public Sub the_results_switches_enable_their_fields()
        Dim form As mainForm = open_form(valid_scenario())
        find(form, "log_energyATtracking_chk").Checked = True
        find(form, "track_spatial_chk").Checked = True
        ' Checking a log switch disables only its own bin field; the energy @ production field,
        ' whose switch is off, stays enabled, and the spatial switch turns both distance fields on
        ' or off together.
        Assert.False(find(form, "energyATtracking_txt").Enabled)
        Assert.True(find(form, "energyATproduction_txt").Enabled)
        Assert.True(find(form, "latitudeATtracking_txt").Enabled And find(form, "longitudeATtracking_txt").Enabled)
        find(form, "log_energyATtracking_chk").Checked = False
        find(form, "log_timeATtracking_chk").Checked = True
        find(form, "track_spatial_chk").Checked = False
        Assert.True(find(form, "energyATtracking_txt").Enabled)
        Assert.False(find(form, "timeATtracking_txt").Enabled)
        Assert.False(find(form, "latitudeATtracking_txt").Enabled Or find(form, "longitudeATtracking_txt").Enabled)
    End Sub

    <Fact>
    Public Sub browse_puts_the_chosen_folder_in_its_field()
        Dim form As mainForm = open_form()
        For Each field_name As String In {"library", "datasets"}
            ' choose_folder recreates the folder and sets it as the browser's path; boxes answers
            ' the folder dialog with its accept button, so the browse click ends with this folder
            ' in the field.
            Dim folder As String = Path.GetFullPath("chosen_" & field_name)
            choose_folder(form, folder)
            boxes(Sub() click(form, field_name & "_btn"))
            Assert.Equal(folder, find(form, field_name & "_txt").Text)
        Next
    End Sub
End Class
