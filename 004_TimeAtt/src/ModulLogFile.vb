''' <summary>
''' The user action log (TAP_Logfile), shown by the LogFile form and copied by the auto process.
''' </summary>
Module ModulLogFile
    ''' <summary>
    ''' Who is logged in, set by main_Win after login; every log row carries them.
    ''' </summary>
    Public Log_userName As String = ""
    Public Log_IDCompany As Integer
    ''' <summary>
    ''' SyncStatus of new rows; the auto process copies rows marked "A" to the other database.
    ''' </summary>
    Public Log_SyncStatus As String = ""
    ''' <summary>
    ''' Snapshots of form values taken on load, compared on save to log what changed.
    ''' </summary>
    Public TmpEditData(119) As String

    ''' <summary>
    ''' Writes one log row: what was done, the value before and after, and the employee it concerns,
    ''' with the user, company, time and sync status. A failure to log never stops the caller.
    ''' </summary>
    Public Sub UpdateLogfile(ByVal EditType As String, Optional ByVal OldValue As String = "", Optional ByVal NewValue As String = "", Optional ByVal PersonCode As String = "")
        Dim Conn As connExecute = Nothing
        Try
            Conn = New connExecute("")
            Conn.sqlStr = "INSERT INTO TAP_Logfile(PersonCode, EditType, OldValue, NewValue, UserName, LUP, IdCompany, SyncStatus) VALUES(?,?,?,?,?,?,?,?)"
            Conn.cmdConnection()
            Conn.sqlParameter("NV;NV;NV;NV;NV;D;I;NV")
            Conn.parameter("@p1", PersonCode & "")
            Conn.parameter("@p2", EditType & "")
            Conn.parameter("@p3", OldValue & "")
            Conn.parameter("@p4", NewValue & "")
            Conn.parameter("@p5", Log_userName & "")
            Conn.parameter("@p6", Now)
            Conn.parameter("@p7", Log_IDCompany)
            Conn.parameter("@p8", Log_SyncStatus & "")
            Conn.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            Try
                If Conn IsNot Nothing Then Conn.Close()
            Catch ex As Exception
            End Try
        End Try
    End Sub

End Module
