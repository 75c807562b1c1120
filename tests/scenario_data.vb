Imports DYASTIMA_GUI

''' <summary>
''' An Earth-like planet that check accepts.
''' </summary>
Module scenario_data
    Function rows(table As DataTable, ParamArray values As String()) As DataTable
        ' Values fill the table one row at a time, Columns.Count values per row: six values in a
        ' two-column table give three rows, and one value in a one-column table gives one row.
        For i As Integer = 0 To values.Length - 1 Step table.Columns.Count
            table.Rows.Add(values.Skip(i).Take(table.Columns.Count).ToArray())
        Next
        Return table
    End Function

    Function valid_scenario() As scenario
        Dim s As New scenario
        ' newscenario runs first so that the first section and the first spectrum exist at index 0
        ' before they are filled.
        s.newscenario()
        s.id = "earth"
        s.radius = "6371" : s.pressure = "1013.25" : s.g = "9.81"
        s.northB = "27000" : s.eastB = "-1500" : s.verticalB = "40000" : s.surface = "NONE"
        s.sectionstart(0) = "0" : s.sectionend(0) = "50000"
        ' The abundances 78 + 21 + 1 sum to 100, as check requires for each section.
        rows(s.composition(0), "N" & ChrW(8322), "78", "O" & ChrW(8322), "21", "Ar", "1")
        ' Composition, temperature, spectrum altitude and the top tracking layer all reach 50000
        ' m; the division tests below show that check reports an error when they differ.
        rows(s.temperature, "0", "15", "11000", "-56.5", "50000", "-2.5")
        s.particle(0) = "proton"
        s.minzenith(0) = "0" : s.maxzenith(0) = "90" : s.minazimuth(0) = "0" : s.maxazimuth(0) = "360"
        rows(s.spectrum(0), "100", "10", "1000", "1")
        s.width = "600" : s.geometry = "FLAT" : s.density = "5" : s.physics = "QGSP_BIC_HP"
        s.range = "1" : s.altitude = "50000" : s.layerstype = "ALTITUDE"
        rows(s.layers, "0", "10000", "50000")
        s.energyATtracking = "0.1" : s.zenithATtracking = "5" : s.azimuthATtracking = "10"
        s.timeATtracking = "1" : s.latitudeATtracking = "1" : s.longitudeATtracking = "1"
        s.energyATproduction = "0.1"
        Return s
    End Function
End Module
