Imports System.Reflection
Imports System.Windows.Forms

<Collection("db")>
Public Class frmApproveToPersonTests
    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    Private Shared Function Member(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(frm)
    End Function

    Private Shared Sub Click(ByVal frm As ApproveForm.frmApproveToPerson, ByVal tag As Integer)
        Dim onClick As MethodInfo = GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        onClick.Invoke(frm.tlbMenubar, {New ToolBarButtonClickEventArgs(frm.tlbMenubar.Buttons(tag - 1))})
    End Sub

    <Fact>
    Public Sub Approval_form_loads_the_groups_and_saves_a_changed_approver()
        Sys.Lang = "T"
        Sys.AppName = "Time"
        Sys.LoginUserID = "1"
        ' Closes the message boxes the form shows (the saved notice) so the test does not wait on them.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If f.GetType().Name.Contains("MessageBox") Then f.Close()
                                    Next
                                End Sub
        closer.Start()
        Using frm As New ApproveForm.frmApproveToPerson(1) With {.iCmb = 7, .m_OtLeave = "leave"}
            frm.Show()
            Application.DoEvents()
            Dim tree As Janus.Windows.GridEX.GridEX = CType(Member(frm, "gexTree"), Janus.Windows.GridEX.GridEX)
            Assert.Equal(1, tree.RowCount)
            Assert.Equal("G1", CType(Member(frm, "txt_groupcode"), TextBox).Text)

            Dim loaded As DataSet = CType(frm.GetType().GetField("ds_DataLoad", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), DataSet)
            Assert.Null(loaded.GetChanges())
            Click(frm, 2)
            CType(Member(frm, "mcc_PersonID2"), Janus.Windows.GridEX.EditControls.MultiColumnCombo).Value = 12D
            Click(frm, 4)
        End Using
        closer.Stop()

        Assert.Equal("11|12", SqlServerFixture.Scalar("select convert(varchar(10), personid1) + '|' + convert(varchar(10), personid2) from TAM_ApproveLeaveGroup where groupcode = 'G1'"))
        Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAM_ApproveLeaveCmb where groupid = 1 and cmbid = 12")))
    End Sub
End Class
