' Brings the database schema forward through three cumulative tiers keyed on
' ckLase_UpdateinDataBase: a value of 343 or less runs every block, 344 runs the last two, 345
' runs only the last, and anything higher runs nothing. Each schema statement is sent through a
' connExecute held in the shared cExecute field, with the SQL text staged in the shared cmdsqlStr
' field. Every statement sits in its own Try, so a failure such as a column or table that already
' exists is caught, Rollback is called, and the next statement still runs. Some steps wrap the
' statement in an explicit BeginTransaction/Transaction/Commit sequence, while the others execute
' it directly.
Partial Public Class DB_UpdateDB


    Sub Update2018_8()

        ' First tier. Because the tiers use <= rather than equality, a database at 343 also falls
        ' into the 344 and 345 blocks below, so the blocks must stay in ascending order.
        If ckLase_UpdateinDataBase <= 343 Then


            Try
                ' The transactional pattern used here and in the 345 tier calls BeginTransaction,
                ' sets sqlStr, then calls cmdConnection, Transaction, ExecuteNonQuery and Commit
                ' in that order. Each copy of the block keeps this same sequence.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This narrows or widens Shift_Code to varchar(11) and makes it nullable. If
                ' existing rows hold longer values, SQL Server rejects the change, and the Catch
                ' rolls it back.
                cmdsqlStr = " ALTER TABLE   TAM_Shift  ALTER COLUMN Shift_Code varchar(11) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Close sits after End Try, so it runs whether the statement committed or was rolled
            ' back, before a fresh connExecute is created for the next step.
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' CM1 and CM2 are added to Tmp_exportV in separate blocks, so one can succeed even
                ' if the other already exists.
                cmdsqlStr = "ALTER TABLE  Tmp_exportV  add  CM1   [nvarchar](250)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  Tmp_exportV  add  CM2   [nvarchar](250)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' InsertMenu_Telrovik is not inside a Try. Any exception it raises leaves the procedure and
            ' skips every later step, including the 344 and 345 blocks.
            If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 45 Then
                ' This runs only when the tiger type case equals 45. It passes a menu group, a
                ' key, the same caption twice and an order value to InsertMenu_Telrovik.
                InsertMenu_Telrovik("TA", "TA2_10", "สรุปผลวันทำงาน/Export", "สรุปผลวันทำงาน/Export", 110)
            End If

            ' Adds the columns T21 through T50, which is 30 columns. For example, i = 21 builds
            ' "ALTER TABLE tmp_ShuttleServiceTotal Add  T21 [nvarchar](20) NULL". Each iteration
            ' gets its own connExecute, so a column that already exists fails alone and does not
            ' stop the loop.
            For i As Integer = 21 To 50
                ' Here the connExecute is constructed outside the Try, and no BeginTransaction is
                ' issued before the statement.
                cExecute = New connExecute("")
                Try
                    cmdsqlStr = "ALTER TABLE tmp_ShuttleServiceTotal Add  T" & i & " [nvarchar](20) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next

            ' Adds BusCount1 through BusCount50 to the same table, which is 50 columns. Each one
            ' uses its own connection and its own error handling, as in the T-column loop.
            For i As Integer = 1 To 50
                cExecute = New connExecute("")
                Try
                    cmdsqlStr = "ALTER TABLE tmp_ShuttleServiceTotal Add BusCount" & i & " [nvarchar](20) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next


            ' The four tmp_ShuttleService columns below are added one per connection, so each
            ' succeeds or fails independently.
            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  GroupTime [nvarchar](20) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  Ckount [nvarchar](1) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  Station [nvarchar](50) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  Mobile_ [nvarchar](20) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' This single connExecute is reused for six statements, from the TAP_BusChange column
            ' through Food3. It is not closed until after the last of them.
            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE TAP_BusChange Add  note_ [nvarchar](20) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                ' Sets Type_Food to varchar(3). The step after it adds type_food to tap_otnormal
                ' with the same width.
                cmdsqlStr = "ALTER TABLE  Tmp_Eltezo_setFood  ALTER  COLUMN Type_Food varchar(3) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try

                cmdsqlStr = "   Alter TABLE [tap_otnormal] add type_food varchar(3) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                ' Food1, Food2 and Food3 are added to tmp_FoodElteZo in separate Try blocks, so an
                ' existing column does not block the remaining ones.
                cmdsqlStr = "   Alter TABLE [tmp_FoodElteZo] add Food1 varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cmdsqlStr = "   Alter TABLE [tmp_FoodElteZo] add Food2 varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cmdsqlStr = "   Alter TABLE [tmp_FoodElteZo] add Food3 varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' This Close releases the connection that has served every statement since the
            ' TAP_BusChange step.
            cExecute.Close()


        End If

        ' Second tier. It runs for databases at 344 or lower, including those that just ran the
        ' first tier.
        If ckLase_UpdateinDataBase <= 344 Then


            cExecute = New connExecute("")
            Try
                ' Adds a nullable datetime column to TAM_SETUPCompany. Existing rows get NULL.
                cmdsqlStr = "ALTER TABLE TAM_SETUPCompany Add  ShowStartLeaveWEB  [datetime] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                ' TAM_GroupProduct1 and TAM_GroupProduct2 each receive a nullable bit Status
                ' column in separate steps.
                cmdsqlStr = "ALTER TABLE TAM_GroupProduct1  Add  Status  [bit] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE TAM_GroupProduct2 Add  Status  [bit] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()


        End If

        ' Third tier. It runs for databases at 345 or lower, which includes every database that
        ' ran either earlier tier.
        If ckLase_UpdateinDataBase <= 345 Then


            cExecute = New connExecute("")
            Try
                ' Creates Tmp_InDirect with a composite clustered key on PersonID and
                ' TAM_GroupProduct2ID, so each person–group pair can appear only once. If the
                ' table already exists, the CREATE fails and the Catch lets the tier continue.
                cmdsqlStr = " CREATE TABLE  [Tmp_InDirect]( [PersonID] [numeric](18, 0) NOT NULL, [TAM_GroupProduct2ID] [numeric](18, 0) NOT NULL, CONSTRAINT [PK_Tmp_InDirect] PRIMARY KEY CLUSTERED  ( [PersonID] ASC,	[TAM_GroupProduct2ID] ASC ) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                ' Creates tmp_CostJob keyed on year, month, both group ids, TypeID and PersonID,
                ' with nullable float pairs H/SH and O/SH for indexes 1 to 3. The later SHP, OTP,
                ' CM1 and CM2 additions target this table, so this CREATE has to come before them.
                cmdsqlStr = "CREATE TABLE  [tmp_CostJob](	[Y_] [int] NOT NULL,	[M_] [int] NOT NULL,	[TAM_GroupProduct1ID] [numeric](18, 0) NOT NULL,	[TAM_GroupProduct2ID] [numeric](18, 0) NOT NULL,	[TypeID] [nvarchar](10) NOT NULL,	[PersonID] [numeric](18, 0) NOT NULL,	[H1] [float] NULL,	[SH1] [float] NULL,	[H2] [float] NULL,	[SH2] [float] NULL,	[H3] [float] NULL,	[SH3] [float] NULL, [O1] [float] NULL,	[SO1] [float] NULL,	[O2] [float] NULL,	[SO2] [float] NULL,	[O3] [float] NULL,	[SO3] [float] NULL, CONSTRAINT [PK_tmp_CostJob] PRIMARY KEY CLUSTERED (	[Y_] ASC,	[M_] ASC,	[TAM_GroupProduct1ID] ASC,	[TAM_GroupProduct2ID] ASC,	[TypeID] ASC,	[PersonID] ASC )  ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()


            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds Account_CodeOT as nullable nvarchar(20) to TAM_GroupProduct2, the table
                ' that received Status in the second tier.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  Account_CodeOT   nvarchar(20)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' SHP and OTP are added as nullable float columns to tmp_CostJob. They sit beside
                ' the per-index hour and OT floats created above.
                cmdsqlStr = "ALTER TABLE  tmp_CostJob  add  SHP   float  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  tmp_CostJob  add  OTP   float  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' CM1 and CM2 on tmp_CostJob are nvarchar(50). This differs from the nvarchar(250)
                ' columns of the same names added to Tmp_exportV in the first tier.
                cmdsqlStr = "ALTER TABLE  tmp_CostJob  add  CM1  nvarchar(50)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  tmp_CostJob  add  CM2  nvarchar(50)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds SN as nullable nvarchar(200) to TAM_GroupProduct2, ahead of its paired date
                ' columns.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  SN   nvarchar(200)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' SN_SDate and SN_EDate are added as a pair of nullable datetime columns in
                ' separate transactions, so one may exist without the other if a step fails.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  SN_SDate  [datetime] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  SN_EDate  [datetime] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()



        End If


    End Sub


End Class
