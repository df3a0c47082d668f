Module M_clrTempFile

    Public Function clr_TmpFileTmpFileDiligent() As String
        Dim TmpFileTmpFile As String = ""
        TmpFileTmpFile = Application.StartupPath
        Try
            ' MkDir throws when the folder already exists; that error is swallowed so an existing
            ' folder is reused.
            MkDir(TmpFileTmpFile & "\TmpFileDiligent")
        Catch ex As Exception

        End Try
        ' If the folder could not be created for another reason, GetFiles throws here uncaught.
        For Each foundFile As String In IO.Directory.GetFiles(TmpFileTmpFile & "\TmpFileDiligent", "*.txt")
            Try
                ' Files that cannot be deleted, such as locked ones, are skipped and left in
                ' place.
                IO.File.Delete(foundFile)
            Catch ex As Exception

            End Try

        Next
        Return TmpFileTmpFile & "\TmpFileDiligent"
    End Function

    Public Function clr_TmpFileTmpFile_Process() As String
        Dim TmpFileTmpFile As String = ""
        TmpFileTmpFile = Application.StartupPath
        Try
            MkDir(TmpFileTmpFile & "\TmpFileProcess")
        Catch ex As Exception

        End Try
        For Each foundFile As String In IO.Directory.GetFiles(TmpFileTmpFile & "\TmpFileProcess", "*.txt")
            Try
                IO.File.Delete(foundFile)
            Catch ex As Exception

            End Try

        Next
        Return TmpFileTmpFile & "\TmpFileProcess"
    End Function


End Module
