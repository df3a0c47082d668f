''' <summary>
''' Prepares two working folders beside the executable by creating each one if needed and deleting
''' the .txt files inside it, then returns the folder's path for callers to use.
''' </summary>
Module M_clrTempFile

    Public Function clr_TmpFileTmpFileDiligent() As String
        Dim startupPath As String = ""
        startupPath = Application.StartupPath
        Try
            ' MkDir throws if the folder already exists, so the exception is swallowed to make
            ' repeated calls work.
            MkDir(startupPath & "\TmpFileDiligent")
        Catch ex As Exception

        End Try
        For Each foundFile As String In IO.Directory.GetFiles(startupPath & "\TmpFileDiligent", "*.txt")
            Try
                ' A file that can't be deleted is skipped so the rest are still removed; only
                ' top-level .txt files are touched.
                IO.File.Delete(foundFile)
            Catch ex As Exception

            End Try

        Next
        Return startupPath & "\TmpFileDiligent"
    End Function

    Public Function clr_TmpFileTmpFile_Process() As String
        Dim startupPath As String = ""
        startupPath = Application.StartupPath
        Try
            ' Same steps as the Diligent folder, applied to a separate folder.
            MkDir(startupPath & "\TmpFileProcess")
        Catch ex As Exception

        End Try
        For Each foundFile As String In IO.Directory.GetFiles(startupPath & "\TmpFileProcess", "*.txt")
            Try
                IO.File.Delete(foundFile)
            Catch ex As Exception

            End Try

        Next
        Return startupPath & "\TmpFileProcess"
    End Function


End Module
