Option Compare Text

''' <summary>
''' Copies the ticked approval groups, with their approvers, to the groups of another request type
''' of the company; the menu item of the type the groups come from is turned off by the caller.
''' </summary>
Public Class frmCopyTo
    Inherits Form

    Private ReadOnly m_CompanyID As Integer
    Public Property m_OtLeave As String
    Friend WithEvents gexTree As New Janus.Windows.GridEX.GridEX With {.Dock = DockStyle.Fill}
    Friend WithEvents ToolStripMenuItemOt As New ToolStripMenuItem("OT") With {.Tag = "TAM_ApproveGroup"}
    Friend WithEvents ToolStripMenuItemLeave As New ToolStripMenuItem("Leave") With {.Tag = "TAM_ApproveLeaveGroup"}
    Friend WithEvents ToolStripMenuItemTranning As New ToolStripMenuItem("Trainning") With {.Tag = "TAM_ApproveTrainningGroup"}
    Friend WithEvents ToolStripMenuItemTimeInout As New ToolStripMenuItem("Time In-Out") With {.Tag = "TAM_ApproveTimeInoutGroup"}

    Public Sub New(ByVal companyID As Integer)
        m_CompanyID = companyID
        Dim menu As New MenuStrip
        Dim copyTo As New ToolStripMenuItem(If(Sys.Lang = "E", "Copy to", "คัดลอกไปยัง"))
        copyTo.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItemOt, ToolStripMenuItemLeave, ToolStripMenuItemTranning, ToolStripMenuItemTimeInout})
        menu.Items.Add(copyTo)
        gexTree.DropDowns.Add(New Janus.Windows.GridEX.GridEXDropDown With {.ValueMember = "personid", .DisplayMember = "personcode"})
        gexTree.RootTable = New Janus.Windows.GridEX.GridEXTable
        gexTree.RootTable.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("groupid") With {.DataMember = "groupid", .Visible = False})
        gexTree.RootTable.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("select") With {.ActAsSelector = True, .Width = 30})
        gexTree.RootTable.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("groupcode") With {.DataMember = "groupcode", .Width = 120})
        Controls.Add(gexTree)
        Controls.Add(menu)
        ClientSize = New Size(420, 420)
    End Sub

    ''' <summary>Inserts each ticked group with its six approvers and remark into the chosen type's table.</summary>
    Private Sub CopyTo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemOt.Click, ToolStripMenuItemLeave.Click, ToolStripMenuItemTranning.Click, ToolStripMenuItemTimeInout.Click
        Dim table As String = CStr(CType(sender, ToolStripMenuItem).Tag)
        Dim c As New connExecute
        Try
            c.BeginTransaction()
            For Each r As Janus.Windows.GridEX.GridEXRow In gexTree.GetCheckedRows()
                Dim dr As DataRow = CType(r.DataRow, DataRowView).Row
                c.sqlStr = "insert into " & table & " (groupcode,personid1,personid2,personid3,personid4,personid5,personid6,remark,companyid) values (?,?,?,?,?,?,?,?,?)"
                c.cmdConnection()
                c.sqlParameter_Value("@p1", "NV", dr("groupcode"))
                For i As Integer = 1 To 6
                    c.sqlParameter_Value("@p" & (i + 1), "NM", dr("personid" & i))
                Next
                c.sqlParameter_Value("@p8", "NV", If(dr.Table.Columns.Contains("remark"), dr("remark"), DBNull.Value))
                c.sqlParameter_Value("@p9", "NM", m_CompanyID)
                c.ExecuteNonQuery()
            Next
            c.Commit()
            MsgBox(New Msg().บันทึกเสร็จเรียบร้อย, MsgBoxStyle.Information)
        Catch ex As Exception
            c.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
