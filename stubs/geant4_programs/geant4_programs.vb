' Stand-in for the Geant4 programs DYASTIMA_SIMULATION.exe and DYASTIMA_DOSIMETRY.exe, which these
' machines lack: it runs no simulation, it only records how it was started (the name it was
' started as, its arguments, and the Path and Geant4 data variables it received) in standin.log
' in the working folder, and exits 0.
Module geant4_programs
    Function Main() As Integer
        Dim started As String() = Environment.GetCommandLineArgs()
        Dim lines As New List(Of String) From {IO.Path.GetFileNameWithoutExtension(started(0)) & " " & String.Join(" ", started.Skip(1))}
        Dim variables As IDictionary = Environment.GetEnvironmentVariables()
        For Each name As String In variables.Keys.Cast(Of String).OrderBy(Function(n) n)
            If name = "Path" Or (name.StartsWith("G4") And name.EndsWith("DATA")) Then lines.Add("  " & name & "=" & variables(name))
        Next
        IO.File.AppendAllLines("standin.log", lines)
        Return 0
    End Function
End Module
