Imports DYASTIMA_GUI

''' <summary>
''' The tests' DYASTIMA main folder: the test build lays it out (the GUI, the stand-ins of stubs/)
''' and each test starts it without DYASTIMA_files and results of earlier tests.
''' </summary>
Module main_folder
    Function lay_out() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Environment.CurrentDirectory = folder
        For Each made As String In {"results", "DYASTIMA_files"}
            If Directory.Exists(made) Then Directory.Delete(made, True)
        Next
        Directory.CreateDirectory("DYASTIMA_files")
        ' Windows names the search path Path; the start command sets it so too.
        Environment.SetEnvironmentVariable("Path", Environment.GetEnvironmentVariable("PATH"))
        Return folder
    End Function

    ''' <summary>Writes scenarios.xml as closing the form does.</summary>
    Sub save(saved As settings)
        Using file As New StreamWriter("DYASTIMA_files/scenarios.xml")
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(settings))
            serializer.Serialize(file, saved)
        End Using
    End Sub

    Function saved() As settings
        Using file As New StreamReader("DYASTIMA_files/scenarios.xml")
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(settings))
            Return serializer.Deserialize(file)
        End Using
    End Function
End Module
