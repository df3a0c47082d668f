' Maintains the TAM_JobOT rows of the logged-in company in a Janus GridEX, whose two drop-downs
' list people from PNT_Person. On load, the person list is filled into table "emp1" and the job
' rows into a DataSet table named "TAM_StatusInout". The add button opens a new grid row stamped
' with the company ID. Pressing Enter writes grid changes to the database through da_Table and
' reloads the rows. The delete button removes the current row unless its first column is "-".
Option Explicit On 
Option Strict Off
Imports System.Data.SqlClient
Public Class frmjobot
 Dim ds_Table As New DataSet
    ''' <summary>
    ''' da_Table serves both the person query and the job table, so the adapter it keeps after the
    ''' last GetDataset is what Update uses.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")

    Public _Case As String
    Sub LoadLang()
        ' Captions are replaced from label numbers 1 to 3 only when Lang is "E"; otherwise the
        ' designer text stays.
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 3)
        End If
    End Sub
    Private Sub frmAddStatusInOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()

        Try
            ' On the first load the table does not exist yet, so the lookup throws and the empty
            ' Catch ignores it. The DataSet lookup ignores case, so "Emp1" finds "emp1".
            ds_Table.Tables("Emp1").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT PNT_Person.PersonID " & _
        ",PNT_Person.PersonCode " & _
        ",PNT_Person.PersonCode + '  ' +  PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName  " & _
        ",  PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName1  " & LoginTime.sqlForm & LoginTime.L_Wh & _
        " order by PNT_Person.PersonCode "
        ''''ดึงค่าจาก SQL มาเก็บไว้ใน ds_Table 
        da_Table.GetDataset(ds_Table, sqlStr, "emp1", False)
        CType(gexStatus.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "emp1")
        ' Both drop-down columns share the same person table, so each lists the same people in
        ' PersonCode order.
        CType(gexStatus.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "emp1")

        Call LoadData()
        Call SetDataBindings()

    End Sub

#Region "LoadData"
    Sub LoadData()
        ''' ค้นจาก  SQL ''

        Try
            ' Clearing first keeps a reload from appending duplicate rows into the existing table.
            ds_Table.Tables("TAM_StatusInout").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from TAM_JobOT  Where id_Company=" & LoginTime.ID_Company
        ''' ขืนไม่ใส่ Dataset TAM_StatusInout ที่ Clear ไป จะ Auto สร้าง Dataset ใหม่ ที่ Clear เหมือนเดิม ถ้ามีข้อมูล ที่เก็บใน Dataset ตัวเก่าต้อง Update ไว้ก่อนจะ Clear

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_StatusInout", False)
    End Sub
#End Region

#Region "SetDataBindings"
    Sub SetDataBindings()
        '''' This binds the dataset to the data grid.

        gexStatus.SetDataBinding(ds_Table, "TAM_StatusInout")
    End Sub
#End Region
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        ' Stamping ID_Company ties the new row to the company that LoadData filters on, so it
        ' reappears after the reload.
        gexStatus.SetValue("ID_Company", LoginTime.ID_Company)

        ' Columns(1) puts the cursor on the second column, skipping the first one.
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)
        gexStatus.Focus()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        ''' การกด ปุ่ม Enter (Ok ) '


        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then

            ' Grid edits are pushed into the DataSet before the adapter sends them to the
            ' database; in the reverse order, the row being typed would not be saved.
            gexStatus.UpdateData()
            da_Table.Update(ds_Table, "TAM_StatusInout")
            BindingContext(ds_Table).EndCurrentEdit()
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            '''' ทำให้ Set สถาณะ เป็น ไม่ แอดใหม่

            Call LoadData()

            ' The reload rebinds to fresh rows, so the cursor goes back to the first one.
            gexStatus.MoveFirst()
        End If
        Dim CurrentDateTime As DateTime
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim daDelete As New Mydata(adoConn, "", "")


        ' A row whose first column holds "-" is treated as a required default and cannot be
        ' deleted.
        If Trim(gexStatus.GetValue(0) & "") = "-" Then
            MessageBox.Show("ไม่สารมารถลบได้ เป็นค่าเริ่มต้น จำเป็นต้องมี", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else
            If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
                gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True

                ' Deletion is switched on only around this call and turned off again straight
                ' after, so the grid cannot otherwise delete rows.
                gexStatus.Delete()
                gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
                gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
                gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
                gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

                ' UpdateNoTry sends the deleted row to the database; the grid is not reloaded
                ' afterwards.
                da_Table.UpdateNoTry(ds_Table, "TAM_StatusInout")
                gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

            End If
        End If
    End Sub

End Class
