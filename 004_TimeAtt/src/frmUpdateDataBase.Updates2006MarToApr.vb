' Applies a batch of schema changes to the time-attendance database, split into March and Apr, by
' adding columns, creating tables and creating one view. Each change sits in its own Try block.
' The block builds a fresh connExecute, opens a transaction, passes the statement from the shared
' cmdsqlStr into cExecute.sqlStr, executes it and commits. Any exception rolls that one change
' back and is then dropped, so the changes after it still run. The shared adoConn flag picks the
' SQL text for each table, and several steps depend on tables or columns made earlier in the same
' run, so the block order matters.
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the changes labelled 180 to 193 in order. Every failure is caught and rolled back
    ''' without being reported, so the caller cannot tell which steps took effect. A CREATE or ADD
    ''' for an object that already exists simply fails and leaves the database as it was.
    ''' </summary>
    Public Sub March()
        Try

            'แก้ไขครั้งที่  180
            cExecute = New connExecute("")
            ' Every step keeps the same call order: BeginTransaction, then assign sqlStr, then
            ' cmdConnection, Transaction, ExecuteNonQuery and Commit. cmdsqlStr is only a staging
            ' field shared by all the steps, so the text must be copied into cExecute.sqlStr
            ' before ExecuteNonQuery runs.
            cExecute.BeginTransaction()
            ' The same ALTER text is sent whatever adoConn holds, so this step relies on syntax
            ' that both dialects accept.
            cmdsqlStr = " ALTER TABLE  TAM_Shift Add  Total_TimeinShift   varchar(6) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Rollback undoes only this step. Earlier steps already committed through their own
            ' connExecute instances, and the next Try block starts again with a new one.
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  181
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The two branches differ in more than syntax: the key column is numeric(18,0) here
            ' but numeric(30,0) in the DBA-owned form.
            If adoConn = 1 Then
                cmdsqlStr = " CREATE TABLE [TAM_SETService] ([PersonID] [numeric](18, 0) NOT NULL " & _
            ",CONSTRAINT [PK_TAM_SETService] PRIMARY KEY  CLUSTERED ([PersonID] )  ON [PRIMARY] " & _
            " ) ON [PRIMARY]"
            Else
                cmdsqlStr = "CREATE TABLE DBA.TAM_SETService (PersonID numeric(30,0) NOT NULL,PRIMARY KEY ( PersonID ));"

            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  182
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' The composite key Y_Service, M_Service, PersonID allows one row per person for
                ' each pair of year and month values. For example, a second insert with the same
                ' three values is rejected.
                cmdsqlStr = " CREATE TABLE [TMP_Service] " & _
                "([Y_Service] [nvarchar] (5) COLLATE Thai_CI_AS NOT NULL ," & _
                "[M_Service] [nvarchar] (3) COLLATE  Thai_CI_AS NOT NULL ," & _
                "[PersonID] [numeric](18, 0) NOT NULL ," & _
                "[Money_Service] [float] NULL ," & _
                "[DayABS] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "CONSTRAINT [PK_TMP_Service] PRIMARY KEY  CLUSTERED ([Y_Service],[M_Service],[PersonID]) " & _
            " ON [PRIMARY] ) ON [PRIMARY]"
            Else
                ' This form already includes LeaveD, Late and Beforce, and the bracketed form
                ' above lacks them. Change 192 adds LeaveD later, which covers the bracketed
                ' dialect. On this dialect that later ALTER meets an existing column, fails and is
                ' rolled back.
                cmdsqlStr = "CREATE TABLE DBA.TMP_Service (Y_Service varchar(5) NOT NULL,M_Service varchar(5) NOT NULL,PersonID numeric(30,0) NOT NULL,Money_Service float NULL,DayABS varchar(50) NULL,LeaveD varchar(10) NULL,Late varchar(8) NULL,Beforce varchar(8) NULL,PRIMARY KEY ( Y_Service, M_Service, PersonID ));"

            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  183
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then

                ' The key is only MY_Service and MM_Service, and ID_Company is not part of it. So
                ' there is at most one row per year and month pair whatever the company, and the
                ' money totals are stored as nvarchar(50) text rather than numbers.
                cmdsqlStr = "CREATE TABLE [TAP_MainService] ([MY_Service] [nvarchar] (5) COLLATE" & _
                " Thai_CI_AS NOT NULL ,[MM_Service] [nvarchar] (5) COLLATE Thai_CI_AS NOT NULL ," & _
                "[PersonCount] [nvarchar] (5) COLLATE Thai_CI_AS NULL ,[MoneyAll] [nvarchar] (50) " & _
                "COLLATE Thai_CI_AS NULL ,	[MoneyEmp] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[M_Note] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,  [ID_Company]  [numeric](18, 0)" & _
                " NULL, [Day_base]  [numeric](18, 0) NULL,CONSTRAINT [PK_TAP_MainService] PRIMARY KEY " & _
                " CLUSTERED ([MY_Service],[MM_Service]	)  ON [PRIMARY] ) ON [PRIMARY]"
            Else
                cmdsqlStr = "CREATE TABLE DBA.TAP_MainService (MY_Service varchar(5) NOT NULL,MM_Service varchar(5) NOT NULL,PersonCount varchar(5) NULL,MoneyAll varchar(50) NULL,MoneyEmp varchar(50) NULL,M_Note varchar(50) NULL,ID_Company numeric(30,0) NULL,Day_base numeric(30,0) NULL,PRIMARY KEY ( MY_Service, MM_Service ));"

            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        Try
            'แก้ไขครั้งที่  184
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' LeaveI21 and LeaveD21 go onto both TAM_TimeDay and TAP_LeaveHistory as four separate
            ' steps. A failure on one table or column therefore does not stop the other three.
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add LeaveI21 integer Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  185
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add LeaveD21 integer Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  186
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The order of the two columns is reversed here compared with TAM_TimeDay. Each ALTER
            ' stands alone, so the order has no effect.
            cmdsqlStr = " ALTER TABLE TAP_LeaveHistory  Add LeaveD21 integer Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  187
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE TAP_LeaveHistory  Add LeaveI21 integer Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        Try
            'แก้ไขครั้งที่  188
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The view returns every TAM_ShifttemplateDetail column plus the template's name as
            ' SName and its ID_Company. Because it uses an INNER JOIN, a template with no detail
            ' rows does not appear. Both tables must already exist, and if the view already exists
            ' the CREATE fails and is rolled back. One text serves both dialects.
            cmdsqlStr = "  CREATE VIEW rptShiftTemplate AS" & _
            " SELECT  TAM_ShifttemplateDetail.*," & _
            " TAM_Shifttemplate.Shifttemplate_Name" & _
            " AS SName, " & _
            " TAM_Shifttemplate.ID_Company AS ID_Company " & _
            " FROM  TAM_Shifttemplate INNER JOIN " & _
            " TAM_ShifttemplateDetail ON " & _
            " TAM_Shifttemplate.ID_Shifttemplate = TAM_ShifttemplateDetail.ID_Shifttemplate "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try


        Try
            'แก้ไขครั้งที่ 189
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' Text column added to TAM_TimeDay, nullable so existing rows need no value.
            cmdsqlStr = " ALTER TABLE TAM_TimeDay Add  UserObmevik   varchar(50)  Null"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  190
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' ckpayOT is a nullable bit, so existing TAM_TimeDay rows get NULL, which is neither
            ' true nor false.
            cmdsqlStr = " ALTER TABLE TAM_TimeDay Add ckpayOT  bit  Null"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        Try
            'แก้ไขครั้งที่ 191 
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' The key personID, WorkDay allows at most one row per person per WorkDay value.
                ' In the other dialect WorkDay is declared as timestamp instead of datetime.
                cmdsqlStr = "CREATE TABLE [TAP_TmpCkpayoT] ([personID] [numeric](18, 0) NOT NULL ," & _
                "[WorkDay] [datetime] NOT NULL ,CONSTRAINT [PK_TAP_TmpCkpayoT] PRIMARY KEY  CLUSTERED" & _
                "([personID],[WorkDay])  ON [PRIMARY] ) ON [PRIMARY]"
            Else
                cmdsqlStr = "CREATE TABLE  DBA.TAP_TmpCkpayoT (personID numeric(30,0) NOT NULL,WorkDay  timestamp NOT NULL," & _
                "	PRIMARY KEY ( personID,WorkDay ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่ 192
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' Depends on change 182 having created TMP_Service. If that creation failed, this
            ' ALTER also fails and is rolled back.
            cmdsqlStr = " ALTER TABLE TMP_Service Add  LeaveD  varchar(10)  Null"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        Try
            'แก้ไขครั้งที่ 193
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' adoConn = 1 takes the bracketed, collated syntax. Any other value takes the
            ' DBA-owned syntax.
            If adoConn = 1 Then
                cmdsqlStr = " CREATE TABLE [TAP_LerCALSUMLeave] ([Y_Sum] [int] NOT NULL ," & _
                "[M_Sum] [int] NOT NULL ,[PersonID] [numeric](18, 0) NOT NULL ," & _
                "[SumLeave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[Sum_Bath] [float] NULL ,CONSTRAINT [PK_TAP_LerCALSUMLeave] PRIMARY KEY  " & _
                "CLUSTERED ([Y_Sum],[M_Sum],[PersonID])  ON [PRIMARY] ) ON [PRIMARY]"
            Else
                ' Year and month are integers here, unlike the text year and month columns of
                ' TMP_Service. The same three-part key limits the table to one row per person per
                ' Y_Sum and M_Sum pair.
                cmdsqlStr = "CREATE TABLE DBA.TAP_LerCALSUMLeave (Y_Sum integer NOT NULL,M_Sum integer NOT NULL,PersonID numeric(30,0) NOT NULL,SumLeave varchar(50) NULL,Sum_Bath float NULL,PRIMARY KEY ( Y_Sum, M_Sum, PersonID ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Sub
    ''' <summary>
    ''' Runs change 194 onward plus two ALTERs that carry no label. The dialect choice here tests
    ''' adoConn = 1 and adoConn = 2 as two separate Ifs, where March uses If/Else.
    ''' </summary>
    Public Sub Apr()
        Try
            'แก้ไขครั้งที่ 194 
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' Changes the type of the existing B_Diligent column to float. Values already
                ' stored are converted by the server or cause the step to fail and roll back.
                cmdsqlStr = " ALTER TABLE [TAP_Diligent] ALTER COLUMN B_Diligent float"
            End If
            If adoConn = 2 Then
                ' The Modify form for dialect 2 still uses the bracketed table name.
                cmdsqlStr = "ALTER TABLE [TAP_Diligent] Modify B_Diligent float"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่ 195
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' One row per person per DateInput value. TimeIn and TimeOut are 5-character text,
                ' which fits a time written as 08:30.
                cmdsqlStr = " CREATE TABLE [TAP_TimeInput] ([PersonID] [numeric](18, 0) NOT NULL ," & _
                "[DateInput] [datetime] NOT NULL ,[TimeIn] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
                "[TimeOut] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
                "[ID_SInOut] [int] NULL , [Memo_] [nvarchar] (100) COLLATE Thai_CI_AS NULL ," & _
                "CONSTRAINT [PK_TAP_TimeInput] PRIMARY KEY  CLUSTERED ([PersonID],[DateInput])  ON [PRIMARY])" & _
                " ON [PRIMARY]"
            End If
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAP_TimeInput (PersonID numeric(30,0) NOT NULL,DateInput timestamp NOT NULL,TimeIn varchar(5) NULL,TimeOut varchar(5) NULL,ID_SInOut integer NULL,Memo_ varchar(100) NULL,PRIMARY KEY ( PersonID, DateInput ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  185
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' The key ID_Company, ID_Class, ShiftCode allows one pair of ShiftBahtM and
                ' ShiftBahtD values per shift code within each class of each company.
                cmdsqlStr = "CREATE TABLE [TAM_ShiftClass]([ID_Company] [numeric](18, 0) NOT NULL, [ID_Class] [numeric](18, 0) NOT NULL, [ShiftCode] [nvarchar](5) COLLATE Thai_CI_AS NOT " & _
                " NULL, [ShiftBahtM] [float] NULL, [ShiftBahtD] [float] NULL, CONSTRAINT [PK_TAM_ShiftClass] PRIMARY KEY CLUSTERED ([ID_Company], [ID_Class], [ShiftCode]) ON [PRIMARY]) ON " & _
                "   [PRIMARY] "
            End If
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAM_ShiftClass (	ID_Company numeric(30,0) NOT NULL,ID_Class numeric(30,0) NOT NULL,ShiftCode varchar(5) NOT NULL,ShiftBahtM float NULL,ShiftBahtD float NULL,PRIMARY KEY ( ID_Company, ID_Class, ShiftCode ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        Try
            ' Adds the ShiftClass column to TAM_SETUPCompany right after TAM_ShiftClass is
            ' created. The same transaction pattern applies, so a failure here leaves the new
            ' table in place.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany  Add  ShiftClass  integer Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Try
            'แก้ไขครั้งที่  185
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' One row per company and class, with nine free-text Sum columns. ckTypeDay is
                ' nullable in this form.
                cmdsqlStr = "CREATE TABLE [TAM_ConfigSummerClass] ([ID_Company] [numeric](18, 0) NOT NULL ," & _
                "[ID_Class] [numeric](18, 0) NOT NULL ,	[Sum1] [nvarchar] (100) COLLATE Thai_CI_AS NULL " & _
                ",[Sum2] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum3] [nvarchar] (100) COLLATE" & _
                " Thai_CI_AS NULL ,[Sum4] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum5] " & _
                "[nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum6] [nvarchar] (100) COLLATE" & _
                " Thai_CI_AS NULL ,[Sum7] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum8] [nvarchar] " & _
                "(100) COLLATE Thai_CI_AS NULL ,[Sum9] [nvarchar] (100) COLLATE Thai_CI_AS NULL ," & _
            "[ckTypeDay] [bit] NULL ,CONSTRAINT [PK_TAM_ConfigSummerClass] PRIMARY KEY  CLUSTERED " & _
            "([ID_Company],[ID_Class])  ON [PRIMARY] ) ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                ' This form differs from the bracketed one: ckTypeDay is NOT NULL, and it has an
                ' extra CkAddSummer column that the other dialect does not get.
                cmdsqlStr = " CREATE TABLE DBA.TAM_ConfigSummerClass (ID_Company numeric(30,0) NOT NULL,ID_Class numeric(30,0) NOT NULL,Sum1 varchar(100) NULL,Sum2 varchar(100) NULL,Sum3 varchar(100) NULL,Sum4 varchar(100) NULL,Sum5 varchar(100) NULL,Sum6 varchar(100) NULL,Sum7 varchar(100) NULL,Sum8 varchar(100) NULL,Sum9 varchar(100) NULL,ckTypeDay bit NOT NULL,CkAddSummer integer NULL,	PRIMARY KEY ( ID_Company, ID_Class ));"
            End If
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
            ' Adds SummerClass to TAM_SETUPCompany after TAM_ConfigSummerClass is created, in the
            ' same way that ShiftClass follows TAM_ShiftClass above.
            cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany  Add  SummerClass  integer Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Sub

End Class
