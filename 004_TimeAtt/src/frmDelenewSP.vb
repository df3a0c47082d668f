' Lets the user pick a year, month, period and a diligence setting, then lists the people tied to
' that setting through TAP_DataTime with their TAP_DeleNewSP values (Ck_Car and count_SendError)
' for that period. LoadOT fills the shared ds_Table table TAP_OT_Old_Period in two passes and
' binds it to the grid gexTime. The ck column records where each row came from, and saving uses it
' to insert or update. Each person is saved in its own transaction, and the grid is then reloaded.
' Every selector change also reloads the grid.
Imports System.Data.SqlClient
Public Class frmDelenewSP
    Inherits System.Windows.Forms.Form
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private da_OT As New Mydata(adoConn, "", "")
    Private CkAED As String
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    Private Sub frmDelenewSP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only the year of this picker is used in the queries and saves.
        CmdoldY.Value = Now

        LoadTableMaster.TAM_Month(ds_Table)
        cmdOldM.SetDataBinding(ds_Table, "TAM_Month")


        ' On first load the table does not exist yet, so the error from Clear is ignored.
        Try
            ds_Table.Tables("TAM_SetDiligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' Only settings of the logged-in company are listed, and mccShift.Value later serves as
        ' ID_Diligent in LoadOT.
        sqlStr = "SELECT  * From TAM_SetDiligent   " & _
                        "Where id_company=" & LoginTime.ID_Company & "        order by  Diligent_Name"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SetDiligent", False)
        mccShift.SetDataBinding(ds_Table, "TAM_SetDiligent")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gexTime.UpdateData()
        ' The table exists only after LoadOT has run with all selectors filled, so saving before
        ' then does nothing.
        If ds_Table.Tables("TAP_OT_Old_Period") Is Nothing Then
            Exit Sub
        End If
        For Each r As DataRow In ds_Table.Tables("TAP_OT_Old_Period").Rows
            ' ck is 0 for a person who has no TAP_DeleNewSP row for the selected year, month and
            ' period, which calls for an INSERT. Rows loaded with ck 1 already have one and are
            ' updated.
            If r("ck") = 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The six ? markers are filled in the order of the sqlParameter_Value calls below.
                cmdsqlStr = " INSERT INTO  TAP_DeleNewSP(personID,Y_,M_,P_,Ck_Car,count_SendError) VALUES(?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", r("personID"))
                cExecute.sqlParameter_Value("@p2", "I", CmdoldY.Value.Year)
                cExecute.sqlParameter_Value("@p3", "I", cmdOldM.Value)
                ' Val of empty period text yields 0, so P_ is always numeric.
                cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
                cExecute.sqlParameter_Value("@p5", "B", r("Ck_Car"))
                cExecute.sqlParameter_Value("@p6", "I", r("count_SendError"))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Else
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Year, month, period and person form the key and go into the text. Only the two
                ' edited columns are parameters.
                cmdsqlStr = " Update TAP_DeleNewSP Set Ck_Car=?  ,count_SendError=?   Where  Y_=" & CmdoldY.Value.Year & "  and   M_=" & cmdOldM.Value & " and  P_=" & Val(ccmPeriod.Text & "") & " and   PersonID=" & r("personID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "B", r("Ck_Car"))
                ' Appending "" before Val turns a DBNull count into 0.
                cExecute.sqlParameter_Value("@p2", "I", Val(r("count_SendError") & ""))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            End If
        Next
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The reload marks the rows just inserted with ck 1, so a second save updates them instead
        ' of inserting duplicates.
        LoadOT()
    End Sub

    Sub LoadOT()

        ' If any selector is blank, the current grid contents are left unchanged.
        If cmdOldM.Text = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If
        If mccShift.Text = "" Then
            Exit Sub
        End If
        Try
            ds_Table.Tables("TAP_OT_Old_Period").Clear()
        Catch ex As Exception

        End Try

        ' First pass: people of the setting who already have a saved row for the period, tagged ck
        ' 1.
        sqlStr = "SELECT   1 as ck ,    PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, " & _
              "TAP_DeleNewSP.Ck_Car,   TAP_DeleNewSP.count_SendError   FROM   PNT_Person INNER JOIN " & _
                     " TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID INNER JOIN " & _
                     " TAP_DeleNewSP ON PNT_Person.PersonID = TAP_DeleNewSP.PersonID  Where  TAP_DeleNewSP.Y_=" & CmdoldY.Value.Year & "  and  TAP_DeleNewSP.M_=" & cmdOldM.Value & " and TAP_DeleNewSP.P_=" & Val(ccmPeriod.Text & "") & " and  TAP_DataTime.ID_Diligent=" & mccShift.Value
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_OT_Old_Period", False)
        gexTime.SetDataBinding(ds_Table, "TAP_OT_Old_Period")

        ' Second pass: people of the setting excluded by the subquery, with ck, Ck_Car and
        ' count_SendError set to 0. For example, if persons 5 and 7 share the setting and only 5
        ' was saved for this period, then 5 comes from the first pass and 7 from this one.
        sqlStr = "SELECT   0 as ck ,    PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, " & _
              "0 as Ck_Car,  0 as count_SendError   FROM   PNT_Person INNER JOIN " & _
                     " TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & _
                      "  Where  TAP_DataTime.ID_Diligent=" & mccShift.Value & " and  PNT_Person.PersonID not in " & _
                      " (  SELECT   PNT_Person.PersonID  FROM   PNT_Person INNER JOIN " & _
                     " TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID INNER JOIN " & _
                     " TAP_DeleNewSP ON PNT_Person.PersonID = TAP_DeleNewSP.PersonID  Where  TAP_DeleNewSP.Y_=" & CmdoldY.Value.Year & "  and  TAP_DeleNewSP.M_=" & cmdOldM.Value & " and TAP_DeleNewSP.P_=" & Val(ccmPeriod.Text & "") & " and  TAP_DataTime.ID_Diligent=" & mccShift.Value & "  ) "

        ' Loaded under the same table name, so the grid shows both passes together.
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_OT_Old_Period", False)
        gexTime.SetDataBinding(ds_Table, "TAP_OT_Old_Period")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each selector handler below reloads the grid. LoadOT itself returns early until all
    ''' selectors are filled.
    ''' </summary>
    Private Sub mccShift_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccShift.CloseUp
        LoadOT()
    End Sub

    Private Sub cmdOldM_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOldM.CloseUp
        LoadOT()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        LoadOT()
    End Sub

    Private Sub CmdoldY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdoldY.ValueChanged
        LoadOT()
    End Sub
End Class
