' Applies a fixed series of schema changes to the database, sending each statement in its own
' transaction through a new connExecute object held in the class-level cExecute field. Every step
' follows the same order: begin a transaction, put the SQL text in sqlStr, run it, commit, and
' close. On any exception the step is rolled back and the method moves on, so a failed statement
' does not stop the ones after it. Where the SQL syntax differs between the two dialects, the
' class-level adoConn value chooses which text to send. After every step has been tried, the
' method calls March and then Apr.
Partial Public Class DB_UpdateDB


    ''' <summary>
    ''' Steps run strictly top to bottom, and no step checks whether an earlier one succeeded. A
    ''' column or table that already exists makes its step fail and roll back, which the Catch
    ''' absorbs, so running the method again over an upgraded schema leaves it unchanged and raises
    ''' nothing to the caller.
    ''' </summary>
    Public Sub Update2006()

        ' The Try covers everything from building the connection to the commit, so a failure at
        ' any point, including while connecting, ends in the Rollback below.
        Try
            ' Each step builds its own connExecute and replaces the one before it in the shared
            ' field, so no transaction state carries from one step to the next.
            cExecute = New connExecute("")
            ' Every block repeats this call order: BeginTransaction, assign sqlStr, cmdConnection,
            ' Transaction, ExecuteNonQuery, Commit. A new step should keep the same order, because
            ' Commit and Rollback act on the transaction opened at the start.
            cExecute.BeginTransaction()
            ' The column is nullable, so rows already in TAP_OTAuto need no default value and keep
            ' NULL until the program writes to them.
            cmdsqlStr = " ALTER TABLE  TAP_OTAuto  Add CK_OTAutoBeforec  bit  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            ' Commit is reached only if ExecuteNonQuery did not throw, so a schema change is
            ' committed only when the statement ran.
            cExecute.Commit()
        Catch ex As Exception
            ' The exception is swallowed with no logging or rethrow, so the only sign of a failed
            ' step is that the schema stays as it was.
            cExecute.Rollback()
        End Try
        ' Close is outside the Try, so the connection is released after both a commit and a
        ' rollback before the next step builds a new connExecute.
        cExecute.Close()


        ' Same pattern as the step above, adding a second nullable bit flag to TAP_OTAuto.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_OTAuto  Add CK_OTAutoHorHD  bit  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

      
        ' Adds a nullable integer column to TAP_OTAuto. Existing rows get NULL rather than zero,
        ' so code that reads it must allow for NULL.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_OTAuto  Add OTAutoBeforecMinute    integer Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Drops Tmp_Shift so that the next step can create it again with the layout given there.
        ' Any rows already in the table are lost.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' If Tmp_Shift does not exist yet, the drop fails and is rolled back, and the create
            ' step below still runs because it is a separate Try.
            cmdsqlStr = " Drop Table Tmp_Shift  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Recreates Tmp_Shift in the dialect chosen by adoConn. Both branches define the same
        ' column names: ID_TmpShift, PersonID, OrderShift, then three groups of 31 numbered
        ' columns (D1 to D31 as three-character text, H1 to H31 as bit, OT1 to OT31 as integer),
        ' all nullable apart from the key.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The value 1 selects the dialect that uses IDENTITY, bracketed names, COLLATE and
            ' filegroup clauses. Any other value falls to the Else branch, which uses DEFAULT
            ' autoincrement and the DBA owner prefix.
            If adoConn = 1 Then
                ' IDENTITY (1, 1) numbers ID_TmpShift from 1 upward by 1, and the clustered
                ' primary key on it orders rows by that number. The text columns use the
                ' Thai_CI_AS collation, so comparisons on them are case-insensitive.
                cmdsqlStr = "  CREATE TABLE [Tmp_Shift] ( [ID_TmpShift] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                                "	[PersonID] [numeric](18, 0) NULL," & _
                                "	[OrderShift] [nvarchar] (1) COLLATE Thai_CI_AS NULL ," & _
                                "	[D1] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D2] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D3] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D4] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D5] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D6] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D7] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D8] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D9] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D10] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D11] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D12] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D13] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D14] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D15] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D16] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D17] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D18] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D19] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D20] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D21] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D22] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D23] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D24] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D25] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D26] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D27] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D28] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D29] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D30] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[D31] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                                "	[H1] [bit] NULL ," & _
                                "	[H2] [bit] NULL ,[H3] [bit] NULL ," & _
                                "	[H4] [bit] NULL ," & _
                                "	[H5] [bit] NULL ," & _
                                "	[H6] [bit] NULL ," & _
                                "	[H7] [bit] NULL ," & _
                                "	[H8] [bit] NULL ," & _
                                "	[H9] [bit] NULL ," & _
                                "	[H10] [bit] NULL ," & _
                                "	[H11] [bit] NULL ," & _
                                "	[H12] [bit] NULL ," & _
                                "	[H13] [bit] NULL ," & _
                                "	[H14] [bit] NULL ," & _
                                "	[H15] [bit] NULL ," & _
                                "	[H16] [bit] NULL ," & _
                                "	[H17] [bit] NULL ," & _
                                "	[H18] [bit] NULL ," & _
                                "	[H19] [bit] NULL ," & _
                                "	[H20] [bit] NULL ," & _
                                "	[H21] [bit] NULL ," & _
                                "	[H22] [bit] NULL ," & _
                                "	[H23] [bit] NULL ," & _
                                "	[H24] [bit] NULL ," & _
                                "	[H25] [bit] NULL ," & _
                                "	[H26] [bit] NULL ," & _
                                "	[H27] [bit] NULL ," & _
                                "	[H28] [bit] NULL ," & _
                                "	[H29] [bit] NULL ," & _
                                "	[H30] [bit] NULL ," & _
                                "	[H31] [bit] NULL ," & _
                                "	[OT1] [int] NULL ," & _
                                "	[OT2] [int] NULL ," & _
                                "	[OT3] [int] NULL ," & _
                                "	[OT4] [int] NULL ," & _
                                "	[OT5] [int] NULL ," & _
                                "	[OT6] [int] NULL ," & _
                                "	[OT7] [int] NULL ," & _
                                "	[OT8] [int] NULL ," & _
                                "	[OT9] [int] NULL ," & _
                                "	[OT10] [int] NULL ," & _
                                "	[OT11] [int] NULL ," & _
                                "	[OT12] [int] NULL ," & _
                                "	[OT13] [int] NULL ," & _
                                "	[OT14] [int] NULL ," & _
                                "	[OT15] [int] NULL ," & _
                                "	[OT16] [int] NULL ," & _
                                "	[OT17] [int] NULL ," & _
                                "	[OT18] [int] NULL ," & _
                                "	[OT19] [int] NULL ," & _
                                "	[OT20] [int] NULL ," & _
                                "	[OT21] [int] NULL ," & _
                                "	[OT22] [int] NULL ," & _
                                "	[OT23] [int] NULL ," & _
                                "	[OT24] [int] NULL ," & _
                                "	[OT25] [int] NULL ," & _
                                "	[OT26] [int] NULL ," & _
                                "	[OT27] [int] NULL ," & _
                                "	[OT28] [int] NULL ," & _
                                "	[OT29] [int] NULL ," & _
                                "	[OT30] [int] NULL ," & _
                                "	[OT31] [int] NULL ," & _
                                "	CONSTRAINT [PK_Tmp_Shift] PRIMARY KEY  CLUSTERED " & _
                                "(" & _
                                "[ID_TmpShift]" & _
                                ")  ON [PRIMARY] " & _
                                ") ON [PRIMARY]"
            Else
                ' In this dialect the key is filled by DEFAULT autoincrement rather than IDENTITY,
                ' and the table is created under the DBA owner. The text columns are varchar with
                ' no collation clause, and the primary key is declared at the end of the column
                ' list.
                cmdsqlStr = "  CREATE TABLE DBA.Tmp_Shift (" & _
                                  "ID_TmpShift numeric(9,0) NOT NULL DEFAULT autoincrement," & _
                                  "PersonID numeric(90,0) NULL," & _
                                  "OrderShift varchar(1) NULL," & _
                                  "	D1 varchar(3) NULL," & _
                                  "D2 varchar(3) NULL," & _
                                  "D3 varchar(3) NULL," & _
                                  "D4 varchar(3) NULL," & _
                                  "D5 varchar(3) NULL," & _
                                  "D6 varchar(3) NULL," & _
                                  "D7 varchar(3) NULL," & _
                                  "D8 varchar(3) NULL," & _
                                  "D9 varchar(3) NULL," & _
                                  "D10 varchar(3) NULL," & _
                                  "D11 varchar(3) NULL," & _
                                  "D12 varchar(3) NULL," & _
                                  "D13 varchar(3) NULL," & _
                                  "D14 varchar(3) NULL," & _
                                  "D15 varchar(3) NULL," & _
                                  "D16 varchar(3) NULL," & _
                                  "D17 varchar(3) NULL," & _
                                  "D18 varchar(3) NULL," & _
                                  "D19 varchar(3) NULL," & _
                                  "D20 varchar(3) NULL," & _
                                  "D21 varchar(3) NULL," & _
                                  "D22 varchar(3) NULL," & _
                                  "D23 varchar(3) NULL," & _
                                  "D24 varchar(3) NULL," & _
                                  "D25 varchar(3) NULL," & _
                                  "D26 varchar(3) NULL," & _
                                  "D27 varchar(3) NULL," & _
                                  "D28 varchar(3) NULL," & _
                                  "D29 varchar(3) NULL," & _
                                  "D30 varchar(3) NULL," & _
                                  "D31 varchar(3) NULL," & _
                                  "H1 bit NULL," & _
                                  "H2 bit NULL," & _
                                  "H3 bit NULL," & _
                                  "H4 bit NULL," & _
                                  "H5 bit NULL," & _
                                  "H6 bit NULL," & _
                                  "H7 bit NULL," & _
                                  "H8 bit NULL," & _
                                  "H9 bit NULL," & _
                                  "H10 bit NULL," & _
                                  "H11 bit NULL," & _
                                  "H12 bit NULL," & _
                                  "H13 bit NULL," & _
                                  "H14 bit NULL," & _
                                  "H15 bit NULL," & _
                                  "H16 bit NULL," & _
                                  "H17 bit NULL," & _
                                  "H18 bit NULL," & _
                                  "H19 bit NULL," & _
                                  "H20 bit NULL," & _
                                  "H21 bit NULL," & _
                                  "H22 bit NULL," & _
                                  "H23 bit NULL," & _
                                  "H24 bit NULL," & _
                                  "H25 bit NULL," & _
                                  "H26 bit NULL," & _
                                  "H27 bit NULL," & _
                                  "H28 bit NULL," & _
                                  "H29 bit NULL," & _
                                  "H30 bit NULL," & _
                                  "H31 bit NULL," & _
                                  "OT1 integer NULL," & _
                                  "OT2 integer NULL," & _
                                  "OT3 integer NULL," & _
                                  "OT4 integer NULL," & _
                                  "OT5 integer NULL," & _
                                  "OT6 integer NULL," & _
                                  "OT7 integer NULL," & _
                                  "OT8 integer NULL," & _
                                  "OT9 integer NULL," & _
                                  "OT10 integer NULL," & _
                                  "OT11 integer NULL," & _
                                  "OT12 integer NULL," & _
                                  "OT13 integer NULL," & _
                                  "OT14 integer NULL," & _
                                  "OT15 integer NULL," & _
                                  "OT16 integer NULL," & _
                                  "OT17 integer NULL," & _
                                  "OT18 integer NULL," & _
                                  "OT19 integer NULL," & _
                                  "OT20 integer NULL," & _
                                  "OT21 integer NULL," & _
                                  "OT22 integer NULL," & _
                                  "OT23 integer NULL," & _
                                  "OT24 integer NULL," & _
                                  "OT25 integer NULL," & _
                                  "OT26 integer NULL," & _
                                  "OT27 integer NULL," & _
                                  "OT28 integer NULL," & _
                                  "OT29 integer NULL," & _
                                  "OT30 integer NULL," & _
                                  "OT31 integer NULL," & _
                                  "PRIMARY KEY ( ID_TmpShift ));"
            End If
            ' Both branches fill cmdsqlStr before this point, so the statement that runs always
            ' matches the adoConn choice made above.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Changes the type of OT_PayBH in TAP_DataTime to float. The two dialects use different
        ' keywords for altering a column, ALTER COLUMN for value 1 and Modify for value 2.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The two If statements are independent, not If/Else. For adoConn 1 only the first
            ' assigns cmdsqlStr, and for 2 only the second does.
            If adoConn = 1 Then
                cmdsqlStr = " ALTER TABLE [TAP_DataTime] ALTER COLUMN OT_PayBH float"
            End If
            If adoConn = 2 Then
                cmdsqlStr = "ALTER TABLE [TAP_DataTime] Modify OT_PayBH float"
            End If
            ' The statement runs with whatever text cmdsqlStr holds at this point, which is one of
            ' the two assignments above.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Same two-dialect column change as the step above, applied to OT6perHD in TAP_DataTime.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                cmdsqlStr = " ALTER TABLE [TAP_DataTime] ALTER COLUMN OT6perHD float"
            End If
            If adoConn = 2 Then
                cmdsqlStr = "ALTER TABLE [TAP_DataTime] Modify OT6perHD float"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Adds a one-character nullable column to TAP_OTNormal. This statement needs no dialect
        ' check because its syntax is the same for every adoConn value.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE TAP_OTNormal Add CK_ShiftOrder2 varchar(1) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Same single-statement pattern as the other Add steps, targeting TAP_DataTime.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' ShiftperDayRalmerex holds up to 50 characters and is NULL on rows already in
            ' TAP_DataTime.
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  ShiftperDayRalmerex varchar(50) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Creates TAM_UserRead with an auto-numbered ID_Message key plus user ids, a date, a note
        ' and a read flag, choosing the dialect by adoConn. As with Tmp_Shift, a value other than
        ' 1 takes the Else branch.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' Note_ is ntext, which that dialect stores apart from the row, so TEXTIMAGE_ON
                ' places that data on the PRIMARY filegroup together with the table.
                cmdsqlStr = " CREATE TABLE [TAM_UserRead] (" & _
                               "[ID_Message] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                               "[ID_User] [numeric](18, 0) NULL ," & _
                               "[ID_UserAdd] [numeric](18, 0) NULL ," & _
                               "[Date_] [datetime] NULL ," & _
                               "[Note_] [ntext] COLLATE Thai_CI_AS NULL ," & _
                               "[CkRead] [bit] NULL ," & _
                               "CONSTRAINT [PK_TAM_UserRead] PRIMARY KEY  CLUSTERED  " & _
                               "(" & _
                                   "[ID_Message]" & _
                               ")  ON [PRIMARY] " & _
                               ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            Else
                ' In this dialect Date_ is declared as timestamp and Note_ as text, and ID_Message
                ' is numbered by DEFAULT autoincrement with precision 30.
                cmdsqlStr = " CREATE TABLE DBA.TAM_UserRead(" & _
                                "ID_Message numeric(30,0) NOT NULL DEFAULT autoincrement," & _
                                "ID_User numeric(30,0) NULL," & _
                                "ID_UserAdd numeric(30,0) NULL," & _
                                "Date_ timestamp NULL," & _
                                "Note_ text NULL," & _
                                "CkRead bit NULL," & _
                                "PRIMARY KEY (ID_Message ))"
            End If
            ' This step has no Drop before it, so if TAM_UserRead already exists the create fails
            ' and rolls back, and the existing table and its rows are kept.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()


        ' Adds a nullable five-character text column to TAP_DataTime. If it already exists, the
        ' step fails quietly like the other Add steps.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  Year_Annal varchar(5) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()


        ' Adds a nullable bit flag to TAP_DataTime. Existing rows hold NULL rather than 0, so code
        ' that reads the flag must treat NULL explicitly.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  ck_CutBahtOTPerShift bit Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Adds another nullable bit flag to TAP_DataTime using the same single-step pattern, so
        ' existing rows again hold NULL.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  ck_SummerAuto  bit Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()


        ' March and then Apr run after all the steps above, whether or not any of them failed,
        ' because every failure has already been caught and rolled back.
        March()
        Apr()

    End Sub

End Class
