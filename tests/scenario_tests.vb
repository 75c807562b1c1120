Imports DYASTIMA_GUI

''' <summary>
''' Runs check and the argument validators on scenario objects alone, without a form, and compares
''' the error text that check builds tab by tab.
''' </summary>
Public Class scenario_tests
    ''' <summary>The errors that check gives for the example scenario once change has been made to it.</summary>
    Private Function errors_after(change As Action(Of scenario)) As String
        ' Each call starts from a fresh example scenario, so a change made for one assertion never
        ' carries into the next.
        Dim s As scenario = valid_scenario()
        change(s)
        Return s.check()
    End Function

    Private Function table(s As scenario, name As String) As DataTable
        ' The private field is read only after check has run, since the output tables hold what
        ' check computed.
        s.check()
        Return field(s, name)
    End Function

    <Fact>
    Public Sub a_valid_scenario_passes_check()
        ' check answers with an empty string for a scenario that has no errors.
        Assert.Equal("", valid_scenario().check())
    End Sub

    <Fact>
    Public Sub the_scenario_id_must_be_one_word()
        Assert.StartsWith("scenario ID", errors_after(Sub(s) s.id = ""))
        ' A space makes the ID two words, and check refuses that just as it refuses an empty ID.
        Assert.StartsWith("scenario ID", errors_after(Sub(s) s.id = "my earth"))
    End Sub

    <Fact>
    Public Sub each_tab_reports_its_own_errors()
        Dim errors As String = errors_after(Sub(s)
                                                ' One or more faults on each tab: a zero radius, a
                                                ' word in place of a pressure and no surface type on
                                                ' the planet tab.
                                                s.radius = "0" : s.pressure = "high" : s.surface = ""
                                                s.sectionend(0) = "-1"
                                                s.temperature.Rows(1)(1) = "-300"
                                                s.maxzenith(0) = "91"
                                                s.width = "" : s.geometry = "" : s.physics = "QGSP BIC"
                                                ' Row 1 of the layers becomes 0 like row 0, which
                                                ' makes a duplicate.
                                                s.layers.Rows(1)(0) = "0"
                                                rows(s.production_cut, "gamma", "x")
                                                s.zenithATtracking = "0"
                                            End Sub)
        ' Each tab's part begins with its starred header line and then has one line for each
        ' faulty field, in the order in which the fields are checked.
        Assert.Contains("***********Planet Tab: Planet's Settings************" & vbCrLf & "Planet Radius" & vbCrLf & "Surface Pressure" & vbCrLf & "Surface Type" & vbCrLf, errors)
        Assert.Contains("***********Planet Tab: Atmosphere's Composition***********" & vbCrLf & "Section 1: Ending Altitude value" & vbCrLf, errors)
        Assert.Contains("***********Planet Tab: Atmosphere's Temperature***********" & vbCrLf & "Column 2 values" & vbCrLf, errors)
        Assert.Contains("*************Spectrum Tab*************" & vbCrLf & "Spectrum 1: Maximum Zenith" & vbCrLf, errors)
        Assert.Contains("***********Simulation Tab: Simulation's Settings************" & vbCrLf & "Simulation Area Width" & vbCrLf & "Geometry Model" & vbCrLf & "Physics List" & vbCrLf, errors)
        Assert.Contains("**************Simulation Tab: Tracking Layers***************" & vbCrLf & "Duplicate values in column 1" & vbCrLf, errors)
        Assert.Contains("*************Energy Cuts Tab: Production Cut*************" & vbCrLf & "Column 2 values" & vbCrLf, errors)
        Assert.Contains("**************Results Tab**************" & vbCrLf & "Zenith angle @ tracking layers" & vbCrLf, errors)
        ' With errors in the atmosphere's settings it is not divided.
        Assert.DoesNotContain("Processing Error", errors)
    End Sub

    <Fact>
    Public Sub composition_sections_need_valid_rows_summing_to_100_without_gaps()
        ' Raising Ar from 1 to 2 gives 78 + 21 + 2 = 101, so the sum rule fails.
        Assert.Contains("Section 1: Abundances should sum to 100", errors_after(Sub(s) s.composition(0).Rows(2)(1) = "2"))
        ' A zero abundance is refused as a column 2 value.
        Assert.Contains("Section 1: Column 2 values", errors_after(Sub(s) s.composition(0).Rows(2)(1) = "0"))
        Assert.Contains("Section 1: Duplicate values in column 1", errors_after(Sub(s) s.composition(0).Rows(2)(0) = "O" & ChrW(8322)))
        Assert.Contains("Section 1: Empty lines", errors_after(Sub(s) rows(s.composition(0), "", "")))
        Assert.Contains("Section 1: Table is empty", errors_after(Sub(s) s.composition(0).Rows.Clear()))
        ' An ending altitude equal to the starting altitude of 0 counts as not greater.
        Assert.Contains("Section 1: Ending Altitude should be greater than Starting Altitude", errors_after(Sub(s) s.sectionend(0) = "0"))
        Dim split As Action(Of scenario) = Sub(s)
                                               s.sectionend(0) = "20000"
                                               s.newcomposition()
                                               s.sectionstart(1) = "25000" : s.sectionend(1) = "50000"
                                               rows(s.composition(1), "N" & ChrW(8322), "100")
                                           End Sub
        ' Sections from 0 to 20000 and from 25000 to 50000 leave a gap between 20000 and 25000.
        Assert.Contains("Sections should start from zero and not present discontinuities", errors_after(split))
        Assert.Equal("", errors_after(Sub(s)
                                          split(s)
                                          ' Starting section 2 at 20000 closes the gap, and its
                                          ' single N2 row at 100 makes its own sum, so check
                                          ' passes.
                                          s.sectionstart(1) = "20000"
                                      End Sub))
    End Sub

    <Fact>
    Public Sub molecules_are_element_symbols_with_subscript_counts()
        ' Each of these names is refused; among them are a plain digit 2 where the grid types a
        ' subscript, and a subscript 0 count.
        For Each wrong As String In {"o", "N2", "Xx", "Nacl", "H" & ChrW(8320), "HOH"}
            Assert.Contains("Section 1: Column 1 values", errors_after(Sub(s) s.composition(0).Rows(2)(0) = wrong))
        Next
        ' Each mixture row carries the molecule's molar mass: AsH3 = 74.9216 + 3 x 1.0079.
        Dim arsine As scenario = valid_scenario()
        arsine.composition(0).Rows(2)(0) = "AsH" & ChrW(8323)
        Assert.Equal("", arsine.check())
        Dim mixtures As DataTable = field(arsine, "mixtures_output")
        ' The molar mass is in column MB: 74.9216 + 3.0237 = 77.9453 for AsH3 and 2 x 14.0067 =
        ' 28.0134 for N2, compared to 4 decimal places.
        Assert.Equal(77.9453, mixtures.Select("molecule='AsH" & ChrW(8323) & "'")(0)("MB"), 4)
        Assert.Equal(28.0134, mixtures.Select("molecule='N" & ChrW(8322) & "'")(0)("MB"), 4)
        ' Within section '1' the abundance_mass column sums to 100, to 6 decimal places.
        Assert.Equal(100.0, CDbl(mixtures.Compute("SUM(abundance_mass)", "name='1'")), 6)
    End Sub

    <Fact>
    Public Sub temperature_altitudes_start_at_0_and_increase()
        ' Altitudes must start at 0 and rise strictly: a first row of 100 fails, and so does a
        ' second row equal to the first.
        Assert.Contains("Altitude should start from 0 and increase", errors_after(Sub(s) s.temperature.Rows(0)(0) = "100"))
        Assert.Contains("Altitude should start from 0 and increase", errors_after(Sub(s) s.temperature.Rows(1)(0) = "0"))
        Assert.Contains("Column 1 values", errors_after(Sub(s) s.temperature.Rows(1)(0) = "-5"))
        Assert.Contains("Table is empty", errors_after(Sub(s) s.temperature.Rows.Clear()))
    End Sub

    <Fact>
    Public Sub spectra_need_ordered_angles_rising_energies_and_distinct_particles()
        ' Equal angles fail: a minimum zenith of 90 equals the maximum, and a maximum azimuth of 0
        ' equals the minimum.
        Assert.Contains("Spectrum 1: Maximum Zenith should be greater than Minimum Zenith", errors_after(Sub(s) s.minzenith(0) = "90"))
        Assert.Contains("Spectrum 1: Maximum Azimuth should be greater than Minimum Azimuth", errors_after(Sub(s) s.maxazimuth(0) = "0"))
        ' A second energy of 100 repeats the first, so the energies no longer rise.
        Assert.Contains("Spectrum 1: Energy should increase", errors_after(Sub(s) s.spectrum(0).Rows(1)(0) = "100"))
        ' These texts must match exactly: the spectrum tab writes "Column2 values" and "Empty
        ' table", where the composition writes "Column 2 values" and "Table is empty".
        Assert.Contains("Spectrum 1: Column2 values", errors_after(Sub(s) s.spectrum(0).Rows(1)(1) = "0"))
        Assert.Contains("Spectrum 1: Empty table", errors_after(Sub(s) s.spectrum(0).Rows.Clear()))
        Dim second As Action(Of scenario) = Sub(s)
                                                s.newspectrum()
                                                s.particle(1) = "proton"
                                                s.minzenith(1) = "0" : s.maxzenith(1) = "45" : s.minazimuth(1) = "0" : s.maxazimuth(1) = "360"
                                                rows(s.spectrum(1), "10", "5")
                                            End Sub
        ' Two spectra for the same particle are refused even though their angles and tables
        ' differ.
        Assert.Contains("Duplicate particle names", errors_after(second))
        Assert.Equal("", errors_after(Sub(s)
                                          second(s)
                                          ' An ion written as ion followed by two whole numbers is
                                          ' a different particle name, so the pair of spectra
                                          ' becomes valid.
                                          s.particle(1) = "ion 2 4"
                                      End Sub))
    End Sub

    <Fact>
    Public Sub simulation_settings_need_positive_values_and_one_word_physics()
        Dim errors As String = errors_after(Sub(s)
                                                s.density = "0" : s.range = "-1" : s.altitude = "0"
                                            End Sub)
        ' The three faults are listed in this order, with no other line between them.
        Assert.Contains("Density Change" & vbCrLf & "Range Cut" & vbCrLf & "Spectrum Altitude", errors)
        ' A range cut of 0 passes where -1 fails, while density and spectrum altitude must both be
        ' above 0.
        Assert.Equal("", errors_after(Sub(s) s.range = "0"))
    End Sub

    <Fact>
    Public Sub tracking_layers_by_altitude_get_depth_and_density()
        Dim s As scenario = valid_scenario()
        Dim tracking As DataTable = table(s, "tracking_output")
        ' The altitude layers come out in the order they were given, with depth in column 1 and
        ' density in column 2.
        Assert.Equal({0.0, 10000.0, 50000.0}, tracking.AsEnumerable.Select(Function(r) CDbl(r(0))).ToArray())
        ' The surface depth is 0.1 x pressure in Pa / g: 0.1 x 101325 / 9.81 = 1032.87 g/cm2,
        ' less half of the first 1 m step.
        Assert.InRange(CDbl(tracking.Rows(0)(1)), 1032.7, 1032.87)
        ' Depth falls as altitude rises but is still above 0 at 50000 m, and the density at 50000
        ' m is lower than at 10000 m.
        Assert.True(tracking.Rows(1)(1) < tracking.Rows(0)(1) AndAlso tracking.Rows(2)(1) < tracking.Rows(1)(1))
        Assert.True(tracking.Rows(2)(1) > 0 AndAlso tracking.Rows(2)(2) < tracking.Rows(1)(2))
        Assert.Contains("Column 1 values", errors_after(Sub(s2) s2.layers.Rows(0)(0) = "-1"))
        Assert.Contains("Empty lines", errors_after(Sub(s2) rows(s2.layers, "")))
        ' "0.0" duplicates "0" because the layers are compared as numbers, not as text.
        Assert.Contains("Duplicate values in column 1", errors_after(Sub(s2) s2.layers.Rows(1)(0) = "0.0"))
    End Sub

    <Fact>
    Public Sub tracking_layers_by_depth_get_altitudes_from_the_bottom_up()
        Dim s As scenario = valid_scenario()
        s.layerstype = "DEPTH"
        s.layers.Rows.Clear()
        rows(s.layers, "100", "500")
        Dim tracking As DataTable = table(s, "tracking_output")
        ' Depths 100 and 500 come out deepest first, with the altitude rising from row to row, so
        ' this table also runs from the bottom up.
        Assert.Equal({500.0, 100.0}, tracking.AsEnumerable.Select(Function(r) CDbl(r(1))).ToArray())
        Assert.True(tracking.Rows(0)(0) > 0 AndAlso tracking.Rows(1)(0) > tracking.Rows(0)(0))
        ' A depth of 0 is no layer, unlike an altitude of 0.
        Assert.Contains("Column 1 values", errors_after(Sub(s2)
                                                            s2.layerstype = "DEPTH"
                                                            s2.layers.Rows(0)(0) = "0"
                                                        End Sub))
    End Sub

    <Fact>
    Public Sub the_division_reports_a_processing_error_past_the_atmosphere()
        Const top As String = "Atmosphere's composition and atmosphere's temperature should be defined up to the same altitude"
        ' Ending the composition at 40000 while the temperature reaches 50000 gives this message,
        ' as does a spectrum altitude or a tracking layer of 60000, which is above both.
        Assert.Contains(top, errors_after(Sub(s) s.sectionend(0) = "40000"))
        Assert.Contains(top, errors_after(Sub(s) s.altitude = "60000"))
        Assert.Contains(top, errors_after(Sub(s) rows(s.layers, "60000")))
        ' A depth layer deeper than the surface is never reached by the division.
        Dim deep As String = errors_after(Sub(s)
                                              s.layerstype = "DEPTH"
                                              s.layers.Rows.Clear()
                                              rows(s.layers, "2000", "100")
                                          End Sub)
        ' A depth of 2000 g/cm2 is beyond the surface depth of about 1032.87, and the processing
        ' error then begins by giving the minimum depth.
        Assert.Contains("**************Processing Error**************" & vbCrLf & "Atmospheric Depth: Min Value = ", deep)
    End Sub

    <Fact>
    Public Sub energy_cuts_are_one_word_names_once_each_with_a_number()
        Assert.Equal("", errors_after(Sub(s) rows(s.simulation_cut, "e-", "-1", "gamma", "0.5")))
        Dim errors As String = errors_after(Sub(s) rows(s.tracking_cut, "e -", "1", "gamma", "1", "gamma", "2", "", ""))
        ' The faults in one table give three lines in this order: the empty row, "e -" as two
        ' words, and gamma twice.
        Assert.Contains("**************Energy Cuts Tab: Tracking Cut**************" & vbCrLf & "Empty lines" & vbCrLf & "Column 1 values" & vbCrLf & "Duplicate values in column 1", errors)
    End Sub

    <Fact>
    Public Sub result_bins_are_needed_only_where_they_are_used()
        ' With each log switch on, its bin field may be empty, and the distance fields may be
        ' empty when track_spatial is not switched on.
        Assert.Equal("", errors_after(Sub(s)
                                          s.log_energyATtracking = True : s.energyATtracking = ""
                                          s.log_energyATproduction = True : s.energyATproduction = ""
                                          s.log_timeATtracking = True : s.timeATtracking = ""
                                          s.latitudeATtracking = "" : s.longitudeATtracking = ""
                                      End Sub))
        Dim errors As String = errors_after(Sub(s)
                                                s.energyATtracking = "" : s.energyATproduction = "" : s.timeATtracking = "1 ms"
                                                s.track_spatial = True : s.latitudeATtracking = "" : s.longitudeATtracking = "0"
                                            End Sub)
        ' "1 ms" is not a number, and once track_spatial is on a longitude of 0 is refused just as
        ' an empty latitude is; the five lines come in this order.
        Assert.Contains("Energy @ tracking layers" & vbCrLf & "Time @ tracking layers" & vbCrLf & "North distance @ tracking layers" & vbCrLf & "East distance @ tracking layers" & vbCrLf & "Energy @ production", errors)
    End Sub

    <Fact>
    Public Sub positive_integers_are_whole_numbers_from_1()
        Dim s As New scenario
        Assert.True(s.check_positive_int("1000"))
        ' Decimals written with a point or with a comma are refused, as are zero, negatives, words
        ' and an empty string.
        For Each wrong As String In {"0", "-3", "1.0", "1,0", "ten", ""}
            Assert.False(s.check_positive_int(wrong), wrong)
        Next
    End Sub

    <Fact>
    Public Sub geometry_tests_need_a_particle_energy_zenith_and_azimuth_in_range()
        Dim s As New scenario
        Assert.True(s.check_geometry_arguments("proton", "1000", "90", "360"))
        ' An energy written with a comma is accepted, as are a zenith and an azimuth of 0.
        Assert.True(s.check_geometry_arguments("ion 2 4", "0,5", "0", "0"))
        For Each wrong As String() In {({"", "1", "0", "0"}), ({"ion 2", "1", "0", "0"}), ({"ion 0 4", "1", "0", "0"}), ({"ion 2.0 4", "1", "0", "0"}),
                                        ({"Ion 2 4", "1", "0", "0"}), ({"pro ton", "1", "0", "0"}), ({"proton", "0", "0", "0"}), ({"proton", "1001", "0", "0"}),
                                        ({"proton", "1", "91", "0"}), ({"proton", "1", "0", "-1"})}
            ' The refused cases are an empty or two-word particle, an ion with one number, an ion
            ' with a zero or decimal first number, a capital I, energies of 0 and 1001, a zenith
            ' of 91 and an azimuth of -1.
            Assert.False(s.check_geometry_arguments(wrong(0), wrong(1), wrong(2), wrong(3)), String.Join("|", wrong))
        Next
    End Sub

    <Fact>
    Public Sub dosimetry_needs_whole_counts_a_physics_list_and_a_phantom()
        Dim s As New scenario
        ' With only the second of the three switches on, the phantom fields may be empty, and a
        ' decimal written with a comma is accepted.
        Assert.True(s.check_dosimetry_arguments("1000000", "0,01", "5", "10", "QGSP_BIC_HP", "", "", "", False, True, False))
        ' With the first switch on, the three phantom fields are filled and all of them must be
        ' valid.
        Assert.True(s.check_dosimetry_arguments("1000000", "0.01", "5", "10", "QGSP_BIC_HP", "1.8", "0.4", "WATER", True, False, False))
        ' With all three switches off the arguments are refused, so at least one switch must be
        ' on.
        Assert.False(s.check_dosimetry_arguments("1000000", "0.01", "5", "10", "QGSP_BIC_HP", "", "", "", False, False, False))
        Assert.False(s.check_dosimetry_arguments("1000000", "0.01", "5", "10", "QGSP_BIC_HP", "1.8", "0", "WATER", True, False, False))
        Assert.False(s.check_dosimetry_arguments("1000000", "0.01", "5", "10", "QGSP_BIC_HP", "1.8", "0.4", "", True, False, False))
        ' With only the third switch on, a 0 in the second argument, a 1.5 in the fourth or an
        ' empty physics list is refused.
        Assert.False(s.check_dosimetry_arguments("1000000", "0", "5", "10", "QGSP_BIC_HP", "", "", "", False, False, True))
        Assert.False(s.check_dosimetry_arguments("1000000", "0.01", "5", "1.5", "QGSP_BIC_HP", "", "", "", False, False, True))
        Assert.False(s.check_dosimetry_arguments("1000000", "0.01", "5", "10", "", "", "", "", False, False, True))
    End Sub
End Class
