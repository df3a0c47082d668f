' Lists each employee either in a TAM_SETService table with a Money_Service amount or in a Person
' table without one, both held in one shared DataSet and bound to two grids. Load fills both
' tables before binding. Money_Service edits, whether typed in the grid or applied to every row by
' Button4, stay in memory until Button1 writes the modified rows to the database. Button2 saves
' settings through UpdateConfig, and Button3 opens FrmSetBeh as a modal dialog.
Partial Public Class FrmSetServeice
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Shared by Load, Button1 and Button4, which find tables by the names given when filling.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")

    ''' <summary>
    ''' Shows the company's service settings and its working employees in two lists: those not yet
    ''' paid service (Person) and those who are (TAM_SETService), which btt1 to btt4 move between.
    ''' </summary>
    Private Sub FrmSetServeice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
        sqlStr = LoginTime.sqlPersonName_Only & ", TAM_SETService.Money_Service " & LoginTime.sqlForm & _
            " INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " & LoginTime.L_Wh & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)
        ' The NOT IN subquery keeps the two lists disjoint, so an employee passing L_Wh shows in
        ' exactly one grid.
        sqlStr = LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh & _
            " and PNT_Person.PersonID NOT IN (SELECT PersonID FROM TAM_SETService) Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")
        GridEX1.SetDataBinding(ds_Table, "TAM_SETService")
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Commits any cell still being edited into the DataTable so the row-state filter below can
        ' see it.
        GridEX1.UpdateData()
        Dim dv As New DataView(ds_Table.Tables("TAM_SETService"))
        ' Only rows changed since the last AcceptChanges pass. If 3 of 50 rows were edited, 3
        ' updates run. Added or deleted rows are not included.
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dv.Count = 0 Then
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim i, intCount As Integer
        For i = 0 To dv.Count - 1
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update TAM_SETService  set  Money_Service=?   Where PersonID =" & dv(i)("PersonID")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' Binds the edited amount to the single ? placeholder.
            cExecute.sqlParameter_Value("@p1", "F", dv(i)("Money_Service"))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Next
        ' Clears the Modified state so a second save does not resend the same rows.
        ds_Table.Tables("TAM_SETService").AcceptChanges()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        UpdateConfig()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim f As FrmSetBeh = New FrmSetBeh
        f.ShowDialog()
    End Sub

    Private Sub Button4_Click_1(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Val reads leading digits, so "150abc" gives 150. Empty or non-numeric text gives 0 and
        ' stops here.
        If Val(TextBox22.Text & "") = 0 Then
            Exit Sub
        End If
        If MessageBox.Show("คุณต้องการที่จะตั้งเงินใช่หรือไม่", TMsg.คำเตือน, _
                 MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim rw As DataRow
        ' Changes rows in memory only. Button1 must run to save them.
        For Each rw In ds_Table.Tables("TAM_SETService").Rows
            rw("Money_Service") = Val(TextBox22.Text & "")
        Next
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub rdb_All_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
