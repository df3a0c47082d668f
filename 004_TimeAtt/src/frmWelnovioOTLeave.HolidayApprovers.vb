' Looks up the six approvers of a request and either shows all their names in a message box or
' returns one approver's Thai name. Each of the three functions builds the same shape of SQL. It
' joins the request table to the requesting person, then to an approval-combination table, then to
' an approval group whose six person columns are joined back to PNT_Person as p1 to p6. The person
' reaches the combination table through the person id when the login's approval group is 7, and
' otherwise through a pnm_cmb table chosen by that group number. The functions differ only in the
' request table, its key column, the person column used in the join and which combination and
' group tables are read. All three load into the UserApp table of the shared ds_Table through
' da_Table, read its first row and choose Thai or English names from Lang.
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form




    Function TAP_ObmevikHoliday_ApproveByID(ByVal xID As String, ByVal I As Integer) As String
        Dim ApproveGroup As Integer
        Dim sSQLFrom As String
        ' Thai names are joined with plain +, so under SQL Server's default NULL concatenation a
        ' missing first or last name, or an empty approver slot from the left join, gives NULL.
        ' English names are wrapped in isnull, so an empty slot gives just the two-space
        ' separator.
        Dim sSql As String = "SELECT TAP_ObmevikHoliday_Approve.* ,p1.FnameT + '  ' + p1.LnameT as P1NameT , isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE ,p2.FnameT + '  ' + p2.LnameT as P2NameT , isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE ,p3.FnameT + '  ' + p3.LnameT as p3NameT , isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE ,p4.FnameT + '  ' + p4.LnameT as p4NameT , isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE ,p5.FnameT + '  ' + p5.LnameT as p5NameT , isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE ,p6.FnameT + '  ' + p6.LnameT as p6NameT , isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "
        sSQLFrom = " FROM TAP_ObmevikHoliday_Approve left outer join pnt_person on TAP_ObmevikHoliday_Approve.personid1 = pnt_person.personid "
        ' The login's approval group decides how a person reaches the combination table. A value
        ' of 7 matches the person id directly, and any other value names the pnm_cmb table and its
        ' id column.
        ApproveGroup = M_Declared.LoginTime.ApproveGrop
        If ApproveGroup = 7 Then
            sSQLFrom = sSQLFrom + " left outer join TAM_ApproveLeaveCmb on pnt_person.personid = TAM_ApproveLeaveCmb.cmbid "

        Else
            ' With ApproveGroup = 3, {0} becomes 3, giving pnm_cmb3 joined on pnt_person.cmb3id.
            sSQLFrom = sSQLFrom + " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id "
            sSQLFrom = sSQLFrom + " left outer join TAM_ApproveLeaveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveLeaveCmb.cmbid "
            ' Format runs before the request id is appended, so braces in xID never reach
            ' String.Format.
            sSQLFrom = String.Format(sSQLFrom, ApproveGroup)
        End If
        sSQLFrom = sSQLFrom + " left outer join TAM_ApproveLeaveGroup on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p1 on TAM_ApproveLeaveGroup.personid1 = p1.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p2 on TAM_ApproveLeaveGroup.personid2 = p2.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p3 on TAM_ApproveLeaveGroup.personid3 = p3.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p4 on TAM_ApproveLeaveGroup.personid4 = p4.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p5 on TAM_ApproveLeaveGroup.personid5 = p5.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p6 on TAM_ApproveLeaveGroup.personid6 = p6.PersonID "

        ' The companyid test sits in WHERE, so a person with no matching approval group (group
        ' columns NULL) yields no row at all and the function returns Nothing. Single quotes in
        ' xID are doubled to keep it inside the quoted literal.
        sSQLFrom = sSQLFrom + " where TAM_ApproveLeaveGroup.companyid = PNT_Person.CompanyID and ID_ObmevikHoliday = '" & Replace(xID & "", "'", "''") & "'"
        Try
            ' When UserApp does not exist yet, Tables returns Nothing and the resulting exception
            ' is swallowed. Otherwise the shared table is emptied before it is reloaded.
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception

        End Try
        da_Table.GetDataset(ds_Table, sSql & sSQLFrom, "UserApp", False)
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            ' Only the first row is read, even if the joins return several.
            With ds_Table.Tables("UserApp").Rows(0)
                If I = 0 Then


                    ' sSQLFrom is reused here as the message text because the SQL is no longer
                    ' needed.
                    If Lang = "T" Then
                        ' Each line pairs a label with a name and ends in vbCr except the last, so
                        ' the box shows six lines.
                        sSQLFrom = คนอนุมัติที่1 & .Item("P1NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่2 & .Item("P2NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่3 & .Item("P3NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่4 & .Item("P4NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่5 & .Item("P5NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่6 & .Item("P6NameT")
                    Else
                        sSQLFrom = คนอนุมัติที่1 & .Item("P1NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่2 & .Item("P2NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่3 & .Item("P3NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่4 & .Item("P4NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่5 & .Item("P5NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่6 & .Item("P6NameE")
                    End If

                    ' After the box closes, control falls through to Return Nothing, so the
                    ' display path never returns a name.
                    MessageBox.Show(sSQLFrom, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Select Case I

                        Case 1
                            ' Only Thai names are returned, whatever Lang is; appending "" makes
                            ' the result a String.
                            Return .Item("P1NameT") & ""
                        Case 2
                            Return .Item("P2NameT") & ""
                        Case 3
                            Return .Item("P3NameT") & ""
                        Case 4
                            Return .Item("P4NameT") & ""
                        Case 5
                            Return .Item("P5NameT") & ""
                        Case 6
                            Return .Item("P6NameT") & ""
                    End Select
                End If
            End With
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Same flow as TAP_ObmevikHoliday_ApproveByID, but the group comes from TAM_ApprovCmb and
    ''' TAM_ApproveGroup rather than the leave tables.
    ''' </summary>
    Function TAP_ObmevikHolidaymimevo_ApproveByID(ByVal xID As String, ByVal I As Integer) As String
        Dim ApproveGroup As Integer
        Dim sSQLFrom As String
        Dim sSql As String = "SELECT TAP_ObmevikHoliday_Approve.* ,p1.FnameT + '  ' + p1.LnameT as P1NameT , isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE ,p2.FnameT + '  ' + p2.LnameT as P2NameT , isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE ,p3.FnameT + '  ' + p3.LnameT as p3NameT , isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE ,p4.FnameT + '  ' + p4.LnameT as p4NameT , isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE ,p5.FnameT + '  ' + p5.LnameT as p5NameT , isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE ,p6.FnameT + '  ' + p6.LnameT as p6NameT , isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "
        sSQLFrom = " FROM TAP_ObmevikHoliday_Approve left outer join pnt_person on TAP_ObmevikHoliday_Approve.personid1 = pnt_person.personid "
        ApproveGroup = M_Declared.LoginTime.ApproveGrop
        If ApproveGroup = 7 Then
            ' Same group-7 rule as the first function, but the person id is matched against
            ' TAM_ApprovCmb.
            sSQLFrom = sSQLFrom + " left outer join TAM_ApprovCmb on pnt_person.personid = TAM_ApprovCmb.cmbid "

        Else
            sSQLFrom = sSQLFrom + " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id "
            sSQLFrom = sSQLFrom + " left outer join TAM_ApprovCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApprovCmb.cmbid "
            sSQLFrom = String.Format(sSQLFrom, ApproveGroup)
        End If
        ' The six approvers here come from TAM_ApproveGroup, so the names can differ from the
        ' leave-table lookup for the same request id.
        sSQLFrom = sSQLFrom + " left outer join TAM_ApproveGroup on TAM_ApprovCmb.groupid = TAM_ApproveGroup.groupid "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p1 on TAM_ApproveGroup.personid1 = p1.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p2 on TAM_ApproveGroup.personid2 = p2.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p3 on TAM_ApproveGroup.personid3 = p3.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p4 on TAM_ApproveGroup.personid4 = p4.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p5 on TAM_ApproveGroup.personid5 = p5.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p6 on TAM_ApproveGroup.personid6 = p6.PersonID "

        ' The company test on TAM_ApproveGroup drops the row when the person has no group in these
        ' tables, which ends in Return Nothing.
        sSQLFrom = sSQLFrom + " where TAM_ApproveGroup.companyid = PNT_Person.CompanyID and ID_ObmevikHoliday = '" & Replace(xID & "", "'", "''") & "'"
        Try
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception

        End Try
        da_Table.GetDataset(ds_Table, sSql & sSQLFrom, "UserApp", False)
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            With ds_Table.Tables("UserApp").Rows(0)
                If I = 0 Then


                    If Lang = "T" Then
                        sSQLFrom = คนอนุมัติที่1 & .Item("P1NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่2 & .Item("P2NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่3 & .Item("P3NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่4 & .Item("P4NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่5 & .Item("P5NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่6 & .Item("P6NameT")
                    Else
                        sSQLFrom = คนอนุมัติที่1 & .Item("P1NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่2 & .Item("P2NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่3 & .Item("P3NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่4 & .Item("P4NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่5 & .Item("P5NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่6 & .Item("P6NameE")
                    End If

                    ' As in the first function, showing the box leads to Return Nothing rather
                    ' than a name.
                    MessageBox.Show(sSQLFrom, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Select Case I

                        Case 1
                            Return .Item("P1NameT") & ""
                        Case 2
                            Return .Item("P2NameT") & ""
                        Case 3
                            Return .Item("P3NameT") & ""
                        Case 4
                            Return .Item("P4NameT") & ""
                        Case 5
                            Return .Item("P5NameT") & ""
                        Case 6
                            Return .Item("P6NameT") & ""
                    End Select
                End If
            End With
        End If
        Return Nothing
    End Function

    Function TAP_HolidayYear_Emp_ApproveByID(ByVal xID As String, ByVal I As Integer) As String
        Dim ApproveGroup As Integer
        Dim sSQLFrom As String
        Dim sSql As String = "SELECT TAP_HolidayYear_Emp_Approve.* ,p1.FnameT + '  ' + p1.LnameT as P1NameT , isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE ,p2.FnameT + '  ' + p2.LnameT as P2NameT , isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE ,p3.FnameT + '  ' + p3.LnameT as p3NameT , isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE ,p4.FnameT + '  ' + p4.LnameT as p4NameT , isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE ,p5.FnameT + '  ' + p5.LnameT as p5NameT , isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE ,p6.FnameT + '  ' + p6.LnameT as p6NameT , isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "
        ' Unlike the other two functions, the requester is joined through
        ' TAP_HolidayYear_Emp_Approve.personid rather than personid1.
        sSQLFrom = " FROM TAP_HolidayYear_Emp_Approve left outer join pnt_person on TAP_HolidayYear_Emp_Approve.personid = pnt_person.personid "
        ApproveGroup = M_Declared.LoginTime.ApproveGrop
        If ApproveGroup = 7 Then
            sSQLFrom = sSQLFrom + " left outer join TAM_ApproveLeaveCmb on pnt_person.personid = TAM_ApproveLeaveCmb.cmbid "

        Else
            sSQLFrom = sSQLFrom + " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id "
            sSQLFrom = sSQLFrom + " left outer join TAM_ApproveLeaveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveLeaveCmb.cmbid "
            ' For example, group 2 gives pnm_cmb2 joined on cmb2id. Only this part of the FROM
            ' text is formatted.
            sSQLFrom = String.Format(sSQLFrom, ApproveGroup)
        End If
        sSQLFrom = sSQLFrom + " left outer join TAM_ApproveLeaveGroup on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p1 on TAM_ApproveLeaveGroup.personid1 = p1.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p2 on TAM_ApproveLeaveGroup.personid2 = p2.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p3 on TAM_ApproveLeaveGroup.personid3 = p3.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p4 on TAM_ApproveLeaveGroup.personid4 = p4.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p5 on TAM_ApproveLeaveGroup.personid5 = p5.PersonID "
        sSQLFrom = sSQLFrom + " Left join PNT_Person as p6 on TAM_ApproveLeaveGroup.personid6 = p6.PersonID "

        ' Filters on ID_HolidayYear. As before, a request whose person has no leave group in the
        ' same company gives no row.
        sSQLFrom = sSQLFrom + " where TAM_ApproveLeaveGroup.companyid = PNT_Person.CompanyID and ID_HolidayYear = '" & Replace(xID & "", "'", "''") & "'"
        Try
            ' The UserApp table is shared with the other two functions, so a result left by any
            ' earlier call is cleared first.
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception

        End Try
        da_Table.GetDataset(ds_Table, sSql & sSQLFrom, "UserApp", False)
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            With ds_Table.Tables("UserApp").Rows(0)
                If I = 0 Then


                    If Lang = "T" Then
                        ' Names here come from the leave group's p1 to p6, in slot order.
                        sSQLFrom = คนอนุมัติที่1 & .Item("P1NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่2 & .Item("P2NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่3 & .Item("P3NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่4 & .Item("P4NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่5 & .Item("P5NameT") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่6 & .Item("P6NameT")
                    Else
                        sSQLFrom = คนอนุมัติที่1 & .Item("P1NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่2 & .Item("P2NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่3 & .Item("P3NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่4 & .Item("P4NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่5 & .Item("P5NameE") & vbCr
                        sSQLFrom = sSQLFrom & คนอนุมัติที่6 & .Item("P6NameE")
                    End If

                    MessageBox.Show(sSQLFrom, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Select Case I

                        Case 1
                            Return .Item("P1NameT") & ""
                        Case 2
                            Return .Item("P2NameT") & ""
                        Case 3
                            Return .Item("P3NameT") & ""
                        Case 4
                            Return .Item("P4NameT") & ""
                        Case 5
                            Return .Item("P5NameT") & ""
                        Case 6
                            Return .Item("P6NameT") & ""
                    End Select
                End If
            End With
        End If
        Return Nothing
    End Function

End Class
