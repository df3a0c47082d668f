' Lets HR reassign employees to a different shuttle bus and stop for one date, and save those
' changes. Button7 loads the day's tmp_ShuttleService rows for the login company into
' ckObmevikBus, which is bound to GridEX1. In that grid the user picks a new bus and a station
' from drop-downs that loadStation, loadStationAll and GridEX1_EditingCell fill from PNT_BusStop.
' Button4 then writes each changed row to TAP_BusChange and refreshes through ObmevikBus. Bus text
' is turned into a BusID by matching the distance column of ds's PNT_Bus table, which must already
' be loaded. The shared ds, sqlStr and adapters carry data between these handlers.
Imports System.Runtime.InteropServices
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.EditControls
Imports Janus.Windows.GridEX
Imports mdobler.XPCommonControls
Imports System.Drawing.Drawing2D
Imports XPCommonControls


Partial Public Class frmcarsetBeltalio
    Inherits System.Windows.Forms.Form

#Region "Member Variable"
#End Region

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The default button is No, and answering No leaves nothing saved and the edit panels
        ' still visible.
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Pushes the cell still being edited into ckObmevikBus, so the loop below reads the latest
        ' choice.
        Me.GridEX1.UpdateData()

        ' The edit panels are hidden before the save; Button7 shows them again.
        G1.Visible = False
        G2.Visible = False

        ' These are reset to 0 when a lookup below finds no bus, so a row never reuses the
        ' previous row's values.
        Dim LockidOLD As Double = 0
        Dim LockidNew As Double = 0
        Dim ErrMsg As String = ""
        For Each _rs As DataRow In ds.Tables("ckObmevikBus").Rows
            ' Bus_New starts empty when Button7 loads the rows, so only rows where a new bus was
            ' picked are written.
            If _rs("Bus_New") & "" <> "" Then
                Dim dr() As DataRow
                ' Select returns an empty array when no PNT_Bus row has this distance text, so
                ' dr(0) throws and the Catch supplies 0.
                dr = ds.Tables("PNT_Bus").Select("distance='" & _rs("Bus_New") & "'")
                Try
                    LockidNew = dr(0)("BusID")
                Catch ex As Exception
                    LockidNew = 0

                End Try
                dr = ds.Tables("PNT_Bus").Select("distance='" & _rs("Bus_NO") & "'")
                Try
                    LockidOLD = dr(0)("BusID")
                Catch ex As Exception
                    LockidOLD = 0

                End Try


                'ตรวจสอบว่าเคยเปลื่ยนไปแล้วหรือไม่
                cExecute = New connExecute("")

                Try
                    ' Emptied before each person's query so the count below reflects only this
                    ' person; the error is ignored when the table does not exist yet.
                    ds_Table.Tables("CkTAP_BusChange").Clear()
                Catch ex As Exception

                End Try


                ' Looks for a change already saved for this person on CObmevikDate that is not
                ' marked deleted; only whether any row comes back is used.
                sqlStr = " SELECT PNT_Bus.BusCode ,PNT_Bus.distance " & _
                 "  FROM   PNT_Bus INNER JOIN TAP_BusChange ON PNT_Bus.BusID = TAP_BusChange.BusIdNew" & _
                 "   Where TAP_BusChange.DateI ='" & M_Num.ConvertDate(CObmevikDate.Value.Date) & "'  and    TAP_BusChange.StatusDel=0 and  TAP_BusChange.PersonID= " & _rs("PersonID")


                da_Table.GetDataset(ds_Table, sqlStr, "CkTAP_BusChange", False)
                If ds_Table.Tables("CkTAP_BusChange").Rows.Count > 0 Then 'แก้ไข

                    Try
                        ' The Update touches every non-deleted row for this person and date, so
                        ' duplicate rows would all get the same bus, station and note.
                        cmdsqlStr = " Update TAP_BusChange set  note_ ='HR Change'  , BusIdNew  = ? ,StationID= ? , BusIdOld = ? ,  Station = ?    " & _
                         "Where TAP_BusChange.DateI = ?  and    TAP_BusChange.StatusDel=0 and  TAP_BusChange.PersonID= ? "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The ? marks are positional, so these calls must stay in the same order
                        ' as the marks in the statement above.
                        cExecute.sqlParameter_Value("@p1", "NM", LockidNew)
                        cExecute.sqlParameter_Value("@p2", "NM", _rs("StationID"))
                        cExecute.sqlParameter_Value("@p3", "NM", LockidOLD)
                        cExecute.sqlParameter_Value("@p4", "NV", _rs("Station") & "")
                        cExecute.sqlParameter_Value("@p5", "DT", CObmevikDate.Value.Date)
                        cExecute.sqlParameter_Value("@p6", "NM", _rs("PersonID"))
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed row is rolled back; its error is shown after the loop.
                        cExecute.Rollback()
                        ErrMsg = ex.Message
                    End Try
                Else
                    Try
                        ' The server stamps DataSave through getdate() and sets StatusDel to 0;
                        ' the six values below follow the column order DateI, PersonID, BusIdNew,
                        ' StationID, BusIdOld, Station.
                        cmdsqlStr = " insert into TAP_BusChange (DateI,PersonID,BusIdNew,DataSave,StatusDel,note_,StationID,BusIdOld,Station) " & _
                                     " Values( ?,?,?, getdate(),0 ,'HR Change',?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "DT", CObmevikDate.Value.Date)
                        cExecute.sqlParameter_Value("@p2", "NM", _rs("personid"))
                        cExecute.sqlParameter_Value("@p3", "NM", LockidNew)
                        cExecute.sqlParameter_Value("@p4", "NM", _rs("StationID"))
                        cExecute.sqlParameter_Value("@p5", "NM", LockidOLD)
                        cExecute.sqlParameter_Value("@p6", "NV", _rs("Station") & "")
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception
                        cExecute.Rollback()
                        ErrMsg = ex.Message
                    End Try
                End If
            End If
        Next
        ' ErrMsg is overwritten on each failure, so only the last failed row's message is shown,
        ' and rows after a failure are still processed.
        If ErrMsg <> "" Then MessageBox.Show(ErrMsg, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' The reload runs whether or not any row failed.
        ObmevikBus()
    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dlg As New frmsetCar
        dlg.ShowDialog()


        ' ShowDialog blocks until the car setup dialog closes, so loadBus picks up whatever was
        ' changed there.
        loadBus()
    End Sub

    Private Sub grdBus_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdBus.FormattingRow
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        G1.Visible = True
        G2.Visible = True

        Label2.Text = "สายรถ  : "
        Label3.Text = "ช่วงเวลา  : "
        ' Changes are saved under CObmevikDate, which starts as the date being viewed.
        CObmevikDate.Value = ccbDate.Value.Date

        ' Tables.Add throws when ckObmevikBus already exists from an earlier click. That error is
        ' ignored and the old table is reused.
        Try
            Dim dt As DataTable
            dt = New DataTable
            dt.TableName = "ckObmevikBus"
            dt.Columns.Add(New DataColumn("StationID", GetType(System.Decimal)))

            ' StationID is created as an auto-incrementing decimal column (seed 1, step 1) before
            ' the fill, and the query below also supplies a StationID of 0 for each row.
            dt.Columns("StationID").AutoIncrement = True
            dt.Columns("StationID").AutoIncrementStep = 1
            dt.Columns("StationID").AutoIncrementSeed = 1

            ds.Tables.Add(dt)
        Catch ex As Exception

        End Try
        Try
            ds.Tables("ckObmevikBus").Clear()
        Catch ex As Exception

        End Try

        ' Only the viewed date and the login company's rows are loaded, each with an empty
        ' Bus_New, so rows the user leaves alone are skipped by Button4.
        sqlStr = "select * ,'' as Bus_New ,0 as StationID  from tmp_ShuttleService " & _
          " Where     Date_ = '" & M_Num.ConvertDate(ccbDate.Value.Date) & "'  and IDCompany =" & LoginTime.ID_Company

        da_Navigation.GetDataset(ds, sqlStr, "ckObmevikBus", False)

        GridEX1.SetDataBinding(ds, "ckObmevikBus")


    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Dim dlg As New frmPrintBus
        dlg.C_ = 3
        ' The print dialog opens on the same date that is being viewed.
        dlg.ccbDate.Value = ccbDate.Value
        dlg.ShowDialog()
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Try
            Dim dlg As New frmExportProcess

            ' A copy is added because a DataTable that already belongs to ds cannot join another
            ' DataSet; any error here, including a missing table, is swallowed and no dialog
            ' opens.
            dlg.ds_.Tables.Add(ds.Tables("tmp_ShuttleService").Copy)

            dlg.gdxExport = gexTime
            dlg.Old_DaTA_ = "Export Excel"
            dlg.New_DaTA_ = Me.Name

            dlg.ShowDialog()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            Dim dlg As New frmExportProcess
            ' Works like Button9, but copies ObmevikBus and exports through grdObmevikBus.
            dlg.ds_.Tables.Add(ds.Tables("ObmevikBus").Copy)
            dlg.gdxExport = grdObmevikBus
            dlg.Old_DaTA_ = "Export Excel"
            dlg.New_DaTA_ = Me.Name

            dlg.ShowDialog()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub loadStationAll()

        Try
            ds.Tables("Station").Clear()

        Catch ex As Exception

        End Try
        ' Lists every stop, labelled as "BusStop - Station", with no bus filter, and binds it to
        ' DropDown2 of GridEX1.
        sqlStr = " select StationID,BusStop +' - '+ Station as Station from PNT_BusStop  "

        da_Table.GetDataset(ds, sqlStr, "Station", False)
        DirectCast(GridEX1.DropDowns("DropDown2"), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "Station")

    End Sub

    Private Sub GridEX1_DropDown(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX1.DropDown
        Try
            ' Only when the bus drop-down holds a value is the edit committed and the stop list
            ' reloaded; any exception is ignored.
            If DirectCast(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).GetValue("BusID") <> "" Then
                GridEX1.UpdateData()
                loadStation()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridEX1_EditingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.EditingCellEventArgs) Handles GridEX1.EditingCell

        ' The station list is rebuilt each time a StationID cell starts editing, so it follows the
        ' bus on the current row.
        If e.Column.Key = "StationID" Then

            Try
                ds.Tables("Station").Clear()

            Catch ex As Exception

            End Try


            ' With no bus on the row, every stop is offered; otherwise only that bus's stops whose
            ' Station is not null are offered.
            If Trim(GridEX1.GetValue("BusID") & "") = "" Then


                sqlStr = " select StationID,BusStop +' - '+ Station as Station from PNT_BusStop   "
            Else
                Dim dr() As DataRow
                dr = ds.Tables("PNT_Bus").Select("distance='" & Trim(GridEX1.GetValue("BusID") & "") & "'")


                ' Lockid stays 0 when the bus text has no match in PNT_Bus, so the query then
                ' filters on BusID 0.
                Dim Lockid As Double = 0
                Try
                    Lockid = dr(0)("BusID")
                Catch ex As Exception

                End Try

                sqlStr = " select StationID,BusStop +' - '+ Station as Station from PNT_BusStop   " & _
                     "WHERE     PNT_BusStop.BusID  = '" & Lockid & "' and PNT_BusStop.Station IS NOT NULL "


            End If

            da_Table.GetDataset(ds, sqlStr, "Station", False)
            ' Rebinding is skipped when no stops come back.
            If ds.Tables("Station").Rows.Count <> 0 Then
                DirectCast(GridEX1.DropDowns("DropDown2"), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "Station")
            End If

        End If
    End Sub


    Private Sub GridEX1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.LostFocus
        ' Clears the station on a row that has no bus.
        If Trim(GridEX1.GetValue("BusID") & "") = "" And Trim(GridEX1.GetValue("StationID") & "") <> "" Then
            GridEX1.SetValue("StationID", "")
        End If

    End Sub
    Public Sub loadStation()
        Try
            ds.Tables("StationID").Clear()

        Catch ex As Exception

        End Try
        Dim dr() As DataRow

        ' Unlike GridEX1_EditingCell, this reads the bus from the first drop-down rather than the
        ' current row, and it fills the separate StationID table bound to DropDowns(1).
        dr = ds.Tables("PNT_Bus").Select("distance='" & DirectCast(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).GetValue("BusID") & "'")


        Dim Lockid As Double = 0
        Try
            Lockid = dr(0)("BusID")
        Catch ex As Exception

        End Try

        ' The join returns the bus code and distance next to each stop, so the drop-down can show
        ' stops together with their bus.
        sqlStr = "  SELECT     PNT_Bus.BusID, PNT_Bus.BusCode, PNT_Bus.distance, PNT_BusStop.BusStop, PNT_BusStop.Station,PNT_BusStop.StationID " & _
                        " FROM PNT_Bus INNER JOIN PNT_BusStop ON PNT_Bus.BusID = PNT_BusStop.BusID " & _
                         " WHERE    PNT_Bus.BusID = '" & Lockid & "' and PNT_BusStop.Station IS NOT NULL "


        da_Table.GetDataset(ds, sqlStr, "StationID", False)
        DirectCast(GridEX1.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "StationID")

    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
    End Sub


End Class
