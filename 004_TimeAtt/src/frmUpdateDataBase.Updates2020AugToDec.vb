' Brings an existing SQL Server schema up to later update numbers by running a fixed series of DDL
' statements, each gated on ckLase_UpdateinDataBase and some also on LoginTime.TypeProcess. Every
' step follows the same pattern: a new connExecute is created and stored in the shared cExecute
' field, a transaction is begun, the SQL text is placed in cmdsqlStr and sqlStr, and the statement
' is executed and committed. Any exception rolls back only that step and is discarded, so the
' following steps still run. Some steps alter tables that an earlier method creates, so
' Update2020_9 can only add its tmp_PayrollSTO columns once Update2020_8 has created that table.
Partial Public Class frmUpdateDataBase
    Inherits Form
#Region "2020"

    ''' <summary>
    ''' Every block here is bounded by the stored update number 413. A database at 414 or above
    ''' skips the whole method. One at 413 or below gets the three service tables when TypeProcess
    ''' matches the enum value, and the two PNM_Level columns when TypeProcess is 291.
    ''' </summary>
    Sub Update2020_12()

        ' The bound is inclusive. A stored 413 still runs this block, and a stored 414 does not.
        If ckLase_UpdateinDataBase <= 413 Then

            ' Three CREATE TABLE steps follow, each in its own Try. If one fails, for example
            ' because its table already exists, it does not stop the next one.
            If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                Try
                    ' A new connExecute for each step keeps each transaction separate. The object
                    ' goes into the shared cExecute field, which the Catch below rolls back.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The multiline string literal is added as the text content of a throwaway
                    ' XElement. Reading .Value afterwards returns that text as the SQL to run.
                    Dim cbBlock As New XElement("x")
                    ' The clustered key allows one row per CompanyId, PersonId, GroupID, Y_, M_
                    ' and CMBID. Apart from TotalBudgetLorbetor, every value column is nullable, so a
                    ' row may fill only some of B1..B31 and D1..D31.
                    cbBlock.Add("
                                     CREATE TABLE [dbo].[TAP_Service_Branch](
	                                    [CompanyId] [numeric](18, 0) NOT NULL,
	                                    [PersonId] [numeric](18, 0) NOT NULL,
	                                    [GroupID] [int] NOT NULL,
	                                    [Y_] [int] NOT NULL,
	                                    [M_] [int] NOT NULL,
	                                    [CMBID] [numeric](18, 0) NOT NULL,
	                                    [CMBName] [nvarchar](50) NULL,
	                                    [TotalBudgetLorbetor] [float] NOT NULL,
	                                    [B31] [float] NULL,
	                                    [B30] [float] NULL,
	                                    [B29] [float] NULL,
	                                    [B28] [float] NULL,
	                                    [B27] [float] NULL,
	                                    [B26] [float] NULL,
	                                    [B25] [float] NULL,
	                                    [B24] [float] NULL,
	                                    [B23] [float] NULL,
	                                    [B22] [float] NULL,
	                                    [B21] [float] NULL,
	                                    [B20] [float] NULL,
	                                    [B19] [float] NULL,
	                                    [B18] [float] NULL,
	                                    [B17] [float] NULL,
	                                    [B16] [float] NULL,
	                                    [B15] [float] NULL,
	                                    [B14] [float] NULL,
	                                    [B13] [float] NULL,
	                                    [B12] [float] NULL,
	                                    [B11] [float] NULL,
	                                    [B10] [float] NULL,
	                                    [B9] [float] NULL,
	                                    [B8] [float] NULL,
	                                    [B7] [float] NULL,
	                                    [B6] [float] NULL,
	                                    [B5] [float] NULL,
	                                    [B4] [float] NULL,
	                                    [B3] [float] NULL,
	                                    [B2] [float] NULL,
	                                    [B1] [float] NULL,
	                                    [D31] [float] NULL,
	                                    [D30] [float] NULL,
	                                    [D29] [float] NULL,
	                                    [D28] [float] NULL,
	                                    [D27] [float] NULL,
	                                    [D26] [float] NULL,
	                                    [D25] [float] NULL,
	                                    [D24] [float] NULL,
	                                    [D23] [float] NULL,
	                                    [D22] [float] NULL,
	                                    [D21] [float] NULL,
	                                    [D20] [float] NULL,
	                                    [D19] [float] NULL,
	                                    [D18] [float] NULL,
	                                    [D17] [float] NULL,
	                                    [D16] [float] NULL,
	                                    [D15] [float] NULL,
	                                    [D14] [float] NULL,
	                                    [D13] [float] NULL,
	                                    [D12] [float] NULL,
	                                    [D11] [float] NULL,
	                                    [D10] [float] NULL,
	                                    [D9] [float] NULL,
	                                    [D8] [float] NULL,
	                                    [D7] [float] NULL,
	                                    [D6] [float] NULL,
	                                    [D5] [float] NULL,
	                                    [D4] [float] NULL,
	                                    [D3] [float] NULL,
	                                    [D2] [float] NULL,
	                                    [D1] [float] NULL,
                                     CONSTRAINT [PK_TAP_Service_Branch_1] PRIMARY KEY CLUSTERED 
                                    (
	                                    [CompanyId] ASC,
	                                    [PersonId] ASC,
	                                    [GroupID] ASC,
	                                    [Y_] ASC,
	                                    [M_] ASC,
	                                    [CMBID] ASC
                                    )) ON [PRIMARY]

                                ")
                    ' cmdsqlStr is a shared field, so after this step it still holds the last
                    ' statement that was run.
                    cmdsqlStr = cbBlock.Value
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' The order is the same in every step of this class: BeginTransaction, set
                    ' sqlStr, cmdConnection, Transaction, then ExecuteNonQuery and Commit.
                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                    ' Commit is reached only if ExecuteNonQuery did not throw. Otherwise control
                    ' jumps straight to the Catch.
                    cExecute.Commit()


                Catch ex As Exception
                    ' The exception is discarded after the rollback. Nothing reports that the
                    ' table was not created, and execution moves on to the next Try.
                    cExecute.Rollback()
                End Try

                ' This step is independent of the one above. It runs whether TAP_Service_Branch
                ' was created or its CREATE failed.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    Dim cbBlock As New XElement("x")
                    ' The key allows at most one row per company, year, month and person. PersonId
                    ' is int and GroupID is nvarchar(50) here, while TAP_Service_Branch stores
                    ' them as numeric(18,0) and int, so queries joining the two compare different
                    ' types.
                    cbBlock.Add("
                                    CREATE TABLE [dbo].[TAP_Service_BranchPerson](
	                                [CompanyId] [numeric](18, 0) NOT NULL,
	                                [Y_] [int] NOT NULL,
	                                [M_] [int] NOT NULL,
	                                [PersonId] [int] NOT NULL,
	                                [JG] [nvarchar](50) NULL,
	                                [GroupID] [nvarchar](50) NULL,
	                                [TotalBudgetLorbetor] [float] NULL,
                                 CONSTRAINT [PK_TAP_Service_BranchPerson_1] PRIMARY KEY CLUSTERED 
                                (
	                                [CompanyId] ASC,
	                                [Y_] ASC,
	                                [M_] ASC,
	                                [PersonId] ASC
                                )
                                ) ON [PRIMARY]

                                ")
                    cmdsqlStr = cbBlock.Value
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    ' As above, the failure is rolled back and ignored, so the summary table step
                    ' still runs.
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    Dim cbBlock As New XElement("x")
                    ' This table has no PersonId column. Its key allows at most one row per
                    ' CompanyId, CMBID, GroupID, Y_ and M_. Besides the same B1..B31 and D1..D31
                    ' columns it carries TotalBudget, TotalDay, DayLorbetor and
                    ' TotalBudgetLorbetor, all nullable.
                    cbBlock.Add("
                        CREATE TABLE [dbo].[TAP_Service_BranchSUM](
	                        [CompanyId] [numeric](18, 0) NOT NULL,
	                        [CMBID] [numeric](18, 0) NOT NULL,
	                        [GroupID] [int] NOT NULL,
	                        [Y_] [int] NOT NULL,
	                        [M_] [int] NOT NULL,
	                        [CMBName] [nvarchar](200) NULL,
	                        [GroupName] [nvarchar](200) NULL,
	                        [TotalBudget] [float] NULL,
	                        [TotalDay] [float] NULL,
	                        [DayLorbetor] [float] NULL,
	                        [TotalBudgetLorbetor] [float] NULL,
	                        [B31] [float] NULL,
	                        [B30] [float] NULL,
	                        [B29] [float] NULL,
	                        [B28] [float] NULL,
	                        [B27] [float] NULL,
	                        [B26] [float] NULL,
	                        [B25] [float] NULL,
	                        [B24] [float] NULL,
	                        [B23] [float] NULL,
	                        [B22] [float] NULL,
	                        [B21] [float] NULL,
	                        [B20] [float] NULL,
	                        [B19] [float] NULL,
	                        [B18] [float] NULL,
	                        [B17] [float] NULL,
	                        [B16] [float] NULL,
	                        [B15] [float] NULL,
	                        [B14] [float] NULL,
	                        [B13] [float] NULL,
	                        [B12] [float] NULL,
	                        [B11] [float] NULL,
	                        [B10] [float] NULL,
	                        [B9] [float] NULL,
	                        [B8] [float] NULL,
	                        [B7] [float] NULL,
	                        [B6] [float] NULL,
	                        [B5] [float] NULL,
	                        [B4] [float] NULL,
	                        [B3] [float] NULL,
	                        [B2] [float] NULL,
	                        [B1] [float] NULL,
	                        [D31] [float] NULL,
	                        [D30] [float] NULL,
	                        [D29] [float] NULL,
	                        [D28] [float] NULL,
	                        [D27] [float] NULL,
	                        [D26] [float] NULL,
	                        [D25] [float] NULL,
	                        [D24] [float] NULL,
	                        [D23] [float] NULL,
	                        [D22] [float] NULL,
	                        [D21] [float] NULL,
	                        [D20] [float] NULL,
	                        [D19] [float] NULL,
	                        [D18] [float] NULL,
	                        [D17] [float] NULL,
	                        [D16] [float] NULL,
	                        [D15] [float] NULL,
	                        [D14] [float] NULL,
	                        [D13] [float] NULL,
	                        [D12] [float] NULL,
	                        [D11] [float] NULL,
	                        [D10] [float] NULL,
	                        [D9] [float] NULL,
	                        [D8] [float] NULL,
	                        [D7] [float] NULL,
	                        [D6] [float] NULL,
	                        [D5] [float] NULL,
	                        [D4] [float] NULL,
	                        [D3] [float] NULL,
	                        [D2] [float] NULL,
	                        [D1] [float] NULL,
                         CONSTRAINT [PK_TAP_Service_BranchSUM_1] PRIMARY KEY CLUSTERED 
                        (
	                        [CompanyId] ASC,
	                        [CMBID] ASC,
	                        [GroupID] ASC,
	                        [Y_] ASC,
	                        [M_] ASC
                        )
                        ) ON [PRIMARY]

                                ")
                    ' The text is taken from the XElement exactly as in the two steps above.
                    cmdsqlStr = cbBlock.Value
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
        ' This is a second, independent test of the same bound. It runs after the block above,
        ' whatever that block's TypeProcess check decided.
        If ckLase_UpdateinDataBase <= 413 Then

            ' The literal 291 is compared directly with TypeProcess, so only that process type
            ' gets the OT and FixBase columns.
            If LoginTime.TypeProcess = 291 Then

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Adding a column that already exists raises an error. The Catch rolls it
                    ' back, and the FixBase step still runs.
                    cmdsqlStr = "ALTER TABLE  PNM_Level  Add OT  [float] NULL"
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

                    ' FixBase gets its own transaction, so it is added even when the OT step
                    ' failed.
                    cmdsqlStr = "ALTER TABLE  PNM_Level  Add FixBase  [float] NULL"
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
    ''' <summary>
    ''' Steps for versions up to 410, 411 and 412. A TAM_ConfigProgramTime column is added for
    ''' everyone. PNM_Cmb4 columns and TAP_ConfigServiceBrilanix are added for TypeProcess 21 only.
    ''' Tmp_ReportSTI H1..H31 are then added for everyone.
    ''' </summary>
    Sub Update2020_11()

        ' The three blocks use the inclusive bounds 410, 411 and 412. For a stored 411, this
        ' KeyCodeUser step is skipped, but the PNM_Cmb4 and H1..H31 blocks still run. For a stored
        ' 412, only the H1..H31 loop runs.
        If ckLase_UpdateinDataBase <= 410 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' This step applies to every TypeProcess value because no process check surrounds
                ' it.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime  Add KeyCodeUser [nvarchar](250) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If


        If ckLase_UpdateinDataBase <= 411 Then
            ' The four PNM_Cmb4 columns and the table that follow each run in their own Try. A
            ' failure in any one, such as a column that is already present, leaves the rest to
            ' run.
            If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' Budget is the first of four nullable float columns. The same names also
                    ' appear as columns of TAP_ConfigServiceBrilanix below.
                    cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add Budget [float] NULL"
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

                    ' Budget_percentage is added in a separate transaction from Budget, so either
                    ' can succeed alone.
                    cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add Budget_percentage [float] NULL"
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

                    ' percentageGroup1 and percentageGroup2 are added by two separate steps.
                    cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add percentageGroup1 [float] NULL"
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

                    cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add percentageGroup2 [float] NULL"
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

                    ' The SQL is built by concatenating fragments with no line breaks between
                    ' them, so the spaces inside the fragments are what separate the tokens. The
                    ' key allows at most one row per Id_Company, CMID, Y_ and M_.
                    cmdsqlStr = " CREATE TABLE [TAP_ConfigServiceBrilanix](" & _
                                              "[Id_Company] [numeric](18, 0) NOT NULL," & _
                                              " [CMID] [numeric](18, 0) NOT NULL," & _
                                              "[Y_] [int] NOT NULL," & _
                                              "[M_] [int] NOT NULL," & _
                                              "[Sales] [float] NULL," & _
                                              "[Sales_Per] [float] NULL," & _
                                              "[CommissionsGroup1] [float] NULL," & _
                                              "[CommissionsGroup2] [float] NULL," & _
                                              " Budget [float] NULL," & _
                                              " Budget_percentage [float] NULL," & _
                                              " percentageGroup1 [float] NULL," & _
                                              "percentageGroup2 [float] NULL  ," & _
                                              "Budget_total [float] NULL   " & _
                                              "CONSTRAINT [PK_TAP_ConfigServiceBrilanix] PRIMARY KEY CLUSTERED " & _
                                              " (" & _
                                              "[Id_Company] ASC," & _
                                              "[CMID] ASC," & _
                                              "[Y_] ASC," & _
                                              "[M_] ASC" & _
                                              ") ) ON [PRIMARY] "

                    ' This step assigns sqlStr straight from the concatenated string. There is no
                    ' XElement step here.
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    ' A failure here, including the table already existing, is rolled back and
                    ' ignored like the other steps.
                    cExecute.Rollback()
                End Try

            End If
        End If


        ' This block adds one nullable single-character column per day number, from 1 to 31, for
        ' every TypeProcess value.
        If ckLase_UpdateinDataBase <= 412 Then
            'Columns H1..H31

            For i As Integer = 1 To 31
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' For i = 5 the loop builds "ALTER TABLE Tmp_ReportSTI Add H5 [nvarchar](1)
                    ' NULL". Each column gets its own transaction, so a column that is already
                    ' present fails alone and the loop continues up to 31.
                    cmdsqlStr = "ALTER TABLE Tmp_ReportSTI Add H" & i & " [nvarchar](1) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    ' The rollback applies only to the current column. Columns committed in
                    ' earlier iterations stay in place.
                    cExecute.Rollback()
                End Try
            Next

        End If

    End Sub

    ''' <summary>
    ''' The blocks here are bounded by 407, 408 and 409. A stored 408 skips the CM columns and
    ''' TAP_AfterProcess_FN, but still gets ShiftCodeType and the Unfinish_Work change.
    ''' </summary>
    Sub Update2020_9()

        If ckLase_UpdateinDataBase <= 407 Then
            ' This loop adds CM1 to CM6 to tmp_PayrollSTO, which Update2020_8 creates at step 406.
            ' If that table is absent, each ALTER fails and is rolled back without notice.
            For i As Integer = 1 To 6
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' For i = 3 this builds "ALTER TABLE tmp_PayrollSTO Add CM3 [nvarchar](250)
                    ' NULL".
                    cmdsqlStr = "ALTER TABLE tmp_PayrollSTO Add CM" & i & " [nvarchar](250) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' IF NOT EXISTS looks in sysobjects for a user table (xtype 'U') of that name, so
                ' the CREATE runs only when none is found. The key allows one row per PersonID,
                ' Pay_Year and Pay_Month. Pay_Month is tinyint, so it accepts 0 to 255.
                cmdsqlStr = "IF NOT EXISTS (SELECT * FROM sysobjects where name='tap_afterprocess_fn' and xtype='U') " & _
                            " create table dbo.TAP_AfterProcess_FN(PersonID [numeric](18, 0) " & _
                            " not null,Pay_Year int not null,Pay_Month tinyint not null," & _
                            "ConfirmDate datetime not null,Approve varchar(10) null,ApproveDate datetime null,ApproveBy [numeric](18, 0) null,  " & _
                               "CONSTRAINT [PK_TAP_AfterProcess_FN] PRIMARY KEY CLUSTERED (	PersonID ASC,Pay_Year ASC ,Pay_Month ASC))"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' If the check or the CREATE throws, the step is rolled back and the method
                ' continues to the 408 block.
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 408 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ShiftCodeType is a nullable single character on TAM_TimeDay, added for every
                ' process type.
                cmdsqlStr = "ALTER TABLE TAM_TimeDay Add ShiftCodeType [nvarchar](1) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 409 Then
            ' Only the P275 value of EmName_VB gets the column change below. Other process types
            ' keep Unfinish_Work as it is.
            If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' This step changes an existing column rather than adding one. If
                    ' Unfinish_Work is missing, or if existing values are longer than 100
                    ' characters, SQL Server raises an error and the Catch rolls the step back.
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  ALTER COLUMN  Unfinish_Work  varchar(100) null"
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

    ''' <summary>
    ''' The bounds here are 405 and 406. The 406 block creates tmp_PayrollSTO and adds Position,
    ''' which Update2020_9 later extends with CM1 to CM6.
    ''' </summary>
    Sub Update2020_8()
        ''''=====>>>>>>>UPDATE 07.2020.08
        If ckLase_UpdateinDataBase <= 405 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Url_Mobile is a nullable varchar(400) on TAM_SETUPCompany, added for every
                ' process type.
                cmdsqlStr = "ALTER TABLE TAM_SETUPCompany Add Url_Mobile varchar(400) Null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' In this block, creating the table and adding Position are separate transactions.
        If ckLase_UpdateinDataBase <= 406 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                Dim cmdBlockSTO As New XElement("x")
                ' ID_tmp is IDENTITY(1,1) and the only key column, so the database numbers each
                ' inserted row from 1 upward. Several rows may share PersonID, Y_, M_ and P_.
                cmdBlockSTO.Add("
                                CREATE TABLE [dbo].[tmp_PayrollSTO](
	                                [ID_tmp] [numeric](18, 0) IDENTITY(1,1) NOT NULL,
	                                [ID_Company] [numeric](18, 0) NOT NULL,
	                                [PersonID] [numeric](18, 0) NOT NULL,
	                                [Y_] [int] NOT NULL,
	                                [M_] [int] NOT NULL,
	                                [P_] [int] NOT NULL,
	                                [TAM_GroupProduct1ID] [numeric](18, 0) NULL,
	                                [Project_Code] [nvarchar](50) NULL,
	                                [Work_Project] [nvarchar](250) NULL,
	                                [PersonCode] [nvarchar](50) NULL,
	                                [Name_Surname] [nvarchar](200) NULL,
	                                [TypeWork] [nvarchar](50) NULL,
	                                [Working_Hour] [float] NULL,
	                                [Working_HourTotal] [float] NULL,
	                                [Working_HourPer] [float] NULL,
	                                [OT1] [float] NULL,
	                                [OT2] [float] NULL,
	                                [OT3] [float] NULL,
	                                [OT4] [float] NULL,
	                                [OT5] [float] NULL,
	                                [OT1_Total] [float] NULL,
	                                [OT2_Total] [float] NULL,
	                                [OT3_Total] [float] NULL,
	                                [OT4_Total] [float] NULL,
	                                [OT5_Total] [float] NULL,
	                                [OT1_HourPer] [float] NULL,
	                                [OT2_HourPer] [float] NULL,
	                                [OT3_HourPer] [float] NULL,
	                                [OT4_HourPer] [float] NULL,
	                                [OT5_HourPer] [float] NULL,
	                                [A2] [float] NULL,
	                                [A3] [float] NULL,
	                                [A4] [float] NULL,
	                                [A5] [float] NULL,
	                                [A6] [float] NULL,
	                                [TotalOT] [float] NULL,
	                                [Col_In20] [float] NULL,
	                                [Col_In19] [float] NULL,
	                                [Col_In18] [float] NULL,
	                                [Col_In17] [float] NULL,
	                                [Col_In16] [float] NULL,
	                                [Col_In15] [float] NULL,
	                                [Col_In14] [float] NULL,
	                                [Col_In13] [float] NULL,
	                                [Col_In12] [float] NULL,
	                                [Col_In11] [float] NULL,
	                                [Col_In10] [float] NULL,
	                                [Col_In9] [float] NULL,
	                                [Col_In8] [float] NULL,
	                                [Col_In7] [float] NULL,
	                                [Col_In6] [float] NULL,
	                                [Col_In5] [float] NULL,
	                                [Col_In4] [float] NULL,
	                                [Col_In3] [float] NULL,
	                                [Col_In2] [float] NULL,
	                                [Col_In1] [float] NULL,
	                                [Col_De20] [float] NULL,
	                                [Col_De19] [float] NULL,
	                                [Col_De18] [float] NULL,
	                                [Col_De17] [float] NULL,
	                                [Col_De16] [float] NULL,
	                                [Col_De15] [float] NULL,
	                                [Col_De14] [float] NULL,
	                                [Col_De13] [float] NULL,
	                                [Col_De12] [float] NULL,
	                                [Col_De11] [float] NULL,
	                                [Col_De10] [float] NULL,
	                                [Col_De9] [float] NULL,
	                                [Col_De8] [float] NULL,
	                                [Col_De7] [float] NULL,
	                                [Col_De6] [float] NULL,
	                                [Col_De5] [float] NULL,
	                                [Col_De4] [float] NULL,
	                                [Col_De3] [float] NULL,
	                                [Col_De2] [float] NULL,
	                                [Col_De1] [float] NULL,
	                                [A0] [float] NULL,
                                 CONSTRAINT [PK_tmp_PayrollSTO_1] PRIMARY KEY CLUSTERED 
                                (
	                                [ID_tmp] ASC
                                ) 
                                ) ON [PRIMARY]
                            ")
                ' XElement.Value is already a String, so ToString returns the same text.
                cmdsqlStr = cmdBlockSTO.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Position is not in the CREATE TABLE text above, so it is added here. This step runs
            ' even when the CREATE failed because the table already existed, and it adds the
            ' column if that table lacks it.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "ALTER TABLE tmp_PayrollSTO Add Position [nvarchar](250) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' As elsewhere, a column that is already present makes this step fail, be rolled
                ' back and be ignored.
                cExecute.Rollback()
            End Try
        End If


    End Sub


#End Region
End Class
