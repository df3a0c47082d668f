''' <summary>
''' Unpacks a zip archive of time files into a folder, keeping the folders stored in the archive
''' and replacing files of the same name.
''' </summary>
Public Class C_UnzipFile
    Public Sub UnZipFile(ByVal ZipPath As String, ByVal TargetFolder As String)
        Using Zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(ZipPath)
            Zip.ExtractAll(TargetFolder, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
        End Using
    End Sub
End Class
