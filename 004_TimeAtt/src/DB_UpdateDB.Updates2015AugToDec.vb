' Brings the time-attendance database schema up through the late-2015 levels by adding columns,
' tables, a SQL function, and permission and menu rows. Each public Sub groups its steps by
' threshold, and a step runs only while Module_Telrovik.ckLase_UpdateinDataBase is at or below
' that step's number. A database at level 258 therefore skips the 253 to 257 blocks and runs 258
' onward. Every statement goes through a new connExecute held in the shared cExecute variable, and
' any exception from one step is caught and dropped so the later steps still run. Update2015_11
' creates Tmp_ReportLeave at level 258 and Update2015_12 adds a column to it at 262, so
' Update2015_11 must run first.
Imports System.Data.SqlClient


Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Covers levels 260 to 263: attendance figures on TAP_WorkPigeon, a leave flag, the leave
    ''' time-setting and remark tables, and the CTime function. The blocks are cumulative, so a
    ''' database at 261 skips the 260 block and runs the 261, 262 and 263 blocks in that order.
    ''' </summary>
    Public Sub Update2015_12()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 260 Then
            ' Each ALTER sits in its own Try with an empty Catch. When the column already exists
            ' from an earlier run, the error is dropped and the following steps still execute.
            ' Steps committed before a failure stay in place.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  PNM_Cmb4  add ManchineNoforWorkCenter varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try


            ' This block and the next three add the remaining nullable float columns to
            ' TAP_WorkPigeon one at a time, so a column that is already present does not stop the
            ' others.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add LeaveI  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add LeaveD  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add Absent  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add Late  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The column is created with the spelling Beforce, and that is the name any query
                ' against TAP_WorkPigeon has to use.
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add Beforce  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 261 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_Leave  add CKOverLeave_notSave  bit null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 262 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Tmp_ReportLeave is created by Update2015_11 at level 258. If the table does not
                ' exist yet, this ALTER raises, the empty Catch hides the error, and the table is
                ' left without HP.
                cmdsqlStr = "ALTER TABLE  Tmp_ReportLeave  add HP varchar(10) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' IDSETLeave is an identity column that starts at 1 and rises by 1, so inserts
                ' must not supply it. ID_Leave and ID_Company are required, while the start, end
                ' and total times are optional nvarchar(10) text.
                cmdsqlStr = " CREATE TABLE [dbo].[TAM_Leave_SetTime](" & _
                 "	[IDSETLeave] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                 "	[ID_Leave] [numeric](18, 0) NOT NULL," & _
                 "	[ID_Company] [numeric](18, 0) NOT NULL," & _
                 "	[TimeS] [nvarchar](10) NULL," & _
                 "	[TimeE] [nvarchar](10) NULL," & _
                 "	[TotalTime] [nvarchar](10) NULL," & _
                 "	[Note_] [nvarchar](50) NULL," & _
                     " CONSTRAINT [PK_TAM_Leave_SetTime_1] PRIMARY KEY CLUSTERED " & _
                    " ( [IDSETLeave] ASC ) " & _
                    ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite key on ID_Company and ID_Leave allows at most one remark per leave
                ' within a company. A second insert for the same pair fails on the primary key.
                cmdsqlStr = "CREATE TABLE [dbo].[TAM_LeaveRemark](" & _
                 "	[ID_Company] [numeric](18, 0) NOT NULL, " & _
                  " [ID_Leave] [numeric](18, 0) NOT NULL, " & _
                 "	[Remark] [nvarchar](250) NULL, " & _
                   " CONSTRAINT [PK_TAM_LeaveRemark] PRIMARY KEY CLUSTERED " & _
                    " ( [ID_Company] ASC, " & _
                    " [ID_Leave] ASC ) " & _
                    ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 263 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' CTime turns a count of minutes into hours:minutes text and pads only the
                ' minutes. For 125, 125/60 = 2 and 125%60 = 5; '000'+'5' gives '0005', whose right
                ' two characters are '05', so the result is '2:05'. An input of 600 gives '10:00',
                ' and null, zero or negative input returns an empty string. CREATE FUNCTION has to
                ' be the only statement in its batch, which is why it is sent alone.
                cmdsqlStr = " CREATE FUNCTION [dbo].[CTime](@d1 int)" & _
                            "RETURNS varchar(10)" & _
                            " AS " & _
                            " BEGIN   " & _
                            " if  @d1 is null or  @d1<=0 " & _
                            " begin  return ''   End" & _
                            " return  " & _
                            " CONVERT(varchar(10), (@d1 / 60) )+ ':' " & _
                            "  +" & _
                            "   right(('000'+ CONVERT(varchar(10), (@d1 % 60))) ,2)" & _
                            " End"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' Unlike the earlier blocks in this Sub, this step rolls back on failure. On
                ' reruns, CREATE fails here because CTime already exists.
                cExecute.Rollback()
            End Try
            ' Runs after the Try whether or not the step failed. It applies to the connExecute
            ' created for CTime and is the only Close in this Sub.
            cExecute.Close()
        End If
    End Sub
    ''' <summary>
    ''' Covers levels 255 to 259: settings on TAM_SETUPCompany, a menu row, the DRAVOFEN job columns
    ''' and permission, and the Tmp_ReportLeave report table with its leave columns.
    ''' </summary>
    Public Sub Update2015_11()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 255 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The column is a nullable bit with no default, so existing company rows read NULL
                ' until the column is set.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add CKLateOTSP1 bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 256 Then
            ' The menu row is added only for databases whose E_TigerTypeCase_ForDatabase is 17.
            ' Other databases skip it even at level 256.
            If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 17 Then
                Try
                    Dim dat_ As New DataSet
                    Dim my_data As Mydata = New Mydata(adoConn, "", "")
                    sqlStr = "SELECT * FROM  ADM_Menu_Telrovik  Where Menu_Code='TA4_15' and Menu_Prog='TA' "
                    my_data.GetDataset(dat_, sqlStr, "ADM_Menu_Telrovik", False)
                    ' Checking for an existing TA4_15 row under program TA keeps reruns from
                    ' inserting a second menu entry. Unlike the schema steps, this insert runs
                    ' without BeginTransaction or Commit.
                    If dat_.Tables("ADM_Menu_Telrovik").Rows.Count <= 0 Then
                        cExecute = New connExecute("")
                        cmdsqlStr = " INSERT INTO ADM_Menu_Telrovik(Menu_Code,Menu_NameT,Menu_NameE,Menu_Prog,Ord) VALUES('TA4_15','อนุมัติการขอเปลี่ยนวันหยุด','อนุมัติการขอเปลี่ยนวันหยุด','TA',212)"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                End Try
            End If
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 257 Then

            ' Only databases with TypeProcess 174 get the DRAVOFENJob permission, the Doc, Company and
            ' Time job columns and the TAM_NoteDRAVOFEN table.
            If M_Declared.LoginTime.TypeProcess = 174 Then
                Dim dat3 As New DataSet
                Dim my_data3 As Mydata = New Mydata(adoConn, "", "")
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'DRAVOFENJob'"
                my_data3.GetDataset(dat3, sqlStr, "ADM_Program", False)
                ' Skips the insert when DRAVOFENJob already exists, so repeated runs add no duplicate
                ' ProCode.
                If dat3.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " & _
                       " VALUES('DRAVOFENJob', 'สามารถเห็นเงิน Job(DRAVOFEN)', 'สามารถเห็นเงิน Job(DRAVOFEN)')"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        ' A failed insert is rolled back, so the permission row is either fully
                        ' added or absent.
                        cExecute.Rollback()
                    End Try
                End If
                ' Three passes add Doc_1 to Doc_3, Company_1 to Company_3 and Time_1 to Time_3,
                ' nine columns in all. Time_n starts as varchar(30) and is widened to varchar(60)
                ' at level 259.
                For i As Integer = 1 To 3
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = "ALTER TABLE  TAP_Job_DRAVOFEN  add Doc_" & i & " varchar(50) null "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                    End Try

                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = "ALTER TABLE  TAP_Job_DRAVOFEN  add Company_" & i & " varchar(100) null "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                    End Try

                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = "ALTER TABLE  TAP_Job_DRAVOFEN  add Time_" & i & " varchar(30) null "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                    End Try
                Next

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' NOTE_ itself is the clustered primary key, so each note text may appear only
                    ' once. Uniqueness is compared under the Thai_CI_AS collation, which is
                    ' case-insensitive and accent-sensitive.
                    cmdsqlStr = " CREATE TABLE [TAM_NoteDRAVOFEN] ([NOTE_] [nvarchar] (100) COLLATE Thai_CI_AS NOT NULL ,CONSTRAINT [PK_TAM_NoteDRAVOFEN] PRIMARY KEY  CLUSTERED " & _
                    " ([NOTE_] )  ON [PRIMARY]  ) ON [PRIMARY]"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' This closes the connExecute from the CREATE TABLE step, the last one created
                ' inside the TypeProcess branch.
                cExecute.Close()
            End If

            ' The two leave-date settings are added for every database at level 257, outside the
            ' TypeProcess 174 branch.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  DateLeave1_M  datetime  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  DateLeaveOther_M  datetime  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 258 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The table is created with only its key columns, PersonID and Com, which together
                ' identify one row. The loop below and Update2015_12 add the rest of its columns.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_ReportLeave](" & _
                 "  [PersonID] [numeric](18, 0) NOT NULL, " & _
                 "	[Com] [nvarchar](50) NOT NULL, " & _
                      " CONSTRAINT [PK_Tmp_ReportLeave] PRIMARY KEY CLUSTERED " & _
                    " ([PersonID] ASC," & _
                    " [Com] ASC )) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try


            ' Twenty-one passes add Leave1 to Leave21, LeaveUse1 to LeaveUse21 and LeaveTotal1 to
            ' LeaveTotal21, 63 varchar(20) columns in all. For example, when i is 7 the statements
            ' name Leave7, LeaveUse7 and LeaveTotal7, because the Integer is concatenated into the
            ' SQL text.
            For i As Integer = 1 To 21
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  Tmp_ReportLeave  add Leave" & i & " varchar(20) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  Tmp_ReportLeave  add LeaveUse" & i & " varchar(20) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  Tmp_ReportLeave  add LeaveTotal" & i & " varchar(20) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
            Next
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 259 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ShowStartLeaveM is a nullable datetime, so existing company rows start as NULL.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  ShowStartLeaveM  datetime  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try

            ' Widens Time_1 to Time_3 from varchar(30) to varchar(60). This step is not limited to
            ' TypeProcess 174. On databases where the level-257 branch never added these columns,
            ' ALTER COLUMN raises and the empty Catch skips it.
            For i As Integer = 1 To 3
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_Job_DRAVOFEN  ALTER COLUMN Time_" & i & " varchar(60) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try

            Next
        End If
    End Sub
    ''' <summary>
    ''' A single level-254 step that adds a nullable float FoodDEC column to TMP_SEECalToPayroll. If
    ''' the column already exists, the ALTER fails and the error is dropped.
    ''' </summary>
    Public Sub Update2015_9()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 254 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TMP_SEECalToPayroll  add FoodDEC float null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception


            End Try
        End If

    End Sub
    ''' <summary>
    ''' A single level-253 step, the lowest threshold in this file, that adds the nullable bit
    ''' CkDEC_CutOT to TAM_SETUPCompany. Reruns on an already updated database fail silently in the
    ''' empty Catch.
    ''' </summary>
    Public Sub Update2015_8()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 253 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add CkDEC_CutOT bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception


            End Try
        End If

    End Sub


End Class
