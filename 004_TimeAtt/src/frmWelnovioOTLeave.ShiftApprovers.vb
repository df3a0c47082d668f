' Looks up the chain of up to six approvers linked to a shift record or a person, and either shows
' their names in a message box or returns one name. Each lookup function builds the same shape of
' SQL. The source row is joined to its person, then to an approval-combination table chosen by
' LoginTime.ApproveGrop, then to a group that holds six person IDs, and each ID is resolved back
' to Thai and English names. Results go into the shared ds_Table table "UserApp", which each
' lookup function clears and refills, so every call replaces the data of the one before. ID
' arguments pass through ToSqlIntegerLiteral before they are put into the SQL text.
Imports System.Data
Imports System.Data.SqlClient
Imports excel = Microsoft.Office.Interop.Excel


Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form


#Region "Check User Approve"
    '****************************    
    Public Function ObmevikShiftmimevo_ApproveByID(ByVal xID As String, ByVal I As Integer) As String

        'โหลด Checkapp
        Dim xsql As String, ADDB As String, WW As String
        ' The Thai names are joined with plain +, so under SQL Server's default null handling a
        ' missing first or last name makes the whole P?NameT NULL. The English columns wrap each
        ' part in isnull, so an unknown person yields just the two spaces.
        xsql = "SELECT TAP_ObmevikShift_Approve.* " & _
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


        ADDB = " FROM TAP_ObmevikShift_Approve left outer join pnt_person " & _
                       "on TAP_ObmevikShift_Approve.personid = pnt_person.personid "

        ' A value of 7 joins the person straight to the combination table by personid. Any other
        ' value picks the numbered cmb table: for example 3 gives pnm_cmb3 joined on
        ' pnt_person.cmb3id, and that table's cmb3id is then matched to TAM_ApproveCmb.cmbid.
        Dim xCmb As Integer = LoginTime.ApproveGrop
        If xCmb = 7 Then
            ADDB = ADDB & " left outer join TAM_ApproveCmb " & _
                        "on pnt_person.personid = TAM_ApproveCmb.cmbid "
        Else
            ADDB = ADDB & " left outer join pnm_cmb{0} " & _
                        "on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id " & _
                        " left outer join TAM_ApproveCmb " & _
                        "on PNM_Cmb{0}.cmb{0}id = TAM_ApproveCmb.cmbid "
            ' Every {0} is replaced with the number. This only happens in this branch because the
            ' branch for 7 has no placeholders.
            ADDB = String.Format(ADDB, xCmb)
        End If

        ' Comparing TAM_ApproveGroup.companyid in the WHERE clause drops any row whose group join
        ' found nothing, because a NULL comparison fails. So despite the outer joins, a shift
        ' record is returned only when a group of the same company was matched.
        ADDB = ADDB & " left outer join TAM_ApproveGroup " & _
                "on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid " & _
                " Left join PNT_Person as p1 on TAM_ApproveGroup.personid1 = p1.PersonID " & _
                " Left join PNT_Person as p2 on TAM_ApproveGroup.personid2 = p2.PersonID " & _
                " Left join PNT_Person as p3 on TAM_ApproveGroup.personid3 = p3.PersonID " & _
                " Left join PNT_Person as p4 on TAM_ApproveGroup.personid4 = p4.PersonID " & _
                " Left join PNT_Person as p5 on TAM_ApproveGroup.personid5 = p5.PersonID " & _
                " Left join PNT_Person as p6 on TAM_ApproveGroup.personid6 = p6.PersonID " & _
                " where TAM_ApproveGroup.companyid = PNT_Person.CompanyID and ID_ObmevikShift = " & ToSqlIntegerLiteral(xID)


        WW = ""
        Try
            ' Empties rows that an earlier lookup left in the shared table, so Rows(0) below comes
            ' from this query. The empty Catch also absorbs the error raised when the "UserApp"
            ' table does not exist yet.
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, xsql & ADDB, "UserApp", False)
        ' Only the first row is used. The query has no ORDER BY, so if several rows match, which
        ' one comes first is not fixed.
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            Dim dr As DataRow = ds_Table.Tables("UserApp").Rows(0)
            If I = 0 Then
                If ModulClass.Lang = "T" Then ' ภาษาไทย
                    ' Each label-plus-name pair is separated by Chr(13), giving six lines in the
                    ' message box. A NULL name concatenates as blank, so that label appears with
                    ' nothing after it.
                    ADDB = คนอนุมัติที่1 & dr.Item("P1NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่2 & dr.Item("P2NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่3 & dr.Item("P3NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่4 & dr.Item("P4NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่5 & dr.Item("P5NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่6 & dr.Item("P6NameT")
                Else 'ภาษาอังกฤษ
                    ADDB = คนอนุมัติที่1 & dr.Item("P1NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่2 & dr.Item("P2NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่3 & dr.Item("P3NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่4 & dr.Item("P4NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่5 & dr.Item("P5NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่6 & dr.Item("P6NameE")
                End If
                MessageBox.Show(ADDB, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Whatever the display language, cases 1 to 6 return the Thai column. Appending ""
            ' turns a DBNull name into an empty string.
            Select Case I
                Case 1 : ObmevikShiftmimevo_ApproveByID = dr.Item("P1NameT") & ""
                Case 2 : ObmevikShiftmimevo_ApproveByID = dr.Item("P2NameT") & ""
                Case 3 : ObmevikShiftmimevo_ApproveByID = dr.Item("P3NameT") & ""
                Case 4 : ObmevikShiftmimevo_ApproveByID = dr.Item("P4NameT") & ""
                Case 5 : ObmevikShiftmimevo_ApproveByID = dr.Item("P5NameT") & ""
                Case 6 : ObmevikShiftmimevo_ApproveByID = dr.Item("P6NameT") & ""
            End Select
        End If
    End Function
    '****************************    
    Public Function ObmevikShift_ApproveByID(ByVal xID As String, ByVal I As Integer) As String

        'โหลด Checkapp
        Dim xsql As String, ADDB As String, WW As String
        ' Same query and result handling as ObmevikShiftmimevo_ApproveByID, including the meaning
        ' of I. The difference is that the combination and group come from TAM_ApproveLeaveCmb and
        ' TAM_ApproveLeaveGroup instead of TAM_ApproveCmb and TAM_ApproveGroup.
        xsql = "SELECT TAP_ObmevikShift_Approve.* " & _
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


        ADDB = " FROM TAP_ObmevikShift_Approve left outer join pnt_person " & _
                       "on TAP_ObmevikShift_Approve.personid = pnt_person.personid "

        Dim xCmb As Integer = LoginTime.ApproveGrop
        ' The branches match the ones above: 7 joins TAM_ApproveLeaveCmb directly on personid, and
        ' any other number selects the pnm_cmb table with that number.
        If xCmb = 7 Then
            ADDB = ADDB & " left outer join TAM_ApproveLeaveCmb " & _
                        "on pnt_person.personid = TAM_ApproveLeaveCmb.cmbid "
        Else
            ADDB = ADDB & " left outer join pnm_cmb{0} " & _
                        "on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id " & _
                        " left outer join TAM_ApproveLeaveCmb " & _
                        "on PNM_Cmb{0}.cmb{0}id = TAM_ApproveLeaveCmb.cmbid "
            ADDB = String.Format(ADDB, xCmb)
        End If

        ADDB = ADDB & " left outer join TAM_ApproveLeaveGroup " & _
                "on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid " & _
                " Left join PNT_Person as p1 on TAM_ApproveLeaveGroup.personid1 = p1.PersonID " & _
                " Left join PNT_Person as p2 on TAM_ApproveLeaveGroup.personid2 = p2.PersonID " & _
                " Left join PNT_Person as p3 on TAM_ApproveLeaveGroup.personid3 = p3.PersonID " & _
                " Left join PNT_Person as p4 on TAM_ApproveLeaveGroup.personid4 = p4.PersonID " & _
                " Left join PNT_Person as p5 on TAM_ApproveLeaveGroup.personid5 = p5.PersonID " & _
                " Left join PNT_Person as p6 on TAM_ApproveLeaveGroup.personid6 = p6.PersonID " & _
                " where TAM_ApproveLeaveGroup.companyid = PNT_Person.CompanyID and ID_ObmevikShift = " & ToSqlIntegerLiteral(xID)


        WW = ""
        Try
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, xsql & ADDB, "UserApp", False)
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            Dim dr As DataRow = ds_Table.Tables("UserApp").Rows(0)
            If I = 0 Then
                If ModulClass.Lang = "T" Then ' ภาษาไทย
                    ADDB = คนอนุมัติที่1 & dr.Item("P1NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่2 & dr.Item("P2NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่3 & dr.Item("P3NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่4 & dr.Item("P4NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่5 & dr.Item("P5NameT") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่6 & dr.Item("P6NameT")
                Else 'ภาษาอังกฤษ
                    ADDB = คนอนุมัติที่1 & dr.Item("P1NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่2 & dr.Item("P2NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่3 & dr.Item("P3NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่4 & dr.Item("P4NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่5 & dr.Item("P5NameE") & Chr(13)
                    ADDB = ADDB & คนอนุมัติที่6 & dr.Item("P6NameE")
                End If
                MessageBox.Show(ADDB, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Select Case I
                Case 1 : ObmevikShift_ApproveByID = dr.Item("P1NameT") & ""
                Case 2 : ObmevikShift_ApproveByID = dr.Item("P2NameT") & ""
                Case 3 : ObmevikShift_ApproveByID = dr.Item("P3NameT") & ""
                Case 4 : ObmevikShift_ApproveByID = dr.Item("P4NameT") & ""
                Case 5 : ObmevikShift_ApproveByID = dr.Item("P5NameT") & ""
                Case 6 : ObmevikShift_ApproveByID = dr.Item("P6NameT") & ""
            End Select
        End If
    End Function
    ''' <summary>
    ''' Finds the leave approval group for a person through tap_afterprocess_fn and returns only the
    ''' Thai name of the sixth approver. It builds the same joins through TAM_ApproveLeaveCmb and
    ''' TAM_ApproveLeaveGroup, but filters on tap_afterprocess_fn.personid instead of a shift ID.
    ''' Unlike the two functions above, it never shows a message and returns "" rather than Nothing
    ''' when nothing matches.
    ''' </summary>
    Public Function tap_afterprocess_fn_ApproveByPerson(ByVal xPersonID As String) As String

        'โหลด Checkapp
        Dim xsql As String, ADDB As String, WW As String
        ' The names of approvers 1 to 5 are selected as well, but the function reads only P6NameT.
        xsql = "SELECT tap_afterprocess_fn.* " & _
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


        ADDB = " FROM tap_afterprocess_fn left outer join pnt_person " & _
                       "on tap_afterprocess_fn.personid = pnt_person.personid "

        Dim xCmb As Integer = LoginTime.ApproveGrop
        If xCmb = 7 Then
            ADDB = ADDB & " left outer join TAM_ApproveLeaveCmb " & _
                        "on pnt_person.personid = TAM_ApproveLeaveCmb.cmbid "
        Else
            ADDB = ADDB & " left outer join pnm_cmb{0} " & _
                        "on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id " & _
                        " left outer join TAM_ApproveLeaveCmb " & _
                        "on PNM_Cmb{0}.cmb{0}id = TAM_ApproveLeaveCmb.cmbid "
            ADDB = String.Format(ADDB, xCmb)
        End If

        ADDB = ADDB & " left outer join TAM_ApproveLeaveGroup " & _
                "on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid " & _
                " Left join PNT_Person as p1 on TAM_ApproveLeaveGroup.personid1 = p1.PersonID " & _
                " Left join PNT_Person as p2 on TAM_ApproveLeaveGroup.personid2 = p2.PersonID " & _
                " Left join PNT_Person as p3 on TAM_ApproveLeaveGroup.personid3 = p3.PersonID " & _
                " Left join PNT_Person as p4 on TAM_ApproveLeaveGroup.personid4 = p4.PersonID " & _
                " Left join PNT_Person as p5 on TAM_ApproveLeaveGroup.personid5 = p5.PersonID " & _
                " Left join PNT_Person as p6 on TAM_ApproveLeaveGroup.personid6 = p6.PersonID " & _
                " where TAM_ApproveLeaveGroup.companyid = PNT_Person.CompanyID and tap_afterprocess_fn.personid = " & ToSqlIntegerLiteral(xPersonID)


        WW = ""
        Try
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, xsql & ADDB, "UserApp", False)
        ' If the person has several tap_afterprocess_fn rows, they all share one person and so
        ' resolve to the same group through these joins. Taking Rows(0) therefore gives the same
        ' name whichever row comes first.
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            Dim dr As DataRow = ds_Table.Tables("UserApp").Rows(0)


            ' Appending "" turns a NULL sixth approver, or one whose Thai first or last name is
            ' NULL, into an empty string.
            tap_afterprocess_fn_ApproveByPerson = dr.Item("P6NameT") & ""

        Else
            tap_afterprocess_fn_ApproveByPerson = ""
        End If
    End Function

    ''' <summary>
    ''' Parses the text as a Long using invariant culture and writes it back out, so only an
    ''' optional minus sign and digits reach the SQL string. For example, " 42 " becomes "42" and
    ''' "+7" becomes "7". Text that is not an integer throws FormatException, a value outside the
    ''' Long range throws OverflowException, and Nothing throws ArgumentNullException. Each of these
    ''' escapes to the caller before any query runs.
    ''' </summary>
    Private Shared Function ToSqlIntegerLiteral(ByVal value As String) As String
        Return Long.Parse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
#End Region
End Class
