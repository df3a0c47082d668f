Imports System.IO

''' <summary>
''' Keeps each grid's column widths and visibility between sessions, one file per screen key
''' (usually the form name) under the program's Layout folder.
''' </summary>
Module EXGrid

    Private Function LayoutFile(ByVal Key As String) As String
        Return Path.Combine(Path.Combine(Application.StartupPath, "Layout"), Key & ".txt")
    End Function

    ''' <summary>
    ''' Writes one line per root-table column: key, width and visibility, separated by tabs.
    ''' </summary>
    Public Sub SaveLayout(ByVal Grid As Janus.Windows.GridEX.GridEX, ByVal Key As String)
        Try
            Dim lines As New List(Of String)
            For i As Integer = 0 To Grid.RootTable.Columns.Count - 1
                Dim c As Janus.Windows.GridEX.GridEXColumn = Grid.RootTable.Columns(i)
                lines.Add(c.Key & vbTab & c.Width & vbTab & c.Visible)
            Next
            Directory.CreateDirectory(Path.GetDirectoryName(LayoutFile(Key)))
            File.WriteAllLines(LayoutFile(Key), lines.ToArray())
        Catch ex As Exception
            ' A layout that cannot be written is only lost; the screen keeps working.
        End Try
    End Sub

    ''' <summary>
    ''' Puts back the widths and visibility saved for Key on the columns the grid has now. Columns
    ''' added since are left as designed; saved columns the grid no longer has are skipped.
    ''' </summary>
    Public Sub LoadSavedLayout(ByVal Grid As Janus.Windows.GridEX.GridEX, ByVal Key As String)
        If Not File.Exists(LayoutFile(Key)) Then Exit Sub
        Try
            For Each l As String In File.ReadAllLines(LayoutFile(Key))
                Dim f() As String = l.Split(vbTab)
                If f.Length < 3 Then Continue For
                For i As Integer = 0 To Grid.RootTable.Columns.Count - 1
                    Dim c As Janus.Windows.GridEX.GridEXColumn = Grid.RootTable.Columns(i)
                    If String.Equals(c.Key, f(0), StringComparison.OrdinalIgnoreCase) Then
                        c.Width = Val(f(1))
                        c.Visible = CBool(f(2))
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

End Module
