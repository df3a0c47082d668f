''' <summary>
''' Runs the day process for one employee (TmpID) and day (Test_Date) in test mode, where nothing
''' is written (C_ProcessTimeDayNew.ckTestProcess), and shows what it worked out for shift
''' Test_Shift: every field of the day's result and of its two shifts as kept after that shift.
''' </summary>
Public Class frmCkProcessDay
    Public TmpID As Object
    Public T As String
    Public Test_Date As Object
    Public Test_Shift As Object

    Public Sub CkTestShift()
        If Test_Date Is Nothing OrElse IsDBNull(Test_Date) Then Exit Sub
        Dim day As Date = CDate(Test_Date).Date
        Dim p As New C_ProcessTimeDayNew(True)
        Try
            p.TAM_Leave()
            p.ckTestProcess = True
            p.ckTestshift = Test_Shift & ""
            p.Load_Company_Shift(day, day)
            p.TAM_SETUPCompany()
            p.TAM_CutTime()
            p.TmpPersonID = CInt(Val(TmpID & ""))
            p.TmpPersonName = T
            p.LoadDataTime()
            p.TimeIn_Out(day)
        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            p._Close()
        End Try
        If Not p.ckTestComplete Then
            MessageBox.Show("ไม่มีข้อมูล", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim dt As New DataTable("Result")
        dt.Columns.Add("Part", GetType(String))
        dt.Columns.Add("Name", GetType(String))
        dt.Columns.Add("Value", GetType(String))
        AddFields(dt, "Day", p.cktmpProcess_in_Day1)
        AddFields(dt, "Shift 1", p.cktmpShift_in_Day11)
        AddFields(dt, "Shift 2", p.cktmpShift_in_Day21)
        lblPerson.Text = T & "   " & day.ToString("dd/MM/yyyy", CIEn) & "   " & Test_Shift & ""
        gexResult.DataSource = dt
        gexResult.RetrieveStructure()
        Me.ShowDialog()
    End Sub

    Private Shared Sub AddFields(ByVal dt As DataTable, ByVal Part As String, ByVal o As Object)
        If o Is Nothing Then Exit Sub
        For Each f As Reflection.FieldInfo In o.GetType().GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
            dt.Rows.Add(Part, f.Name, Convert.ToString(f.GetValue(o), CIEn))
        Next
    End Sub
End Class
