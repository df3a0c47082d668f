' Runs one-time SQL Server schema changes, grouped into three public routines, each gated by the
' stored marker Module_Telrovik.ckLase_UpdateinDataBase and most also by
' M_Declared.LoginTime.TypeProcess, so a customer database only gets the changes meant for its
' process type. Every change runs as its own unit: a fresh connExecute is built, the statement
' goes into the shared cmdsqlStr and cExecute.sqlStr fields, it is executed and committed, and any
' exception is rolled back and swallowed. Because failures are never reported or rethrown, one
' failing statement never stops the statements after it. The shared cExecute field is replaced at
' each step, so each Rollback refers to the step that just failed.
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form
 ''' <summary>
 ''' Handles marker values up to 445 in two independent gates. For example, a marker of 443 runs
 ''' both gates, 445 runs only the Shift_D loop, and 446 runs nothing.
 ''' </summary>
 Public Sub Update2023_3()
        '0. Add Field OT_DayTime float
        If Module_Telrovik.ckLase_UpdateinDataBase <= 444 Then
            ' These three columns go onto tmpManpower, which Update2023_1 recreates for the same
            ' process type 327.
            If M_Declared.LoginTime.TypeProcess = 327 Then
                ' An ADD fails once the column exists, and that failure is rolled back silently,
                ' so a repeated run leaves the table unchanged.
                Try
                    ' A new connExecute is made for every step, so no connection or transaction
                    ' carries over from an earlier step that may have failed.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  tmpManpower  Add   OT_DayTime  float null"
                    cExecute.sqlStr = cmdsqlStr
                    ' BeginTransaction, cmdConnection, Transaction, ExecuteNonQuery and Commit are
                    ' called in this same order in every step of this class, so a new step should
                    ' keep that order.
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Any error, including a column that already exists, only undoes this one
                    ' statement and is otherwise ignored.
                    cExecute.Rollback()
                End Try

                ' Kept in a separate Try from OT_DayTime, so this column is still added when the
                ' previous ADD failed.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  tmpManpower  Add   ShiftA_OT_H  float null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                ' Same pattern for the shift B hours column; all three ADDs are independent of
                ' each other.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  tmpManpower  Add   ShiftB_OT_H  float null"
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
        ' This gate has no TypeProcess check, so it applies to every process type whose marker is
        ' 445 or lower.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 445 Then
            ' Each of the seven columns gets its own transaction, so a missing or unconvertible
            ' column only cancels its own change.
            For i = 1 To 7
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For i = 3 this builds "ALTER TABLE  TAP_DataTime  ALTER COLUMN  Shift_D3
                    ' varchar(11) null". If existing data is longer than 11 characters, SQL Server
                    ' rejects the change and that column keeps its old type.
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  ALTER COLUMN  Shift_D" & i & "  varchar(11) null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' The loop moves on to the next day column after a rollback.
                    cExecute.Rollback()
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Handles marker values up to 443: two column type changes for process type 322 and a rebuild
    ''' of tmpManpower for process type 327.
    ''' </summary>
    Public Sub Update2023_1()
        '0. OTDay Lock Time by Hours

        If Module_Telrovik.ckLase_UpdateinDataBase <= 443 Then
            ' Both ALTER COLUMN steps below run only for this process type and do not depend on
            ' each other.
            If M_Declared.LoginTime.TypeProcess = 322 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Converting to float requires every stored value to convert; otherwise the
                    ' statement fails, is rolled back, and LockOTinHour keeps its previous type.
                    cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  ALTER COLUMN  LockOTinHour  float null"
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
                    ' Same float conversion rule for this column on TAP_DataTime, run in its own
                    ' transaction.
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  ALTER COLUMN  ckShift_Vichaiyut_Order  float null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
            '26. Print Manpower
            '0. tmpManpower
            If M_Declared.LoginTime.TypeProcess = 327 Then
                ' The drop must come before the create, because CREATE TABLE fails while a table
                ' with the same name exists.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Dropping discards every row in tmpManpower. If the table does not exist yet,
                    ' the error is rolled back and the create below still runs.
                    cmdsqlStr = " DROP Table  tmpManpower  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' The failure is ignored so that the CREATE step is always attempted.
                    cExecute.Rollback()
                End Try

                ' Rebuilds tmpManpower from scratch. Its key allows one row per IDcompany, Section
                ' and Date, and Date is held as nvarchar(15), not as a date type.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The XElement is only a holder for the long SQL text. Adding a string puts it
                    ' in as a text node, so Value below returns that text unchanged.
                    Dim xAdd As New XElement("x")
                    ' The Total, Indirect and Direct columns repeat for shifts A, B and AB under
                    ' each heading. All of them are nullable floats, so a row can be inserted with
                    ' only the three key columns filled.
                    xAdd.Add("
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
                    ' Value already returns a String. The text includes the literal's line breaks
                    ' and tabs, which SQL Server accepts as whitespace.
                    cmdsqlStr = xAdd.Value.ToString
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' If creation fails, for example because the drop above failed on a locked
                    ' table, the table is left as it was, and later steps such as the ADDs in
                    ' Update2023_3 act on that table.
                    cExecute.Rollback()
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Handles marker values up to 442. It adds TAM_TimeDay columns at 441 or below, and at 442 or
    ''' below it creates the Obririo summary tables and turns TAM_SetDiligent counters into floats.
    ''' </summary>
    Public Sub Update2022_11()
        '0. Add Field TimeDay  tmpCar1 , tmpCar2
        If Module_Telrovik.ckLase_UpdateinDataBase <= 441 Then
            ' This gate compares against the named constant EmName_VB.P176_dranobex, while the
            ' other gates in this class compare against plain numbers.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                ' tmpCar1 is a nullable varchar(5). Existing TAM_TimeDay rows get NULL in the new
                ' column.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  Add  tmpCar1  varchar(5) null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                ' tmpCar2 is added as float in a separate transaction, so it is still added if
                ' tmpCar1 already exists.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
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
        ' A marker of 441 runs both gates of this routine; a marker of 442 skips the TAM_TimeDay
        ' columns and runs only this part.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 442 Then

            ' Only process type 108 gets the two Obririo tables.
            If M_Declared.LoginTime.TypeProcess = 108 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' CREATE TABLE fails if Tmp_SummerObririo already exists. That failure is rolled
                    ' back and the detail table below is still attempted. The key allows one row
                    ' per IDcomnpany, Year and Month.
                    cmdsqlStr = "   CREATE TABLE  [Tmp_SummerObririo]( [IDcomnpany] [numeric](18, 0) NOT NULL,  [Year] [int] NOT NULL,[Month] [int] NOT NULL, [UserTranfer] nvarchar(50) NULL,	[Date_] [datetime] NULL, CONSTRAINT [PK_Tmp_SummerObririo] PRIMARY KEY CLUSTERED  ( [IDcomnpany] ASC, [Year] ASC, [Month] ASC )  ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' The detail table is keyed per PersonID, Year and Month, so it holds one row per
                ' person per month, while the summary table holds one row per IDcomnpany per
                ' month.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " CREATE TABLE [Tmp_SummerObririoDetial]( [PersonID] [numeric](18, 0) NOT NULL,[Year] [int] NOT NULL,[Month] [int] NOT NULL,[UserTranfer] [nvarchar](50) NULL, [Date_] [datetime] NULL, CONSTRAINT [PK_Tmp_SummerObririoDetial] PRIMARY KEY CLUSTERED ([PersonID] ASC,[Year] ASC,[Month] ASC ) ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If

            ' Process type 222 gets a series of TAM_SetDiligent columns converted to nullable
            ' float, each in its own transaction.
            If M_Declared.LoginTime.TypeProcess = 222 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' If NoIN_B does not exist, or holds values that cannot convert to float, only
                    ' this step is rolled back and the next column is still attempted.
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
                    ' The same conversion applies to CountAddTimeinout. Since every step is
                    ' independent, the order of these ALTERs does not matter for the result.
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

                ' Converts the twenty numbered columns L1_B to L20_B one by one, so a gap in the
                ' numbering only fails that single step.
                For i = 1 To 20
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' For i = 12 the statement reads "ALTER TABLE  TAM_SetDiligent  ALTER
                        ' COLUMN  L12_B  float null".
                        cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  L" & i & "_B  float null"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                Next


                ' Absent_B is the last TAM_SetDiligent column converted for process type 222.
                ' After this the routine returns, and nothing in this class updates the marker.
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
End Class
