' Brings an existing database schema forward by running numbered groups of DDL and data
' statements, each gated on ckLase_UpdateinDataBase being at or below the group's number, so a
' database at an older level gets every later group and one already past a number skips it. Every
' ALTER, CREATE and INSERT gets its own new connExecute and goes through BeginTransaction, sqlStr,
' cmdConnection, Transaction, ExecuteNonQuery and Commit in that order, with a Catch that calls
' Rollback and drops the exception. Because failures are handled one statement at a time, a column
' that already exists or a conversion that fails leaves just that step undone while the others
' still run. cExecute, cmdsqlStr and sqlStr are not declared in these methods, so they hold state
' from outside them and are overwritten block by block. Update2018_11 covers levels 360 to 362 and
' Update2018_12 covers levels 363 to 368.
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Runs the groups for levels 363, 364, 367 and 368. With ckLase_UpdateinDataBase at 365, for
    ''' example, only the 367 and 368 groups run, since 365 is above 363 and 364. The method reads
    ''' that level but never changes it.
    ''' </summary>
    Sub Update2018_12()
        '------------------------------------------------------------------------------------------------------------------------------
        '--------------------------------------------------- Update 2018_12 -------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------------------------------

        '--------------- 1. Shifter ------------------------
        If ckLase_UpdateinDataBase <= 363 Then
            ' Every block below repeats this order unchanged: a new connExecute, BeginTransaction,
            ' the SQL text into sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit.
            ' Keep that order when adding a block, since each block starts from its own new
            ' instance.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' ALTER COLUMN restates the whole column definition. If existing Note_ values
                ' cannot fit the new type, SQL Server rejects the statement and the Catch rolls it
                ' back, leaving the column as it was.
                cmdsqlStr = "ALTER TABLE  TMP_Service  ALTER COLUMN  Note_  varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                ' Rollback runs on the instance assigned at the top of this Try. The exception is
                ' dropped, so the next block still runs and the caller gets no sign that this
                ' change was skipped.
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' The trailing null in the restated definition is what keeps LeaveD nullable after
                ' the change; leaving it out would let the column fall back to the server's
                ' default nullability.
                cmdsqlStr = "ALTER TABLE  TMP_Service  ALTER COLUMN  LeaveD  varchar(50) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            ' ADD fails if Shift_Web already exists on PNM_Cmb3. A rerun of this group therefore
            ' ends in the Catch for this statement instead of creating a second column.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  PNM_Cmb3  Add  Shift_Web  varchar(1000) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try
        End If
        '--------------------------------------------------------------------------------------------------------


        '--------------- 2. TAM_GroupProduct1 ----------------------------------------------------------
        If ckLase_UpdateinDataBase <= 364 Then
            ' The ten TAM_GroupProduct1 columns are added in separate transactions. If PO_No
            ' already exists, for instance, its ADD fails and rolls back while PO_Date through
            ' Factory are still added.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  PO_No  varchar(100) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            ' PO_Date is the one datetime column in this group.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  PO_Date  datetime null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  Purchaser  varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  Owner  varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  Work_Description  varchar(1000) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            ' Total_Weight is the one float column in this group; apart from PO_Date, the other
            ' eight are varchar of varying lengths.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  Total_Weight float  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  Delivery_Time varchar(250)  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  Ref_Quotation  varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  Plant_Location  varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct1  Add  Factory  varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try

        End If
        '-------------------------------------------------------------------------------------------------------

        '-------------------------- 3. ADM_Program -------------------------------------------------------------
        If ckLase_UpdateinDataBase <= 367 Then
            ' The program row is added only when LoginTime.TypeProcess equals TypeProcess.FTA.
            ' Other process types skip it even though their level passes 367, and nothing else in
            ' this file adds it.
            If LoginTime.TypeProcess = TypeProcess.FTA Then
                Dim dt As New DataSet
                ' The lookup goes through Mydata on adoConn, not through connExecute, so it runs
                ' outside the transaction that the insert uses.
                Dim my As New Mydata(adoConn)

                ' The lookup comes first so a rerun does not insert a second 'TeltezoWork' row.
                ' The INSERT below must use the same ProCode as this check.
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = " & "'TeltezoWork'"
                my.GetDataset(dt, sqlStr, "ADM_Program")
                ' A count of 0 is the only case that reaches the insert; one or more matching rows
                ' skip it.
                If dt.Tables("ADM_Program").Rows.Count <= 0 Then
                    '----------------------
                    '--1.1 Add Data.
                    '----------------------
                    Try
                        cExecute = New connExecute
                        cExecute.BeginTransaction()
                        ' ProName and ProName_E get the same text. Columns not named in the list
                        ' are left to their defaults or null.
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " & _
                                                         " VALUES('TeltezoWork', 'ข้อมูลการบันทึก Project', 'ข้อมูลการบันทึก Project')"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As System.Exception
                        cExecute.Rollback()
                    End Try
                    '----------------------
                End If
            End If
        End If

        ' Adds 31 day columns to Tmp_Shift, one per loop pass, each in its own transaction.
        If ckLase_UpdateinDataBase <= 368 Then
            ' The name is built from the loop index. For i = 5 the statement reads "ALTER TABLE
            ' Tmp_Shift  Add  S5  varchar(10) null", so the columns run S1 to S31 with no gaps.
            For i As Integer = 1 To 31 '-- Shiftไทค์ 31 วัน (S1 ไป S31)
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    '-- Add.
                    cmdsqlStr = "ALTER TABLE  Tmp_Shift  Add  S" & i & "  varchar(10) null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As System.Exception
                    ' Only the failing column is rolled back. If S1 to S10 already exist, those
                    ' ten passes end here and S11 to S31 are still added.
                    cExecute.Rollback()
                End Try
            Next
        End If

        '-----------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Runs the groups for levels 360, 361 and 362. With ckLase_UpdateinDataBase at 361, the
    ''' TAP_TimeSheet columns are skipped, but the CREATE TABLE and the WorkB change both run.
    ''' </summary>
    Sub Update2018_11()
        '------------------------------------------------------------------------------------------------------------------------------
        '--------------------------------------------------- Update 2018_11 -------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------------------------------
        '--------------- 1. TAP_TimeSheet -----------------------------
        If ckLase_UpdateinDataBase <= 360 Then
            ' Each pass adds three columns, so six passes add 18. For i = 2 they are OT2NH and
            ' OT2NM as int and OT2B as float.
            For i As Integer = 1 To 6
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    '-- Add.
                    cmdsqlStr = "ALTER TABLE TAP_TimeSheet  add  OT" & i & "NH  int Null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As System.Exception
                    cExecute.Rollback()
                End Try
                ' The NM column for the same index gets its own transaction, so it is still added
                ' when the NH column before it failed.
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    '-- Add.
                    cmdsqlStr = "ALTER TABLE TAP_TimeSheet  add  OT" & i & "NM  int Null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As System.Exception
                    cExecute.Rollback()
                End Try
                ' The B column is float, not int like the NH and NM columns for the same index.
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    '-- Add.
                    cmdsqlStr = "ALTER TABLE TAP_TimeSheet  add  OT" & i & "B  float Null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As System.Exception
                    cExecute.Rollback()
                End Try
            Next


            ' ObmevikTypeEmp is nvarchar(1), so it holds at most one character.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                '-- Add.
                cmdsqlStr = "ALTER TABLE TAP_TimeSheet  add  ObmevikTypeEmp  nvarchar(1) Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try


        End If
        '--------------------------------------------------------------------------------


        If ckLase_UpdateinDataBase <= 361 Then
            '-------------------------------------------------------------------------------------------------------
            '---------1.01 Create Table TAP_WorkTeltezo.

            Try
                ' The primary key spans PersonID, work_Date, both TAM_GroupProduct IDs and
                ' Work_TimeS. A person can log several entries for one product pair on one day
                ' only with different Work_TimeS values; a second row that matches all five values
                ' is rejected.
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' The XML literal only serves as a multi-line string, and sqlElement.Value returns its
                ' text. A bare < or & in the SQL would be read as XML markup and break the
                ' literal. The same holds for the <%= embedded-expression syntax.
                Dim sqlElement As XElement = <x>
                                         CREATE TABLE [dbo].[TAP_WorkTeltezo](
	                                         [PersonID] [numeric](18, 0) NOT NULL,
	                                         [work_Date] [datetime] NOT NULL,
	                                         [TAM_GroupProduct1ID] [numeric](18, 0) NOT NULL,
	                                         [TAM_GroupProduct2ID] [numeric](18, 0) NOT NULL,
	                                         [Work_TimeS] [varchar](6) NOT NULL,
	                                         [Work_TimeE] [varchar](6) NULL,
	                                         [Work_TimeTotal] [varchar](6) NULL,
	                                         [Work_DateTimeS] [datetime] NULL,
	                                         [Work_DateTimeE] [datetime] NULL,
	                                         [TAM_GroupProduct1_Code] [nvarchar](10) NULL,
	                                         [Memo_] [nvarchar](250) NULL,
                                          CONSTRAINT [PK_TAP_WorkTeltezo] PRIMARY KEY CLUSTERED 
                                         (
	                                         [PersonID] ASC,
	                                         [work_Date] ASC,
	                                         [TAM_GroupProduct1ID] ASC,
	                                         [TAM_GroupProduct2ID] ASC,
	                                         [Work_TimeS] ASC
                                         ) 
                                         ) ON [PRIMARY]
                                         </x>

                ' Value returns the text with its surrounding spaces and line breaks, which SQL
                ' Server ignores; calling ToString on that String returns it unchanged.
                cmdsqlStr = sqlElement.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                ' CREATE TABLE fails if TAP_WorkTeltezo already exists, so on a rerun of this
                ' group the statement ends here and the existing table is left as it is.
                cExecute.Rollback()
            End Try
            ' Close sits after the Try block, so it runs whether the CREATE committed or rolled
            ' back.
            cExecute.Close()
        End If
        '---------------------------------------------------------

        If ckLase_UpdateinDataBase <= 362 Then
            ' Unlike the other WorkB-free blocks, this one only changes a column type. Existing
            ' WorkB values must convert to float, or the statement fails and rolls back.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' ALTER COLUMN restates the full definition, so float null both sets the type and
                ' keeps WorkB nullable.
                cmdsqlStr = "ALTER TABLE  TAP_TimeSheet  ALTER COLUMN  WorkB float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                ' As elsewhere, the exception is dropped here and the method ends normally,
                ' whether or not WorkB was changed.
                cExecute.Rollback()
            End Try
        End If
    End Sub
End Class
