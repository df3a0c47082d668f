' Works out a user limit kept in CkProgram and counts the hosts connected to a database. CkCount
' first calls Load_Data. Load_Data reads the first TAM_ConfigProgramTime row and passes its
' KeyCode to CDKEY_, which sets CkProgram and the LoginTime switches. Fixed Type_Process values
' can then override that limit, and an encrypted KeyCodeUser can override it again through
' AddCountUser_. CkCount then lists the connected host names in MsgT and returns how many there
' are. Every step shares ds_Count and CkProgram, so the order of these calls decides the final
' limit.
Imports System.Data.SqlClient
Imports System.Diagnostics.Process
Imports System.Text.RegularExpressions
Public Class CkCountUser
    ''' <summary>
    ''' Every method here clears its named table in this set before refilling it.
    ''' </summary>
    Dim ds_Count As New DataSet
    Dim da_ As New Mydata(adoConn, "", "")
    Dim da_Count As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' CDKEY_ sets this first, Load_Data may replace it, and CkCount may lower it by one. It
    ''' becomes 0 when there is no config row or loading fails.
    ''' </summary>
    Public CkProgram As Integer
    ''' <summary>
    ''' Created unopened here. cmdConnection swaps in a new, opened connection, and Close closes
    ''' whichever one is current.
    ''' </summary>
    Public CkConSql As New SqlConnection(sqlcon)
    ''' <summary>
    ''' CkCount fills this with one numbered line per host, such as "  1  PC01   " followed by a
    ''' line break.
    ''' </summary>
    Public MsgT As String
    ''' <summary>
    ''' Refreshes CkProgram through Load_Data, then returns the number of distinct hosts connected
    ''' to DB_NAME.
    ''' </summary>
    Public Function CkCount(DB_NAME As String) As Integer
        Dim Int_ As Integer
        Dim No_ As Integer
        Call Load_Data()
        Try
            ' Reads the full row that Load_Data just loaded. If the row or column is missing, the
            ' error is swallowed and CkProgram keeps Load_Data's value.
            If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("UserWebServer") & "") > 0 Then
                CkProgram = CkProgram - 1
            End If
        Catch ex As Exception

        End Try
        Try
            ds_Count.Tables("Count").Clear()
        Catch ex As Exception

        End Try
        Try
            ' Single quotes in the database name are doubled so the name stays inside the SQL
            ' string literal. Rows with a blank host name or network address are skipped, and so
            ' are connections whose program name is UNLOCK.
            sqlStr = "select Distinct hostname,db_name(dbid) db  from  master.dbo.sysprocesses  where    program_name <> 'UNLOCK' and  db_name(dbid) = '" & Replace(DB_NAME, "'", "''") & "' and   (hostname <>'' and net_address<>'') group by hostname, db_name(dbid) "
            Try
                Try
                    ds_Count.Tables("TAM_ConfigProgramTime").Clear()
                Catch ex As Exception

                End Try
                ' Reloads the table with only Type_Process, so after CkCount it no longer holds
                ' the other columns that Load_Data read.
                Dim sqlType As String = "SELECT  Type_Process FROM TAM_ConfigProgramTime "
                da_Count.GetDataset(ds_Count, sqlType, "TAM_ConfigProgramTime")
                If ds_Count.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
                    If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 102 Then
                        ' For Type_Process 102 the UNLOCK filter is dropped and hosts listed in
                        ' SKIP_JobLogin are skipped. That list never excludes this machine's own
                        ' name.
                        sqlStr = "select Distinct hostname,db_name(dbid) db  from  master.dbo.sysprocesses  where db_name(dbid) = '" & Replace(DB_NAME, "'", "''") & "' and   (hostname <>'' and net_address<>'')  and hostname NOT IN (SELECT  hostname  FROM SKIP_JobLogin  Where hostname <> '" & Environment.MachineName & "')  group by hostname, db_name(dbid) "
                    End If
                End If
            Catch ex As Exception

            End Try
            ' Runs whichever query sqlStr holds at this point. If the 102 check fails, the default
            ' query above is used.
            da_Count.GetDataset(ds_Count, sqlStr, "Count")
            Int_ = ds_Count.Tables("Count").Rows.Count
            MsgT = ""
            For Each row As DataRow In ds_Count.Tables("Count").Rows
                No_ += 1
                MsgT &= "  " & No_ & "  " & row.Item("hostname") & "   " & vbCrLf
            Next
        Catch ex As Exception
            ' Any failure in the query or the listing reports zero hosts.
            Int_ = 0
        End Try
        Return Int_
    End Function

    ''' <summary>
    ''' Sets CkProgram in layers: first from the key, then from a Type_Process match, then from the
    ''' E_Tiger case, and last from KeyCodeUser. Each later layer wins when it applies.
    ''' </summary>
    Public Sub Load_Data()
        Try
            ds_Count.Tables("TAM_ConfigProgramTime").Clear()
        Catch ex As Exception
        End Try
        Try
            sqlStr = "SELECT  TAM_ConfigProgramTime.*  FROM TAM_ConfigProgramTime "
            da_Count.GetDataset(ds_Count, sqlStr, "TAM_ConfigProgramTime")
            If ds_Count.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
                ' If the key is short or malformed, CDKEY_ throws and the outer Catch sets
                ' CkProgram to 0.
                Call CDKEY_(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("KeyCode") & "")
                ' Each test stands alone, and no two listed values are the same, so at most one
                ' matches. For example, Type_Process 54 gives CkProgram 33 whatever the key gave.
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 31 Then
                    CkProgram = 50
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 54 Then
                    CkProgram = 33
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 79 Then
                    CkProgram = 23
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 21 Then
                    CkProgram = 36
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 65 Then
                    CkProgram = 39
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 113 Then
                    CkProgram = 21
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 123 Then
                    CkProgram = 29
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 152 Then
                    CkProgram = 18
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 156 Then
                    CkProgram = 21
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 188 Then
                    CkProgram = 30
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 70 Then
                    CkProgram = 30
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 172 Then
                    CkProgram = 28
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 205 Then
                    CkProgram = 20
                End If
                ' 195 is the only value that also sets OpenCkLoginAuto.
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 195 Then
                    CkProgram = 31
                    OpenCkLoginAuto = True
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 7 Then
                    CkProgram = 16
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 215 Then
                    CkProgram = 31
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 122 Then
                    CkProgram = 18
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 137 Then
                    CkProgram = 26
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 24 Then
                    CkProgram = 20
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 225 Then
                    CkProgram = 31
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 193 Then
                    CkProgram = 21
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 255 Then
                    CkProgram = 24
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 274 Then
                    CkProgram = 34
                End If
                If Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & "") = 299 Then
                    CkProgram = 27
                End If

                ' This runs after the Type_Process checks, so it wins when Ck_TypeProgram_Telrovik
                ' is 2 and the database case is 34.
                If Ck_TypeProgram_Telrovik = 2 Then
                    If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 34 Then
                        CkProgram = 28
                    End If
                End If

                Try
                    ' When Ck_TypeProgram_Telrovik is 1 and Type_Process_E_Tiger is positive, this
                    ' shows an error box and ends the whole program.
                    If Ck_TypeProgram_Telrovik = 1 And Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process_E_Tiger") & "") > 0 Then
                        MessageBox.Show("ฐานสำหรับชุด E-HRM ไม่สามารถใช้กับโปรแกรมชุด SyriLio ได้", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    End If
                Catch ex As Exception
                End Try


                Try
                    ' AddCountUser_ keeps the current CkProgram when decryption gives nothing
                    ' usable.
                    If ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("KeyCodeUser") & "" <> "" Then
                        If Ck_TypeProgram_Telrovik = 1 Then
                            ' The decrypt passphrase is Type_Process for Telrovik 1 and the E_Tiger
                            ' database case for Telrovik 2, so it must match the one used when
                            ' KeyCodeUser was written.
                            CkProgram = AddCountUser_(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("KeyCodeUser") & "", CkProgram, Val(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process") & ""))
                        End If
                        If Ck_TypeProgram_Telrovik = 2 Then
                            CkProgram = AddCountUser_(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("KeyCodeUser") & "", CkProgram, LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase)
                        End If
                    End If

                Catch ex As Exception

                End Try
            Else
                ' With no config row, the limit is 0.
                CkProgram = 0
            End If

        Catch ex As Exception
            CkProgram = 0
        End Try
    End Sub
    ''' <summary>
    ''' Decrypts U on the SQL server, using T as the passphrase text, and returns the decrypted
    ''' number. It returns C instead when U is not a hex literal or the result reads as 0. For
    ''' example, a U that decrypts to "45" returns 45, while a NULL result becomes "" and returns C.
    ''' </summary>
    Public Function AddCountUser_(ByVal U As String, ByVal C As Integer, ByVal T As Integer) As Integer
        AddCountUser_ = 0
        Try
            ds_Count.Tables("user").Clear()
        Catch ex As Exception
        End Try
        Dim keyHex As String = U.Trim
        ' Only 0x followed by hex digits gets through, because the text is pasted unquoted into
        ' the query as a binary literal. Anything else skips the query.
        If Regex.IsMatch(keyHex, "^0[xX][0-9A-Fa-f]*$") Then
            sqlStr = "select CONVERT(varchar(max), decryptByPassPhrase('" & T & "'," & keyHex & ") )  as User_"
            da_Count.GetDataset(ds_Count, sqlStr, "user")
            If ds_Count.Tables("user").Rows.Count > 0 Then
                AddCountUser_ = Val(ds_Count.Tables("user").Rows(0).Item("User_") & "")
            End If
        End If
        If AddCountUser_ = 0 Then
            AddCountUser_ = C
        Else
            AddCountUser_ = AddCountUser_
        End If
    End Function
    ''' <summary>
    ''' Splits the key at "-". Part 1 carries a check that yields CkProgram, part 2 is a number
    ''' whose digits switch LoginTime options, and part 0 is read only for the web case. If there
    ''' are fewer than three parts, this throws to the caller.
    ''' </summary>
    Public Function CDKEY_(ByVal Str As String)
        ' Stored before parsing starts, so it is kept even if parsing throws.
        LoginTime.RegterCode = Str
        Dim st() As String
        st = Split(Str.Trim, "-", , CompareMethod.Binary)
        ' Substring(0), (1) and (2) start at those positions, so Asc reads the first, second and
        ' third characters. Example with part 1 "AU710": "A" is 65 and "U" is 85, both 5 mod 10.
        ' "7" is 55, which adds 5 to make 10, and the fourth and fifth characters "10" match, so
        ' CkProgram becomes 10.
        If Asc(st(1).Substring(0).ToUpper) >= Asc("1") And Asc(st(1).Substring(0).ToUpper) <= Asc("Z") Then
            Dim ck As Integer = Asc(st(1).Substring(0).ToUpper) Mod 10
            If ck = Asc(st(1).Substring(1).ToUpper) Mod 10 Then
                ck += Asc(st(1).Substring(2)) Mod 10
                If ck = Val(st(1).Substring(3, 2)) Then
                    CkProgram = ck
                Else
                    CkProgram = 0
                End If
            Else
                CkProgram = 0
            End If
        Else
            CkProgram = 0
        End If
        If st(2) <> "" Then
            ' Positions 1 to 21 of this string are read as one-digit switches. It needs at least
            ' 22 characters, or Substring throws.
            Dim st_2 As String = DecToBin(Val(st(2)))
            LoginTime.Type_CaseProgram = Val(st_2.Substring(1, 1))
            LoginTime.Type_OpenMenu = Val(st_2.Substring(2, 1))
            LoginTime.Type_OpenOTAutoBeforce_Holiday = Val(st_2.Substring(3, 1))
            LoginTime.Type_OpenOTNextDayonWeekHoliday = Val(st_2.Substring(4, 1))
            ' Either position 5 or position 10 set to 1 turns Type_OpenOTHoTel on.
            If Val(st_2.Substring(5, 1)) = 1 Or Val(st_2.Substring(10, 1)) = 1 Then
                LoginTime.Type_OpenOTHoTel = 1
            Else
                LoginTime.Type_OpenOTHoTel = 0
            End If
            LoginTime.Type_PayselectOT = Val(st_2.Substring(6, 1))
            LoginTime.Type_CkotAutoperShift = Val(st_2.Substring(8, 1))
            LoginTime.Type_CkotAutoperShift = 1
            LoginTime.Type_LeavesummerAuto = Val(st_2.Substring(9, 1))
            LoginTime.Type_ckHreal = Val(st_2.Substring(11, 1))
            LoginTime.Type_ckOTNew = Val(st_2.Substring(12, 1))
            LoginTime.Type_LeaveOT = Val(st_2.Substring(13, 1))
            LoginTime.Type_Shutdown75 = Val(st_2.Substring(14, 1))
            LoginTime.Type_SP = Val(st_2.Substring(15, 1))
            LoginTime.Type_Shift_To_Shift = Val(st_2.Substring(16, 1))
            LoginTime.Ck_OT_plus = Val(st_2.Substring(17, 1))
            LoginTime.CK_SelectTimeBreak_TimeInTimeout = Val(st_2.Substring(18, 1))
            LoginTime.Type_Leave4_20TR = Val(st_2.Substring(19, 1))
            LoginTime.CkTimeinout_OT = Val(st_2.Substring(20, 1))
            LoginTime.CkLeaveOTSTD = Val(st_2.Substring(21, 1))
            ' When Type_LeaveOT is 1, it forces Type_OpenOTHoTel and Type_PayselectOT to 1,
            ' whatever their own positions held.
            If LoginTime.Type_LeaveOT = 1 Then
                LoginTime.Type_OpenOTHoTel = 1
                LoginTime.Type_PayselectOT = 1
            End If
        End If

        ' Runs whether or not part 2 was empty.
        LoginTime.E_Tiger.Load_TypeCaseProcess()
        ' Ck_CaseWeb is reset and then set from a "PWEB" prefix (any case) only when
        ' Ck_TypeProgram_Telrovik_Hotel is 3.
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then
            ' Reset first, then set from a "PWEB" prefix in any letter case.
            LoginTime.Ck_CaseWeb = 0
            If st(0).ToUpper = "PWEB" Then
                LoginTime.Ck_CaseWeb = 1
            End If

        End If
        LoginTime.C_HR_Openspace.Load_TypeCaseProcess()

    End Function
    ''' <summary>
    ''' Each call makes a fresh connection from sqlcon and opens it. Call it before using CkConSql.
    ''' </summary>
    Public Sub cmdConnection()
        CkConSql = New SqlConnection(sqlcon)
        CkConSql.Open()
    End Sub
    Public Sub Close()
        CkConSql.Close()
    End Sub

End Class
''' <summary>
''' Reads a whole number from the first line of Registry.tg in the startup folder into
''' ck_type_Registry.
''' </summary>
Module ckRegistry
    Public ck_type_Registry As Integer = 0
    Public Sub Load_File_ckRegistry()
        Try
            Dim fl_Registr As String = Application.StartupPath & "\Registry.tg"
            Dim str_Registr As String = My.Computer.FileSystem.ReadAllText(fl_Registr)
            Dim str_Registr_ As String() = str_Registr.Split(vbCrLf)
            ' If the file is missing or the first line is not a number, ck_type_Registry is set to
            ' 0.
            ck_type_Registry = str_Registr_(0)
        Catch ex As Exception
            ck_type_Registry = 0
        End Try


    End Sub
End Module
