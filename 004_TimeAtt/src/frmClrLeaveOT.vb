''' <summary>
''' Clears stored overtime and leave figures for the logged-in company. The clear can be narrowed to
''' one person code typed in TextBox1. Each of the three buttons writes the same optional person
''' filter into the shared tmpEmp field, asks for confirmation, then sends one UPDATE joined to
''' PNT_Person through a new connExecute. Button1 blanks the yearly OT sum in TAP_DataTime for all
''' dates. Button2 zeroes the six OT hour columns of Type_OT=1 rows, and Button3 zeroes the two
''' leave columns, both only for WorkDay values between the ccb1 and ccb2 dates.
''' </summary>
Public Class frmClrLeaveOT
    ''' <summary>
    ''' Filter fragment rebuilt at the start of every click; an empty value means every person of
    ''' the company is updated.
    ''' </summary>
    Dim tmpEmp As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        tmpEmp = ""

        ' A blank box leaves tmpEmp empty. Single quotes are doubled, so code A'1 becomes 'A''1'
        ' inside the SQL literal.
        If Me.TextBox1.Text <> "" Then
            tmpEmp = " and PNT_Person.PersonCode='" & Me.TextBox1.Text.Trim.Replace("'", "''") & "' "
        End If


        ' The default button is No, so pressing Enter cancels and nothing is sent to the database.
        If MessageBox.Show("คุณต้องการที่จะเคลียข้อมูลใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        cExecute = New connExecute("")

        cmdsqlStr = _
        "     Update TAP_DataTime SET OTSum_Year =''  " & _
        "FROM         PNT_Person INNER JOIN " & _
        " TAP_DataTime ON  PNT_Person.PersonID = TAP_DataTime.PersonID  " & _
        " Where  PNT_Person.CompanyID=" & LoginTime.ID_Company & tmpEmp

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()

        MessageBox.Show("เสร็จเรียบร้อย")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        tmpEmp = ""

        If Me.TextBox1.Text <> "" Then
            tmpEmp = " and PNT_Person.PersonCode='" & Me.TextBox1.Text.Trim.Replace("'", "''") & "' "
        End If

        If MessageBox.Show("คุณต้องการที่จะเคลียข้อมูลใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        cExecute = New connExecute("")

        cmdsqlStr = _
        "     Update TAM_TimeDay  SET OTH1=0,OTH2=0,OTH3=0,OTH4=0,OTH5=0,OTH6=0  " & _
        " FROM    TAM_TimeDay INNER JOIN  PNT_Person ON  TAM_TimeDay.PersonID = PNT_Person.PersonID " & _
        " Where TAM_TimeDay.Type_OT=1 and ( TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(Me.ccb1.Value) & "' and '" & M_Num.ConvertDate(Me.ccb2.Value) & "'  ) " & _
        " and  PNT_Person.CompanyID=" & LoginTime.ID_Company & tmpEmp

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()

        MessageBox.Show("เสร็จเรียบร้อย")

    End Sub

    Private Sub frmClrLeaveOT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both bounds start on the same day, so an untouched range covers a single day.
        Me.ccb1.Value = Now
        Me.ccb2.Value = Now
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        tmpEmp = ""

        If Me.TextBox1.Text <> "" Then
            tmpEmp = " and PNT_Person.PersonCode='" & Me.TextBox1.Text.Trim.Replace("'", "''") & "' "
        End If

        If MessageBox.Show("คุณต้องการที่จะเคลียข้อมูลใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        cExecute = New connExecute("")

        cmdsqlStr = _
        "     Update TAM_TimeDay  SET  LeaveI21=0,LeaveD21=0 " & _
        " FROM    TAM_TimeDay INNER JOIN  PNT_Person ON  TAM_TimeDay.PersonID = PNT_Person.PersonID " & _
        " Where  ( TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(Me.ccb1.Value) & "' and '" & M_Num.ConvertDate(Me.ccb2.Value) & "'  ) " & _
        " and  PNT_Person.CompanyID=" & LoginTime.ID_Company & tmpEmp

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()

        MessageBox.Show("เสร็จเรียบร้อย")

    End Sub
End Class
