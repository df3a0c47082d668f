' Applies version-gated schema changes to a SQL Server database: each public Sub compares
' Module_Telrovik.ckLase_UpdateinDataBase against a fixed level between 413 and 421, and many
' blocks also check LoginTime.TypeProcess. Each DDL statement runs in its own Try block with a
' fresh connExecute, called in the order BeginTransaction, set sqlStr, cmdConnection, Transaction,
' ExecuteNonQuery and Commit. Exceptions are caught per statement and mostly discarded, so one
' failing statement does not stop the later ones. On a rerun, a table or column that already
' exists makes its statement fail inside the Catch. The shared fields cExecute and cmdsqlStr are
' overwritten by every step, so no step may rely on values left by an earlier one.
Partial Public Class DB_UpdateDB

  ''' <summary>
  ''' Adds the LockOTDayWeek column to TAM_SETUPCompany for databases at level 421 or below,
  ''' whatever the TypeProcess.
  ''' </summary>
  Public Sub Update2021_09()
    ' The empty Then branch with Exit Sub in Else makes this a guard: a level of 421 runs the
    ' update, while 422 returns at once.
    If Module_Telrovik.ckLase_UpdateinDataBase <= 421 Then
    Else
      Exit Sub
    End If

    Try
      ' A new connExecute is built for the statement so that no transaction state carries over
      ' from an earlier call; the five calls below must keep this order.
      cExecute = New connExecute("")
      cExecute.BeginTransaction()
      ' The column is nullable, so existing company rows get NULL and no default is needed. If it
      ' already exists, the ALTER throws and the empty Catch discards the error.
      cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  LockOTDayWeek  int null"
      cExecute.sqlStr = cmdsqlStr
      cExecute.cmdConnection()
      cExecute.Transaction()
      cExecute.ExecuteNonQuery()
      cExecute.Commit()
    Catch ex As Exception
    End Try

  End Sub

  ''' <summary>
  ''' Runs four blocks with their own levels, 417 through 420. They are independent Ifs rather than
  ''' ElseIf, so a database at a low level passes through every later block too.
  ''' </summary>
  Public Sub Update2021_07()
    ' At level 418 this block is skipped (418 > 417), while the 418, 419 and 420 blocks below
    ' still run.
    If Module_Telrovik.ckLase_UpdateinDataBase <= 417 Then
      ' The literal 138 is compared directly with TypeProcess, so only that process type gets the
      ' tmp_ConfigBang changes.
      If LoginTime.TypeProcess = 138 Then
        Try
          cExecute = New connExecute("")
          cExecute.BeginTransaction()
          ' N2 is widened to varchar(1000) and left nullable. N4 gets its own Try block below, so
          ' a failure here does not keep N4 from changing.
          cmdsqlStr = "ALTER TABLE  tmp_ConfigBang  ALTER COLUMN  N2  varchar(1000) null"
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
          cmdsqlStr = "ALTER TABLE  tmp_ConfigBang  ALTER COLUMN  N4  varchar(1000) null"
          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          cExecute.Transaction()
          cExecute.ExecuteNonQuery()
          cExecute.Commit()
        Catch ex As Exception

        End Try

      End If

    End If

    ' At level 418 or below, and only for the EmName_VB.P313_ALDELIA process type, the lookup
    ' table is created and seeded and the config table is created.
    If Module_Telrovik.ckLase_UpdateinDataBase <= 418 Then
      If LoginTime.TypeProcess = EmName_VB.P313_ALDELIA Then
        Try
          cExecute = New connExecute("")
          cExecute.BeginTransaction()
          ' Code_ is the clustered primary key, so each code can appear only once in this name
          ' table.
          cmdsqlStr = " CREATE TABLE  [TAM_GaldenexUnyuName](" &
                      "[Code_] [int] NOT NULL," &
                      " [Name] [nvarchar](50) NULL," &
                      " CONSTRAINT [PK_TAM_GaldenexUnyuName] PRIMARY KEY CLUSTERED " &
                      " ([Code_] ASC " &
                      ")) ON [PRIMARY]"
          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          cExecute.Transaction()
          cExecute.ExecuteNonQuery()
          cExecute.Commit()
        Catch ex As Exception
        End Try

        ' These inserts reuse the cExecute left by the CREATE block through ExecuteScalar, without
        ' a new connExecute or the transaction calls. Each row has its own Try, so on a rerun the
        ' primary key rejects the existing code and only that row is skipped.
        Try
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(1,'ล่วงเวลา AirPort')", Nothing)
        Catch ex As Exception
        End Try

        Try
          ' The seeded codes run from 1 to 9 in order; any code added later must not reuse one of
          ' them, or its insert fails on the key.
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(2,'ค่าล่วงเวลาเหมา SELROZO')", Nothing)
        Catch ex As Exception
        End Try

        Try
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(3,'ค่าเบี้ยเลี้ยง')", Nothing)
        Catch ex As Exception
        End Try

        Try
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(4,'ค่าเดินทาง')", Nothing)
        Catch ex As Exception
        End Try

        Try
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(5,'ค่าเดินทางต่างจังหวัด')", Nothing)
        Catch ex As Exception
        End Try

        Try
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(6,'ค่าขับรถ 4 ล้อ')", Nothing)
        Catch ex As Exception
        End Try

        Try
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(7,'ค่าขับรถ 6 ล้อ')", Nothing)
        Catch ex As Exception
        End Try

        Try
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(8,'ค่าคอมมิชชั่น')", Nothing)
        Catch ex As Exception
        End Try

        Try
          cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(9,'ค่าอาหาร')", Nothing)
        Catch ex As Exception
        End Try

        Try
          ' A fresh connExecute is created here because the object above was last used for the
          ' seed inserts.
          cExecute = New connExecute("")
          cExecute.BeginTransaction()
          ' The key allows one LimitRate per ID_Company, CMBID and Code_. No foreign key ties
          ' Code_ to TAM_GaldenexUnyuName, so values here are not checked against the seeded
          ' codes.
          cmdsqlStr = "CREATE TABLE  [TAM_GaldenexUnyuConfig](" &
                      "[ID_Company] [numeric](18, 0) NOT NULL," &
                      "[CMBID] [numeric](18, 0) NOT NULL," &
                      "[Code_] [int] NOT NULL," &
                      "[LimitRate] [float] NULL," &
                      "CONSTRAINT [PK_TAM_GaldenexUnyuConfig] PRIMARY KEY CLUSTERED " &
                      "([ID_Company] ASC," &
                      "[CMBID] ASC," &
                      "[Code_] ASC " &
                      ")) ON [PRIMARY]"
          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          cExecute.Transaction()
          cExecute.ExecuteNonQuery()
          cExecute.Commit()
        Catch ex As Exception
        End Try

      End If
    End If

    ' This block has no TypeProcess check, so every installation at level 419 or below gets the
    ' new column and the picture table.
    If Module_Telrovik.ckLase_UpdateinDataBase <= 419 Then
      Try
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' PathPicCheckInout is a nullable varchar(1000), so existing TAM_ConfigProgramTime rows
        ' are left NULL.
        cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime  add PathPicCheckInout  varchar(1000) null"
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
        ' Tmp_PicCheckinout holds at most one Pic per ID_TimeInOut because of the primary key.
        ' TEXTIMAGE_ON [PRIMARY] puts the image data on the same filegroup as the rows.
        cmdsqlStr = "CREATE TABLE  [Tmp_PicCheckinout](" &
                    "	[ID_TimeInOut] [numeric](18, 0) NOT NULL," &
                    "[Pic] [image] NULL," &
                    " CONSTRAINT [PK_Tmp_PicCheckinout] PRIMARY KEY CLUSTERED " &
                    " ( [ID_TimeInOut] ASC )" &
                    ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
      Catch ex As Exception

      End Try

    End If

    ' Creates TAP_IncomeSpecial_YMT for every process type at level 420 or below.
    If Module_Telrovik.ckLase_UpdateinDataBase <= 420 Then
      Try
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' ID_Income is IDENTITY(1,1), so inserts must not supply it and rows are numbered 1, 2, 3
        ' and so on. PersonID, Code_ and Income are the only NOT NULL columns besides the key.
        ' Each approval slot from HR and 1 to 6 has a name column and a memo column.
        cmdsqlStr = "    CREATE TABLE [dbo].[TAP_IncomeSpecial_YMT](" &
                    "[ID_Income] [numeric](18, 0) IDENTITY(1,1) NOT NULL," &
                    "[DateS] [datetime] NULL,[PersonID] [numeric](18, 0) NOT NULL," &
                    "[Code_] int NOT NULL,[Income] [numeric](18, 2) NOT NULL," &
                    "[Remark] [nvarchar](250) NULL,[Approve] [varchar](1) NULL," &
                    "[Data_Save] [datetime] NULL,[CreateBy] [numeric](18, 0) NULL," &
                    "[StatusDel] [bit] NULL," & "	[User_Delete] [varchar](150) NULL," &
                    "[User_ApproveHR] [varchar](150) NULL," &
                    "[User_Approve1] [varchar](150) NULL," &
                    "[User_Approve2] [varchar](150) NULL," &
                    "[User_Approve3] [varchar](150) NULL," &
                    "[User_Approve4] [varchar](150) NULL," &
                    "[User_Approve5] [varchar](150) NULL," &
                    "[User_Approve6] [varchar](150) NULL," &
                    "[User_ApproveHRMemo] [varchar](250) NULL," &
                    "[User_Approve1Memo] [varchar](250) NULL," &
                    "[User_Approve2Memo] [varchar](250) NULL," &
                    "[User_Approve3Memo] [varchar](250) NULL," &
                    "[User_Approve4Memo] [varchar](250) NULL," &
                    "[User_Approve5Memo] [varchar](250) NULL," &
                    "[User_Approve6Memo] [varchar](250) NULL," &
                    " CONSTRAINT [pk_TAP_IncomeSpecial_YMT] PRIMARY KEY CLUSTERED " &
                    "([ID_Income] ASC)) ON [PRIMARY] "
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
  ''' Adds transferCompany to TAM_ConfigProgramTime only when the level is 416 or below and
  ''' TypeProcess equals EmName_VB.P176_dranobex.
  ''' </summary>
  Public Sub Update2021_03()
    If Module_Telrovik.ckLase_UpdateinDataBase <= 416 Then
      If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
        Try
          cExecute = New connExecute("")
          cExecute.BeginTransaction()
          cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime add   transferCompany   varchar(10) null "
          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          cExecute.Transaction()
          cExecute.ExecuteNonQuery()
          cExecute.Commit()
        Catch ex As Exception
          ' Unlike most steps in this class, a failure here calls Rollback on the same cExecute
          ' instead of discarding the error silently.
          cExecute.Rollback()
        End Try
      End If
    End If
  End Sub

  ''' <summary>
  ''' Registers one ADM_Program row at level 415 or below, for the
  ''' EmName_VB.P21_Brilanix_Food_Product process type only. Before inserting, it checks whether the
  ''' row is already there.
  ''' </summary>
  Public Sub Update2021_01()
    If Module_Telrovik.ckLase_UpdateinDataBase <= 415 Then
    Else
      Exit Sub
    End If

    ' The second guard runs only after the level check, so both must pass; a level of 416 exits
    ' before TypeProcess is read.
    If LoginTime.TypeProcess <> EmName_VB.P21_Brilanix_Food_Product Then
      Exit Sub
    End If

    Dim dbMyData As Mydata
    Dim ds As DataSet

    ds = New DataSet
    ' Mydata reads through adoConn rather than through a connExecute; it is used only for the
    ' existence check.
    dbMyData = New Mydata(adoConn, "", "")

    ' The match is on ProCode alone, and the same literal is used in the INSERT below, so the
    ' check and the insert stay paired.
    sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'BrilanixCalService'"
    dbMyData.GetDataset(ds, sqlStr, "ADM_Program", False)

    ' A row count cannot be negative, so this is true only when no row matched. A rerun after a
    ' successful insert finds the row and skips the INSERT.
    If ds.Tables("ADM_Program").Rows.Count <= 0 Then

      Try
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' ProName and ProName_E get the same text; columns not listed take their table defaults.
        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " &
                        " VALUES('BrilanixCalService', '(Time) คำนวนเงิน Service', '(Time) คำนวนเงิน Service')"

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
  ''' Creates three TAP_Service tables for EmName_VB.P21_Brilanix_Food_Product and adds two
  ''' PNM_Level columns for TypeProcess 291. Both sections are gated at level 413 or below.
  ''' </summary>
  Public Sub Update2020_12()
    If Module_Telrovik.ckLase_UpdateinDataBase <= 413 Then

      If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then

        Try
          cExecute = New connExecute("")
          cExecute.BeginTransaction()
          ' The DDL is written as a VB XML literal with CDATA, so the brackets and line breaks
          ' need no string joins. Each Try block can declare its own xSqlSTR because the variable
          ' is scoped to that block.
          Dim xSqlSTR = <x><![CDATA[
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

                                ]]></x>
          ' XElement.Value returns the CDATA text with its surrounding whitespace and newlines,
          ' which SQL Server ignores in DDL.
          cmdsqlStr = xSqlSTR.Value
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
          ' In TAP_Service_BranchPerson, PersonId is int and GroupID is nvarchar(50), while
          ' TAP_Service_Branch uses numeric(18,0) and int. Joins between the two tables compare
          ' different types.
          Dim xSqlSTR = <x><![CDATA[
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

                                ]]></x>
          cmdsqlStr = xSqlSTR.Value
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
          ' TAP_Service_BranchSUM is keyed without PersonId, so it holds one row per CompanyId,
          ' CMBID, GroupID, Y_ and M_. It repeats the B1 to B31 and D1 to D31 columns of
          ' TAP_Service_Branch.
          Dim xSqlSTR = <x><![CDATA[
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

                                ]]></x>
          cmdsqlStr = xSqlSTR.Value
          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          cExecute.Transaction()
          cExecute.ExecuteNonQuery()
          cExecute.Commit()
        Catch ex As Exception

        End Try

      End If
    End If

    ' This second check on level 413 is separate from the one above, so it is tested on its own
    ' against TypeProcess 291.
    If Module_Telrovik.ckLase_UpdateinDataBase <= 413 Then
      If LoginTime.TypeProcess = 291 Then

        Try
          cExecute = New connExecute("")
          cExecute.BeginTransaction()
          ' OT and FixBase are added in separate Try blocks, so an existing OT column does not
          ' keep FixBase from being added.
          cmdsqlStr = "ALTER TABLE  PNM_Level  Add OT  [float] NULL"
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
          ' FixBase is a nullable float like OT, so existing PNM_Level rows get NULL.
          cmdsqlStr = "ALTER TABLE  PNM_Level  Add FixBase  [float] NULL"
          cExecute.sqlStr = cmdsqlStr
          cExecute.cmdConnection()
          cExecute.Transaction()
          cExecute.ExecuteNonQuery()
          cExecute.Commit()
        Catch ex As Exception

        End Try


      End If
    End If


  End Sub

End Class
