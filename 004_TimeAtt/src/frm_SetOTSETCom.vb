' Lets the user edit one of two tables through G1, chosen by LoginTime.TypeProcess: PNM_Cmb4 when
' it is 251 and PNM_EmpType when it is 256. On load it first tries to add the float columns the
' screen needs with ALTER TABLE, then fills ds_Table through da_G1 and binds that table to G1. The
' save button writes the same named table back through da_G1. The two handlers agree only while
' TypeProcess keeps the same value between load and save; any other value loads and saves nothing.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Win32
Public Class frm_SetOTSETCom

    Dim Ckadd As String

    Dim ds_Table As New DataSet

    ''' <summary>
    ''' da_G1 both fills and writes back whichever table is active, so the Select text it last ran
    ''' determines the table it updates.
    ''' </summary>
    Dim da_G1 As New Mydata(adoConn, "", "")
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_G3 As New Mydata(adoConn, "", "")

    Dim da_GExport As New Mydata(adoConn, "", "")

    Dim tmpID As Double

    Dim LoadTableMaster As New ConnLoadTableMaster

    Sub AddCM4()

        ' Each ALTER TABLE has its own Try, so a failure on the first column (for example when it
        ' already exists) still lets the second one run; a failure is rolled back and otherwise
        ' ignored.
        Try
            cExecute = New connExecute("")
            cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add" _
                                    & "  ThaiSetComDaily Float NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception
            cExecute.Rollback()
        End Try

        Try
            cExecute = New connExecute("")
            cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add" _
                                    & "  ThaiSetComFood Float NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Sub
    Sub AddPNM_EmpType()

        ' As in AddCM4, a failure is rolled back and swallowed, so running this on every load does
        ' not stop the form from opening.
        Try
            cExecute = New connExecute("")
            cmdsqlStr = "ALTER TABLE  PNM_EmpType  Add" _
                                    & "  RateClass Float NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception
            cExecute.Rollback()
        End Try


    End Sub

    Private Sub frm_SetOTSETCom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If LoginTime.TypeProcess = 251 Then
            AddCM4()
            tmpID = 0
            Call LoadG1()
            G1.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        End If

        If LoginTime.TypeProcess = 256 Then
            AddPNM_EmpType()
            ' The column keys keep their PNM_Cmb4 names and only their DataMember changes, so
            ' ThaiSetComDaily shows RateClass. This is set before LoadPNM_EmpType binds the data.
            G1.Tables(0).Columns("Cmb4Code").DataMember = "EmpTypeCode"
            G1.Tables(0).Columns("Cmb4NameT").DataMember = "EmpTypeNameT"
            G1.Tables(0).Columns("Cmb4NameT").Width = 350
            G1.Tables(0).Columns("ThaiSetComDaily").DataMember = "RateClass"
            G1.Tables(0).Columns("ThaiSetComDaily").Caption = "Class Allowance"
            G1.Tables(0).Columns("ThaiSetComFood").Visible = False
            Call LoadPNM_EmpType()

        End If
    End Sub

    Private Sub LoadG1()

        ' The first time, the table is not yet in ds_Table, so Clear throws and is skipped; later,
        ' clearing stops reloaded rows from being added to the old ones.
        Try
            ds_Table.Tables("PNM_Cmb4").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT  * From PNM_Cmb4 "
        da_G1.GetDataset(ds_Table, sqlStr, "PNM_Cmb4", False)
        G1.SetDataBinding(ds_Table, "PNM_Cmb4")
    End Sub
    Private Sub LoadPNM_EmpType()

        Try
            ds_Table.Tables("PNM_EmpType").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT  * From PNM_EmpType Order by EmpTypeCode "
        da_G1.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)
        G1.SetDataBinding(ds_Table, "PNM_EmpType")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If LoginTime.TypeProcess = 251 Then

            ' Called before da_G1.Update so ds_Table holds the values from G1 when they are
            ' written back.
            G1.UpdateData()
            da_G1.Update(ds_Table, "PNM_Cmb4")
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)

        End If

        ' Separate If blocks rather than ElseIf; only one can match since TypeProcess cannot be
        ' both values.
        If LoginTime.TypeProcess = 256 Then

            G1.UpdateData()
            da_G1.Update(ds_Table, "PNM_EmpType")
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)

        End If


    End Sub

End Class
