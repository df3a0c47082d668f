' Reads Sheet1 of an Excel workbook through OLE DB and copies each row into Tmp_SkillMelveNia. For
' each row, the person code in the first column is looked up in PNT_Person for the logged-in
' company, limited to ResignStatus 1. A row whose code matches is inserted with its start and end
' dates through one prepared, parameterized insert inside a single transaction. Rows with no
' match, or whose insert fails, are passed over, and a progress bar shows how many rows have been
' processed.
Imports System.IO
Public Class frmImportMelveNia
    ''' <summary>
    ''' Kept at form level and reused for every row; the "CkData" table in ds_Table holds the latest
    ''' person lookup.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Provider As String = ""
        ' Cnt(0) holds the total number of sheet rows and Cnt(1) the number processed so far;
        ' together they drive the progress bar.
        Dim Cnt(2) As Long
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The extension chooses the provider: .xls uses Jet with Excel 8.0 and .xlsx uses ACE
            ' with Excel 12.0. HDR=YES treats the first sheet row as column headers, so data
            ' starts on the second row.
            If IO.Path.GetExtension(OpenFileDialog1.FileName).ToLowerInvariant() = ".xls" Then

                Provider = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties='Excel 8.0;HDR=YES'"
            ElseIf IO.Path.GetExtension(OpenFileDialog1.FileName).ToLowerInvariant() = ".xlsx" Then
                Provider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
            Else
                If Lang = "E" Then
                    MsgBox("Excel only", MsgBoxStyle.Exclamation)
                Else
                    MsgBox("ต้องเป็น file excel เท่านั้น", MsgBoxStyle.Exclamation)
                End If
                Exit Sub
            End If
            Provider = String.Format(Provider, OpenFileDialog1.FileName)
            ' Only the sheet named Sheet1 is read; a workbook without it makes Fill throw, which
            ' lands in the outer Catch.
            Dim exc = New System.Data.OleDb.OleDbDataAdapter( _
                "select * from [Sheet1$]", Provider)
            Dim dt = New DataTable
            Try
                exc.Fill(dt)
                ' ตรวจสอบความถูกต้องของข้อมูล
                xgp1.Visible = True
                xgp2.Visible = True
                Cnt(0) = 0
                Cnt(1) = 0
                Cnt(2) = 0
                Cnt(0) = dt.Rows.Count
                XtraProgressBar1.Visible = True
                XtraProgressBar1.BarValue = 0
                cExecute = New connExecute("")
                ' One transaction covers the whole import and is committed only after the loop
                ' ends.
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO Tmp_SkillMelveNia(PersonID,DateS,DateE) " _
                            & "VALUES(?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                For Each dr As DataRow In dt.Rows
                    Try
                        Try
                            ' Clearing CkData makes Rows(0) reflect only this row's lookup; on the
                            ' first row the table does not exist yet, so the exception is ignored.
                            ds_Table.Tables("CkData").Clear()
                        Catch ex As Exception
                        End Try
                        ' The code is trimmed and its single quotes are doubled before it is
                        ' placed in the query.
                        sqlStr = "SELECT  PersonID " _
                            & "  FROM PNT_Person  " _
                            & " Where PersonCode='" & CStr(dr(0).Trim).Replace("'", "''") & "' and CompanyID=" & LoginTime.ID_Company & "  and ResignStatus =1"
                        da_Table.GetDataset(ds_Table, sqlStr, "CkData", False)
                        If ds_Table.Tables("CkData").Rows.Count > 0 Then
                            cExecute.sqlParameter_Value("@p1", "NV", ds_Table.Tables("CkData").Rows(0)("PersonID"))
                            ' Dates are Excel date cells or text in yyyy-MM-dd form, read by fixed
                            ' positions; for example "2012-01-15" gives year 2012, month 01 and day 15.
                            ' A cell in any other form throws, and that row is skipped.
                            cExecute.sqlParameter_Value("@p2", "D", If(TypeOf dr(1) Is Date, CType(dr(1), Date), New Date(dr(1).Substring(0, 4), dr(1).Substring(5, 2), dr(1).Substring(8, 2))))
                            cExecute.sqlParameter_Value("@p3", "D", If(TypeOf dr(2) Is Date, CType(dr(2), Date), New Date(dr(2).Substring(0, 4), dr(2).Substring(5, 2), dr(2).Substring(8, 2))))
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                    End Try
                    ' DoEvents lets the form repaint the progress bar during a long import.
                    Application.DoEvents()

                    Cnt(1) += 1
                    'ดำเนินการแสดงหลอด สถานะ
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' Every row counts, matched or not; for example, 50 of 200 rows gives
                        ' Int(0.25 * 100) = 25. An empty sheet never enters the loop, so no
                        ' division by zero occurs.
                        XtraProgressBar1.BarValue = Int(Cnt(1) / (Cnt(0)) * 100)
                        XtraProgressBar1.TextBegin = "Import Excel    "
                        XtraProgressBar1.BarPerformStep(False)
                    End If

                Next
                cExecute.Commit()
            Catch ex As Exception
                If Lang = "E" Then
                    MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Else
                    MsgBox("บันทึกไม่สำเร็จ เพราะ " & ex.Message, MsgBoxStyle.Exclamation)
                End If
                xgp1.Visible = False
                xgp2.Visible = False
                Exit Sub
            End Try
        Else
            Exit Sub
        End If
        xgp1.Visible = False
        xgp2.Visible = False

        MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub frmImportMelveNia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
