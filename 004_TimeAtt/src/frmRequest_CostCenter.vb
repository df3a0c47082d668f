Imports Janus.Windows.GridEX
Public Class frmRequest_CostCenter
    Dim da_Note As Mydata
    Dim ds_Note As DataSet
    Public PersonID As Double
    Public Sub New()
        MyBase.New()
        ' The data helper is built on the shared adoConn connection, and the one DataSet holds
        ' both the "CM" lookup table and the "TAP_Request_CostCenter" grid table.
        da_Note = New Mydata(adoConn, "", "")
        ds_Note = New DataSet
        InitializeComponent()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Sub getNoteLeave()
        gexStatus.DataBindings.Clear()

        Try
            ' On the first call this table is not yet in the DataSet, so Tables returns Nothing
            ' and Clear throws; the empty Catch lets the first load go on.
            Me.ds_Note.Tables("TAP_Request_CostCenter").Clear()
        Catch ex As Exception
        End Try
        ' Loads only the 300 latest rows by Work_ for PersonID, so PersonID must be set before the
        ' form loads.
        sqlStr = "SELECT top 300 TAP_Request_CostCenter.* FROM  TAP_Request_CostCenter  Where PersonID=" & PersonID & "  order by Work_ Desc  "
        da_Note.GetDataset(ds_Note, sqlStr, "TAP_Request_CostCenter", False)
        gexStatus.SetDataBinding(ds_Note, "TAP_Request_CostCenter")
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' UpdateData pushes the grid's pending cell edit into the DataSet so that Update writes it
        ' before the reload.
        gexStatus.UpdateData()
        da_Note.Update(ds_Note, "TAP_Request_CostCenter")
        getNoteLeave()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
    End Sub
    Private Sub frmSetOTbyShift_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.ds_Note.Tables("CM").Clear()
        Catch ex As Exception
        End Try

        ' Names come from iCm_Cost: a value of 3 reads Cmb3ID and Cmb3NameT from PNM_Cmb3, aliased
        ' to ID and CName for the dropdown.
        sqlStr = "SELECT   Cmb" & M_Declared.LoginTime.iCm_Cost & "ID as ID , Cmb" & M_Declared.LoginTime.iCm_Cost & "NameT  as  CName FROM   PNM_Cmb" & M_Declared.LoginTime.iCm_Cost
        da_Note.GetDataset(ds_Note, sqlStr, "CM", False)
        ' The dropdown is bound before the rows so its column can show names when getNoteLeave
        ' binds the grid.
        CType(gexStatus.DropDowns(0), GridEXDropDown).SetDataBinding(ds_Note, "CM")

        getNoteLeave()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
            ' Delete is enabled only around this Delete call; afterwards the grid is left on its
            ' new-record row.
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
            gexStatus.Delete()
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.False
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            da_Note.UpdateNoTry(ds_Note, "TAP_Request_CostCenter")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowAddNew = InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
            gexStatus.MoveToNewRecord()
        End If


    End Sub

    Private Sub gexStatus_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexStatus.AddingRecord
        Try
            gexStatus.SetValue("PersonID", PersonID)
            ' Index 0 is unused: slot 1 is scratch, slot 2 the start and slot 3 the end.
            Dim Sdate(3) As DateTime
            Sdate(1) = gexStatus.GetValue("Work_")
            Sdate(2) = Sdate(1)
            Sdate(3) = Sdate(1)


            Sdate(1) = gexStatus.GetValue("S_Date")
            Sdate(2) = Sdate(2).AddHours(Sdate(1).Hour).AddMinutes(Sdate(1).Minute)
            Sdate(1) = gexStatus.GetValue("E_Date")
            Sdate(3) = Sdate(3).AddHours(Sdate(1).Hour).AddMinutes(Sdate(1).Minute)
            gexStatus.SetValue("S_Date", Sdate(2))
            ' For S_Date 22:00 and E_Date 06:00 on the Work_ day, the start is after the end, so
            ' the end moves to 06:00 the next day.
            If Sdate(2) > Sdate(3) Then
                Sdate(3) = Sdate(3).AddDays(1)
            End If
            gexStatus.SetValue("E_Date", Sdate(3))
        Catch ex As Exception
        End Try
    End Sub
End Class
