Partial Class mainForm
    Inherits System.Windows.Forms.Form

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
