Imports System.ComponentModel
Imports ICSharpCode.SharpZipLib.GZip
Imports ICSharpCode.SharpZipLib.Tar
Imports ICSharpCode.SharpZipLib.Zip
Imports DYASTIMA_GUI

''' <summary>The public unzip call and the unpacking that the downloads rest on.</summary>
Public Class extraction_tests
    ''' <summary>
    ''' An absolute path that is recreated empty for every test, so files from an earlier extraction
    ''' cannot satisfy an assertion.
    ''' </summary>
    Private ReadOnly folder As String

    Public Sub New()
        lay_out()
        folder = Path.GetFullPath("unpacked")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
    End Sub

    ''' <summary>
    ''' Writes a zip whose entries each hold "content of " plus the entry's name, so a file read
    ''' back shows which entry was written where; a password of Nothing leaves the entries
    ''' unencrypted.
    ''' </summary>
    Private Function zip(name As String, password As String, ParamArray entries As String()) As String
        Dim archive As String = Path.GetFullPath(name)
        Using output As New ZipOutputStream(File.Create(archive))
            output.Password = password
            For Each entry As String In entries
                output.PutNextEntry(New ZipEntry(entry))
                Dim content As Byte() = Text.Encoding.ASCII.GetBytes("content of " & entry)
                output.Write(content, 0, content.Length)
            Next
        End Using
        Return archive
    End Function

    <Fact>
    Public Sub extract_zip_file_unpacks_under_the_folder_with_or_without_password()
        Dim form As New mainForm
        form.ExtractZipFile(zip("plain.zip", Nothing, "data/a.txt"), "", folder)
        Assert.Equal("content of data/a.txt", File.ReadAllText(folder & "/data/a.txt"))
        form.ExtractZipFile(zip("locked.zip", "secret", "data/b.txt"), "secret", folder)
        Assert.Equal("content of data/b.txt", File.ReadAllText(folder & "/data/b.txt"))
        ' The archive is written again with a new entry, so the absence of data/c.txt afterwards
        ' shows that the wrong password stopped the extraction.
        Assert.ThrowsAny(Of Exception)(Sub() form.ExtractZipFile(zip("locked.zip", "secret", "data/c.txt"), "wrong", folder))
        Assert.False(File.Exists(folder & "/data/c.txt"))
    End Sub

    <Fact>
    Public Sub an_entry_leaving_the_folder_is_refused()
        Dim form As New mainForm
        ' Paths are judged after ".." is resolved, so lib/../bin stays inside.
        Assert.True(invoke(form, "PathStaysInside", folder, folder & "/lib/../bin/x.dll"))
        Assert.False(invoke(form, "PathStaysInside", folder, folder & "/../x.dll"))
        ' A sibling folder whose name merely begins with the folder's name counts as outside, so a
        ' plain string-prefix comparison would not pass this check.
        Assert.False(invoke(form, "PathStaysInside", folder, folder & "2/x.dll"))
        Dim evil As String = zip("evil.zip", Nothing, "../evil.txt")
        ' An entry that climbs out with ".." ends the extraction with an IOException, and evil.txt
        ' is not written next to the folder.
        Assert.Throws(Of IOException)(Sub() form.ExtractZipFile(evil, "", folder))
        Assert.False(File.Exists(Path.GetFullPath("evil.txt")))
        ' The library download checks every entry before it unpacks any.
        File.Copy(zip("library.zip", Nothing, "Geant4/bin/G4.dll", "../evil.txt"), folder & "/library.zip")
        set_field(form, "library_folder", folder)
        set_field(form, "library_file", "library.zip")
        ' The download-completed handler is called directly with no error and no cancellation; it
        ' reads the archive through the library_folder and library_file fields set above.
        Dim said As List(Of String) = boxes(Sub() invoke(form, "DownloadCompletedCallback_library", Nothing, New AsyncCompletedEventArgs(Nothing, False, Nothing)))
        Assert.Equal({"Invalid entry path in archive: ../evil.txt"}, said)
        ' The valid entry comes before the bad one in the archive, so the missing Geant4 folder
        ' shows that nothing was unpacked, and the library field stays empty as well.
        Assert.False(Directory.Exists(folder & "/Geant4"))
        Assert.Equal("", find(form, "library_txt").Text)
    End Sub

    <Fact>
    Public Sub a_dataset_archive_is_unpacked_into_the_folder()
        Dim archive As String = Path.GetFullPath("dataset.tar.gz")
        Using output As New TarOutputStream(New GZipOutputStream(File.Create(archive)), Text.Encoding.ASCII)
            Dim content As Byte() = Text.Encoding.ASCII.GetBytes("levels")
            Dim entry As TarEntry = TarEntry.CreateTarEntry("G4EMLOW7.3/levels.dat")
            ' A tar header records the entry's size ahead of its data, so Size is set before
            ' PutNextEntry; CloseEntry then pads the entry out to a whole block.
            entry.Size = content.Length
            output.PutNextEntry(entry)
            output.Write(content, 0, content.Length)
            output.CloseEntry()
        End Using
        invoke(New mainForm, "ExtractTGZ", archive, folder)
        Assert.Equal("levels", File.ReadAllText(folder & "/G4EMLOW7.3/levels.dat"))
    End Sub
End Class
