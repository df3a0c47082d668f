' Applies the schema and menu changes for marker steps 415 through 425, grouped by method. Each
' block runs only when Module_Telrovik.ckLase_UpdateinDataBase is at or below its step number, and
' some also need one M_Declared.LoginTime.TypeProcess value. Schema statements share the cExecute
' and cmdsqlStr members and follow one sequence: new connExecute, BeginTransaction, set sqlStr,
' cmdConnection, Transaction, ExecuteNonQuery, Commit. On failure they call Rollback and drop the
' exception. Menu rows go into ADM_Program only after a Mydata lookup finds no row with that
' ProCode. For example, marker 418 skips steps 415 to 417 and tries every later block whose
' TypeProcess matches.
Imports Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports Utility

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds two independent steps. Step 424 creates TAM_ConfigSummerBang only when TypeProcess is
    ''' 138, and step 425 adds LeaveCountYear to TaM_Leave for every install. With marker 425 only
    ''' the second runs; with 424 or lower both are tried.
    ''' </summary>
    Sub Update2022_1()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 424 Then
            If M_Declared.LoginTime.TypeProcess = 138 Then
                Try

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The key on IDcompany and Y_ keeps one Count value per company and year.
                    cmdsqlStr = "CREATE TABLE [TAM_ConfigSummerBang](" _
    & "[IDcompany] [numeric](18, 0) NOT NULL,[Y_] [int] NOT NULL,[Count] [float] NULL," _
& " CONSTRAINT [PK_TAM_ConfigSummerBang] PRIMARY KEY CLUSTERED " _
& "([IDcompany] ASC,[Y_] ASC ) ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Rollback undoes only this statement's transaction and the exception is
                    ' dropped, so a table that already exists does not stop the step 425 block
                    ' below.
                    cExecute.Rollback()
                End Try
            End If
        End If


        If Module_Telrovik.ckLase_UpdateinDataBase <= 425 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The column is nullable, so existing TaM_Leave rows need no value when it is
                ' added.
                cmdsqlStr = "ALTER TABLE  TaM_Leave  add  LeaveCountYear  int null"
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
    ''' Step 423 registers the 'Brilanix_JEN' program in ADM_Program, only for TypeProcess 327.
    ''' </summary>
    Sub Update2021_12()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 423 Then
            '------------------------ 
            If M_Declared.LoginTime.TypeProcess = 327 Then
                Dim dsData As New DataSet
                ' The lookup goes through Mydata on ModulClass.adoConn and sits outside any Try,
                ' so unlike the insert below, an exception here is not caught by this method.
                Dim db As Mydata = New Mydata(ModulClass.adoConn, "", "")
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'Brilanix_JEN'"
                Call db.GetDataset(dsData, sqlStr, "ADM_Program")
                ' A row count of zero means the ProCode is not yet present. Only then is the
                ' insert attempted, so rerunning the step adds no second menu row.
                If dsData.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " _
                        & " VALUES('Brilanix_JEN', 'Export Excel เงิน OT (Time)', 'Export Excel เงิน OT (Time)')"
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
        End If
    End Sub

    ''' <summary>
    ''' Step 422, for TypeProcess 324 only, adds OrderNo to TAM_ConfigOT and then registers
    ''' 'ExportRalsanex'. The two sit in separate Try blocks, so the menu row is still added when
    ''' the column step fails.
    ''' </summary>
    Sub Update2021_11()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 422 Then
            If M_Declared.LoginTime.TypeProcess = 324 Then
                '------ OT Ralsanex---------
                Try
                    '----------TAM_ConfigOT----------------------
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_ConfigOT  add  OrderNo  int null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                '------------------------ 
                Dim dsData As New DataSet
                Dim db As Mydata = New Mydata(ModulClass.adoConn, "", "")
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'ExportRalsanex'"
                Call db.GetDataset(dsData, sqlStr, "ADM_Program")
                ' Same existence check as the other menu steps: no insert when ExportRalsanex
                ' is already registered.
                If dsData.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " _
                        & " VALUES('ExportRalsanex', 'Export การขอใช้รถ', 'Export การขอใช้รถ') "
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

        End If
    End Sub

    ''' <summary>
    ''' Step 421 adds LockOTDayWeek to TAM_SETUPCompany for every TypeProcess.
    ''' </summary>
    Sub Update2021_09()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 421 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Nullable like the other added columns, so the ALTER succeeds on a table that
                ' already holds rows.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  LockOTDayWeek  int null"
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
    ''' Holds four steps, each with its own guard. Step 417 widens two tmp_ConfigBang columns for
    ''' TypeProcess 138, and step 418 builds and seeds the Galdenex tables for P313_ALDELIA. Step
    ''' 419 adds picture storage and step 420 creates TAP_IncomeSpecial_FENVEBEX, both for every
    ''' install. Marker 418, for example, skips the first block and tries the other three.
    ''' </summary>
    Sub Update2021_07()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 417 Then
            If M_Declared.LoginTime.TypeProcess = 138 Then
                Try

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' N2 and N4 are changed in separate transactions, so a failure on one column
                    ' does not stop the other.
                    cmdsqlStr = "ALTER TABLE  tmp_ConfigBang  ALTER COLUMN  N2  varchar(1000) null"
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
                    cmdsqlStr = "ALTER TABLE  tmp_ConfigBang  ALTER COLUMN  N4  varchar(1000) null"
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 418 Then
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P313_ALDELIA Then
                Try

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Code_ is the primary key, so each code number can appear once in this lookup
                    ' table.
                    cmdsqlStr = " CREATE TABLE  [TAM_GaldenexUnyuName](" _
