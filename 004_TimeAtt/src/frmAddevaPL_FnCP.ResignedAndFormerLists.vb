' Loads evaluation rows into the form's "Person" table and binds that table to GridEX4.
' Evadatacheckresign keeps only rows where both joined person records have ResignStatus = 1, while
' Evadataold applies no resign filter. Each method picks one of several SQL texts from the chkpl
' field ("PL" or anything else) and the rdb_All, rdb_Cm1 and rdb_IDEmp radio buttons, and splices
' a range filter from mcc_SelectGroup and the mccS_/mccE_ controls into the WHERE clause. Every
' query joins an evaluation to two person rows: PNT_Person_1 through the evaluation's own PersonID
' and PNT_Person through EVM_GroupDetail. Both methods write the same ds_Table table through
' da_Table, so whichever ran last decides what the grid shows.
Partial Public Class frmAddevaPL_FnCP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one SQL text from four cases (PL or not, all rows or a range), then replaces the
    ''' grid's data. Any failure in the fill is swallowed silently, unlike Evadataold, so a bad
    ''' query leaves the grid showing the cleared table with no message.
    ''' </summary>
    Private Sub Evadatacheckresign()
        Dim strCommand As String

        ' Only the exact text "PL" selects the PL queries, which add the BlockOutPL filter. Any
        ' other value, including an empty string, falls to the Else branch.
        If chkpl = "PL" Then
            ' rdb_All builds the query with no range filter. Otherwise the filter comes from
            ' whichever of rdb_Cm1 or rdb_IDEmp is checked.
            If rdb_All.Checked = True Then
                ' The WHERE tests on set_name, PNT_Person_1.LnameT and Cmb2NameT being non-null
                ' drop every row where those outer joins found no match, so the joins act as inner
                ' joins for those tables. Cmb2NameT here comes from PNT_Person_1's Cmb2ID, the
                ' person on the evaluation. DISTINCT collapses duplicates the joins produce, and
                ' cast(0 as bit) gives every row a pt column that starts as false.
                strCommand = "SELECT DISTINCT  cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonId  ,EVM_PersonEvaluation.pev_id " & _
                                    "    FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
                                    "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                                    "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                        PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                                    "                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
                                    "                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1) ORDER BY autoid"
            Else
                ' If neither rdb_Cm1 nor rdb_IDEmp is checked, strSelect stays Nothing. VB
                ' concatenation treats Nothing as an empty string, so the query then runs with no
                ' range filter.
                Dim strSelect As String

                ' The column name is assembled from mcc_SelectGroup.Value. For example, a value of
                ' 2 with start "5" and end "9" gives "PNT_Person_1.Cmb2ID between 5 and 9", and
                ' BETWEEN includes both ends.
                If rdb_Cm1.Checked = True Then
                    ' Appending "" turns a Nothing value into text before Val runs. Val returns 0
                    ' for blank or non-numeric input and the leading number for text like "12abc".
                    ' A start larger than the end matches no rows.
                    strSelect = " and (PNT_Person_1.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ")  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  "
                ElseIf rdb_IDEmp.Checked = True Then
                    ' Codes are trimmed and each apostrophe is doubled, so O'Neil is sent as
                    ' 'O''Neil'. The comparison is by text, not by number: with start A001 and end
                    ' A050, the code A0100 is still included, because its third character 1 sorts
                    ' before 5.
                    strSelect = " and (PNT_Person_1.PersonCode between '" & Trim(Me.mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(Me.mccE_Emp.Text & "").Replace("'", "''") & "')  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  "
                End If
                ' The BlockOutPL and ResignStatus conditions appear both in strSelect and in this
                ' tail. Because the tail carries them too, they hold even when strSelect is empty.
                strCommand = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
                                    "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                                    "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                        PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                                    "                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
                                    "                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & strSelect & "  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  ORDER BY autoid"
            End If
        Else
            ' The non-PL branch never tests BlockOutPL, so blocked evaluations are listed here as
            ' well.
            If rdb_All.Checked = True Then
                ' This query differs from the PL version. It also requires set_unup <> 1, which
                ' drops rows where set_unup is NULL, since a comparison with NULL is not true. It
                ' does not require LnameT or Cmb2NameT to be non-null. It returns
                ' EVM_PersonEvaluation.PersonID, the ID of the person on the evaluation, rather
                ' than PNT_Person.PersonID.
                strCommand = "SELECT DISTINCT      EVM_PersonEvaluation.pev_id ,   PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, EVM_PersonEvaluation.PersonID, CAST(0 AS bit) " & _
                                    "                      AS pt FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
                                    "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                                    "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                        PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                                    "                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
                                    "                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where EVM_SetEvolution.set_name is not null and  EVM_SetEvolution.set_unup  <> 1   and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1) ORDER BY autoid"
            Else
                ' Unlike the PL branch, this branch puts the ResignStatus conditions only in
                ' strSelect. If neither rdb_Cm1 nor rdb_IDEmp is checked, the resulting query
                ' lists former employees and current ones alike.
                Dim strSelect As String

                If rdb_Cm1.Checked = True Then
                    ' This range is on PNT_Person_1's CmbNID column, as in the PL branch, and is
                    ' built the same way with Val, so blank bounds become 0.
                    strSelect = " and (PNT_Person_1.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  "
                ElseIf rdb_IDEmp.Checked = True Then
                    ' This works the same way as the PL employee-code range: the bounds are
                    ' trimmed, apostrophes are doubled, and the comparison is inclusive and by
                    ' text.
                    strSelect = " and (PNT_Person_1.PersonCode between '" & Trim(Me.mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(Me.mccE_Emp.Text & "").Replace("'", "''") & "') and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  "
                End If
                ' No set_unup or BlockOutPL test is made here. The only resign filter is whatever
                ' strSelect carries, and the non-null tests on set_name, LnameT and Cmb2NameT
                ' still apply.
                strCommand = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
                                    "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                                    "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                        PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                                    "                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
                                    "                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & strSelect & " ORDER BY autoid"
            End If
        End If

        Try
            ' Before "Person" exists, Tables("Person") returns Nothing, so Clear throws. The empty
            ' Catch lets the first load go on. On later calls, clearing keeps rows from an earlier
            ' selection out of the new result.
            ds_Table.Tables("Person").Clear()  ' Clear table before filling
        Catch ex As Exception
        End Try
        Try
            ' GetDataset fills the "Person" table of ds_Table from strCommand. Binding after the
            ' fill points GridEX4 at that same table object on every call.
            da_Table.GetDataset(ds_Table, strCommand, "Person", False)
            GridEX4.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Lists evaluations for former and current employees alike, because no ResignStatus test is
    ''' made. It starts from EVM_PersonEvaluation and left-joins outward, which keeps every
    ''' evaluation until the WHERE clause drops rows missing a set name, PNT_Person_1.LnameT or
    ''' Cmb2NameT.
    ''' </summary>
    Private Sub Evadataold()
        Dim strCommand As String

        ' As in Evadatacheckresign, only "PL" adds the BlockOutPL test, which keeps evaluations
        ' where BlockOutPL is 0 or NULL.
        If chkpl = "PL" Then
            If rdb_All.Checked = True Then
                ' In this join, Cmb2NameT comes from PNT_Person, the person on the group detail,
                ' not from PNT_Person_1. The Cmb2NameT non-null test therefore checks the
                ' group-detail person's record.
                strCommand = "SELECT DISTINCT  cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonId     " & _
                                    " FROM         EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                      PNT_PersonDetail RIGHT OUTER JOIN " & _
                                    "                      PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                      PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                     PNT_Person LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON " & _
                                    "                       PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID ON PNT_PersonDetail.PersonID = PNT_Person.PersonID ON " & _
                                    "                       EVM_GroupDetail.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                                    "                    EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                                    "                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID where EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) ORDER BY autoid"
            Else
                ' strSelect is Nothing when no range radio button is checked. In that case it adds
                ' nothing to the query, and the BlockOutPL test in the tail still applies.
                Dim strSelect As String

                If rdb_Cm1.Checked = True Then
                    ' This method filters ranges on PNT_Person, the group-detail person, whereas
                    ' Evadatacheckresign filters on PNT_Person_1. The same bounds can therefore
                    ' select different rows in the two methods.
                    strSelect = " and (PNT_Person.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ")  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null )  "
                ElseIf rdb_IDEmp.Checked = True Then
                    ' This is the same text range on PersonCode as in Evadatacheckresign, but here
                    ' it applies to PNT_Person. Apostrophes are doubled, and both bounds are
                    ' included.
                    strSelect = " and (PNT_Person.PersonCode between '" & Trim(Me.mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(Me.mccE_Emp.Text & "").Replace("'", "''") & "')  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null )  "
                End If
                ' The BlockOutPL condition appears in strSelect and again in this tail, so it
                ' holds whichever range, or none, was chosen.
                strCommand = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID FROM         EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                      PNT_PersonDetail RIGHT OUTER JOIN " & _
                                    "                      PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                      PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                     PNT_Person LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON " & _
                                    "                       PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID ON PNT_PersonDetail.PersonID = PNT_Person.PersonID ON " & _
                                    "                       EVM_GroupDetail.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                                    "                    EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                                    "                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID  where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & strSelect & "  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null )  ORDER BY autoid"
            End If
        Else
            ' Without "PL", none of the four queries below checks BlockOutPL.
            If rdb_All.Checked = True Then
                ' This query has the same joins and non-null tests as the PL all-rows query, minus
                ' the BlockOutPL condition.
                strCommand = "SELECT DISTINCT  cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonId     " & _
                                    " FROM         EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                      PNT_PersonDetail RIGHT OUTER JOIN " & _
                                    "                      PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                      PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                     PNT_Person LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON " & _
                                    "                       PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID ON PNT_PersonDetail.PersonID = PNT_Person.PersonID ON " & _
                                    "                       EVM_GroupDetail.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                                    "                    EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                                    "                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID where EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null ORDER BY autoid"
            Else
                ' Here strSelect carries only the range and no other condition. When neither radio
                ' button is checked, it is empty and every matching evaluation is listed.
                Dim strSelect As String

                If rdb_Cm1.Checked = True Then
                    ' For example, a mcc_SelectGroup value of 4 with bounds "1" and "3" adds "and
                    ' (PNT_Person.Cmb4ID between 1 and 3)".
                    strSelect = " and (PNT_Person.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") "
                ElseIf rdb_IDEmp.Checked = True Then
                    ' The bounds are trimmed and apostrophes are doubled before being placed
                    ' inside quotes. BETWEEN compares the codes as text.
                    strSelect = " and (PNT_Person.PersonCode between '" & Trim(Me.mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(Me.mccE_Emp.Text & "").Replace("'", "''") & "') "
                End If
                ' autoid joins PersonCode, FnameT and LnameT with two spaces between them. Sorting
                ' on it orders the rows by person code first. Under SQL Server's default rules, a
                ' NULL in any of the three parts makes autoid NULL.
                strCommand = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID FROM         EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                      PNT_PersonDetail RIGHT OUTER JOIN " & _
                                    "                      PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                      PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                     PNT_Person LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON " & _
                                    "                       PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID LEFT OUTER JOIN " & _
                                    "                      PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID ON PNT_PersonDetail.PersonID = PNT_Person.PersonID ON " & _
                                    "                       EVM_GroupDetail.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                                    "                    EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                                    "                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID  where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & strSelect & " ORDER BY autoid"
            End If
        End If
        Try
            ' If "Person" doesn't exist yet, this throws, and the empty Catch lets the fill below
            ' create the table.
            ds_Table.Tables("Person").Clear()  ' Clear table before filling
        Catch ex As Exception
        End Try
        ' Errors from the query are shown in a message, leaving the grid bound to the cleared table.
        Try
            ' On success, the grid is re-bound to the freshly filled table.
            da_Table.GetDataset(ds_Table, strCommand, "Person", False)
            GridEX4.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception
            ' Only the exception text is shown. The method then returns, leaving the grid on
            ' whatever the cleared table holds.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
