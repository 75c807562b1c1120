Imports System.Data.SQLite
Imports DYASTIMA_GUI

''' <summary>Runs and their databases, made by the scenario's own generate_db as Simulate does.</summary>
Module run_data
    Function make_run(id As String, Optional change As Action(Of scenario) = Nothing) As String
        Dim s As scenario = valid_scenario()
        If change IsNot Nothing Then change(s)
        ' check returns an empty string when it finds no error, so the change must leave the
        ' scenario valid before the database is generated.
        Assert.Equal("", s.check())
        ' The run folder is made before generate_db; the export tests then read
        ' results/<id>/<id>.db and results/<id>/<id>_DOSIMETRY.db from it.
        Directory.CreateDirectory("results/" & id)
        s.generate_db(id)
        Return id
    End Function

    Function query(database As String, sql As String) As List(Of Object())
        Dim found As New List(Of Object())
        Using connection As New SQLiteConnection("URI=file:" & database)
            connection.Open()
            ' Each row is copied into its own object array, and a statement that returns no rows,
            ' such as an INSERT, gives an empty list.
            Using command As New SQLiteCommand(sql, connection), reader As SQLiteDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    found.Add(values)
                End While
            End Using
        End Using
        Return found
    End Function

    ''' <summary>The lines that the stand-in Geant4 programs log, once a start has written them.</summary>
    Function logged(Optional starts As Integer = 1) As String()
        For tries As Integer = 1 To 120
            If File.Exists("standin.log") Then
                Dim lines As String() = File.ReadAllLines("standin.log")
                ' Each line that is not indented counts as a start, and the log counts as complete
                ' only when it has at least 11 lines beginning "  G4" for each start.
                If lines.Count(Function(l) Not l.StartsWith(" ")) >= starts AndAlso lines.Count(Function(l) l.StartsWith("  G4")) >= 11 * starts Then Return lines
            End If
            Threading.Thread.Sleep(250)
        Next
        ' After 120 tries 250 ms apart, about 30 seconds, an empty array is returned, so the
        ' caller's assertion fails instead of waiting on.
        Return {}
    End Function
End Module
