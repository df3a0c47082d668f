' Plans shuttle buses for the day chosen in ccbDate, keeping every table it loads in the shared
' DataSet ds and keying every query on that date and LoginTime.ID_Company. On load it fills the
' bus and bus-stop lookup tables and binds them as grid dropdowns. LoadNavigation then reads the
' per-person shuttle rows, the per-bus totals and a single 'H' row whose values rebuild grdBus's
' T/BusCount column pairs, and ObmevikBus lists the bus changes for the day. Toolbar tag 3 deletes
' the day's close record, tag 4 inserts one and writes the edited totals back through saveTotal,
' and tag 13 closes the form. Button1 recalculates the day and the next day, then reloads
' everything through LoadNavigation.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Partial Public Class frmcarsetEX
    Inherits System.Windows.Forms.Form

    Public Sub LoadLang()

    End Sub

    ''' <summary>
    ''' ccbDate is set before LoadNavigation because every query there filters on its date, and
    ''' loadBus and loadPNT_BusStop run before the dropdowns are bound to PNT_Bus and BusStop1.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ' Now() carries a time of day, but each query uses ccbDate.Value.Date, so only the day
        ' counts.
        ccbDate.Value = Now()
        LoadNavigation()
        gexTime.Tables(0).Columns("Cm5").Caption = LoginTime.L_Cmb5
     
        gexTime.Tables(0).Columns("Cm2").Caption = LoginTime.L_Cmb2

        loadBus()
        CType(gexTime.DropDowns(0), GridEX).SetDataBinding(ds, "PNT_Bus")
        CType(grdBus.DropDowns(0), GridEX).SetDataBinding(ds, "PNT_Bus")


        CType(grdObmevikBus.DropDowns(0), GridEX).SetDataBinding(ds, "PNT_Bus")
        loadPNT_BusStop()
        CType(grdObmevikBus.DropDowns(1), GridEX).SetDataBinding(ds, "BusStop1")

        grdObmevikBus.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        grdObmevikBus.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2


        CType(GridEX1.DropDowns(0), GridEX).SetDataBinding(ds, "PNT_Bus")

        GridEX1.Tables(0).Columns("CM1").Caption = LoginTime.L_Cmb1
        GridEX1.Tables(0).Columns("CM2").Caption = LoginTime.L_Cmb2
        loadStationAll()
    End Sub
    Sub loadPNT_BusStop()
        Try
            ' On a first load the table is not yet in ds, so Tables("BusStop1") gives Nothing and
            ' Clear throws; the empty Catch lets loading go on. On a reload it empties the old
            ' rows before refilling.
            ds.Tables("BusStop1").Clear()
        Catch ex As Exception

        End Try

        ' No filter, so every stop is offered in the dropdown.
        sqlStr = "SELECT  * FROM   PNT_BusStop  "
        da_Table.GetDataset(ds, sqlStr, "BusStop1", False)


    End Sub
    Sub loadBus()
        Try
            ' The same first-load guard as in loadPNT_BusStop.
            ds.Tables("PNT_Bus").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT  * FROM   PNT_Bus  "
        da_Table.GetDataset(ds, sqlStr, "PNT_Bus", False)


    End Sub
    ''' <summary>
    ''' All three queries below use the same day and company, and each table is cleared before it is
    ''' refilled.
    ''' </summary>
    Sub LoadNavigation()
        Call CkButton_save()
        Try
            ds.Tables("tmp_ShuttleService").Clear()
        Catch ex As Exception

        End Try
        ' Ptype '-' rows are left out. The converted date is placed inside quotes as a string
        ' literal.
        sqlStr = "select * from tmp_ShuttleService  Where  Ptype <>'-' and  Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
        da_Navigation.GetDataset(ds, sqlStr, "tmp_ShuttleService", False)
        gexTime.SetDataBinding(ds, "tmp_ShuttleService")

        Try
            ds.Tables("tmp_ShuttleServiceTotal").Clear()
        Catch ex As Exception

        End Try

        ' The 'H' row is kept out of the totals grid and loaded on its own as table "H" below,
        ' where it is only read for column captions.
        sqlStr = "select * from tmp_ShuttleServiceTotal  Where   Bus_NO <> 'H' and   Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
        da_Navigation.GetDataset(ds, sqlStr, "tmp_ShuttleServiceTotal", False)
        grdBus.SetDataBinding(ds, "tmp_ShuttleServiceTotal")


        Try
            ds.Tables("H").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "select * from tmp_ShuttleServiceTotal  Where   Bus_NO = 'H' and   Date_ = '" & ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company
        da_Navigation.GetDataset(ds, sqlStr, "H", False)
        ' The column loop runs only when the H query returned a table with columns.
        If ds.Tables("H").Columns.Count > 0 Then
            Dim L As Int32
            ' With no H row, hEnd starts True, so each of the 50 passes only removes columns and
            ' none are added.
            Dim hEnd As Boolean = ds.Tables("H").Rows.Count = 0
            ' Example: with an H row of T1="A", T2="B" and T3 empty, passes 1 and 2 recreate both
            ' pairs. From pass 3 on, hEnd stays True, so T4 is dropped even if it has a value.
            For L = 1 To 50
                Try
                    Dim NameC As Object
                    NameC = grdBus.Tables(0).Columns("T" & L)
                    ' A failure here, such as the column not being there, is swallowed, so each
                    ' pass starts with neither column of the pair.
                    grdBus.Tables(0).Columns.Remove(NameC)
                Catch ex As Exception

                End Try
                Try
                    Dim NameC As Object
                    NameC = grdBus.Tables(0).Columns("BusCount" & L)
                    grdBus.Tables(0).Columns.Remove(NameC)
                Catch ex As Exception

                End Try

                ' From the first empty T value on, pairs are only removed. A DBNull joined with
                ' "" also reads as empty.
                If Not hEnd AndAlso ds.Tables("H").Rows(0).Item("T" & L) & "" <> "" Then
                    Try
                        Dim NameC As Object
                        ' Columns are added only in the Catch, that is, only when reading the
                        ' column by name raises an exception.
                        NameC = grdBus.Tables(0).Columns("T" & L)
                    Catch ex As Exception
                        grdBus.Tables(0).Columns.Add("T" & L)
                        ' The caption is the H row's text, while DataMember binds the column to
                        ' the same-named field of the tmp_ShuttleServiceTotal rows.
                        grdBus.Tables(0).Columns("T" & L).Caption = ds.Tables("H").Rows(0).Item("T" & L) & ""
                        grdBus.Tables(0).Columns("T" & L).DataMember = "T" & L
                        grdBus.Tables(0).Columns("T" & L).CellStyle.ForeColor = Color.Red
                        grdBus.Tables(0).Columns("T" & L).ButtonStyle = ButtonStyle.Ellipsis
                    End Try

                    Try
                        Dim NameC As Object
                        NameC = grdBus.Tables(0).Columns("BusCount" & L)
                    Catch ex As Exception
                        grdBus.Tables(0).Columns.Add("BusCount" & L)
                        ' This caption likewise comes from the H row's BusCount value, so the
                        ' header text and the cell data come from different rows.
                        grdBus.Tables(0).Columns("BusCount" & L).Caption = ds.Tables("H").Rows(0).Item("BusCount" & L) & ""
                        grdBus.Tables(0).Columns("BusCount" & L).DataMember = "BusCount" & L
                        grdBus.Tables(0).Columns("BusCount" & L).CellStyle.ForeColor = Color.Red
                        grdBus.Tables(0).Columns("BusCount" & L).Width = 70
                        grdBus.Tables(0).Columns("BusCount" & L).CellStyle.BackColor = Color.LightGreen

                    End Try
                Else
                    hEnd = True
                End If

            Next
        End If
        ' The next-day captions use ccbDate plus one day, so the last day of a month rolls into
        ' the next month.
        Call ObmevikBus()
        grdBus.Tables(0).Columns("Count_Person2").Caption = "กะเช้า (คน) " & Format(ccbDate.Value.AddDays(1).Date, "dd/MM/yy")
        grdBus.Tables(0).Columns("NoCar_2").Caption = "รถกะเช้า (คัน) " & Format(ccbDate.Value.AddDays(1).Date, "dd/MM/yy")
    End Sub
    ''' <summary>
    ''' Lists people with a TAP_BusChange row on the chosen day and StatusDel=0. The new bus is an
    ''' inner join, so a change without a valid new bus is dropped, and the old bus is a left join,
    ''' so Olddistance is null when there is none.
    ''' </summary>
    Public Sub ObmevikBus()
        Try
            ds.Tables("ObmevikBus").Clear()

        Catch ex As Exception

        End Try

        ' NName joins the initial, first name and last name with spaces; each code and name pair
        ' is joined with '', that is, with no separator.
        sqlStr = " SELECT   PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID, PNT_Person.PersonCode,PNT_Person.PersonCardID,  PNT_Person.InitialID,  PNM_Initial.InitialCode,PNM_Initial.InitialT,  PNM_Initial.InitialE, PNT_Person.FnameT, PNT_Person.LnameT,  PNM_Sex.SexT, PNM_Position.PositionCode, PNM_Position.PositionCode +''+  PNM_Position.PositionNameT as PositionNameT,  PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT,  PNM_Cmb6.Cmb6Code, PNM_Cmb6.Cmb6Code  + ''+ PNM_Cmb6.Cmb6NameT as Cmb6NameT, PNM_Cmb4.Cmb4Code,PNM_Cmb4.Cmb4Code +''+ PNM_Cmb4.Cmb4NameT as Cmb4NameT, PNM_Cmb3.Cmb3Code,PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT,  PNM_Cmb2.Cmb2Code,PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT , PNM_Cmb5.Cmb5Code , PNM_Cmb5.Cmb5Code +''+ PNM_Cmb5.Cmb5NameT as Cmb5NameT,   PNT_Bus.BusCode, PNT_Bus.distance ,PNT_Bus.BusID,TAP_BusChange.StationID,TAP_BusChange.Note_ ,PNT_Bus_1.distance AS Olddistance "
        sqlStr &= ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID "
        ' The FROM part comes from LoginTime.sqlForm and the WHERE part from LoginTime.L_Wh. The
        ' date test is appended with "and", so L_Wh must already open a WHERE clause.
        sqlStr &= LoginTime.sqlForm & "  INNER JOIN  TAP_BusChange ON PNT_Person.PersonID = TAP_BusChange.PersonID "
        sqlStr &= "INNER JOIN  PNT_Bus ON TAP_BusChange.BusIdNew = PNT_Bus.BusID   LEFT OUTER JOIN  PNT_Bus AS PNT_Bus_1 ON  TAP_BusChange.BusIdOld = PNT_Bus_1.BusID  "
        sqlStr &= LoginTime.L_Wh & "  and  TAP_BusChange.DateI ='" & ConvertDate(ccbDate.Value.Date) & "'  and    TAP_BusChange.StatusDel=0  order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds, sqlStr, "ObmevikBus", False)
        grdObmevikBus.SetDataBinding(ds, "ObmevikBus")


    End Sub
    Sub CkloadData()
       

    End Sub
    Sub LoadData(ByVal ID As String)


    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Only tags 3, 4 and 13 act; the other cases do nothing.
        Select Case e.Button.Tag
            Case 1
            Case 2

            Case 3
                If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' On failure the delete is rolled back and the message shown. CkButton_save runs
                ' whether or not it succeeded.
                cmdsqlStr = "Delete From tmp_ShuttleServiceClose Where   Date_ ='" & ConvertDate(ccbDate.Value.Date) & "' and  IDCompany= " & LoginTime.ID_Company
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.Transaction()
                Try
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox("error:" & ex.Message)
                End Try

                Call CkButton_save()
            Case 4
                If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกข้อมูลการจัดสายรถใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                cExecute = New connExecute("")
                ' The two values are supplied below in the same order as the columns, company
                ' first and then date.
                cmdsqlStr = "Insert into tmp_ShuttleServiceClose (IDcompany, Date_  )" & "values(?,? ) "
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
                    ' After a failed insert the handler stops here, so no totals are written.
                    Call CkButton_save()
                    Exit Sub
                End Try
                ' saveTotal and the success message run only when the insert above committed.
                If saveTotal() Then
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Call CkButton_save()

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
    ''' UpdateData first pushes pending grid edits into the bound rows, otherwise the cell still
    ''' being edited would not be saved. Then one UPDATE per row, keyed on IDCompany, Date_ and
    ''' Bus_NO, writes FixNoCar2 and NoCar_1. Val of value &amp; "" turns DBNull or blank into 0, so
    ''' "3" gives 3 and an empty cell gives 0. A failing row sets the result to False, but the loop
    ''' still tries the remaining rows.
    ''' </summary>
    Public Function saveTotal() As Boolean
        grdBus.UpdateData()
        saveTotal = True
        For Each r As DataRow In ds.Tables("tmp_ShuttleServiceTotal").Rows
            Try
                cExecute = New connExecute("")
                ' Quotes in Bus_NO are doubled so the value stays inside its string literal.
                cmdsqlStr = "Update  tmp_ShuttleServiceTotal  set  FixNoCar2 = " & Val(r("FixNoCar2") & "") & ",NoCar_1 = " & Val(r("NoCar_1") & "") & "   Where IDcompany = " & r("IDCompany") & " and    Date_='" & ConvertDate(r("Date_")) & "'  and  Bus_NO ='" & Replace(r("Bus_NO") & "", "'", "''") & "' "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
                saveTotal = False
                MsgBox("error:" & ex.Message)
            End Try
        Next
    End Function

    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' When the form closes, the main window's caption is set back to TMsg.ระบบเวลา.
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The order matters: the day is rebuilt as ckNewday 1 and the next day as 2, then
        ' Cal_Total runs, and LoadNavigation last rereads the tables and rebuilds the dynamic
        ' columns.
        Cal_Car(ccbDate.Value.Date, 1)
        Cal_Car(ccbDate.Value.AddDays(1).Date, 2)
        Cal_Total()
        LoadNavigation()
    End Sub



    ''' <summary>
    ''' Rebuilds the shuttle rows of TDate in tmp_ShuttleService (set ckNewday, 1 for the day and 2
    ''' for the next day). The sibling shuttle form holds this calculation, so it runs there.
    ''' </summary>
    Sub Cal_Car(ByVal TDate As Date, ByVal ckNewday As Integer)
        ' The helper form is never shown here. Only its Cal_Car is used, and it is disposed when
        ' the Using block ends.
        Using frm As New frmcarsetBeltalio
            frm.Cal_Car(TDate, ckNewday)
        End Using
    End Sub
End Class
