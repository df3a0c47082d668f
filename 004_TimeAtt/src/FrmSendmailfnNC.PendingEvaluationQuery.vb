' Lists evaluation pairs that lack a given EVP_MainEvolution state for one month, year and
' evaluation number, loads them into the "Person" table of ds_Table and binds that table to
' GridEX4. Evadata checks the three inputs and then picks one SQL string from the check boxes.
' CheckBox2 takes the finalpointself queries; otherwise a default query is replaced by the
' CheckBox3/4/5 chain and then by the CheckBox8, 7, 6, 9 and 10 blocks, and the last checked one
' wins. CheckBox11 picks variants with ResignStatus and ChkDeletePerson filters. Each choice also
' sets txtSubject, and column 5's caption is switched or restored from colCaption5.
Imports System.Net.Mail
Imports System.Windows.Forms
Imports ClosedXML.Excel
Imports System.Data.OleDb
Imports ShareFunction
Partial Public Class FrmSendmailfnNC
    Inherits Form

    ' Caption that column 5 of GridEX4 had before the first search.
    Private colCaption5 As String

    ''' <summary>
    ''' Rebuilds the grid's rows on every call. It validates the month, year and evaluation number,
    ''' chooses one SQL string and one subject from the check boxes, clears the old rows and
    ''' reloads. Nothing is returned: the visible results are the grid's data source,
    ''' txtSubject.Text and the caption of GridEX4 column 5. Emptiness is tested on each control's
    ''' Text, while the SQL is built from ccmMonth.Value and cmbYear.Value, so those Value
    ''' properties must hold the month and year the user sees.
    ''' </summary>
    Private Sub Evadata()
        ' Every path through the Else block assigns sql before the load. Both inner arms of the
        ' CheckBox2 branch set it, and the other branch always sets the default query first and
        ' then lets later blocks replace it.
        Dim sql As String
        ' The inputs are tested in the order month, year, number. Only the first empty one is
        ' reported and focused, and the whole search is skipped, so the grid, subject and caption
        ' keep what the previous call left.
        If ccmMonth.Text = "" Then
            ' The same prompt text is shown for all three missing inputs; the Focus call after it
            ' is what points the user at the field to fill.
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
        ElseIf cmbYear.Text = "" Then
            ' Year is tested only once a month is present, so with both empty the user sees one
            ' prompt and lands on ccmMonth.
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
        ElseIf Txtno.Text = "" Then
            ' Txtno is compared only with an empty string, so a value made of spaces passes and is
            ' used as typed in every mev_no comparison.
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
        Else
            ' Doubling each single quote keeps the evaluation number inside the quoted literal
            ' used for mev_no in every subquery. Typing A'1 gives A''1 in the SQL text, which the
            ' server reads back as A'1. ccmMonth.Value and cmbYear.Value get no such treatment and
            ' are written without quotes, so the SQL only parses when they print as plain numbers.
            Dim mevNo As String = Txtno.Text.Replace("'", "''")
            ' The caption is captured only while colCaption5 is still Nothing, so it records the
            ' caption from before any search. Later calls skip this line and keep that first value
            ' even after the branches below overwrite column 5. GridEX4 needs at least six root
            ' columns, since index 5 is the sixth.
            If colCaption5 Is Nothing Then colCaption5 = GridEX4.RootTable.Columns(5).Caption
            ' When CheckBox2 is checked, none of CheckBox3 to CheckBox10 is consulted. The query
            ' then keeps pairs that have no EVP_MainEvolution row with finalpointself filled for
            ' the period.
            If CheckBox2.Checked = True Then
                ' CheckBox11 chooses between two versions of one query. The checked version joins
                ' PNT_Person again as PNT_Person_3 on EVM_GroupDetail.PersonID and requires
                ' ResignStatus = 1 and ChkDeletePerson = 1 on PNT_Person, PNT_Person_1 and
                ' PNT_Person_3. Because these tests sit in WHERE on outer-joined aliases, a row
                ' with no matching person for any of them is dropped too.
                If CheckBox11.Checked = True Then
                    ' Branches that do not set this caption give column 5 back the caption it
                    ' had before the first search.
                    GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเอง"
                    ' PNT_Person is the person in EVM_GroupDetail.PersonID and supplies PersonCode
                    ' and autoid. PNT_Person_1 is the person in EVM_PersonEvaluation.PersonID and
                    ' supplies PersonCodeEMP, FnameTP1 and Cmb2NameT, and through PNT_PersonDetail
                    ' also Email. A pair is dropped only when both of its IDs are found: its
                    ' PersonID among EVP_MainEvolution.PersonID values and its group PersonID
                    ' among mev_evl values, each taken from rows for this period with
                    ' finalpointself filled. Example: a row with PersonID 10 and mev_evl 20
                    ' removes the pair (10, 20) but keeps (10, 21).
                    sql = "" & _
                       "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                      "                 PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                      "                 EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                      "                 EVM_PersonEvaluation LEFT OUTER JOIN " & _
                      "                 EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                      "                 PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                      "                 EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                      "                 PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                      "                 PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                      "                 PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID LEFT OUTER JOIN " & _
                      "                    PNT_Person AS PNT_Person_3 ON EVM_GroupDetail.PersonID = PNT_Person_3.PersonID    WHERE    EVM_SetEvolution.set_name is not null and PNT_Person_1.ResignStatus = 1 and pnt_person_1.ChkDeletePerson = 1 " & _
                      "   and PNT_Person_3.ResignStatus = 1 and pnt_person_3.ChkDeletePerson = 1  and PNT_Person.ResignStatus = 1 and pnt_person.ChkDeletePerson = 1     " & _
                      "  and   (EVM_PersonEvaluation.PersonID NOT IN " & _
                      "                         (SELECT     PersonID " & _
                      "                           FROM          EVP_MainEvolution " & _
                      "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl) " & _
                      "or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl " & _
                      "                         FROM          EVP_MainEvolution  " & _
                      "                         WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl)   " & _
                      "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null   ORDER BY autoid"


                    ' The subject is set right after sql in every branch, so the two always
                    ' describe the same query. Both CheckBox11 arms of CheckBox2 use the same
                    ' subject text.
                    txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินตัวเอง"
                Else

                    ' This is the same caption as the CheckBox11 arm, so inside the CheckBox2
                    ' branch the caption never depends on CheckBox11.
                    GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเอง"
                    ' Unlike the CheckBox11 version, this one has no PNT_Person_3 join and no
                    ' ResignStatus or ChkDeletePerson tests, so people of any status are listed.
                    ' autoid joins code and names with two spaces: code E01 with names Ann and Lee
                    ' gives "E01  Ann  Lee". ORDER BY autoid sorts on that text, so rows come out
                    ' by the group person's code first.
                    sql = "" & _
                        "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                       "                 PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                       "                 EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                       "                 EVM_PersonEvaluation LEFT OUTER JOIN " & _
                       "                 EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                       "                 PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                       "                 EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                       "                 PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                       "                 PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                       "                 PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE    EVM_SetEvolution.set_name is not null and  " & _
                       " (EVM_PersonEvaluation.PersonID NOT IN " & _
                       "                         (SELECT     PersonID " & _
                       "                           FROM          EVP_MainEvolution " & _
                       "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl) " & _
                       "or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl " & _
                       "                         FROM          EVP_MainEvolution  " & _
                       "                         WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.finalpointself IS not NULl)   " & _
                       "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null   ORDER BY autoid"


                    ' The subject is identical to the other arm; only the query text differs
                    ' between them.
                    txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินตัวเอง"
                End If

            Else
                ' In this branch only the CheckBox8 and CheckBox10 blocks below change the caption
                ' again. With CheckBox7 and CheckBox8 both checked, for example, the SQL comes
                ' from CheckBox7, which runs later, but the caption comes from CheckBox8.
                GridEX4.RootTable.Columns(5).Caption = colCaption5
                ' The default query depends on M_Declared.LoginTime.TypeProcess. Both arms give
                ' the same subject and differ only in the WHERE text before the ResignStatus
                ' tests. The default stands only when none of the check boxes tested below is
                ' checked, because each later block that runs assigns sql again.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
                    ' In this layout PNT_PersonDetail joins PNT_Person, the EVM_GroupDetail
                    ' person, so Email belongs to the group person. PersonCodeEMP, FnameTP1 and
                    ' Cmb2NameT come from the evaluated person, PNT_Person_1. The subqueries
                    ' filter EVP_MainEvolution only by month, number and year with no column test,
                    ' so any row for that period counts. Both people need only ResignStatus = 1;
                    ' ChkDeletePerson is not tested.
                    sql = "" & _
                        "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                        "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                        "                      EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                        "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN " & _
                        "                      EVM_SetEvolution RIGHT OUTER JOIN " & _
                        "                      PNT_Person LEFT OUTER JOIN " & _
                        "                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                        "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                        "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON " & _
                        "                      EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID WHERE    EVM_SetEvolution.set_name is not null and " & _
                        "  PNT_Person_1.PersonCode is not null    and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)   and  " & _
                        " (EVM_PersonEvaluation.PersonID NOT IN " & _
                        "                         (SELECT     PersonID " & _
                        "                           FROM          EVP_MainEvolution " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                        "            FROM          EVP_MainEvolution  " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & "))    )  and  PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null ORDER BY autoid"
                    ' The CheckBox3, CheckBox4 and CheckBox5 queries use this same subject, so
                    ' choosing one of them alone changes the listed rows but not the subject.
                    txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
                Else
                    ' This uses the same join layout and column sources as the other arm. The
                    ' WHERE clause leaves out the early PersonCode test, but the closing
                    ' conditions still require both PersonCode values.
                    sql = "" & _
                        "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                        "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                        "                      EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                        "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID RIGHT OUTER JOIN " & _
                        "                      EVM_SetEvolution RIGHT OUTER JOIN " & _
                        "                      PNT_Person LEFT OUTER JOIN " & _
                        "                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                        "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                        "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON " & _
                        "                      EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID WHERE    EVM_SetEvolution.set_name is not null and " & _
                        "     PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)   and  " & _
                        " (EVM_PersonEvaluation.PersonID NOT IN " & _
                        "                         (SELECT     PersonID " & _
                        "                           FROM          EVP_MainEvolution " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                        "            FROM          EVP_MainEvolution  " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & "))    ) and  PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null ORDER BY autoid"
                    txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
                End If

                ' CheckBox3, CheckBox4 and CheckBox5 form one ElseIf chain, so at most one of them
                ' applies, and CheckBox3 is tested first. They move the listed reviewer from the
                ' group person to the person held in per1, per2 or per3, paired with the
                ' finalpointp1, finalpointp2 or finalpointp3 test.
                If CheckBox3.Checked = True Then

                    ' Only CheckBox3 has a CheckBox11 variant; CheckBox4 and CheckBox5 always run
                    ' without status filters.
                    If CheckBox11.Checked = True Then
                        ' PNT_Person, PNT_Person_1 and PNT_PersonDetail are all joined on
                        ' EVM_PersonEvaluation.per1, so autoid, Email and Cmb2NameT describe the
                        ' per1 person. PersonCode, PersonCodeEMP and FnameTP1 come from
                        ' PNT_Person_2, the evaluated person. This text adds PNT_Person_3 on
                        ' EVM_GroupDetail.PersonID and requires ResignStatus = 1 and
                        ' ChkDeletePerson = 1 on all four person aliases. A pair is kept unless
                        ' both its PersonID and its group PersonID appear in EVP_MainEvolution
                        ' rows for the period that have finalpointp1 filled.
                        sql = "" & _
                          "SELECT DISTINCT                       PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " & _
                          "                      PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                          "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                          "                      EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM            PNT_Person AS PNT_Person_1 LEFT OUTER JOIN  " & _
                          "                        PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " & _
                          "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                          "                        EVM_GroupDetail RIGHT OUTER JOIN " & _
                          "                        PNT_PersonDetail RIGHT OUTER JOIN " & _
                          "                        PNM_Cmb2 RIGHT OUTER JOIN " & _
                          "                        PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
                          "                        PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " & _
                          "                        EVM_PersonEvaluation LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON  " & _
                          "                         PNT_Person.PersonID = EVM_PersonEvaluation.per1 ON PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per1 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON  " & _
                          "                         EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per1 LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_3 ON EVM_GroupDetail.PersonID = PNT_Person_3.PersonID " & _
                          "WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and " & _
                          "            PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null AND  " & _
                          "PNT_Person_3.ResignStatus = 1 and pnt_person_3.ChkDeletePerson = 1  and PNT_Person.ResignStatus = 1 and pnt_person.ChkDeletePerson = 1 and PNT_Person_1.ResignStatus = 1 and pnt_person_1.ChkDeletePerson = 1 and PNT_Person_2.ResignStatus = 1 and pnt_person_2.ChkDeletePerson = 1 " & _
                          " and (EVM_PersonEvaluation.personid NOT IN" & _
                        "(SELECT     PersonID" & _
                        "                           FROM          EVP_MainEvolution " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                            " and finalpointp1 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                            "                          FROM          EVP_MainEvolution   " & _
                            "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                            " and finalpointp1 is not  null)   " & _
                        ") and  PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null  " & _
                          "ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
                    Else
                        ' Without CheckBox11 there is no PNT_Person_3 join and no status test.
                        ' Besides set_name, the query requires PNT_Person's code-plus-names
                        ' expression to be non-null. Where + with a NULL operand yields NULL, that
                        ' test also drops per1 people who lack FnameT or LnameT.
                        sql = "" & _