& "[Code_] [int] NOT NULL," _
& " [Name] [nvarchar](50) NULL," _
& " CONSTRAINT [PK_TAM_GaldenexUnyuName] PRIMARY KEY CLUSTERED " _
& " ([Code_] ASC )) ON [PRIMARY]"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                '-----------------------------------
                Try
                    ' The nine seed rows use codes 1 to 9 and go through ExecuteScalar on the
                    ' connExecute left by the create step, without the BeginTransaction and Commit
                    ' sequence. Each sits in its own Try with an empty Catch, so a duplicate-key
                    ' error on a rerun, or any other error, skips only that row.
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(1,'ล่วงเวลา AirPort')")
                Catch ex As Exception
                End Try
                Try
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(2,'ค่าล่วงเวลาเหมา SELROZO')")
                Catch ex As Exception
                End Try
                Try
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(3,'ค่าเบี้ยเลี้ยง')")
                Catch ex As Exception
                End Try
                Try
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(4,'ค่าเดินทาง')")
                Catch ex As Exception
                End Try
                Try
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(5,'ค่าเดินทางต่างจังหวัด')")
                Catch ex As Exception
                End Try
                Try
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(6,'ค่าขับรถ 4 ล้อ')")
                Catch ex As Exception
                End Try
                Try
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(7,'ค่าขับรถ 6 ล้อ')")
                Catch ex As Exception
                End Try
                Try
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(8,'ค่าคอมมิชชั่น')")
                Catch ex As Exception
                End Try
                Try
                    cExecute.ExecuteScalar("insert into TAM_GaldenexUnyuName([Code_],[Name]) VALUES(9,'ค่าอาหาร')")
                Catch ex As Exception
                End Try
                '-----------------------------------

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Keyed on ID_Company, CMBID and Code_, giving one LimitRate per company,
                    ' CMBID and code. Code_ takes the same int codes as TAM_GaldenexUnyuName,
                    ' though no foreign key is declared.
                    cmdsqlStr = "CREATE TABLE  [TAM_GaldenexUnyuConfig](" _
