' Shows, for a chosen date and the logged-in company, the shuttle records and per-bus totals
' stored in tmp_ShuttleService and tmp_ShuttleServiceTotal, together with the bus changes people
' made on that date. LoadNavigation is the central reload. It refills the DataSet tables from the
' date in ccbDate, binds gexTime and grdBus, rebuilds grdBus's time columns from the row whose
' Bus_NO is 'H', and calls ObmevikBus for the change list. All grids share the one DataSet ds, so
' each loader clears its table before refilling it. The toolbar adds or deletes a close record for
' the date and writes edited totals back, while Button1 recalculates the figures for the date and
' the next day and then reloads.
Imports TimeAtt.Class_Connection
Imports TimeAtt.Class_SQL
Imports TimeAtt.ClsMain.Language
Imports System.Data.SqlClient
Imports TimeAtt.clsSmartCard
Imports TimeAtt.ClsMain.Temp
Imports TimeAtt.Class_UserPermission
Imports TimeAtt.Class_Log
Imports TimeAtt.ClsMain
Imports Janus.Windows.GridEX
Imports TimeAtt.User_Group_Setting
Imports TimeAtt.T_Data
Imports System.Linq
Imports TimeAtt.frmcarset
Imports TimeAtt.clsCalOT
Imports TimeAtt.ClsMain.ULPunishment