"SELECT DISTINCT                       PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " & _
"                      PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
"                      EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM            PNT_Person AS PNT_Person_1 LEFT OUTER JOIN  " & _
"                        PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " & _
"                        EVM_SetEvolution RIGHT OUTER JOIN " & _
"                        EVM_GroupDetail RIGHT OUTER JOIN " & _
"                        PNT_PersonDetail RIGHT OUTER JOIN " & _
"                        PNM_Cmb2 RIGHT OUTER JOIN " & _
"                        PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
"                        PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " & _
"                        EVM_PersonEvaluation LEFT OUTER JOIN " & _
"                        PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON  " & _
"                         PNT_Person.PersonID = EVM_PersonEvaluation.per1 ON PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per1 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON  " & _
"                         EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per1 " & _
                         "WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and " & _
                         "           PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null AND (EVM_PersonEvaluation.personid NOT IN" & _
                       "(SELECT     PersonID" & _
                       "                           FROM          EVP_MainEvolution " & _
                       "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                           " and finalpointp1 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                           "                          FROM          EVP_MainEvolution   " & _
                           "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                           " and finalpointp1 is not  null)   " & _
                       ") and  PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null  " & _
                         "ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
                    End If

                ElseIf CheckBox4.Checked = True Then
                    ' This has the same layout as the CheckBox3 query with per2 in place of per1.
                    ' PNT_Person, PNT_Person_1 and PNT_PersonDetail follow per2, so autoid and
                    ' Email describe that person, and the subqueries test finalpointp2. It runs
                    ' only when CheckBox3 is clear and applies no status filters.
                    sql = "" & _
                         "SELECT DISTINCT                       PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " & _
                         "                      PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                         "                      EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                      PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " & _
                         "                      EVM_SetEvolution RIGHT OUTER JOIN " & _
                         "                      EVM_GroupDetail RIGHT OUTER JOIN " & _
                         "                      PNT_PersonDetail RIGHT OUTER JOIN " & _
                         "                      PNM_Cmb2 RIGHT OUTER JOIN " & _
                         "                      PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
                         "                      PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " & _
                         "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                         "                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON  " & _
                         "                       PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON PNT_Person.PersonID = EVM_PersonEvaluation.per2 ON  " & _
                         "                       PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per2 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON  " & _
                         "                       EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per2 " & _
                    "WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and " & _
                    "           PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null AND (EVM_PersonEvaluation.personid NOT IN" & _
                 "(SELECT     PersonID" & _
                    "                           FROM          EVP_MainEvolution " & _
                                    "          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                         " and finalpointp2 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                                    "                          FROM          EVP_MainEvolution   " & _
                                     "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                                     " and finalpointp2 is not  null)   " & _
                                     ") and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null   ORDER BY autoid"
                    ' The subject matches the default and CheckBox3 queries; it is replaced only
                    ' if one of the later blocks also runs.
                    txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
                ElseIf CheckBox5.Checked = True Then

                    ' This is the per3 counterpart: the reviewer joins follow
                    ' EVM_PersonEvaluation.per3 and the subqueries test finalpointp3. It is
                    ' reached only when CheckBox3 and CheckBox4 are both clear.
                    sql = "" & _
                         "SELECT DISTINCT                       PNT_Person_2.PersonCode, PNT_Person_2.PersonCode AS PersonCodeEMP, " & _
                         "                      PNT_Person_2.FnameT + '  ' + PNT_Person_2.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                         "                      EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, PNT_PersonDetail.Email FROM         PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                      PNM_Cmb2 AS PNM_Cmb2_1 ON PNT_Person_1.Cmb2ID = PNM_Cmb2_1.Cmb2ID RIGHT OUTER JOIN " & _
                         "                      EVM_SetEvolution RIGHT OUTER JOIN " & _
                         "                      EVM_GroupDetail RIGHT OUTER JOIN " & _
                         "                      PNT_PersonDetail RIGHT OUTER JOIN " & _
                         "                      PNM_Cmb2 RIGHT OUTER JOIN " & _
                         "                      PNT_Person ON PNM_Cmb2.Cmb2ID = PNT_Person.Cmb2ID RIGHT OUTER JOIN " & _
                         "                      PNT_PersonDetail AS PNT_PersonDetail_1 RIGHT OUTER JOIN " & _
                         "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                         "                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.PersonID = PNT_Person_2.PersonID ON  " & _
                         "                       PNT_PersonDetail_1.PersonID = EVM_PersonEvaluation.PersonID ON PNT_Person.PersonID = EVM_PersonEvaluation.per3 ON  " & _
                         "                       PNT_PersonDetail.PersonID = EVM_PersonEvaluation.per3 ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON  " & _
                         "                       EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.per3 " & _
                    "WHERE     (EVM_SetEvolution.set_name IS NOT NULL) and " & _
                    "           PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT is not null AND (EVM_PersonEvaluation.personid NOT IN" & _
                 "(SELECT     PersonID" & _
                    "                           FROM          EVP_MainEvolution " & _
                    "    WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                         " and finalpointp3 is not  null) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                                    "                          FROM          EVP_MainEvolution   " & _
                      "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                   " and finalpointp3 is not  null)   " & _
                                     ") and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null" & _
                                     " ORDER BY autoid"

                    txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"

                End If
                ' From here on each block is a separate If, not part of the chain above, so
                ' several can run in one call, and the last one executed sets sql and txtSubject.
                ' The effective priority is CheckBox10, CheckBox9, CheckBox6, CheckBox7,
                ' CheckBox8, then the CheckBox3/4/5 chain, then the default. With CheckBox3 and
                ' CheckBox9 checked, for example, the CheckBox3 query is built and then replaced
                ' by the CheckBox9 one.
                If CheckBox8.Checked = True Then
                    ' This arm joins PNT_Person_3 on the group person and PNT_Person_2 on
                    ' EVM_PersonEvaluation.Per1. It requires ResignStatus = 1 and ChkDeletePerson
                    ' = 1 on all four aliases. Since these are WHERE tests on outer-joined tables,
                    ' a row whose Per1 has no matching person is dropped as well.
                    If CheckBox11.Checked = True Then
                        ' Both CheckBox8 arms set column 5 to the same caption as the CheckBox2
                        ' branch, overriding the restore done above.
                        GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเอง"
                        ' Column sources match the CheckBox2 queries: Email and PersonCodeEMP come
                        ' from the evaluated person, and autoid from the group person. What
                        ' changes is the subquery test, which counts only EVP_MainEvolution rows
                        ' for the period with sendtoper = 1.
                        sql = "" & _
                           "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                          "                 PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                          "                 EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                          "                 EVM_PersonEvaluation LEFT OUTER JOIN " & _
                          "                 EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                          "                 PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                          "                 EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                          "                 PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                          "                 PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                          "                 PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID LEFT OUTER JOIN " & _
                          "                    PNT_Person AS PNT_Person_3 ON EVM_GroupDetail.PersonID = PNT_Person_3.PersonID  LEFT OUTER JOIN PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.Per1 = PNT_Person_2.PersonID   WHERE    EVM_SetEvolution.set_name is not null  " & _
                          "  and PNT_Person_2.ResignStatus = 1 and pnt_person_2.ChkDeletePerson = 1   and PNT_Person_1.ResignStatus = 1 and pnt_person_1.ChkDeletePerson = 1 and PNT_Person_3.ResignStatus = 1 and pnt_person_3.ChkDeletePerson = 1  and PNT_Person.ResignStatus = 1 and pnt_person.ChkDeletePerson = 1     " & _
                          "  and (EVM_PersonEvaluation.PersonID NOT IN " & _
                          "                         (SELECT     PersonID " & _
                          "                           FROM          EVP_MainEvolution " & _
                          "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                              "and EVP_MainEvolution.sendtoper = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                          "                          FROM          EVP_MainEvolution   " & _
                          "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                                "and EVP_MainEvolution.sendtoper = 1  )   " & _
                          "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      " & _
                          "ORDER BY autoid"

                        ' Both CheckBox8 arms share this subject, which replaces the one set by
                        ' the default or the CheckBox3/4/5 chain.
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินตัวเอง"
                    Else

                        ' The caption is set again here because this is the arm reached when
                        ' CheckBox11 is clear; without it the caption would stay at colCaption5.
                        GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเอง"
                        ' Without CheckBox11 there are no status filters and no PNT_Person_3 or
                        ' PNT_Person_2 joins. The same sendtoper = 1 test decides which pairs
                        ' remain.
                        sql = "" & _
                           "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                          "                 PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                          "                 EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                          "                 EVM_PersonEvaluation LEFT OUTER JOIN " & _
                          "                 EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                          "                 PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                          "                 EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                          "                 PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                          "                 PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                          "                 PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE    EVM_SetEvolution.set_name is not null and  " & _
                          " (EVM_PersonEvaluation.PersonID NOT IN " & _
                          "                         (SELECT     PersonID " & _
                          "                           FROM          EVP_MainEvolution " & _
                          "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                              "and EVP_MainEvolution.sendtoper = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                          "                          FROM          EVP_MainEvolution  " & _
                          "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                              "and EVP_MainEvolution.sendtoper = 1  )    " & _
                          "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      " & _
                          "ORDER BY autoid"


                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินตัวเอง"
                    End If
                End If

                ' CheckBox7 overrides CheckBox8 and everything before it when both are checked,
                ' because it assigns sql later. Its subqueries test sendtoper1, and it leaves the
                ' caption unchanged.
                If CheckBox7.Checked = True Then

                    ' The outer WHERE tests PNT_Person, PNT_Person_1 and PNT_Person_2. Status
                    ' tests for PNT_Person_1, PNT_Person_3 and PNT_Person also sit inside the
                    ' parentheses, bound by AND to the first NOT IN only. PNT_Person_3 joins the
                    ' same EVM_GroupDetail.PersonID as PNT_Person, which the outer WHERE already
                    ' tests, so the net status rules match the other CheckBox11 variants.
                    If CheckBox11.Checked = True Then
                        ' The subqueries count EVP_MainEvolution rows with sendtoper1 = 1. Joins
                        ' and selected columns otherwise follow the CheckBox8 query of the same
                        ' CheckBox11 state.
                        sql = "" & _
                            "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                        "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                        "                      EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                        "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                        "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                        "                      PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                        "                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                        "                      PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                        "                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                        "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID  LEFT OUTER JOIN " & _
                        "                         PNT_Person AS PNT_Person_3 ON EVM_GroupDetail.PersonID = PNT_Person_3.PersonID    LEFT OUTER JOIN PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.Per1 = PNT_Person_2.PersonID WHERE    EVM_SetEvolution.set_name is not null and PNT_Person_2.ResignStatus = 1 and pnt_person_2.ChkDeletePerson = 1 " & _
                        " and PNT_Person.ResignStatus = 1 and pnt_person.ChkDeletePerson = 1       and PNT_Person_1.ResignStatus = 1 and pnt_person_1.ChkDeletePerson = 1       and  " & _
                       " (EVM_PersonEvaluation.PersonID NOT IN " & _
                        "                         (SELECT     PersonID " & _
                        "                           FROM          EVP_MainEvolution " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                        "and EVP_MainEvolution.sendtoper1 = 1      ) and PNT_Person_1.ResignStatus = 1 and pnt_person_1.ChkDeletePerson = 1 and PNT_Person_3.ResignStatus = 1 and pnt_person_3.ChkDeletePerson = 1  and PNT_Person.ResignStatus = 1 and pnt_person.ChkDeletePerson = 1   " & _
                         " or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                        "                          FROM          EVP_MainEvolution   " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                        "and EVP_MainEvolution.sendtoper1 = 1  )    " & _
                        "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      " & _
                        "ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินผลพนักงาน"
                    Else
                        ' This is the plain variant: no status filters and no extra person joins,
                        ' with the same sendtoper1 = 1 test.
                        sql = "" & _
                           "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                        "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                        "                      EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                        "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                        "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                        "                      PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                        "                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                        "                      PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                        "                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                        "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE    EVM_SetEvolution.set_name is not null and  " & _
                        " (EVM_PersonEvaluation.PersonID NOT IN " & _
                        "                         (SELECT     PersonID " & _
                        "                           FROM          EVP_MainEvolution " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                        "and EVP_MainEvolution.sendtoper1 = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                        "                          FROM          EVP_MainEvolution  " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                        "and EVP_MainEvolution.sendtoper1 = 1  )    " & _
                        "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      " & _
                        "ORDER BY autoid"
                        ' Both CheckBox7 arms share this subject.
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมินผลพนักงาน"
                    End If
                End If
                ' CheckBox6 runs after CheckBox7 and CheckBox8 and so overrides both. Its queries
                ' count EVP_MainEvolution rows with sendtoper4 = 1, and the caption stays as set
                ' above.
                If CheckBox6.Checked = True Then
                    If CheckBox11.Checked = True Then
                        ' All status tests here, on PNT_Person, PNT_Person_1, PNT_Person_2 through
                        ' Per1 and PNT_Person_3, sit in the outer WHERE. A row with no Per1 person
                        ' is therefore dropped.
                        sql = "" & _
                          "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                         "                      EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                         "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                         "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                         "                      PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                         "                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                         "                      PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                         "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID  LEFT OUTER JOIN " & _
                         "                         PNT_Person AS PNT_Person_3 ON EVM_GroupDetail.PersonID = PNT_Person_3.PersonID  LEFT OUTER JOIN PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.Per1 = PNT_Person_2.PersonID   " & _
                         "WHERE    EVM_SetEvolution.set_name is not null    and PNT_Person_2.ResignStatus = 1 and pnt_person_2.ChkDeletePerson = 1  " & _
                         " and PNT_Person_1.ResignStatus = 1 and pnt_person_1.ChkDeletePerson = 1 and PNT_Person_3.ResignStatus = 1 and pnt_person_3.ChkDeletePerson = 1  and PNT_Person.ResignStatus = 1 and pnt_person.ChkDeletePerson = 1     " & _
                         " and  (EVM_PersonEvaluation.PersonID NOT IN " & _
                         "                         (SELECT     PersonID " & _
                         "                           FROM          EVP_MainEvolution " & _
                         "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ") and EVP_MainEvolution.sendtoper4 = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                         "                          FROM          EVP_MainEvolution   " & _
                         "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.sendtoper4 = 1  )    " & _
                         "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมิน"
                    Else
                        ' This is the plain sendtoper4 variant, without status tests or the
                        ' PNT_Person_2 and PNT_Person_3 joins.
                        sql = "" & _
                          "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                        "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                        "                      EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                        "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                        "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                        "                      PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                        "                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                        "                      PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                        "                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                        "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID   WHERE    EVM_SetEvolution.set_name is not null and  " & _
                        " (EVM_PersonEvaluation.PersonID NOT IN " & _
                        "                         (SELECT     PersonID " & _
                        "                           FROM          EVP_MainEvolution " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                        "and EVP_MainEvolution.sendtoper4 = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                        "                          FROM          EVP_MainEvolution  " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                    "and EVP_MainEvolution.sendtoper4 = 1  )    " & _
                        "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      " & _
                        "ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ยืนยันการประเมิน"
                    End If
                End If

                ' CheckBox9 overrides CheckBox6, CheckBox7, CheckBox8 and the CheckBox3/4/5 chain.
                ' Its subqueries count rows with per1HRProve = 1, and the caption is left as set
                ' above.
                If CheckBox9.Checked = True Then
                    If CheckBox11.Checked = True Then
                        ' This uses the same joins and status tests as the CheckBox6 CheckBox11
                        ' query; only the flag column in both subqueries is per1HRProve.
                        sql = "" & _
                         "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                        "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                        "                      EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                        "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                        "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                        "                      PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                        "                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                        "                      PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                        "                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                        "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID  LEFT OUTER JOIN " & _
                        "                         PNT_Person AS PNT_Person_3 ON EVM_GroupDetail.PersonID = PNT_Person_3.PersonID  LEFT OUTER JOIN PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.Per1 = PNT_Person_2.PersonID   " & _
                        "WHERE    EVM_SetEvolution.set_name is not null    and PNT_Person_2.ResignStatus = 1 and pnt_person_2.ChkDeletePerson = 1  " & _
                        " and PNT_Person_1.ResignStatus = 1 and pnt_person_1.ChkDeletePerson = 1 and PNT_Person_3.ResignStatus = 1 and pnt_person_3.ChkDeletePerson = 1  and PNT_Person.ResignStatus = 1 and pnt_person.ChkDeletePerson = 1     " & _
                        " and  (EVM_PersonEvaluation.PersonID NOT IN " & _
                        "                         (SELECT     PersonID " & _
                        "                           FROM          EVP_MainEvolution " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ") and EVP_MainEvolution.per1HRProve = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                        "                          FROM          EVP_MainEvolution   " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.per1HRProve = 1  )    " & _
                        "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ส่งผลประเมินของพนักงานที่ HR ยืนยันให้พนักงาน"
                    Else
                        ' This is the plain per1HRProve variant with no status tests.
                        sql = "" & _
                       "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                        "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                        "                      EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                        "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                        "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                        "                      PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                        "                      EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                        "                      PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                        "                      PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                        "                      PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE    EVM_SetEvolution.set_name is not null and  " & _
                        " (EVM_PersonEvaluation.PersonID NOT IN " & _
                        "                         (SELECT     PersonID " & _
                        "                           FROM          EVP_MainEvolution " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                        " and EVP_MainEvolution.per1HRProve = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                        "                          FROM          EVP_MainEvolution  " & _
                        "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")" & _
                        "and EVP_MainEvolution.per1HRProve = 1  )    " & _
                        "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      " & _
                        "ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่ส่งผลประเมินของพนักงานที่ HR ยืนยันให้พนักงาน"
                    End If
                End If

                ' CheckBox10 is the last block, so it wins over every other check box outside
                ' CheckBox2. Its subqueries count rows with UserAcepttoAll = 1. In both arms it
                ' writes its own caption to column 5, which replaces any caption set by CheckBox8.
                If CheckBox10.Checked = True Then
                    If CheckBox11.Checked = True Then
                        GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเองรับทราบยืนยันผลประเมินตัวเอง"
                        ' Joins and status tests match the CheckBox8 CheckBox11 query; only the
                        ' flag column in the subqueries differs.
                        sql = "" & _
                     "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                     "                 PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                     "                 EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                     "                 EVM_PersonEvaluation LEFT OUTER JOIN " & _
                     "                 EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                     "                 PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                     "                 EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                     "                 PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                     "                 PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                     "                 PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID LEFT OUTER JOIN " & _
                     "                    PNT_Person AS PNT_Person_3 ON EVM_GroupDetail.PersonID = PNT_Person_3.PersonID    LEFT OUTER JOIN PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.Per1 = PNT_Person_2.PersonID   WHERE    EVM_SetEvolution.set_name is not null  " & _
                     "  and PNT_Person_2.ResignStatus = 1 and pnt_person_2.ChkDeletePerson = 1   and PNT_Person_1.ResignStatus = 1 and pnt_person_1.ChkDeletePerson = 1 and PNT_Person_3.ResignStatus = 1 and pnt_person_3.ChkDeletePerson = 1  and PNT_Person.ResignStatus = 1 and pnt_person.ChkDeletePerson = 1     " & _
                     "  and   (EVM_PersonEvaluation.PersonID NOT IN " & _
                     "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.UserAcepttoAll = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                     "                          FROM          EVP_MainEvolution  " & _
                     "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.UserAcepttoAll = 1  )   " & _
                     "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่รับทราบยืนยันผลการประเมินที่ MGR ส่งมาให้ท่าน"
                    Else
                        GridEX4.RootTable.Columns(5).Caption = "ส่งEmailแจ้งผู้ประเมินตัวเองรับทราบยืนยันผลประเมินตัวเอง"
                        ' This is the plain UserAcepttoAll variant, without status tests or the
                        ' extra person joins.
                        sql = "" & _
                     "SELECT DISTINCT   PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode  as PersonCodeEMP , PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                     "                 PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, " & _
                     "                 EVM_PersonEvaluation.PersonID,  cast(1 as bit) as pt FROM         PNT_Person RIGHT OUTER JOIN " & _
                     "                 EVM_PersonEvaluation LEFT OUTER JOIN " & _
                     "                 EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON  " & _
                     "                 PNT_Person.PersonID = EVM_GroupDetail.PersonID LEFT OUTER JOIN " & _
                     "                 EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                     "                 PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                     "                 PNT_PersonDetail ON PNT_Person_1.PersonID = PNT_PersonDetail.PersonID LEFT OUTER JOIN " & _
                     "                 PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID WHERE    EVM_SetEvolution.set_name is not null and  " & _
                     " (EVM_PersonEvaluation.PersonID NOT IN " & _
                     "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.UserAcepttoAll = 1  ) or EVM_GroupDetail.PersonID  not in ( SELECT     mev_evl  " & _
                     "                          FROM          EVP_MainEvolution  " & _
                     "                          WHERE      (mon_id = " & ccmMonth.Value & ") AND (mev_no = '" & mevNo & "') AND (yea_id = " & cmbYear.Value & ")and EVP_MainEvolution.UserAcepttoAll = 1  )   " & _
                     "  ) and PNT_Person_1.PersonCode  is not null  and PNT_Person.PersonCode  is not null      ORDER BY autoid"
                        txtSubject.Text = "แจ้งเตือนท่านยังไม่รับทราบยืนยันผลการประเมินที่ MGR ส่งมาให้ท่าน"
                    End If
                End If
            End If
            ' Clearing first makes the reload start from an empty table. When ds_Table holds no
            ' "Person" table, Tables("Person") returns Nothing, so Clear throws and the empty
            ' Catch lets the load go ahead.
            Try
                ds_Table.Tables("Person").Clear()
            Catch ex As Exception

            End Try
            ' The grid is bound only after GetDataset has filled ds_Table under the name "Person",
            ' so it shows whatever that table holds after the load.
            Try
                da_Table.GetDataset(ds_Table, sql, "Person", False)
                ' Because binding comes after the load, a failed load leaves the previous
                ' DataSource in place. If that was this same table, the grid now shows it empty,
                ' since the Clear above has already run.
                GridEX4.DataSource = ds_Table.Tables("Person")
            Catch ex As Exception
                ' Any exception from loading or binding ends here with a prompt about choosing
                ' conditions. The exception detail is not shown, and sql and txtSubject keep the
                ' values chosen above.
                MsgBox("กรุณาเลือกเงื่อนไขข้อมูล!!!")
            End Try
        End If
    End Sub

End Class
