Imports System.Data.SqlClient
Imports Janus.Windows.GridEX.EditControls
Partial Public Class frmcarsetEX
	Inherits System.Windows.Forms.Form

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, _
MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
			Exit Sub
		End If
		GridEX1.UpdateData()
		G1.Visible = False
		G2.Visible = False
		Dim B_ID As Double = 0, B_New As Double = 0
		Dim ck_RowS As DataRow
		Dim ds_row() As DataRow
		Dim ErrMsg As String = ""
		For Each ck_RowS In ds.Tables("ckObmevikBus").Rows
			If ck_RowS("Bus_New") & "" <> "" Then
				B_ID = 0 : B_New = 0
				ds_row = ds.Tables("PNT_Bus").Select("distance='" & ck_RowS("Bus_New") & "'")
				Try
					B_ID = ds_row(0).Item("BusID")
				Catch ex As Exception
				End Try
				ds_row = ds.Tables("PNT_Bus").Select("distance='" & ck_RowS("Bus_NO") & "'")
				Try
					B_New = ds_row(0).Item("BusID")
				Catch ex As Exception
				End Try
				cExecute = New connExecute("")

				Try
					ds_Table.Tables("CkTAP_BusChange").Clear()
				Catch ex As Exception
				End Try
				sqlStr = " SELECT PNT_Bus.BusCode ,PNT_Bus.distance   FROM   PNT_Bus INNER JOIN TAP_BusChange ON PNT_Bus.BusID = TAP_BusChange.BusIdNew   Where TAP_BusChange.DateI ='" _
				 & ConvertDate(Me.CObmevikDate.Value.Date) & "'  and    TAP_BusChange.StatusDel=0 and " _
				  & " TAP_BusChange.PersonID= " & ck_RowS("PersonID")

				da_Table.GetDataset(ds_Table, sqlStr, "CkTAP_BusChange", False)
				If ds_Table.Tables("CkTAP_BusChange").Rows.Count > 0 Then
					Try
						cmdsqlStr = "" _
						  & " Update TAP_BusChange set " _
						 & " note_ ='HR Change' " _
						 & " , BusIdNew  =? ,StationID=? , BusIdOld = ?" _
						   & " ,  Station =? " _
						 & "   Where TAP_BusChange.DateI =?  and    TAP_BusChange.StatusDel=0 and " _
						  & " TAP_BusChange.PersonID= ?"
						cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()

						cExecute.sqlParameter_Value("@p1", "NM", B_ID)
						cExecute.sqlParameter_Value("@p2", "NM", ck_RowS("StationID"))
						cExecute.sqlParameter_Value("@p3", "NM", B_New)
						cExecute.sqlParameter_Value("@p4", "NV", ck_RowS("Station") & "")
						cExecute.sqlParameter_Value("@p5", "DT", Me.CObmevikDate.Value.Date)
						cExecute.sqlParameter_Value("@p6", "NM", ck_RowS("PersonID"))

						cExecute.ExecuteNonQuery()
					Catch ex As Exception
						cExecute.Rollback()
						ErrMsg = ex.Message
					End Try
				Else
					Try
						cmdsqlStr = " insert into TAP_BusChange " _
						 & " (DateI,PersonID,BusIdNew,DataSave,StatusDel,note_,StationID,BusIdOld,Station)  " _
						  & "Values( ?,?,?, getdate(),0 ,'HR Change',?,?,?) "
						cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()

						cExecute.sqlParameter_Value("@p1", "DT", Me.CObmevikDate.Value.Date)
						cExecute.sqlParameter_Value("@p2", "NM", ck_RowS("personid"))
						cExecute.sqlParameter_Value("@p3", "NM", B_ID)
						cExecute.sqlParameter_Value("@p4", "NM", ck_RowS("StationID"))
						cExecute.sqlParameter_Value("@p5", "NM", (B_New))
						cExecute.sqlParameter_Value("@p6", "NV", ck_RowS("Station") & "")

						cExecute.ExecuteNonQuery()

					Catch ex As Exception
						cExecute.Rollback()
						ErrMsg = ex.Message
					End Try
				End If
			End If
		Next
		If ErrMsg <> "" Then MessageBox.Show(ErrMsg, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		ObmevikBus()
	End Sub

	Private Sub gexTime_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow
	End Sub

	Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
		Dim frmsetCarid As New frmsetCar
		frmsetCarid.ShowDialog()
		loadBus()
	End Sub

	Private Sub grdBus_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdBus.FormattingRow
	End Sub

	Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
		G1.Visible = True
		G2.Visible = True
		Me.Label2.Text = "สายรถ  : "
		Me.Label3.Text = "ช่วงเวลา  : "
		Me.CObmevikDate.Value = ccbDate.Value.Date

		Dim dt As DataTable
		Try
			dt = New DataTable
			dt.TableName = "ckObmevikBus"
			dt.Columns.Add(New DataColumn("StationID", GetType(Decimal)))
			dt.Columns(0).AutoIncrement = True
			dt.Columns(0).AutoIncrementStep = 1
			dt.Columns(0).AutoIncrementSeed = 1
			ds.Tables.Add(dt)
		Catch ex As Exception
		End Try
		Try
			ds.Tables("ckObmevikBus").Clear()
		Catch ex As Exception
		End Try
		sqlStr = "select * ,'' as Bus_New ,0 as StationID  from tmp_ShuttleService  Where " _
		& "    Date_ = '" & ConvertDate(ccbDate.Value.Date) & "' " _
		 & " and IDCompany =" & LoginTime.ID_Company
		da_Navigation.GetDataset(ds, sqlStr, "ckObmevikBus", False)
		GridEX1.SetDataBinding(ds, "ckObmevikBus")
	End Sub

	Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
		Dim frm As frmPrintBus = New frmPrintBus
		frm.C_ = 3
		frm.ccbDate.Value = Me.ccbDate.Value
		frm.Text = "รายงานการขอเปลี่ยนสายรถ"
		frm.ShowDialog()
	End Sub

	Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

	End Sub

	Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
		Try
			Using frm As New frmExportProcess
				frm.ds_.Tables.Add(ds.Tables("tmp_ShuttleService").Copy)
				frm.gdxExport = gexTime
				frm.Old_DaTA_ = "Export Excel"
				frm.New_DaTA_ = Me.Name
				frm.ShowDialog()
			End Using
		Catch ex As Exception
			MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)

		End Try

	End Sub

	Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
		Try
			Using frm As New frmExportProcess
				frm.ds_.Tables.Add(ds.Tables("ObmevikBus").Copy)
				frm.gdxExport = grdObmevikBus
				frm.Old_DaTA_ = "Export Excel"
				frm.New_DaTA_ = Me.Name
				frm.ShowDialog()
			End Using
		Catch ex As Exception
			MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)

		End Try

	End Sub
	Sub loadStationAll()
		Try
			ds.Tables("Station").Clear()
		Catch ex As Exception
		End Try

		sqlStr = " select StationID,BusStop +' - '+ Station as Station from PNT_BusStop  "
		da_Table.GetDataset(ds, sqlStr, "Station", False)

		CType(GridEX1.DropDowns("DropDown2"), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "Station")
	End Sub

	Private Sub GridEX1_DropDown(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX1.DropDown

		Try
			If CType(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).GetValue("BusID") <> "" Then
				GridEX1.UpdateData()
				loadStation()
			End If
		Catch ex As Exception
		End Try

	End Sub

	Private Sub GridEX1_EditingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.EditingCellEventArgs) Handles GridEX1.EditingCell
		If e.Column.Key = "StationID" Then
			Try
				ds.Tables("Station").Clear()
			Catch ex As Exception
			End Try

			If Trim(GridEX1.GetValue("BusID") & "") = "" Then
				sqlStr = " select StationID,BusStop +' - '+ Station as Station from PNT_BusStop   "
			Else
				Dim ds_row() As DataRow
				ds_row = ds.Tables("PNT_Bus").Select("distance='" & Trim(GridEX1.GetValue("BusID") & "") & "'")
				Dim B_ID As Double = 0
				Try
					B_ID = ds_row(0).Item("BusID")
				Catch ex As Exception
				End Try

				sqlStr = " select StationID,BusStop +' - '+ Station as Station from PNT_BusStop  " _
				 & " WHERE     PNT_BusStop.BusID  = '" & B_ID & "' and PNT_BusStop.Station IS NOT NULL "
			End If

			da_Table.GetDataset(ds, sqlStr, "Station", False)
			If ds.Tables("Station").Rows.Count Then

				CType(GridEX1.DropDowns("DropDown2"), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "Station")
			End If

		End If

	End Sub

	Private Sub GridEX1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.LostFocus
		If Trim(GridEX1.GetValue("BusID") & "") = "" And Trim(GridEX1.GetValue("StationID") & "") <> "" Then
			GridEX1.SetValue("StationID", "")
		End If
	End Sub
	Sub loadStation()
		Try
			ds.Tables("StationID").Clear()
		Catch ex As Exception
		End Try
		Dim ds_row() As DataRow
		ds_row = ds.Tables("PNT_Bus").Select("distance='" & CType(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).GetValue("BusID") & "'")
		Dim B_ID As Double = 0
		Try
			B_ID = ds_row(0).Item("BusID")
		Catch ex As Exception
		End Try
		sqlStr = "  SELECT     PNT_Bus.BusID, PNT_Bus.BusCode, PNT_Bus.distance, PNT_BusStop.BusStop, PNT_BusStop.Station,PNT_BusStop.StationID  " _
		 & "FROM PNT_Bus INNER JOIN PNT_BusStop ON PNT_Bus.BusID = PNT_BusStop.BusID  WHERE    PNT_Bus.BusCode = '" & (CType(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).GetValue("BusID") & "").Replace("'", "''") & "' and PNT_BusStop.Station IS NOT NULL "
		da_Table.GetDataset(ds, sqlStr, "StationID", False)
		CType(GridEX1.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds, "StationID")
	End Sub

	Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

	End Sub

	''' <summary>
	''' Exports the bus summary of the day (one row per bus) to Excel.
	''' </summary>
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Try
			Using frm As New frmExportProcess
				frm.ds_.Tables.Add(ds.Tables("tmp_ShuttleServiceTotal").Copy)
				frm.gdxExport = grdBus
				frm.Old_DaTA_ = "Export Excel"
				frm.New_DaTA_ = Me.Name
				frm.ShowDialog()
			End Using
		Catch ex As Exception
			MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End Try
	End Sub

	''' <summary>
	''' Prints the shuttle list of the day as the grid shows it.
	''' </summary>
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		Dim frm = New frmPrintGrex
		frm.Ojb = gexTime
		frm.ShowDialog()
	End Sub

	''' <summary>
	''' Closes the bus-change panel without saving.
	''' </summary>
	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		G1.Visible = False
		G2.Visible = False
	End Sub

	''' <summary>
	''' Every list on the screen is for the chosen date, so a new date reloads them.
	''' </summary>
	Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
		If ds.Tables.Contains("tmp_ShuttleService") Then ds.Tables("tmp_ShuttleService").DefaultView.RowFilter = ""
		LoadNavigation()
	End Sub

	''' <summary>
	''' The T columns of the bus summary stand for the time slots named in the header row ("H");
	''' the button lists the people of that bus and slot on the first tab.
	''' </summary>
	Private Sub grdBus_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdBus.ColumnButtonClick
		If ds.Tables("H") Is Nothing OrElse ds.Tables("H").Rows.Count = 0 Then Exit Sub
		If Not ds.Tables("H").Columns.Contains(e.Column.Key) Then Exit Sub
		Dim Bus As String = grdBus.GetValue("Bus_NO") & ""
		Dim Slot As String = ds.Tables("H").Rows(0)(e.Column.Key) & ""
		ds.Tables("tmp_ShuttleService").DefaultView.RowFilter = "Bus_NO='" & Bus.Replace("'", "''") & "' and TimeIn_Out='" & Slot.Replace("'", "''") & "'"
		TabControl1.SelectedIndex = 0
	End Sub
End Class
