' Lets the user edit three minute values (Sp1 to Sp3) per category for the logged-in company, then
' saves them. On load it fills the category list into table CM4 for the grid's dropdown. It then
' checks TAM_SetSPCI_Group for each category and inserts a zero row where none exists. loadDataS
' binds the grid to those rows, and Button1 writes the edits back.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmSettingSP
	Dim LoadTableMaster As New ConnLoadTableMaster
	''' <summary>
	''' Only S(1) to S(3) are read, as column captions, so the caller must set them before the form
	''' loads.
	''' </summary>
	Public S(3) As String
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes any cell still being edited into the bound table so the Update below includes it.
        grd_Detail.UpdateData()

        da_Table.Update(ds_Table, "TAM_SetSPCI_Group")

        Me.Close()
    End Sub

    Private Sub frmSettingSP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grd_Detail.Tables(0).Columns("Sp1").Caption = S(1) & " ต้องทำงาน (นาที)"
        grd_Detail.Tables(0).Columns("Sp2").Caption = S(2) & " ต้องทำงาน (นาที)"
        grd_Detail.Tables(0).Columns("Sp3").Caption = S(3) & " ต้องทำงาน (นาที)"

        Try
            ' On first load CM4 does not exist yet, so Clear throws and the empty Catch lets
            ' loading go on; later loads empty it so the fill does not append.
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "select Cmb4ID as Cm , Cmb4NameT as NameT from PNM_Cmb4"
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        DirectCast(Me.grd_Detail.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "CM4")
        For Each r As DataRow In ds_Table.Tables("CM4").Rows
            Try
                ds_Table.Tables("C").Clear()
                Reset()
            Catch ex As Exception

            End Try
            sqlStr = "select * from TAM_SetSPCI_Group Where Cm=" & r.Item("Cm") & " and id_company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "C", False)
            ' With five categories and three saved rows, two zero rows are inserted.
            If ds_Table.Tables("C").Rows.Count <= 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = " INSERT INTO TAM_SetSPCI_Group(cm,id_company,sp1,sp2,sp3) " & _
                                    "VALUES( " & r.Item("Cm") & " , " & LoginTime.ID_Company & " ,0,0,0)"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' A failed insert is rolled back and the loop moves to the next category.
                    cExecute.Rollback()
                End Try

            End If
        Next

        ' Runs after seeding so the grid shows the newly inserted rows.
        loadDataS()
    End Sub
    Public Sub loadDataS()

        Try
            ds_Table.Tables("TAM_SetSPCI_Group").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "select * from TAM_SetSPCI_Group Where id_company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SetSPCI_Group", False)

        Me.grd_Detail.SetDataBinding(ds_Table, "TAM_SetSPCI_Group")

    End Sub
End Class
