' Loads the approval-group list for the tree and checks those groups for approvers who no longer
' count, for one of six approval kinds picked by m_OtLeave: "ot", "leave", "welfare", "allowance",
' "trainning", or any other value for the time in/out groups. LoadNavigation refills the
' navigation table of ds_Navigation through da_Navigation, keyed on groupid. LostApprovePerson
' queries the same kind of group table joined to PNT_Person and, when any group has a slot
' pointing at a missing, resign-flagged or delete-flagged person, opens a window with one button
' per such group. Clicking a button runs Button_Click, which searches gexTree for that group, so
' it only lands on groups gexTree currently holds. Option Compare Text makes every string
' comparison in this file case-insensitive, so "OT" or "e" match the lowercase and uppercase
' literals below.
Option Compare Text
Imports Janus.Windows.GridEX
Partial Public Class frmApproveToPerson
    Inherits System.Windows.Forms.Form

#Region " Member "
    'โหลด Tree
    Private da_Navigation As Mydata
    'โหลดระดับ ต่างๆ
#End Region

    ''' <summary>
    ''' Refills the group list for the current approval kind and company, sorted by groupcode; the
    ''' other branches of m_OtLeave differ only in which group table is read.
    ''' </summary>
    Private Sub LoadNavigation()
        ' DataSet.Clear empties the rows of every table in ds_Navigation, not just navigation, so
        ' the refill starts from an empty table instead of adding to the rows of an earlier load.
        ds_Navigation.Clear()
        Dim strSQL As String
        ' Any m_OtLeave value that matches none of the five names, including an empty one, falls
        ' through to the time in/out group table.
        If m_OtLeave = "ot" Then
            strSQL = "select * from TAM_ApproveGroup where companyid = " & m_CompanyID & " order by groupcode"
        ElseIf m_OtLeave = "leave" Then
            strSQL = "select * from TAM_ApproveLeaveGroup where companyid = " & m_CompanyID & " order by groupcode"
        ElseIf m_OtLeave = "welfare" Then
            strSQL = "select * from TAM_ApproveWelfareGroup where companyid = " & m_CompanyID & " order by groupcode"
        ElseIf m_OtLeave = "allowance" Then
            strSQL = "select * from TAM_ApproveAllowanceGroup where companyid = " & m_CompanyID & " order by groupcode"
        ElseIf m_OtLeave = "trainning" Then
            strSQL = "select * from TAM_ApproveTrainningGroup where companyid = " & m_CompanyID & " order by groupcode"
        Else
            strSQL = "select * from TAM_ApproveTimeInoutGroup where companyid = " & m_CompanyID & " order by groupcode"
        End If
        ' The rows land in a table named "navigation", which the primary-key setup below looks up
        ' by that same name.
        da_Navigation.GetDataset(ds_Navigation, strSQL, "navigation")
        With ds_Navigation.Tables("navigation")
            ' A one-element key array makes groupid the single primary-key column, which lets rows
            ' be found by groupid with Rows.Find; setting it throws if the loaded rows hold a
            ' duplicate or null groupid.
            Dim PK(0) As DataColumn
            PK(0) = ds_Navigation.Tables("navigation").Columns("groupid")
            .PrimaryKey = PK
        End With
    End Sub

    ''' <summary>
    ''' Finds the groups of the current approval kind and company that have at least one approver
    ''' slot needing attention, and if there are any, lists them as buttons in a
    ''' frmShowLostApprovePerson window. Nothing is shown when every group is in order.
    ''' </summary>
    Private Sub LostApprovePerson()
        Dim strSQL As String
        If m_OtLeave = "ot" Then
            ' Each group has six approver slots, personid1 to personid6; PNT_Person is left-joined
            ' once per slot as p1 to p6, and each alias's ResignStatus, chkDeletePerson, fnamet
            ' and personcode come back with a slot prefix such as p3personcode. The left join
            ' keeps groups whose slot points at no person row, giving nulls for that alias.
            strSQL = "select TAM_ApproveGroup.*,p1.ResignStatus as p1ResignStatus,p2.ResignStatus as p2ResignStatus,p3.ResignStatus as p3ResignStatus,p4.ResignStatus as p4ResignStatus,p5.ResignStatus as p5ResignStatus,p6.ResignStatus as p6ResignStatus,p1.chkDeletePerson as p1chkDeletePerson,p2.chkDeletePerson as p2chkDeletePerson,p3.chkDeletePerson as p3chkDeletePerson,p4.chkDeletePerson as p4chkDeletePerson,p5.chkDeletePerson as p5chkDeletePerson,p6.chkDeletePerson as p6chkDeletePerson,p1.fnamet as p1fnamet,p2.fnamet as p2fnamet,p3.fnamet as p3fnamet,p4.fnamet as p4fnamet,p5.fnamet as p5fnamet,p6.fnamet as p6fnamet,p1.personcode as p1personcode,p2.personcode as p2personcode,p3.personcode as p3personcode,p4.personcode as p4personcode,p5.personcode as p5personcode,p6.personcode  as p6personcode from TAM_ApproveGroup left join PNT_Person as p1 on TAM_ApproveGroup.personid1 = p1.PersonID left join PNT_Person as p2 on TAM_ApproveGroup.personid2 = p2.PersonID left join PNT_Person as p3 on TAM_ApproveGroup.personid3 = p3.PersonID left join PNT_Person as p4 on TAM_ApproveGroup.personid4 = p4.PersonID left join PNT_Person as p5 on TAM_ApproveGroup.personid5 = p5.PersonID left join PNT_Person as p6 on TAM_ApproveGroup.personid6 = p6.PersonID where TAM_ApproveGroup.CompanyID=" & m_CompanyID
        ElseIf m_OtLeave = "leave" Then
            strSQL = "select TAM_ApproveLeaveGroup.*,p1.ResignStatus as p1ResignStatus,p2.ResignStatus as p2ResignStatus,p3.ResignStatus as p3ResignStatus,p4.ResignStatus as p4ResignStatus,p5.ResignStatus as p5ResignStatus,p6.ResignStatus as p6ResignStatus,p1.chkDeletePerson as p1chkDeletePerson,p2.chkDeletePerson as p2chkDeletePerson,p3.chkDeletePerson as p3chkDeletePerson,p4.chkDeletePerson as p4chkDeletePerson,p5.chkDeletePerson as p5chkDeletePerson,p6.chkDeletePerson as p6chkDeletePerson,p1.fnamet as p1fnamet,p2.fnamet as p2fnamet,p3.fnamet as p3fnamet,p4.fnamet as p4fnamet,p5.fnamet as p5fnamet,p6.fnamet as p6fnamet,p1.personcode as p1personcode,p2.personcode as p2personcode,p3.personcode as p3personcode,p4.personcode as p4personcode,p5.personcode as p5personcode,p6.personcode  as p6personcode from TAM_ApproveLeaveGroup left join PNT_Person as p1 on TAM_ApproveLeaveGroup.personid1 = p1.PersonID left join PNT_Person as p2 on TAM_ApproveLeaveGroup.personid2 = p2.PersonID left join PNT_Person as p3 on TAM_ApproveLeaveGroup.personid3 = p3.PersonID left join PNT_Person as p4 on TAM_ApproveLeaveGroup.personid4 = p4.PersonID left join PNT_Person as p5 on TAM_ApproveLeaveGroup.personid5 = p5.PersonID left join PNT_Person as p6 on TAM_ApproveLeaveGroup.personid6 = p6.PersonID where TAM_ApproveLeaveGroup.CompanyID=" & m_CompanyID
        ElseIf m_OtLeave = "welfare" Then
            strSQL = "select TAM_ApproveWelfareGroup.*,p1.ResignStatus as p1ResignStatus,p2.ResignStatus as p2ResignStatus,p3.ResignStatus as p3ResignStatus,p4.ResignStatus as p4ResignStatus,p5.ResignStatus as p5ResignStatus,p6.ResignStatus as p6ResignStatus,p1.chkDeletePerson as p1chkDeletePerson,p2.chkDeletePerson as p2chkDeletePerson,p3.chkDeletePerson as p3chkDeletePerson,p4.chkDeletePerson as p4chkDeletePerson,p5.chkDeletePerson as p5chkDeletePerson,p6.chkDeletePerson as p6chkDeletePerson,p1.fnamet as p1fnamet,p2.fnamet as p2fnamet,p3.fnamet as p3fnamet,p4.fnamet as p4fnamet,p5.fnamet as p5fnamet,p6.fnamet as p6fnamet,p1.personcode as p1personcode,p2.personcode as p2personcode,p3.personcode as p3personcode,p4.personcode as p4personcode,p5.personcode as p5personcode,p6.personcode  as p6personcode from TAM_ApproveWelfareGroup left join PNT_Person as p1 on TAM_ApproveWelfareGroup.personid1 = p1.PersonID left join PNT_Person as p2 on TAM_ApproveWelfareGroup.personid2 = p2.PersonID left join PNT_Person as p3 on TAM_ApproveWelfareGroup.personid3 = p3.PersonID left join PNT_Person as p4 on TAM_ApproveWelfareGroup.personid4 = p4.PersonID left join PNT_Person as p5 on TAM_ApproveWelfareGroup.personid5 = p5.PersonID left join PNT_Person as p6 on TAM_ApproveWelfareGroup.personid6 = p6.PersonID where TAM_ApproveWelfareGroup.CompanyID=" & m_CompanyID
        ElseIf m_OtLeave = "allowance" Then
            strSQL = "select TAM_ApproveAllowanceGroup.*,p1.ResignStatus as p1ResignStatus,p2.ResignStatus as p2ResignStatus,p3.ResignStatus as p3ResignStatus,p4.ResignStatus as p4ResignStatus,p5.ResignStatus as p5ResignStatus,p6.ResignStatus as p6ResignStatus,p1.chkDeletePerson as p1chkDeletePerson,p2.chkDeletePerson as p2chkDeletePerson,p3.chkDeletePerson as p3chkDeletePerson,p4.chkDeletePerson as p4chkDeletePerson,p5.chkDeletePerson as p5chkDeletePerson,p6.chkDeletePerson as p6chkDeletePerson,p1.fnamet as p1fnamet,p2.fnamet as p2fnamet,p3.fnamet as p3fnamet,p4.fnamet as p4fnamet,p5.fnamet as p5fnamet,p6.fnamet as p6fnamet,p1.personcode as p1personcode,p2.personcode as p2personcode,p3.personcode as p3personcode,p4.personcode as p4personcode,p5.personcode as p5personcode,p6.personcode  as p6personcode from TAM_ApproveAllowanceGroup left join PNT_Person as p1 on TAM_ApproveAllowanceGroup.personid1 = p1.PersonID left join PNT_Person as p2 on TAM_ApproveAllowanceGroup.personid2 = p2.PersonID left join PNT_Person as p3 on TAM_ApproveAllowanceGroup.personid3 = p3.PersonID left join PNT_Person as p4 on TAM_ApproveAllowanceGroup.personid4 = p4.PersonID left join PNT_Person as p5 on TAM_ApproveAllowanceGroup.personid5 = p5.PersonID left join PNT_Person as p6 on TAM_ApproveAllowanceGroup.personid6 = p6.PersonID where TAM_ApproveAllowanceGroup.CompanyID=" & m_CompanyID
        ElseIf m_OtLeave = "trainning" Then
            strSQL = "select TAM_ApproveTrainningGroup.*,p1.ResignStatus as p1ResignStatus,p2.ResignStatus as p2ResignStatus,p3.ResignStatus as p3ResignStatus,p4.ResignStatus as p4ResignStatus,p5.ResignStatus as p5ResignStatus,p6.ResignStatus as p6ResignStatus,p1.chkDeletePerson as p1chkDeletePerson,p2.chkDeletePerson as p2chkDeletePerson,p3.chkDeletePerson as p3chkDeletePerson,p4.chkDeletePerson as p4chkDeletePerson,p5.chkDeletePerson as p5chkDeletePerson,p6.chkDeletePerson as p6chkDeletePerson,p1.fnamet as p1fnamet,p2.fnamet as p2fnamet,p3.fnamet as p3fnamet,p4.fnamet as p4fnamet,p5.fnamet as p5fnamet,p6.fnamet as p6fnamet,p1.personcode as p1personcode,p2.personcode as p2personcode,p3.personcode as p3personcode,p4.personcode as p4personcode,p5.personcode as p5personcode,p6.personcode  as p6personcode from TAM_ApproveTrainningGroup left join PNT_Person as p1 on TAM_ApproveTrainningGroup.personid1 = p1.PersonID left join PNT_Person as p2 on TAM_ApproveTrainningGroup.personid2 = p2.PersonID left join PNT_Person as p3 on TAM_ApproveTrainningGroup.personid3 = p3.PersonID left join PNT_Person as p4 on TAM_ApproveTrainningGroup.personid4 = p4.PersonID left join PNT_Person as p5 on TAM_ApproveTrainningGroup.personid5 = p5.PersonID left join PNT_Person as p6 on TAM_ApproveTrainningGroup.personid6 = p6.PersonID where TAM_ApproveTrainningGroup.CompanyID=" & m_CompanyID
        Else
            strSQL = "select TAM_ApproveTimeInoutGroup.*,p1.ResignStatus as p1ResignStatus,p2.ResignStatus as p2ResignStatus,p3.ResignStatus as p3ResignStatus,p4.ResignStatus as p4ResignStatus,p5.ResignStatus as p5ResignStatus,p6.ResignStatus as p6ResignStatus,p1.chkDeletePerson as p1chkDeletePerson,p2.chkDeletePerson as p2chkDeletePerson,p3.chkDeletePerson as p3chkDeletePerson,p4.chkDeletePerson as p4chkDeletePerson,p5.chkDeletePerson as p5chkDeletePerson,p6.chkDeletePerson as p6chkDeletePerson,p1.fnamet as p1fnamet,p2.fnamet as p2fnamet,p3.fnamet as p3fnamet,p4.fnamet as p4fnamet,p5.fnamet as p5fnamet,p6.fnamet as p6fnamet,p1.personcode as p1personcode,p2.personcode as p2personcode,p3.personcode as p3personcode,p4.personcode as p4personcode,p5.personcode as p5personcode,p6.personcode  as p6personcode from TAM_ApproveTimeInoutGroup left join PNT_Person as p1 on TAM_ApproveTimeInoutGroup.personid1 = p1.PersonID left join PNT_Person as p2 on TAM_ApproveTimeInoutGroup.personid2 = p2.PersonID left join PNT_Person as p3 on TAM_ApproveTimeInoutGroup.personid3 = p3.PersonID left join PNT_Person as p4 on TAM_ApproveTimeInoutGroup.personid4 = p4.PersonID left join PNT_Person as p5 on TAM_ApproveTimeInoutGroup.personid5 = p5.PersonID left join PNT_Person as p6 on TAM_ApproveTimeInoutGroup.personid6 = p6.PersonID where TAM_ApproveTimeInoutGroup.CompanyID=" & m_CompanyID
        End If
        ' The appended filter follows the base query's CompanyID condition with "and". A slot
        ' flags its group when it holds a PersonID that matches no PNT_Person row, or when that
        ' person's ResignStatus or chkDeletePerson is 0. For example, personid2 = 15 with no
        ' person 15 gives p2.PersonID null and the group is returned. An empty slot yields nulls,
        ' every comparison on it is unknown, and so an empty slot never flags a group by itself.
        strSQL &= " and ((PersonID1 is not null and p1.PersonID is null) or p1.ResignStatus = 0 or p1.chkDeletePerson = 0" & _
                  " or (PersonID2 is not null and p2.PersonID is null) or p2.ResignStatus = 0 or p2.chkDeletePerson = 0" & _
                  " or (PersonID3 is not null and p3.PersonID is null) or p3.ResignStatus = 0 or p3.chkDeletePerson = 0" & _
                  " or (PersonID4 is not null and p4.PersonID is null) or p4.ResignStatus = 0 or p4.chkDeletePerson = 0" & _
                  " or (PersonID5 is not null and p5.PersonID is null) or p5.ResignStatus = 0 or p5.chkDeletePerson = 0" & _
                  " or (PersonID6 is not null and p6.PersonID is null) or p6.ResignStatus = 0 or p6.chkDeletePerson = 0" & _
                  " ) order by groupcode"

        ' The flagged groups go into the "lostapproveperson" table of ds_Table.
        da_Table.GetDataset(ds_Table, strSQL, "lostapproveperson")
        ' With zero flagged groups the method ends here and no window is created.
        If ds_Table.Tables("lostapproveperson").Rows.Count > 0 Then
            ' A new frmShowLostApprovePerson is created on each call; its FlowLayoutPanel1 stacks
            ' the buttons built below.
            Dim f As New frmShowLostApprovePerson
            Dim rowGroup As DataRow
            Dim btnItemcode As Button
            Dim personCode As String
            ' These twelve flags mirror the six ResignStatus and six chkDeletePerson columns;
            ' False corresponds to the database value 0 that the SQL filter tests for.
            Dim iP1ResignStatus As Boolean
            Dim iP2ResignStatus As Boolean
            Dim iP3ResignStatus As Boolean
            Dim iP4ResignStatus As Boolean
            Dim iP5ResignStatus As Boolean
            Dim iP6ResignStatus As Boolean
            Dim iP1chkDeletePerson As Boolean
            Dim iP2chkDeletePerson As Boolean
            Dim iP3chkDeletePerson As Boolean
            Dim iP4chkDeletePerson As Boolean
            Dim iP5chkDeletePerson As Boolean
            Dim iP6chkDeletePerson As Boolean
            ' One button per flagged group, added in groupcode order as the query sorted them.
            For Each rowGroup In ds_Table.Tables("lostapproveperson").Rows
                btnItemcode = New Button
                btnItemcode.Width = 400
                ' The groupid stored in Tag is the value Button_Click later searches for in
                ' gexTree.
                btnItemcode.Tag = rowGroup("groupid")

                ' Each column is converted from Object to Boolean separately. A DBNull, which
                ' comes from an empty slot or a missing person row, makes the conversion throw,
                ' and the empty Catch lets the other eleven reads still run.
                Try
                    iP1ResignStatus = rowGroup("p1ResignStatus")
                Catch ex As Exception
                End Try
                Try
                    iP2ResignStatus = rowGroup("p2ResignStatus")
                Catch ex As Exception
                End Try
                Try
                    iP3ResignStatus = rowGroup("p3ResignStatus")
                Catch ex As Exception
                End Try
                Try
                    iP4ResignStatus = rowGroup("p4ResignStatus")
                Catch ex As Exception
                End Try
                Try
                    iP5ResignStatus = rowGroup("p5ResignStatus")
                Catch ex As Exception
                End Try
                Try
                    iP6ResignStatus = rowGroup("p6ResignStatus")
                Catch ex As Exception
                End Try
                Try
                    iP1chkDeletePerson = rowGroup("p1chkDeletePerson")
                Catch ex As Exception
                End Try
                Try
                    iP2chkDeletePerson = rowGroup("p2chkDeletePerson")
                Catch ex As Exception
                End Try
                Try
                    iP3chkDeletePerson = rowGroup("p3chkDeletePerson")
                Catch ex As Exception
                End Try
                Try
                    iP4chkDeletePerson = rowGroup("p4chkDeletePerson")
                Catch ex As Exception
                End Try
                Try
                    iP5chkDeletePerson = rowGroup("p5chkDeletePerson")
                Catch ex As Exception
                End Try
                Try
                    iP6chkDeletePerson = rowGroup("p6chkDeletePerson")
                Catch ex As Exception
                End Try
                ' The reset keeps the employee part of one row's button text from carrying over to
                ' the next row.
                personCode = ""
                ' Only the lowest-numbered matching slot is named, so a group with several flagged
                ' approvers shows just the first one. DBNull & "" yields "", so a slot with a
                ' PersonID but no joined person row also takes its branch; unassigned slots are skipped.
                If Not IsDBNull(rowGroup("personid1")) AndAlso (iP1ResignStatus = False OrElse iP1chkDeletePerson = False OrElse rowGroup("p1personcode") & "" = "") Then
                    ' Code and first name are joined by one space. If the person row is missing,
                    ' both columns are DBNull, so personCode becomes just " ", which the Trim test
                    ' below treats as empty.
                    personCode = rowGroup("p1personcode") & " " & rowGroup("p1fnamet")
                ElseIf Not IsDBNull(rowGroup("personid2")) AndAlso (iP2ResignStatus = False OrElse iP2chkDeletePerson = False OrElse rowGroup("p2personcode") & "" = "") Then
                    personCode = rowGroup("p2personcode") & " " & rowGroup("p2fnamet")
                ElseIf Not IsDBNull(rowGroup("personid3")) AndAlso (iP3ResignStatus = False OrElse iP3chkDeletePerson = False OrElse rowGroup("p3personcode") & "" = "") Then
                    personCode = rowGroup("p3personcode") & " " & rowGroup("p3fnamet")
                ElseIf Not IsDBNull(rowGroup("personid4")) AndAlso (iP4ResignStatus = False OrElse iP4chkDeletePerson = False OrElse rowGroup("p4personcode") & "" = "") Then
                    personCode = rowGroup("p4personcode") & " " & rowGroup("p4fnamet")
                ElseIf Not IsDBNull(rowGroup("personid5")) AndAlso (iP5ResignStatus = False OrElse iP5chkDeletePerson = False OrElse rowGroup("p5personcode") & "" = "") Then
                    personCode = rowGroup("p5personcode") & " " & rowGroup("p5fnamet")
                ElseIf Not IsDBNull(rowGroup("personid6")) AndAlso (iP6ResignStatus = False OrElse iP6chkDeletePerson = False OrElse rowGroup("p6personcode") & "" = "") Then
                    personCode = rowGroup("p6personcode") & " " & rowGroup("p6fnamet")
                End If
                ' Only the label language changes here: "E" or "e" gives the English prefix and
                ' any other value gives the Thai one, both followed by the groupcode.
                If Sys.Lang = "E" Then
                    btnItemcode.Text = "Go to item : " & rowGroup("groupcode")
                Else
                    btnItemcode.Text = "ไปยังรายการ : " & rowGroup("groupcode")
                End If
                ' The employee part is added only when a slot was picked and its person row
                ' exists. For example, a missing person leaves personCode as " " and the text
                ' shows the groupcode alone.
                If personCode.Trim <> "" Then
                    If Sys.Lang = "E" Then
                        btnItemcode.Text &= " employee code : " & personCode
                    Else
                        btnItemcode.Text &= " รหัสพนักงาน : " & personCode
                    End If
                End If
                ' Every button shares the one handler, which tells the groups apart by each
                ' button's Tag.
                AddHandler btnItemcode.Click, AddressOf Button_Click
                f.FlowLayoutPanel1.Controls.Add(btnItemcode)
            Next
            ' TopMost keeps the list above this form, and Show opens it without blocking, so the
            ' user can click buttons while gexTree in this form moves to each group.
            f.TopMost = True
            f.Show()
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks from the buttons built in LostApprovePerson, using the clicked button's Tag
    ''' as the group to look for.
    ''' </summary>
    Friend Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Searches gexTree's GroupID column for a row equal to the clicked button's Tag, which
        ' holds that group's groupid; the sender must be a Button, or the CType cast throws.
        Me.gexTree.Find(Me.gexTree.RootTable.Columns("GroupID"), ConditionOperator.Equal, CType(sender, Button).Tag, -1, 1)
    End Sub

End Class
