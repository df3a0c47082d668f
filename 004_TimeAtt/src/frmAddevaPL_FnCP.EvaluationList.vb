' Loads the evaluation list shown in GridEX4. Evadata reads the form's mode field chkpl, the scope
' radio buttons (all rows, a Cmb-group ID range, or a person-code range), CheckBox6 and the period
' controls, and from them picks one SQL text. It then empties the "Person" table of ds_Table,
' refills it through da_Table and binds the grid to it. PL mode and the range-scoped queries list
' evaluation assignments with pt set to 0. The non-PL all-scope queries read EVP_MainEvolution for
' one month, year and evaluation number, and return pt set to 1 along with grades and points. Each
' query returns a different column set, so the grid's columns depend on which branch ran.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Janus.Windows
Imports Microsoft.Office.Interop
Imports System.Web.UI.WebControls
Imports System.Web.Mail
Imports System.Net.Mail
Imports TimeAtt.clsmain
Imports Ionic.Zip
Imports System.Net.NetworkInformation
Imports System.Net.Mail.MailMessage
Imports System.Web
Imports System.DirectoryServices.DirectoryEntry
Imports System.EventArgs
Imports System.DirectoryServices
Partial Public Class frmAddevaPL_FnCP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the query from the control values each time it is called. It returns nothing and
    ''' shows no message on failure, so its only output is the contents of ds_Table and GridEX4.
    ''' </summary>
    Private Sub Evadata()


        ' Every path through the If blocks below assigns this exactly once, so it always holds one
        ' complete SELECT when the load step runs.
        Dim cmdText As String
        ' VB names are case-insensitive, so the lowercase cmd used below is this variable. If
        ' neither rdb_Cm1 nor rdb_IDEmp is checked it stays Nothing, and & treats Nothing as an
        ' empty string, so the query then gets no range filter.
        Dim CMD As String
        ' Single quotes are doubled so the text fits inside the '...' literal compared with
        ' mev_no; for example A'1 becomes A''1.
        Dim evaNo As String = Replace(Txtno.Text, "'", "''")
        ' Appending "" turns a Nothing Value into text, and Val of empty text is 0. A month Value
        ' of 7 is written unquoted as mon_id = 7. Only the non-PL approval queries use monId and
        ' yeaId.
        Dim monId As Double = Val(ccmMonth.Value & "")
        Dim yeaId As Double = Val(cmbYear.Value & "")
        ' Chooses which Cmb column the ID range applies to; for example a value of 3 produces
        ' PNT_Person_1.Cmb3ID in the filter.
        Dim groupNo As Integer = CInt(Val(mcc_SelectGroup.Value & ""))
        ' PL mode hides evaluations with BlockOutPL = 1. A null BlockOutPL counts as not blocked,
        ' so unset rows still appear.
        If chkpl = "PL" Then

            If rdb_All.Checked = True Then
                ' PNT_Person_1 is the person on EVM_PersonEvaluation. PNT_Person is the person on
                ' the linked EVM_GroupDetail row, and that person's code starts autoid, which
                ' orders the list. The outer joins keep every evaluation row; the WHERE not-null
                ' tests then drop rows whose set name, last name, Cmb2 name or either person code
                ' is missing. PersonID here comes from PNT_Person.
                cmdText = "SELECT DISTINCT  cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
