' A Windows form that saves, lists and deletes time entries in TAP_TimeObmevikTimeout, keyed by
' person, date and shift. An employee is picked by typing a code and pressing Enter, or through
' the search dialog. Either way Load_Emp sets IDEmp, then LoadTAP_ObmevikHoliday refills the grid.
' ds_Table is shared by all handlers: it holds the "Person" lookup and the entry table the grid is
' bound to, so delete acts on the grid's current row. Save and delete both reload the list
' afterwards.
Imports System.Data.SqlClient
Public Class frmObmevikTimeOut
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the "Person" table and the "TAP_TimeObmevikTimeout" table; the grid is bound to the
    ''' second, and several handlers refill it.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_OT As New Mydata(adoConn, "", "")
    Dim CkAED As String

    ''' <summary>
    ''' Zero when no employee matched; the queries then filter on PersonID=0.
    ''' </summary>
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Cleared before the search dialog opens and read back after it closes, so a search that sets
    ''' nothing leaves an empty code.
    ''' </summary>
    Public personcode As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mskTime.Text.Trim = ":" Then
            Exit Sub
        ElseIf mskTime.Text.Trim = "" Then
            Exit Sub
        End If
        Dim ShiftKind As String = ""
        Try
            ' On the first call the table may not exist yet, so Clear throws and the error is
            ' ignored.
            ds_Table.Tables("TAP_TimeObmevikTimeout").Clear()
        Catch ex As Exception
        End Try

        ' Any state other than RadioButton1 checked is stored as shift "2".
        If RadioButton1.Checked = True Then
            ShiftKind = "1"
        Else
            ShiftKind = "2"
        End If
        ' The duplicate check refills the grid's own table, so when a clash is found the grid
        ' shows only the clashing rows until the next reload.
        sqlStr = "Select TAP_TimeObmevikTimeout.* From TAP_TimeObmevikTimeout  " & _
                 "Where  PersonID=" & IDEmp & "  and  DateObmevik='" & M_Num.ConvertDate(ccm1.Value.Date) & " '   and  OrderShift =  '" & ShiftKind & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeObmevikTimeout", False)
        If ds_Table.Tables("TAP_TimeObmevikTimeout").Rows.Count > 0 Then
            MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        cExecute = New connExecute("")

        ' The placeholders are positional, so parameters @p1 to @p5 must be added in the same
        ' order as the column list.
        cmdsqlStr = " INSERT INTO TAP_TimeObmevikTimeout(PersonID, DateObmevik,OrderShift," & _
                    " TimeObmevik,Note_) VALUES(?,?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
        cExecute.sqlParameter_Value("@p2", "D", ccm1.Value.Date)
        cExecute.sqlParameter_Value("@p3", "NV", ShiftKind)
        ' The masked text is stored as typed, for example "08:30".
        cExecute.sqlParameter_Value("@p4", "NV", mskTime.Text)
        cExecute.sqlParameter_Value("@p5", "NV", TextBox1.Text)
        cExecute.ExecuteNonQuery()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadTAP_ObmevikHoliday()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then


            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' Person, date and shift come from the current row of the grid-bound table, so every
            ' row with that key is deleted. The date goes through CDate and then ConvertDate to
            ' match the format used by the save check.
            cmdsqlStr = "Delete From TAP_TimeObmevikTimeout " & _
                         " Where PersonID=" & IDEmp & "  and  DateObmevik = '" & M_Num.ConvertDate(CDate(da_Table.DS_GetColum(Me, ds_Table, "DateObmevik", "TAP_TimeObmevikTimeout"))) & "'   and  (OrderShift = '" & da_Table.DS_GetColum(Me, ds_Table, "OrderShift", "TAP_TimeObmevikTimeout") & "' ) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

            cExecute = Nothing
        End If
        ' Runs even when the user answers No.
        LoadTAP_ObmevikHoliday()
    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Character code 13 is Enter.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp()
        End If
    End Sub

    Sub Load_Emp()
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' Adds a code filter to the LoginTime base query. Single quotes in the typed code are
        ' doubled so they stay inside the SQL literal.
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & txtEmp.Text.Replace("'", "''") & "' " & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox2.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            ' With no match the name is cleared, and the grid reloads for PersonID 0.
            IDEmp = 0
            TextBox2.Text = ""
        End If
        LoadTAP_ObmevikHoliday()
    End Sub

    Sub LoadTAP_ObmevikHoliday()
        Try
            ds_Table.Tables("TAP_TimeObmevikTimeout").Clear()
        Catch ex As Exception

        End Try

        ' Only the 50 newest requests by DateObmevik are shown.
        sqlStr = "Select  top 50 TAP_TimeObmevikTimeout.* From TAP_TimeObmevikTimeout  " & _
                 "Where  PersonID=" & IDEmp & "  " & _
                 " Order by DateObmevik Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_TimeObmevikTimeout", False)
        ' Rebinding after each fill keeps the grid on the refreshed table.
        grd_Detail.SetDataBinding(ds_Table, "TAP_TimeObmevikTimeout")
    End Sub

    Private Sub frmMoveHoliday_OT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The entry date defaults to today, and the cursor starts in the employee code box.
        ccm1.Value = Now
        txtEmp.Focus()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fPerson As New frmSearchPerson
        fPerson.Case_ = "TAP_TimeObmevikTimeout"
        fPerson.fMe = Me
        personcode = ""
        fPerson.ShowDialog()
        fPerson.Dispose()
        txtEmp.Text = personcode
        ' Runs the lookup with whatever code came back, including an empty one.
        Load_Emp()
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