& "[ID_Company] [numeric](18, 0) NOT NULL," _
& "[CMBID] [numeric](18, 0) NOT NULL," _
& "[Code_] [int] NOT NULL," _
& "[LimitRate] [float] NULL," _
& "CONSTRAINT [PK_TAM_GaldenexUnyuConfig] PRIMARY KEY CLUSTERED " _
& "([ID_Company] ASC,[CMBID] ASC,[Code_] ASC )) ON [PRIMARY]"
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
        '------0419
        If Module_Telrovik.ckLase_UpdateinDataBase <= 419 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The picture table below is created in a separate transaction, so this column and
                ' that table can each succeed without the other.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime  add PathPicCheckInout  varchar(1000) null"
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
                ' The clustered key allows one image per ID_TimeInOut. TEXTIMAGE_ON places the
                ' image data on the PRIMARY filegroup.
                cmdsqlStr = "CREATE TABLE  [Tmp_PicCheckinout](	[ID_TimeInOut] [numeric](18, 0) NOT NULL," _
& "[Pic] [image] NULL," _
& " CONSTRAINT [PK_Tmp_PicCheckinout] PRIMARY KEY CLUSTERED " _
& " ( [ID_TimeInOut] ASC )) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        '------0420
        If Module_Telrovik.ckLase_UpdateinDataBase <= 420 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_Income is an IDENTITY column starting at 1 and stepping by 1, so inserts
                ' leave its value to the server. Besides the amount and approval flag, the HR
                ' approver and approvers 1 to 6 each get a user column and a memo column.
                cmdsqlStr = "    CREATE TABLE [dbo].[TAP_IncomeSpecial_FENVEBEX](" _
& "[ID_Income] [numeric](18, 0) IDENTITY(1,1) NOT NULL," _
& "[DateS] [datetime] NULL," _
& "[PersonID] [numeric](18, 0) NOT NULL," _
& "[Code_] int NOT NULL," _
& "[Income] [numeric](18, 2) NOT NULL," _
& "[Remark] [nvarchar](250) NULL," _
& "[Approve] [varchar](1) NULL," _
& "[Data_Save] [datetime] NULL," _
& "[CreateBy] [numeric](18, 0) NULL," _
& "[StatusDel] [bit] NULL," _
& "	[User_Delete] [varchar](150) NULL," _
& "[User_ApproveHR] [varchar](150) NULL," _
& "[User_Approve1] [varchar](150) NULL," _
& "[User_Approve2] [varchar](150) NULL," _
& "[User_Approve3] [varchar](150) NULL," _
& "[User_Approve4] [varchar](150) NULL," _
& "[User_Approve5] [varchar](150) NULL," _
& "[User_Approve6] [varchar](150) NULL," _
& "[User_ApproveHRMemo] [varchar](250) NULL," _
& "[User_Approve1Memo] [varchar](250) NULL," _
& "[User_Approve2Memo] [varchar](250) NULL," _
& "[User_Approve3Memo] [varchar](250) NULL," _
& "[User_Approve4Memo] [varchar](250) NULL," _
& "[User_Approve5Memo] [varchar](250) NULL," _
& "[User_Approve6Memo] [varchar](250) NULL," _
& " CONSTRAINT [pk_TAP_IncomeSpecial_FENVEBEX] PRIMARY KEY CLUSTERED " _
& "([ID_Income] ASC)) ON [PRIMARY] "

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
    ''' Step 416 adds transferCompany, up to 10 characters, to TAM_ConfigProgramTime, only when
    ''' TypeProcess equals EmName_VB.P176_dranobex. The trailing comment plays no part in the check.
    ''' </summary>
    Sub Update2021_03()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 416 Then
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then ' BRILANIX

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
                    cExecute.Rollback()
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Step 415, the lowest here, registers 'BrilanixCalService' only for TypeProcess
    ''' P21_Brilanix_Food_Product, using the same lookup-then-insert order as the other menu steps.
    ''' </summary>
    Sub Update2021_01()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 415 Then
            '--------BRILANIX----------- 
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                Dim dsData As New DataSet
                Dim db As Mydata = New Mydata(ModulClass.adoConn, "", "")
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'BrilanixCalService'"
                Call db.GetDataset(dsData, sqlStr, "ADM_Program")
                ' The insert is skipped when BrilanixCalService is already in ADM_Program, so
                ' repeated runs leave one row.
                If dsData.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " _
                        & " VALUES('BrilanixCalService', '(Time) คำนวนเงิน Service', '(Time) คำนวนเงิน Service')"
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
            '----------------------
        End If
    End Sub
End Class
