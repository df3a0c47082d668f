' Seeds a per-company amount table with a row for each position that lacks one, loads positions
' joined with those amounts into a grid, and writes edited amounts back. Load runs the seeding
' insert before the select, so the inner join returns a row for each position. Save pulls grid
' edits into the dataset, keeps only rows in modified state, asks for confirmation, then updates
' each row in its own transaction.
Imports System.Data.SqlClient

Public Class FrmPositionDiligentHoliday
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub FrmPositionGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Only position IDs absent for the current company are inserted, so reopening the form
            ' keeps existing amounts and adds rows only for new positions.
            cExecute.sqlStr = "  INSERT INTO  Tmp_PositionHolidayEvvivo  ( PositionID,  ID_Company   )  SELECT     PositionID ," & LoginTime.ID_Company & " as ID_Company  FROM    PNM_Position  WHERE     PositionID NOT IN  (SELECT   PositionID  FROM  Tmp_PositionHolidayEvvivo Where  ID_Company=" & LoginTime.ID_Company & "  )  "
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception

        End Try
        ' The inner join lists only positions that already have a row for this company, which the
        ' insert above guarantees.
        sqlStr = " SELECT PNM_Position.PositionID, " & _
                 "   PNM_Position.PositionCode, PNM_Position.PositionNameT, Tmp_PositionHolidayEvvivo.PositionMoney " & _
                 "   FROM       PNM_Position INNER JOIN    " & _
                 " Tmp_PositionHolidayEvvivo ON PNM_Position.PositionID =  Tmp_PositionHolidayEvvivo.PositionID Where  ID_Company=" & LoginTime.ID_Company & " "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Moves any pending grid edit into the dataset first; otherwise the cell being edited
        ' would not count as modified.
        gexPerson.UpdateData()
        Dim modifiedRows As New DataView(ds_Table.Tables("Person"))
        ' Keeps only rows changed since load or the last AcceptChanges; with none, the method
        ' returns before asking.
        modifiedRows.RowStateFilter = DataViewRowState.ModifiedCurrent
        If modifiedRows.Count = 0 Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim I As Integer
        ' Each row commits separately, so a failure partway leaves earlier rows saved.
        For I = 0 To modifiedRows.Count - 1
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update Tmp_PositionHolidayEvvivo  set    PositionMoney=?   Where PositionID =" & modifiedRows(I)("PositionID") & " and  ID_Company=" & LoginTime.ID_Company & " "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' Val turns text into a number: "" gives 0, "250abc" gives 250.
            cExecute.sqlParameter_Value("@p1", "I", Val(modifiedRows(I)("PositionMoney") & ""))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Next
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        ' Resets row states to unchanged so a second click finds nothing to save.
        With ds_Table.Tables("Person")
            .AcceptChanges()
        End With
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub


End Class
