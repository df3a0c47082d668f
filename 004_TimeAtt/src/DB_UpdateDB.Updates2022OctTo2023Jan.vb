' Applies staged schema changes to the database, gated by the number in
' Module_Telrovik.ckLase_UpdateinDataBase and, for some steps, by
' M_Declared.LoginTime.TypeProcess. Each step runs one SQL statement in its own try block through
' a new connExecute, always with the same call order: BeginTransaction, set sqlStr, cmdConnection,
' Transaction, ExecuteNonQuery, Commit. Any exception is caught, followed by Rollback, and
' otherwise dropped, so a failing statement never stops the steps after it and the caller is not
' told. The shared variables cExecute and cmdsqlStr are overwritten by every step, so no step
' depends on an earlier one's connection. A step runs only while the marker is at or below its
' threshold, so a marker of 440 skips the 438 and 439 blocks but runs every block gated at 440 or
' higher.
Partial Public Class DB_UpdateDB

#Region "Update Database"


#Region "Update 2023-1"

    ''' <summary>
    ''' Runs only when the marker is 443 or lower. It then takes one of two branches chosen by
    ''' TypeProcess equality (322 or 327). Both tests compare the same value, so at most one branch
    ''' runs per call, and a database matching neither gets no change from this method.
    ''' </summary>
    Public Sub Update2023_1()
        ' Example: a marker of 443 enters this block, while 444 skips the whole method.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 443 Then


            If M_Declared.LoginTime.TypeProcess = 322 Then


                ' Each statement gets a fresh connExecute and its own transaction, so a rollback
                ' here undoes only this statement and leaves the next try block unaffected.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' ALTER COLUMN changes the column type to float and allows NULL. SQL Server
                    ' converts existing values in place, and if that conversion fails the error
                    ' lands in the catch below and the column keeps its old definition.
                    cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  ALTER COLUMN  LockOTinHour  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    ' The exception is discarded after rollback, so a statement that fails because
                    ' the change is already in place or the column is absent ends silently.
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Same widening pattern, applied to TAP_DataTime in its own transaction so a
                    ' failure on the first table does not block this one.
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  ALTER COLUMN  ckShift_Melrorel_Order  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If
            ' Separate branch for TypeProcess 327; it rebuilds tmpManpower rather than altering
            ' it.
            If M_Declared.LoginTime.TypeProcess = 327 Then


                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Dropping first lets the CREATE below rebuild the table with the full column
                    ' list; every row in tmpManpower is lost. If the table does not exist, the
                    ' DROP throws and is rolled back, and the CREATE still runs.
                    cmdsqlStr = " DROP Table  tmpManpower  "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try


                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' The XElement only holds the multi-line SQL text. Add stores the string as a
                    ' text node and Value reads it back unchanged, so the tabs and line breaks are
                    ' sent to SQL Server as whitespace. The clustered primary key on IDcompany,
                    ' Section and Date allows one row per company, section and date. Date is
                    ' nvarchar(15), so rows sort as text, not as dates.
                    Dim sqlElement As New XElement("x")
                    sqlElement.Add("
                                    CREATE TABLE  [tmpManpower](
	                                [IDcompany] [nvarchar](50) NOT NULL,
	                                [Section] [nvarchar](250) NOT NULL,
	                                [Date] [nvarchar](15) NOT NULL,
	                                [OT] [float] NULL,
	                                [DayTime] [float] NULL,
	                                [AB] [float] NULL,
	                                [Shift_A_Total] [float] NULL,
	                                [Shift_A_Indirect] [float] NULL,
	                                [Shift_A_Direct] [float] NULL,
	                                [Shift_B_Total] [float] NULL,
	                                [Shift_B_Indirect] [float] NULL,
	                                [Shift_B_Direct] [float] NULL,
	                                [Shift_AB_Total] [float] NULL,
	                                [Shift_AB_Indirect] [float] NULL,
	                                [Shift_AB_Direct] [float] NULL,
	                                [Shift_AsentA_Total] [float] NULL,
	                                [Shift_AsentA_Indirect] [float] NULL,
	                                [Shift_AsentA_Direct] [float] NULL,
	                                [Shift_AsentB_Total] [float] NULL,
	                                [Shift_AsentB_Indirect] [float] NULL,
	                                [Shift_AsentB_Direct] [float] NULL,
	                                [Shift_AsentAB_Total] [float] NULL,
	                                [Shift_AsentAB_Indirect] [float] NULL,
	                                [Shift_AsentAB_Direct] [float] NULL,
	                                [Shift_NETA_Total] [float] NULL,
	                                [Shift_NETA_Indirect] [float] NULL,
	                                [Shift_NETA_Direct] [float] NULL,
	                                [Shift_NETB_Total] [float] NULL,
	                                [Shift_NETB_Indirect] [float] NULL,
	                                [Shift_NETB_Direct] [float] NULL,
	                                [Shift_NETAB_Total] [float] NULL,
	                                [Shift_NETAB_Indirect] [float] NULL,
	                                [Shift_NETAB_Direct] [float] NULL,
	                                [Shift_Working] [float] NULL,
	                                [Shift_WorkA_Total] [float] NULL,
	                                [Shift_WorkA_Indirect] [float] NULL,
	                                [Shift_WorkA_Direct] [float] NULL,
	                                [Shift_WorkB_Total] [float] NULL,
	                                [Shift_WorkB_Indirect] [float] NULL,
	                                [Shift_WorkB_Direct] [float] NULL,
	                                [Shift_WorkAB_Total] [float] NULL,
	                                [Shift_WorkAB_Indirect] [float] NULL,
	                                [Shift_WorkAB_Direct] [float] NULL,
	                                [Shift_OTA_Total] [float] NULL,
	                                [Shift_OTA_Indirect] [float] NULL,
	                                [Shift_OTA_Direct] [float] NULL,
	                                [Shift_OTB_Total] [float] NULL,
	                                [Shift_OTB_Indirect] [float] NULL,
	                                [Shift_OTB_Direct] [float] NULL,
	                                [Shift_OTAB_Total] [float] NULL,
	                                [Shift_OTAB_Indirect] [float] NULL,
	                                [Shift_OTAB_Direct] [float] NULL,
	                                [Shift_WTA_Total] [float] NULL,
	                                [Shift_WTA_Indirect] [float] NULL,
	                                [Shift_WTA_Direct] [float] NULL,
	                                [Shift_WTB_Total] [float] NULL,
	                                [Shift_WTB_Indirect] [float] NULL,
	                                [Shift_WTB_Direct] [float] NULL,
	                                [Shift_WTAB_Total] [float] NULL,
	                                [Shift_WTAB_Indirect] [float] NULL,
	                                [Shift_WTAB_Direct] [float] NULL,
                                 CONSTRAINT [PK_tmpManpower] PRIMARY KEY CLUSTERED 
                                (
	                                [IDcompany] ASC,
	                                [Section] ASC,
	                                [Date] ASC
                                ) 
                                ) ON [PRIMARY]


                                ")

                    ' Value is already a String, so ToString returns the same text.
                    cmdsqlStr = sqlElement.Value.ToString

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    ' If the CREATE fails, for example because the DROP above did not remove an
                    ' existing table, the rollback leaves the database as it was and no error
                    ' reaches the caller.
                    cExecute.Rollback()
                End Try

            End If

        End If
    End Sub
#End Region

#Region "Update 2022-11"

    ''' <summary>
    ''' Has two threshold blocks: a marker of 441 runs both, 442 runs only the second, and 443 or
    ''' higher runs neither.
    ''' </summary>
    Public Sub Update2022_11()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 441 Then
            ' Compared with the enum member as it stands; for other TypeProcess values the two
            ' column additions are skipped.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Adds a nullable column, so existing TAM_TimeDay rows get NULL. If the column
                    ' already exists, the ADD throws and the catch swallows it, so the step can
                    ' run again without effect.
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  Add  tmpCar1  varchar(5) null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Second added column, in its own transaction so it is added even when tmpCar1
                    ' was not.
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  Add  tmpCar2  float  null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 442 Then


            ' For TypeProcess 108, creates two tables with no existence check. A table that is
            ' already there makes CREATE fail, and the catch leaves it and its data untouched.
            If M_Declared.LoginTime.TypeProcess = 108 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The composite key (IDcomnpany, Year, Month) allows one row per company per
                    ' year and month. The vbTab between the column definitions is only whitespace
                    ' to SQL Server.
                    cmdsqlStr = "   CREATE TABLE  [Tmp_SummerObririo](" &
                    " [IDcomnpany] [numeric](18, 0) NOT NULL, " &
                    " [Year] [int] NOT NULL,[Month] [int] NOT NULL, " &
                    "[UserTranfer] nvarchar(50) NULL," & vbTab &
                    "[Date_] [datetime] NULL," &
                    " CONSTRAINT [PK_Tmp_SummerObririo] PRIMARY KEY CLUSTERED " &
                    " ( [IDcomnpany] ASC, [Year] ASC, [Month] ASC ) " &
                    " ) ON [PRIMARY] "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Detail table keyed by PersonID, Year and Month, so each person has at most
                    ' one row per year and month.
                    cmdsqlStr = " CREATE TABLE [Tmp_SummerObririoDetial](" &
                    " [PersonID] [numeric](18, 0) NOT NULL,[Year] [int] NOT NULL,[Month] [int] NOT NULL,[UserTranfer] [nvarchar](50) NULL," &
                    " [Date_] [datetime] NULL," &
                    " CONSTRAINT [PK_Tmp_SummerObririoDetial] PRIMARY KEY CLUSTERED" &
                    " ([PersonID] ASC,[Year] ASC,[Month] ASC" &
                    " )" &
                    " ) ON [PRIMARY] "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If
            ' For TypeProcess 222, converts each listed TAM_SetDiligent column to float null with
            ' a separate statement. A missing or unconvertible column fails alone and does not
            ' stop the others.
            If M_Declared.LoginTime.TypeProcess = 222 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Each column converts in its own transaction, so a failure here leaves the
                    ' remaining columns to be tried in the blocks below.
                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  NoIN_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  NoinBreak_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  NoOut_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  NooutBreak_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  CountAddTimeinout  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  Late_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  LateBreak_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  Early_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  EarlyBreak_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                ' Builds the column name from the counter. Example: i = 7 gives "ALTER TABLE
                ' TAM_SetDiligent  ALTER COLUMN  L7_B  float null". Covers L1_B through L20_B,
                ' each in its own transaction.
                For i As Integer = 1 To 20

                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()

                        cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  L" & i & "_B  float null"

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()


                    Catch ex As Exception
                        ' A failure for one index is rolled back and the loop moves to the next
                        ' index.
                        cExecute.Rollback()
                    End Try

                Next

                ' Absent_B is handled after the loop; the order does not matter because each
                ' statement is independent.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  Absent_B  float null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If

        End If

    End Sub
#End Region
#Region "Update 2022- 10"
    ''' <summary>
    ''' Three threshold blocks (438, 439, 440) with no TypeProcess check, so they apply to every
    ''' TypeProcess. Example: a marker of 439 skips the view rebuild and runs the leave-column and
    ''' Meno_AppHR steps.
    ''' </summary>
    Public Sub Update2022_10()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 438 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' CREATE VIEW fails if the view exists, so the old definition is dropped first. If
                ' there is no view, the failed DROP is rolled back and the CREATE below still
                ' runs.
                cmdsqlStr = "  DROP VIEW  TAP_AllLeave "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The view unions TAM_TimeDay rows with TAP_LeaveHistory rows. Columns the history
                ' table lacks are filled with constants (0, null, 'N', '') so both SELECTs have
                ' the same column count and order. Column names come from the first SELECT. UNION,
                ' not UNION ALL, removes rows that are identical across all columns.
                cmdsqlStr = " CREATE VIEW dbo.TAP_AllLeave AS (" &
