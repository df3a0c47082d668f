Imports System.Data.SqlClient
Imports System.Math
Imports System.IO.File

Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form


    '/////////////////////////  Select Check  การอนุมัติ  ทำงานล่วงเวลาปกติ ////////////////////////
    Function TAP_OTNormalByIdOTNormal(ByVal xID As String, ByVal I As Integer) As String
        Dim strsqlUserApp As String
        Dim LStrApp As String
        Dim TxtApp As String
        Dim ApproveGrop As Integer
        Dim IdText As String = IdLiteral(xID)
        If IdText Is Nothing Then
            Return Nothing
        End If
        ' When TypeProcess is 69, the approvers come from the record and its job rather than from
        ' an approval group. Slot 1 is the record's managerid, and slots 2 and 3 are the job's
        ' approvepersonid1 and approvepersonid2. Slots 4 to 6 are selected as empty strings so
        ' that the later code can read the same six column names in both branches.
        If LoginTime.TypeProcess = 69 Then
            ' Thai names are joined with + and no isnull, so under SQL Server's default null
            ' handling a missing first or last name makes the whole Thai name NULL. English names
            ' wrap each part in isnull, so they are never NULL, and a slot with no person gives
            ' just the two spaces.
            strsqlUserApp = "SELECT TAP_OTNormal.* " & _
                                ",p1.FnameT + '  ' + p1.LnameT as P1NameT " & _
                                ", isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE " & _
                                ",p2.FnameT + '  ' + p2.LnameT as P2NameT " & _
                                ", isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE " & _
                                ",p3.FnameT + '  ' + p3.LnameT as p3NameT " & _
                                ", isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE " & _
                                ",'' as p4NameT , '' as p4NameE " & _
                                ",'' as p5NameT , '' as p5NameE " & _
                                ",'' as p6NameT , '' as p6NameE " & _
                                " FROM TAP_OTNormal " & _
                                "Left join TAM_JobOT on TaP_OTNormal.id_jobot = TAM_JobOT.id_jobot " & _
                                " Left join PNT_Person as p1 on tap_otnormal.managerid = p1.PersonID " & _
                                " Left join PNT_Person as p2 on TAM_JobOT.approvepersonid1 = p2.PersonID " & _
                                " Left join PNT_Person as p3 on TAM_JobOT.approvepersonid2 = p3.PersonID " & _
                                " Where ID_OTNormal = " & IdText
            ' The Try swallows the error raised when "UserApp" does not yet exist in ds_Table.
            ' Clearing first keeps rows from an earlier lookup out of the table whose Rows(0) is
            ' read below.
            Try
                ds_Table.Tables("UserApp").Clear()
            Catch ex As Exception
            End Try
            da_Table.GetDataset(ds_Table, strsqlUserApp, "UserApp", False)
        Else

            ' Otherwise the approvers are the six person slots of the approval group that covers
            ' the record's person, so all six name pairs come from real joins.
            strsqlUserApp = "SELECT TAP_OTNormal.* " & _
                                ",p1.FnameT + '  ' + p1.LnameT as P1NameT " & _
                                ", isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE " & _
                                ",p2.FnameT + '  ' + p2.LnameT as P2NameT " & _
                                ", isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE " & _
                                ",p3.FnameT + '  ' + p3.LnameT as p3NameT " & _
                                ", isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE " & _
                                ",p4.FnameT + '  ' + p4.LnameT as p4NameT " & _
                                ", isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE " & _
                                ",p5.FnameT + '  ' + p5.LnameT as p5NameT " & _
                                ", isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE " & _
                                ",p6.FnameT + '  ' + p6.LnameT as p6NameT " & _
                                ", isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "
            ' For the P133 process type, an extra manager name pair (MNameT, MNameE) is selected
            ' from the record's managerid. The display and Case 6 below use it in place of group
            ' slot 6.
            If LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
                strsqlUserApp = strsqlUserApp & ",m.FnameT + '  ' + m.LnameT as MNameT " & _
                                ", isnull(m.FnameE,'') + '  ' + isnull(m.LnameE,'') as MNameE "
            End If
            LStrApp = " FROM TAP_OTNormal " & _
                      "left outer join pnt_person on tap_OTNormal.personid = pnt_person.personid "

            ApproveGrop = LoginTime.ApproveGrop
            ' ApproveGrop chooses the key that links the person to TAM_ApproveCmb. A value of 7
            ' matches the person's own personid to cmbid. Any other value N matches through the
            ' person's cmbNid column and table pnm_cmbN, filled in by String.Format; for example,
            ' 3 yields joins on pnt_person.cmb3id and pnm_cmb3.cmb3id.
            If ApproveGrop = 7 Then
                LStrApp = LStrApp & " left outer join TAM_ApproveCmb on pnt_person.personid = TAM_ApproveCmb.cmbid "
            Else
                LStrApp = LStrApp & " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id " & _
                                    " left outer join TAM_ApproveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveCmb.cmbid "
                LStrApp = String.Format(LStrApp, ApproveGrop)
            End If
            If LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
                LStrApp = LStrApp & " Left join PNT_Person as m on tap_otnormal.managerid = m.PersonID "
            End If
            ' TxtApp holds the FROM and WHERE part here and is reused later for the message text.
            ' The WHERE test on TAM_ApproveGroup.companyid drops a record whose person has no
            ' group in the same company, because a NULL group company never equals the person's
            ' company. Such IDs give zero rows, and the function then returns Nothing.
            TxtApp = LStrApp & " left outer join TAM_ApproveGroup on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid " & _
                                " Left join PNT_Person as p1 on TAM_ApproveGroup.personid1 = p1.PersonID " & _
                                " Left join PNT_Person as p2 on TAM_ApproveGroup.personid2 = p2.PersonID " & _
                                " Left join PNT_Person as p3 on TAM_ApproveGroup.personid3 = p3.PersonID " & _
                                " Left join PNT_Person as p4 on TAM_ApproveGroup.personid4 = p4.PersonID " & _
                                " Left join PNT_Person as p5 on TAM_ApproveGroup.personid5 = p5.PersonID " & _
                                " Left join PNT_Person as p6 on TAM_ApproveGroup.personid6 = p6.PersonID " & _
                                " where TAM_ApproveGroup.companyid = PNT_Person.CompanyID " & _
                                "and ID_OTNormal = " & IdText
            Try
                ds_Table.Tables("UserApp").Clear()
            Catch ex As Exception
            End Try
            da_Table.GetDataset(ds_Table, strsqlUserApp & TxtApp, "UserApp", False)
        End If
        ' Only the first row is used, so if the joins yield several rows for one record, the
        ' others are ignored.
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            With ds_Table.Tables("UserApp").Rows(0)
                If I = 0 Then
                    ' Lang "T" picks the Thai columns, and any other value picks the English ones.
                    ' Chr(13) ends each line in the message box. Names such as P3NameT differ in
                    ' case from the p3NameT aliases but still resolve, because DataTable column
                    ' lookup falls back to a case-insensitive match. A DBNull cell concatenates as
                    ' an empty string, so a slot with no person shows only its label.
                    If Lang = "T" Then
                        TxtApp = คนอนุมัติที่1 & .Item("P1NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่2 & .Item("P2NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่3 & .Item("P3NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่4 & .Item("P4NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่5 & .Item("P5NameT") & Chr(13)
                    Else
                        TxtApp = คนอนุมัติที่1 & .Item("P1NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่2 & .Item("P2NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่3 & .Item("P3NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่4 & .Item("P4NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่5 & .Item("P5NameE") & Chr(13)
                    End If
                    ' For the P133 process type, the sixth line shows the manager pair selected
                    ' above instead of group slot 6.
                    If LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
                        TxtApp = TxtApp & คนอนุมัติที่6 & .Item(If(Lang = "T", "MNameT", "MNameE")) & ""
                    Else
                        TxtApp = TxtApp & คนอนุมัติที่6 & .Item(If(Lang = "T", "P6NameT", "P6NameE"))
                    End If

                    MessageBox.Show(TxtApp, _
                            "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If Lang = "T" Then
                        Select Case I
                            Case 1
                                TAP_OTNormalByIdOTNormal = .Item("P1NameT") & ""
                            Case 2
                                TAP_OTNormalByIdOTNormal = .Item("P2NameT") & ""
                            Case 3
                                TAP_OTNormalByIdOTNormal = .Item("P3NameT") & ""
                            Case 4
                                TAP_OTNormalByIdOTNormal = .Item("P4NameT") & ""
                            Case 5
                                TAP_OTNormalByIdOTNormal = .Item("P5NameT") & ""
                            Case 6
                                If LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
                                    TAP_OTNormalByIdOTNormal = .Item("MNameT") & ""
                                Else
                                    TAP_OTNormalByIdOTNormal = .Item("P6NameT") & ""
                                End If

                        End Select
                    Else
                        Select Case I
                            Case 1
                                TAP_OTNormalByIdOTNormal = .Item("P1NameE") & ""
                            Case 2
                                TAP_OTNormalByIdOTNormal = .Item("P2NameE") & ""
                            Case 3
                                TAP_OTNormalByIdOTNormal = .Item("P3NameE") & ""
                            Case 4
                                TAP_OTNormalByIdOTNormal = .Item("P4NameE") & ""
                            Case 5
                                TAP_OTNormalByIdOTNormal = .Item("P5NameE") & ""
                            Case 6
                                If LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
                                    TAP_OTNormalByIdOTNormal = .Item("MNameE") & ""
                                Else
                                    TAP_OTNormalByIdOTNormal = .Item("p6NameE") & ""
                                End If
                        End Select
                    End If
                End If
            End With
        End If
    End Function


    Function TAP_TimeInOut_ApproveById(ByVal xID As String, ByVal I As Integer) As String
        Dim strsqlUserApp As String
        Dim LStrApp As String
        Dim TxtApp As String
        Dim ApproveGrop As Object
        Dim IdText As String = IdLiteral(xID)
        If IdText Is Nothing Then
            Return Nothing
        End If

        ' The vbCrLf breaks only spread the SQL over several lines. Thai names here also become
        ' NULL when either part is missing, while English names stay non-NULL through isnull.
        strsqlUserApp = "Select TAP_TimeInOut_Approve.*, " & vbCrLf & _
                           "p1.FnameT + '  ' + p1.LnameT as P1NameT " & _
                           ", isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE " & vbCrLf & _
                           ",p2.FnameT + '  ' + p2.LnameT as P2NameT " & _
                           ", isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE " & vbCrLf & _
                           ",p3.FnameT + '  ' + p3.LnameT as p3NameT " & _
                           ", isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE " & vbCrLf & _
                           ",p4.FnameT + '  ' + p4.LnameT as p4NameT " & _
                           ", isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE " & vbCrLf & _
                           ",p5.FnameT + '  ' + p5.LnameT as p5NameT " & _
                           ", isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE " & vbCrLf & _
                           ",p6.FnameT + '  ' + p6.LnameT as p6NameT " & _
                           ", isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE " & vbCrLf & _
                           " FROM TAP_TimeInOut_Approve" & _
                           " left join PnT_Person on TAP_TimeInOut_Approve.ID_Card = PNT_Person.personcardid " & vbCrLf

        ' Uses the same join choice as the overtime lookup, but against TAM_ApproveTimeInOutCmb: 7
        ' links by personid, and any other value N links through the cmbNid column and the
        ' PNM_CmbN table. ApproveGrop is declared As Object here, so the = 7 test and
        ' String.Format work on the boxed value.
        ApproveGrop = LoginTime.ApproveGrop
        If ApproveGrop = 7 Then
            LStrApp = " left join TAM_ApproveTimeInOutCmb on PNT_Person.personid = TAM_ApproveTimeInOutCmb.cmbid " & vbCrLf
        Else
            LStrApp = " left join PNM_Cmb{0} ON PNT_Person.Cmb{0}ID = PNM_Cmb{0}.Cmb{0}ID left join TAM_ApproveTimeInOutCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveTimeInOutCmb.cmbid "
            LStrApp = String.Format(LStrApp, ApproveGrop)
        End If

        ' Besides the group company check, the WHERE clause keeps only persons whose Resignstatus
        ' and chkDeletePerson are both 1. A record whose card matches no such person gives zero
        ' rows and so returns Nothing.
        TxtApp = LStrApp & " left outer join TAM_ApproveTimeInOutGroup on TAM_ApproveTimeInOutCmb.groupid = TAM_ApproveTimeInOutGroup.groupid   " & vbCrLf & _
                           " Left join PNT_Person as p1 on TAM_ApproveTimeInOutGroup.personid1 = p1.PersonID  " & vbCrLf & _
                           " Left join PNT_Person as p2 on TAM_ApproveTimeInOutGroup.personid2 = p2.PersonID  " & vbCrLf & _
                           " Left join PNT_Person as p3 on TAM_ApproveTimeInOutGroup.personid3 = p3.PersonID  " & vbCrLf & _
                           " Left join PNT_Person as p4 on TAM_ApproveTimeInOutGroup.personid4 = p4.PersonID " & vbCrLf & _
                           " Left join PNT_Person as p5 on TAM_ApproveTimeInOutGroup.personid5 = p5.PersonID " & vbCrLf & _
                           " Left join PNT_Person as p6 on TAM_ApproveTimeInOutGroup.personid6 = p6.PersonID " & vbCrLf & _
                           " where  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and TAM_ApproveTimeInOutGroup.companyid = PNT_Person.CompanyID " & _
                           "and ID_TimeInOut=" & IdText

        ' Cleared before refilling for the same reason as in the overtime lookup, since both
        ' methods refill the same "UserApp" table in ds_Table.
        Try
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, strsqlUserApp & TxtApp, "UserApp", False)

        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            With ds_Table.Tables("UserApp").Rows(0)
                If I = 0 Then
                    If Lang = "T" Then
                        TxtApp = คนอนุมัติที่1 & .Item("P1NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่2 & .Item("P2NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่3 & .Item("P3NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่4 & .Item("P4NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่5 & .Item("P5NameT") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่6 & .Item("P6NameT")
                    Else
                        TxtApp = คนอนุมัติที่1 & .Item("P1NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่2 & .Item("P2NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่3 & .Item("P3NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่4 & .Item("P4NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่5 & .Item("P5NameE") & Chr(13)
                        TxtApp = TxtApp & คนอนุมัติที่6 & .Item("P6NameE")
                    End If
                    MessageBox.Show(TxtApp, _
                            "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' The & "" on each case turns a DBNull name into an empty string before it is
                    ' assigned to the String result.
                    If Lang = "T" Then
                        Select Case I
                            Case 1
                                TAP_TimeInOut_ApproveById = .Item("P1NameT") & ""
                            Case 2
                                TAP_TimeInOut_ApproveById = .Item("P2NameT") & ""
                            Case 3
                                TAP_TimeInOut_ApproveById = .Item("P3NameT") & ""
                            Case 4
                                TAP_TimeInOut_ApproveById = .Item("P4NameT") & ""
                            Case 5
                                TAP_TimeInOut_ApproveById = .Item("P5NameT") & ""
                            Case 6
                                TAP_TimeInOut_ApproveById = .Item("P6NameT") & ""
                        End Select
                    Else
                        Select Case I
                            Case 1
                                TAP_TimeInOut_ApproveById = .Item("P1NameE") & ""
                            Case 2
                                TAP_TimeInOut_ApproveById = .Item("P2NameE") & ""
                            Case 3
                                TAP_TimeInOut_ApproveById = .Item("P3NameE") & ""
                            Case 4
                                TAP_TimeInOut_ApproveById = .Item("P4NameE") & ""
                            Case 5
                                TAP_TimeInOut_ApproveById = .Item("P5NameE") & ""
                            Case 6
                                TAP_TimeInOut_ApproveById = .Item("P6NameE") & ""
                        End Select
                    End If
                End If
            End With
        End If
    End Function

    ''' <summary>
    ''' Accepts leading or trailing white space and a leading sign, since NumberStyles.Integer
    ''' allows them, and rejects decimals, group separators and values beyond the Long range. For
    ''' example, "+007" returns "7", "-5" returns "-5", and "1,000" returns Nothing. Parsing and
    ''' printing with the invariant culture keeps the result to an optional minus and digits on any
    ''' regional settings, which is what the callers concatenate into SQL.
    ''' </summary>
    Private Shared Function IdLiteral(ByVal xID As String) As String
        Dim id As Long
        If xID Is Nothing OrElse Not Long.TryParse(xID, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, id) Then
            Return Nothing
        End If
        Return id.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