Partial Public Class frmcarsetBeltalio
    Inherits System.Windows.Forms.Form


    Public Sub LoadLang()

    End Sub

    Private Sub frmcarsetBeltalio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadLang()
        ' The date starts at today, and LoadNavigation reads it, so it must be set first.
        ccbDate.Value = Now
        LoadNavigation()
        gexTime.Tables(0).Columns("Cm5").Caption = LoginTime.L_Cmb5
        gexTime.Tables(0).Columns("Cm2").Caption = LoginTime.L_Cmb2
        loadBus()
        ' These dropdowns show rows of PNT_Bus, so loadBus has to run before they are bound; the
        ' BusStop1 dropdown below depends on loadPNT_BusStop the same way.
        CType(gexTime.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "PNT_Bus")
        CType(grdBus.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "PNT_Bus")
        CType(grdObmevikBus.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "PNT_Bus")
        loadPNT_BusStop()
        CType(grdObmevikBus.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "BusStop1")
        grdObmevikBus.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        grdObmevikBus.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        CType(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "PNT_Bus")
        GridEX1.Tables(0).Columns("CM1").Caption = LoginTime.L_Cmb1
        GridEX1.Tables(0).Columns("CM2").Caption = LoginTime.L_Cmb2
        loadStationAll()
    End Sub
    Sub loadPNT_BusStop()
        Try
            ' On the first load the table is not yet in ds, so the lookup gives Nothing and Clear
            ' throws; the empty Catch lets that first call go on to create the table.
            ds.Tables("BusStop1").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  * " & _
                "FROM   PNT_BusStop  "


        da_Table.GetDataset(ds, sqlStr, "BusStop1", False)
    End Sub
    Sub loadBus()

        Try
            ds.Tables("PNT_Bus").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  * " & _
                "FROM   PNT_Bus  "

        da_Table.GetDataset(ds, sqlStr, "PNT_Bus", False)
    End Sub

    ''' <summary>
    ''' Reloads every grid for the date in ccbDate and the current company. It runs on form load and
    ''' again after Button1 recalculates, so the grids always match the selected date.
    ''' </summary>
    Sub LoadNavigation()

        CkButton_save()
        Try
            ds.Tables("tmp_ShuttleService").Clear()
        Catch ex As Exception

        End Try
        ' Rows whose Ptype is '-' are left out of the time grid.
        sqlStr = "select * from tmp_ShuttleService " & _
            " Where  Ptype <>'-' and  Date_ = '" & ConvertDate(ccbDate.Value.Date) & "' " & _
             " and IDCompany =" & LoginTime.ID_Company

        da_Navigation.GetDataset(ds, sqlStr, "tmp_ShuttleService", False)
        gexTime.SetDataBinding(ds, "tmp_ShuttleService")

        Try
            ds.Tables("tmp_ShuttleServiceTotal").Clear()
        Catch ex As Exception

        End Try
        ' The row with Bus_NO 'H' holds column headers, not a bus, so it is kept out of the totals
        ' grid and read separately below.
        sqlStr = "select * from tmp_ShuttleServiceTotal " & _
                 " Where   Bus_NO <> 'H' and   Date_ = '" & ConvertDate(ccbDate.Value.Date) & "' " & _
                 " and IDCompany =" & LoginTime.ID_Company

        da_Navigation.GetDataset(ds, sqlStr, "tmp_ShuttleServiceTotal", False)
        grdBus.SetDataBinding(ds, "tmp_ShuttleServiceTotal")

        Try
            ds.Tables("H").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from tmp_ShuttleServiceTotal " & _
                 " Where   Bus_NO = 'H' and   Date_ = '" & ConvertDate(ccbDate.Value.Date) & "' " & _
                 " and IDCompany =" & LoginTime.ID_Company

        da_Navigation.GetDataset(ds, sqlStr, "H", False)

        ' The query returns its columns even when no 'H' row exists for the date; hEnd is then
        ' True from the start, so every T and BusCount column is only dropped.
        If ds.Tables("H").Columns.Count > 0 Then
            Dim h2 As Object
            Dim hEnd As Boolean = ds.Tables("H").Rows.Count = 0
            ' Both columns for each index are dropped first and then rebuilt, so captions from a
            ' previously shown date are replaced. Rebuilding stops at the first index whose T value
            ' is empty or null, and columns from that index on are only dropped.
            For h = 1 To 50

                Try
                    h2 = grdBus.Tables(0).Columns.Item("T" & h)
                    grdBus.Tables(0).Columns.Remove(h2)

                Catch ex As Exception

                End Try
                Try
                    h2 = grdBus.Tables(0).Columns.Item("BusCount" & h)
                    grdBus.Tables(0).Columns.Remove(h2)

                Catch ex As Exception

                End Try


                ' Appending "" turns a DBNull into an empty string, so a null caption ends the
                ' rebuilding the same way an empty one does.
                If Not hEnd AndAlso (ds.Tables("H").Rows(0).Item("T" & h) & "" <> "") Then
                    ' The column is added only when this lookup fails. Because the column was
                    ' removed at the top of this pass, the Catch branch is the normal path.
                    Try
                        h2 = grdBus.Tables(0).Columns.Item("T" & h)
                    Catch ex As Exception
                        grdBus.Tables(0).Columns.Add("T" & h)
                        ' The caption comes from the 'H' row, while DataMember links the column to
                        ' the same-named field of the bound total rows.
                        grdBus.Tables(0).Columns("T" & h).Caption = ds.Tables("H").Rows(0).Item("T" & h) & ""
                        grdBus.Tables(0).Columns("T" & h).DataMember = "T" & h
                        grdBus.Tables(0).Columns("T" & h).CellStyle.ForeColor = Color.Red
                        grdBus.Tables(0).Columns("T" & h).ButtonStyle = ButtonStyle.Ellipsis
                    End Try
                    Try
                        h2 = grdBus.Tables(0).Columns.Item("BusCount" & h)
                    Catch ex As Exception
                        grdBus.Tables(0).Columns.Add("BusCount" & h)
                        grdBus.Tables(0).Columns("BusCount" & h).Caption = ds.Tables("H").Rows(0).Item("BusCount" & h) & ""
                        grdBus.Tables(0).Columns("BusCount" & h).DataMember = "BusCount" & h
                        grdBus.Tables(0).Columns("BusCount" & h).CellStyle.ForeColor = Color.Red
                        grdBus.Tables(0).Columns("BusCount" & h).Width = 70
                        grdBus.Tables(0).Columns("BusCount" & h).CellStyle.BackColor = Color.LightGreen

                    End Try

                Else
                    hEnd = True
                End If

            Next

        End If

        ' The change list uses the same date, so it is refreshed with the other grids.
        ObmevikBus()

        ' The second-shift columns refer to the following day, so the caption gets that day's date
        ' appended in dd/MM/yy form.
        grdBus.Tables(0).Columns("Count_Person2").Caption = "กะเช้า (คน) " & _
                                                         Format((ccbDate.Value.AddDays(1)).Date, "dd/MM/yy")
        grdBus.Tables(0).Columns("NoCar_2").Caption = "รถกะเช้า (คัน) " & _
                                                     Format((ccbDate.Value.AddDays(1)).Date, "dd/MM/yy")
    End Sub
    ''' <summary>
    ''' Lists people with an active bus change on the selected date and fills grdObmevikBus. The
    ''' FROM and WHERE parts come from LoginTime.sqlForm and LoginTime.L_Wh, so the added conditions
    ''' start with "and".
    ''' </summary>
    Sub ObmevikBus()
        Dim sql As String
        Try
            ds.Tables("ObmevikBus").Clear()
        Catch ex As Exception

        End Try

        ' The +''+ joins run code and name together with nothing between them; a code "A1" and a
        ' name "X" give "A1X". Under SQL Server's default null handling, a null part makes the
        ' whole joined value null.
        sql = " SELECT   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName," & _
                     "PNT_Person.PersonID, " & _
                     "PNT_Person.PersonCode,PNT_Person.PersonCardID, " & _
                     " PNT_Person.InitialID, " & _
                     " PNM_Initial.InitialCode,PNM_Initial.InitialT, " & _
                     " PNM_Initial.InitialE, PNT_Person.FnameT, PNT_Person.LnameT, " & _
                     " PNM_Sex.SexT, PNM_Position.PositionCode, PNM_Position.PositionCode +''+ " & _
                     " PNM_Position.PositionNameT as PositionNameT, " & _
                     " PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +''+ " & _
                     " PNM_Cmb1.Cmb1NameT as Cmb1NameT, " & _
                     " PNM_Cmb6.Cmb6Code, PNM_Cmb6.Cmb6Code  + ''+ PNM_Cmb6.Cmb6NameT as Cmb6NameT," & _
                     " PNM_Cmb4.Cmb4Code,PNM_Cmb4.Cmb4Code +''+ PNM_Cmb4.Cmb4NameT as Cmb4NameT," & _
                     " PNM_Cmb3.Cmb3Code,PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, " & _
                     " PNM_Cmb2.Cmb2Code,PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT ," & _
                     " PNM_Cmb5.Cmb5Code , PNM_Cmb5.Cmb5Code +''+ PNM_Cmb5.Cmb5NameT as Cmb5NameT, " & _
                     "  PNT_Bus.BusCode, PNT_Bus.distance ,PNT_Bus.BusID" & _
                     ",TAP_BusChange.StationID,TAP_BusChange.Note_ ,PNT_Bus_1.distance AS Olddistance "
        sqlStr = sql & ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID " & _
                       LoginTime.sqlForm & _
                        "  INNER JOIN  TAP_BusChange ON PNT_Person.PersonID = TAP_BusChange.PersonID" & _
                          " INNER JOIN  PNT_Bus ON TAP_BusChange.BusIdNew = PNT_Bus.BusID " & _
                            "  LEFT OUTER JOIN  PNT_Bus AS PNT_Bus_1 ON  TAP_BusChange.BusIdOld = PNT_Bus_1.BusID  " & _
                    LoginTime.L_Wh & _
                         "  and  TAP_BusChange.DateI ='" & ConvertDate(ccbDate.Value.Date) & "'" & _
                           "  and    TAP_BusChange.StatusDel=0  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds, sqlStr, "ObmevikBus", False)
        grdObmevikBus.SetDataBinding(ds, "ObmevikBus")
    End Sub

    Sub CkloadData()

    End Sub
    Sub LoadData(ByVal ID As String)

    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        Select Case e.Button.Tag
            Case 1

            Case 2


            ' Tag 3 deletes the close record for the selected date and company after confirmation;
            ' No is the default button, so pressing Enter cancels.
            Case 3
                If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                cExecute = New connExecute("")

                cExecute.BeginTransaction()
                cmdsqlStr = "Delete From tmp_ShuttleServiceClose Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'" & _
                        " and  IDCompany= " & LoginTime.ID_Company
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' The delete runs in its own transaction and is rolled back if it fails;
                ' CkButton_save runs after both success and failure.
                cExecute.Transaction()
                Try
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox("error:" & ex.Message)
                End Try
                CkButton_save()
            ' Tag 4 inserts the close record and then saves the edited totals. If the insert fails
            ' it is rolled back and the method exits, so saveTotal runs only after a successful
            ' insert.
            Case 4
                If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกข้อมูลการจัดสายรถใช่หรือไม่, _
                                   TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                cExecute = New connExecute("")

                cmdsqlStr = "Insert into tmp_ShuttleServiceClose (IDcompany, Date_  )values(?,? ) "
                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
                Try
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox("error:" & ex.Message)
                    CkButton_save()
                    Exit Sub
                End Try
                ' The confirmation appears only when every total row was saved.
                If saveTotal() Then
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                CkButton_save()
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12

            Case 13
                Me.Close()
        End Select

    End Sub
    ''' <summary>
    ''' Writes FixNoCar2 and NoCar_1 of every row in tmp_ShuttleServiceTotal back to the database
    ''' and returns False if any row fails. Each row has its own transaction, so one failed row is
    ''' rolled back and reported while the remaining rows are still saved.
    ''' </summary>
    Function saveTotal() As Boolean
        Dim R As DataRow
        saveTotal = True
        ' UpdateData pushes an edit still open in grdBus into its bound row, so the loop below
        ' reads the latest value.
        grdBus.UpdateData()
        For Each R In ds.Tables("tmp_ShuttleServiceTotal").Rows

            Try
                cExecute = New connExecute("")

                ' Appending "" turns a null into "", and Val("") is 0, so an empty cell is saved
                ' as 0 while "3" is saved as 3. Bus_NO has its quotes doubled so it fits inside
                ' the SQL string.
                cmdsqlStr = "Update  tmp_ShuttleServiceTotal  set " & _
                                         " FixNoCar2 = " & Val(R("FixNoCar2") & "") & _
                                         ",NoCar_1 = " & Val(R("NoCar_1") & "") & _
                                         "   Where IDcompany = " & R("IDCompany") & _
                                         " and    Date_='" & ConvertDate(R("Date_")) & _
                                         "'  and  Bus_NO ='" & Replace(R("Bus_NO") & "", "'", "''") & "' "
                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
                saveTotal = False
                MsgBox("error:" & ex.Message)
            End Try

        Next
    End Function
    Private Sub frmcarsetBeltalio_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Puts the main window's title back when this form closes.
        FMain.Text = TMsg.ระบบเวลา

    End Sub




    ''' <summary>
    ''' Calculates the selected date with mode 1 and the next day with mode 2, then the totals, and
    ''' reloads last so the grids show the new results.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Cal_Car(ccbDate.Value.Date, 1)
        Cal_Car(ccbDate.Value.AddDays(1).Date, 2)
        Cal_Total()
        LoadNavigation()
    End Sub

End Class
