' Shows the current company's shifts from TAM_Shift in GridEX1 and lets the user set a per-shift
' value, often chosen from the drpCase drop-down. Load builds the drop-down's choices in memory.
' It then runs a series of setting blocks keyed on LoginTime.TypeProcess, Type_CaseProgram and
' Case_, which decide the window title, the choices, and which columns are shown and bound. The
' grid and drop-down are bound only after all blocks have run. btnExit commits pending edits,
' writes the "Shift" table back through da.Update, and closes the form.
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls

Public Class frmConfigBenefit
    Dim ds As New DataSet
    Dim da As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Read only in Load, so it must be set before the form is shown.
    ''' </summary>
    Public Case_ As Integer = 0
    Private Sub frmConfigBenefit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tinout joins TimeIn and TimeOut for display. Under SQL Server's default null
        ' concatenation it is null if either part is null.
        ds = da.GetDataset(ds, "Select id_Shift ,Shift_Code ,ShiftCase ,ValviNiaShift  , Nchow1   , Nchow2 ,TimeIn + ' - ' + TimeOut as Tinout   From TAM_Shift Where id_Company = " & LoginTime.ID_Company & "    order by Shift_Code ", "Shift", False)



        ' Choice list for drpCase. The default is two rows, and TypeProcess 69 appends rows 3 and
        ' 4. Later blocks may clear it and refill it.
        Dim tblCaseProcess As New DataTable
        tblCaseProcess.Columns.Add("CaseNo", GetType(Integer))
        tblCaseProcess.Columns.Add("CaseDesc", GetType(String))
        Dim dr As DataRow
        dr = tblCaseProcess.NewRow()
        dr("CaseNo") = 1
        dr("CaseDesc") = "กะเช้า"
        tblCaseProcess.Rows.Add(dr)

        dr = tblCaseProcess.NewRow()
        dr("CaseNo") = 2
        dr("CaseDesc") = "กะดึก"
        tblCaseProcess.Rows.Add(dr)


        If LoginTime.TypeProcess = 69 Then
            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 3
            dr("CaseDesc") = "กะบ่าย"
            tblCaseProcess.Rows.Add(dr)

            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 4
            dr("CaseDesc") = "กะปกติ"
            tblCaseProcess.Rows.Add(dr)
        End If

        '688	82	หยุดกะ + ค่ายกของ 'เพิ่ม เป็น "หยุดกะ + ได้ค่ายกของ" "หยุดกะ + ไม่ได้ค่ายกของ"

        If LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then
            ' Replaces the whole list with two rows numbered 1 and 2.
            Me.Text = "กะที่ได้ค่ายกของ"
            tblCaseProcess.Rows.Clear()
            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 1
            dr("CaseDesc") = "ได้"
            tblCaseProcess.Rows.Add(dr)

            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 2
            dr("CaseDesc") = "ไม่ได้"
            tblCaseProcess.Rows.Add(dr)
        End If

        ' Because this clears and refills, it overrides the earlier lists. For example,
        ' TypeProcess 69 with Type_CaseProgram 1 ends with three rows numbered 1 to 3, not four.
        If LoginTime.Type_CaseProgram = 1 Then
            Me.Text = "กำหนด กะเช้า/บ่าย/ดึก"
            tblCaseProcess.Rows.Clear()
            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 1
            dr("CaseDesc") = "กะเช้า"
            tblCaseProcess.Rows.Add(dr)

            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 2
            dr("CaseDesc") = "กะบ่าย"
            tblCaseProcess.Rows.Add(dr)

            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 3
            dr("CaseDesc") = "กะดึก"
            tblCaseProcess.Rows.Add(dr)
        End If


        ' The Else branch resets column visibility for every other process, so the later blocks
        ' that change these columns must stay after this one.
        If LoginTime.TypeProcess = 83 Then
            Me.Text = "ตั้งค่ากะพิเศษทำโอทีเกินเวลาบวกโอทีเพิ่ม"
            Me.GridEX1.Tables(0).Columns("ValviNiaShift").Visible = True
            Me.GridEX1.Tables(0).Columns("ShiftCase").Visible = False
        Else
            Me.GridEX1.Tables(0).Columns("ValviNiaShift").Visible = False
            Me.GridEX1.Tables(0).Columns("ShiftCase").Visible = True
        End If


        ' Rebinds both columns to Nchow1 and Nchow2 and makes ShiftCase plain text, so edits go to
        ' the break columns rather than through the drop-down.
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Me.Text = "ตั้งช่วงเวลาพัก Audit"
            Me.GridEX1.Tables(0).Columns("ValviNiaShift").Visible = True
            Me.GridEX1.Tables(0).Columns("ValviNiaShift").DataMember = "Nchow2"
            Me.GridEX1.Tables(0).Columns("ValviNiaShift").Caption = "กำหนดช่วงเวลาพัก 2"
            Me.GridEX1.Tables(0).Columns("ShiftCase").Visible = True
            Me.GridEX1.Tables(0).Columns("ShiftCase").DataMember = "Nchow1"
            Me.GridEX1.Tables(0).Columns("ShiftCase").Caption = "กำหนดช่วงเวลาพัก 1"
            Me.GridEX1.Tables(0).Columns("ShiftCase").ColumnType = Janus.Windows.GridEX.ColumnType.Text
            Me.GridEX1.Tables(0).Columns("ShiftCase").EditType = EditType.TextBox

        End If

        ' ShiftCase now shows the read-only computed Tinout, and ValviNiaShift edits Nchow1. This
        ' applies only when Case_ was set to 1 by the caller.
        If LoginTime.TypeProcess = EmName_VB.P313_ALDELIA And Case_ = 1 Then
            Me.Text = "กำหนดเวลาหลังเลิกงานที่จะได้รับเงิน"
            Me.GridEX1.Tables(0).Columns("ShiftCase").Caption = "เวลาเข้าออก"
            Me.GridEX1.Tables(0).Columns("ShiftCase").DataMember = "Tinout"
            Me.GridEX1.Tables(0).Columns("ShiftCase").EditType = EditType.NoEdit

            Me.GridEX1.Tables(0).Columns("ValviNiaShift").Visible = True
            Me.GridEX1.Tables(0).Columns("ValviNiaShift").DataMember = "Nchow1"
            Me.GridEX1.Tables(0).Columns("ValviNiaShift").Caption = "กำหนด เวลา XX:XX"

        End If

        If LoginTime.TypeProcess = 327 Then
            ' Last list block, so for TypeProcess 327 these three choices replace anything set
            ' above.
            Me.Text = "กำหนด Shift A/Shift B / Daytime"
            tblCaseProcess.Rows.Clear()
            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 1
            dr("CaseDesc") = "Shift A"
            tblCaseProcess.Rows.Add(dr)

            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 2
            dr("CaseDesc") = "Shift B"
            tblCaseProcess.Rows.Add(dr)

            dr = tblCaseProcess.NewRow()
            dr("CaseNo") = 3
            dr("CaseDesc") = "Daytime"
            tblCaseProcess.Rows.Add(dr)
        End If

        ' Bound after the column changes, so the DataMember values set above take effect against
        ' the "Shift" table.
        GridEX1.SetDataBinding(ds, "Shift")

        Dim dpCase As GridEX = GridEX1.DropDowns("drpCase")
        ' Bound directly to the DataTable, hence the empty data member.
        dpCase.SetDataBinding(tblCaseProcess, "")
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A False return from Mydata.Update is treated as success here and in btnExit.
        If da.Update(ds, "BenifitJALTELIX") = False Then
            MsgBox("บันทึกเรียบร้อย", MsgBoxStyle.Information, "Success")
        Else
            MsgBox("บันทึกไม่สำเร็จ", MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Commits any open cell edit so it is included in the update.
        GridEX1.UpdateData()
        If da.Update(ds, "Shift") = False Then
            MsgBox("Save Complete", MsgBoxStyle.Information, "Success")
        Else
            MsgBox("Save Not Complete", MsgBoxStyle.Exclamation, "Error")
        End If
        ' Closes whether the save succeeded or not.
        Me.Close()
    End Sub

    Private Sub GridEX1_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX1.CellValueChanged
        Select Case e.Column.Key
            Case "id_Shift"
                ' Keeps Shift_Code in step with the shift picked from drpShift.
                GridEX1.SetValue("Shift_Code", GridEX1.DropDowns("drpShift").GetValue("Shift_Code"))
        End Select
    End Sub

    Private Sub GridEX1_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridEX1.AddingRecord
        ' Cancelling keeps a new row without a shift out of the table.
        If IsDBNull(GridEX1.GetValue("id_Shift")) Then
            MsgBox("กะ งานต้องมีข้อมูล", MsgBoxStyle.Exclamation, "Error")
            e.Cancel = True
        End If
    End Sub

End Class
