' Schema and data upgrade steps for the time-attendance database, with one method per 2014 month.
' Each step is guarded by a test of the form ckLase_UpdateinDataBase <= N, so a step runs when the
' counter is N or lower and is skipped once the counter is higher. Nearly every step follows one
' pattern: put SQL in cmdsqlStr, give it to a fresh connExecute through sqlStr, call
' cmdConnection, then ExecuteNonQuery, with BeginTransaction, Transaction and Commit around it
' where present and Rollback in the Catch. Each statement has its own Try, so one failing
' statement (for example, adding a column that already exists) is swallowed and the statements
' after it still run. The methods share the form fields cExecute, cmdsqlStr and
' ckLase_UpdateinDataBase, and none of them calls another.
Option Strict Off
Option Explicit On

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rewrites the two label columns of one mapping row in ADM_ExcelTAM, the row keyed by
    ''' Columns_Excel = 'TAP_LeaveForm.Type_Money'.
    ''' </summary>
    Sub Update2014_12()
        ' Level 240 is the highest threshold in this file, so only a counter of 240 or lower
        ' reaches this rewrite.
        If ckLase_UpdateinDataBase <= 240 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' Fixed text values are written in place rather than inserted, so running the step
                ' again only rewrites the same values. If no row has that key, the update simply
                ' changes nothing.
                cmdsqlStr = " Update ADM_ExcelTAM  set Columns_T = '1 ไม่หักเงิน' , Columns_E ='Payment' Where  Columns_Excel = 'TAP_LeaveForm.Type_Money'"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' An error during the update lands here, and the method returns without retrying.
                cExecute.Rollback()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Holds three independent steps at levels 237, 238 and 239. For example, a counter of 238
    ''' skips the table creation but still adds Confirm_Day and Year_Leave4.
    ''' </summary>
    Sub Update2014_11()

        If ckLase_UpdateinDataBase <= 237 Then

            Try
                'ตารางบันทึกรายการดำเนิน Timesheet
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' TAP_TimeSheet_Confirm is keyed by ID_TimeSheet alone, which is numeric and has
                ' no IDENTITY, so whoever inserts rows must supply a unique ID. Year, month and
                ' period are kept as short varchar(4) text, not as numbers or dates.
                cmdsqlStr = " CREATE TABLE [TAP_TimeSheet_Confirm]( " & _
                            " [ID_TimeSheet] [numeric](18, 0) NOT NULL Primary key, " & _
                             " [TSYear] [varchar](4) NULL, " & _
                             " [TSMonth] [varchar](4) NULL," & _
                             " [TSPeriod] [varchar](4) NULL,"



                ' Appends the remaining columns and the closing parenthesis to the first half of
                ' the CREATE TABLE string. Both halves must be joined before sqlStr is set,
                ' otherwise the statement would be incomplete.
                cmdsqlStr = cmdsqlStr & _
                    "[PersonID] [numeric](18, 0) NULL," & _
                    " [ApprovePersonID] [numeric](18, 0) NULL, [ApproveDateTime] [datetime] NULL, [Memo] [varchar](600) NULL" & _
                    ") "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 238 Then
            'ตารางใส่วันที่กำหนด การยืนยัน Timehsheet
            'Day_Confirm Time Sheet
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' Confirm_Day is nullable varchar(5), so existing TAM_SETUPCompany rows get NULL
                ' until a value is set elsewhere.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add Confirm_Day varchar(5) null"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        ' Adds Year_Leave4 as nullable text to TAP_DataTime, gated separately at 239.
        If ckLase_UpdateinDataBase <= 239 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_DataTime  add Year_Leave4 varchar(10) null"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Two gated groups: one shift column at level 230, then three food columns at level 231.
    ''' </summary>
    Sub Update2014_06()
        If ckLase_UpdateinDataBase <= 230 Then

            Try
                'ตารางกะทำงาน
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' The column is added as nullable varchar(50), so existing shift rows keep NULL
                ' here.
                cmdsqlStr = "ALTER TABLE  TAM_Shift  add CompatrOTBreakToMoney varchar(50) null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' The three ALTERs on tmp_ZenvolorFood share one gate but each has its own Try. If
        ' Food_Day already exists, Food_OVOT and Count_OVOT are still attempted.
        If ckLase_UpdateinDataBase <= 231 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  tmp_ZenvolorFood  add Food_Day  float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  tmp_ZenvolorFood  add Food_OVOT  float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  tmp_ZenvolorFood  add Count_OVOT  float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Adds eight placeholder float columns, tmp_1 to tmp_8, to TAM_TimeDay at level 227. It then
    ''' widens TimeOT on TAM_TimeDay_tmp at level 228 and adds an approval date to TAP_OTNormal at
    ''' level 229.
    ''' </summary>
    Sub Update2014_05()

        ' The eight ALTERs differ only in the column name and are run one at a time. A failure on
        ' tmp_3, for instance, leaves tmp_1, tmp_2 and tmp_4 to tmp_8 unaffected.
        If ckLase_UpdateinDataBase <= 227 Then
            'ตาราง timedayc
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_1 float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            'ตาราง timedayc
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_2 float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            'ตาราง timedayc
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_3 float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            'ตาราง timedayc
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_4 float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            'ตาราง timedayc
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_5 float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            'ตาราง timedayc
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_6 float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            'ตาราง timedayc
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_7 float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            'ตาราง timedayc
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_8 float null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        ' This step changes an existing column's type instead of adding one: TimeOT becomes
        ' varchar(25) and nullable. The ALTER COLUMN fails if stored values cannot convert to the
        ' new type.
        If ckLase_UpdateinDataBase <= 228 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                'ตาราง timedayc
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay_tmp  ALTER COLUMN  TimeOT varchar(25) null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' User_Approve_Date is a nullable DateTime, so rows approved before this step keep NULL
        ' here.
        If ckLase_UpdateinDataBase <= 229 Then

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                'ตาราง tap_OTNormal
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  add User_Approve_Date DateTime null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
    End Sub



    ''' <summary>
    ''' Adds Pwd2 to ADM_User and then fills it, for every user row, with objEncrypt.Encrypt applied
    ''' to the existing pwd value. Unlike the other steps, this one has no transaction calls, and
    ''' its outer Catch is empty, so any failure is silently ignored.
    ''' </summary>
    Sub Update2014_04()

        If ckLase_UpdateinDataBase <= 226 Then

            Try
                cExecute = New connExecute
                ' The ALTER must succeed or already be reflected in the table before the SELECT
                ' below. If ExecuteNonQuery raises here, control jumps to the outer Catch and the
                ' password copy is skipped entirely.
                cmdsqlStr = "alter table ADM_User add Pwd2 varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

                Dim objEncrypt As New MyCrypt

                ' The rows are read and written back through a Mydata object built on adoConn, not
                ' through connExecute.
                Dim Ulgon As New Mydata(adoConn, "", "")
                Dim d As New DataSet
                ' SELECT * loads every ADM_User row into the table named "DataLoad". Because the
                ' ALTER ran first, the result includes the new pwd2 column.
                Ulgon.GetDataset(d, "SELECT * FROM ADM_User", "DataLoad", False)
                Dim row As DataRow
                ' Each row has its own Try, so a row whose value cannot be read or encrypted is
                ' skipped and the loop continues.
                For Each row In d.Tables("DataLoad").Rows
                    Try
                        ' Appending "" turns a DBNull into an empty string in VB. A row is changed
                        ' only when pwd has text and pwd2 is still empty. For example, pwd "abc"
                        ' with pwd2 NULL is filled, while a row that already has pwd2 is left
                        ' alone, so rerunning does not re-encrypt.
                        If row("pwd") & "" <> "" AndAlso row("pwd2") & "" = "" Then
                            row("pwd2") = objEncrypt.Encrypt(CStr(row("pwd") & ""))
                        End If
                    Catch ex As Exception

                    End Try

                Next
                ' Sends only the edited DataSet rows back under the same "DataLoad" name, after
                ' the loop finishes.
                Ulgon.Update(d, "DataLoad")
            Catch ex As Exception

            End Try


        End If

    End Sub


    ''' <summary>
    ''' Mixes counter-gated steps (levels 223, 224 and 225) with one step gated only by
    ''' LoginTime.TypeProcess. That step is tried on every call for that process type, whatever the
    ''' counter value.
    ''' </summary>
    Sub Update2014_03()
        If ckLase_UpdateinDataBase <= 223 Then

            Try
                cExecute = New connExecute
                ' Runs without BeginTransaction or Commit, unlike most steps here, though its
                ' Catch still calls Rollback.
                cmdsqlStr = "ALTER TABLE TAP_TmpSpecial Add WorkHour varchar(5) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' Adds the Ck_processTranferCompany flag and then back-fills it. The UPDATE must run after
        ' the ALTER, because the column must exist first.
        If ckLase_UpdateinDataBase <= 224 Then

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  Ck_processTranferCompany [bit] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' Only rows where the flag is NULL are set to 1. If this step runs again,
                ' companies whose flag was later set to 0 keep that value.
                cmdsqlStr = " Update TAM_SETUPCompany   set  Ck_processTranferCompany =1   FROM    TAM_SETUPCompany   Where Ck_processTranferCompany is null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        ' Creates TAP_Position_Cyretix only for the EmName_VB.P153_SelriZa process type. Since the
        ' check is not tied to the counter, later calls hit the existing table, and the CREATE
        ' falls into the Catch.
        If LoginTime.TypeProcess = EmName_VB.P153_SelriZa Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' The composite primary key on (PositionID, ID_Company) allows one row per
                ' position per company. The fifteen O columns follow the pattern O11 to O53, three
                ' per group across five groups, all nvarchar(10). The vbTab pieces are only
                ' whitespace inside the SQL.
                cmdsqlStr = " CREATE TABLE  [TAP_Position_Cyretix](" & _
                            "[PositionID] [numeric](18, 0) NOT NULL," & _
                            vbTab & "[ID_Company] [numeric](18, 0) NOT NULL," & _
                            vbTab & "[N_Hour] [nvarchar](10) NULL," & _
                            vbTab & "[H_Hour] [nvarchar](10) NULL," & _
                            vbTab & "[O11] [nvarchar](10) NULL," & _
                            vbTab & "[O12] [nvarchar](10) NULL," & _
                            vbTab & "[O13] [nvarchar](10) NULL," & _
                            vbTab & "[O21] [nvarchar](10) NULL," & _
                            vbTab & "[O22] [nvarchar](10) NULL," & _
                            vbTab & "[O23] [nvarchar](10) NULL," & _
                            vbTab & "[O31] [nvarchar](10) NULL," & _
                            vbTab & "[O32] [nvarchar](10) NULL," & _
                            vbTab & "[O33] [nvarchar](10) NULL," & _
                            vbTab & "[O41] [nvarchar](10) NULL," & _
                            vbTab & "[O42] [nvarchar](10) NULL," & _
                            vbTab & "[O43] [nvarchar](10) NULL," & _
                            vbTab & "[O51] [nvarchar](10) NULL," & _
                            vbTab & "[O52] [nvarchar](10) NULL," & _
                            vbTab & "[O53] [nvarchar](10) NULL," & _
                            " CONSTRAINT [PK_TAP_Position_Cyretix] PRIMARY KEY CLUSTERED  " & _
                            "([PositionID] ASC,[ID_Company] ASC  " & _
                            ")) ON [PRIMARY]"


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' Adds two nullable int columns to TAP_TmpSpecial at level 225, each in its own Try.
        If ckLase_UpdateinDataBase <= 225 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE   TAP_TmpSpecial add  Late_TimeIn_Cut [int] NULL "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE   TAP_TmpSpecial add  Beforce_TimeOut_Cut [int] NULL "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' At level 222, adds two approval-text columns, a company flag and a new history table. None
    ''' of the four statements opens a transaction.
    ''' </summary>
    Sub Update2014_02()
        If ckLase_UpdateinDataBase <= 222 Then
            Try

                cExecute = New connExecute
                ' Both TAP_TimeInOut_Approve columns are nullable varchar(250), so existing
                ' approval rows keep NULL in them.
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_ApproveHRMemo varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try

                cExecute = New connExecute
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_ApproveHR varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try

                cExecute = New connExecute
                ' CkHR_AlertTimeInOut is a nullable bit with no back-fill, unlike
                ' Ck_processTranferCompany, so existing companies keep NULL.
                cmdsqlStr = "ALTER TABLE TAM_SETUPCompany Add CkHR_AlertTimeInOut bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try

                cExecute = New connExecute
                ' ID_TimeInOutHistory is an IDENTITY(1,1) key, so inserts leave it out and the
                ' database numbers rows 1, 2, 3 and so on. Each history row records an
                ' ID_TimeInOut, a save time and a PersonID, all NOT NULL.
                cmdsqlStr = "CREATE TABLE [TAP_TimeInOutHistory]([ID_TimeInOutHistory] [numeric](18, 0) IDENTITY(1,1) NOT NULL PRIMARY KEY ," & _
                            "[ID_TimeInOut] [numeric](18, 0) NOT NULL," & _
                            "[DateSave] [datetime] NOT NULL," & _
                            "[PersonID] [numeric](18, 0) NOT NULL" & _
                            ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

    End Sub

End Class
