''' <summary>
''' Holds every scenario setting as the text the user typed, checks it, builds an atmosphere model
''' from it and writes the run's settings and SQLite databases. newscenario creates the empty tables
''' plus one composition set and one spectrum set, and newcomposition and newspectrum append more
''' sets to parallel lists. check rebuilds the private output tables and runs each tab's validator.
''' When the planet, spectrum and simulation inputs pass, check calls divide_atmosphere, which steps
''' upward from the surface to fill division_output, the tracking-layer values and
''' altitude_map_query. generate_db turns those inputs and derived tables into a settings string and
''' databases, so it depends on a preceding check that returned an empty string.
''' </summary>
Public Class scenario
    ''' <summary>
    ''' Set by newcomposition to the index of the set it has just appended. No code in this class
    ''' reads it.
    ''' </summary>
    Public currentcomposition As Integer
    ''' <summary>
    ''' Set by newspectrum to the index of the spectrum set it has just appended, in the same way as
    ''' currentcomposition.
    ''' </summary>
    Public currentspectrum As Integer
    'page 1
    Public id As String
    ''' <summary>
    ''' Scalar inputs stay as raw text. They are converted with toNumber only after valid_number has
    ''' accepted them, and generate_db writes the text back out unchanged, apart from replacing
    ''' commas with dots.
    ''' </summary>
    Public radius As String
    Public pressure As String
    Public g As String
    Public northB As String
    Public eastB As String
    Public verticalB As String
    Public surface As String
    ''' <summary>
    ''' sectionstart, sectionend and composition are parallel lists. Index i holds the start
    ''' altitude, the end altitude and the (molecule, abundance) table of section i, and
    ''' newcomposition appends to all three together so their lengths stay equal.
    ''' </summary>
    Public sectionstart As List(Of String)
    Public sectionend As List(Of String)
    Public composition As List(Of DataTable)
    ''' <summary>
    ''' Temperature table with column 0 as altitude and column 1 as temperature.
    ''' check_planet_temperature requires the first altitude to be 0 and each later altitude to be
    ''' greater than the one before it.
    ''' </summary>
    Public temperature As DataTable
    'page 2
    Public particle As List(Of String)
    ''' <summary>
    ''' particle, minzenith, maxzenith, minazimuth, maxazimuth and spectrum are parallel lists
    ''' indexed by spectrum number. newspectrum appends one entry to each of them.
    ''' </summary>
    Public minzenith As List(Of String)
    Public maxzenith As List(Of String)
    Public minazimuth As List(Of String)
    Public maxazimuth As List(Of String)
    ''' <summary>
    ''' Each spectrum table holds (energy, flux) rows. Energies must rise strictly from row to row,
    ''' and calculate_flux integrates flux over energy with the trapezoid rule.
    ''' </summary>
    Public spectrum As List(Of DataTable)
    'page 3
    Public width As String
    Public geometry As String
    Public density As String
    Public physics As String
    Public range As String
    Public altitude As String
    ''' <summary>
    ''' Takes the value "ALTITUDE" or "DEPTH" and decides whether the single column of layers is
    ''' read as altitudes or as atmospheric depths. With any other value, check reports the
    ''' processing error at the end.
    ''' </summary>
    Public layerstype As String
    Public layers As DataTable
    'page 4
    Public production_cut As DataTable
    Public simulation_cut As DataTable
    Public tracking_cut As DataTable
    'page 5
    Public energyATtracking As String
    Public zenithATtracking As String
    Public azimuthATtracking As String
    Public timeATtracking As String
    Public latitudeATtracking As String
    Public longitudeATtracking As String
    Public energyATproduction As String
    Public log_energyATtracking As Boolean
    Public log_timeATtracking As Boolean
    Public track_spatial As Boolean
    Public log_energyATproduction As Boolean
    Public register_dosimetry As Boolean

    ''' <summary>
    ''' Derived tables that each check call recreates. elements_output lists each element once.
    ''' molecules_output holds one row per (molecule, element, atom count). mixtures_output holds
    ''' one row per molecule of each section, keyed by the section number as text. division_output
    ''' holds the atmosphere divisions, and tracking_output holds altitude, depth and density for
    ''' each tracking layer.
    ''' </summary>
    Private elements_output As DataTable
    Private molecules_output As DataTable
    Private mixtures_output As DataTable
    Private division_output As DataTable
    Private tracking_output As DataTable
    ''' <summary>
    ''' SQL INSERT statements for the altitude_map table, built up by divide_atmosphere and later
    ''' run by generate_db in the same command as the settings insert.
    ''' </summary>
    Private altitude_map_query As String

    ''' <summary>
    ''' Resets the scenario to empty tables and lists. It must run before any other member, because
    ''' every validator indexes these objects.
    ''' </summary>
    Sub newscenario()
        Try
            temperature = New DataTable("temperature")
            layers = New DataTable("layers")
            production_cut = New DataTable("production_cut")
            simulation_cut = New DataTable("simulation_cut")
            tracking_cut = New DataTable("tracking_cut")
            ' layers has a single column. Each other table gets the columns "<name>_1" and
            ' "<name>_2". check_cut builds its Compute filter from TableName + "_1", so these
            ' names must match the table names.
            layers.Columns.Add("layers_1", GetType(String))
            For i = 0 To 1
                temperature.Columns.Add("temperature_" + (i + 1).ToString, GetType(String))
                production_cut.Columns.Add("production_cut_" + (i + 1).ToString, GetType(String))
                simulation_cut.Columns.Add("simulation_cut_" + (i + 1).ToString, GetType(String))
                tracking_cut.Columns.Add("tracking_cut_" + (i + 1).ToString, GetType(String))
            Next
            sectionstart = New List(Of String)
            sectionend = New List(Of String)
            composition = New List(Of DataTable)
            particle = New List(Of String)
            minzenith = New List(Of String)
            maxzenith = New List(Of String)
            minazimuth = New List(Of String)
            maxazimuth = New List(Of String)
            spectrum = New List(Of DataTable)
            ' Starts with one composition set and one spectrum set, so index 0 exists in every
            ' parallel list.
            newcomposition()
            newspectrum()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a new section to all three parallel lists. The boundaries start as Nothing, and
    ''' because Nothing compares equal to "" in VB, valid_number reports an untouched boundary as
    ''' invalid.
    ''' </summary>
    Sub newcomposition()
        Try
            sectionstart.Add(Nothing)
            sectionend.Add(Nothing)
            composition.Add(New DataTable("composition"))
            For i = 0 To 1
                ' The column name composition_1 is the one that check_planet_composition counts
                ' with Compute to detect duplicate molecules.
                composition(composition.Count - 1).Columns.Add("composition_" + (i + 1).ToString, GetType(String))
            Next
            currentcomposition = composition.Count - 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a new spectrum set to all six parallel lists. The unset particle and angles compare
    ''' equal to "" and therefore fail validation until the user fills them in.
    ''' </summary>
    Sub newspectrum()
        Try
            particle.Add(Nothing)
            minzenith.Add(Nothing)
            maxzenith.Add(Nothing)
            minazimuth.Add(Nothing)
            maxazimuth.Add(Nothing)
            spectrum.Add(New DataTable("spectrum"))
            For i = 0 To 1
                spectrum(spectrum.Count - 1).Columns.Add("spectrum_" + (i + 1).ToString, GetType(String))
            Next
            currentspectrum = spectrum.Count - 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string when everything passes. Otherwise it returns a report made of headed
    ''' blocks, one per failing tab. Because the output tables are recreated here, results from an
    ''' earlier call never remain.
    ''' </summary>
    Function [check]() As String
        Try
            elements_output = New DataTable("elements")
            elements_output.Columns.Add("name", GetType(String))
            molecules_output = New DataTable("molecules")
            molecules_output.Columns.Add("name", GetType(String))
            molecules_output.Columns.Add("element", GetType(String))
            molecules_output.Columns.Add("atoms", GetType(Integer))
            mixtures_output = New DataTable("mixtures")
            mixtures_output.Columns.Add("name", GetType(String))
            mixtures_output.Columns.Add("molecule", GetType(String))
            mixtures_output.Columns.Add("MB", GetType(Double))
            mixtures_output.Columns.Add("abundance_vol", GetType(Double))
            mixtures_output.Columns.Add("abundance_mass", GetType(Double))
            division_output = New DataTable("division")
            division_output.Columns.Add("center", GetType(Double))
            division_output.Columns.Add("width", GetType(Double))
            division_output.Columns.Add("mixture", GetType(String))
            division_output.Columns.Add("density", GetType(Double))
            tracking_output = New DataTable("tracking")
            tracking_output.Columns.Add("altitude", GetType(Double))
            tracking_output.Columns.Add("depth", GetType(Double))
            tracking_output.Columns.Add("density", GetType(Double))

            ' The validators run in a fixed order that matters. check_planet_composition fills
            ' molecules_output and mixtures_output, and check_tracking_layers fills
            ' tracking_output. divide_atmosphere and the altitude test further down read those
            ' tables.
            Dim error_message As String = ""
            ' The scenario ID must be non-empty and contain no space, because generate_db writes
            ' it as the first line of the settings text.
            If id = "" Or id.IndexOf(" ") >= 0 Then error_message += "scenario ID" + vbCrLf + vbCrLf
            Dim planet_settings_errors As String = check_planet_settings()
            If planet_settings_errors <> "" Then error_message += "***********Planet Tab: Planet's Settings************" + vbCrLf + planet_settings_errors + vbCrLf
            Dim planet_composition_errors As String = check_planet_composition()
            If planet_composition_errors <> "" Then error_message += "***********Planet Tab: Atmosphere's Composition***********" + vbCrLf + planet_composition_errors + vbCrLf
            Dim planet_temperature_errors As String = check_planet_temperature()
            If planet_temperature_errors <> "" Then error_message += "***********Planet Tab: Atmosphere's Temperature***********" + vbCrLf + planet_temperature_errors + vbCrLf
            Dim spectrum_settings_errors As String = check_spectrum_settings()
            If spectrum_settings_errors <> "" Then error_message += "*************Spectrum Tab*************" + vbCrLf + spectrum_settings_errors + vbCrLf
            Dim simulation_settings_errors As String = check_simulation_settings()
            If simulation_settings_errors <> "" Then error_message += "***********Simulation Tab: Simulation's Settings************" + vbCrLf + simulation_settings_errors + vbCrLf
            Dim tracking_layers_errors As String = check_tracking_layers()
            If tracking_layers_errors <> "" Then error_message += "**************Simulation Tab: Tracking Layers***************" + vbCrLf + tracking_layers_errors + vbCrLf
            ' All three cut tables go through check_cut. Their errors and the results-tab errors
            ' are reported but do not stop the atmosphere from being divided below.
            Dim production_cut_errors As String = check_cut(production_cut)
            If production_cut_errors <> "" Then error_message += "*************Energy Cuts Tab: Production Cut*************" + vbCrLf + production_cut_errors + vbCrLf
            Dim simulation_cut_errors As String = check_cut(simulation_cut)
            If simulation_cut_errors <> "" Then error_message += "*************Energy Cuts Tab: Simulation Cut*************" + vbCrLf + simulation_cut_errors + vbCrLf
            Dim tracking_cut_errors As String = check_cut(tracking_cut)
            If tracking_cut_errors <> "" Then error_message += "**************Energy Cuts Tab: Tracking Cut**************" + vbCrLf + tracking_cut_errors + vbCrLf
            Dim results_settings_errors As String = check_results_settings()
            If results_settings_errors <> "" Then error_message += "**************Results Tab**************" + vbCrLf + results_settings_errors + vbCrLf

            ' Division needs valid planet, composition, temperature, spectrum, simulation and
            ' tracking inputs. Otherwise the derived tables are incomplete and divide_atmosphere
            ' would read unparsed values.
            If planet_settings_errors = "" And planet_composition_errors = "" And planet_temperature_errors = "" And simulation_settings_errors = "" And tracking_layers_errors = "" And spectrum_settings_errors = "" Then
                'only divide the atmosphere if its settings have no errors
                Dim same_top As Boolean? = toNumber(sectionend.Item(sectionend.Count - 1)) = toNumber(temperature.AsEnumerable.ElementAtOrDefault(temperature.Rows.Count - 1).Item(0))
                ' The spectrum altitude must not lie above the top of the atmosphere. It may equal
                ' the top.
                Dim below_top As Boolean? = toNumber(altitude) <= toNumber(temperature.AsEnumerable.ElementAtOrDefault(temperature.Rows.Count - 1).Item(0))
                Dim valid As Boolean? = same_top And below_top
                'altitude tracking layers should not be above the top of the atmosphere
                valid = If(layerstype = "DEPTH" Or (layerstype = "ALTITUDE" And tracking_output.Select("altitude>" + CStr(toNumber(temperature.AsEnumerable.ElementAtOrDefault(temperature.Rows.Count - 1).Item(0)))).Count = 0), valid, False)
                If valid Then
                    ' divide_atmosphere returns text only when some tracking layer received no
                    ' computed value. An exception inside it returns the exception message
                    ' instead.
                    Dim calculate_errors As String = divide_atmosphere()
                    If calculate_errors <> "" Then error_message += "**************Processing Error**************" + vbCrLf + calculate_errors + vbCrLf
                Else
                    error_message += "**************Processing Error**************" + vbCrLf + "Atmosphere's composition and atmosphere's temperature should be defined up to the same altitude - Spectrum altitude and Tracking layers should be defined up to this altitude " + vbCrLf
                End If
            End If

            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Returning the exception text keeps the result non-empty, so a caller treating "" as
            ' success does not go on to generate_db.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Radius, pressure and g must be strictly positive numbers. The three field components may be
    ''' any number, and the surface type only has to be non-empty.
    ''' </summary>
    Private Function check_planet_settings() As String
        Try
            Dim error_message As String = ""
            If Not valid_number(radius, 0, False, Nothing, False) Then error_message += "Planet Radius" + vbCrLf
            If Not valid_number(pressure, 0, False, Nothing, False) Then error_message += "Surface Pressure" + vbCrLf
            If Not valid_number(g, 0, False, Nothing, False) Then error_message += "Surface g" + vbCrLf
            If Not valid_number(northB, Nothing, False, Nothing, False) Then error_message += "North Magnetic Field" + vbCrLf
            If Not valid_number(eastB, Nothing, False, Nothing, False) Then error_message += "East Magnetic Field" + vbCrLf
            If Not valid_number(verticalB, Nothing, False, Nothing, False) Then error_message += "Vertical Magnetic Field" + vbCrLf
            If surface = "" Then error_message += "Surface Type" + vbCrLf
            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    Private Function check_planet_composition() As String
        Try
            Dim error_message As String = ""
            Dim validsections As Boolean = True
            'iterate through every section
            Dim i As Integer
            ' Checks each section's boundaries (0 or more) and rows. The per-row problems are
            ' collected as flags so that each kind of problem is reported once per section.
            For i = 0 To composition.Count - 1
                'validate sectionstart
                Dim validstart As Boolean = valid_number(sectionstart.Item(i), 0, True, Nothing, False)
                'validate sectionend
                Dim validend As Boolean = valid_number(sectionend.Item(i), 0, True, Nothing, False)
                'check that errors of sectionstart and sectionend
                If Not validstart Then error_message += "Section " + (i + 1).ToString + ": Starting Altitude value" + vbCrLf
                If Not validend Then error_message += "Section " + (i + 1).ToString + ": Ending Altitude value" + vbCrLf
                'check that sectionend>sectionstart
                If validstart And validend Then
                    Dim start As Double? = toNumber(sectionstart.Item(i))
                    Dim endd As Double? = toNumber(sectionend.Item(i))
                    ' start and endd are Double? because toNumber returns a nullable value. A
                    ' section whose start equals its end, for example 10 to 10, is rejected, as is
                    ' one that runs downward.
                    Dim check As Boolean? = start >= endd
                    If check Then
                        error_message += "Section " + (i + 1).ToString + ": Ending Altitude should be greater than Starting Altitude" + vbCrLf
                        validsections = False
                    End If
                Else
                    validsections = False
                End If
                'check if composition is empty
                If composition.Item(i).Rows.Count = 0 Then
                    error_message += "Section " + (i + 1).ToString + ": Table is empty" + vbCrLf
                Else
                    'iterate through each value of each section and check (molecule,abundance)
                    Dim empty As Boolean = False
                    Dim invalid_mol As Boolean = False
                    Dim invalid_abun As Boolean = False
                    Dim duplicates As Boolean = False
                    Dim k As Integer
                    For k = 0 To composition.Item(i).Rows.Count - 1
                        ' A row with both cells blank counts as an empty line. A row with only one
                        ' cell blank goes on to the checks below and fails the molecule or the
                        ' abundance test.
                        If composition.Item(i).Rows.Item(k).Item(0) = "" And composition.Item(i).Rows.Item(k).Item(1) = "" Then
                            empty = True
                        Else
                            'check molecule
                            If Not valid_molecule(composition.Item(i).Rows.Item(k).Item(0)) Then
                                invalid_mol = True
                            Else
                                ' Counts rows in this section whose molecule text equals this
                                ' row's text. A count above 1 means the same molecule is listed
                                ' twice in one section.
                                If composition.Item(i).Compute("Count(composition_1)", "composition_1 ='" & composition.Item(i).Rows.Item(k).Item(0) & "'") > 1 Then
                                    duplicates = True
                                End If
                            End If
                            'check abundance
                            If Not valid_number(composition.Item(i).Rows.Item(k).Item(1), 0, False, 100, True) Then
                                invalid_abun = True
                            End If
                        End If
                    Next
                    If empty Then error_message += "Section " + (i + 1).ToString + ": Empty lines" + vbCrLf
                    If invalid_mol Then error_message += "Section " + (i + 1).ToString + ": Column 1 values" + vbCrLf
                    If invalid_abun Then error_message += "Section " + (i + 1).ToString + ": Column 2 values" + vbCrLf
                    If duplicates Then error_message += "Section " + (i + 1).ToString + ": Duplicate values in column 1" + vbCrLf
                    'check composition sum
                    If Not empty And Not invalid_mol And Not invalid_abun And Not duplicates Then
                        Dim sum As Double = 0
                        For k = 0 To composition.Item(i).Rows.Count - 1
                            sum += toNumber(composition.Item(i).Rows.Item(k).Item(1))
                        Next
                        If sum <> 100 Then error_message += "Section " + (i + 1).ToString + ": Abundances should sum to 100" + vbCrLf
                    End If
                End If
            Next

            ' Continuity is tested only when every section has valid, ordered boundaries. Sections
            ' 0–10 and 10–50 pass. Sections 0–10 and 12–50 fail because of the gap, and a first
            ' section starting at 5 fails too.
            If validsections = True Then
                'check that section n starting altitude be equal to section n-1 ending altitude
                'check that first section starting altitude be equal to 0
                Dim validcomp = True
                Dim z As Integer
                For z = 0 To composition.Count - 1
                    Dim condition_1 As Boolean? = toNumber(sectionstart.Item(z)) <> 0
                    condition_1 = If(z = 0, condition_1, False)
                    If condition_1 Then
                        validcomp = False
                    End If
                    If z > 0 Then
                        Dim condition_2 As Boolean? = toNumber(sectionstart.Item(z)) <> toNumber(sectionend.Item(z - 1))
                        If condition_2 Then
                            validcomp = False
                        End If
                    End If
                Next
                If Not validcomp Then error_message += "Sections should start from zero and not present discontinuities" + vbCrLf
            End If

            ' The mixtures table is built only when this function found no error at all, so
            ' divide_atmosphere never sees a partial composition.
            If error_message = "" Then
                'populate molecule and elements tables and total abundance normalized table
                For i = 0 To composition.Count - 1
                    'for each section, iterate through every molecule
                    Dim j As Integer
                    For j = 0 To composition.Item(i).Rows.Count - 1
                        'get the molar mass of the molecule
                        Dim molpartsprom As Double = 0
                        ' Computes the molecule's molar mass as the sum of atom count ×
                        ' materials.elements_list value over its element rows. valid_molecule
                        ' returns early for a molecule already recorded, so a molecule used in
                        ' several sections still has one set of element rows and is not counted
                        ' twice.
                        Dim molparts As DataRow() = molecules_output.Select("name='" & composition.Item(i).Rows.Item(j).Item(0) & "'")
                        Dim molpart As DataRow
                        For Each molpart In molparts
                            molpartsprom += molpart(2) * materials.elements_list(molpart(1))
                        Next
                        ' Stores the section number as text, the molecule, its molar mass, the
                        ' volume abundance, and volume abundance × molar mass. That last value is
                        ' provisional and the loop below turns it into a mass percentage.
                        mixtures_output.Rows.Add({(i + 1).ToString, composition.Item(i).Rows.Item(j).Item(0), molpartsprom, toNumber(composition.Item(i).Rows.Item(j).Item(1)), toNumber(composition.Item(i).Rows.Item(j).Item(1)) * molpartsprom})
                    Next
                    'normalize every section to a sum of 100
                    Dim sumprom As Double = mixtures_output.Compute("SUM(abundance_mass)", "name='" + (i + 1).ToString + "'")
                    Dim maxnum As Double = 0
                    Dim k As Integer = 0
                    ' An Integer set to Nothing is 0, so m points at the first row unless a larger
                    ' share is found. Ties keep the earliest row because the comparison is strict.
                    Dim m As Integer = Nothing
                    For Each mix As DataRow In mixtures_output.Select("name='" + (i + 1).ToString + "'")
                        mix(4) = Math.Round((100 * mix(4)) / sumprom, 3)
                        If mix(4) > maxnum Then
                            maxnum = mix(4)
                            m = k
                        End If
                        k = k + 1
                    Next
                    ' Adds the rounding residual to the largest row so that the section's mass
                    ' percentages sum to 100. In the example above, 100 − 99.999 = 0.001 goes to
                    ' the first row, which becomes 33.334.
                    mixtures_output.Select("name='" + (i + 1).ToString + "'")(m)(4) = mixtures_output.Select("name='" + (i + 1).ToString + "'")(m)(4) + 100 - mixtures_output.Compute("SUM(abundance_mass)", "name='" + (i + 1).ToString + "'")
                Next
            End If

            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Altitudes must be 0 or more, and temperatures must be strictly greater than −273.15.
    ''' divide_atmosphere adds 273.15 to these values and divides by the result, so at each table
    ''' row that sum is positive.
    ''' </summary>
    Private Function check_planet_temperature() As String
        Try
            Dim error_message As String = ""

            If temperature.Rows.Count = 0 Then
                error_message += "Table is empty" + vbCrLf
            Else
                'iterate through each value of temperature and check 
                Dim empty As Boolean = False
                Dim invalid_column1 As Boolean = False
                Dim invalid_column2 As Boolean = False
                Dim i As Integer
                For i = 0 To temperature.Rows.Count - 1
                    If temperature.Rows.Item(i).Item(0) = "" And temperature.Rows.Item(i).Item(1) = "" Then
                        empty = True
                    Else
                        'check column 1
                        If Not valid_number(temperature.Rows.Item(i).Item(0), 0, True, Nothing, False) Then
                            invalid_column1 = True
                        End If
                        'check column 2
                        If Not valid_number(temperature.Rows.Item(i).Item(1), -273.15, False, Nothing, False) Then
                            invalid_column2 = True
                        End If
                    End If
                Next

                If empty Then error_message += "Empty lines" + vbCrLf
                If invalid_column1 Then error_message += "Column 1 values" + vbCrLf
                If invalid_column2 Then error_message += "Column 2 values" + vbCrLf

                'check increasing value of column 1
                'check that first value of altitude be equal to 0
                If Not empty And Not invalid_column1 And Not invalid_column2 Then
                    Dim valid = True
                    Dim j As Integer
                    ' Only row 0 is held to an altitude of 0, and every later row must be strictly
                    ' greater than the one before it. The altitudes 0, 1000, 1000 fail because the
                    ' third value does not increase.
                    For j = 0 To temperature.Rows.Count - 1
                        Dim condition_1 As Boolean? = toNumber(temperature.Rows.Item(j).Item(0)) <> 0
                        condition_1 = If(j = 0, condition_1, False)
                        If condition_1 Then
                            valid = False
                        End If
                        If j > 0 Then
                            Dim condition_2 As Boolean? = toNumber(temperature.Rows.Item(j).Item(0)) <= toNumber(temperature.Rows.Item(j - 1).Item(0))
                            If condition_2 Then
                                valid = False
                            End If
                        End If
                    Next

                    If Not valid Then error_message += "Altitude should start from 0 and increase" + vbCrLf
                End If

            End If
            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Validates each spectrum's particle, angles and (energy, flux) table, then checks that
    ''' particle names are unique across spectra.
    ''' </summary>
    Private Function check_spectrum_settings() As String
        Try
            Dim error_message As String = ""
            Dim validparticlelist = True
            Dim c As Integer
            For c = 0 To spectrum.Count - 1
                'check particle
                If Not valid_particle(particle(c)) Then error_message += "Spectrum " + (c + 1).ToString + ": Particle Name" + vbCrLf : validparticlelist = False
                'check that minimum zenith and azimuth be less than maximum value
                Dim cond As Boolean = valid_number(minzenith(c), 0, True, 90, True)
                Dim cond2 As Boolean = valid_number(maxzenith(c), 0, True, 90, True)
                Dim cond3 As Boolean = valid_number(minazimuth(c), 0, True, 360, True)
                Dim cond4 As Boolean = valid_number(maxazimuth(c), 0, True, 360, True)
                If Not cond Then error_message += "Spectrum " + (c + 1).ToString + ": Minimum Zenith" + vbCrLf
                If Not cond2 Then error_message += "Spectrum " + (c + 1).ToString + ": Maximum Zenith" + vbCrLf
                If Not cond3 Then error_message += "Spectrum " + (c + 1).ToString + ": Minimum Azimuth" + vbCrLf
                If Not cond4 Then error_message += "Spectrum " + (c + 1).ToString + ": Maximum Azimuth" + vbCrLf
                'check that minimum zenith be less than maximum zenith
                If cond And cond2 Then
                    Dim min As Double? = toNumber(minzenith(c))
                    Dim max As Double? = toNumber(maxzenith(c))
                    ' A minimum equal to the maximum is rejected, so for example zenith 30 to 30
                    ' fails and every spectrum covers a non-zero angular range.
                    Dim check As Boolean? = min >= max
                    If check Then
                        error_message += "Spectrum " + (c + 1).ToString + ": Maximum Zenith should be greater than Minimum Zenith" + vbCrLf
                    End If
                End If
                'check that minimum azimuth be less than maximum azimuth
                If cond3 And cond4 Then
                    Dim min As Double? = toNumber(minazimuth(c))
                    Dim max As Double? = toNumber(maxazimuth(c))
                    Dim check As Boolean? = min >= max
                    If check Then
                        error_message += "Spectrum " + (c + 1).ToString + ": Maximum Azimuth should be greater than Minimum Azimuth" + vbCrLf
                    End If
                End If

                'check if spectrum is empty
                If spectrum(c).Rows.Count = 0 Then
                    error_message += "Spectrum " + (c + 1).ToString + ": Empty table" + vbCrLf
                Else
                    'iterate through each spectral point of each line and check (energy,flux)
                    Dim empty As Boolean = False
                    Dim invalid_column1 As Boolean = False
                    Dim invalid_column2 As Boolean = False
                    Dim k As Integer
                    ' Energies and fluxes must both be strictly positive. As in the other tables,
                    ' a fully blank row is reported as an empty line.
                    For k = 0 To spectrum(c).Rows.Count - 1
                        If spectrum(c).Rows.Item(k).Item(0) = "" And spectrum(c).Rows.Item(k).Item(1) = "" Then
                            empty = True
                        Else
                            'check column 1
                            If Not valid_number(spectrum(c).Rows.Item(k).Item(0), 0, False, Nothing, False) Then
                                invalid_column1 = True
                            End If
                            'check column 2
                            If Not valid_number(spectrum(c).Rows.Item(k).Item(1), 0, False, Nothing, False) Then
                                invalid_column2 = True
                            End If
                        End If
                    Next
                    If empty Then error_message += "Spectrum " + (c + 1).ToString + ": Empty lines" + vbCrLf
                    If invalid_column1 Then error_message += "Spectrum " + (c + 1).ToString + ": Column1 values" + vbCrLf
                    If invalid_column2 Then error_message += "Spectrum " + (c + 1).ToString + ": Column2 values" + vbCrLf
                    'check for increasing value of column 1
                    If Not empty And Not invalid_column1 And Not invalid_column2 Then
                        Dim valid = True
                        Dim j As Integer
                        ' Unlike the temperature table, the first energy has no fixed value.
                        ' Energies only have to rise strictly, so 1, 10, 10 fails.
                        For j = 0 To spectrum(c).Rows.Count - 1
                            If j > 0 Then
                                Dim condition_2 As Boolean? = toNumber(spectrum(c).Rows.Item(j).Item(0)) <= toNumber(spectrum(c).Rows.Item(j - 1).Item(0))
                                If condition_2 Then
                                    valid = False
                                End If
                            End If
                        Next
                        If Not valid Then error_message += "Spectrum " + (c + 1).ToString + ": Energy should increase" + vbCrLf
                    End If
                End If
            Next
            ' Compares every pair of particle names as text. For example, two spectra both named
            ' "proton" make the name list invalid.
            If validparticlelist = True Then
                'check duplicate particle names
                Dim existsduplicate As Boolean = False
                For i = 0 To particle.Count - 1
                    For j = 0 To particle.Count - 1
                        If Not i = j And particle.Item(i) = particle.Item(j) Then
                            existsduplicate = True
                        End If
                    Next
                Next
                If existsduplicate = True Then
                    error_message += "Duplicate particle names" + vbCrLf
                End If
            End If

            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Width, density change and spectrum altitude must be strictly positive, and the range cut may
    ''' be 0. The physics list must be a single token, because generate_db writes these values onto
    ''' one space-separated line.
    ''' </summary>
    Private Function check_simulation_settings() As String
        Try
            Dim error_message As String = ""
            If Not valid_number(width, 0, False, Nothing, False) Then error_message += "Simulation Area Width" + vbCrLf
            If geometry = "" Then error_message += "Geometry Model" + vbCrLf
            If Not valid_number(density, 0, False, Nothing, False) Then error_message += "Density Change" + vbCrLf
            If physics = "" Or physics.IndexOf(" ") >= 0 Then error_message += "Physics List" + vbCrLf
            If Not valid_number(range, 0, True, Nothing, False) Then error_message += "Range Cut" + vbCrLf
            If Not valid_number(altitude, 0, False, Nothing, False) Then error_message += "Spectrum Altitude" + vbCrLf
            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Validates the layer values and, when they pass, fills tracking_output with one row per
    ''' layer. The other coordinate and the density are left null for divide_atmosphere to fill.
    ''' </summary>
    Private Function check_tracking_layers() As String
        Try
            Dim listlayers As New List(Of Double)
            Dim error_message As String = ""

            If layers.Rows.Count = 0 Then
                error_message += "Table is empty" + vbCrLf
            Else
                'iterate through each tracking layer and check value
                Dim empty As Boolean = False
                Dim invalid_column1 As Boolean = False
                Dim duplicates As Boolean = False
                For i = 0 To layers.Rows.Count - 1
                    If layers.Rows.Item(i).Item(0) = "" Then
                        empty = True
                    Else
                        'check the tracking layer
                        If (layerstype = "ALTITUDE" And Not valid_number(layers.Rows.Item(i).Item(0), 0, True, Nothing, False)) Or (layerstype = "DEPTH" And Not valid_number(layers.Rows.Item(i).Item(0), 0, False, Nothing, False)) Then
                            invalid_column1 = True
                        Else
                            listlayers.Add(toNumber(layers.Rows.Item(i).Item(0)))
                            ' Duplicates are detected by numeric value after parsing, so "10" and
                            ' "10.0" count as the same layer.
                            If listlayers.FindAll(Function(x) x = toNumber(layers.Rows.Item(i).Item(0))).Count > 1 Then
                                duplicates = True
                            End If
                        End If
                    End If
                Next

                If empty Then error_message += "Empty lines" + vbCrLf
                If invalid_column1 Then error_message += "Column 1 values" + vbCrLf
                If duplicates Then error_message += "Duplicate values in column 1" + vbCrLf
            End If


            'populate tracking table
            If error_message = "" Then
                ' Sorts ascending. Altitude layers are added from the lowest up. Depth layers are
                ' added from the largest depth down, so for depths 100, 500 and 1000 the rows come
                ' out as 1000, 500, 100, which puts both kinds in order of rising altitude.
                listlayers.Sort()
                For k = 0 To listlayers.Count - 1
                    If layerstype = "ALTITUDE" Then tracking_output.Rows.Add({listlayers.Item(k), Nothing})
                    If layerstype = "DEPTH" Then tracking_output.Rows.Add({Nothing, listlayers.Item(listlayers.Count - 1 - k)})
                Next
            End If

            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' An empty cut table is valid and returns "". The duplicate test counts rows whose first
    ''' column, named TableName + "_1", equals this row's particle text.
    ''' </summary>
    Private Function check_cut(ByRef x As DataTable) As String
        Try
            Dim error_message As String = ""

            If x.Rows.Count > 0 Then
                'iterate through each value of datatable and check (particle,energy)
                Dim empty As Boolean = False
                Dim invalid_column1 As Boolean = False
                Dim invalid_column2 As Boolean = False
                Dim duplicates As Boolean = False
                Dim i As Integer
                For i = 0 To x.Rows.Count - 1
                    If x.Rows.Item(i).Item(0) = "" And x.Rows.Item(i).Item(1) = "" Then
                        empty = True
                    Else
                        'check column 1
                        If x.Rows.Item(i).Item(0).ToString.IndexOf(" ") >= 0 Then
                            invalid_column1 = True
                        Else
                            If x.Compute("Count(" + x.TableName + "_1)", x.TableName + "_1 ='" & x.Rows.Item(i).Item(0) & "'") > 1 Then
                                duplicates = True
                            End If
                        End If
                        'check column 2 
                        If Not valid_number(x.Rows.Item(i).Item(1), Nothing, False, Nothing, False) Then
                            invalid_column2 = True
                        End If
                    End If
                Next

                If empty Then error_message += "Empty lines" + vbCrLf
                If invalid_column1 Then error_message += "Column 1 values" + vbCrLf
                If invalid_column2 Then error_message += "Column 2 values" + vbCrLf
                If duplicates Then error_message += "Duplicate values in column 1" + vbCrLf
            End If

            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Each bin width must be strictly positive. The energy and time widths are checked only when
    ''' the matching log flag is off, and the north and east distances only when track_spatial is
    ''' on.
    ''' </summary>
    Private Function check_results_settings() As String
        Try
            Dim error_message As String = ""

            'check zenith and azimuth angles
            If Not log_energyATtracking Then
                If Not valid_number(energyATtracking, 0, False, Nothing, False) Then error_message += "Energy @ tracking layers" + vbCrLf
            End If
            If Not valid_number(zenithATtracking, 0, False, Nothing, False) Then error_message += "Zenith angle @ tracking layers" + vbCrLf
            If Not valid_number(azimuthATtracking, 0, False, Nothing, False) Then error_message += "Azimuth angle @ tracking layers" + vbCrLf
            If Not log_timeATtracking Then
                If Not valid_number(timeATtracking, 0, False, Nothing, False) Then error_message += "Time @ tracking layers" + vbCrLf
            End If
            If track_spatial Then
                If Not valid_number(latitudeATtracking, 0, False, Nothing, False) Then error_message += "North distance @ tracking layers" + vbCrLf
            End If
            If track_spatial Then
                If Not valid_number(longitudeATtracking, 0, False, Nothing, False) Then error_message += "East distance @ tracking layers" + vbCrLf
            End If
            If Not log_energyATproduction Then
                If Not valid_number(energyATproduction, 0, False, Nothing, False) Then error_message += "Energy @ production" + vbCrLf
            End If

            Return error_message
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns the sum over all spectra of the energy-integrated flux multiplied by the spectrum's
    ''' angular factor. divide_atmosphere uses this sum as the normalization written into
    ''' altitude_map.
    ''' </summary>
    Private Function calculate_flux() As Double
        Try
            Dim flux As Double = 0
            'to compute the flux, do the integral from emin to emax with the trapezoids method (integral * pi == flux * solid angle)
            Dim c As Integer
            For c = 0 To spectrum.Count - 1
                Dim integral As Double = 0
                Dim solidanglediff As Double
                ' A single-row spectrum has no energy interval, so its flux value is used directly
                ' as the integral.
                If spectrum(c).Rows.Count = 1 Then
                    integral = toNumber(spectrum(c).Rows(0).Item(1))
                End If
                If spectrum(c).Rows.Count > 1 Then
                    For i = 0 To spectrum(c).Rows.Count - 2
                        ' One trapezoid per pair of adjacent rows. Rows (1, 10) and (3, 6) give
                        ' (10 + 6) × (3 − 1) / 2 = 16.
                        Dim base As Double? = toNumber(spectrum(c).Rows(i + 1).Item(1)) + toNumber(spectrum(c).Rows(i).Item(1))
                        Dim height As Double? = toNumber(spectrum(c).Rows(i + 1).Item(0)) - toNumber(spectrum(c).Rows(i).Item(0))
                        Dim traprule As Double? = (base * height) / 2
                        integral += traprule
                    Next
                End If

                'consider the effect of the solid angle in the flux
                Dim azi_dif As Double? = toNumber(maxazimuth(c)) - toNumber(minazimuth(c))
                ' Half the difference of the squared sines of the two zenith limits, in radians. A
                ' zenith range of 0 to 90 gives 0.5 − 0 = 0.5.
                Dim zen_dif As Double = ((Math.Pow(Math.Sin(toNumber(maxzenith(c) * Math.PI / 180)), 2) / 2) - (Math.Pow(Math.Sin(toNumber(minzenith(c) * Math.PI / 180)), 2) / 2))
                ' Multiplies the azimuth span, converted to radians, by zen_dif. The full range of
                ' 0–360 azimuth and 0–90 zenith gives 360 × 0.5 × π / 180 = π, which matches the π
                ' in the comment above.
                solidanglediff = (azi_dif * zen_dif * Math.PI) / 180
                flux += integral * solidanglediff
            Next
            Return flux
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Any exception yields a normalization of 0 after the message box.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Turns commas into dots and parses with the invariant culture, so "2,5" and "2.5" both give
    ''' 2.5. A text with a thousands comma such as "1,000" therefore parses as 1. On failure the
    ''' user sees a message and the result is a null Double?.
    ''' </summary>
    Private Function toNumber(ByVal x As String) As Double?
        Try
            Return Convert.ToDouble(x.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rejects blank and non-numeric text, then applies each bound that is not Nothing. minequal
    ''' and maxequal make the bound inclusive. With min 0, "0" fails when minequal is False and
    ''' passes when it is True. With max 90 and maxequal True, "90" passes.
    ''' </summary>
    Private Function valid_number(ByVal value As String, ByVal min As Double?, ByVal minequal As Boolean, ByVal max As Double?, ByVal maxequal As Boolean) As Boolean
        Try
            If value = "" Then Return False
            If IsNumeric(value) Then
                If min IsNot Nothing Then
                    If minequal Then
                        If toNumber(value) < min Then Return False
                    Else
                        If toNumber(value) <= min Then Return False
                    End If
                End If
                If max IsNot Nothing Then
                    If maxequal Then
                        If toNumber(value) > max Then Return False
                    Else
                        If toNumber(value) >= max Then Return False
                    End If
                End If
            Else
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Accepts a molecule formula made of element symbols and atom counts. On success it records
    ''' the elements and the molecule's element rows in the output tables that
    ''' check_planet_composition and generate_db read.
    ''' </summary>
    Private Function valid_molecule(ByVal value As String) As Boolean
        Try
            'check if the molecule already exists in the list of molecules
            If molecules_output.Compute("Count(name)", "name='" + value + "'") > 0 Then Return True
            If value = "" Then Return False
            'check correct name structure
            'first check no invalid substring
            Dim caracteres() As Char = value.ToCharArray
            Dim i As Integer
            For i = 0 To caracteres.Length - 1
                ' Only ASCII letters and the ten characters ChrW(8320) to ChrW(8329) may appear.
                If ("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ" + ChrW(8320) + ChrW(8321) + ChrW(8322) + ChrW(8323) + ChrW(8324) + ChrW(8325) + ChrW(8326) + ChrW(8327) + ChrW(8328) + ChrW(8329)).IndexOf(caracteres(i).ToString) < 0 Then Return False
                ' The formula must begin with an uppercase letter, so "h2O" is rejected.
                If i = 0 And ("ABCDEFGHIJKLMNOPQRSTUVWXYZ").IndexOf(caracteres(i).ToString) < 0 Then Return False
                If i > 0 Then
                    ' A lowercase letter must follow an uppercase one directly, so each symbol has
                    ' at most one lowercase letter. For example "Hee" is rejected.
                    If ("abcdefghijklmnopqrstuvwxyz").IndexOf(caracteres(i).ToString) >= 0 And ("ABCDEFGHIJKLMNOPQRSTUVWXYZ").IndexOf(caracteres(i - 1).ToString) < 0 Then Return False
                    ' ChrW(8320) may not follow a letter directly, so an atom count cannot begin
                    ' with it.
                    If caracteres(i).ToString = ChrW(8320) And ("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ").IndexOf(caracteres(i - 1).ToString) >= 0 Then Return False
                End If
            Next
            'then check if the atomslist every element is in the element list
            Dim chars1() As Char = ("ABCDEFGHIJKLMNOPQRSTUVWXYZ").ToCharArray
            Dim chars2() As Char = ("abcdefghijklmnopqrstuvwxyz").ToCharArray
            Dim value2 = value
            ' Replaces ChrW(8320) to ChrW(8329), in order, with Chr(48) to Chr(57), so the count
            ' text can later be read by Convert.ToInt32.
            For i = 48 To 57
                value2 = value2.Replace(ChrW(8320 + (i - 48)), Chr(i))
            Next
            ' Puts ";" before every uppercase letter and splits, so "H2O" becomes ";H2;O" and then
            ' the atom strings "H2" and "O".
            For Each c As Char In chars1
                value2 = value2.Replace(c.ToString, ";" + c.ToString)
            Next
            Dim atomslist As String() = value2.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Dim elements As New ArrayList
            Dim atoms As New ArrayList
            For Each atomo As String In atomslist
                Dim atomo2 = atomo
                ' Marks the end of the symbol with ";". When the atom has a lowercase letter, the
                ' mark goes after it, so "Ca2" becomes "Ca;2". Otherwise it goes after the
                ' uppercase letter, so "H2" becomes "H;2" and "O" becomes "O;", whose empty count
                ' is then read as 1.
                For Each c As Char In chars2
                    atomo2 = atomo2.Replace(c.ToString, c.ToString + ";")
                Next
                If atomo2 = atomo Then
                    For Each c As Char In chars1
                        atomo2 = atomo2.Replace(c.ToString, c.ToString + ";")
                    Next
                End If
                Dim parts As String() = atomo2.Split(";".ToCharArray)
                If Not materials.elements_list.ContainsKey(parts(0)) Then Return False
                If parts(1) = "" Then parts(1) = "1"
                elements.Add(parts(0))
                atoms.Add(parts(1))
            Next
            'check no repeated elements
            For i = 0 To elements.Count - 1
                For r = 0 To elements.Count - 1
                    If Not i = r And elements(i) = elements(r) Then Return False
                Next
            Next
            'if everything passed, add elements and molecule to table
            For i = 0 To elements.Count - 1
                If elements_output.Compute("Count(name)", "name='" & elements(i) & "'") = 0 Then
                    elements_output.Rows.Add({elements(i)})
                End If
                molecules_output.Rows.Add({value, elements(i), Convert.ToInt32(atoms(i))})
            Next
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Accepts either a single token with no space, for example "proton", or the three-token form
    ''' "ion Z A".
    ''' </summary>
    Private Function valid_particle(ByVal value As String) As Boolean
        Try
            If value = "" Then Return False
            Dim data As String() = value.Split(" ".ToCharArray)
            If Not data.Length = 1 And Not data.Length = 3 Then Return False
            If data.Length = 3 Then
                ' In the ion form, both numbers must be whole values of at least 1 with no decimal
                ' point or comma. "ion 2 4" passes and "ion 2.0 4" fails.
                If Not data(0) = "ion" Or _
                    Not valid_number(data(1), 1, True, Nothing, False) Or _
                    Not valid_number(data(2), 1, True, Nothing, False) Or _
                    data(1).IndexOf(".") >= 0 Or data(2).IndexOf(".") >= 0 Or _
                    data(1).IndexOf(",") >= 0 Or data(2).IndexOf(",") >= 0 _
                Then Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Steps upward through the atmosphere one altitude unit at a time. It integrates pressure,
    ''' interpolates temperature and tracks the section composition, and it closes a division
    ''' whenever the density has changed enough or a section ends. Along the way it fills the
    ''' tracking layers and altitude_map_query, and it relies on check having validated every table
    ''' first.
    ''' </summary>
    Private Function divide_atmosphere() As String
        Try
            Dim calculated As String = ""
            'altitude step of each iteration
            Dim altitude_step As Double = 1
            Dim i As Integer = 0 'row of the temperature table
            Dim j As Integer = 0 'section of the composition
            Dim current_temperature As Double 'temperature at the current altitude
            Dim tempgradient As Double 'temperature gradient of the current temperature row
            Dim molar_mass As Double 'mean molar mass
            Dim current_altitude As Double
            Dim current_pressure As Double
            Dim current_g As Double
            Dim current_density As Double
            Dim current_depth As Double
            Dim layer_start As Double 'altitude where the current division starts
            Dim reference_density As Double 'density the change of density is measured from
            Dim layer_mass As Double 'integral of the density through the current division
            Dim previous_density As Double
            Dim previous_depth As Double
            Dim max_depth As Double
            Dim min_depth As Double
            Dim top_altitude As Double
            Dim map_altitude As Double 'next altitude stored in altitude_map
            Dim flux As Double 'flux to be stored at each altitude

            ' Starts from temperature row 0 plus 273.15. The gradient is the change per unit
            ' altitude between rows 0 and 1. Rows (0, 15) and (11000, −56.5) give −71.5 / 11000 =
            ' −0.0065.
            current_temperature = toNumber(temperature.Rows.Item(i).Item(1)) + 273.15
            tempgradient = (toNumber(temperature.Rows.Item(i + 1).Item(1)) - toNumber(temperature.Rows.Item(i).Item(1))) / (toNumber(temperature.Rows.Item(i + 1).Item(0)) - toNumber(temperature.Rows.Item(i).Item(0)))
            'calculate the mean molar mass
            molar_mass = 0
            ' Mean molar mass of section 1, summing molar mass × volume abundance / 100. With 78
            ' at 28 and 22 at 32, this gives 21.84 + 7.04 = 28.88.
            For Each mix As DataRow In mixtures_output.Select("name='" + (j + 1).ToString + "'")
                molar_mass += (mix(2) * mix(3)) / 100
            Next
            'start at the surface
            current_altitude = 0
            ' The surface pressure input is multiplied by 100 before use.
            current_pressure = 100 * toNumber(pressure)
            Dim sg As Double? = toNumber(g)
            ' Gravity falls off as (R / (R + h))², with the radius multiplied by 1000 to match the
            ' altitude unit. At the surface the factor is 1, so current_g equals the g input.
            Dim rsq As Double = Math.Pow((1000 * toNumber(radius)) / (1000 * toNumber(radius) + current_altitude), 2)
            current_g = sg * rsq
            current_density = (current_pressure * molar_mass) / (8314 * current_temperature)
            ' Depth is 0.1 × pressure / g. At the surface this is the largest depth, kept in
            ' max_depth for the report at the end.
            current_depth = 0.1 * current_pressure / current_g
            layer_start = current_altitude
            reference_density = current_density
            layer_mass = 0
            previous_density = 0
            previous_depth = 0
            max_depth = current_depth
            min_depth = current_depth

            'iterate up to the top of the atmosphere
            top_altitude = toNumber(temperature.Rows(temperature.Rows.Count - 1).Item(0))
            altitude_map_query = ""
            ' map_altitude is the next altitude at which an altitude_map row is written. It starts
            ' at 0 and rises by 1000 after each write.
            map_altitude = 0
            ' The flux does not depend on altitude, so it is computed once and reused for every
            ' altitude_map row.
            flux = calculate_flux()
            ' The loop stops before reaching top_altitude. The remaining part of 0 to
            ' altitude_step metres is done after the loop, so the last division ends exactly at
            ' the top.
            While current_altitude + altitude_step < top_altitude
                current_altitude = current_altitude + altitude_step
                ' Hydrostatic step: the pressure drops by density × g × step, using the density
                ' and g of the level below before they are updated.
                current_pressure = current_pressure - ((current_density * current_g) * altitude_step)
                sg = toNumber(g)
                rsq = Math.Pow((1000 * toNumber(radius)) / (1000 * toNumber(radius) + current_altitude), 2)
                current_g = sg * rsq
                ' Both bounds are re-read every step because i and j can change further down in
                ' the loop.
                Dim next_altitude As Double = toNumber(temperature.Rows(i + 1).Item(0))
                Dim section_end As Double = toNumber(sectionend.Item(j))

                'only advance temperature's increment if not at the end of an interface
                If current_altitude < next_altitude Then
                    current_temperature = current_temperature + (tempgradient * altitude_step)
                End If

                ' On reaching or passing a row, i advances until row i+1 lies above the current
                ' altitude. Because the loop keeps current_altitude below the top, which is the
                ' last row, i+1 stays inside the table.
                If current_altitude >= next_altitude Then
                    While current_altitude >= next_altitude
                        i = i + 1
                        next_altitude = toNumber(temperature.Rows(i + 1).Item(0))
                    End While

                    ' Restarts the temperature from row i's value plus the gradient times the
                    ' distance above row i, so increments from earlier rows do not carry over.
                    current_temperature = toNumber(temperature.Rows(i).Item(1)) + 273.15
                    tempgradient = (toNumber(temperature.Rows(i + 1).Item(1)) - toNumber(temperature.Rows(i).Item(1))) / (toNumber(temperature.Rows(i + 1).Item(0)) - toNumber(temperature.Rows(i).Item(0)))
                    'add the increment of temperature from row i up to the current altitude
                    current_temperature = current_temperature + tempgradient * (current_altitude - toNumber(temperature.Rows(i).Item(0)))
                End If

                previous_density = current_density
                current_density = (current_pressure * molar_mass) / (8314 * current_temperature)
                ' Adds the trapezoid of the two densities over this step to the mass of the
                ' division now open.
                layer_mass += ((previous_density + current_density) * altitude_step) / 2
                ' Closes a division once the density has moved by at least the density-change
                ' percentage away from reference_density, or once a section has ended. With the
                ' input "10" and a reference of 1.2, this happens when the density reaches 1.08.
                If Math.Abs(reference_density - current_density) / reference_density >= toNumber(density) / 100 OrElse current_altitude >= section_end Then
                    'do this when change of density >= user_value% or when the atm_region is changed.
                    division_output.Rows.Add({(current_altitude + layer_start) / 2, current_altitude - layer_start, j + 1, layer_mass / (current_altitude - layer_start)})
                    'start the next division
                    layer_start = current_altitude
                    layer_mass = 0
                    ' The reference is reset only for a density-triggered close. After a close at
                    ' a section end, the next division keeps measuring from the old reference.
                    If Math.Abs(reference_density - current_density) / reference_density >= toNumber(density) / 100 Then
                        reference_density = current_density
                    End If
                End If

                'restart calculation for the next region
                If current_altitude >= section_end Then
                    While current_altitude >= section_end
                        j = j + 1
                        section_end = toNumber(sectionend.Item(j))
                    End While
                    molar_mass = 0
                    For Each mix As DataRow In mixtures_output.Select("name='" + (j + 1).ToString + "'")
                        molar_mass += (mix(2) * mix(3)) / 100
                    Next
                End If

                'calculate the depth and fill the tracking layers
                previous_depth = current_depth
                current_depth = 0.1 * current_pressure / current_g

                If layerstype = "ALTITUDE" Then
                    ' Altitude layers in [current − step, current) get the mean of the two depths
                    ' and the current density. A layer at 2500 is filled on the step from 2500 to
                    ' 2501.
                    For Each layer_row As DataRow In tracking_output.Select("altitude>=" + CStr(current_altitude - altitude_step) + " and altitude<" + CStr(current_altitude))
                        layer_row(1) = (previous_depth + current_depth) / 2
                        layer_row(2) = current_density
                    Next
                End If

                If layerstype = "DEPTH" Then
                    ' Depth layers whose depth lies between this step's two depths get the step's
                    ' midpoint altitude. The step from 2500 to 2501 gives 2500.5.
                    For Each layer_row As DataRow In tracking_output.Select("depth>=" + CStr(current_depth) + " and depth<" + CStr(previous_depth))
                        layer_row(0) = ((2 * current_altitude) - altitude_step) / 2
                        layer_row(2) = current_density
                    Next
                End If

                'here comes the quick fix for mc_source module
                If map_altitude >= (current_altitude - altitude_step) And map_altitude < current_altitude Then
                    ' altitude is the primary key of altitude_map, so with INSERT OR IGNORE the
                    ' first row written for an altitude is the one kept.
                    altitude_map_query += "INSERT OR IGNORE INTO `altitude_map` (`altitude`,`depth`,`density`,`normalization`) VALUES (" + CStr(map_altitude) + "," + CStr((previous_depth + current_depth) / 2) + "," + CStr(current_density) + ","
                    If geometry = "FLAT" Then
                        altitude_map_query += CStr(flux) + ");"
                    Else
                        altitude_map_query += CStr(flux * ((1000 * toNumber(radius)) + toNumber(altitude)) ^ 2 / ((1000 * toNumber(radius)) + map_altitude) ^ 2) + ");"
                    End If
                    map_altitude += 1000
                End If
            End While

            'calculate the last layer up to the top of the atmosphere
            current_pressure = current_pressure - ((current_density * current_g) * (top_altitude - current_altitude))
            sg = toNumber(g)
            rsq = Math.Pow((1000 * toNumber(radius)) / (1000 * toNumber(radius) + top_altitude), 2)
            current_g = sg * rsq
            ' No row boundary can be crossed here because the top is the last row, so the current
            ' gradient is simply extended.
            current_temperature = current_temperature + (tempgradient * (top_altitude - current_altitude))
            previous_density = current_density
            current_density = (current_pressure * molar_mass) / (8314 * current_temperature)
            layer_mass += ((previous_density + current_density) * (top_altitude - current_altitude)) / 2
            current_depth = 0.1 * current_pressure / current_g
            min_depth = current_depth
            'update last 
            If layerstype = "ALTITUDE" And tracking_output.Select("altitude=" + CStr(top_altitude)).Count > 0 Then
                tracking_output.Select("altitude=" + CStr(top_altitude))(0)(1) = current_depth
                tracking_output.Select("altitude=" + CStr(top_altitude))(0)(2) = current_density
            End If
            'more quick fix for mc_source
            altitude_map_query += "INSERT OR IGNORE INTO `altitude_map` (`altitude`,`depth`,`density`,`normalization`) VALUES (" + CStr(top_altitude) + "," + CStr(current_depth) + "," + CStr(current_density) + ","
            If geometry = "FLAT" Then
                altitude_map_query += CStr(flux) + ");"
            Else
                altitude_map_query += CStr(flux * ((1000 * toNumber(radius)) + toNumber(altitude)) ^ 2 / ((1000 * toNumber(radius)) + top_altitude) ^ 2) + ");"
            End If
            ' Closes the last division at the top, with whatever mass has gathered since the
            ' previous close.
            division_output.Rows.Add({(top_altitude + layer_start) / 2, top_altitude - layer_start, j + 1, layer_mass / (top_altitude - layer_start)})

            ' A layer the steps never reached still has a null depth (altitude layers) or a null
            ' altitude (depth layers outside the atmosphere's depths), and returning this text
            ' makes check report it. max_depth is the surface depth and min_depth is the top depth.
            If tracking_output.Select("depth is NULL or altitude is NULL").Count > 0 Then
                calculated += "Atmospheric Depth: Min Value = " + CStr(min_depth) + "g/cm2 and Max Value = " + CStr(max_depth) + "g/cm2"
            End If

            ' Adds every tracking layer to altitude_map, so the result views, which join on
            ' altitude, find a depth, density and normalization for each layer. An altitude that
            ' is already present keeps its earlier row.
            For k = 0 To tracking_output.Rows.Count - 1
                altitude_map_query &= "INSERT OR IGNORE INTO `altitude_map` (`altitude`,`depth`,`density`,`normalization`) VALUES (" & tracking_output.Rows(k).Item(0) & "," & tracking_output.Rows(k).Item(1) & "," & tracking_output.Rows(k).Item(2) & ","
                If geometry = "FLAT" Then
                    altitude_map_query += CStr(flux) + ");"
                Else
                    ' Uses the same inverse-square scaling as above, based on this layer's
                    ' altitude.
                    altitude_map_query += CStr(flux * ((1000 * toNumber(radius)) + toNumber(altitude)) ^ 2 / CDbl((1000 * toNumber(radius)) + tracking_output.Rows(k).Item(0)) ^ 2) + ");"
                End If
            Next

            Return calculated
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Writes the settings text and the results database for run idfolder under .\results\idfolder\. This
    ''' needs the derived tables and altitude_map_query from a check that returned no errors. The
    ''' folder must already exist, and the CREATE statements fail if the tables are already there,
    ''' which ends in the message box.
    ''' </summary>
    Sub generate_db(ByVal idfolder As String)
        ' Declared outside the Try so that the Catch can close the connection after a failure.
        Dim myconn As SQLite.SQLiteConnection = Nothing
        Try
            Dim generated As String = ""
            'primary scenario settings
            generated += id + vbCrLf
            generated += radius + " " + pressure + " " + g + " " + northB + " " + eastB + " " + verticalB + " " + surface + vbCrLf
            generated += composition.Count.ToString + vbCrLf
            For i = 0 To composition.Count - 1
                ' Each section line holds start, end and then (molecule, abundance) pairs.
                generated += sectionstart.Item(i) + " " + sectionend.Item(i) + " "
                For j = 0 To composition(i).Rows.Count - 1
                    'here comes a second quick fix for the mc_source
                    Dim molecule As String = composition(i).Rows(j).Item(0)
                    ' Writes the molecule with ASCII digits by the same character mapping that
                    ' valid_molecule applies before parsing.
                    For p = 48 To 57
                        molecule = molecule.Replace(ChrW(8320 + (p - 48)), Chr(p))
                    Next
                    generated &= molecule + " " & composition(i).Rows(j).Item(1) & " "
                Next
                ' Drops the trailing space left by the pair loop before ending the line.
                generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            Next
            For t = 0 To temperature.Rows.Count - 1
                generated &= temperature.Rows(t).Item(0) & " " & temperature.Rows(t).Item(1) & " "
            Next
            generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            'stuff from page 2 
            generated += spectrum.Count.ToString + vbCrLf
            ' Each spectrum line starts with the integral and angular factor, computed exactly as
            ' in calculate_flux, followed by the particle, the four angles and the (energy, flux)
            ' pairs.
            For i = 0 To spectrum.Count - 1
                'trapezoid integration method 
                Dim integral As Double = 0
                Dim solidanglediff As Double
                If spectrum(i).Rows.Count = 1 Then
                    integral = toNumber(spectrum(i).Rows(0).Item(1))
                End If
                If spectrum(i).Rows.Count > 1 Then
                    For j = 0 To spectrum(i).Rows.Count - 2
                        Dim base As Double? = toNumber(spectrum(i).Rows(j + 1).Item(1)) + toNumber(spectrum(i).Rows(j).Item(1))
                        Dim height As Double? = toNumber(spectrum(i).Rows(j + 1).Item(0)) - toNumber(spectrum(i).Rows(j).Item(0))
                        Dim traprule As Double? = (base * height) / 2
                        integral += traprule
                    Next
                End If

                'consider the effect of the solid angle in the flux
                Dim azi_dif As Double? = toNumber(maxazimuth.Item(i)) - toNumber(minazimuth.Item(i))
                Dim zen_dif As Double = ((Math.Pow(Math.Sin(toNumber(maxzenith.Item(i) * Math.PI / 180)), 2) / 2) - (Math.Pow(Math.Sin(toNumber(minzenith.Item(i) * Math.PI / 180)), 2) / 2))
                solidanglediff = (azi_dif * zen_dif * Math.PI) / 180

                generated += CStr(integral) + " " + CStr(solidanglediff) + " " + particle.Item(i) + " " + minzenith.Item(i) + " " + maxzenith.Item(i) + " " + minazimuth.Item(i) + " " + maxazimuth.Item(i) + " "
                For k = 0 To spectrum(i).Rows.Count - 1
                    generated &= spectrum(i).Rows(k).Item(0) & " " & spectrum(i).Rows(k).Item(1) & " "
                Next
                generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            Next
            'stuff from page 3
            generated += width + " " + geometry + " " + density + " " + physics + " " + range + " " + altitude + vbCrLf
            ' One line of (altitude, depth, density) triples, ordered by rising altitude as
            ' check_tracking_layers added them.
            For k = 0 To tracking_output.Rows.Count - 1
                generated &= tracking_output.Rows(k).Item(0) & " " & tracking_output.Rows(k).Item(1) & " " & tracking_output.Rows(k).Item(2) & " "
            Next
            generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            ' An empty cut table still writes a line break, so every later line keeps its position
            ' in the text.
            If production_cut.Rows.Count > 0 Then
                For k = 0 To production_cut.Rows.Count - 1
                    generated &= production_cut.Rows(k).Item(0) & " " & production_cut.Rows(k).Item(1) & " "
                Next
                generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            Else
                generated += vbCrLf
            End If
            If simulation_cut.Rows.Count > 0 Then
                For k = 0 To simulation_cut.Rows.Count - 1
                    generated &= simulation_cut.Rows(k).Item(0) & " " & simulation_cut.Rows(k).Item(1) & " "
                Next
                generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            Else
                generated += vbCrLf
            End If
            If tracking_cut.Rows.Count > 0 Then
                For k = 0 To tracking_cut.Rows.Count - 1
                    generated &= tracking_cut.Rows(k).Item(0) & " " & tracking_cut.Rows(k).Item(1) & " "
                Next
                generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            Else
                generated += vbCrLf
            End If
            ' Each bin setting is written as a flag followed by a value: "1 0" for log, or "0
            ' width" otherwise.
            If log_energyATtracking Then generated += "1 0 "
            If Not log_energyATtracking Then generated += "0 " + energyATtracking + " "
            generated += zenithATtracking + " "
            generated += azimuthATtracking + " "
            If log_timeATtracking Then generated += "1 0 "
            If Not log_timeATtracking Then generated += "0 " + timeATtracking + " "
            If log_energyATproduction Then generated += "1 0 "
            If Not log_energyATproduction Then generated += "0 " + energyATproduction + " "
            ' The spatial flag is followed by the east distance and then the north distance. When
            ' spatial tracking is off, "0 0 0" is written.
            If track_spatial Then generated += "1 " + longitudeATtracking + " " + latitudeATtracking + " "
            If Not track_spatial Then generated += "0 0 0 "
            If register_dosimetry Then generated += "1" + vbCrLf
            If Not register_dosimetry Then generated += "0" + vbCrLf
            For j = 0 To elements_output.Rows.Count - 1
                generated &= elements_output.Rows(j).Item(0) & " "
            Next
            generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            For j = 0 To molecules_output.Rows.Count - 1
                Dim molecule As String = molecules_output.Rows(j).Item(0)
                For p = 48 To 57
                    molecule = molecule.Replace(ChrW(8320 + (p - 48)), Chr(p))
                Next
                generated &= molecule + " " & molecules_output.Rows(j).Item(1) & " " & molecules_output.Rows(j).Item(2) & " "
            Next
            generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            For j = 0 To mixtures_output.Rows.Count - 1
                Dim molecule As String = mixtures_output.Rows(j).Item(1)
                For p = 48 To 57
                    molecule = molecule.Replace(ChrW(8320 + (p - 48)), Chr(p))
                Next
                generated &= mixtures_output.Rows(j).Item(0) & " " & molecule & " " & mixtures_output.Rows(j).Item(2) & " " & mixtures_output.Rows(j).Item(3) & " " & mixtures_output.Rows(j).Item(4) & " "
            Next
            generated = generated.Substring(0, generated.Length - 1) + vbCrLf
            For j = 0 To division_output.Rows.Count - 1
                generated &= division_output.Rows(j).Item(0) & " " & division_output.Rows(j).Item(1) & " " & division_output.Rows(j).Item(2) & " " & division_output.Rows(j).Item(3) & " "
            Next
            generated = generated.Substring(0, generated.Length - 1) + vbCrLf

            'actual db part
            myconn = New SQLite.SQLiteConnection("URI=file:.\results\" + idfolder + "\" + idfolder + ".db")
            myconn.Open()

            Dim mycomm As New SQLite.SQLiteCommand(myconn)

            ' Result tables keyed by altitude plus the bin coordinates. altitude_map's altitude
            ' key is what the views below join on.
            mycomm.CommandText = "CREATE TABLE `settings` (`arguments` TEXT);" + _
                "CREATE TABLE `events` (`number` INTEGER);" + _
                "CREATE TABLE `altitude_map` (`altitude` REAL,`depth` REAL,`density` REAL,`normalization` REAL, PRIMARY KEY (`altitude`));" + _
                "CREATE TABLE `production_energy` (`altitude` REAL,`particle` TEXT,`energy_bin` REAL,`counts` INTEGER, PRIMARY KEY (`particle`,`altitude`,`energy_bin`));" + _
                "CREATE TABLE `layers_energy` (`altitude` REAL,`particle` TEXT,`energy_bin` REAL,`counts` INTEGER, PRIMARY KEY (`altitude`,`particle`,`energy_bin`));" + _
                "CREATE TABLE `layers_time` (`altitude` REAL,`particle` TEXT,`time_bin` REAL,`counts` INTEGER,`total_energy` REAL, PRIMARY KEY (`altitude`,`particle`,`time_bin`));" + _
                "CREATE TABLE `layers_direction` (`altitude` REAL,`particle` TEXT,`zenith` REAL,`azimuth` REAL,`counts` INTEGER,`total_energy` REAL, PRIMARY KEY (`altitude`,`particle`,`zenith`,`azimuth`));" + _
                "CREATE TABLE `layers_position` (`altitude` REAL,`particle` TEXT,`longitude` REAL,`latitude` REAL,`counts` INTEGER,`total_energy` REAL, PRIMARY KEY (`altitude`,`particle`,`longitude`,`latitude`));" + _
                "CREATE TABLE `layers_energy_deposit` (`altitude` REAL,`particle` TEXT,`ionizing` REAL,`non_ionizing` REAL,`counts` INTEGER, PRIMARY KEY (`altitude`,`particle`));"
            mycomm.ExecuteNonQuery()

            ' Each view divides normalization × counts by the total number of events, which the
            ' production view also multiplies by 1000. The avg_energy columns are total_energy /
            ' counts.
            mycomm.CommandText = "CREATE VIEW `view_production_energy` AS SELECT `production_energy`.`altitude`,`production_energy`.`particle`,`production_energy`.`energy_bin`, (`altitude_map`.`normalization` * `production_energy`.`counts`/ (SELECT 1000*SUM(`number`) FROM `events`)) AS `flux`,`production_energy`.`counts` FROM `production_energy` LEFT JOIN `altitude_map` ON `production_energy`.`altitude`=`altitude_map`.`altitude` ORDER BY `production_energy`.`altitude` ASC,`production_energy`.`particle` ASC,`production_energy`.`energy_bin` ASC;" + _
                "CREATE VIEW `view_layers_energy` AS SELECT `layers_energy`.`altitude`,`altitude_map`.`depth`,`altitude_map`.`density`,`layers_energy`.`particle`,`layers_energy`.`energy_bin`, (`altitude_map`.`normalization` * `layers_energy`.`counts`/ (SELECT SUM(`number`) FROM `events`)) AS `flux`,`layers_energy`.`counts` FROM `layers_energy` LEFT JOIN `altitude_map` ON `layers_energy`.`altitude`=`altitude_map`.`altitude` ORDER BY `layers_energy`.`altitude` ASC,`layers_energy`.`particle` ASC,`layers_energy`.`energy_bin` ASC;" + _
                "CREATE VIEW `view_layers_time` AS SELECT `layers_time`.`altitude`,`altitude_map`.`depth`,`altitude_map`.`density`,`layers_time`.`particle`,`layers_time`.`time_bin`, (`altitude_map`.`normalization` * `layers_time`.`counts`/ (SELECT SUM(`number`) FROM `events`)) AS `flux`,(`layers_time`.`total_energy`/`layers_time`.`counts`) AS avg_energy,`layers_time`.`counts`  FROM `layers_time` LEFT JOIN `altitude_map` ON `layers_time`.`altitude`=`altitude_map`.`altitude` ORDER BY `layers_time`.`altitude` ASC,`layers_time`.`particle` ASC,`layers_time`.`time_bin` ASC;" + _
                "CREATE VIEW `view_layers_direction` AS SELECT `layers_direction`.`altitude`,`altitude_map`.`depth`,`altitude_map`.`density`,`layers_direction`.`particle`,`layers_direction`.`zenith`,`layers_direction`.`azimuth`, (`altitude_map`.`normalization` * `layers_direction`.`counts`/ (SELECT SUM(`number`) FROM `events`)) AS `flux`,(`layers_direction`.`total_energy`/`layers_direction`.`counts`) AS avg_energy,`layers_direction`.`counts`  FROM `layers_direction` LEFT JOIN `altitude_map` ON `layers_direction`.`altitude`=`altitude_map`.`altitude` ORDER BY `layers_direction`.`altitude` ASC,`layers_direction`.`particle` ASC,`layers_direction`.`zenith` ASC,`layers_direction`.`azimuth` ASC;" + _
                "CREATE VIEW `view_layers_position` AS SELECT `layers_position`.`altitude`,`altitude_map`.`depth`,`altitude_map`.`density`,`layers_position`.`particle`,`layers_position`.`longitude`,`layers_position`.`latitude`, (`altitude_map`.`normalization` * `layers_position`.`counts`/ (SELECT SUM(`number`) FROM `events`)) AS `flux`,(`layers_position`.`total_energy`/`layers_position`.`counts`) AS avg_energy,`layers_position`.`counts`  FROM `layers_position` LEFT JOIN `altitude_map` ON `layers_position`.`altitude`=`altitude_map`.`altitude` ORDER BY `layers_position`.`altitude` ASC,`layers_position`.`particle` ASC,`layers_position`.`longitude` ASC,`layers_position`.`latitude` ASC;" + _
                "CREATE VIEW `view_layers_energy_deposit` AS SELECT `layers_energy_deposit`.`altitude`,`altitude_map`.`depth`,`altitude_map`.`density`,`layers_energy_deposit`.`particle`,(`altitude_map`.`normalization` * `layers_energy_deposit`.`ionizing`/ (SELECT SUM(`number`) FROM `events`)) AS `ionizing`,(`altitude_map`.`normalization` * `layers_energy_deposit`.`non_ionizing`/ (SELECT SUM(`number`) FROM `events`)) AS `non_ionizing`,`layers_energy_deposit`.`counts` FROM `layers_energy_deposit` LEFT JOIN `altitude_map` ON `layers_energy_deposit`.`altitude`=`altitude_map`.`altitude` ORDER BY `layers_energy_deposit`.`altitude` ASC,`layers_energy_deposit`.`particle` ASC;"
            mycomm.ExecuteNonQuery()

            ' The settings text is passed as a parameter, with its commas turned into dots. The
            ' altitude_map INSERT statements are appended to the same command and run with it.
            mycomm.CommandText = "INSERT INTO `settings` (`arguments`) VALUES (@arguments);" + altitude_map_query
            mycomm.Parameters.AddWithValue("@arguments", generated.Replace(",", "."))
            mycomm.ExecuteNonQuery()
            myconn.Close()

            ' Runs only after the main database is closed, since it reopens that file to copy from
            ' it.
            generate_db_dosimetry(idfolder)
        Catch ex As Exception
            If myconn IsNot Nothing Then myconn.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates idfolder_DOSIMETRY.db beside the main database with a copy of its settings text and
    ''' altitude_map.
    ''' </summary>
    Sub generate_db_dosimetry(ByVal idfolder As String)
        ' Copies the settings text and altitude_map from the main database into a new _DOSIMETRY
        ' database, and adds tables and a view for dosimetry results. It must run after
        ' generate_db has written the main database.
        Try
            Dim inputs As String = ""
            'copy the settings and the altitude map from the results database
            Dim altitude_map_inserts As String = ""
            Dim myconn As New SQLite.SQLiteConnection("URI=file:.\results\" + idfolder + "\" + idfolder + ".db")
            myconn.Open()
            Dim mycomm As New SQLite.SQLiteCommand(myconn)
            mycomm.CommandText = "SELECT `arguments` from `settings`;"
            Dim reader As SQLite.SQLiteDataReader = mycomm.ExecuteReader()
            ' Only the first settings row is read. generate_db inserts exactly one.
            reader.Read()
            'copy primary input
            inputs = CType(reader(0), String)
            reader.Close()
            mycomm.CommandText = "SELECT `altitude`,`depth`,`density`,`normalization` from `altitude_map`;"
            reader = mycomm.ExecuteReader()
            While reader.Read()
                ' Rebuilds one INSERT statement per stored altitude_map row so the new database
                ' gets the same map.
                altitude_map_inserts &= "INSERT OR IGNORE INTO `altitude_map` (`altitude`,`depth`,`density`,`normalization`) VALUES (" & reader(0) & "," & reader(1) & "," & reader(2) & "," & reader(3) & ");"
            End While
            reader.Close()
            myconn.Close()

            'save all info related to dosimetry in its own database
            Dim myconn2 As New SQLite.SQLiteConnection("URI=file:.\results\" + idfolder + "\" + idfolder + "_DOSIMETRY.db")
            myconn2.Open()
            Dim mycomm2 As New SQLite.SQLiteCommand(myconn2)

            mycomm2.CommandText = "CREATE TABLE `settings` (`arguments` TEXT);" + _
                                  "CREATE TABLE `events` (`number` INTEGER);" + _
                                  "CREATE TABLE `altitude_map` (`altitude` REAL,`depth` REAL,`density` REAL,`normalization` REAL, PRIMARY KEY (`altitude`));" + _
                                  "CREATE TABLE `spectrum` (`altitude` REAL,`particle` TEXT,`particlePDG` INTEGER,`energy` REAL,`dirX` REAL,`dirY` REAL,`dirZ` REAL);" + _
                                  "CREATE TABLE `iterations` (`setup` TEXT,`mass` REAL,`altitude` REAL,`primaries` INTEGER);" + _
                                  "CREATE TABLE `results` (`setup` TEXT,`altitude` REAL,`particle` TEXT,`non_ionizing_energy` REAL,`ionizing_energy` REAL,`equivelent_ionizing_energy` REAL);"
            mycomm2.ExecuteNonQuery()

            ' The view sums results per setup, altitude and particle, and sums primaries per setup
            ' and altitude. Each energy is scaled by normalization / primaries, and the last two
            ' columns are also divided by mass.
            mycomm2.CommandText = "CREATE VIEW `view_results` AS SELECT `total_results`.`setup`, `total_results`.`altitude`, `altitude_map`.`depth`, `altitude_map`.`density`, `total_results`.`particle`, `altitude_map`.`normalization` * `total_results`.`non_ionizing_energy`/`total_iterations`.`primaries`, `altitude_map`.`normalization` * `total_results`.`ionizing_energy`/ `total_iterations`.`primaries`,`altitude_map`.`normalization` * `total_results`.`ionizing_energy`/(`total_iterations`.`mass` * `total_iterations`.`primaries`), `altitude_map`.`normalization` * `total_results`.`equivelent_ionizing_energy`/(`total_iterations`.`mass` * `total_iterations`.`primaries`) FROM (SELECT `setup`, `altitude`, `particle`, SUM(`non_ionizing_energy`) AS `non_ionizing_energy`, SUM(`ionizing_energy`) AS `ionizing_energy`, SUM(`equivelent_ionizing_energy`) AS `equivelent_ionizing_energy` FROM `results` GROUP BY  `setup`, `altitude`, `particle`) AS `total_results` LEFT JOIN `altitude_map` ON `total_results`.`altitude`=`altitude_map`.`altitude` LEFT JOIN (SELECT `setup`, `mass`, `altitude`, SUM(`primaries`) AS `primaries` FROM `iterations` GROUP BY `setup`,`altitude`) AS `total_iterations` ON `total_results`.`setup`=`total_iterations`.`setup` AND `total_results`.`altitude`=`total_iterations`.`altitude` ORDER BY `total_results`.`setup` ASC, `total_results`.`altitude` ASC, `total_results`.`particle` ASC;"
            mycomm2.ExecuteNonQuery()

            mycomm2.CommandText = "INSERT INTO `settings` (`arguments`) VALUES (@arguments);" + altitude_map_inserts
            ' The copied text already has dots in place of commas, so it is stored unchanged.
            mycomm2.Parameters.AddWithValue("@arguments", inputs)
            mycomm2.ExecuteNonQuery()
            myconn2.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' True only for whole numbers of at least 1 written without "." or ",". "3" passes and "3.0"
    ''' fails.
    ''' </summary>
    Public Function check_positive_int(ByVal x As String) As Boolean
        Try
            If Not valid_number(x, 1, True, Nothing, False) Or x.IndexOf(".") >= 0 Or x.IndexOf(",") >= 0 Then Return False
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The particle must pass valid_particle, the energy must lie in (0, 1000], the zenith in [0,
    ''' 90] and the azimuth in [0, 360].
    ''' </summary>
    Public Function check_geometry_arguments(ByVal par As String, ByVal ene As String, ByVal zen As String, ByVal azi As String) As Boolean
        Try
            If Not valid_particle(par) Then Return False
            If Not valid_number(ene, 0, False, 1000, True) Then Return False
            If Not valid_number(zen, 0, True, 90, True) Then Return False
            If Not valid_number(azi, 0, True, 360, True) Then Return False
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The counts must be positive integers, the source distance strictly positive and the physics
    ''' list non-empty. At least one of the three phantom options must be chosen, and the phantom
    ''' size and material are checked only for a custom phantom.
    ''' </summary>
    Public Function check_dosimetry_arguments(ByVal particles_per_read As String, ByVal source_dist As String, ByVal source_dim As String, ByVal iter As String, ByVal phys As String, ByVal phantom_height As String, ByVal phantom_width As String, ByVal phantom_material As String, ByVal custom_phantom As Boolean, ByVal icru As Boolean, ByVal h10 As Boolean) As Boolean
        Try
            If Not check_positive_int(particles_per_read) Then Return False
            If Not valid_number(source_dist, 0, False, Nothing, False) Then Return False
            If Not check_positive_int(source_dim) Then Return False
            If Not check_positive_int(iter) Then Return False
            If phys = "" Then Return False
            If custom_phantom = False And icru = False And h10 = False Then Return False
            If custom_phantom Then If Not valid_number(phantom_height, 0, False, Nothing, False) Then Return False
            If custom_phantom Then If Not valid_number(phantom_width, 0, False, Nothing, False) Then Return False
            If custom_phantom Then If phantom_material = "" Then Return False
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

End Class
