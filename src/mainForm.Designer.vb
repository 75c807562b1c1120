Partial Class mainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.temperature = New System.Windows.Forms.DataGridView
        Me.temperature_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.temperature_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rc_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cut = New System.Windows.Forms.ToolStripMenuItem
        Me.copy = New System.Windows.Forms.ToolStripMenuItem
        Me.paste = New System.Windows.Forms.ToolStripMenuItem
        Me.delete = New System.Windows.Forms.ToolStripMenuItem
        Me.add_above = New System.Windows.Forms.ToolStripMenuItem
        Me.add_below = New System.Windows.Forms.ToolStripMenuItem
        Me.delete_line = New System.Windows.Forms.ToolStripMenuItem
        Me.production = New System.Windows.Forms.DataGridView
        Me.production_cut_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.production_cut_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.deletesection_btn = New System.Windows.Forms.Button
        Me.deletespectrum_btn = New System.Windows.Forms.Button
        Me.sectioncount_lb = New System.Windows.Forms.Label
        Me.nextsection_btn = New System.Windows.Forms.Button
        Me.sectionend_lb = New System.Windows.Forms.Label
        Me.previoussection_btn = New System.Windows.Forms.Button
        Me.sectionend_txt = New System.Windows.Forms.TextBox
        Me.sectionstart_lb = New System.Windows.Forms.Label
        Me.sectionstart_txt = New System.Windows.Forms.TextBox
        Me.layerstype_lb = New System.Windows.Forms.Label
        Me.layerstype_txt = New System.Windows.Forms.ComboBox
        Me.nextspectrum_btn = New System.Windows.Forms.Button
        Me.previousspectrum_btn = New System.Windows.Forms.Button
        Me.spectrumcount_lb = New System.Windows.Forms.Label
        Me.maxazimuth_lb = New System.Windows.Forms.Label
        Me.maxazimuth_txt = New System.Windows.Forms.TextBox
        Me.maxazimuth_hlp = New System.Windows.Forms.Label
        Me.minazimuth_lb = New System.Windows.Forms.Label
        Me.minazimuth_txt = New System.Windows.Forms.TextBox
        Me.minazimuth_hlp = New System.Windows.Forms.Label
        Me.maxzenith_lb = New System.Windows.Forms.Label
        Me.maxzenith_txt = New System.Windows.Forms.TextBox
        Me.maxzenith_hlp = New System.Windows.Forms.Label
        Me.minzenith_lb = New System.Windows.Forms.Label
        Me.minzenith_txt = New System.Windows.Forms.TextBox
        Me.minzenith_hlp = New System.Windows.Forms.Label
        Me.particle_lb = New System.Windows.Forms.Label
        Me.particle_txt = New System.Windows.Forms.TextBox
        Me.particle_hlp = New System.Windows.Forms.Label
        Me.spectrum = New System.Windows.Forms.DataGridView
        Me.spectrum_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.spectrum_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.composition = New System.Windows.Forms.DataGridView
        Me.composition_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.composition_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.radius_lb = New System.Windows.Forms.Label
        Me.width_lb = New System.Windows.Forms.Label
        Me.geometry_lb = New System.Windows.Forms.Label
        Me.layers = New System.Windows.Forms.DataGridView
        Me.surface_lb = New System.Windows.Forms.Label
        Me.density_lb = New System.Windows.Forms.Label
        Me.physics_lb = New System.Windows.Forms.Label
        Me.range_lb = New System.Windows.Forms.Label
        Me.northB_lb = New System.Windows.Forms.Label
        Me.EastB_lb = New System.Windows.Forms.Label
        Me.verticalB_lb = New System.Windows.Forms.Label
        Me.altitude_lb = New System.Windows.Forms.Label
        Me.pressure_lb = New System.Windows.Forms.Label
        Me.g_lb = New System.Windows.Forms.Label
        Me.radius_txt = New System.Windows.Forms.TextBox
        Me.width_txt = New System.Windows.Forms.TextBox
        Me.geometry_txt = New System.Windows.Forms.ComboBox
        Me.surface_txt = New System.Windows.Forms.ComboBox
        Me.density_txt = New System.Windows.Forms.TextBox
        Me.physics_txt = New System.Windows.Forms.ComboBox
        Me.range_txt = New System.Windows.Forms.TextBox
        Me.northB_txt = New System.Windows.Forms.TextBox
        Me.eastB_txt = New System.Windows.Forms.TextBox
        Me.verticalB_txt = New System.Windows.Forms.TextBox
        Me.altitude_txt = New System.Windows.Forms.TextBox
        Me.pressure_txt = New System.Windows.Forms.TextBox
        Me.g_txt = New System.Windows.Forms.TextBox
        Me.density_hlp = New System.Windows.Forms.Label
        Me.physics_hlp = New System.Windows.Forms.Label
        Me.range_hlp = New System.Windows.Forms.Label
        Me.northB_hlp = New System.Windows.Forms.Label
        Me.eastB_hlp = New System.Windows.Forms.Label
        Me.verticalB_hlp = New System.Windows.Forms.Label
        Me.altitude_hlp = New System.Windows.Forms.Label
        Me.pressure_hlp = New System.Windows.Forms.Label
        Me.g_hlp = New System.Windows.Forms.Label
        Me.radius_hlp = New System.Windows.Forms.Label
        Me.width_hlp = New System.Windows.Forms.Label
        Me.surface_hlp = New System.Windows.Forms.Label
        Me.help = New System.Windows.Forms.ToolTip(Me.components)
        Me.copyright_lb = New System.Windows.Forms.Label
        Me.tracking = New System.Windows.Forms.DataGridView
        Me.tracking_cut_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tracking_cut_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.simulation = New System.Windows.Forms.DataGridView
        Me.simulation_cut_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.simulation_cut_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tracking_hlp = New System.Windows.Forms.Label
        Me.tracking_lb = New System.Windows.Forms.Label
        Me.simulation_hlp = New System.Windows.Forms.Label
        Me.simulation_lb = New System.Windows.Forms.Label
        Me.production_hlp = New System.Windows.Forms.Label
        Me.production_lb = New System.Windows.Forms.Label
        Me.nextscenario_btn = New System.Windows.Forms.Button
        Me.previousscenario_btn = New System.Windows.Forms.Button
        Me.scenariocount_lb = New System.Windows.Forms.Label
        Me.deletescenario_btn = New System.Windows.Forms.Button
        Me.id_lb = New System.Windows.Forms.Label
        Me.id_txt = New System.Windows.Forms.TextBox
        Me.library_lb = New System.Windows.Forms.Label
        Me.library_txt = New System.Windows.Forms.TextBox
        Me.dataset_lb = New System.Windows.Forms.Label
        Me.datasets_txt = New System.Windows.Forms.TextBox
        Me.browser = New System.Windows.Forms.FolderBrowserDialog
        Me.library_btn = New System.Windows.Forms.Button
        Me.datasets_btn = New System.Windows.Forms.Button
        Me.librarydownload_btn = New System.Windows.Forms.Button
        Me.librarydownload_pgr = New System.Windows.Forms.ProgressBar
        Me.datasetsdownload_pgr = New System.Windows.Forms.ProgressBar
        Me.datasetsdownload_btn = New System.Windows.Forms.Button
        Me.check_btn = New System.Windows.Forms.Button
        Me.library_pn = New System.Windows.Forms.Panel
        Me.datasetsdownload_lb1 = New System.Windows.Forms.Label
        Me.librarydownload_lb1 = New System.Windows.Forms.Label
        Me.datasetsdownload_lb = New System.Windows.Forms.Label
        Me.librarydownload_lb = New System.Windows.Forms.Label
        Me.datasets_hlp = New System.Windows.Forms.Label
        Me.library_hlp = New System.Windows.Forms.Label
        Me.scenario_tabs = New System.Windows.Forms.TabControl
        Me.planet_tab = New System.Windows.Forms.TabPage
        Me.planet_lb = New System.Windows.Forms.Label
        Me.planet_hlp = New System.Windows.Forms.Label
        Me.sectionend_hlp = New System.Windows.Forms.Label
        Me.sectionstart_hlp = New System.Windows.Forms.Label
        Me.temperature_hlp = New System.Windows.Forms.Label
        Me.composition_lb = New System.Windows.Forms.Label
        Me.temperature_lb = New System.Windows.Forms.Label
        Me.composition_hlp = New System.Windows.Forms.Label
        Me.spectrum_tab = New System.Windows.Forms.TabPage
        Me.spectrum_lb = New System.Windows.Forms.Label
        Me.spectrum_hlp = New System.Windows.Forms.Label
        Me.simulation_tab = New System.Windows.Forms.TabPage
        Me.simulation1_hlp = New System.Windows.Forms.Label
        Me.geometry_hlp = New System.Windows.Forms.Label
        Me.simulation1_lb = New System.Windows.Forms.Label
        Me.layerstype_hlp = New System.Windows.Forms.Label
        Me.layers_hlp = New System.Windows.Forms.Label
        Me.layers_lb = New System.Windows.Forms.Label
        Me.cuts_tab = New System.Windows.Forms.TabPage
        Me.results_tab = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.register_dosimetry_hlp = New System.Windows.Forms.Label
        Me.register_dosimetry_chk = New System.Windows.Forms.CheckBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.log_energyATproduction_hlp = New System.Windows.Forms.Label
        Me.log_energyATproduction_chk = New System.Windows.Forms.CheckBox
        Me.energyATproduction_hlp = New System.Windows.Forms.Label
        Me.energyATproduction_lb = New System.Windows.Forms.Label
        Me.energyATproduction_txt = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.zenithATtracking_lb = New System.Windows.Forms.Label
        Me.zenithATtracking_txt = New System.Windows.Forms.TextBox
        Me.zenithATtracking_hlp = New System.Windows.Forms.Label
        Me.azimuthATtracking_lb = New System.Windows.Forms.Label
        Me.azimuthATtracking_txt = New System.Windows.Forms.TextBox
        Me.azimuthATtracking_hlp = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.track_spatial_hlp = New System.Windows.Forms.Label
        Me.longitudeATtracking_hlp = New System.Windows.Forms.Label
        Me.longitudeATtracking_txt = New System.Windows.Forms.TextBox
        Me.track_spatial_chk = New System.Windows.Forms.CheckBox
        Me.longitudeATtracking_lb = New System.Windows.Forms.Label
        Me.latitudeATtracking_lb = New System.Windows.Forms.Label
        Me.latitudeATtracking_txt = New System.Windows.Forms.TextBox
        Me.latitudeATtracking_hlp = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.log_timeATtracking_hlp = New System.Windows.Forms.Label
        Me.timeATtracking_lb = New System.Windows.Forms.Label
        Me.log_timeATtracking_chk = New System.Windows.Forms.CheckBox
        Me.timeATtracking_txt = New System.Windows.Forms.TextBox
        Me.timeATtracking_hlp = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.log_energyATtracking_hlp = New System.Windows.Forms.Label
        Me.log_energyATtracking_chk = New System.Windows.Forms.CheckBox
        Me.energyATtracking_hlp = New System.Windows.Forms.Label
        Me.energyATtracking_txt = New System.Windows.Forms.TextBox
        Me.energyATtracking_lb = New System.Windows.Forms.Label
        Me.bins_lb = New System.Windows.Forms.Label
        Me.bins_hlp = New System.Windows.Forms.Label
        Me.testgeometry_hlp = New System.Windows.Forms.Label
        Me.runid_hlp = New System.Windows.Forms.Label
        Me.testgeometry_chk = New System.Windows.Forms.CheckBox
        Me.runevents_txt = New System.Windows.Forms.TextBox
        Me.runevents_lb = New System.Windows.Forms.Label
        Me.runid_cb = New System.Windows.Forms.ComboBox
        Me.runid_lb = New System.Windows.Forms.Label
        Me.geometryazimuth_lb = New System.Windows.Forms.Label
        Me.geometryzenith_lb = New System.Windows.Forms.Label
        Me.geometryenergy_lb = New System.Windows.Forms.Label
        Me.geomentryparticle_lb = New System.Windows.Forms.Label
        Me.simulate_btn = New System.Windows.Forms.Button
        Me.geometryazimuth_txt = New System.Windows.Forms.TextBox
        Me.geometryzenith_txt = New System.Windows.Forms.TextBox
        Me.geometryenergy_txt = New System.Windows.Forms.TextBox
        Me.geometryparticle_txt = New System.Windows.Forms.TextBox
        Me.id_hlp = New System.Windows.Forms.Label
        Me.action_tab = New System.Windows.Forms.TabControl
        Me.simulation2_tab = New System.Windows.Forms.TabPage
        Me.simulate_lb = New System.Windows.Forms.Label
        Me.results2_tab = New System.Windows.Forms.TabPage
        Me.resultssplit_hlp = New System.Windows.Forms.Label
        Me.resultsid_hlp = New System.Windows.Forms.Label
        Me.results_pgr = New System.Windows.Forms.ProgressBar
        Me.readdb_lb = New System.Windows.Forms.Label
        Me.resultssplit_lb = New System.Windows.Forms.Label
        Me.resultssplit_txt = New System.Windows.Forms.TextBox
        Me.resultsrecords_lb = New System.Windows.Forms.Label
        Me.export_btn = New System.Windows.Forms.Button
        Me.resultsparticle_cb = New System.Windows.Forms.ComboBox
        Me.resultsparticle_lb = New System.Windows.Forms.Label
        Me.resultsaltitude_cb = New System.Windows.Forms.ComboBox
        Me.resultsaltitude_lb = New System.Windows.Forms.Label
        Me.resultscategory_cb = New System.Windows.Forms.ComboBox
        Me.resultscategory_lb = New System.Windows.Forms.Label
        Me.resultsid_cb = New System.Windows.Forms.ComboBox
        Me.resultsevents_lb = New System.Windows.Forms.Label
        Me.resultsid_lb = New System.Windows.Forms.Label
        Me.dosimetry_tab = New System.Windows.Forms.TabPage
        Me.dosimetry_particles_per_read_txt = New System.Windows.Forms.TextBox
        Me.dosimetry_particles_per_read_lb = New System.Windows.Forms.Label
        Me.dosimetry_h10_rdb = New System.Windows.Forms.RadioButton
        Me.dosimetry_icru_rdb = New System.Windows.Forms.RadioButton
        Me.dosimetry_phantom_rdb = New System.Windows.Forms.RadioButton
        Me.dosimery_runid_hlp = New System.Windows.Forms.Label
        Me.dosimetry_phantom_material_txt = New System.Windows.Forms.ComboBox
        Me.dosimetry_phantom_material_lb = New System.Windows.Forms.Label
        Me.dosimetry_physics_txt = New System.Windows.Forms.ComboBox
        Me.dosimetry_physics_lb = New System.Windows.Forms.Label
        Me.dosimetry_phantom_width_txt = New System.Windows.Forms.TextBox
        Me.dosimetry_phantom_width_lb = New System.Windows.Forms.Label
        Me.dosimetry_phantom_height_txt = New System.Windows.Forms.TextBox
        Me.dosimetry_phantom_height_lb = New System.Windows.Forms.Label
        Me.dosimetry_simulate_btn = New System.Windows.Forms.Button
        Me.dosimetry_export_btn = New System.Windows.Forms.Button
        Me.dosimetry_iterations_txt = New System.Windows.Forms.TextBox
        Me.dosimetry_iterations_lb = New System.Windows.Forms.Label
        Me.dosimetry_source_dimension_txt = New System.Windows.Forms.TextBox
        Me.dosimetry_source_dimension_lb = New System.Windows.Forms.Label
        Me.dosimetry_source_distance_txt = New System.Windows.Forms.TextBox
        Me.dosimetry_source_distance_lb = New System.Windows.Forms.Label
        Me.dosimetry_runid_cb = New System.Windows.Forms.ComboBox
        Me.dosimetry_runid_lb = New System.Windows.Forms.Label
        Me.bgworker_results = New System.ComponentModel.BackgroundWorker
        Me.check_lb = New System.Windows.Forms.Label
        CType(Me.temperature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.rc_menu.SuspendLayout()
        CType(Me.production, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spectrum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.composition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tracking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.simulation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.library_pn.SuspendLayout()
        Me.scenario_tabs.SuspendLayout()
        Me.planet_tab.SuspendLayout()
        Me.spectrum_tab.SuspendLayout()
        Me.simulation_tab.SuspendLayout()
        Me.cuts_tab.SuspendLayout()
        Me.results_tab.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.action_tab.SuspendLayout()
        Me.simulation2_tab.SuspendLayout()
        Me.results2_tab.SuspendLayout()
        Me.dosimetry_tab.SuspendLayout()
        Me.SuspendLayout()
        '
        'temperature
        '
        Me.temperature.AllowUserToResizeColumns = False
        Me.temperature.AllowUserToResizeRows = False
        Me.temperature.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.temperature.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.temperature.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.temperature_1, Me.temperature_2})
        Me.temperature.Location = New System.Drawing.Point(506, 48)
        Me.temperature.Name = "temperature"
        Me.temperature.RowHeadersWidth = 15
        Me.temperature.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.temperature.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.temperature.Size = New System.Drawing.Size(206, 222)
        Me.temperature.TabIndex = 10
        '
        'temperature_1
        '
        Me.temperature_1.HeaderText = "Altitude (m)"
        Me.temperature_1.Name = "temperature_1"
        Me.temperature_1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.temperature_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.temperature_1.Width = 70
        '
        'temperature_2
        '
        Me.temperature_2.HeaderText = "Temperature (°C)"
        Me.temperature_2.Name = "temperature_2"
        Me.temperature_2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.temperature_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rc_menu
        '
        Me.rc_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cut, Me.copy, Me.paste, Me.delete, Me.add_above, Me.add_below, Me.delete_line})
        Me.rc_menu.Name = "popmenu"
        Me.rc_menu.Size = New System.Drawing.Size(154, 158)
        '
        'cut
        '
        Me.cut.Name = "cut"
        Me.cut.Size = New System.Drawing.Size(153, 22)
        Me.cut.Text = "Cut"
        '
        'copy
        '
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(153, 22)
        Me.copy.Text = "Copy"
        '
        'paste
        '
        Me.paste.Name = "paste"
        Me.paste.Size = New System.Drawing.Size(153, 22)
        Me.paste.Text = "Paste"
        '
        'delete
        '
        Me.delete.Name = "delete"
        Me.delete.Size = New System.Drawing.Size(153, 22)
        Me.delete.Text = "Delete"
        '
        'add_above
        '
        Me.add_above.Name = "add_above"
        Me.add_above.Size = New System.Drawing.Size(153, 22)
        Me.add_above.Text = "Add line above"
        '
        'add_below
        '
        Me.add_below.Name = "add_below"
        Me.add_below.Size = New System.Drawing.Size(153, 22)
        Me.add_below.Text = "Add line below"
        '
        'delete_line
        '
        Me.delete_line.Name = "delete_line"
        Me.delete_line.Size = New System.Drawing.Size(153, 22)
        Me.delete_line.Text = "Delete lines"
        '
        'production
        '
        Me.production.AllowUserToResizeColumns = False
        Me.production.AllowUserToResizeRows = False
        Me.production.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.production.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.production.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.production_cut_1, Me.production_cut_2})
        Me.production.Location = New System.Drawing.Point(63, 39)
        Me.production.Name = "production"
        Me.production.RowHeadersWidth = 15
        Me.production.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.production.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.production.Size = New System.Drawing.Size(165, 252)
        Me.production.TabIndex = 25
        '
        'production_cut_1
        '
        Me.production_cut_1.HeaderText = "Particle Name"
        Me.production_cut_1.Name = "production_cut_1"
        Me.production_cut_1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.production_cut_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.production_cut_1.Width = 60
        '
        'production_cut_2
        '
        Me.production_cut_2.HeaderText = "Cut Energy (MeV)"
        Me.production_cut_2.Name = "production_cut_2"
        Me.production_cut_2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.production_cut_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.production_cut_2.Width = 70
        '
        'deletesection_btn
        '
        Me.deletesection_btn.BackColor = System.Drawing.Color.Red
        Me.deletesection_btn.Location = New System.Drawing.Point(415, 48)
        Me.deletesection_btn.Name = "deletesection_btn"
        Me.deletesection_btn.Size = New System.Drawing.Size(20, 23)
        Me.deletesection_btn.TabIndex = 0
        Me.deletesection_btn.TabStop = False
        Me.deletesection_btn.Text = "X"
        Me.deletesection_btn.UseVisualStyleBackColor = False
        '
        'deletespectrum_btn
        '
        Me.deletespectrum_btn.BackColor = System.Drawing.Color.Red
        Me.deletespectrum_btn.Location = New System.Drawing.Point(420, 43)
        Me.deletespectrum_btn.Name = "deletespectrum_btn"
        Me.deletespectrum_btn.Size = New System.Drawing.Size(20, 23)
        Me.deletespectrum_btn.TabIndex = 0
        Me.deletespectrum_btn.TabStop = False
        Me.deletespectrum_btn.Text = "X"
        Me.deletespectrum_btn.UseVisualStyleBackColor = False
        '
        'sectioncount_lb
        '
        Me.sectioncount_lb.AutoSize = True
        Me.sectioncount_lb.ForeColor = System.Drawing.Color.White
        Me.sectioncount_lb.Location = New System.Drawing.Point(337, 53)
        Me.sectioncount_lb.Name = "sectioncount_lb"
        Me.sectioncount_lb.Size = New System.Drawing.Size(73, 13)
        Me.sectioncount_lb.TabIndex = 0
        Me.sectioncount_lb.Text = "section # of #"
        '
        'nextsection_btn
        '
        Me.nextsection_btn.Location = New System.Drawing.Point(441, 48)
        Me.nextsection_btn.Name = "nextsection_btn"
        Me.nextsection_btn.Size = New System.Drawing.Size(49, 23)
        Me.nextsection_btn.TabIndex = 0
        Me.nextsection_btn.TabStop = False
        Me.nextsection_btn.Text = "Next"
        Me.nextsection_btn.UseVisualStyleBackColor = True
        '
        'sectionend_lb
        '
        Me.sectionend_lb.AutoSize = True
        Me.sectionend_lb.ForeColor = System.Drawing.Color.White
        Me.sectionend_lb.Location = New System.Drawing.Point(275, 105)
        Me.sectionend_lb.Name = "sectionend_lb"
        Me.sectionend_lb.Size = New System.Drawing.Size(97, 13)
        Me.sectionend_lb.TabIndex = 0
        Me.sectionend_lb.Text = "Ending altitude (m):"
        '
        'previoussection_btn
        '
        Me.previoussection_btn.Location = New System.Drawing.Point(275, 48)
        Me.previoussection_btn.Name = "previoussection_btn"
        Me.previoussection_btn.Size = New System.Drawing.Size(56, 23)
        Me.previoussection_btn.TabIndex = 0
        Me.previoussection_btn.TabStop = False
        Me.previoussection_btn.Text = "Previous"
        Me.previoussection_btn.UseVisualStyleBackColor = True
        '
        'sectionend_txt
        '
        Me.sectionend_txt.Location = New System.Drawing.Point(381, 101)
        Me.sectionend_txt.Name = "sectionend_txt"
        Me.sectionend_txt.Size = New System.Drawing.Size(85, 20)
        Me.sectionend_txt.TabIndex = 8
        '
        'sectionstart_lb
        '
        Me.sectionstart_lb.AutoSize = True
        Me.sectionstart_lb.ForeColor = System.Drawing.Color.White
        Me.sectionstart_lb.Location = New System.Drawing.Point(275, 79)
        Me.sectionstart_lb.Name = "sectionstart_lb"
        Me.sectionstart_lb.Size = New System.Drawing.Size(100, 13)
        Me.sectionstart_lb.TabIndex = 0
        Me.sectionstart_lb.Text = "Starting altitude (m):"
        '
        'sectionstart_txt
        '
        Me.sectionstart_txt.Location = New System.Drawing.Point(381, 75)
        Me.sectionstart_txt.Name = "sectionstart_txt"
        Me.sectionstart_txt.Size = New System.Drawing.Size(85, 20)
        Me.sectionstart_txt.TabIndex = 7
        '
        'layerstype_lb
        '
        Me.layerstype_lb.AutoSize = True
        Me.layerstype_lb.ForeColor = System.Drawing.Color.White
        Me.layerstype_lb.Location = New System.Drawing.Point(430, 53)
        Me.layerstype_lb.Name = "layerstype_lb"
        Me.layerstype_lb.Size = New System.Drawing.Size(34, 13)
        Me.layerstype_lb.TabIndex = 0
        Me.layerstype_lb.Text = "Type:"
        '
        'layerstype_txt
        '
        Me.layerstype_txt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.layerstype_txt.FormattingEnabled = True
        Me.layerstype_txt.Items.AddRange(New Object() {"ALTITUDE", "DEPTH"})
        Me.layerstype_txt.Location = New System.Drawing.Point(464, 48)
        Me.layerstype_txt.Name = "layerstype_txt"
        Me.layerstype_txt.Size = New System.Drawing.Size(80, 21)
        Me.layerstype_txt.TabIndex = 23
        '
        'nextspectrum_btn
        '
        Me.nextspectrum_btn.Location = New System.Drawing.Point(442, 43)
        Me.nextspectrum_btn.Name = "nextspectrum_btn"
        Me.nextspectrum_btn.Size = New System.Drawing.Size(49, 23)
        Me.nextspectrum_btn.TabIndex = 0
        Me.nextspectrum_btn.TabStop = False
        Me.nextspectrum_btn.Text = "Next"
        Me.nextspectrum_btn.UseVisualStyleBackColor = True
        '
        'previousspectrum_btn
        '
        Me.previousspectrum_btn.Location = New System.Drawing.Point(249, 43)
        Me.previousspectrum_btn.Name = "previousspectrum_btn"
        Me.previousspectrum_btn.Size = New System.Drawing.Size(56, 23)
        Me.previousspectrum_btn.TabIndex = 0
        Me.previousspectrum_btn.TabStop = False
        Me.previousspectrum_btn.Text = "Previous"
        Me.previousspectrum_btn.UseVisualStyleBackColor = True
        '
        'spectrumcount_lb
        '
        Me.spectrumcount_lb.AutoSize = True
        Me.spectrumcount_lb.ForeColor = System.Drawing.Color.White
        Me.spectrumcount_lb.Location = New System.Drawing.Point(323, 48)
        Me.spectrumcount_lb.Name = "spectrumcount_lb"
        Me.spectrumcount_lb.Size = New System.Drawing.Size(82, 13)
        Me.spectrumcount_lb.TabIndex = 0
        Me.spectrumcount_lb.Text = "spectrum # of #"
        '
        'maxazimuth_lb
        '
        Me.maxazimuth_lb.AutoSize = True
        Me.maxazimuth_lb.ForeColor = System.Drawing.Color.White
        Me.maxazimuth_lb.Location = New System.Drawing.Point(93, 234)
        Me.maxazimuth_lb.Name = "maxazimuth_lb"
        Me.maxazimuth_lb.Size = New System.Drawing.Size(97, 13)
        Me.maxazimuth_lb.TabIndex = 0
        Me.maxazimuth_lb.Text = "Max Azimuth (deg):"
        '
        'maxazimuth_txt
        '
        Me.maxazimuth_txt.Location = New System.Drawing.Point(191, 230)
        Me.maxazimuth_txt.Name = "maxazimuth_txt"
        Me.maxazimuth_txt.Size = New System.Drawing.Size(122, 20)
        Me.maxazimuth_txt.TabIndex = 15
        '
        'maxazimuth_hlp
        '
        Me.maxazimuth_hlp.AutoSize = True
        Me.maxazimuth_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.maxazimuth_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.maxazimuth_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.maxazimuth_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.maxazimuth_hlp.Location = New System.Drawing.Point(319, 230)
        Me.maxazimuth_hlp.Name = "maxazimuth_hlp"
        Me.maxazimuth_hlp.Size = New System.Drawing.Size(18, 21)
        Me.maxazimuth_hlp.TabIndex = 0
        Me.maxazimuth_hlp.Text = "?"
        '
        'minazimuth_lb
        '
        Me.minazimuth_lb.AutoSize = True
        Me.minazimuth_lb.ForeColor = System.Drawing.Color.White
        Me.minazimuth_lb.Location = New System.Drawing.Point(96, 209)
        Me.minazimuth_lb.Name = "minazimuth_lb"
        Me.minazimuth_lb.Size = New System.Drawing.Size(94, 13)
        Me.minazimuth_lb.TabIndex = 0
        Me.minazimuth_lb.Text = "Min Azimuth (deg):"
        '
        'minazimuth_txt
        '
        Me.minazimuth_txt.Location = New System.Drawing.Point(191, 205)
        Me.minazimuth_txt.Name = "minazimuth_txt"
        Me.minazimuth_txt.Size = New System.Drawing.Size(122, 20)
        Me.minazimuth_txt.TabIndex = 14
        '
        'minazimuth_hlp
        '
        Me.minazimuth_hlp.AutoSize = True
        Me.minazimuth_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.minazimuth_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.minazimuth_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.minazimuth_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.minazimuth_hlp.Location = New System.Drawing.Point(319, 205)
        Me.minazimuth_hlp.Name = "minazimuth_hlp"
        Me.minazimuth_hlp.Size = New System.Drawing.Size(18, 21)
        Me.minazimuth_hlp.TabIndex = 0
        Me.minazimuth_hlp.Text = "?"
        '
        'maxzenith_lb
        '
        Me.maxzenith_lb.AutoSize = True
        Me.maxzenith_lb.ForeColor = System.Drawing.Color.White
        Me.maxzenith_lb.Location = New System.Drawing.Point(100, 166)
        Me.maxzenith_lb.Name = "maxzenith_lb"
        Me.maxzenith_lb.Size = New System.Drawing.Size(90, 13)
        Me.maxzenith_lb.TabIndex = 0
        Me.maxzenith_lb.Text = "Max Zenith (deg):"
        '
        'maxzenith_txt
        '
        Me.maxzenith_txt.Location = New System.Drawing.Point(191, 162)
        Me.maxzenith_txt.Name = "maxzenith_txt"
        Me.maxzenith_txt.Size = New System.Drawing.Size(122, 20)
        Me.maxzenith_txt.TabIndex = 13
        '
        'maxzenith_hlp
        '
        Me.maxzenith_hlp.AutoSize = True
        Me.maxzenith_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.maxzenith_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.maxzenith_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.maxzenith_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.maxzenith_hlp.Location = New System.Drawing.Point(319, 162)
        Me.maxzenith_hlp.Name = "maxzenith_hlp"
        Me.maxzenith_hlp.Size = New System.Drawing.Size(18, 21)
        Me.maxzenith_hlp.TabIndex = 0
        Me.maxzenith_hlp.Text = "?"
        '
        'minzenith_lb
        '
        Me.minzenith_lb.AutoSize = True
        Me.minzenith_lb.ForeColor = System.Drawing.Color.White
        Me.minzenith_lb.Location = New System.Drawing.Point(103, 141)
        Me.minzenith_lb.Name = "minzenith_lb"
        Me.minzenith_lb.Size = New System.Drawing.Size(87, 13)
        Me.minzenith_lb.TabIndex = 0
        Me.minzenith_lb.Text = "Min Zenith (deg):"
        '
        'minzenith_txt
        '
        Me.minzenith_txt.Location = New System.Drawing.Point(191, 137)
        Me.minzenith_txt.Name = "minzenith_txt"
        Me.minzenith_txt.Size = New System.Drawing.Size(122, 20)
        Me.minzenith_txt.TabIndex = 12
        '
        'minzenith_hlp
        '
        Me.minzenith_hlp.AutoSize = True
        Me.minzenith_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.minzenith_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.minzenith_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.minzenith_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.minzenith_hlp.Location = New System.Drawing.Point(319, 137)
        Me.minzenith_hlp.Name = "minzenith_hlp"
        Me.minzenith_hlp.Size = New System.Drawing.Size(18, 21)
        Me.minzenith_hlp.TabIndex = 0
        Me.minzenith_hlp.Text = "?"
        '
        'particle_lb
        '
        Me.particle_lb.AutoSize = True
        Me.particle_lb.ForeColor = System.Drawing.Color.White
        Me.particle_lb.Location = New System.Drawing.Point(114, 97)
        Me.particle_lb.Name = "particle_lb"
        Me.particle_lb.Size = New System.Drawing.Size(76, 13)
        Me.particle_lb.TabIndex = 0
        Me.particle_lb.Text = "Particle Name:"
        '
        'particle_txt
        '
        Me.particle_txt.Location = New System.Drawing.Point(191, 93)
        Me.particle_txt.Name = "particle_txt"
        Me.particle_txt.Size = New System.Drawing.Size(122, 20)
        Me.particle_txt.TabIndex = 11
        '
        'particle_hlp
        '
        Me.particle_hlp.AutoSize = True
        Me.particle_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.particle_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.particle_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.particle_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.particle_hlp.Location = New System.Drawing.Point(319, 93)
        Me.particle_hlp.Name = "particle_hlp"
        Me.particle_hlp.Size = New System.Drawing.Size(18, 21)
        Me.particle_hlp.TabIndex = 0
        Me.particle_hlp.Text = "?"
        '
        'spectrum
        '
        Me.spectrum.AllowUserToResizeColumns = False
        Me.spectrum.AllowUserToResizeRows = False
        Me.spectrum.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.spectrum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.spectrum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.spectrum_1, Me.spectrum_2})
        Me.spectrum.Location = New System.Drawing.Point(359, 72)
        Me.spectrum.Name = "spectrum"
        Me.spectrum.RowHeadersWidth = 15
        Me.spectrum.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.spectrum.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spectrum.Size = New System.Drawing.Size(285, 197)
        Me.spectrum.TabIndex = 16
        '
        'spectrum_1
        '
        Me.spectrum_1.HeaderText = "Energy (MeV/nuc)"
        Me.spectrum_1.Name = "spectrum_1"
        Me.spectrum_1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.spectrum_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'spectrum_2
        '
        Me.spectrum_2.HeaderText = "Particles/(m²·Sr·s·MeV/nuc)"
        Me.spectrum_2.Name = "spectrum_2"
        Me.spectrum_2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.spectrum_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.spectrum_2.Width = 150
        '
        'composition
        '
        Me.composition.AllowUserToResizeColumns = False
        Me.composition.AllowUserToResizeRows = False
        Me.composition.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.composition.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.composition.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.composition_1, Me.composition_2})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.composition.DefaultCellStyle = DataGridViewCellStyle1
        Me.composition.Location = New System.Drawing.Point(275, 128)
        Me.composition.Name = "composition"
        Me.composition.RowHeadersWidth = 15
        Me.composition.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.composition.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.composition.Size = New System.Drawing.Size(215, 142)
        Me.composition.TabIndex = 9
        '
        'composition_1
        '
        Me.composition_1.HeaderText = "Molecule"
        Me.composition_1.Name = "composition_1"
        Me.composition_1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.composition_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.composition_1.Width = 70
        '
        'composition_2
        '
        Me.composition_2.HeaderText = "Abundance (% Vol)"
        Me.composition_2.Name = "composition_2"
        Me.composition_2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.composition_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.composition_2.Width = 110
        '
        'radius_lb
        '
        Me.radius_lb.AutoSize = True
        Me.radius_lb.ForeColor = System.Drawing.Color.White
        Me.radius_lb.Location = New System.Drawing.Point(51, 59)
        Me.radius_lb.Name = "radius_lb"
        Me.radius_lb.Size = New System.Drawing.Size(100, 13)
        Me.radius_lb.TabIndex = 0
        Me.radius_lb.Text = "Planet Radius (Km):"
        '
        'width_lb
        '
        Me.width_lb.AutoSize = True
        Me.width_lb.ForeColor = System.Drawing.Color.White
        Me.width_lb.Location = New System.Drawing.Point(127, 54)
        Me.width_lb.Name = "width_lb"
        Me.width_lb.Size = New System.Drawing.Size(138, 13)
        Me.width_lb.TabIndex = 0
        Me.width_lb.Text = "Simulation Area Width (Km):"
        '
        'geometry_lb
        '
        Me.geometry_lb.AutoSize = True
        Me.geometry_lb.ForeColor = System.Drawing.Color.White
        Me.geometry_lb.Location = New System.Drawing.Point(178, 95)
        Me.geometry_lb.Name = "geometry_lb"
        Me.geometry_lb.Size = New System.Drawing.Size(87, 13)
        Me.geometry_lb.TabIndex = 0
        Me.geometry_lb.Text = "Geometry Model:"
        '
        'layers
        '
        Me.layers.AllowUserToResizeColumns = False
        Me.layers.AllowUserToResizeRows = False
        Me.layers.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.layers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.layers.Location = New System.Drawing.Point(433, 75)
        Me.layers.Name = "layers"
        Me.layers.RowHeadersWidth = 15
        Me.layers.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.layers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.layers.Size = New System.Drawing.Size(135, 196)
        Me.layers.TabIndex = 24
        '
        'surface_lb
        '
        Me.surface_lb.AutoSize = True
        Me.surface_lb.ForeColor = System.Drawing.Color.White
        Me.surface_lb.Location = New System.Drawing.Point(77, 251)
        Me.surface_lb.Name = "surface_lb"
        Me.surface_lb.Size = New System.Drawing.Size(74, 13)
        Me.surface_lb.TabIndex = 0
        Me.surface_lb.Text = "Surface Type:"
        '
        'density_lb
        '
        Me.density_lb.AutoSize = True
        Me.density_lb.ForeColor = System.Drawing.Color.White
        Me.density_lb.Location = New System.Drawing.Point(151, 135)
        Me.density_lb.Name = "density_lb"
        Me.density_lb.Size = New System.Drawing.Size(114, 13)
        Me.density_lb.TabIndex = 0
        Me.density_lb.Text = "Air density change (%):"
        '
        'physics_lb
        '
        Me.physics_lb.AutoSize = True
        Me.physics_lb.ForeColor = System.Drawing.Color.White
        Me.physics_lb.Location = New System.Drawing.Point(200, 175)
        Me.physics_lb.Name = "physics_lb"
        Me.physics_lb.Size = New System.Drawing.Size(65, 13)
        Me.physics_lb.TabIndex = 0
        Me.physics_lb.Text = "Physics List:"
        '
        'range_lb
        '
        Me.range_lb.AutoSize = True
        Me.range_lb.ForeColor = System.Drawing.Color.White
        Me.range_lb.Location = New System.Drawing.Point(187, 215)
        Me.range_lb.Name = "range_lb"
        Me.range_lb.Size = New System.Drawing.Size(78, 13)
        Me.range_lb.TabIndex = 0
        Me.range_lb.Text = "Range Cut (m):"
        '
        'northB_lb
        '
        Me.northB_lb.AutoSize = True
        Me.northB_lb.ForeColor = System.Drawing.Color.White
        Me.northB_lb.Location = New System.Drawing.Point(20, 155)
        Me.northB_lb.Name = "northB_lb"
        Me.northB_lb.Size = New System.Drawing.Size(130, 13)
        Me.northB_lb.TabIndex = 0
        Me.northB_lb.Text = "North Magnetic Field (nT):"
        '
        'EastB_lb
        '
        Me.EastB_lb.AutoSize = True
        Me.EastB_lb.ForeColor = System.Drawing.Color.White
        Me.EastB_lb.Location = New System.Drawing.Point(24, 187)
        Me.EastB_lb.Name = "EastB_lb"
        Me.EastB_lb.Size = New System.Drawing.Size(125, 13)
        Me.EastB_lb.TabIndex = 0
        Me.EastB_lb.Text = "East Magnetic Field (nT):"
        '
        'verticalB_lb
        '
        Me.verticalB_lb.AutoSize = True
        Me.verticalB_lb.ForeColor = System.Drawing.Color.White
        Me.verticalB_lb.Location = New System.Drawing.Point(11, 219)
        Me.verticalB_lb.Name = "verticalB_lb"
        Me.verticalB_lb.Size = New System.Drawing.Size(139, 13)
        Me.verticalB_lb.TabIndex = 0
        Me.verticalB_lb.Text = "Vertical Magnetic Field (nT):"
        '
        'altitude_lb
        '
        Me.altitude_lb.AutoSize = True
        Me.altitude_lb.ForeColor = System.Drawing.Color.White
        Me.altitude_lb.Location = New System.Drawing.Point(154, 253)
        Me.altitude_lb.Name = "altitude_lb"
        Me.altitude_lb.Size = New System.Drawing.Size(110, 13)
        Me.altitude_lb.TabIndex = 0
        Me.altitude_lb.Text = "Spectrum Altitude (m):"
        '
        'pressure_lb
        '
        Me.pressure_lb.AutoSize = True
        Me.pressure_lb.ForeColor = System.Drawing.Color.White
        Me.pressure_lb.Location = New System.Drawing.Point(26, 91)
        Me.pressure_lb.Name = "pressure_lb"
        Me.pressure_lb.Size = New System.Drawing.Size(123, 13)
        Me.pressure_lb.TabIndex = 0
        Me.pressure_lb.Text = "Surface Pressure (mbar):"
        '
        'g_lb
        '
        Me.g_lb.AutoSize = True
        Me.g_lb.ForeColor = System.Drawing.Color.White
        Me.g_lb.Location = New System.Drawing.Point(64, 123)
        Me.g_lb.Name = "g_lb"
        Me.g_lb.Size = New System.Drawing.Size(86, 13)
        Me.g_lb.TabIndex = 0
        Me.g_lb.Text = "Surface g (m/s²):"
        '
        'radius_txt
        '
        Me.radius_txt.Location = New System.Drawing.Point(152, 55)
        Me.radius_txt.Name = "radius_txt"
        Me.radius_txt.Size = New System.Drawing.Size(83, 20)
        Me.radius_txt.TabIndex = 0
        '
        'width_txt
        '
        Me.width_txt.Location = New System.Drawing.Point(267, 51)
        Me.width_txt.Name = "width_txt"
        Me.width_txt.Size = New System.Drawing.Size(123, 20)
        Me.width_txt.TabIndex = 17
        '
        'geometry_txt
        '
        Me.geometry_txt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.geometry_txt.FormattingEnabled = True
        Me.geometry_txt.Items.AddRange(New Object() {"FLAT", "SPHERE", "SPHERE2"})
        Me.geometry_txt.Location = New System.Drawing.Point(267, 91)
        Me.geometry_txt.Name = "geometry_txt"
        Me.geometry_txt.Size = New System.Drawing.Size(123, 21)
        Me.geometry_txt.TabIndex = 18
        '
        'surface_txt
        '
        Me.surface_txt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.surface_txt.FormattingEnabled = True
        Me.surface_txt.Items.AddRange(New Object() {"NONE", "GROUND", "SEA"})
        Me.surface_txt.Location = New System.Drawing.Point(152, 247)
        Me.surface_txt.Name = "surface_txt"
        Me.surface_txt.Size = New System.Drawing.Size(83, 21)
        Me.surface_txt.TabIndex = 6
        '
        'density_txt
        '
        Me.density_txt.Location = New System.Drawing.Point(267, 131)
        Me.density_txt.Name = "density_txt"
        Me.density_txt.Size = New System.Drawing.Size(123, 20)
        Me.density_txt.TabIndex = 19
        '
        'physics_txt
        '
        Me.physics_txt.FormattingEnabled = True
        Me.physics_txt.Items.AddRange(New Object() {"QGSP_BIC_HP", "QGSP_BERT_HP", "FTFP_BERT_HP"})
        Me.physics_txt.Location = New System.Drawing.Point(267, 171)
        Me.physics_txt.Name = "physics_txt"
        Me.physics_txt.Size = New System.Drawing.Size(123, 21)
        Me.physics_txt.TabIndex = 20
        '
        'range_txt
        '
        Me.range_txt.Location = New System.Drawing.Point(267, 211)
        Me.range_txt.Name = "range_txt"
        Me.range_txt.Size = New System.Drawing.Size(123, 20)
        Me.range_txt.TabIndex = 21
        '
        'northB_txt
        '
        Me.northB_txt.Location = New System.Drawing.Point(152, 151)
        Me.northB_txt.Name = "northB_txt"
        Me.northB_txt.Size = New System.Drawing.Size(83, 20)
        Me.northB_txt.TabIndex = 3
        '
        'eastB_txt
        '
        Me.eastB_txt.Location = New System.Drawing.Point(152, 183)
        Me.eastB_txt.Name = "eastB_txt"
        Me.eastB_txt.Size = New System.Drawing.Size(83, 20)
        Me.eastB_txt.TabIndex = 4
        '
        'verticalB_txt
        '
        Me.verticalB_txt.Location = New System.Drawing.Point(152, 215)
        Me.verticalB_txt.Name = "verticalB_txt"
        Me.verticalB_txt.Size = New System.Drawing.Size(83, 20)
        Me.verticalB_txt.TabIndex = 5
        '
        'altitude_txt
        '
        Me.altitude_txt.Location = New System.Drawing.Point(267, 249)
        Me.altitude_txt.Name = "altitude_txt"
        Me.altitude_txt.Size = New System.Drawing.Size(123, 20)
        Me.altitude_txt.TabIndex = 22
        '
        'pressure_txt
        '
        Me.pressure_txt.Location = New System.Drawing.Point(152, 87)
        Me.pressure_txt.Name = "pressure_txt"
        Me.pressure_txt.Size = New System.Drawing.Size(83, 20)
        Me.pressure_txt.TabIndex = 1
        '
        'g_txt
        '
        Me.g_txt.Location = New System.Drawing.Point(152, 119)
        Me.g_txt.Name = "g_txt"
        Me.g_txt.Size = New System.Drawing.Size(83, 20)
        Me.g_txt.TabIndex = 2
        '
        'density_hlp
        '
        Me.density_hlp.AutoSize = True
        Me.density_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.density_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.density_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.density_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.density_hlp.Location = New System.Drawing.Point(396, 131)
        Me.density_hlp.Name = "density_hlp"
        Me.density_hlp.Size = New System.Drawing.Size(18, 21)
        Me.density_hlp.TabIndex = 0
        Me.density_hlp.Text = "?"
        '
        'physics_hlp
        '
        Me.physics_hlp.AutoSize = True
        Me.physics_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.physics_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.physics_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.physics_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.physics_hlp.Location = New System.Drawing.Point(396, 171)
        Me.physics_hlp.Name = "physics_hlp"
        Me.physics_hlp.Size = New System.Drawing.Size(18, 21)
        Me.physics_hlp.TabIndex = 0
        Me.physics_hlp.Text = "?"
        '
        'range_hlp
        '
        Me.range_hlp.AutoSize = True
        Me.range_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.range_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.range_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.range_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.range_hlp.Location = New System.Drawing.Point(396, 210)
        Me.range_hlp.Name = "range_hlp"
        Me.range_hlp.Size = New System.Drawing.Size(18, 21)
        Me.range_hlp.TabIndex = 0
        Me.range_hlp.Text = "?"
        '
        'northB_hlp
        '
        Me.northB_hlp.AutoSize = True
        Me.northB_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.northB_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.northB_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.northB_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.northB_hlp.Location = New System.Drawing.Point(241, 150)
        Me.northB_hlp.Name = "northB_hlp"
        Me.northB_hlp.Size = New System.Drawing.Size(18, 21)
        Me.northB_hlp.TabIndex = 0
        Me.northB_hlp.Text = "?"
        '
        'eastB_hlp
        '
        Me.eastB_hlp.AutoSize = True
        Me.eastB_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.eastB_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.eastB_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.eastB_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.eastB_hlp.Location = New System.Drawing.Point(241, 182)
        Me.eastB_hlp.Name = "eastB_hlp"
        Me.eastB_hlp.Size = New System.Drawing.Size(18, 21)
        Me.eastB_hlp.TabIndex = 0
        Me.eastB_hlp.Text = "?"
        '
        'verticalB_hlp
        '
        Me.verticalB_hlp.AutoSize = True
        Me.verticalB_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.verticalB_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.verticalB_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.verticalB_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.verticalB_hlp.Location = New System.Drawing.Point(241, 214)
        Me.verticalB_hlp.Name = "verticalB_hlp"
        Me.verticalB_hlp.Size = New System.Drawing.Size(18, 21)
        Me.verticalB_hlp.TabIndex = 0
        Me.verticalB_hlp.Text = "?"
        '
        'altitude_hlp
        '
        Me.altitude_hlp.AutoSize = True
        Me.altitude_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.altitude_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.altitude_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.altitude_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.altitude_hlp.Location = New System.Drawing.Point(396, 249)
        Me.altitude_hlp.Name = "altitude_hlp"
        Me.altitude_hlp.Size = New System.Drawing.Size(18, 21)
        Me.altitude_hlp.TabIndex = 0
        Me.altitude_hlp.Text = "?"
        '
        'pressure_hlp
        '
        Me.pressure_hlp.AutoSize = True
        Me.pressure_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pressure_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pressure_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.pressure_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.pressure_hlp.Location = New System.Drawing.Point(241, 86)
        Me.pressure_hlp.Name = "pressure_hlp"
        Me.pressure_hlp.Size = New System.Drawing.Size(18, 21)
        Me.pressure_hlp.TabIndex = 0
        Me.pressure_hlp.Text = "?"
        '
        'g_hlp
        '
        Me.g_hlp.AutoSize = True
        Me.g_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.g_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.g_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.g_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.g_hlp.Location = New System.Drawing.Point(241, 118)
        Me.g_hlp.Name = "g_hlp"
        Me.g_hlp.Size = New System.Drawing.Size(18, 21)
        Me.g_hlp.TabIndex = 0
        Me.g_hlp.Text = "?"
        '
        'radius_hlp
        '
        Me.radius_hlp.AutoSize = True
        Me.radius_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.radius_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.radius_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.radius_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.radius_hlp.Location = New System.Drawing.Point(241, 54)
        Me.radius_hlp.Name = "radius_hlp"
        Me.radius_hlp.Size = New System.Drawing.Size(18, 21)
        Me.radius_hlp.TabIndex = 0
        Me.radius_hlp.Text = "?"
        '
        'width_hlp
        '
        Me.width_hlp.AutoSize = True
        Me.width_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.width_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.width_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.width_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.width_hlp.Location = New System.Drawing.Point(397, 50)
        Me.width_hlp.Name = "width_hlp"
        Me.width_hlp.Size = New System.Drawing.Size(18, 21)
        Me.width_hlp.TabIndex = 0
        Me.width_hlp.Text = "?"
        '
        'surface_hlp
        '
        Me.surface_hlp.AutoSize = True
        Me.surface_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.surface_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.surface_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.surface_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.surface_hlp.Location = New System.Drawing.Point(241, 246)
        Me.surface_hlp.Name = "surface_hlp"
        Me.surface_hlp.Size = New System.Drawing.Size(18, 21)
        Me.surface_hlp.TabIndex = 0
        Me.surface_hlp.Text = "?"
        '
        'copyright_lb
        '
        Me.copyright_lb.AutoSize = True
        Me.copyright_lb.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.copyright_lb.Location = New System.Drawing.Point(4, 669)
        Me.copyright_lb.Name = "copyright_lb"
        Me.copyright_lb.Size = New System.Drawing.Size(251, 18)
        Me.copyright_lb.TabIndex = 0
        Me.copyright_lb.Text = "© Sample Research Lab 2014-2020"
        Me.help.SetToolTip(Me.copyright_lb, "Developed by Alex Example")
        '
        'tracking
        '
        Me.tracking.AllowUserToResizeColumns = False
        Me.tracking.AllowUserToResizeRows = False
        Me.tracking.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.tracking.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tracking.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tracking_cut_1, Me.tracking_cut_2})
        Me.tracking.Location = New System.Drawing.Point(502, 39)
        Me.tracking.Name = "tracking"
        Me.tracking.RowHeadersWidth = 15
        Me.tracking.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.tracking.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tracking.Size = New System.Drawing.Size(165, 252)
        Me.tracking.TabIndex = 27
        '
        'tracking_cut_1
        '
        Me.tracking_cut_1.HeaderText = "Particle Name"
        Me.tracking_cut_1.Name = "tracking_cut_1"
        Me.tracking_cut_1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tracking_cut_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tracking_cut_1.Width = 60
        '
        'tracking_cut_2
        '
        Me.tracking_cut_2.HeaderText = "Cut Energy (MeV)"
        Me.tracking_cut_2.Name = "tracking_cut_2"
        Me.tracking_cut_2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tracking_cut_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tracking_cut_2.Width = 70
        '
        'simulation
        '
        Me.simulation.AllowUserToResizeColumns = False
        Me.simulation.AllowUserToResizeRows = False
        Me.simulation.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.simulation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.simulation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.simulation_cut_1, Me.simulation_cut_2})
        Me.simulation.Location = New System.Drawing.Point(283, 39)
        Me.simulation.Name = "simulation"
        Me.simulation.RowHeadersWidth = 15
        Me.simulation.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.simulation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.simulation.Size = New System.Drawing.Size(165, 252)
        Me.simulation.TabIndex = 26
        '
        'simulation_cut_1
        '
        Me.simulation_cut_1.HeaderText = "Particle Name"
        Me.simulation_cut_1.Name = "simulation_cut_1"
        Me.simulation_cut_1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.simulation_cut_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.simulation_cut_1.Width = 60
        '
        'simulation_cut_2
        '
        Me.simulation_cut_2.HeaderText = "Cut Energy (MeV)"
        Me.simulation_cut_2.Name = "simulation_cut_2"
        Me.simulation_cut_2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.simulation_cut_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.simulation_cut_2.Width = 70
        '
        'tracking_hlp
        '
        Me.tracking_hlp.AutoSize = True
        Me.tracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tracking_hlp.Location = New System.Drawing.Point(625, 10)
        Me.tracking_hlp.Name = "tracking_hlp"
        Me.tracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.tracking_hlp.TabIndex = 0
        Me.tracking_hlp.Text = "?"
        '
        'tracking_lb
        '
        Me.tracking_lb.AutoSize = True
        Me.tracking_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tracking_lb.ForeColor = System.Drawing.Color.White
        Me.tracking_lb.Location = New System.Drawing.Point(520, 12)
        Me.tracking_lb.Name = "tracking_lb"
        Me.tracking_lb.Size = New System.Drawing.Size(95, 16)
        Me.tracking_lb.TabIndex = 0
        Me.tracking_lb.Text = "Tracking Cut"
        Me.tracking_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'simulation_hlp
        '
        Me.simulation_hlp.AutoSize = True
        Me.simulation_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.simulation_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.simulation_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.simulation_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.simulation_hlp.Location = New System.Drawing.Point(411, 10)
        Me.simulation_hlp.Name = "simulation_hlp"
        Me.simulation_hlp.Size = New System.Drawing.Size(18, 21)
        Me.simulation_hlp.TabIndex = 0
        Me.simulation_hlp.Text = "?"
        '
        'simulation_lb
        '
        Me.simulation_lb.AutoSize = True
        Me.simulation_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.simulation_lb.ForeColor = System.Drawing.Color.White
        Me.simulation_lb.Location = New System.Drawing.Point(299, 12)
        Me.simulation_lb.Name = "simulation_lb"
        Me.simulation_lb.Size = New System.Drawing.Size(106, 16)
        Me.simulation_lb.TabIndex = 0
        Me.simulation_lb.Text = "Simulation Cut"
        Me.simulation_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'production_hlp
        '
        Me.production_hlp.AutoSize = True
        Me.production_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.production_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.production_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.production_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.production_hlp.Location = New System.Drawing.Point(193, 10)
        Me.production_hlp.Name = "production_hlp"
        Me.production_hlp.Size = New System.Drawing.Size(18, 21)
        Me.production_hlp.TabIndex = 0
        Me.production_hlp.Text = "?"
        '
        'production_lb
        '
        Me.production_lb.AutoSize = True
        Me.production_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.production_lb.ForeColor = System.Drawing.Color.White
        Me.production_lb.Location = New System.Drawing.Point(78, 12)
        Me.production_lb.Name = "production_lb"
        Me.production_lb.Size = New System.Drawing.Size(108, 16)
        Me.production_lb.TabIndex = 0
        Me.production_lb.Text = "Production Cut"
        Me.production_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nextscenario_btn
        '
        Me.nextscenario_btn.Location = New System.Drawing.Point(509, 5)
        Me.nextscenario_btn.Name = "nextscenario_btn"
        Me.nextscenario_btn.Size = New System.Drawing.Size(56, 23)
        Me.nextscenario_btn.TabIndex = 0
        Me.nextscenario_btn.TabStop = False
        Me.nextscenario_btn.Text = "Next"
        Me.nextscenario_btn.UseVisualStyleBackColor = True
        '
        'previousscenario_btn
        '
        Me.previousscenario_btn.Location = New System.Drawing.Point(195, 5)
        Me.previousscenario_btn.Name = "previousscenario_btn"
        Me.previousscenario_btn.Size = New System.Drawing.Size(56, 23)
        Me.previousscenario_btn.TabIndex = 0
        Me.previousscenario_btn.TabStop = False
        Me.previousscenario_btn.Text = "Previous"
        Me.previousscenario_btn.UseVisualStyleBackColor = True
        '
        'scenariocount_lb
        '
        Me.scenariocount_lb.AutoSize = True
        Me.scenariocount_lb.ForeColor = System.Drawing.Color.Black
        Me.scenariocount_lb.Location = New System.Drawing.Point(322, 10)
        Me.scenariocount_lb.Name = "scenariocount_lb"
        Me.scenariocount_lb.Size = New System.Drawing.Size(79, 13)
        Me.scenariocount_lb.TabIndex = 0
        Me.scenariocount_lb.Text = "scenario # of #"
        '
        'deletescenario_btn
        '
        Me.deletescenario_btn.BackColor = System.Drawing.Color.Red
        Me.deletescenario_btn.Location = New System.Drawing.Point(414, 5)
        Me.deletescenario_btn.Name = "deletescenario_btn"
        Me.deletescenario_btn.Size = New System.Drawing.Size(20, 23)
        Me.deletescenario_btn.TabIndex = 0
        Me.deletescenario_btn.TabStop = False
        Me.deletescenario_btn.Text = "X"
        Me.deletescenario_btn.UseVisualStyleBackColor = False
        '
        'id_lb
        '
        Me.id_lb.AutoSize = True
        Me.id_lb.ForeColor = System.Drawing.Color.Black
        Me.id_lb.Location = New System.Drawing.Point(195, 38)
        Me.id_lb.Name = "id_lb"
        Me.id_lb.Size = New System.Drawing.Size(66, 13)
        Me.id_lb.TabIndex = 0
        Me.id_lb.Text = "Scenario ID:"
        '
        'id_txt
        '
        Me.id_txt.Location = New System.Drawing.Point(264, 33)
        Me.id_txt.Name = "id_txt"
        Me.id_txt.Size = New System.Drawing.Size(204, 20)
        Me.id_txt.TabIndex = 0
        Me.id_txt.TabStop = False
        '
        'library_lb
        '
        Me.library_lb.AutoSize = True
        Me.library_lb.ForeColor = System.Drawing.Color.White
        Me.library_lb.Location = New System.Drawing.Point(9, 14)
        Me.library_lb.Name = "library_lb"
        Me.library_lb.Size = New System.Drawing.Size(87, 13)
        Me.library_lb.TabIndex = 0
        Me.library_lb.Text = "Geant4 dll folder:"
        '
        'library_txt
        '
        Me.library_txt.Location = New System.Drawing.Point(98, 10)
        Me.library_txt.Name = "library_txt"
        Me.library_txt.ReadOnly = True
        Me.library_txt.Size = New System.Drawing.Size(241, 20)
        Me.library_txt.TabIndex = 0
        Me.library_txt.TabStop = False
        '
        'dataset_lb
        '
        Me.dataset_lb.AutoSize = True
        Me.dataset_lb.ForeColor = System.Drawing.Color.White
        Me.dataset_lb.Location = New System.Drawing.Point(8, 46)
        Me.dataset_lb.Name = "dataset_lb"
        Me.dataset_lb.Size = New System.Drawing.Size(88, 13)
        Me.dataset_lb.TabIndex = 0
        Me.dataset_lb.Text = "Geant4 datasets:"
        '
        'datasets_txt
        '
        Me.datasets_txt.Location = New System.Drawing.Point(98, 42)
        Me.datasets_txt.Name = "datasets_txt"
        Me.datasets_txt.ReadOnly = True
        Me.datasets_txt.Size = New System.Drawing.Size(241, 20)
        Me.datasets_txt.TabIndex = 0
        Me.datasets_txt.TabStop = False
        '
        'library_btn
        '
        Me.library_btn.Location = New System.Drawing.Point(373, 7)
        Me.library_btn.Name = "library_btn"
        Me.library_btn.Size = New System.Drawing.Size(50, 23)
        Me.library_btn.TabIndex = 0
        Me.library_btn.TabStop = False
        Me.library_btn.Text = "Browse"
        Me.library_btn.UseVisualStyleBackColor = True
        '
        'datasets_btn
        '
        Me.datasets_btn.Location = New System.Drawing.Point(373, 39)
        Me.datasets_btn.Name = "datasets_btn"
        Me.datasets_btn.Size = New System.Drawing.Size(50, 23)
        Me.datasets_btn.TabIndex = 0
        Me.datasets_btn.TabStop = False
        Me.datasets_btn.Text = "Browse"
        Me.datasets_btn.UseVisualStyleBackColor = True
        '
        'librarydownload_btn
        '
        Me.librarydownload_btn.Location = New System.Drawing.Point(431, 7)
        Me.librarydownload_btn.Name = "librarydownload_btn"
        Me.librarydownload_btn.Size = New System.Drawing.Size(67, 23)
        Me.librarydownload_btn.TabIndex = 0
        Me.librarydownload_btn.TabStop = False
        Me.librarydownload_btn.Text = "Download"
        Me.librarydownload_btn.UseVisualStyleBackColor = True
        '
        'librarydownload_pgr
        '
        Me.librarydownload_pgr.Location = New System.Drawing.Point(505, 7)
        Me.librarydownload_pgr.Name = "librarydownload_pgr"
        Me.librarydownload_pgr.Size = New System.Drawing.Size(185, 23)
        Me.librarydownload_pgr.TabIndex = 0
        Me.librarydownload_pgr.Visible = False
        '
        'datasetsdownload_pgr
        '
        Me.datasetsdownload_pgr.Location = New System.Drawing.Point(505, 39)
        Me.datasetsdownload_pgr.Name = "datasetsdownload_pgr"
        Me.datasetsdownload_pgr.Size = New System.Drawing.Size(185, 23)
        Me.datasetsdownload_pgr.TabIndex = 0
        Me.datasetsdownload_pgr.Visible = False
        '
        'datasetsdownload_btn
        '
        Me.datasetsdownload_btn.Location = New System.Drawing.Point(431, 39)
        Me.datasetsdownload_btn.Name = "datasetsdownload_btn"
        Me.datasetsdownload_btn.Size = New System.Drawing.Size(67, 23)
        Me.datasetsdownload_btn.TabIndex = 0
        Me.datasetsdownload_btn.TabStop = False
        Me.datasetsdownload_btn.Text = "Download"
        Me.datasetsdownload_btn.UseVisualStyleBackColor = True
        '
        'check_btn
        '
        Me.check_btn.Location = New System.Drawing.Point(509, 33)
        Me.check_btn.Name = "check_btn"
        Me.check_btn.Size = New System.Drawing.Size(56, 23)
        Me.check_btn.TabIndex = 0
        Me.check_btn.TabStop = False
        Me.check_btn.Text = "Check"
        Me.check_btn.UseVisualStyleBackColor = True
        '
        'library_pn
        '
        Me.library_pn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.library_pn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.library_pn.Controls.Add(Me.datasetsdownload_lb1)
        Me.library_pn.Controls.Add(Me.librarydownload_lb1)
        Me.library_pn.Controls.Add(Me.datasetsdownload_lb)
        Me.library_pn.Controls.Add(Me.librarydownload_lb)
        Me.library_pn.Controls.Add(Me.datasets_hlp)
        Me.library_pn.Controls.Add(Me.library_hlp)
        Me.library_pn.Controls.Add(Me.datasetsdownload_pgr)
        Me.library_pn.Controls.Add(Me.datasetsdownload_btn)
        Me.library_pn.Controls.Add(Me.librarydownload_pgr)
        Me.library_pn.Controls.Add(Me.librarydownload_btn)
        Me.library_pn.Controls.Add(Me.datasets_btn)
        Me.library_pn.Controls.Add(Me.library_btn)
        Me.library_pn.Controls.Add(Me.dataset_lb)
        Me.library_pn.Controls.Add(Me.datasets_txt)
        Me.library_pn.Controls.Add(Me.library_lb)
        Me.library_pn.Controls.Add(Me.library_txt)
        Me.library_pn.Location = New System.Drawing.Point(11, 418)
        Me.library_pn.Name = "library_pn"
        Me.library_pn.Size = New System.Drawing.Size(731, 74)
        Me.library_pn.TabIndex = 1
        '
        'datasetsdownload_lb1
        '
        Me.datasetsdownload_lb1.AutoSize = True
        Me.datasetsdownload_lb1.ForeColor = System.Drawing.Color.White
        Me.datasetsdownload_lb1.Location = New System.Drawing.Point(508, 44)
        Me.datasetsdownload_lb1.Name = "datasetsdownload_lb1"
        Me.datasetsdownload_lb1.Size = New System.Drawing.Size(22, 13)
        Me.datasetsdownload_lb1.TabIndex = 0
        Me.datasetsdownload_lb1.Text = "xxx"
        Me.datasetsdownload_lb1.Visible = False
        '
        'librarydownload_lb1
        '
        Me.librarydownload_lb1.AutoSize = True
        Me.librarydownload_lb1.ForeColor = System.Drawing.Color.White
        Me.librarydownload_lb1.Location = New System.Drawing.Point(508, 12)
        Me.librarydownload_lb1.Name = "librarydownload_lb1"
        Me.librarydownload_lb1.Size = New System.Drawing.Size(22, 13)
        Me.librarydownload_lb1.TabIndex = 0
        Me.librarydownload_lb1.Text = "xxx"
        Me.librarydownload_lb1.Visible = False
        '
        'datasetsdownload_lb
        '
        Me.datasetsdownload_lb.AutoSize = True
        Me.datasetsdownload_lb.ForeColor = System.Drawing.Color.White
        Me.datasetsdownload_lb.Location = New System.Drawing.Point(694, 46)
        Me.datasetsdownload_lb.Name = "datasetsdownload_lb"
        Me.datasetsdownload_lb.Size = New System.Drawing.Size(23, 13)
        Me.datasetsdownload_lb.TabIndex = 0
        Me.datasetsdownload_lb.Text = "1/x"
        Me.datasetsdownload_lb.Visible = False
        '
        'librarydownload_lb
        '
        Me.librarydownload_lb.AutoSize = True
        Me.librarydownload_lb.ForeColor = System.Drawing.Color.White
        Me.librarydownload_lb.Location = New System.Drawing.Point(694, 14)
        Me.librarydownload_lb.Name = "librarydownload_lb"
        Me.librarydownload_lb.Size = New System.Drawing.Size(24, 13)
        Me.librarydownload_lb.TabIndex = 0
        Me.librarydownload_lb.Text = "1/1"
        Me.librarydownload_lb.Visible = False
        '
        'datasets_hlp
        '
        Me.datasets_hlp.AutoSize = True
        Me.datasets_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.datasets_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.datasets_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.datasets_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.datasets_hlp.Location = New System.Drawing.Point(345, 40)
        Me.datasets_hlp.Name = "datasets_hlp"
        Me.datasets_hlp.Size = New System.Drawing.Size(18, 21)
        Me.datasets_hlp.TabIndex = 0
        Me.datasets_hlp.Text = "?"
        '
        'library_hlp
        '
        Me.library_hlp.AutoSize = True
        Me.library_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.library_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.library_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.library_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.library_hlp.Location = New System.Drawing.Point(345, 8)
        Me.library_hlp.Name = "library_hlp"
        Me.library_hlp.Size = New System.Drawing.Size(18, 21)
        Me.library_hlp.TabIndex = 0
        Me.library_hlp.Text = "?"
        '
        'scenario_tabs
        '
        Me.scenario_tabs.Controls.Add(Me.planet_tab)
        Me.scenario_tabs.Controls.Add(Me.spectrum_tab)
        Me.scenario_tabs.Controls.Add(Me.simulation_tab)
        Me.scenario_tabs.Controls.Add(Me.cuts_tab)
        Me.scenario_tabs.Controls.Add(Me.results_tab)
        Me.scenario_tabs.Location = New System.Drawing.Point(7, 59)
        Me.scenario_tabs.Name = "scenario_tabs"
        Me.scenario_tabs.SelectedIndex = 0
        Me.scenario_tabs.Size = New System.Drawing.Size(739, 342)
        Me.scenario_tabs.TabIndex = 0
        Me.scenario_tabs.TabStop = False
        '
        'planet_tab
        '
        Me.planet_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.planet_tab.Controls.Add(Me.planet_lb)
        Me.planet_tab.Controls.Add(Me.planet_hlp)
        Me.planet_tab.Controls.Add(Me.sectionend_hlp)
        Me.planet_tab.Controls.Add(Me.sectionstart_hlp)
        Me.planet_tab.Controls.Add(Me.temperature_hlp)
        Me.planet_tab.Controls.Add(Me.composition_lb)
        Me.planet_tab.Controls.Add(Me.surface_hlp)
        Me.planet_tab.Controls.Add(Me.g_hlp)
        Me.planet_tab.Controls.Add(Me.temperature_lb)
        Me.planet_tab.Controls.Add(Me.composition_hlp)
        Me.planet_tab.Controls.Add(Me.pressure_hlp)
        Me.planet_tab.Controls.Add(Me.temperature)
        Me.planet_tab.Controls.Add(Me.composition)
        Me.planet_tab.Controls.Add(Me.deletesection_btn)
        Me.planet_tab.Controls.Add(Me.verticalB_hlp)
        Me.planet_tab.Controls.Add(Me.sectionstart_txt)
        Me.planet_tab.Controls.Add(Me.radius_hlp)
        Me.planet_tab.Controls.Add(Me.sectionstart_lb)
        Me.planet_tab.Controls.Add(Me.sectionend_txt)
        Me.planet_tab.Controls.Add(Me.sectioncount_lb)
        Me.planet_tab.Controls.Add(Me.previoussection_btn)
        Me.planet_tab.Controls.Add(Me.eastB_hlp)
        Me.planet_tab.Controls.Add(Me.g_txt)
        Me.planet_tab.Controls.Add(Me.nextsection_btn)
        Me.planet_tab.Controls.Add(Me.pressure_txt)
        Me.planet_tab.Controls.Add(Me.sectionend_lb)
        Me.planet_tab.Controls.Add(Me.verticalB_txt)
        Me.planet_tab.Controls.Add(Me.verticalB_lb)
        Me.planet_tab.Controls.Add(Me.radius_txt)
        Me.planet_tab.Controls.Add(Me.pressure_lb)
        Me.planet_tab.Controls.Add(Me.northB_hlp)
        Me.planet_tab.Controls.Add(Me.g_lb)
        Me.planet_tab.Controls.Add(Me.northB_txt)
        Me.planet_tab.Controls.Add(Me.eastB_txt)
        Me.planet_tab.Controls.Add(Me.EastB_lb)
        Me.planet_tab.Controls.Add(Me.northB_lb)
        Me.planet_tab.Controls.Add(Me.surface_txt)
        Me.planet_tab.Controls.Add(Me.surface_lb)
        Me.planet_tab.Controls.Add(Me.radius_lb)
        Me.planet_tab.Location = New System.Drawing.Point(4, 22)
        Me.planet_tab.Name = "planet_tab"
        Me.planet_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.planet_tab.Size = New System.Drawing.Size(731, 316)
        Me.planet_tab.TabIndex = 1
        Me.planet_tab.Text = "Planet"
        '
        'planet_lb
        '
        Me.planet_lb.AutoSize = True
        Me.planet_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.planet_lb.ForeColor = System.Drawing.Color.White
        Me.planet_lb.Location = New System.Drawing.Point(91, 12)
        Me.planet_lb.Name = "planet_lb"
        Me.planet_lb.Size = New System.Drawing.Size(112, 16)
        Me.planet_lb.TabIndex = 0
        Me.planet_lb.Text = "Planet Settings"
        Me.planet_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'planet_hlp
        '
        Me.planet_hlp.AutoSize = True
        Me.planet_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.planet_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.planet_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.planet_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.planet_hlp.Location = New System.Drawing.Point(211, 10)
        Me.planet_hlp.Name = "planet_hlp"
        Me.planet_hlp.Size = New System.Drawing.Size(18, 21)
        Me.planet_hlp.TabIndex = 0
        Me.planet_hlp.Text = "?"
        '
        'sectionend_hlp
        '
        Me.sectionend_hlp.AutoSize = True
        Me.sectionend_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sectionend_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sectionend_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.sectionend_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sectionend_hlp.Location = New System.Drawing.Point(472, 100)
        Me.sectionend_hlp.Name = "sectionend_hlp"
        Me.sectionend_hlp.Size = New System.Drawing.Size(18, 21)
        Me.sectionend_hlp.TabIndex = 0
        Me.sectionend_hlp.Text = "?"
        '
        'sectionstart_hlp
        '
        Me.sectionstart_hlp.AutoSize = True
        Me.sectionstart_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sectionstart_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sectionstart_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.sectionstart_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sectionstart_hlp.Location = New System.Drawing.Point(472, 75)
        Me.sectionstart_hlp.Name = "sectionstart_hlp"
        Me.sectionstart_hlp.Size = New System.Drawing.Size(18, 21)
        Me.sectionstart_hlp.TabIndex = 0
        Me.sectionstart_hlp.Text = "?"
        '
        'temperature_hlp
        '
        Me.temperature_hlp.AutoSize = True
        Me.temperature_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.temperature_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.temperature_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.temperature_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.temperature_hlp.Location = New System.Drawing.Point(696, 7)
        Me.temperature_hlp.Name = "temperature_hlp"
        Me.temperature_hlp.Size = New System.Drawing.Size(18, 21)
        Me.temperature_hlp.TabIndex = 0
        Me.temperature_hlp.Text = "?"
        '
        'composition_lb
        '
        Me.composition_lb.AutoSize = True
        Me.composition_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.composition_lb.ForeColor = System.Drawing.Color.White
        Me.composition_lb.Location = New System.Drawing.Point(275, 9)
        Me.composition_lb.Name = "composition_lb"
        Me.composition_lb.Size = New System.Drawing.Size(184, 16)
        Me.composition_lb.TabIndex = 0
        Me.composition_lb.Text = "Atmospheric Composition"
        Me.composition_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'temperature_lb
        '
        Me.temperature_lb.AutoSize = True
        Me.temperature_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.temperature_lb.ForeColor = System.Drawing.Color.White
        Me.temperature_lb.Location = New System.Drawing.Point(508, 9)
        Me.temperature_lb.Name = "temperature_lb"
        Me.temperature_lb.Size = New System.Drawing.Size(187, 16)
        Me.temperature_lb.TabIndex = 0
        Me.temperature_lb.Text = "Atmospheric Temperature"
        Me.temperature_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'composition_hlp
        '
        Me.composition_hlp.AutoSize = True
        Me.composition_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.composition_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.composition_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.composition_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.composition_hlp.Location = New System.Drawing.Point(472, 7)
        Me.composition_hlp.Name = "composition_hlp"
        Me.composition_hlp.Size = New System.Drawing.Size(18, 21)
        Me.composition_hlp.TabIndex = 0
        Me.composition_hlp.Text = "?"
        '
        'spectrum_tab
        '
        Me.spectrum_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.spectrum_tab.Controls.Add(Me.spectrum_lb)
        Me.spectrum_tab.Controls.Add(Me.spectrum_hlp)
        Me.spectrum_tab.Controls.Add(Me.deletespectrum_btn)
        Me.spectrum_tab.Controls.Add(Me.spectrum)
        Me.spectrum_tab.Controls.Add(Me.particle_hlp)
        Me.spectrum_tab.Controls.Add(Me.nextspectrum_btn)
        Me.spectrum_tab.Controls.Add(Me.particle_txt)
        Me.spectrum_tab.Controls.Add(Me.previousspectrum_btn)
        Me.spectrum_tab.Controls.Add(Me.particle_lb)
        Me.spectrum_tab.Controls.Add(Me.spectrumcount_lb)
        Me.spectrum_tab.Controls.Add(Me.maxazimuth_lb)
        Me.spectrum_tab.Controls.Add(Me.maxazimuth_txt)
        Me.spectrum_tab.Controls.Add(Me.maxazimuth_hlp)
        Me.spectrum_tab.Controls.Add(Me.minzenith_hlp)
        Me.spectrum_tab.Controls.Add(Me.minazimuth_lb)
        Me.spectrum_tab.Controls.Add(Me.minzenith_txt)
        Me.spectrum_tab.Controls.Add(Me.minazimuth_txt)
        Me.spectrum_tab.Controls.Add(Me.minzenith_lb)
        Me.spectrum_tab.Controls.Add(Me.minazimuth_hlp)
        Me.spectrum_tab.Controls.Add(Me.maxzenith_hlp)
        Me.spectrum_tab.Controls.Add(Me.maxzenith_lb)
        Me.spectrum_tab.Controls.Add(Me.maxzenith_txt)
        Me.spectrum_tab.Location = New System.Drawing.Point(4, 22)
        Me.spectrum_tab.Name = "spectrum_tab"
        Me.spectrum_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.spectrum_tab.Size = New System.Drawing.Size(731, 316)
        Me.spectrum_tab.TabIndex = 4
        Me.spectrum_tab.Text = "Spectrum"
        '
        'spectrum_lb
        '
        Me.spectrum_lb.AutoSize = True
        Me.spectrum_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.spectrum_lb.ForeColor = System.Drawing.Color.White
        Me.spectrum_lb.Location = New System.Drawing.Point(239, 12)
        Me.spectrum_lb.Name = "spectrum_lb"
        Me.spectrum_lb.Size = New System.Drawing.Size(236, 16)
        Me.spectrum_lb.TabIndex = 0
        Me.spectrum_lb.Text = "Spectra @ top of the Atmosphere"
        Me.spectrum_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spectrum_hlp
        '
        Me.spectrum_hlp.AutoSize = True
        Me.spectrum_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spectrum_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spectrum_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.spectrum_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.spectrum_hlp.Location = New System.Drawing.Point(481, 11)
        Me.spectrum_hlp.Name = "spectrum_hlp"
        Me.spectrum_hlp.Size = New System.Drawing.Size(18, 21)
        Me.spectrum_hlp.TabIndex = 0
        Me.spectrum_hlp.Text = "?"
        '
        'simulation_tab
        '
        Me.simulation_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.simulation_tab.Controls.Add(Me.simulation1_hlp)
        Me.simulation_tab.Controls.Add(Me.geometry_hlp)
        Me.simulation_tab.Controls.Add(Me.simulation1_lb)
        Me.simulation_tab.Controls.Add(Me.width_hlp)
        Me.simulation_tab.Controls.Add(Me.layerstype_hlp)
        Me.simulation_tab.Controls.Add(Me.altitude_hlp)
        Me.simulation_tab.Controls.Add(Me.layers_hlp)
        Me.simulation_tab.Controls.Add(Me.layers_lb)
        Me.simulation_tab.Controls.Add(Me.range_hlp)
        Me.simulation_tab.Controls.Add(Me.physics_hlp)
        Me.simulation_tab.Controls.Add(Me.density_hlp)
        Me.simulation_tab.Controls.Add(Me.layers)
        Me.simulation_tab.Controls.Add(Me.altitude_txt)
        Me.simulation_tab.Controls.Add(Me.layerstype_txt)
        Me.simulation_tab.Controls.Add(Me.layerstype_lb)
        Me.simulation_tab.Controls.Add(Me.range_txt)
        Me.simulation_tab.Controls.Add(Me.physics_txt)
        Me.simulation_tab.Controls.Add(Me.density_txt)
        Me.simulation_tab.Controls.Add(Me.geometry_txt)
        Me.simulation_tab.Controls.Add(Me.width_txt)
        Me.simulation_tab.Controls.Add(Me.altitude_lb)
        Me.simulation_tab.Controls.Add(Me.range_lb)
        Me.simulation_tab.Controls.Add(Me.physics_lb)
        Me.simulation_tab.Controls.Add(Me.density_lb)
        Me.simulation_tab.Controls.Add(Me.geometry_lb)
        Me.simulation_tab.Controls.Add(Me.width_lb)
        Me.simulation_tab.Location = New System.Drawing.Point(4, 22)
        Me.simulation_tab.Name = "simulation_tab"
        Me.simulation_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.simulation_tab.Size = New System.Drawing.Size(731, 316)
        Me.simulation_tab.TabIndex = 0
        Me.simulation_tab.Text = "Simulation"
        '
        'simulation1_hlp
        '
        Me.simulation1_hlp.AutoSize = True
        Me.simulation1_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.simulation1_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.simulation1_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.simulation1_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.simulation1_hlp.Location = New System.Drawing.Point(353, 10)
        Me.simulation1_hlp.Name = "simulation1_hlp"
        Me.simulation1_hlp.Size = New System.Drawing.Size(18, 21)
        Me.simulation1_hlp.TabIndex = 0
        Me.simulation1_hlp.Text = "?"
        '
        'geometry_hlp
        '
        Me.geometry_hlp.AutoSize = True
        Me.geometry_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.geometry_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.geometry_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.geometry_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.geometry_hlp.Location = New System.Drawing.Point(396, 91)
        Me.geometry_hlp.Name = "geometry_hlp"
        Me.geometry_hlp.Size = New System.Drawing.Size(18, 21)
        Me.geometry_hlp.TabIndex = 0
        Me.geometry_hlp.Text = "?"
        '
        'simulation1_lb
        '
        Me.simulation1_lb.AutoSize = True
        Me.simulation1_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.simulation1_lb.ForeColor = System.Drawing.Color.White
        Me.simulation1_lb.Location = New System.Drawing.Point(208, 12)
        Me.simulation1_lb.Name = "simulation1_lb"
        Me.simulation1_lb.Size = New System.Drawing.Size(140, 16)
        Me.simulation1_lb.TabIndex = 0
        Me.simulation1_lb.Text = "Simulation Settings"
        Me.simulation1_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'layerstype_hlp
        '
        Me.layerstype_hlp.AutoSize = True
        Me.layerstype_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.layerstype_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.layerstype_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.layerstype_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.layerstype_hlp.Location = New System.Drawing.Point(550, 47)
        Me.layerstype_hlp.Name = "layerstype_hlp"
        Me.layerstype_hlp.Size = New System.Drawing.Size(18, 21)
        Me.layerstype_hlp.TabIndex = 0
        Me.layerstype_hlp.Text = "?"
        '
        'layers_hlp
        '
        Me.layers_hlp.AutoSize = True
        Me.layers_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.layers_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.layers_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.layers_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.layers_hlp.Location = New System.Drawing.Point(550, 10)
        Me.layers_hlp.Name = "layers_hlp"
        Me.layers_hlp.Size = New System.Drawing.Size(18, 21)
        Me.layers_hlp.TabIndex = 0
        Me.layers_hlp.Text = "?"
        '
        'layers_lb
        '
        Me.layers_lb.AutoSize = True
        Me.layers_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.layers_lb.ForeColor = System.Drawing.Color.White
        Me.layers_lb.Location = New System.Drawing.Point(430, 12)
        Me.layers_lb.Name = "layers_lb"
        Me.layers_lb.Size = New System.Drawing.Size(120, 16)
        Me.layers_lb.TabIndex = 0
        Me.layers_lb.Text = "Tracking Layers"
        Me.layers_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cuts_tab
        '
        Me.cuts_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.cuts_tab.Controls.Add(Me.tracking_hlp)
        Me.cuts_tab.Controls.Add(Me.production)
        Me.cuts_tab.Controls.Add(Me.tracking_lb)
        Me.cuts_tab.Controls.Add(Me.tracking)
        Me.cuts_tab.Controls.Add(Me.simulation_hlp)
        Me.cuts_tab.Controls.Add(Me.production_lb)
        Me.cuts_tab.Controls.Add(Me.simulation_lb)
        Me.cuts_tab.Controls.Add(Me.simulation)
        Me.cuts_tab.Controls.Add(Me.production_hlp)
        Me.cuts_tab.Location = New System.Drawing.Point(4, 22)
        Me.cuts_tab.Name = "cuts_tab"
        Me.cuts_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.cuts_tab.Size = New System.Drawing.Size(731, 316)
        Me.cuts_tab.TabIndex = 5
        Me.cuts_tab.Text = "Energy Cuts"
        '
        'results_tab
        '
        Me.results_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.results_tab.Controls.Add(Me.Panel6)
        Me.results_tab.Controls.Add(Me.Panel5)
        Me.results_tab.Controls.Add(Me.Panel4)
        Me.results_tab.Controls.Add(Me.Panel3)
        Me.results_tab.Controls.Add(Me.Panel2)
        Me.results_tab.Controls.Add(Me.Panel1)
        Me.results_tab.Controls.Add(Me.bins_lb)
        Me.results_tab.Controls.Add(Me.bins_hlp)
        Me.results_tab.Location = New System.Drawing.Point(4, 22)
        Me.results_tab.Name = "results_tab"
        Me.results_tab.Size = New System.Drawing.Size(731, 316)
        Me.results_tab.TabIndex = 6
        Me.results_tab.Text = "Results"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.register_dosimetry_hlp)
        Me.Panel6.Controls.Add(Me.register_dosimetry_chk)
        Me.Panel6.Location = New System.Drawing.Point(370, 257)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(351, 31)
        Me.Panel6.TabIndex = 5
        '
        'register_dosimetry_hlp
        '
        Me.register_dosimetry_hlp.AutoSize = True
        Me.register_dosimetry_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.register_dosimetry_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.register_dosimetry_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.register_dosimetry_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.register_dosimetry_hlp.Location = New System.Drawing.Point(324, 4)
        Me.register_dosimetry_hlp.Name = "register_dosimetry_hlp"
        Me.register_dosimetry_hlp.Size = New System.Drawing.Size(18, 21)
        Me.register_dosimetry_hlp.TabIndex = 0
        Me.register_dosimetry_hlp.Text = "?"
        '
        'register_dosimetry_chk
        '
        Me.register_dosimetry_chk.ForeColor = System.Drawing.Color.White
        Me.register_dosimetry_chk.Location = New System.Drawing.Point(173, 5)
        Me.register_dosimetry_chk.Name = "register_dosimetry_chk"
        Me.register_dosimetry_chk.Size = New System.Drawing.Size(151, 20)
        Me.register_dosimetry_chk.TabIndex = 39
        Me.register_dosimetry_chk.Text = "Register data for dosimetry"
        Me.register_dosimetry_chk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.register_dosimetry_chk.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.log_energyATproduction_hlp)
        Me.Panel5.Controls.Add(Me.log_energyATproduction_chk)
        Me.Panel5.Controls.Add(Me.energyATproduction_hlp)
        Me.Panel5.Controls.Add(Me.energyATproduction_lb)
        Me.Panel5.Controls.Add(Me.energyATproduction_txt)
        Me.Panel5.Location = New System.Drawing.Point(370, 57)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(351, 54)
        Me.Panel5.TabIndex = 3
        '
        'log_energyATproduction_hlp
        '
        Me.log_energyATproduction_hlp.AutoSize = True
        Me.log_energyATproduction_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.log_energyATproduction_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.log_energyATproduction_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.log_energyATproduction_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.log_energyATproduction_hlp.Location = New System.Drawing.Point(322, 29)
        Me.log_energyATproduction_hlp.Name = "log_energyATproduction_hlp"
        Me.log_energyATproduction_hlp.Size = New System.Drawing.Size(18, 21)
        Me.log_energyATproduction_hlp.TabIndex = 0
        Me.log_energyATproduction_hlp.Text = "?"
        '
        'log_energyATproduction_chk
        '
        Me.log_energyATproduction_chk.ForeColor = System.Drawing.Color.White
        Me.log_energyATproduction_chk.Location = New System.Drawing.Point(160, 31)
        Me.log_energyATproduction_chk.Name = "log_energyATproduction_chk"
        Me.log_energyATproduction_chk.Size = New System.Drawing.Size(165, 17)
        Me.log_energyATproduction_chk.TabIndex = 35
        Me.log_energyATproduction_chk.Text = "Log Enegy Bin @ production"
        Me.log_energyATproduction_chk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.log_energyATproduction_chk.UseVisualStyleBackColor = True
        '
        'energyATproduction_hlp
        '
        Me.energyATproduction_hlp.AutoSize = True
        Me.energyATproduction_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.energyATproduction_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.energyATproduction_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.energyATproduction_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.energyATproduction_hlp.Location = New System.Drawing.Point(322, 5)
        Me.energyATproduction_hlp.Name = "energyATproduction_hlp"
        Me.energyATproduction_hlp.Size = New System.Drawing.Size(18, 21)
        Me.energyATproduction_hlp.TabIndex = 0
        Me.energyATproduction_hlp.Text = "?"
        '
        'energyATproduction_lb
        '
        Me.energyATproduction_lb.AutoSize = True
        Me.energyATproduction_lb.ForeColor = System.Drawing.Color.White
        Me.energyATproduction_lb.Location = New System.Drawing.Point(45, 9)
        Me.energyATproduction_lb.Name = "energyATproduction_lb"
        Me.energyATproduction_lb.Size = New System.Drawing.Size(209, 13)
        Me.energyATproduction_lb.TabIndex = 0
        Me.energyATproduction_lb.Text = "Energy of new particles @ production (eV):"
        '
        'energyATproduction_txt
        '
        Me.energyATproduction_txt.Location = New System.Drawing.Point(257, 5)
        Me.energyATproduction_txt.Name = "energyATproduction_txt"
        Me.energyATproduction_txt.Size = New System.Drawing.Size(59, 20)
        Me.energyATproduction_txt.TabIndex = 34
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.zenithATtracking_lb)
        Me.Panel4.Controls.Add(Me.zenithATtracking_txt)
        Me.Panel4.Controls.Add(Me.zenithATtracking_hlp)
        Me.Panel4.Controls.Add(Me.azimuthATtracking_lb)
        Me.Panel4.Controls.Add(Me.azimuthATtracking_txt)
        Me.Panel4.Controls.Add(Me.azimuthATtracking_hlp)
        Me.Panel4.Location = New System.Drawing.Point(10, 140)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(348, 54)
        Me.Panel4.TabIndex = 1
        '
        'zenithATtracking_lb
        '
        Me.zenithATtracking_lb.AutoSize = True
        Me.zenithATtracking_lb.ForeColor = System.Drawing.Color.White
        Me.zenithATtracking_lb.Location = New System.Drawing.Point(74, 7)
        Me.zenithATtracking_lb.Name = "zenithATtracking_lb"
        Me.zenithATtracking_lb.Size = New System.Drawing.Size(181, 13)
        Me.zenithATtracking_lb.TabIndex = 0
        Me.zenithATtracking_lb.Text = "Zenith angle @ tracking layers (deg):"
        '
        'zenithATtracking_txt
        '
        Me.zenithATtracking_txt.Location = New System.Drawing.Point(256, 3)
        Me.zenithATtracking_txt.Name = "zenithATtracking_txt"
        Me.zenithATtracking_txt.Size = New System.Drawing.Size(59, 20)
        Me.zenithATtracking_txt.TabIndex = 30
        '
        'zenithATtracking_hlp
        '
        Me.zenithATtracking_hlp.AutoSize = True
        Me.zenithATtracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.zenithATtracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.zenithATtracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.zenithATtracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.zenithATtracking_hlp.Location = New System.Drawing.Point(321, 3)
        Me.zenithATtracking_hlp.Name = "zenithATtracking_hlp"
        Me.zenithATtracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.zenithATtracking_hlp.TabIndex = 0
        Me.zenithATtracking_hlp.Text = "?"
        '
        'azimuthATtracking_lb
        '
        Me.azimuthATtracking_lb.AutoSize = True
        Me.azimuthATtracking_lb.ForeColor = System.Drawing.Color.White
        Me.azimuthATtracking_lb.Location = New System.Drawing.Point(67, 32)
        Me.azimuthATtracking_lb.Name = "azimuthATtracking_lb"
        Me.azimuthATtracking_lb.Size = New System.Drawing.Size(188, 13)
        Me.azimuthATtracking_lb.TabIndex = 0
        Me.azimuthATtracking_lb.Text = "Azimuth angle @ tracking layers (deg):"
        '
        'azimuthATtracking_txt
        '
        Me.azimuthATtracking_txt.Location = New System.Drawing.Point(256, 28)
        Me.azimuthATtracking_txt.Name = "azimuthATtracking_txt"
        Me.azimuthATtracking_txt.Size = New System.Drawing.Size(59, 20)
        Me.azimuthATtracking_txt.TabIndex = 31
        '
        'azimuthATtracking_hlp
        '
        Me.azimuthATtracking_hlp.AutoSize = True
        Me.azimuthATtracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.azimuthATtracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.azimuthATtracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.azimuthATtracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.azimuthATtracking_hlp.Location = New System.Drawing.Point(321, 28)
        Me.azimuthATtracking_hlp.Name = "azimuthATtracking_hlp"
        Me.azimuthATtracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.azimuthATtracking_hlp.TabIndex = 0
        Me.azimuthATtracking_hlp.Text = "?"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.track_spatial_hlp)
        Me.Panel3.Controls.Add(Me.longitudeATtracking_hlp)
        Me.Panel3.Controls.Add(Me.longitudeATtracking_txt)
        Me.Panel3.Controls.Add(Me.track_spatial_chk)
        Me.Panel3.Controls.Add(Me.longitudeATtracking_lb)
        Me.Panel3.Controls.Add(Me.latitudeATtracking_lb)
        Me.Panel3.Controls.Add(Me.latitudeATtracking_txt)
        Me.Panel3.Controls.Add(Me.latitudeATtracking_hlp)
        Me.Panel3.Location = New System.Drawing.Point(370, 140)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(351, 81)
        Me.Panel3.TabIndex = 4
        '
        'track_spatial_hlp
        '
        Me.track_spatial_hlp.AutoSize = True
        Me.track_spatial_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.track_spatial_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.track_spatial_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.track_spatial_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.track_spatial_hlp.Location = New System.Drawing.Point(323, 5)
        Me.track_spatial_hlp.Name = "track_spatial_hlp"
        Me.track_spatial_hlp.Size = New System.Drawing.Size(18, 21)
        Me.track_spatial_hlp.TabIndex = 0
        Me.track_spatial_hlp.Text = "?"
        '
        'longitudeATtracking_hlp
        '
        Me.longitudeATtracking_hlp.AutoSize = True
        Me.longitudeATtracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.longitudeATtracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.longitudeATtracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.longitudeATtracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.longitudeATtracking_hlp.Location = New System.Drawing.Point(323, 29)
        Me.longitudeATtracking_hlp.Name = "longitudeATtracking_hlp"
        Me.longitudeATtracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.longitudeATtracking_hlp.TabIndex = 0
        Me.longitudeATtracking_hlp.Text = "?"
        '
        'longitudeATtracking_txt
        '
        Me.longitudeATtracking_txt.Location = New System.Drawing.Point(258, 29)
        Me.longitudeATtracking_txt.Name = "longitudeATtracking_txt"
        Me.longitudeATtracking_txt.Size = New System.Drawing.Size(59, 20)
        Me.longitudeATtracking_txt.TabIndex = 37
        '
        'track_spatial_chk
        '
        Me.track_spatial_chk.ForeColor = System.Drawing.Color.White
        Me.track_spatial_chk.Location = New System.Drawing.Point(178, 5)
        Me.track_spatial_chk.Name = "track_spatial_chk"
        Me.track_spatial_chk.Size = New System.Drawing.Size(147, 21)
        Me.track_spatial_chk.TabIndex = 36
        Me.track_spatial_chk.Text = "Track spatial distribution"
        Me.track_spatial_chk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.track_spatial_chk.UseVisualStyleBackColor = True
        '
        'longitudeATtracking_lb
        '
        Me.longitudeATtracking_lb.AutoSize = True
        Me.longitudeATtracking_lb.ForeColor = System.Drawing.Color.White
        Me.longitudeATtracking_lb.Location = New System.Drawing.Point(5, 33)
        Me.longitudeATtracking_lb.Name = "longitudeATtracking_lb"
        Me.longitudeATtracking_lb.Size = New System.Drawing.Size(251, 13)
        Me.longitudeATtracking_lb.TabIndex = 0
        Me.longitudeATtracking_lb.Text = "Longitude direction distance @ tracking layers (km):"
        '
        'latitudeATtracking_lb
        '
        Me.latitudeATtracking_lb.AutoSize = True
        Me.latitudeATtracking_lb.ForeColor = System.Drawing.Color.White
        Me.latitudeATtracking_lb.Location = New System.Drawing.Point(14, 58)
        Me.latitudeATtracking_lb.Name = "latitudeATtracking_lb"
        Me.latitudeATtracking_lb.Size = New System.Drawing.Size(242, 13)
        Me.latitudeATtracking_lb.TabIndex = 0
        Me.latitudeATtracking_lb.Text = "Latitude direction distance @ tracking layers (km):"
        '
        'latitudeATtracking_txt
        '
        Me.latitudeATtracking_txt.Location = New System.Drawing.Point(258, 54)
        Me.latitudeATtracking_txt.Name = "latitudeATtracking_txt"
        Me.latitudeATtracking_txt.Size = New System.Drawing.Size(59, 20)
        Me.latitudeATtracking_txt.TabIndex = 38
        '
        'latitudeATtracking_hlp
        '
        Me.latitudeATtracking_hlp.AutoSize = True
        Me.latitudeATtracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.latitudeATtracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.latitudeATtracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.latitudeATtracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.latitudeATtracking_hlp.Location = New System.Drawing.Point(323, 54)
        Me.latitudeATtracking_hlp.Name = "latitudeATtracking_hlp"
        Me.latitudeATtracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.latitudeATtracking_hlp.TabIndex = 0
        Me.latitudeATtracking_hlp.Text = "?"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.log_timeATtracking_hlp)
        Me.Panel2.Controls.Add(Me.timeATtracking_lb)
        Me.Panel2.Controls.Add(Me.log_timeATtracking_chk)
        Me.Panel2.Controls.Add(Me.timeATtracking_txt)
        Me.Panel2.Controls.Add(Me.timeATtracking_hlp)
        Me.Panel2.Location = New System.Drawing.Point(10, 232)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(348, 56)
        Me.Panel2.TabIndex = 2
        '
        'log_timeATtracking_hlp
        '
        Me.log_timeATtracking_hlp.AutoSize = True
        Me.log_timeATtracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.log_timeATtracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.log_timeATtracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.log_timeATtracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.log_timeATtracking_hlp.Location = New System.Drawing.Point(321, 29)
        Me.log_timeATtracking_hlp.Name = "log_timeATtracking_hlp"
        Me.log_timeATtracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.log_timeATtracking_hlp.TabIndex = 0
        Me.log_timeATtracking_hlp.Text = "?"
        '
        'timeATtracking_lb
        '
        Me.timeATtracking_lb.AutoSize = True
        Me.timeATtracking_lb.ForeColor = System.Drawing.Color.White
        Me.timeATtracking_lb.Location = New System.Drawing.Point(113, 9)
        Me.timeATtracking_lb.Name = "timeATtracking_lb"
        Me.timeATtracking_lb.Size = New System.Drawing.Size(140, 13)
        Me.timeATtracking_lb.TabIndex = 0
        Me.timeATtracking_lb.Text = "Time @ tracking layers (ms):"
        '
        'log_timeATtracking_chk
        '
        Me.log_timeATtracking_chk.ForeColor = System.Drawing.Color.White
        Me.log_timeATtracking_chk.Location = New System.Drawing.Point(145, 30)
        Me.log_timeATtracking_chk.Name = "log_timeATtracking_chk"
        Me.log_timeATtracking_chk.Size = New System.Drawing.Size(179, 20)
        Me.log_timeATtracking_chk.TabIndex = 33
        Me.log_timeATtracking_chk.Text = "Log Time Bin @ tracking layers"
        Me.log_timeATtracking_chk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.log_timeATtracking_chk.UseVisualStyleBackColor = True
        '
        'timeATtracking_txt
        '
        Me.timeATtracking_txt.Location = New System.Drawing.Point(256, 5)
        Me.timeATtracking_txt.Name = "timeATtracking_txt"
        Me.timeATtracking_txt.Size = New System.Drawing.Size(59, 20)
        Me.timeATtracking_txt.TabIndex = 32
        '
        'timeATtracking_hlp
        '
        Me.timeATtracking_hlp.AutoSize = True
        Me.timeATtracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.timeATtracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.timeATtracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.timeATtracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.timeATtracking_hlp.Location = New System.Drawing.Point(321, 5)
        Me.timeATtracking_hlp.Name = "timeATtracking_hlp"
        Me.timeATtracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.timeATtracking_hlp.TabIndex = 0
        Me.timeATtracking_hlp.Text = "?"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.log_energyATtracking_hlp)
        Me.Panel1.Controls.Add(Me.log_energyATtracking_chk)
        Me.Panel1.Controls.Add(Me.energyATtracking_hlp)
        Me.Panel1.Controls.Add(Me.energyATtracking_txt)
        Me.Panel1.Controls.Add(Me.energyATtracking_lb)
        Me.Panel1.Location = New System.Drawing.Point(10, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(351, 54)
        Me.Panel1.TabIndex = 0
        '
        'log_energyATtracking_hlp
        '
        Me.log_energyATtracking_hlp.AutoSize = True
        Me.log_energyATtracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.log_energyATtracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.log_energyATtracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.log_energyATtracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.log_energyATtracking_hlp.Location = New System.Drawing.Point(324, 27)
        Me.log_energyATtracking_hlp.Name = "log_energyATtracking_hlp"
        Me.log_energyATtracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.log_energyATtracking_hlp.TabIndex = 0
        Me.log_energyATtracking_hlp.Text = "?"
        '
        'log_energyATtracking_chk
        '
        Me.log_energyATtracking_chk.ForeColor = System.Drawing.Color.White
        Me.log_energyATtracking_chk.Location = New System.Drawing.Point(172, 29)
        Me.log_energyATtracking_chk.Name = "log_energyATtracking_chk"
        Me.log_energyATtracking_chk.Size = New System.Drawing.Size(151, 17)
        Me.log_energyATtracking_chk.TabIndex = 29
        Me.log_energyATtracking_chk.Text = "Log Enegy Bin @ tracking layers"
        Me.log_energyATtracking_chk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.log_energyATtracking_chk.UseVisualStyleBackColor = True
        '
        'energyATtracking_hlp
        '
        Me.energyATtracking_hlp.AutoSize = True
        Me.energyATtracking_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.energyATtracking_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.energyATtracking_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.energyATtracking_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.energyATtracking_hlp.Location = New System.Drawing.Point(324, 4)
        Me.energyATtracking_hlp.Name = "energyATtracking_hlp"
        Me.energyATtracking_hlp.Size = New System.Drawing.Size(18, 21)
        Me.energyATtracking_hlp.TabIndex = 0
        Me.energyATtracking_hlp.Text = "?"
        '
        'energyATtracking_txt
        '
        Me.energyATtracking_txt.Location = New System.Drawing.Point(259, 4)
        Me.energyATtracking_txt.Name = "energyATtracking_txt"
        Me.energyATtracking_txt.Size = New System.Drawing.Size(59, 20)
        Me.energyATtracking_txt.TabIndex = 28
        '
        'energyATtracking_lb
        '
        Me.energyATtracking_lb.AutoSize = True
        Me.energyATtracking_lb.ForeColor = System.Drawing.Color.White
        Me.energyATtracking_lb.Location = New System.Drawing.Point(106, 8)
        Me.energyATtracking_lb.Name = "energyATtracking_lb"
        Me.energyATtracking_lb.Size = New System.Drawing.Size(150, 13)
        Me.energyATtracking_lb.TabIndex = 0
        Me.energyATtracking_lb.Text = "Energy @ tracking layers (eV):"
        '
        'bins_lb
        '
        Me.bins_lb.AutoSize = True
        Me.bins_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bins_lb.ForeColor = System.Drawing.Color.White
        Me.bins_lb.Location = New System.Drawing.Point(257, 12)
        Me.bins_lb.Name = "bins_lb"
        Me.bins_lb.Size = New System.Drawing.Size(167, 16)
        Me.bins_lb.TabIndex = 0
        Me.bins_lb.Text = "Histogram's Bin Range"
        Me.bins_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bins_hlp
        '
        Me.bins_hlp.AutoSize = True
        Me.bins_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.bins_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bins_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bins_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.bins_hlp.Location = New System.Drawing.Point(426, 10)
        Me.bins_hlp.Name = "bins_hlp"
        Me.bins_hlp.Size = New System.Drawing.Size(18, 21)
        Me.bins_hlp.TabIndex = 0
        Me.bins_hlp.Text = "?"
        '
        'testgeometry_hlp
        '
        Me.testgeometry_hlp.AutoSize = True
        Me.testgeometry_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.testgeometry_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.testgeometry_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.testgeometry_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.testgeometry_hlp.Location = New System.Drawing.Point(595, 69)
        Me.testgeometry_hlp.Name = "testgeometry_hlp"
        Me.testgeometry_hlp.Size = New System.Drawing.Size(18, 21)
        Me.testgeometry_hlp.TabIndex = 0
        Me.testgeometry_hlp.Text = "?"
        Me.testgeometry_hlp.Visible = False
        '
        'runid_hlp
        '
        Me.runid_hlp.AutoSize = True
        Me.runid_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.runid_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.runid_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.runid_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.runid_hlp.Location = New System.Drawing.Point(462, 6)
        Me.runid_hlp.Name = "runid_hlp"
        Me.runid_hlp.Size = New System.Drawing.Size(18, 21)
        Me.runid_hlp.TabIndex = 0
        Me.runid_hlp.Text = "?"
        '
        'testgeometry_chk
        '
        Me.testgeometry_chk.AutoSize = True
        Me.testgeometry_chk.ForeColor = System.Drawing.Color.White
        Me.testgeometry_chk.Location = New System.Drawing.Point(26, 40)
        Me.testgeometry_chk.Name = "testgeometry_chk"
        Me.testgeometry_chk.Size = New System.Drawing.Size(95, 17)
        Me.testgeometry_chk.TabIndex = 42
        Me.testgeometry_chk.Text = "Test Geometry"
        Me.testgeometry_chk.UseVisualStyleBackColor = True
        '
        'runevents_txt
        '
        Me.runevents_txt.Location = New System.Drawing.Point(543, 8)
        Me.runevents_txt.Name = "runevents_txt"
        Me.runevents_txt.Size = New System.Drawing.Size(70, 20)
        Me.runevents_txt.TabIndex = 41
        '
        'runevents_lb
        '
        Me.runevents_lb.AutoSize = True
        Me.runevents_lb.ForeColor = System.Drawing.Color.White
        Me.runevents_lb.Location = New System.Drawing.Point(499, 12)
        Me.runevents_lb.Name = "runevents_lb"
        Me.runevents_lb.Size = New System.Drawing.Size(46, 13)
        Me.runevents_lb.TabIndex = 0
        Me.runevents_lb.Text = "Events :"
        '
        'runid_cb
        '
        Me.runid_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.runid_cb.FormattingEnabled = True
        Me.runid_cb.Location = New System.Drawing.Point(70, 7)
        Me.runid_cb.Name = "runid_cb"
        Me.runid_cb.Size = New System.Drawing.Size(386, 21)
        Me.runid_cb.TabIndex = 40
        '
        'runid_lb
        '
        Me.runid_lb.AutoSize = True
        Me.runid_lb.ForeColor = System.Drawing.Color.White
        Me.runid_lb.Location = New System.Drawing.Point(23, 11)
        Me.runid_lb.Name = "runid_lb"
        Me.runid_lb.Size = New System.Drawing.Size(44, 13)
        Me.runid_lb.TabIndex = 0
        Me.runid_lb.Text = "Run ID:"
        '
        'geometryazimuth_lb
        '
        Me.geometryazimuth_lb.AutoSize = True
        Me.geometryazimuth_lb.ForeColor = System.Drawing.Color.White
        Me.geometryazimuth_lb.Location = New System.Drawing.Point(472, 73)
        Me.geometryazimuth_lb.Name = "geometryazimuth_lb"
        Me.geometryazimuth_lb.Size = New System.Drawing.Size(74, 13)
        Me.geometryazimuth_lb.TabIndex = 0
        Me.geometryazimuth_lb.Text = "Azimuth (deg):"
        Me.geometryazimuth_lb.Visible = False
        '
        'geometryzenith_lb
        '
        Me.geometryzenith_lb.AutoSize = True
        Me.geometryzenith_lb.ForeColor = System.Drawing.Color.White
        Me.geometryzenith_lb.Location = New System.Drawing.Point(337, 73)
        Me.geometryzenith_lb.Name = "geometryzenith_lb"
        Me.geometryzenith_lb.Size = New System.Drawing.Size(67, 13)
        Me.geometryzenith_lb.TabIndex = 0
        Me.geometryzenith_lb.Text = "Zenith (deg):"
        Me.geometryzenith_lb.Visible = False
        '
        'geometryenergy_lb
        '
        Me.geometryenergy_lb.AutoSize = True
        Me.geometryenergy_lb.ForeColor = System.Drawing.Color.White
        Me.geometryenergy_lb.Location = New System.Drawing.Point(190, 73)
        Me.geometryenergy_lb.Name = "geometryenergy_lb"
        Me.geometryenergy_lb.Size = New System.Drawing.Size(73, 13)
        Me.geometryenergy_lb.TabIndex = 0
        Me.geometryenergy_lb.Text = "Energy (GeV):"
        Me.geometryenergy_lb.Visible = False
        '
        'geomentryparticle_lb
        '
        Me.geomentryparticle_lb.AutoSize = True
        Me.geomentryparticle_lb.ForeColor = System.Drawing.Color.White
        Me.geomentryparticle_lb.Location = New System.Drawing.Point(24, 73)
        Me.geomentryparticle_lb.Name = "geomentryparticle_lb"
        Me.geomentryparticle_lb.Size = New System.Drawing.Size(76, 13)
        Me.geomentryparticle_lb.TabIndex = 0
        Me.geomentryparticle_lb.Text = "Particle Name:"
        Me.geomentryparticle_lb.Visible = False
        '
        'simulate_btn
        '
        Me.simulate_btn.Location = New System.Drawing.Point(310, 99)
        Me.simulate_btn.Name = "simulate_btn"
        Me.simulate_btn.Size = New System.Drawing.Size(99, 22)
        Me.simulate_btn.TabIndex = 0
        Me.simulate_btn.TabStop = False
        Me.simulate_btn.Text = "Simulate"
        Me.simulate_btn.UseVisualStyleBackColor = True
        '
        'geometryazimuth_txt
        '
        Me.geometryazimuth_txt.Location = New System.Drawing.Point(547, 69)
        Me.geometryazimuth_txt.Name = "geometryazimuth_txt"
        Me.geometryazimuth_txt.Size = New System.Drawing.Size(34, 20)
        Me.geometryazimuth_txt.TabIndex = 46
        Me.geometryazimuth_txt.Text = "0"
        Me.geometryazimuth_txt.Visible = False
        '
        'geometryzenith_txt
        '
        Me.geometryzenith_txt.Location = New System.Drawing.Point(404, 69)
        Me.geometryzenith_txt.Name = "geometryzenith_txt"
        Me.geometryzenith_txt.Size = New System.Drawing.Size(34, 20)
        Me.geometryzenith_txt.TabIndex = 45
        Me.geometryzenith_txt.Text = "0"
        Me.geometryzenith_txt.Visible = False
        '
        'geometryenergy_txt
        '
        Me.geometryenergy_txt.Location = New System.Drawing.Point(266, 69)
        Me.geometryenergy_txt.Name = "geometryenergy_txt"
        Me.geometryenergy_txt.Size = New System.Drawing.Size(34, 20)
        Me.geometryenergy_txt.TabIndex = 44
        Me.geometryenergy_txt.Text = "1"
        Me.geometryenergy_txt.Visible = False
        '
        'geometryparticle_txt
        '
        Me.geometryparticle_txt.Location = New System.Drawing.Point(100, 69)
        Me.geometryparticle_txt.Name = "geometryparticle_txt"
        Me.geometryparticle_txt.Size = New System.Drawing.Size(64, 20)
        Me.geometryparticle_txt.TabIndex = 43
        Me.geometryparticle_txt.Text = "proton"
        Me.geometryparticle_txt.Visible = False
        '
        'id_hlp
        '
        Me.id_hlp.AutoSize = True
        Me.id_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.id_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.id_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.id_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.id_hlp.Location = New System.Drawing.Point(477, 34)
        Me.id_hlp.Name = "id_hlp"
        Me.id_hlp.Size = New System.Drawing.Size(18, 21)
        Me.id_hlp.TabIndex = 0
        Me.id_hlp.Text = "?"
        '
        'action_tab
        '
        Me.action_tab.Controls.Add(Me.simulation2_tab)
        Me.action_tab.Controls.Add(Me.results2_tab)
        Me.action_tab.Controls.Add(Me.dosimetry_tab)
        Me.action_tab.Location = New System.Drawing.Point(7, 510)
        Me.action_tab.Name = "action_tab"
        Me.action_tab.SelectedIndex = 0
        Me.action_tab.Size = New System.Drawing.Size(735, 156)
        Me.action_tab.TabIndex = 2
        Me.action_tab.TabStop = False
        '
        'simulation2_tab
        '
        Me.simulation2_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.simulation2_tab.Controls.Add(Me.simulate_lb)
        Me.simulation2_tab.Controls.Add(Me.testgeometry_hlp)
        Me.simulation2_tab.Controls.Add(Me.runid_cb)
        Me.simulation2_tab.Controls.Add(Me.runid_hlp)
        Me.simulation2_tab.Controls.Add(Me.geometryparticle_txt)
        Me.simulation2_tab.Controls.Add(Me.testgeometry_chk)
        Me.simulation2_tab.Controls.Add(Me.geometryenergy_txt)
        Me.simulation2_tab.Controls.Add(Me.runevents_txt)
        Me.simulation2_tab.Controls.Add(Me.geometryzenith_txt)
        Me.simulation2_tab.Controls.Add(Me.runevents_lb)
        Me.simulation2_tab.Controls.Add(Me.geometryazimuth_txt)
        Me.simulation2_tab.Controls.Add(Me.simulate_btn)
        Me.simulation2_tab.Controls.Add(Me.runid_lb)
        Me.simulation2_tab.Controls.Add(Me.geomentryparticle_lb)
        Me.simulation2_tab.Controls.Add(Me.geometryazimuth_lb)
        Me.simulation2_tab.Controls.Add(Me.geometryenergy_lb)
        Me.simulation2_tab.Controls.Add(Me.geometryzenith_lb)
        Me.simulation2_tab.Location = New System.Drawing.Point(4, 22)
        Me.simulation2_tab.Name = "simulation2_tab"
        Me.simulation2_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.simulation2_tab.Size = New System.Drawing.Size(727, 130)
        Me.simulation2_tab.TabIndex = 0
        Me.simulation2_tab.Text = "Simulation"
        '
        'simulate_lb
        '
        Me.simulate_lb.AutoSize = True
        Me.simulate_lb.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.simulate_lb.ForeColor = System.Drawing.Color.Red
        Me.simulate_lb.Location = New System.Drawing.Point(451, 104)
        Me.simulate_lb.Name = "simulate_lb"
        Me.simulate_lb.Size = New System.Drawing.Size(0, 13)
        Me.simulate_lb.TabIndex = 113
        '
        'results2_tab
        '
        Me.results2_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.results2_tab.Controls.Add(Me.resultssplit_hlp)
        Me.results2_tab.Controls.Add(Me.resultsid_hlp)
        Me.results2_tab.Controls.Add(Me.results_pgr)
        Me.results2_tab.Controls.Add(Me.readdb_lb)
        Me.results2_tab.Controls.Add(Me.resultssplit_lb)
        Me.results2_tab.Controls.Add(Me.resultssplit_txt)
        Me.results2_tab.Controls.Add(Me.resultsrecords_lb)
        Me.results2_tab.Controls.Add(Me.export_btn)
        Me.results2_tab.Controls.Add(Me.resultsparticle_cb)
        Me.results2_tab.Controls.Add(Me.resultsparticle_lb)
        Me.results2_tab.Controls.Add(Me.resultsaltitude_cb)
        Me.results2_tab.Controls.Add(Me.resultsaltitude_lb)
        Me.results2_tab.Controls.Add(Me.resultscategory_cb)
        Me.results2_tab.Controls.Add(Me.resultscategory_lb)
        Me.results2_tab.Controls.Add(Me.resultsid_cb)
        Me.results2_tab.Controls.Add(Me.resultsevents_lb)
        Me.results2_tab.Controls.Add(Me.resultsid_lb)
        Me.results2_tab.Location = New System.Drawing.Point(4, 22)
        Me.results2_tab.Name = "results2_tab"
        Me.results2_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.results2_tab.Size = New System.Drawing.Size(727, 130)
        Me.results2_tab.TabIndex = 1
        Me.results2_tab.Text = "Export Results"
        '
        'resultssplit_hlp
        '
        Me.resultssplit_hlp.AutoSize = True
        Me.resultssplit_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.resultssplit_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.resultssplit_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.resultssplit_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.resultssplit_hlp.Location = New System.Drawing.Point(598, 58)
        Me.resultssplit_hlp.Name = "resultssplit_hlp"
        Me.resultssplit_hlp.Size = New System.Drawing.Size(18, 21)
        Me.resultssplit_hlp.TabIndex = 0
        Me.resultssplit_hlp.Text = "?"
        '
        'resultsid_hlp
        '
        Me.resultsid_hlp.AutoSize = True
        Me.resultsid_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.resultsid_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.resultsid_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.resultsid_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.resultsid_hlp.Location = New System.Drawing.Point(462, 7)
        Me.resultsid_hlp.Name = "resultsid_hlp"
        Me.resultsid_hlp.Size = New System.Drawing.Size(18, 21)
        Me.resultsid_hlp.TabIndex = 0
        Me.resultsid_hlp.Text = "?"
        '
        'results_pgr
        '
        Me.results_pgr.Location = New System.Drawing.Point(12, 115)
        Me.results_pgr.Name = "results_pgr"
        Me.results_pgr.Size = New System.Drawing.Size(705, 10)
        Me.results_pgr.TabIndex = 0
        Me.results_pgr.Visible = False
        '
        'readdb_lb
        '
        Me.readdb_lb.AutoSize = True
        Me.readdb_lb.ForeColor = System.Drawing.Color.Red
        Me.readdb_lb.Location = New System.Drawing.Point(295, 37)
        Me.readdb_lb.Name = "readdb_lb"
        Me.readdb_lb.Size = New System.Drawing.Size(0, 13)
        Me.readdb_lb.TabIndex = 0
        '
        'resultssplit_lb
        '
        Me.resultssplit_lb.AutoSize = True
        Me.resultssplit_lb.ForeColor = System.Drawing.Color.White
        Me.resultssplit_lb.Location = New System.Drawing.Point(445, 62)
        Me.resultssplit_lb.Name = "resultssplit_lb"
        Me.resultssplit_lb.Size = New System.Drawing.Size(89, 13)
        Me.resultssplit_lb.TabIndex = 0
        Me.resultssplit_lb.Text = "Split file after line:"
        '
        'resultssplit_txt
        '
        Me.resultssplit_txt.Location = New System.Drawing.Point(535, 59)
        Me.resultssplit_txt.Name = "resultssplit_txt"
        Me.resultssplit_txt.Size = New System.Drawing.Size(58, 20)
        Me.resultssplit_txt.TabIndex = 51
        Me.resultssplit_txt.Text = "50000"
        '
        'resultsrecords_lb
        '
        Me.resultsrecords_lb.AutoSize = True
        Me.resultsrecords_lb.ForeColor = System.Drawing.Color.White
        Me.resultsrecords_lb.Location = New System.Drawing.Point(295, 63)
        Me.resultsrecords_lb.Name = "resultsrecords_lb"
        Me.resultsrecords_lb.Size = New System.Drawing.Size(0, 13)
        Me.resultsrecords_lb.TabIndex = 0
        '
        'export_btn
        '
        Me.export_btn.Location = New System.Drawing.Point(310, 88)
        Me.export_btn.Name = "export_btn"
        Me.export_btn.Size = New System.Drawing.Size(99, 22)
        Me.export_btn.TabIndex = 0
        Me.export_btn.TabStop = False
        Me.export_btn.Text = "Export"
        Me.export_btn.UseVisualStyleBackColor = True
        '
        'resultsparticle_cb
        '
        Me.resultsparticle_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.resultsparticle_cb.FormattingEnabled = True
        Me.resultsparticle_cb.Items.AddRange(New Object() {"Energy of new particles @ production", "Energy @ tracking layers", "Energy Deposition @ tracking layers", "Direction @ tracking layers", "Time @ tracking layers", "Position @ tracking layers"})
        Me.resultsparticle_cb.Location = New System.Drawing.Point(212, 59)
        Me.resultsparticle_cb.Name = "resultsparticle_cb"
        Me.resultsparticle_cb.Size = New System.Drawing.Size(75, 21)
        Me.resultsparticle_cb.TabIndex = 50
        '
        'resultsparticle_lb
        '
        Me.resultsparticle_lb.AutoSize = True
        Me.resultsparticle_lb.ForeColor = System.Drawing.Color.White
        Me.resultsparticle_lb.Location = New System.Drawing.Point(165, 63)
        Me.resultsparticle_lb.Name = "resultsparticle_lb"
        Me.resultsparticle_lb.Size = New System.Drawing.Size(45, 13)
        Me.resultsparticle_lb.TabIndex = 0
        Me.resultsparticle_lb.Text = "Particle:"
        '
        'resultsaltitude_cb
        '
        Me.resultsaltitude_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.resultsaltitude_cb.FormattingEnabled = True
        Me.resultsaltitude_cb.Items.AddRange(New Object() {"Energy of new particles @ production", "Energy @ tracking layers", "Energy Deposition @ tracking layers", "Direction @ tracking layers", "Time @ tracking layers", "Position @ tracking layers"})
        Me.resultsaltitude_cb.Location = New System.Drawing.Point(71, 59)
        Me.resultsaltitude_cb.Name = "resultsaltitude_cb"
        Me.resultsaltitude_cb.Size = New System.Drawing.Size(88, 21)
        Me.resultsaltitude_cb.TabIndex = 49
        '
        'resultsaltitude_lb
        '
        Me.resultsaltitude_lb.AutoSize = True
        Me.resultsaltitude_lb.ForeColor = System.Drawing.Color.White
        Me.resultsaltitude_lb.Location = New System.Drawing.Point(10, 63)
        Me.resultsaltitude_lb.Name = "resultsaltitude_lb"
        Me.resultsaltitude_lb.Size = New System.Drawing.Size(62, 13)
        Me.resultsaltitude_lb.TabIndex = 0
        Me.resultsaltitude_lb.Text = "Altitude (m):"
        '
        'resultscategory_cb
        '
        Me.resultscategory_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.resultscategory_cb.FormattingEnabled = True
        Me.resultscategory_cb.Location = New System.Drawing.Point(71, 33)
        Me.resultscategory_cb.Name = "resultscategory_cb"
        Me.resultscategory_cb.Size = New System.Drawing.Size(216, 21)
        Me.resultscategory_cb.TabIndex = 48
        '
        'resultscategory_lb
        '
        Me.resultscategory_lb.AutoSize = True
        Me.resultscategory_lb.ForeColor = System.Drawing.Color.White
        Me.resultscategory_lb.Location = New System.Drawing.Point(16, 37)
        Me.resultscategory_lb.Name = "resultscategory_lb"
        Me.resultscategory_lb.Size = New System.Drawing.Size(52, 13)
        Me.resultscategory_lb.TabIndex = 0
        Me.resultscategory_lb.Text = "Category:"
        '
        'resultsid_cb
        '
        Me.resultsid_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.resultsid_cb.FormattingEnabled = True
        Me.resultsid_cb.Location = New System.Drawing.Point(70, 7)
        Me.resultsid_cb.Name = "resultsid_cb"
        Me.resultsid_cb.Size = New System.Drawing.Size(386, 21)
        Me.resultsid_cb.TabIndex = 47
        '
        'resultsevents_lb
        '
        Me.resultsevents_lb.AutoSize = True
        Me.resultsevents_lb.ForeColor = System.Drawing.Color.White
        Me.resultsevents_lb.Location = New System.Drawing.Point(487, 11)
        Me.resultsevents_lb.Name = "resultsevents_lb"
        Me.resultsevents_lb.Size = New System.Drawing.Size(0, 13)
        Me.resultsevents_lb.TabIndex = 82
        '
        'resultsid_lb
        '
        Me.resultsid_lb.AutoSize = True
        Me.resultsid_lb.ForeColor = System.Drawing.Color.White
        Me.resultsid_lb.Location = New System.Drawing.Point(9, 11)
        Me.resultsid_lb.Name = "resultsid_lb"
        Me.resultsid_lb.Size = New System.Drawing.Size(59, 13)
        Me.resultsid_lb.TabIndex = 0
        Me.resultsid_lb.Text = "Results ID:"
        '
        'dosimetry_tab
        '
        Me.dosimetry_tab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_particles_per_read_txt)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_particles_per_read_lb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_h10_rdb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_icru_rdb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_phantom_rdb)
        Me.dosimetry_tab.Controls.Add(Me.dosimery_runid_hlp)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_phantom_material_txt)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_phantom_material_lb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_physics_txt)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_physics_lb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_phantom_width_txt)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_phantom_width_lb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_phantom_height_txt)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_phantom_height_lb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_simulate_btn)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_export_btn)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_iterations_txt)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_iterations_lb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_source_dimension_txt)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_source_dimension_lb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_source_distance_txt)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_source_distance_lb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_runid_cb)
        Me.dosimetry_tab.Controls.Add(Me.dosimetry_runid_lb)
        Me.dosimetry_tab.Location = New System.Drawing.Point(4, 22)
        Me.dosimetry_tab.Name = "dosimetry_tab"
        Me.dosimetry_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.dosimetry_tab.Size = New System.Drawing.Size(727, 130)
        Me.dosimetry_tab.TabIndex = 2
        Me.dosimetry_tab.Text = "Dosimetry Extension"
        '
        'dosimetry_particles_per_read_txt
        '
        Me.dosimetry_particles_per_read_txt.Location = New System.Drawing.Point(666, 64)
        Me.dosimetry_particles_per_read_txt.Name = "dosimetry_particles_per_read_txt"
        Me.dosimetry_particles_per_read_txt.Size = New System.Drawing.Size(59, 20)
        Me.dosimetry_particles_per_read_txt.TabIndex = 0
        Me.dosimetry_particles_per_read_txt.TabStop = False
        Me.dosimetry_particles_per_read_txt.Text = "1000000"
        Me.dosimetry_particles_per_read_txt.Visible = False
        '
        'dosimetry_particles_per_read_lb
        '
        Me.dosimetry_particles_per_read_lb.AutoSize = True
        Me.dosimetry_particles_per_read_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_particles_per_read_lb.Location = New System.Drawing.Point(548, 67)
        Me.dosimetry_particles_per_read_lb.Name = "dosimetry_particles_per_read_lb"
        Me.dosimetry_particles_per_read_lb.Size = New System.Drawing.Size(118, 13)
        Me.dosimetry_particles_per_read_lb.TabIndex = 0
        Me.dosimetry_particles_per_read_lb.Text = "# of particles / db read:"
        Me.dosimetry_particles_per_read_lb.Visible = False
        '
        'dosimetry_h10_rdb
        '
        Me.dosimetry_h10_rdb.AutoSize = True
        Me.dosimetry_h10_rdb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_h10_rdb.Location = New System.Drawing.Point(632, 40)
        Me.dosimetry_h10_rdb.Name = "dosimetry_h10_rdb"
        Me.dosimetry_h10_rdb.Size = New System.Drawing.Size(55, 17)
        Me.dosimetry_h10_rdb.TabIndex = 57
        Me.dosimetry_h10_rdb.TabStop = True
        Me.dosimetry_h10_rdb.Text = "H*(10)"
        Me.dosimetry_h10_rdb.UseVisualStyleBackColor = True
        '
        'dosimetry_icru_rdb
        '
        Me.dosimetry_icru_rdb.AutoSize = True
        Me.dosimetry_icru_rdb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_icru_rdb.Location = New System.Drawing.Point(508, 40)
        Me.dosimetry_icru_rdb.Name = "dosimetry_icru_rdb"
        Me.dosimetry_icru_rdb.Size = New System.Drawing.Size(86, 17)
        Me.dosimetry_icru_rdb.TabIndex = 56
        Me.dosimetry_icru_rdb.TabStop = True
        Me.dosimetry_icru_rdb.Text = "ICRU sphere"
        Me.dosimetry_icru_rdb.UseVisualStyleBackColor = True
        '
        'dosimetry_phantom_rdb
        '
        Me.dosimetry_phantom_rdb.AutoSize = True
        Me.dosimetry_phantom_rdb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_phantom_rdb.Location = New System.Drawing.Point(366, 40)
        Me.dosimetry_phantom_rdb.Name = "dosimetry_phantom_rdb"
        Me.dosimetry_phantom_rdb.Size = New System.Drawing.Size(104, 17)
        Me.dosimetry_phantom_rdb.TabIndex = 55
        Me.dosimetry_phantom_rdb.TabStop = True
        Me.dosimetry_phantom_rdb.Text = "Custom phantom"
        Me.dosimetry_phantom_rdb.UseVisualStyleBackColor = True
        '
        'dosimery_runid_hlp
        '
        Me.dosimery_runid_hlp.AutoSize = True
        Me.dosimery_runid_hlp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dosimery_runid_hlp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dosimery_runid_hlp.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.dosimery_runid_hlp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.dosimery_runid_hlp.Location = New System.Drawing.Point(466, 7)
        Me.dosimery_runid_hlp.Name = "dosimery_runid_hlp"
        Me.dosimery_runid_hlp.Size = New System.Drawing.Size(18, 21)
        Me.dosimery_runid_hlp.TabIndex = 113
        Me.dosimery_runid_hlp.Text = "?"
        '
        'dosimetry_phantom_material_txt
        '
        Me.dosimetry_phantom_material_txt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dosimetry_phantom_material_txt.FormattingEnabled = True
        Me.dosimetry_phantom_material_txt.Items.AddRange(New Object() {"WATER"})
        Me.dosimetry_phantom_material_txt.Location = New System.Drawing.Point(456, 66)
        Me.dosimetry_phantom_material_txt.Name = "dosimetry_phantom_material_txt"
        Me.dosimetry_phantom_material_txt.Size = New System.Drawing.Size(83, 21)
        Me.dosimetry_phantom_material_txt.TabIndex = 60
        Me.dosimetry_phantom_material_txt.Visible = False
        '
        'dosimetry_phantom_material_lb
        '
        Me.dosimetry_phantom_material_lb.AutoSize = True
        Me.dosimetry_phantom_material_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_phantom_material_lb.Location = New System.Drawing.Point(366, 70)
        Me.dosimetry_phantom_material_lb.Name = "dosimetry_phantom_material_lb"
        Me.dosimetry_phantom_material_lb.Size = New System.Drawing.Size(91, 13)
        Me.dosimetry_phantom_material_lb.TabIndex = 0
        Me.dosimetry_phantom_material_lb.Text = "Phantom material:"
        Me.dosimetry_phantom_material_lb.Visible = False
        '
        'dosimetry_physics_txt
        '
        Me.dosimetry_physics_txt.FormattingEnabled = True
        Me.dosimetry_physics_txt.Items.AddRange(New Object() {"QGSP_BIC_HP", "QGSP_BERT_HP", "FTFP_BERT_HP"})
        Me.dosimetry_physics_txt.Location = New System.Drawing.Point(70, 38)
        Me.dosimetry_physics_txt.Name = "dosimetry_physics_txt"
        Me.dosimetry_physics_txt.Size = New System.Drawing.Size(123, 21)
        Me.dosimetry_physics_txt.TabIndex = 53
        '
        'dosimetry_physics_lb
        '
        Me.dosimetry_physics_lb.AutoSize = True
        Me.dosimetry_physics_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_physics_lb.Location = New System.Drawing.Point(6, 42)
        Me.dosimetry_physics_lb.Name = "dosimetry_physics_lb"
        Me.dosimetry_physics_lb.Size = New System.Drawing.Size(65, 13)
        Me.dosimetry_physics_lb.TabIndex = 0
        Me.dosimetry_physics_lb.Text = "Physics List:"
        '
        'dosimetry_phantom_width_txt
        '
        Me.dosimetry_phantom_width_txt.Location = New System.Drawing.Point(281, 67)
        Me.dosimetry_phantom_width_txt.Name = "dosimetry_phantom_width_txt"
        Me.dosimetry_phantom_width_txt.Size = New System.Drawing.Size(35, 20)
        Me.dosimetry_phantom_width_txt.TabIndex = 59
        Me.dosimetry_phantom_width_txt.Visible = False
        '
        'dosimetry_phantom_width_lb
        '
        Me.dosimetry_phantom_width_lb.AutoSize = True
        Me.dosimetry_phantom_width_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_phantom_width_lb.Location = New System.Drawing.Point(183, 71)
        Me.dosimetry_phantom_width_lb.Name = "dosimetry_phantom_width_lb"
        Me.dosimetry_phantom_width_lb.Size = New System.Drawing.Size(97, 13)
        Me.dosimetry_phantom_width_lb.TabIndex = 0
        Me.dosimetry_phantom_width_lb.Text = "Phantom width (m):"
        Me.dosimetry_phantom_width_lb.Visible = False
        '
        'dosimetry_phantom_height_txt
        '
        Me.dosimetry_phantom_height_txt.Location = New System.Drawing.Point(105, 67)
        Me.dosimetry_phantom_height_txt.Name = "dosimetry_phantom_height_txt"
        Me.dosimetry_phantom_height_txt.Size = New System.Drawing.Size(35, 20)
        Me.dosimetry_phantom_height_txt.TabIndex = 58
        Me.dosimetry_phantom_height_txt.Visible = False
        '
        'dosimetry_phantom_height_lb
        '
        Me.dosimetry_phantom_height_lb.AutoSize = True
        Me.dosimetry_phantom_height_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_phantom_height_lb.Location = New System.Drawing.Point(5, 71)
        Me.dosimetry_phantom_height_lb.Name = "dosimetry_phantom_height_lb"
        Me.dosimetry_phantom_height_lb.Size = New System.Drawing.Size(101, 13)
        Me.dosimetry_phantom_height_lb.TabIndex = 0
        Me.dosimetry_phantom_height_lb.Text = "Phantom height (m):"
        Me.dosimetry_phantom_height_lb.Visible = False
        '
        'dosimetry_simulate_btn
        '
        Me.dosimetry_simulate_btn.Location = New System.Drawing.Point(251, 99)
        Me.dosimetry_simulate_btn.Name = "dosimetry_simulate_btn"
        Me.dosimetry_simulate_btn.Size = New System.Drawing.Size(99, 22)
        Me.dosimetry_simulate_btn.TabIndex = 0
        Me.dosimetry_simulate_btn.TabStop = False
        Me.dosimetry_simulate_btn.Text = "Simulate"
        Me.dosimetry_simulate_btn.UseVisualStyleBackColor = True
        '
        'dosimetry_export_btn
        '
        Me.dosimetry_export_btn.Location = New System.Drawing.Point(356, 99)
        Me.dosimetry_export_btn.Name = "dosimetry_export_btn"
        Me.dosimetry_export_btn.Size = New System.Drawing.Size(99, 22)
        Me.dosimetry_export_btn.TabIndex = 0
        Me.dosimetry_export_btn.TabStop = False
        Me.dosimetry_export_btn.Text = "Export"
        Me.dosimetry_export_btn.UseVisualStyleBackColor = True
        '
        'dosimetry_iterations_txt
        '
        Me.dosimetry_iterations_txt.Location = New System.Drawing.Point(281, 38)
        Me.dosimetry_iterations_txt.Name = "dosimetry_iterations_txt"
        Me.dosimetry_iterations_txt.Size = New System.Drawing.Size(35, 20)
        Me.dosimetry_iterations_txt.TabIndex = 54
        '
        'dosimetry_iterations_lb
        '
        Me.dosimetry_iterations_lb.AutoSize = True
        Me.dosimetry_iterations_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_iterations_lb.Location = New System.Drawing.Point(209, 42)
        Me.dosimetry_iterations_lb.Name = "dosimetry_iterations_lb"
        Me.dosimetry_iterations_lb.Size = New System.Drawing.Size(74, 13)
        Me.dosimetry_iterations_lb.TabIndex = 0
        Me.dosimetry_iterations_lb.Text = "# of iterations:"
        '
        'dosimetry_source_dimension_txt
        '
        Me.dosimetry_source_dimension_txt.Location = New System.Drawing.Point(689, 108)
        Me.dosimetry_source_dimension_txt.Name = "dosimetry_source_dimension_txt"
        Me.dosimetry_source_dimension_txt.Size = New System.Drawing.Size(35, 20)
        Me.dosimetry_source_dimension_txt.TabIndex = 0
        Me.dosimetry_source_dimension_txt.TabStop = False
        Me.dosimetry_source_dimension_txt.Text = "5"
        Me.dosimetry_source_dimension_txt.Visible = False
        '
        'dosimetry_source_dimension_lb
        '
        Me.dosimetry_source_dimension_lb.AutoSize = True
        Me.dosimetry_source_dimension_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_source_dimension_lb.Location = New System.Drawing.Point(519, 112)
        Me.dosimetry_source_dimension_lb.Name = "dosimetry_source_dimension_lb"
        Me.dosimetry_source_dimension_lb.Size = New System.Drawing.Size(171, 13)
        Me.dosimetry_source_dimension_lb.TabIndex = 0
        Me.dosimetry_source_dimension_lb.Text = "Horizontal dimension of source (m):"
        Me.dosimetry_source_dimension_lb.Visible = False
        '
        'dosimetry_source_distance_txt
        '
        Me.dosimetry_source_distance_txt.Location = New System.Drawing.Point(689, 86)
        Me.dosimetry_source_distance_txt.Name = "dosimetry_source_distance_txt"
        Me.dosimetry_source_distance_txt.Size = New System.Drawing.Size(35, 20)
        Me.dosimetry_source_distance_txt.TabIndex = 0
        Me.dosimetry_source_distance_txt.TabStop = False
        Me.dosimetry_source_distance_txt.Text = "0.01"
        Me.dosimetry_source_distance_txt.Visible = False
        '
        'dosimetry_source_distance_lb
        '
        Me.dosimetry_source_distance_lb.AutoSize = True
        Me.dosimetry_source_distance_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_source_distance_lb.Location = New System.Drawing.Point(529, 90)
        Me.dosimetry_source_distance_lb.Name = "dosimetry_source_distance_lb"
        Me.dosimetry_source_distance_lb.Size = New System.Drawing.Size(163, 13)
        Me.dosimetry_source_distance_lb.TabIndex = 0
        Me.dosimetry_source_distance_lb.Text = "Vertical distance from source (m):"
        Me.dosimetry_source_distance_lb.Visible = False
        '
        'dosimetry_runid_cb
        '
        Me.dosimetry_runid_cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dosimetry_runid_cb.FormattingEnabled = True
        Me.dosimetry_runid_cb.Location = New System.Drawing.Point(70, 7)
        Me.dosimetry_runid_cb.Name = "dosimetry_runid_cb"
        Me.dosimetry_runid_cb.Size = New System.Drawing.Size(386, 21)
        Me.dosimetry_runid_cb.TabIndex = 52
        '
        'dosimetry_runid_lb
        '
        Me.dosimetry_runid_lb.AutoSize = True
        Me.dosimetry_runid_lb.ForeColor = System.Drawing.Color.White
        Me.dosimetry_runid_lb.Location = New System.Drawing.Point(23, 11)
        Me.dosimetry_runid_lb.Name = "dosimetry_runid_lb"
        Me.dosimetry_runid_lb.Size = New System.Drawing.Size(44, 13)
        Me.dosimetry_runid_lb.TabIndex = 0
        Me.dosimetry_runid_lb.Text = "Run ID:"
        '
        'bgworker_results
        '
        Me.bgworker_results.WorkerReportsProgress = True
        Me.bgworker_results.WorkerSupportsCancellation = True
        '
        'check_lb
        '
        Me.check_lb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.check_lb.ForeColor = System.Drawing.Color.Red
        Me.check_lb.Location = New System.Drawing.Point(571, 31)
        Me.check_lb.Name = "check_lb"
        Me.check_lb.Size = New System.Drawing.Size(116, 28)
        Me.check_lb.TabIndex = 0
        Me.check_lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(754, 691)
        Me.Controls.Add(Me.check_lb)
        Me.Controls.Add(Me.action_tab)
        Me.Controls.Add(Me.id_hlp)
        Me.Controls.Add(Me.copyright_lb)
        Me.Controls.Add(Me.scenario_tabs)
        Me.Controls.Add(Me.library_pn)
        Me.Controls.Add(Me.check_btn)
        Me.Controls.Add(Me.id_lb)
        Me.Controls.Add(Me.id_txt)
        Me.Controls.Add(Me.deletescenario_btn)
        Me.Controls.Add(Me.nextscenario_btn)
        Me.Controls.Add(Me.previousscenario_btn)
        Me.Controls.Add(Me.scenariocount_lb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mainForm"
        Me.Text = "DYASTIMA - Simulation of cosmic ray showers in the atmospheres of planets - V" & _
            "2.5"
        CType(Me.temperature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.rc_menu.ResumeLayout(False)
        CType(Me.production, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spectrum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.composition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tracking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.simulation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.library_pn.ResumeLayout(False)
        Me.library_pn.PerformLayout()
        Me.scenario_tabs.ResumeLayout(False)
        Me.planet_tab.ResumeLayout(False)
        Me.planet_tab.PerformLayout()
        Me.spectrum_tab.ResumeLayout(False)
        Me.spectrum_tab.PerformLayout()
        Me.simulation_tab.ResumeLayout(False)
        Me.simulation_tab.PerformLayout()
        Me.cuts_tab.ResumeLayout(False)
        Me.cuts_tab.PerformLayout()
        Me.results_tab.ResumeLayout(False)
        Me.results_tab.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.action_tab.ResumeLayout(False)
        Me.simulation2_tab.ResumeLayout(False)
        Me.simulation2_tab.PerformLayout()
        Me.results2_tab.ResumeLayout(False)
        Me.results2_tab.PerformLayout()
        Me.dosimetry_tab.ResumeLayout(False)
        Me.dosimetry_tab.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents temperature As System.Windows.Forms.DataGridView
    Friend WithEvents rc_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents add_above As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents add_below As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents production As System.Windows.Forms.DataGridView
    Private WithEvents radius_lb As System.Windows.Forms.Label
    Private WithEvents width_lb As System.Windows.Forms.Label
    Private WithEvents geometry_lb As System.Windows.Forms.Label
    Private WithEvents surface_lb As System.Windows.Forms.Label
    Private WithEvents density_lb As System.Windows.Forms.Label
    Private WithEvents physics_lb As System.Windows.Forms.Label
    Private WithEvents range_lb As System.Windows.Forms.Label
    Private WithEvents northB_lb As System.Windows.Forms.Label
    Private WithEvents EastB_lb As System.Windows.Forms.Label
    Private WithEvents verticalB_lb As System.Windows.Forms.Label
    Private WithEvents altitude_lb As System.Windows.Forms.Label
    Private WithEvents pressure_lb As System.Windows.Forms.Label
    Private WithEvents g_lb As System.Windows.Forms.Label
    Private WithEvents radius_txt As System.Windows.Forms.TextBox
    Private WithEvents width_txt As System.Windows.Forms.TextBox
    Private WithEvents geometry_txt As System.Windows.Forms.ComboBox
    Private WithEvents surface_txt As System.Windows.Forms.ComboBox
    Private WithEvents density_txt As System.Windows.Forms.TextBox
    Private WithEvents physics_txt As System.Windows.Forms.ComboBox
    Private WithEvents range_txt As System.Windows.Forms.TextBox
    Private WithEvents northB_txt As System.Windows.Forms.TextBox
    Private WithEvents eastB_txt As System.Windows.Forms.TextBox
    Private WithEvents verticalB_txt As System.Windows.Forms.TextBox
    Private WithEvents altitude_txt As System.Windows.Forms.TextBox
    Private WithEvents pressure_txt As System.Windows.Forms.TextBox
    Private WithEvents g_txt As System.Windows.Forms.TextBox
    Private WithEvents density_hlp As System.Windows.Forms.Label
    Private WithEvents physics_hlp As System.Windows.Forms.Label
    Private WithEvents range_hlp As System.Windows.Forms.Label
    Private WithEvents northB_hlp As System.Windows.Forms.Label
    Private WithEvents eastB_hlp As System.Windows.Forms.Label
    Private WithEvents verticalB_hlp As System.Windows.Forms.Label
    Private WithEvents altitude_hlp As System.Windows.Forms.Label
    Private WithEvents pressure_hlp As System.Windows.Forms.Label
    Private WithEvents g_hlp As System.Windows.Forms.Label
    Private WithEvents radius_hlp As System.Windows.Forms.Label
    Private WithEvents width_hlp As System.Windows.Forms.Label
    Private WithEvents surface_hlp As System.Windows.Forms.Label
    Friend WithEvents help As System.Windows.Forms.ToolTip
    Friend WithEvents composition As System.Windows.Forms.DataGridView
    Friend WithEvents tracking As System.Windows.Forms.DataGridView
    Friend WithEvents simulation As System.Windows.Forms.DataGridView
    Friend WithEvents spectrum As System.Windows.Forms.DataGridView
    Private WithEvents maxazimuth_lb As System.Windows.Forms.Label
    Private WithEvents maxazimuth_txt As System.Windows.Forms.TextBox
    Private WithEvents maxazimuth_hlp As System.Windows.Forms.Label
    Private WithEvents minazimuth_lb As System.Windows.Forms.Label
    Private WithEvents minazimuth_txt As System.Windows.Forms.TextBox
    Private WithEvents minazimuth_hlp As System.Windows.Forms.Label
    Private WithEvents maxzenith_lb As System.Windows.Forms.Label
    Private WithEvents maxzenith_txt As System.Windows.Forms.TextBox
    Private WithEvents maxzenith_hlp As System.Windows.Forms.Label
    Private WithEvents minzenith_lb As System.Windows.Forms.Label
    Private WithEvents minzenith_txt As System.Windows.Forms.TextBox
    Private WithEvents minzenith_hlp As System.Windows.Forms.Label
    Private WithEvents particle_lb As System.Windows.Forms.Label
    Private WithEvents particle_txt As System.Windows.Forms.TextBox
    Private WithEvents particle_hlp As System.Windows.Forms.Label
    Private WithEvents spectrumcount_lb As System.Windows.Forms.Label
    Friend WithEvents nextspectrum_btn As System.Windows.Forms.Button
    Friend WithEvents previousspectrum_btn As System.Windows.Forms.Button
    Friend WithEvents nextscenario_btn As System.Windows.Forms.Button
    Friend WithEvents previousscenario_btn As System.Windows.Forms.Button
    Private WithEvents scenariocount_lb As System.Windows.Forms.Label
    Private WithEvents layerstype_lb As System.Windows.Forms.Label
    Private WithEvents layerstype_txt As System.Windows.Forms.ComboBox
    Private WithEvents sectionend_txt As System.Windows.Forms.TextBox
    Private WithEvents sectionstart_lb As System.Windows.Forms.Label
    Private WithEvents sectionstart_txt As System.Windows.Forms.TextBox
    Private WithEvents sectionend_lb As System.Windows.Forms.Label
    Private WithEvents sectioncount_lb As System.Windows.Forms.Label
    Friend WithEvents nextsection_btn As System.Windows.Forms.Button
    Friend WithEvents previoussection_btn As System.Windows.Forms.Button
    Friend WithEvents layers As System.Windows.Forms.DataGridView
    Friend WithEvents delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents delete_line As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deletespectrum_btn As System.Windows.Forms.Button
    Friend WithEvents deletesection_btn As System.Windows.Forms.Button
    Friend WithEvents deletescenario_btn As System.Windows.Forms.Button
    Private WithEvents id_lb As System.Windows.Forms.Label
    Private WithEvents id_txt As System.Windows.Forms.TextBox
    Private WithEvents library_lb As System.Windows.Forms.Label
    Private WithEvents library_txt As System.Windows.Forms.TextBox
    Private WithEvents dataset_lb As System.Windows.Forms.Label
    Private WithEvents datasets_txt As System.Windows.Forms.TextBox
    Friend WithEvents browser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents library_btn As System.Windows.Forms.Button
    Friend WithEvents datasets_btn As System.Windows.Forms.Button
    Friend WithEvents librarydownload_btn As System.Windows.Forms.Button
    Friend WithEvents librarydownload_pgr As System.Windows.Forms.ProgressBar
    Friend WithEvents datasetsdownload_pgr As System.Windows.Forms.ProgressBar
    Friend WithEvents datasetsdownload_btn As System.Windows.Forms.Button
    Friend WithEvents check_btn As System.Windows.Forms.Button
    Private WithEvents tracking_hlp As System.Windows.Forms.Label
    Private WithEvents tracking_lb As System.Windows.Forms.Label
    Private WithEvents simulation_hlp As System.Windows.Forms.Label
    Private WithEvents simulation_lb As System.Windows.Forms.Label
    Private WithEvents production_hlp As System.Windows.Forms.Label
    Private WithEvents production_lb As System.Windows.Forms.Label
    Friend WithEvents library_pn As System.Windows.Forms.Panel
    Friend WithEvents scenario_tabs As System.Windows.Forms.TabControl
    Friend WithEvents simulation_tab As System.Windows.Forms.TabPage
    Friend WithEvents planet_tab As System.Windows.Forms.TabPage
    Friend WithEvents spectrum_tab As System.Windows.Forms.TabPage
    Friend WithEvents cuts_tab As System.Windows.Forms.TabPage
    Private WithEvents layers_hlp As System.Windows.Forms.Label
    Private WithEvents layers_lb As System.Windows.Forms.Label
    Private WithEvents temperature_hlp As System.Windows.Forms.Label
    Private WithEvents composition_lb As System.Windows.Forms.Label
    Private WithEvents temperature_lb As System.Windows.Forms.Label
    Private WithEvents composition_hlp As System.Windows.Forms.Label
    Friend WithEvents simulate_btn As System.Windows.Forms.Button
    Private WithEvents geometryazimuth_lb As System.Windows.Forms.Label
    Private WithEvents geometryzenith_lb As System.Windows.Forms.Label
    Private WithEvents geometryenergy_lb As System.Windows.Forms.Label
    Private WithEvents geomentryparticle_lb As System.Windows.Forms.Label
    Friend WithEvents geometryazimuth_txt As System.Windows.Forms.TextBox
    Friend WithEvents geometryzenith_txt As System.Windows.Forms.TextBox
    Friend WithEvents geometryenergy_txt As System.Windows.Forms.TextBox
    Friend WithEvents geometryparticle_txt As System.Windows.Forms.TextBox
    Friend WithEvents copyright_lb As System.Windows.Forms.Label
    Private WithEvents runid_lb As System.Windows.Forms.Label
    Friend WithEvents runid_cb As System.Windows.Forms.ComboBox
    Private WithEvents runevents_txt As System.Windows.Forms.TextBox
    Private WithEvents runevents_lb As System.Windows.Forms.Label
    Private WithEvents simulation1_lb As System.Windows.Forms.Label
    Private WithEvents spectrum_lb As System.Windows.Forms.Label
    Private WithEvents spectrum_hlp As System.Windows.Forms.Label
    Private WithEvents layerstype_hlp As System.Windows.Forms.Label
    Private WithEvents sectionend_hlp As System.Windows.Forms.Label
    Private WithEvents sectionstart_hlp As System.Windows.Forms.Label
    Friend WithEvents production_cut_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents production_cut_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tracking_cut_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tracking_cut_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents simulation_cut_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents simulation_cut_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents id_hlp As System.Windows.Forms.Label
    Private WithEvents datasets_hlp As System.Windows.Forms.Label
    Private WithEvents library_hlp As System.Windows.Forms.Label
    Private WithEvents geometry_hlp As System.Windows.Forms.Label
    Friend WithEvents datasetsdownload_lb As System.Windows.Forms.Label
    Friend WithEvents librarydownload_lb As System.Windows.Forms.Label
    Friend WithEvents librarydownload_lb1 As System.Windows.Forms.Label
    Friend WithEvents datasetsdownload_lb1 As System.Windows.Forms.Label
    Friend WithEvents testgeometry_chk As System.Windows.Forms.CheckBox
    Private WithEvents testgeometry_hlp As System.Windows.Forms.Label
    Private WithEvents runid_hlp As System.Windows.Forms.Label
    Friend WithEvents action_tab As System.Windows.Forms.TabControl
    Friend WithEvents simulation2_tab As System.Windows.Forms.TabPage
    Friend WithEvents results2_tab As System.Windows.Forms.TabPage
    Friend WithEvents resultsid_cb As System.Windows.Forms.ComboBox
    Private WithEvents resultsevents_lb As System.Windows.Forms.Label
    Private WithEvents resultsid_lb As System.Windows.Forms.Label
    Friend WithEvents resultscategory_cb As System.Windows.Forms.ComboBox
    Private WithEvents resultscategory_lb As System.Windows.Forms.Label
    Friend WithEvents resultsaltitude_cb As System.Windows.Forms.ComboBox
    Private WithEvents resultsaltitude_lb As System.Windows.Forms.Label
    Friend WithEvents resultsparticle_cb As System.Windows.Forms.ComboBox
    Private WithEvents resultsparticle_lb As System.Windows.Forms.Label
    Friend WithEvents export_btn As System.Windows.Forms.Button
    Private WithEvents resultsrecords_lb As System.Windows.Forms.Label
    Private WithEvents resultssplit_lb As System.Windows.Forms.Label
    Private WithEvents resultssplit_txt As System.Windows.Forms.TextBox
    Friend WithEvents bgworker_results As System.ComponentModel.BackgroundWorker
    Private WithEvents readdb_lb As System.Windows.Forms.Label
    Friend WithEvents results_pgr As System.Windows.Forms.ProgressBar
    Private WithEvents resultsid_hlp As System.Windows.Forms.Label
    Private WithEvents resultssplit_hlp As System.Windows.Forms.Label
    Private WithEvents check_lb As System.Windows.Forms.Label
    Private WithEvents simulate_lb As System.Windows.Forms.Label
    Friend WithEvents track_spatial_chk As System.Windows.Forms.CheckBox
    Private WithEvents track_spatial_hlp As System.Windows.Forms.Label
    Friend WithEvents composition_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents composition_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents temperature_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents temperature_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents planet_lb As System.Windows.Forms.Label
    Private WithEvents planet_hlp As System.Windows.Forms.Label
    Private WithEvents bins_hlp As System.Windows.Forms.Label
    Private WithEvents bins_lb As System.Windows.Forms.Label
    Private WithEvents register_dosimetry_hlp As System.Windows.Forms.Label
    Friend WithEvents register_dosimetry_chk As System.Windows.Forms.CheckBox
    Private WithEvents simulation1_hlp As System.Windows.Forms.Label
    Private WithEvents energyATproduction_hlp As System.Windows.Forms.Label
    Private WithEvents energyATproduction_txt As System.Windows.Forms.TextBox
    Private WithEvents energyATproduction_lb As System.Windows.Forms.Label
    Private WithEvents longitudeATtracking_hlp As System.Windows.Forms.Label
    Private WithEvents longitudeATtracking_txt As System.Windows.Forms.TextBox
    Private WithEvents longitudeATtracking_lb As System.Windows.Forms.Label
    Private WithEvents latitudeATtracking_hlp As System.Windows.Forms.Label
    Private WithEvents latitudeATtracking_txt As System.Windows.Forms.TextBox
    Private WithEvents latitudeATtracking_lb As System.Windows.Forms.Label
    Private WithEvents timeATtracking_hlp As System.Windows.Forms.Label
    Private WithEvents timeATtracking_txt As System.Windows.Forms.TextBox
    Private WithEvents timeATtracking_lb As System.Windows.Forms.Label
    Private WithEvents azimuthATtracking_hlp As System.Windows.Forms.Label
    Private WithEvents azimuthATtracking_txt As System.Windows.Forms.TextBox
    Private WithEvents azimuthATtracking_lb As System.Windows.Forms.Label
    Private WithEvents zenithATtracking_hlp As System.Windows.Forms.Label
    Private WithEvents zenithATtracking_txt As System.Windows.Forms.TextBox
    Private WithEvents zenithATtracking_lb As System.Windows.Forms.Label
    Private WithEvents energyATtracking_hlp As System.Windows.Forms.Label
    Private WithEvents energyATtracking_txt As System.Windows.Forms.TextBox
    Private WithEvents energyATtracking_lb As System.Windows.Forms.Label
    Friend WithEvents results_tab As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents log_timeATtracking_hlp As System.Windows.Forms.Label
    Friend WithEvents log_timeATtracking_chk As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents log_energyATtracking_hlp As System.Windows.Forms.Label
    Friend WithEvents log_energyATtracking_chk As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents log_energyATproduction_hlp As System.Windows.Forms.Label
    Friend WithEvents log_energyATproduction_chk As System.Windows.Forms.CheckBox
    Friend WithEvents spectrum_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spectrum_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dosimetry_tab As System.Windows.Forms.TabPage
    Friend WithEvents dosimetry_runid_cb As System.Windows.Forms.ComboBox
    Private WithEvents dosimetry_runid_lb As System.Windows.Forms.Label
    Private WithEvents dosimetry_source_distance_lb As System.Windows.Forms.Label
    Private WithEvents dosimetry_source_distance_txt As System.Windows.Forms.TextBox
    Private WithEvents dosimetry_iterations_txt As System.Windows.Forms.TextBox
    Private WithEvents dosimetry_iterations_lb As System.Windows.Forms.Label
    Private WithEvents dosimetry_source_dimension_txt As System.Windows.Forms.TextBox
    Private WithEvents dosimetry_source_dimension_lb As System.Windows.Forms.Label
    Friend WithEvents dosimetry_export_btn As System.Windows.Forms.Button
    Friend WithEvents dosimetry_simulate_btn As System.Windows.Forms.Button
    Private WithEvents dosimetry_phantom_width_txt As System.Windows.Forms.TextBox
    Private WithEvents dosimetry_phantom_width_lb As System.Windows.Forms.Label
    Private WithEvents dosimetry_phantom_height_txt As System.Windows.Forms.TextBox
    Private WithEvents dosimetry_phantom_height_lb As System.Windows.Forms.Label
    Private WithEvents dosimetry_physics_txt As System.Windows.Forms.ComboBox
    Private WithEvents dosimetry_physics_lb As System.Windows.Forms.Label
    Private WithEvents dosimetry_phantom_material_txt As System.Windows.Forms.ComboBox
    Private WithEvents dosimetry_phantom_material_lb As System.Windows.Forms.Label
    Private WithEvents dosimery_runid_hlp As System.Windows.Forms.Label
    Friend WithEvents dosimetry_h10_rdb As System.Windows.Forms.RadioButton
    Friend WithEvents dosimetry_icru_rdb As System.Windows.Forms.RadioButton
    Friend WithEvents dosimetry_phantom_rdb As System.Windows.Forms.RadioButton
    Private WithEvents dosimetry_particles_per_read_txt As System.Windows.Forms.TextBox
    Private WithEvents dosimetry_particles_per_read_lb As System.Windows.Forms.Label
End Class
