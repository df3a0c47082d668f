' Loads the first worksheet of a chosen .xlsx file into a DataTable and writes each data row to
' the database. Import writes special-day amounts per person and Import2 writes holiday-swap
' requests; Case_ picks which one Button2 runs. Both look up the sheet's first column in
' PNT_Person for the logged-in company. They then check for an existing record to decide whether
' to update, insert or skip. Codes of failed rows go to importError.txt under the startup path,
' which opens in Notepad after the finish message if it has any content.
Imports ClosedXML
Imports ClosedXML.Excel
Imports System.Data.OleDb
Public Class frmImportSELVILIN
	''' <summary>
	''' 0 selects Import and the Sample.xlsx link, and 1 selects Import2 and its sample. Any other
	''' value makes Button2 and the link do nothing. It must be set before the form loads for the
	''' labels to match.
	''' </summary>
	Public Case_ As Integer = 0
	''' <summary>
	''' Shared by every lookup in both imports. The tables "ID", "TAP_specialday" and
	''' "TAP_ObmevikHoliday" are reused row after row. Their Clear calls sit in empty Try blocks
	''' because a name not yet filled returns Nothing from Tables().
	''' </summary>
	Dim ds_Table As New DataSet
	Dim da_Table As New Mydata(adoConn, "", "")
	Sub Import()
		Dim MyErr As String = ""
		' Index 0 holds the number of data rows and index 1 the rows processed so far, which
		' together drive the progress bar.
		Dim FileSink(2) As Long
		OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
		If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			Dim dt1 As New DataTable
			Using workbook As New XLWorkbook(OpenFileDialog1.FileName)
				Dim worksheet = workbook.Worksheet(1)
				Dim firstRow = True
				For Each row In worksheet.Rows()
					' Header cell texts become the column names. Columns.Add throws on a repeated
					' name, outside any Try here, so a sheet with two identical headers stops the
					' import.
					If firstRow Then
						For Each cell In row.Cells()
							dt1.Columns.Add(cell.Value.ToString())
						Next
						firstRow = False
					Else
						dt1.Rows.Add()
						' Only cells from column 1 up to the header width are read. Each value
						' lands at its sheet column number minus one, so column C (3) fills index
						' 2 and cells past the last header are dropped.
						For Each cell In row.Cells(1, dt1.Columns.Count)
							dt1.Rows(dt1.Rows.Count - 1)(cell.Address.ColumnNumber - 1) = cell.Value.ToString()
						Next
					End If
				Next
			End Using
			' FileMode.Create empties the previous log. The TmpFileTime folder must already exist,
			' since this runs outside any Try.
			Dim FileErr As New IO.FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
			Dim sw As New IO.StreamWriter(FileErr)
			Try
				FileSink(0) = 0
				FileSink(1) = 0
				FileSink(2) = 0
				' Zero rows means the loop never runs, so the percentage at 137 is never divided
				' by zero.
				FileSink(0) = dt1.Rows.Count
				Me.xgp1.Visible = True
				Me.xgp2.Visible = True
				Me.XtraProgressBar1.Visible = True
				Me.XtraProgressBar1.BarValue = 0
				Dim sValue, sWValue, sSValue, sValue2, sWValue2, sSValue2 As Double
				Dim sID As Double
				Dim sdate As Date
				For Each Row As DataRow In dt1.Rows
					Try
					' Amounts and sID are reset at the start of each row before being read again.
					sValue = 0 : sWValue = 0 : sSValue = 0 : sValue2 = 0 : sWValue2 = 0 : sSValue2 = 0
					sID = 0
					' Rows with an empty first cell are skipped without a log line but still count
					' toward progress.
					If Trim(Row(0) & "") <> "" Then

						Try
							ds_Table.Tables("ID").Rows.Clear()
						Catch ex As Exception

						End Try
						' Single quotes in the code are doubled to keep the literal intact. Only
						' persons with chkDeletePerson=1 in the login company match.
						sqlStr = "SELECT PersoniD FROM PNT_Person Where  PNT_Person.PersonCode='" & Trim(Row(0) & "").Replace("'", "''") & "'  " & _
						" and  PNT_Person.chkDeletePerson=1 " & _
						" and PNT_Person.CompanyID= " & LoginTime.ID_Company
						da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
						If ds_Table.Tables("ID").Rows.Count > 0 Then
							' If several persons match, the first returned row is used.
							sID = ds_Table.Tables("ID").Rows(0).Item("PersoniD")
							' A date that cannot be converted throws to the row Catch, which logs
							' the code, and the import goes on with the next row.
							sdate = CType(Trim(Row(1) & ""), Date)
							' Val takes the leading numeric part, so a blank cell gives 0. Columns
							' 2–4 feed special_f1..f3 and columns 5–7 the _S2 fields.
							sValue = Val(Row(2) & "")   '-เงิน
							sWValue = Val(Row(3) & "")   '-เงิน
							sSValue = Val(Row(4) & "")   '-เงิน
							sValue2 = Val(Row(5) & "")   '-เงิน
							sWValue2 = Val(Row(6) & "")   '-เงิน
							sSValue2 = Val(Row(7) & "")   '-เงิน

							Try
								ds_Table.Tables("TAP_specialday").Rows.Clear()
							Catch ex As Exception

							End Try

							' An existing record is found by PersonID and the date text from
							' ConvertDate. A hit updates the first id_special returned, and a miss
							' inserts a new row.
							sqlStr = "SELECT id_special FROM TAP_specialday Where  TAP_specialday.PersonID=" & sID & "  " & _
								" and  TAP_specialday.special_date='" & ConvertDate(sdate) & "'"
							da_Table.GetDataset(ds_Table, sqlStr, "TAP_specialday", False)
							' sqlStr is cleared here and then reused to hold the SET clause.
							sqlStr = ""
							If ds_Table.Tables("TAP_specialday").Rows.Count > 0 Then
								Try
									' Each row gets its own connExecute and transaction, committed
									' at once. Rows written before a later failure stay in the
									' database.
									cExecute = New connExecute("")
									cExecute.BeginTransaction()

									sqlStr = " special_f1=" & sValue & ",special_f2=" & sWValue & ",special_f3=" & sSValue & " "
									sqlStr = sqlStr & ", special_f1_S2=" & sValue2 & ",special_f2_S2=" & sWValue2 & ",special_f3_S2=" & sSValue2 & " "
									cmdsqlStr = " Update TAP_SpecialDay set " & sqlStr & "  Where id_special = " & ds_Table.Tables("TAP_specialday").Rows(0).Item("id_special")
									cExecute.sqlStr = cmdsqlStr
									cExecute.cmdConnection()
									cExecute.Transaction()
									cExecute.ExecuteNonQuery()
									cExecute.Commit()
								Catch ex As Exception
									sw.WriteLine("Error - " & Trim(Row(0) & ""))
								End Try

							Else
								Try
									cExecute = New connExecute("")
									cExecute.BeginTransaction()

									' The ? placeholders are bound in the order of the
									' sqlParameter_Value calls, so those calls must follow the
									' column list.
									cmdsqlStr = "INSERT INTO TAP_SpecialDay" & _
												"(PersonID,Special_Date,Special_F1,Special_F2,Special_F3,Special_F1_S2,Special_F2_S2,Special_F3_S2) " & _
												" values(?,?,?,?,?,?,?,?) "
									cExecute.sqlStr = cmdsqlStr
									cExecute.cmdConnection()
									cExecute.Transaction()
									cExecute.sqlParameter_Value("@p1", "NM", sID)
									cExecute.sqlParameter_Value("@p2", "D", sdate.Date)
									cExecute.sqlParameter_Value("@p3", "DO", sValue)
									cExecute.sqlParameter_Value("@p4", "DO", sWValue)
									cExecute.sqlParameter_Value("@p5", "DO", sSValue)
									cExecute.sqlParameter_Value("@p6", "F", sValue2)
									cExecute.sqlParameter_Value("@p7", "F", sWValue2)
									cExecute.sqlParameter_Value("@p8", "F", sSValue2)
									cExecute.ExecuteNonQuery()
									cExecute.Commit()
								Catch ex As Exception
									sw.WriteLine("Error - " & Trim(Row(0) & ""))
								End Try
								
							End If
						Else
							' Unknown person codes get a separate message from write failures, so
							' the log tells them apart.
							sw.WriteLine("ไม่พบรหัสพนักงาน - " & Trim(Row(0) & ""))
						End If
					End If
					Catch ex As Exception
						sw.WriteLine("Error - " & Trim(Row(0) & ""))
					End Try

					' DoEvents lets the progress bar repaint during a long loop.
					System.Windows.Forms.Application.DoEvents()
					FileSink(1) += 1
					If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
						' With 200 rows, after the 50th row BarValue = Int(50/200*100) = 25. The
						' check at 136 stops updates once BarValue reaches BarMax.
						Me.XtraProgressBar1.BarValue = Int((FileSink(1) / FileSink(0)) * 100)
						Me.XtraProgressBar1.TextBegin = "Import Excel    "
						Me.XtraProgressBar1.BarPerformStep(False)
					End If

				Next

			Catch ex As Exception

			End Try
			' These steps run even when the outer Catch ends the loop early, so the panels hide
			' and the log is closed before it is read.
			Me.xgp1.Visible = False
			Me.xgp2.Visible = False
			sw.Close()
			FileErr.Close()
			MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Dim fInfo As New IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
			' Notepad opens only when at least one row was logged. The finish message above is
			' shown either way.
			If fInfo.Length > 0 Then
				Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
			End If

		End If
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		If Case_ = 0 Then Import()
		If Case_ = 1 Then Import2()
	End Sub

	Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
		If Case_ = 0 Then Process.Start(Application.StartupPath & "\Reports\ReportTime\ByCustomer\SELVILIN\Sample.xlsx")
		If Case_ = 1 Then Process.Start(Application.StartupPath & "\Reports\ReportTime\ByCustomer\SELVILIN\SampleObmevikHoliday.xlsx")
	End Sub

	''' <summary>
	''' Only mode 1 relabels the form, showing the expected column order and a sample row. Mode 0
	''' keeps the designer's texts.
	''' </summary>
	Private Sub frmImportSELVILIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		If Case_ = 1 Then
			Label1.Text = "รหัสพนักงาน วันหยุดที่ต้องการทำงาน,กะงานเดิม ,วันที่สลับหยุด,กะงานใหม่,หมายเหตุ"
			Label2.Text = "PersonCode,DateObmevik,oldShift,DateToObmevik,NewShift,Note_"
			Label3.Text = "10004,2021-03-01,01,2021-03-01,01,หมายเหตุ"
			Label4.Text = "กรณีไม่ใส่กะงานให้ใส่เครื่องหมาย - "
			Me.Text = "Import ขอสับเปลี่ยนวันหยุด"
		End If
	End Sub
	''' <summary>
	''' Reads the sheet the same way as Import. Each row becomes one TAP_ObmevikHoliday record with
	''' two dates, two shifts and a note.
	''' </summary>
	Sub Import2()
		Dim MyErr As String = ""
		Dim FileSink(2) As Long
		OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
		If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			Dim dt1 As New DataTable
			Using workbook As New XLWorkbook(OpenFileDialog1.FileName)
				Dim worksheet = workbook.Worksheet(1)
				Dim firstRow = True
				For Each row In worksheet.Rows()
					If firstRow Then
						For Each cell In row.Cells()
							dt1.Columns.Add(cell.Value.ToString())
						Next
						firstRow = False
					Else
						dt1.Rows.Add()
						For Each cell In row.Cells(1, dt1.Columns.Count)
							dt1.Rows(dt1.Rows.Count - 1)(cell.Address.ColumnNumber - 1) = cell.Value.ToString()
						Next
					End If
				Next
			End Using
			Dim FileErr As New IO.FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
			Dim sw As New IO.StreamWriter(FileErr)
			Try
				FileSink(0) = 0
				FileSink(1) = 0
				FileSink(2) = 0
				FileSink(0) = dt1.Rows.Count
				Me.xgp1.Visible = True
				Me.xgp2.Visible = True
				Me.XtraProgressBar1.Visible = True
				Me.XtraProgressBar1.BarValue = 0
				Dim sDate, sDateTO As Date
				Dim sShift, sShiftTo, sReason As String
				Dim sID As Double
				For Each Row As DataRow In dt1.Rows
					Try
					sID = 0

					If Trim(Row(0) & "") <> "" Then
						Try
							ds_Table.Tables("ID").Rows.Clear()
						Catch ex As Exception
						End Try
						sqlStr = "SELECT PersoniD FROM PNT_Person Where  PNT_Person.PersonCode='" & Trim(Row(0) & "").Replace("'", "''") & "'  " & _
						" and  PNT_Person.chkDeletePerson=1 " & _
						" and PNT_Person.CompanyID= " & LoginTime.ID_Company
						da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
						If ds_Table.Tables("ID").Rows.Count > 0 Then
							sID = ds_Table.Tables("ID").Rows(0).Item("PersoniD")
							' Both dates must convert, or the row is logged through the outer
							' Catch and nothing is written for it.
							sDate = CType(Trim(Row(1) & ""), Date)
							sShift = Trim(Row(2) & "")
							sDateTO = CType(Trim(Row(3) & ""), Date)
							sShiftTo = Trim(Row(4) & "")
							sReason = Trim(Row(5) & "")   '-เหตุผล
							' A "-" cell means no shift, as the form's label instructs, and is
							' stored as an empty string.
							If sShift.Trim = "-" Then
								sShift = ""
							End If
							If sShiftTo.Trim = "-" Then
								sShiftTo = ""
							End If
							Try
								ds_Table.Tables("TAP_ObmevikHoliday").Rows.Clear()
							Catch ex As Exception
							End Try

							' Existence is checked only on PersonID and DateObmevik. A different
							' DateToObmevik does not make a row count as new.
							sqlStr = "SELECT PersonID FROM TAP_ObmevikHoliday Where  PersonID=" & sID & "  " & _
								" and  DateObmevik='" & ConvertDate(sDate) & "'"
							da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikHoliday", False)

							' A request that already exists for this person and DateObmevik is left
							' unchanged and is not logged.
							If ds_Table.Tables("TAP_ObmevikHoliday").Rows.Count = 0 Then
								Try
									cExecute = New connExecute("")
									cExecute.BeginTransaction()

									cmdsqlStr = "INSERT INTO TAP_ObmevikHoliday" & _
												"(PersonID,DateObmevik,oldShift,DateToObmevik,NewShift,Note_) " & _
												" values(?,?,?,?,?,?) "
									cExecute.sqlStr = cmdsqlStr
									cExecute.cmdConnection()
									cExecute.Transaction()
									' The six parameters follow the INSERT column order: person,
									' both dates, both shifts and the note.
									cExecute.sqlParameter_Value("@p1", "NM", sID)
									cExecute.sqlParameter_Value("@p2", "D", sDate.Date)
									cExecute.sqlParameter_Value("@p3", "NV", sShift)
									cExecute.sqlParameter_Value("@p4", "D", sDateTO.Date)
									cExecute.sqlParameter_Value("@p5", "NV", sShiftTo)
									cExecute.sqlParameter_Value("@p6", "NV", sReason)

									cExecute.ExecuteNonQuery()
									cExecute.Commit()
								Catch ex As Exception
									sw.WriteLine("Error - " & Trim(Row(0) & ""))
								End Try

							End If

						Else
							sw.WriteLine("ไม่พบรหัสพนักงาน - " & Trim(Row(0) & ""))
						End If


					End If
					Catch ex As Exception
						sw.WriteLine("Error - " & Trim(Row(0) & ""))
					End Try

					System.Windows.Forms.Application.DoEvents()
					FileSink(1) += 1
					If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
						' Same percentage rule as Import: processed rows over total rows, times
						' 100, truncated by Int.
						Me.XtraProgressBar1.BarValue = Int((FileSink(1) / FileSink(0)) * 100)
						Me.XtraProgressBar1.TextBegin = "Import Excel    "
						Me.XtraProgressBar1.BarPerformStep(False)
					End If
				Next

			Catch ex As Exception

			End Try
			Me.xgp1.Visible = False
			Me.xgp2.Visible = False
			sw.Close()
			FileErr.Close()
			MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
			Dim fInfo As New IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
			If fInfo.Length > 0 Then
				Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
			End If

		End If
	End Sub

End Class
