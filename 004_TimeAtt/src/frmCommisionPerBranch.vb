''' <summary>
''' Keeps a per-branch commission table in step with the branch list and lets the user edit it in a
''' grid. On load, a second connection string is derived, branches are read from PNM_Cmb2 over
''' adoConn, and their rows in Dalnolor_ConfigAcne are soft-deleted, then inserted or refreshed over
''' that second connection. Only rows with CK_DEL=0, sorted by Cmb2NameT, are then bound to GridEX1
''' through the shared DataSet "data" table. Saving writes grid edits back through daTiger and
''' reloads; clearing blanks the twelve monthly commission columns in memory only.
''' </summary>
Public Class frmCommisionPerBranch
    Dim ds As New DataSet
    Dim da As New Mydata(adoConn)
    Dim daTiger As Mydata

    ''' <summary>
    ''' GetData uses this query, so only branches restored by UpdateBranch (CK_DEL=0) appear in the
    ''' grid.
    ''' </summary>
    Dim sql As String = "select *  from Dalnolor_ConfigAcne Where CK_DEL=0 Order by Cmb2NameT"
    Dim str As String
    Public y1 As String
    Public y2 As String
    Public y3 As String
    Public m1 As String
    Public m2 As String
    Public m3 As String
    Dim dr As DataRow
    Dim Ncon As String

    Private Sub frmCommisionPerBranch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ncon = sqlcon
        ' String.Replace is case-sensitive and changes every match, e.g. "syrilio" becomes
        ' "syrilio_report".
        Ncon = Ncon.Replace("syrilio", "syrilio_report")
        ' daTiger is set only here, so GetData and Updatedata depend on Load having run first.
        daTiger = New Mydata(adoConn, , Ncon)
        UpdateBranch()

    End Sub
    Sub GetCmb2_()
        ' The first call has no "Cmb2" table yet, so the error from Clear is ignored.
        Try : ds.Tables("Cmb2").Clear() : Catch : End Try

        sqlStr = "select * from PNM_Cmb2"
        da.GetDataset(ds, sqlStr, "Cmb2")

    End Sub
    Sub UpdateBranch()

        GetCmb2_()
        Dim cmd As New ConnExecuteOther(, Ncon)

        'ยกเกียสถานะของสาขาถ้าคนพี่ยโดนย้ายออกจากสาขานั้นๆ
        Try


            ' Every branch is marked deleted first, so any branch missing from PNM_Cmb2 stays
            ' hidden after the loop below.
            cmdsqlStr = " Update Dalnolor_ConfigAcne set CK_DEL=1 "
            cmd.sqlStr = cmdsqlStr
            cmd.cmdConnection()
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        For Each dr In ds.Tables("Cmb2").Rows
            Try
                ' Insert errors are swallowed, and the update below runs for each branch either
                ' way. An existing Cmb2ID still gets the current code and name and CK_DEL=0.
                cmdsqlStr = " Insert into Dalnolor_ConfigAcne (Cmb2ID,Cmb2Code,Cmb2NameT,Month1,Month2,Month3,Total_,Avg_Count,Amount_Acne,CK_DEL) values(?,?,?,?,?,?,?,?,?,0)"
                cmd.sqlStr = cmdsqlStr
                cmd.cmdConnection()
                cmd.sqlParameter_Value("@p1", "I", dr("Cmb2ID"))
                cmd.sqlParameter_Value("@p2", "C", dr("Cmb2Code"))
                cmd.sqlParameter_Value("@p3", "NV", dr("Cmb2NameT"))
                cmd.sqlParameter_Value("@p4", "DO", DBNull.Value)
                cmd.sqlParameter_Value("@p5", "DO", DBNull.Value)
                cmd.sqlParameter_Value("@p6", "DO", DBNull.Value)
                cmd.sqlParameter_Value("@p7", "DO", DBNull.Value)
                cmd.sqlParameter_Value("@p8", "DO", DBNull.Value)
                cmd.sqlParameter_Value("@p9", "DO", DBNull.Value)
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            Try
                cmdsqlStr = " Update Dalnolor_ConfigAcne set Cmb2Code=?,Cmb2NameT=?,CK_DEL=0 Where Cmb2ID=?"
                cmd.sqlStr = cmdsqlStr
                cmd.cmdConnection()
                ' The parameter calls follow the order of the ? marks, so the ID comes last to
                ' match the Where clause.
                cmd.sqlParameter_Value("@p1", "C", dr("Cmb2Code"))
                cmd.sqlParameter_Value("@p2", "NV", dr("Cmb2NameT"))
                cmd.sqlParameter_Value("@p3", "I", dr("Cmb2ID"))
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        Next

        GetData()

    End Sub
    Private Sub GetData()
        Try : ds.Tables("data").Clear() : Catch : End Try
        daTiger.GetDataset(ds, sql, "data")
        GridEX1.SetDataBinding(ds, "data")


    End Sub
    Private Sub Updatedata()

        ' This sends the grid's edits to the table behind the report connection, then reloads to
        ' show what was stored.
        daTiger.Update(ds, "data")

        GetData()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        If MessageBox.Show("ต้องการบันทึกการตั้งค่านี้หรือไม่", "ยืนยันการตั้งค่า", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            Updatedata()

        Else
            ' Choosing No reloads the table and drops any unsaved grid edits.
            GetData()

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetData()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        ' The log entry is written before the table is reloaded and cleared.
        UpdateLogfile("ล้างยอดของค่าคอมสาขา")
        GetData()

        ' Only the in-memory rows change here. They reach the database only if Button1 is then
        ' confirmed, and that save calls GetData before doing anything else.
        For Each dr1 As DataRow In ds.Tables("data").Rows
            dr1("Commision_M1") = DBNull.Value
            dr1("Commision_M2") = DBNull.Value
            dr1("Commision_M3") = DBNull.Value
            dr1("Commision_M4") = DBNull.Value
            dr1("Commision_M5") = DBNull.Value
            dr1("Commision_M6") = DBNull.Value
            dr1("Commision_M7") = DBNull.Value
            dr1("Commision_M8") = DBNull.Value
            dr1("Commision_M9") = DBNull.Value
            dr1("Commision_M10") = DBNull.Value
            dr1("Commision_M11") = DBNull.Value
            dr1("Commision_M12") = DBNull.Value
        Next

    End Sub
End Class
