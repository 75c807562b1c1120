Imports DYASTIMA_GUI

''' <summary>The Download buttons take the current links from the stand-in site.</summary>
Public Class download_tests
    Implements IDisposable
    ''' <summary>
    ''' The site process is started in the constructor and stopped in Dispose, so each test instance
    ''' owns one running server.
    ''' </summary>
    Private ReadOnly site As Process
    ''' <summary>The folder in which the stand-in site makes its files.</summary>
    Private ReadOnly site_files As String = Path.GetFullPath("download_site")

    Public Sub New()
        lay_out()
        ' Emptying the folder first keeps files from an earlier run out of the Single() lookup in
        ' the failure test.
        If Directory.Exists(site_files) Then Directory.Delete(site_files, True)
        Directory.CreateDirectory(site_files)
        Dim start As New ProcessStartInfo("python3", Path.GetFullPath("../../../../stubs/download_site.py")) With {.UseShellExecute = False}
        ' Pointing TMPDIR at site_files puts the served files where the failure test can find and
        ' delete one.
        start.EnvironmentVariables("TMPDIR") = site_files
        site = Process.Start(start)
        ' Polls up to 80 times, 250 ms apart (about 20 seconds), until the links page answers; if
        ' it never does, the loop just ends and the tests fail on their own.
        For tries As Integer = 1 To 80
            Try
                Using client As New Net.WebClient
                    client.DownloadString("https://downloads.example/apps/dyastima/geant4links")
                End Using
                Exit For
            Catch ex As Net.WebException
                Threading.Thread.Sleep(250)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Waiting for exit ensures the process has ended before the next test's constructor starts
        ' another one.
        site.Kill()
        site.WaitForExit()
    End Sub

    ''' <summary>Clicks the Download button of what, into a new folder, until it shows Download again.</summary>
    Private Function download(form As mainForm, what As String) As String
        ' The what text also prefixes the control names, so "library" gives the folder
        ' geant4_library and the button librarydownload_btn.
        Dim folder As String = Path.GetFullPath("geant4_" & what)
        choose_folder(form, folder)
        ' Collecting no texts while the click runs counts as success; the wait ends when the
        ' button shows Download again.
        Assert.Empty(boxes(Sub()
                               click(form, what & "download_btn")
                               wait_until(Function() find(form, what & "download_btn").Text = "Download")
                           End Sub))
        Return folder
    End Function

    <Fact>
    Public Sub the_library_is_downloaded_and_unpacked_into_the_chosen_folder()
        Dim form As mainForm = open_form()
        Dim folder As String = download(form, "library")
        Assert.Equal(folder & "\Geant4-10.4.2-Windows-\bin", find(form, "library_txt").Text)
        Assert.True(File.Exists(folder & "/Geant4-10.4.2-Windows-/bin/G4standin.dll"))
    End Sub

    <Fact>
    Public Sub the_datasets_are_downloaded_and_unpacked_one_after_another()
        Dim form As mainForm = open_form()
        Dim folder As String = download(form, "datasets")
        Assert.Equal(folder, find(form, "datasets_txt").Text)
        Dim datasets As String() = field(form, "datasets_extracted")
        Assert.Equal(11, datasets.Length)
        Assert.All(datasets, Sub(dataset) Assert.True(File.Exists(folder & "/" & dataset & "/standin.dat"), dataset))
    End Sub

    <Fact>
    Public Sub a_failed_dataset_download_is_reported_and_sets_no_datasets_folder()
        Dim form As mainForm = open_form()
        ' Removing the second listed file makes the run fail after the first dataset has already
        ' succeeded.
        Dim missing As String = CType(field(form, "datasets_files"), String())(1)
        ' Single() fails the test unless exactly one file in the site folder matches the name.
        File.Delete(Directory.GetFiles(site_files, missing, SearchOption.AllDirectories).Single())
        choose_folder(form, Path.GetFullPath("geant4_datasets"))
        Dim texts As List(Of String) = boxes(Sub()
                                                 click(form, "datasetsdownload_btn")
                                                 wait_until(Function() find(form, "datasetsdownload_btn").Text = "Download")
                                             End Sub)
        ' Exactly one text must be collected, and it must carry the 404 status.
        Assert.Contains("404", texts.Single())
        Assert.Equal("", find(form, "datasets_txt").Text)
    End Sub
End Class