"                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonId " & _
"     FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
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
"                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null  and  (EVM_PersonEvaluation.BlockOutPL = 0   " & _
" or EVM_PersonEvaluation.BlockOutPL is null )   and  PNT_Person_1.PersonCode  is not null and         PNT_Person.PersonCode  is not null ORDER BY autoid"
            Else
                ' Builds the extra filter from one of two ranges. BETWEEN includes both ends, so
                ' 10 to 20 keeps 10 and 20; a start greater than the end matches nothing.
                If rdb_Cm1.Checked = True Then
                    ' Both ends pass through Val and are written unquoted, so non-numeric text
                    ' becomes 0. For example, group 2 with ends 5 and 9 gives "and
                    ' (PNT_Person_1.Cmb2ID between 5 and 9)".
                    cmd = " and (PNT_Person_1.Cmb" & groupNo & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ")  and  (EVM_PersonEvaluation.BlockOutPL = 0   " & _
                        " or EVM_PersonEvaluation.BlockOutPL is null )  "

                ElseIf rdb_IDEmp.Checked = True Then
                    ' Codes are trimmed, quote-escaped and compared as text, so order follows the
                    ' database collation; for example "100" falls before "20".
                    cmd = " and (PNT_Person_1.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "')  and  (EVM_PersonEvaluation.BlockOutPL = 0   " & _
                        " or EVM_PersonEvaluation.BlockOutPL is null )  "
                End If
                ' Uses the same joins and not-null tests as the all-scope PL query, with cmd
                ' spliced in after them. FnameTP1 here starts with the person's code. The
                ' BlockOutPL test then appears both in cmd and in the tail; a repeated AND
                ' condition leaves the result unchanged.
                cmdText = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
