' Looks up the six approvers assigned to a special-overtime record or a TAP_GarvoRiaIncom record,
' then either shows all of them in a message box or returns one approver's name. Both functions
' build the same query. It joins the record to its owner in pnt_person, then to TAM_ApproveCmb,
' then to TAM_ApproveGroup and six PNT_Person aliases. The TAM_ApproveCmb join goes straight from
' the person, or through a pnm_cmb table picked by LoginTime.ApproveGrop. Each call refills the
' shared ds_Table table "UserApp" and reads only its first row. Lang selects Thai or English name
' columns.
Imports TimeAtt.ModulClass
Imports System.Data.DataSet
Partial Public Class frmWelnovioOTLeave
    Inherits Form



    '--------------------------------------OT พิเศษ------------------------------------------------
    Function TAP_OTNormalByIdOTNormalSP(ByVal xID As String, ByVal I As Integer) As String

        Dim mySql, mySql2, mySql3 As String
        ' The Thai names join first and last name with no isnull, so a NULL part makes the whole
        ' Thai name NULL. The English parts are each wrapped in isnull, so an approver slot with
        ' no matching person gives two spaces.
        mySql = "SELECT TAP_OTSpecial.* ,p1.FnameT + '  ' + p1.LnameT as P1NameT , isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE "
        mySql = mySql & ",p2.FnameT + '  ' + p2.LnameT as P2NameT , isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE "
        mySql = mySql & ",p3.FnameT + '  ' + p3.LnameT as p3NameT , isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE "
        mySql = mySql & ",p4.FnameT + '  ' + p4.LnameT as p4NameT , isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE "
        mySql = mySql & ",p5.FnameT + '  ' + p5.LnameT as p5NameT , isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE "
        mySql = mySql & ",p6.FnameT + '  ' + p6.LnameT as p6NameT , isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "

        mySql2 = " FROM TAP_OTSpecial left outer join pnt_person " + _
                 " on TAP_OTSpecial.personid = pnt_person.personid "

        Dim m_GroupId As Integer
        m_GroupId = LoginTime.ApproveGrop
        ' For group 7, TAM_ApproveCmb.cmbid is matched directly against the person id, with no
        ' pnm_cmb table in between.
        If m_GroupId = 7 Then
            mySql2 = mySql2 + " left outer join TAM_ApproveCmb on pnt_person.personid = TAM_ApproveCmb.cmbid "
        Else
            ' {0} becomes the group number. For example, group 3 yields "pnm_cmb3 on
            ' pnt_person.cmb3id = pnm_cmb3.cmb3id", and TAM_ApproveCmb is then joined on
            ' PNM_Cmb3.cmb3id.
            mySql2 = mySql2 + " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id "
            mySql2 = mySql2 + " left outer join TAM_ApproveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveCmb.cmbid "
            ' Formatting happens before the remaining joins are appended, so only the two pnm_cmb
            ' joins are substituted.
            mySql2 = String.Format(mySql2, m_GroupId)
        End If
        ' The WHERE test on TAM_ApproveGroup.companyid drops any row whose approval group did not
        ' join, so a record with no group returns no rows. Single quotes in xID are doubled before
        ' quoting: A'1 becomes 'A''1'.
        mySql2 = mySql2 + " left outer join TAM_ApproveGroup on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid " + _
                    " Left join PNT_Person as p1 on TAM_ApproveGroup.personid1 = p1.PersonID " + _
                    " Left join PNT_Person as p2 on TAM_ApproveGroup.personid2 = p2.PersonID " + _
                    " Left join PNT_Person as p3 on TAM_ApproveGroup.personid3 = p3.PersonID " + _
                    " Left join PNT_Person as p4 on TAM_ApproveGroup.personid4 = p4.PersonID " + _
                    " Left join PNT_Person as p5 on TAM_ApproveGroup.personid5 = p5.PersonID " + _
                    " Left join PNT_Person as p6 on TAM_ApproveGroup.personid6 = p6.PersonID " + _
                    " where TAM_ApproveGroup.companyid = PNT_Person.CompanyID" + _
                    " and ID_OTSpecial = '" + Replace(xID, "'", "''") + "'"

        Try
            ' Clearing removes rows left by the previous lookup so they cannot be read as this
            ' record's approvers. The Try ignores the error when "UserApp" does not exist yet, as
            ' on the first call.
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception

        End Try

        ' Fills "UserApp" with the combined SELECT and FROM text.
        da_Table.GetDataset(ds_Table, mySql + mySql2, "UserApp", False)

        If ds_Table.Tables("UserApp").Rows.Count > 0 Then

            Dim xrow As DataRow

            ' Only the first row is used, even if the joins produce several.
            xrow = ds_Table.Tables("UserApp").Rows(0)
            If I = 0 Then
                If Lang = "T" Then

                    ' Builds six label-and-name lines separated by vbCr. The labels are the
                    ' คนอนุมัติที่1 to คนอนุมัติที่6 values.
                    mySql2 = คนอนุมัติที่1 & xrow.Item("P1NameT") & vbCr
                    mySql2 &= คนอนุมัติที่2 & xrow.Item("P2NameT") & vbCr
                    mySql2 &= คนอนุมัติที่3 & xrow.Item("P3NameT") & vbCr
                    mySql2 &= คนอนุมัติที่4 & xrow.Item("P4NameT") & vbCr
                    mySql2 &= คนอนุมัติที่5 & xrow.Item("P5NameT") & vbCr
                    mySql2 &= คนอนุมัติที่6 & xrow.Item("P6NameT")

                Else

                    mySql2 = คนอนุมัติที่1 & xrow.Item("P1NameE") & vbCr
                    mySql2 &= คนอนุมัติที่2 & xrow.Item("P2NameE") & vbCr
                    mySql2 &= คนอนุมัติที่3 & xrow.Item("P3NameE") & vbCr
                    mySql2 &= คนอนุมัติที่4 & xrow.Item("P4NameE") & vbCr
                    mySql2 &= คนอนุมัติที่5 & xrow.Item("P5NameE") & vbCr
                    mySql2 &= คนอนุมัติที่6 & xrow.Item("P6NameE")

                End If
                MessageBox.Show(mySql2, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else


                Select Case I
                    Case 1
                        If Lang = "T" Then
                            ' Appending "" turns a DBNull column into an empty string, so a NULL
                            ' Thai name returns "" instead of failing.
                            mySql3 = xrow.Item("P1NameT") & ""
                        Else
                            mySql3 = xrow.Item("P1NameE") & ""
                        End If
                    Case 2
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P2NameT") & ""
                        Else
                            mySql3 = xrow.Item("P2NameE") & ""
                        End If
                    Case 3
                        If Lang = "T" Then
                            ' DataTable column lookup falls back to a case-insensitive match, so
                            ' "P3NameT" finds the p3NameT alias.
                            mySql3 = xrow.Item("P3NameT") & ""
                        Else
                            mySql3 = xrow.Item("P3NameE") & ""
                        End If
                    Case 4
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P4NameT") & ""
                        Else
                            mySql3 = xrow.Item("P4NameE") & ""
                        End If
                    Case 5
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P5NameT") & ""
                        Else
                            mySql3 = xrow.Item("P5NameE") & ""
                        End If
                    Case 6
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P6NameT") & ""
                        Else
                            mySql3 = xrow.Item("P6NameE") & ""
                        End If
                End Select
            End If
        End If

        ' mySql3 is still Nothing unless one of cases 1 to 6 ran.
        Return mySql3
    End Function

    '----------------------------------- GarvoRiaIncom-------------------------------------------
    Function TAP_GarvoRiaIncom(ByVal xID As String, ByVal I As Integer) As String
        ' Same contract and return rules as the special-overtime lookup above, but it filters
        ' TAP_GarvoRiaIncom by ID_GarvoRia.
        Dim mySql, mySql2, mySql3 As String

        mySql = "SELECT TAP_GarvoRiaIncom.* ,p1.FnameT + '  ' + p1.LnameT as P1NameT , isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE "
        mySql = mySql & ",p2.FnameT + '  ' + p2.LnameT as P2NameT , isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE "
        mySql = mySql & ",p3.FnameT + '  ' + p3.LnameT as p3NameT , isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE "
        mySql = mySql & ",p4.FnameT + '  ' + p4.LnameT as p4NameT , isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE "
        mySql = mySql & ",p5.FnameT + '  ' + p5.LnameT as p5NameT , isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE "
        mySql = mySql & ",p6.FnameT + '  ' + p6.LnameT as p6NameT , isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "

        mySql2 = " FROM TAP_GarvoRiaIncom left outer join pnt_person " + _
                 " on TAP_GarvoRiaIncom.personid = pnt_person.personid "

        Dim m_GroupId As Integer
        m_GroupId = LoginTime.ApproveGrop
        ' Group 7 skips the pnm_cmb join. Any other group number is substituted into the table and
        ' column names below.
        If m_GroupId = 7 Then
            mySql2 = mySql2 + " left outer join TAM_ApproveCmb on pnt_person.personid = TAM_ApproveCmb.cmbid "
        Else
            mySql2 = mySql2 + " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id "
            mySql2 = mySql2 + " left outer join TAM_ApproveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveCmb.cmbid "
            mySql2 = String.Format(mySql2, m_GroupId)
        End If
        mySql2 = mySql2 + " left outer join TAM_ApproveGroup on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid " + _
                    " Left join PNT_Person as p1 on TAM_ApproveGroup.personid1 = p1.PersonID " + _
                    " Left join PNT_Person as p2 on TAM_ApproveGroup.personid2 = p2.PersonID " + _
                    " Left join PNT_Person as p3 on TAM_ApproveGroup.personid3 = p3.PersonID " + _
                    " Left join PNT_Person as p4 on TAM_ApproveGroup.personid4 = p4.PersonID " + _
                    " Left join PNT_Person as p5 on TAM_ApproveGroup.personid5 = p5.PersonID " + _
                    " Left join PNT_Person as p6 on TAM_ApproveGroup.personid6 = p6.PersonID " + _
                    " where TAM_ApproveGroup.companyid = PNT_Person.CompanyID" + _
                    " and ID_GarvoRia = '" + Replace(xID, "'", "''") + "'"

        ' Clears the previous lookup's rows. The error is ignored when "UserApp" has not been
        ' created yet.
        Try
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception

        End Try

        da_Table.GetDataset(ds_Table, mySql + mySql2, "UserApp", False)

        ' With no row, whether from a wrong ID or no approval group in the same company, nothing
        ' is shown and Nothing is returned.
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then

            Dim xrow As DataRow

            xrow = ds_Table.Tables("UserApp").Rows(0)
            ' I = 0 builds the display text, reusing mySql2 after the query has run, and returns
            ' Nothing.
            If I = 0 Then


                If Lang = "T" Then

                    mySql2 = คนอนุมัติที่1 & xrow.Item("P1NameT") & vbCr
                    mySql2 &= คนอนุมัติที่2 & xrow.Item("P2NameT") & vbCr
                    mySql2 &= คนอนุมัติที่3 & xrow.Item("P3NameT") & vbCr
                    mySql2 &= คนอนุมัติที่4 & xrow.Item("P4NameT") & vbCr
                    mySql2 &= คนอนุมัติที่5 & xrow.Item("P5NameT") & vbCr

                Else

                    mySql2 = คนอนุมัติที่1 & xrow.Item("P1NameE") & vbCr
                    mySql2 &= คนอนุมัติที่2 & xrow.Item("P2NameE") & vbCr
                    mySql2 &= คนอนุมัติที่3 & xrow.Item("P3NameE") & vbCr
                    mySql2 &= คนอนุมัติที่4 & xrow.Item("P4NameE") & vbCr
                    mySql2 &= คนอนุมัติที่5 & xrow.Item("P5NameE") & vbCr

                End If
                ' The sixth approver is added after the language branch, in the same language.
                mySql2 &= คนอนุมัติที่6 & xrow.Item(If(Lang = "T", "P6NameT", "P6NameE"))

                ' The caption is fixed in both languages, whatever Lang is.
                MessageBox.Show(mySql2, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else


                ' Each case picks one approver slot by I, so for example I = 4 with Lang "E"
                ' returns P4NameE.
                Select Case I
                    Case 1
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P1NameT") & ""
                        Else
                            mySql3 = xrow.Item("P1NameE") & ""
                        End If
                    Case 2
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P2NameT") & ""
                        Else
                            mySql3 = xrow.Item("P2NameE") & ""
                        End If
                    Case 3
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P3NameT") & ""
                        Else
                            mySql3 = xrow.Item("P3NameE") & ""
                        End If
                    Case 4
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P4NameT") & ""
                        Else
                            mySql3 = xrow.Item("P4NameE") & ""
                        End If
                    Case 5
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P5NameT") & ""
                        Else
                            mySql3 = xrow.Item("P5NameE") & ""
                        End If
                    Case 6
                        If Lang = "T" Then
                            mySql3 = xrow.Item("P6NameT") & ""
                        Else
                            mySql3 = xrow.Item("P6NameE") & ""
                        End If
                End Select
            End If
        End If


        Return mySql3
    End Function

End Class
