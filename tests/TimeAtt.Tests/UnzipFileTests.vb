Imports System.IO

''' <summary>
''' Time files arrive zipped; unzipping keeps the archive's folders and replaces older copies.
''' </summary>
Public Class UnzipFileTests
    <Fact>
    Public Sub UnZipFileKeepsFoldersAndReplacesFiles()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "unzip-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim zipPath As String = Path.Combine(dir, "time.zip")
            Using z As New Ionic.Zip.ZipFile()
                z.AddEntry("0000/Transaction/a.txt", "new")
                z.Save(zipPath)
            End Using
            Dim target As String = Path.Combine(dir, "0000", "Transaction", "a.txt")
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.WriteAllText(target, "old")
            Call New C_UnzipFile().UnZipFile(zipPath, dir)
            Assert.Equal("new", File.ReadAllText(target))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