"    PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID" & _
" FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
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
"                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID " & _
" where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & cmd & "  and  (EVM_PersonEvaluation.BlockOutPL = 0   " & _
" or EVM_PersonEvaluation.BlockOutPL is null )  and  PNT_Person_1.PersonCode  is not null and         PNT_Person.PersonCode  is not null   ORDER BY autoid"
            End If
        Else
            ' These are the non-PL kinds. QUAVITIX ignores period and number. The other kinds show
            ' only rows that reached the approval or sending stage for the chosen period and
            ' number, and those rows load already ticked (pt = 1).
            If rdb_All.Checked = True Then
                ' Keeps only sets whose set_unup differs from 1. Under SQL null logic, <> on a
                ' null set_unup is not true, so sets with a null set_unup are dropped too.
                If chkpl = "QUAVITIX" Then
                    ' Unlike the PL queries, this one does not require LnameT or Cmb2NameT, so
                    ' rows missing either are kept. PersonID here comes from EVM_PersonEvaluation
                    ' rather than PNT_Person.
                    cmdText = "SELECT DISTINCT     EVM_PersonEvaluation.pev_id   ,    PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
"                     PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, EVM_PersonEvaluation.PersonID, CAST(0 AS bit)   " & _
"                    AS pt  FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
"                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
"                       EVM_SetEvolution RIGHT OUTER JOIN " & _
"                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
"                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
"                        PNM_Cmb3 RIGHT OUTER JOIN " & _
"                        PNM_Cmb4 RIGHT OUTER JOIN " & _
"                        PNT_Person LEFT OUTER JOIN " & _
"                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
"                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
"                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
"                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
"                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where EVM_SetEvolution.set_name is not null and  EVM_SetEvolution.set_unup  <> 1   and  PNT_Person_1.PersonCode  is not null and         PNT_Person.PersonCode  is not null  ORDER BY autoid"
                Else
                    ' CheckBox6 chooses which status marker gates each kind. When checked, PHL
                    ' needs per1HRProve = 1 and other kinds need sendtoper4 not null. When
                    ' unchecked, PHL needs UserAcepttoAll = 1 and other kinds need sendtoper4 = 1.
                    If CheckBox6.Checked = True Then
                        ' The PHL variants select and require SETink1 to SETink3, where the other
                        ' kinds use fn_point1 to fn_point3.
                        If chkpl = "PHL" Then
                            ' Joins hang off EVP_MainEvolution. Its PersonID meets
                            ' EVM_PersonEvaluation.PersonID, its mev_evl meets
                            ' EVM_GroupDetail.PersonID, and matching grd_id ties both to the same
                            ' group row. The first IN subquery limits evaluated persons to those
                            ' with per1HRProve = 1 in the period. The second limits group persons
                            ' to mev_evl values of approved rows whose three SETink values are all
                            ' filled.
                            cmdText = "SELECT DISTINCT                    PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, " & _
                         "  EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.SETink1, EVP_MainEvolution.SETink2, EVP_MainEvolution.SETink3,EVP_MainEvolution.mev_code ,    EVP_MainEvolution.HRProve     ,  EVP_MainEvolution.HRReason ,EVM_PersonEvaluation.per1" & _
                         " FROM            EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                    " PNT_Person LEFT OUTER JOIN " & _
                             "                       PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                          "                      EVM_GroupDetail RIGHT OUTER JOIN " & _
                           "                     EVP_MainEvolution LEFT OUTER JOIN " & _
                          "                       EVM_PersonEvaluation ON EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND " & _
                          "                        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                       PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "WHERE    (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  PNT_Person_1.PersonCode is not null and  EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID  IN " & _
                    "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and EVP_MainEvolution.per1HRProve = 1) and EVM_GroupDetail.PersonID  in ( SELECT     mev_evl  " & _
            "                        FROM          EVP_MainEvolution  " & _
            "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.per1HRProve = 1 and PNT_Person_1.PersonCode is not null   and EVP_MainEvolution.SETink1 is not null and EVP_MainEvolution.SETink2 is not null and EVP_MainEvolution.SETink3 is not null  )   " & _
            " )ORDER BY autoid"
                        Else
                            ' Here the first subquery checks only the period. The second needs
                            ' sendtoper4 IS NOT NULL, so a row with sendtoper4 = 0 passes here but
                            ' not in the unchecked branch, which needs sendtoper4 = 1. All three
                            ' fn_point values must be non-null. FnameTP1 starts with the person's
                            ' code.
                            cmdText = "SELECT DISTINCT                    PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT +  '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, " & _
                         "  EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.fn_point1, EVP_MainEvolution.fn_point2, EVP_MainEvolution.fn_point3,EVP_MainEvolution.mev_code ,    EVP_MainEvolution.HRProve     ,  EVP_MainEvolution.HRReason ,EVM_PersonEvaluation.per1" & _
                         " FROM            EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                    " PNT_Person LEFT OUTER JOIN " & _
                             "                       PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                          "                      EVM_GroupDetail RIGHT OUTER JOIN " & _
                           "                     EVP_MainEvolution LEFT OUTER JOIN " & _
                          "                       EVM_PersonEvaluation ON EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND " & _
                          "                        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                       PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "WHERE    (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  PNT_Person_1.PersonCode is not null and  EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID  IN " & _
                    "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ")) and EVM_GroupDetail.PersonID  in ( SELECT     mev_evl  " & _
            "                        FROM          EVP_MainEvolution  " & _
            "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.sendtoper4 IS not NULl and PNT_Person_1.PersonCode is not null   and EVP_MainEvolution.fn_point1 is not null and EVP_MainEvolution.fn_point2 is not null and EVP_MainEvolution.fn_point3 is not null  )   " & _
            " )ORDER BY autoid"
                        End If
                    Else
                        ' PHL without CheckBox6 gates on UserAcepttoAll = 1 in both subqueries
                        ' instead of per1HRProve.
                        If chkpl = "PHL" Then
                            ' Has the same shape as the checked PHL query: the same joins, period
                            ' test, SETink columns and non-null checks. Only the status column
                            ' differs, and FnameTP1 has no code prefix.
                            cmdText = "SELECT DISTINCT                    PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                     "    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, " & _
                     "  EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.SETink1, EVP_MainEvolution.SETink2, EVP_MainEvolution.SETink3,EVP_MainEvolution.mev_code ,    EVP_MainEvolution.HRProve     ,  EVP_MainEvolution.HRReason ,EVM_PersonEvaluation.per1" & _
                     " FROM            EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                " PNT_Person LEFT OUTER JOIN " & _
                         "                       PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                         "                        EVM_GroupDetail RIGHT OUTER JOIN " & _
                         "                        EVP_MainEvolution LEFT OUTER JOIN " & _
                           "                     EVM_PersonEvaluation ON EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND " & _
                         "                        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                       PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "WHERE    (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  PNT_Person_1.PersonCode is not null and  EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID  IN " & _
                    "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ")" & _
                     "and  EVP_MainEvolution.UserAcepttoAll = 1 )" & _
                     " and EVM_GroupDetail.PersonID  in ( SELECT     mev_evl  " & _
        "                        FROM          EVP_MainEvolution  " & _
        "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.UserAcepttoAll = 1 and PNT_Person_1.PersonCode is not null   and EVP_MainEvolution.SETink1 is not null and EVP_MainEvolution.SETink2 is not null and EVP_MainEvolution.SETink3 is not null  )   " & _
        " )ORDER BY autoid"
                        Else
                            ' sendtoper4 = 1 is tested three times: in the outer WHERE and in both
                            ' subqueries. A null or 0 value therefore excludes the row wherever it
                            ' occurs.
                            cmdText = "SELECT DISTINCT                    PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP,PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, " & _
                         "  EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.fn_point1, EVP_MainEvolution.fn_point2, EVP_MainEvolution.fn_point3,EVP_MainEvolution.mev_code ,    EVP_MainEvolution.HRProve     ,  EVP_MainEvolution.HRReason ,EVM_PersonEvaluation.per1" & _
                         " FROM            EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                    " PNT_Person LEFT OUTER JOIN " & _
                             "                       PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                          "                      EVM_GroupDetail RIGHT OUTER JOIN " & _
                           "                     EVP_MainEvolution LEFT OUTER JOIN " & _
                          "                       EVM_PersonEvaluation ON EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND " & _
                          "                        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                       PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "WHERE    (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  PNT_Person_1.PersonCode is not null and  EVM_SetEvolution.set_name is not null and  EVP_MainEvolution.sendtoper4 = 1 and   (EVM_PersonEvaluation.PersonID  IN " & _
                    "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.sendtoper4 = 1) and EVM_GroupDetail.PersonID  in ( SELECT     mev_evl  " & _
        "                        FROM          EVP_MainEvolution  " & _
        "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.sendtoper4 = 1 and PNT_Person_1.PersonCode is not null   and EVP_MainEvolution.fn_point1 is not null and EVP_MainEvolution.fn_point2 is not null and EVP_MainEvolution.fn_point3 is not null  )   " & _
        " )ORDER BY autoid"
                        End If
                    End If
                End If

            Else
                ' The non-PL range scope uses the same range filters as PL but leaves out
                ' BlockOutPL. Blocked evaluations therefore appear, and no period, number or
                ' status test applies.
                If rdb_Cm1.Checked = True Then
                    ' As in PL mode, groupNo picks the column and both ends are numeric through
                    ' Val, so empty ends give "between 0 and 0".
                    cmd = " and (PNT_Person_1.Cmb" & groupNo & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "

                ElseIf rdb_IDEmp.Checked = True Then
                    ' Person-code ends are trimmed and quote-escaped before the text BETWEEN, as
                    ' in the PL range branch.
                    cmd = " and (PNT_Person_1.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
                End If
                ' Matches the PL range query without the BlockOutPL test; FnameTP1 here has no
                ' code prefix. Rows load with pt = 0.
                cmdText = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
"                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID" & _
" FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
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
"                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID " & _
" where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & cmd & "  and  PNT_Person_1.PersonCode  is not null and         PNT_Person.PersonCode  is not null  ORDER BY autoid"
            End If
        End If


        ' Before the first load ds_Table has no "Person" table, so Tables("Person") returns
        ' Nothing and Clear throws. The empty Catch lets that first call carry on to the fill.
        Try
            ' Emptying the table before the refill keeps rows from an earlier selection out of the
            ' new list.
            Me.ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' Any exception from the query or the binding is swallowed without a message. The grid
        ' then shows whatever the table holds after the clear above.
        Try

            ' Fills ds_Table under the name "Person", which the next line reads back. The table
            ' name must match the one cleared above for the clear to take effect on the next call.
            da_Table.GetDataset(Me.ds_Table, cmdText, "Person", False)
            ' The grid is rebound on each call, so it picks up the column set of the branch that
            ' ran; for example, Grade_Name and Finalpoint exist only after one of the approval
            ' queries.
            GridEX4.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception

        End Try

    End Sub


End Class