" select PersonID,Late_TimeIn,C_Late,Beforce_TimeOut,C_Beforce,C_DayAbs_D," &
    "LeaveI1,LeaveI2,LeaveI3,LeaveI4,LeaveI5,LeaveI6,LeaveI7,LeaveI8,LeaveI9,LeaveI10,LeaveI11,LeaveI12,LeaveI13,LeaveI14,LeaveI15,LeaveI16,LeaveI17,LeaveI18,LeaveI19,LeaveI20," &
    "LeaveD1,LeaveD2,LeaveD3,LeaveD4,LeaveD5,LeaveD6,LeaveD7,LeaveD8,LeaveD9,LeaveD10,LeaveD11,LeaveD12,LeaveD13,LeaveD14,LeaveD15,LeaveD16,LeaveD17,LeaveD18,LeaveD19,LeaveD20,WorkDay,0 as Year_ , TypeOT,C_DayInc_D,ckno_Timein,ckno_Timeout,StatusinOut ,ShiftCode , 0 AS Late_Alert,Late_TimeIn_Break,Beforce_TimeOut_Break " &
" ,OTH1 ,OTH2 ,OTH3 ,OTH4 ,OTH5 ,OTH6 ,LeaveI21,LeaveD21 ,Late_TimeIn_Cut,Beforce_TimeOut_Cut  ,Doc_Sick   ,tmp_1,tmp_2,tmp_3,tmp_4,tmp_5,tmp_6,tmp_7,tmp_8 ,Ck_Day_Dec  " &
" from    TAM_TimeDay union" &
" select PersonID,LATE_TimeIN,C_Late,Beforce_TimeOUT,C_Beforce,C_DayABS_D,LeaveI1,LeaveI2,LeaveI3,LeaveI4,LeaveI5,LeaveI6,LeaveI7,LeaveI8,LeaveI9,LeaveI10,LeaveI11,LeaveI12,LeaveI13,LeaveI14,LeaveI15,LeaveI16,LeaveI17,LeaveI18,LeaveI19,LeaveI20,LeaveD1,LeaveD2,LeaveD3,LeaveD4,LeaveD5,LeaveD6,LeaveD7,LeaveD8,LeaveD9,LeaveD10,LeaveD11,LeaveD12,LeaveD13,LeaveD14,LeaveD15,LeaveD16,LeaveD17,LeaveD18,LeaveD19,LeaveD20" &
",null as WorkDay,Year_ ,'N' as TypeOT,0 as C_DayInc_D,0 as ckno_Timein,0 as ckno_Timeout,'' as StatusinOut ,'' as ShiftCode, " &
" Late_Alert ,0 as Late_TimeIn_Break,0 as Beforce_TimeOut_Break" &
" ,0 as OTH1  ,0 as OTH2 ,0 as OTH3 ,0 as OTH4 ,0 as OTH5 ,0 as OTH6  ,LeaveI21,LeaveD21 " &
",0 as Late_TimeIn_Cut , 0 as Beforce_TimeOut_Cut ,0 as Doc_Sick " &
",0 as tmp_1,0 as tmp_2,0 as tmp_3,0 astmp_4,0 as tmp_5,0 as tmp_6,0 as tmp_7,0 as tmp_8 ,0 as Ck_Day_Dec  " &
"from TAP_LeaveHistory)"


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' If CREATE VIEW fails, the drop above has already been committed in its own
                ' transaction, so the view is left absent.
                cExecute.Rollback()
            End Try

        End If

        ' Adds ckShowLeavType1 through ckShowLeavType4 as nullable bit columns, then fills their
        ' NULLs in a second loop.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 439 Then

            For i As Integer = 1 To 4

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Example: i = 3 gives "ALTER TABLE  TAM_Leave  Add  ckShowLeavType3 bit
                    ' null". A column that already exists makes the ADD fail, and that failure is
                    ' swallowed.
                    cmdsqlStr = "ALTER TABLE  TAM_Leave  Add  ckShowLeavType" & i & " bit null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()

                End Try
            Next

            ' This loop must follow the ADD loop, because the UPDATE names the new columns. Each
            ' column is updated in a separate command, after its ADD has been committed.
            For i As Integer = 1 To 4

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Sets only NULL values to 0 and leaves rows that already hold a value alone,
                    ' so running it again changes nothing. Example: i = 2 gives "Update TAM_Leave
                    ' set ckShowLeavType2=0 Where  ckShowLeavType2 is null".
                    cmdsqlStr = "Update TAM_Leave  set ckShowLeavType" & i & "=0 Where  ckShowLeavType" & i & " is null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()

                End Try
            Next

        End If

        ' Runs for markers of 440 and below, including every database that also ran the earlier
        ' blocks of this method.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 440 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Adds a nullable varchar(250) column to TAP_OTNormal, so existing rows get NULL.
                ' If the column is already present, the failure is caught below.
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  Add  Meno_AppHR  varchar(250) null"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' The rollback and the silent catch match the pattern above, so the method always
                ' returns normally whether or not the column was added.
                cExecute.Rollback()

            End Try

        End If

    End Sub
#End Region

#End Region

End Class
