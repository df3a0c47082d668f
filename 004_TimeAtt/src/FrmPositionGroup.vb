' Lists every position with its group value in an editable grid and saves the edited group values
' back to TAM_PositionGroup. On load it first adds a TAM_PositionGroup row for each PNM_Position
' that lacks one, so the inner join that fills the grid can show every position. Any failure in
' that step is swallowed, and the grid still loads. Saving sends only the rows the user changed
' and updates them one at a time.
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports FileHelpers
Imports System.Data.SqlClient
Imports System.Data
Public Class FrmPositionGroup
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")


    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub


    Private Sub FrmPositionGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Rerunning this on every load adds nothing once each position has a group row.
            cExecute.sqlStr = "  INSERT INTO  TAM_PositionGroup  ( PositionID )  SELECT     PositionID  FROM    PNM_Position  WHERE     PositionID NOT IN  (SELECT   PositionID  FROM  TAM_PositionGroup )  "
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT PNM_Position.PositionID,    PNM_Position.PositionCode, PNM_Position.PositionNameT, TAM_PositionGroup.PositionGroup FROM       PNM_Position INNER JOIN     TAM_PositionGroup ON PNM_Position.PositionID =  TAM_PositionGroup.PositionID "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")
        If LoginTime.TypeProcess = 138 Then
            Me.gexPerson.Tables(0).Columns("PositionGroup").Caption = "รวมเงิน"
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Pushes any cell still being edited into the dataset; without this the last edit would
        ' not count as modified.
        gexPerson.UpdateData()
        Dim dadt1 As DataView
        dadt1 = New DataView(ds_Table.Tables("Person"))
        ' Only edited rows pass this filter; added and deleted rows are never sent.
        dadt1.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dadt1.Count = 0 Then
            Exit Sub
        End If

        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        ' Each row gets its own transaction, so an exception partway through leaves the earlier
        ' rows committed.
        For i = 0 To dadt1.Count - 1
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update TAM_PositionGroup  set    PositionGroup=?   Where PositionID = ?"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The parameters are positional "?" markers, so p1 must be added before p2. Val of the
            ' value & "" turns a null or blank into 0, and "12abc" into 12.
            cExecute.sqlParameter_Value("@p1", "I", Val(dadt1(i)("PositionGroup") & ""))
            cExecute.sqlParameter_Value("@p2", "I", dadt1(i)("PositionID"))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Next
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Clears the modified flags so the next save does not resend these rows.
        ds_Table.Tables("Person").AcceptChanges()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

End Class
