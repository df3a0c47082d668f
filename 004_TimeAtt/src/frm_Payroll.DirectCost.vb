' Builds the direct-labour cost rows for one payroll month. It first clears that month's rows in
' tmp_CostJob. It then reads each distinct pairing of person and product group that has
' TAP_WorkPigeon work between C1 and C6, and sums that work over three date windows: C1 to C2, C3
' to C4 and C5 to C6. The account codes come from TAM_GroupProduct2, which is loaded once and
' filtered for each person through a DataView. The form-level fields ds_Table, da_Table, cExecute,
' sqlStr, cmdsqlStr and PgBar carry the state between these steps. Each insert runs in its own
' connExecute transaction, so a failed row is rolled back and reported while the loop moves on.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class frm_Payroll
    Inherits System.Windows.Forms.Form

#Region " Cal_Direct "

    Sub Cal_Direct()
        ' payrollCalFailed is reset on every run and set again only when the month delete fails; a
        ' failed insert further down leaves it False.
        payrollCalFailed = False
        XtraProgressBar1.BarValue = 0

        xgp1.Visible = True
        xgp2.Visible = True

        ' PgBar(0) will hold the number of persons and PgBar(1) the number processed so far;
        ' PgBar(2) is only reset here.
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0


        Dim drPerson As DataRow
        Dim Account_Code, Account_CodeOT As String
        Dim drGroupProduct As DataView
        Dim H3, H2, H1, PH3, PH2, PH1 As Double
        Dim O3, O2, O1, PO3, PO2, PO1 As Double

        Dim FDate, LDate As Date
        Dim sy, sm As String

        Try
            ' Before the first load, Tables("TAM_GroupProduct2") is Nothing, so Clear raises and
            ' the empty Catch lets the first run go on; on later runs it drops the rows from the
            ' earlier run before the reload.
            ds_Table.Tables("TAM_GroupProduct2").Clear()
        Catch ex As Exception
        End Try

        '-------------------------------------------------------------------------------------
        sqlStr = " SELECT *  " & _
        " FROM   TAM_GroupProduct2  "


        ' The whole group table is loaded once and serves as the account-code lookup for every
        ' person in the loop.
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct2")
        '-------------------------------------------------------------------------------------
        sy = MccYear.Text
        ' sy and sm key both the delete and every insert, so all rows of one run share the same
        ' year and month.
        sm = mccMonth.Value

        cExecute = New connExecute
        cExecute.BeginTransaction()

        ' Clearing the month first lets the step be rerun without doubling rows. The delete
        ' commits in its own transaction before any insert. On failure it shows a message and
        ' the step stops before any insert.
        cmdsqlStr = "Delete From tmp_CostJob  Where   Y_ =? and  M_ =?  "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        ' The ? markers are positional, so the order of these calls decides which column each
        ' value fills: @p1 goes to Y_ and @p2 to M_.
        cExecute.sqlParameter_Value("@p1", "I", sy)
        cExecute.sqlParameter_Value("@p2", "I", sm)

        Try
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            '------------------------------
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox("error:" & ex.Message)
            ' Setting the flag and hiding both progress groups before Exit Sub leaves the form as
            ' it is after a finished run, but with nothing inserted.
            payrollCalFailed = True
            xgp1.Visible = False
            xgp2.Visible = False
            Exit Sub
        End Try

        '-----------------------------------------------------------------------------------
        Try
            ' Same first-run guard as for the group table.
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try


        ' Each row is one distinct PersonID, TAM_GroupProduct1ID and TAM_GroupProduct2ID. A person
        ' who worked in two product groups is therefore handled twice, each time with sums limited
        ' to that pair. The C1 to C6 range covers all three windows summed below, and the date
        ' condition is appended with "and" after the clauses from LoginTime.
        sqlStr = " SELECT DISTINCT  TAP_WorkPigeon.PersonID, TAP_WorkPigeon.TAM_GroupProduct1ID, TAP_WorkPigeon.TAM_GroupProduct2ID " & _
            ",PNT_Person.TypeProcessSalary ,PNT_Person.PersonCode  ,PNM_Cmb1.Cmb1Code , PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2Code , PNM_Cmb2.Cmb2NameT  " & _
            LoginTime.sqlForm & _
     " INNER JOIN  TAP_WorkPigeon ON PNT_Person.PersonID = TAP_WorkPigeon.PersonID  " & _
            LoginTime.L_Wh_NoResig & _
     "  and    TAP_WorkPigeon.work_Date Between '" & ConvertDate(C1.Value.Date) & "'   and    '" & ConvertDate(C6.Value.Date) & "'"


        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person")

        drGroupProduct = New DataView(ds_Table.Tables("TAM_GroupProduct2"))

        ' With no rows the loop body never runs, so the division by PgBar(0) below is never
        ' reached with zero.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count

        ' Twenty-two ? markers fill twenty-four columns because SHP and OTP are written as literal
        ' 0. As a result @p20 lands in TypeEmp, @p21 in CM1 and @p22 in CM2.
        cmdsqlStr = "Insert into tmp_CostJob (Y_, M_,TAM_GroupProduct1ID,TAM_GroupProduct2ID,TypeID" & _
                   " ,PersonID ,H1,SH1,H2,SH2,H3,SH3,O1,SO1,O2,SO2,O3,SO3 ,Account_Code ,SHP,OTP ,TypeEmp,CM1,CM2)" & _
                   "values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,0,?,?,?) "

        '-------------------------------------------------------------------------------------------------

        For Each drPerson In ds_Table.Tables("PNT_Person").Rows

            ' DoEvents lets the form repaint the progress bar during the long per-person loop.
            System.Windows.Forms.Application.DoEvents()
            PgBar(1) += 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Example: the 3rd of 12 persons gives Int(3 / 12 * 100) = 25. The bar is only
                ' updated while it is below BarMax.
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                XtraProgressBar1.TextBegin = "Direct.... " & drPerson.Item("PersonCode") & "   "
                XtraProgressBar1.BarPerformStep()
            End If

            ' H holds summed WorkH, PH summed WorkB, O the summed OTnH columns and PO the summed
            ' OTnB columns. The suffixes 1 to 3 are the three date windows.
            H1 = 0
            PH1 = 0
            H2 = 0
            PH2 = 0
            H3 = 0
            PH3 = 0
            O1 = 0
            PO1 = 0
            O2 = 0
            PO2 = 0
            O3 = 0
            PO3 = 0

            Account_Code = ""
            Account_CodeOT = ""


            ' Only the first matching group row is used. With no match both codes stay empty, and
            ' the account test below treats two empty codes as equal.
            drGroupProduct.RowFilter = "TAM_GroupProduct2ID=" & drPerson.Item("TAM_GroupProduct2ID")


            If drGroupProduct.Count > 0 Then
                Account_Code = drGroupProduct(0).Item("Account_Code") & ""
                Account_CodeOT = drGroupProduct(0).Item("Account_CodeOT") & ""
            End If

            '-------------------------------------------------------------------------
            FDate = C1.Value.Date
            LDate = C2.Value.Date

            Try
                ds_Table.Tables("Sum").Clear()
            Catch ex As Exception
            End Try

            Try
                ' An aggregate with no GROUP BY always returns exactly one row, holding NULL sums
                ' when nothing matches. That is why Rows(0) below exists, and & "" turns DBNull
                ' into "", which Val reads as 0.
                sqlStr = " SELECT  Sum (WorkH) as H, Sum (WorkB) as HB " & _
                                 ", sum(OT1B + OT2B +OT3B + OT4B+ OT5B) as OB " & _
                                 ", sum( OT1H + OT2H + OT3H +  OT4H +  OT5H ) as OH  " & _
                       "  From   TAP_WorkPigeon   Where  PersonID =" & drPerson.Item("PersonID") & " and   TAM_GroupProduct1ID=" & drPerson.Item("TAM_GroupProduct1ID") & " and TAM_GroupProduct2ID =" & drPerson.Item("TAM_GroupProduct2ID") & " and   work_Date Between '" & ConvertDate(FDate) & "'   and    '" & ConvertDate(LDate) & "' "

                da_Table.GetDataset(ds_Table, sqlStr, "Sum")
            Catch ex As Exception
                MsgBox("error:select " & ex.Message)
                ' A failed query skips this pairing entirely, including any windows already
                ' summed, and nothing is inserted for it.
                GoTo gonext
            End Try

            '---------------------------------------------------


            H1 = Val(ds_Table.Tables("Sum").Rows(0).Item("H") & "")
            PH1 = Val(ds_Table.Tables("Sum").Rows(0).Item("HB") & "")
            O1 = Val(ds_Table.Tables("Sum").Rows(0).Item("OH") & "")
            PO1 = Val(ds_Table.Tables("Sum").Rows(0).Item("OB") & "")

            FDate = C3.Value.Date
            LDate = C4.Value.Date

            Try
                ds_Table.Tables("Sum").Clear()
            Catch ex As Exception
            End Try

            Try
                sqlStr = " SELECT  Sum (WorkH) as H, Sum (WorkB) as HB " & _
                                 ", sum(OT1B + OT2B +OT3B + OT4B+ OT5B) as OB " & _
                                 ", sum( OT1H + OT2H + OT3H +  OT4H +  OT5H ) as OH  " & _
                       "  From   TAP_WorkPigeon   Where  PersonID =" & drPerson.Item("PersonID") & " and   TAM_GroupProduct1ID=" & drPerson.Item("TAM_GroupProduct1ID") & " and TAM_GroupProduct2ID =" & drPerson.Item("TAM_GroupProduct2ID") & " and   work_Date Between '" & ConvertDate(FDate) & "'   and    '" & ConvertDate(LDate) & "' "

                da_Table.GetDataset(ds_Table, sqlStr, "Sum")
            Catch ex As Exception
                MsgBox("error:select " & ex.Message)
                GoTo gonext
            End Try



            ' Second-window totals, read the same way as the first.
            H2 = Val(ds_Table.Tables("Sum").Rows(0).Item("H") & "")
            PH2 = Val(ds_Table.Tables("Sum").Rows(0).Item("HB") & "")
            O2 = Val(ds_Table.Tables("Sum").Rows(0).Item("OH") & "")
            PO2 = Val(ds_Table.Tables("Sum").Rows(0).Item("OB") & "")

            FDate = C5.Value.Date
            LDate = C6.Value.Date

            Try
                ds_Table.Tables("Sum").Clear()
            Catch ex As Exception
            End Try


            Try
                sqlStr = " SELECT  Sum (WorkH) as H, Sum (WorkB) as HB " & _
                               ", sum(OT1B + OT2B +OT3B + OT4B+ OT5B) as OB " & _
                               ", sum( OT1H + OT2H + OT3H +  OT4H +  OT5H ) as OH  " & _
                     "  From   TAP_WorkPigeon   Where  PersonID =" & drPerson.Item("PersonID") & " and   TAM_GroupProduct1ID=" & drPerson.Item("TAM_GroupProduct1ID") & " and TAM_GroupProduct2ID =" & drPerson.Item("TAM_GroupProduct2ID") & " and   work_Date Between '" & ConvertDate(FDate) & "'   and    '" & ConvertDate(LDate) & "' "

                da_Table.GetDataset(ds_Table, sqlStr, "Sum")
            Catch ex As Exception
                MsgBox("error:select " & ex.Message)
                GoTo gonext
            End Try


            ' Third-window totals, read the same way as the first.
            H3 = Val(ds_Table.Tables("Sum").Rows(0).Item("H") & "")
            PH3 = Val(ds_Table.Tables("Sum").Rows(0).Item("HB") & "")
            O3 = Val(ds_Table.Tables("Sum").Rows(0).Item("OH") & "")
            PO3 = Val(ds_Table.Tables("Sum").Rows(0).Item("OB") & "")
            '-------------------------------------------------------

            H1 = Val(Format(H1 / 60, CkDigi) & "")
            H2 = Val(Format(H2 / 60, CkDigi) & "")
            H3 = Val(Format(H3 / 60, CkDigi) & "")

            O1 = Val(Format(O1 / 60, CkDigi) & "")
            O2 = Val(Format(O2 / 60, CkDigi) & "")
            O3 = Val(Format(O3 / 60, CkDigi) & "")

            ' Negative totals are clamped to 0, so they never reach the table and never count
            ' toward the "any value above zero" tests below.
            If H1 < 0 Then H1 = 0
            If H2 < 0 Then H2 = 0
            If H3 < 0 Then H3 = 0
            If PH1 < 0 Then PH1 = 0
            If PH2 < 0 Then PH2 = 0
            If PH3 < 0 Then PH3 = 0
            If O1 < 0 Then O1 = 0
            If O2 < 0 Then O2 = 0
            If O3 < 0 Then O3 = 0
            If PO1 < 0 Then PO1 = 0
            If PO2 < 0 Then PO2 = 0
            If PO3 < 0 Then PO3 = 0


            ' One combined row is written when the codes match or only one is set. "A"/"A" gives
            ' one row under A. ""/"B" gives one row under B. "A"/"" gives one row under A. ""/""
            ' gives one row with an empty code. "A"/"B" falls to Else and may write two rows.
            If (Account_Code = Account_CodeOT) Or (Account_Code = "" And Not Account_CodeOT = "") Or (Not Account_Code = "" And Account_CodeOT = "") Then

                ' Copies the OT code into the empty normal code, so the ""/"B" case is stored
                ' under B through @p19.
                If Account_Code = "" Then Account_Code = Account_CodeOT

                ' The combined row is skipped when all twelve values are zero.
                If H1 > 0 Or PH1 > 0 Or H2 > 0 Or PH2 > 0 Or H3 > 0 Or PH3 > 0 Or O1 > 0 Or PO1 > 0 Or O2 > 0 Or PO2 > 0 Or O3 > 0 Or PO3 > 0 Then
                    ' A new connExecute for each insert keeps every row in its own transaction,
                    ' apart from the delete and from the other rows.
                    cExecute = New connExecute
                    Try
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.BeginTransaction()
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.sqlParameter_Value("@p1", "I", sy)
                        cExecute.sqlParameter_Value("@p2", "I", sm)
                        cExecute.sqlParameter_Value("@p3", "NM", drPerson.Item("TAM_GroupProduct1ID") & "")
                        cExecute.sqlParameter_Value("@p4", "NM", drPerson.Item("TAM_GroupProduct2ID") & "")
                        cExecute.sqlParameter_Value("@p5", "NV", "Direct")
                        ' TypeID is always "Direct" in this step, whichever branch writes the row.
                        cExecute.sqlParameter_Value("@p6", "NM", drPerson.Item("PersonID"))

                        cExecute.sqlParameter_Value("@p7", "F", H1)
                        cExecute.sqlParameter_Value("@p8", "F", PH1)
                        cExecute.sqlParameter_Value("@p9", "F", H2)
                        cExecute.sqlParameter_Value("@p10", "F", PH2)
                        cExecute.sqlParameter_Value("@p11", "F", H3)
                        cExecute.sqlParameter_Value("@p12", "F", PH3)

                        cExecute.sqlParameter_Value("@p13", "F", O1)
                        cExecute.sqlParameter_Value("@p14", "F", PO1)
                        cExecute.sqlParameter_Value("@p15", "F", O2)
                        cExecute.sqlParameter_Value("@p16", "F", PO2)
                        cExecute.sqlParameter_Value("@p17", "F", O3)
                        cExecute.sqlParameter_Value("@p18", "F", PO3)

                        cExecute.sqlParameter_Value("@p19", "NV", Account_Code)
                        cExecute.sqlParameter_Value("@p20", "NV", drPerson.Item("TypeProcessSalary"))
                        cExecute.sqlParameter_Value("@p21", "NV", drPerson.Item("Cmb1Code") & " " & drPerson.Item("Cmb1NameT"))
                        cExecute.sqlParameter_Value("@p22", "NV", drPerson.Item("Cmb2Code") & " " & drPerson.Item("Cmb2NameT"))

                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        '------------------------------
                    Catch ex As Exception
                        ' A failure rolls back only this row and shows a message, and the loop
                        ' carries on with the next person.
                        cExecute.Rollback()
                        MsgBox("error:cExecute " & ex.Message)

                    End Try
                End If

            Else

                ' With two different codes, work hours go into a row under Account_Code with all
                ' six OT columns written as 0.
                If H1 > 0 Or PH1 > 0 Or H2 > 0 Or PH2 > 0 Or H3 > 0 Or PH3 > 0 Then
                    cExecute = New connExecute
                    Try
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.BeginTransaction()
                        cExecute.cmdConnection()
                        cExecute.Transaction()

                        cExecute.sqlParameter_Value("@p1", "I", sy)
                        cExecute.sqlParameter_Value("@p2", "I", sm)
                        cExecute.sqlParameter_Value("@p3", "NM", drPerson.Item("TAM_GroupProduct1ID") & "")
                        cExecute.sqlParameter_Value("@p4", "NM", drPerson.Item("TAM_GroupProduct2ID") & "")
                        cExecute.sqlParameter_Value("@p5", "NV", "Direct")
                        cExecute.sqlParameter_Value("@p6", "NM", drPerson.Item("PersonID"))

                        cExecute.sqlParameter_Value("@p7", "F", H1)
                        cExecute.sqlParameter_Value("@p8", "F", PH1)
                        cExecute.sqlParameter_Value("@p9", "F", H2)
                        cExecute.sqlParameter_Value("@p10", "F", PH2)
                        cExecute.sqlParameter_Value("@p11", "F", H3)
                        cExecute.sqlParameter_Value("@p12", "F", PH3)

                        cExecute.sqlParameter_Value("@p13", "F", 0)
                        cExecute.sqlParameter_Value("@p14", "F", 0)
                        cExecute.sqlParameter_Value("@p15", "F", 0)
                        cExecute.sqlParameter_Value("@p16", "F", 0)
                        cExecute.sqlParameter_Value("@p17", "F", 0)
                        cExecute.sqlParameter_Value("@p18", "F", 0)
                        cExecute.sqlParameter_Value("@p19", "NV", Account_Code)
                        cExecute.sqlParameter_Value("@p20", "NV", drPerson.Item("TypeProcessSalary"))
                        cExecute.sqlParameter_Value("@p21", "NV", drPerson.Item("Cmb1Code") & " " & drPerson.Item("Cmb1NameT"))
                        cExecute.sqlParameter_Value("@p22", "NV", drPerson.Item("Cmb2Code") & " " & drPerson.Item("Cmb2NameT"))

                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        '------------------------------
                    Catch ex As Exception
                        cExecute.Rollback()
                        MsgBox("error:cExecute " & ex.Message)

                    End Try
                End If

                ' OT goes into a second row under Account_CodeOT with all six work-hour columns
                ' written as 0. Each of the two rows is written only when its own group has a
                ' value above zero.
                If O1 > 0 Or PO1 > 0 Or O2 > 0 Or PO2 > 0 Or O3 > 0 Or PO3 > 0 Then
                    cExecute = New connExecute
                    Try
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.BeginTransaction()
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.sqlParameter_Value("@p1", "I", sy)
                        cExecute.sqlParameter_Value("@p2", "I", sm)
                        cExecute.sqlParameter_Value("@p3", "NM", drPerson.Item("TAM_GroupProduct1ID") & "")
                        cExecute.sqlParameter_Value("@p4", "NM", drPerson.Item("TAM_GroupProduct2ID") & "")
                        cExecute.sqlParameter_Value("@p5", "NV", "Direct")
                        cExecute.sqlParameter_Value("@p6", "NM", drPerson.Item("PersonID"))

                        cExecute.sqlParameter_Value("@p7", "F", 0)
                        cExecute.sqlParameter_Value("@p8", "F", 0)
                        cExecute.sqlParameter_Value("@p9", "F", 0)
                        cExecute.sqlParameter_Value("@p10", "F", 0)
                        cExecute.sqlParameter_Value("@p11", "F", 0)
                        cExecute.sqlParameter_Value("@p12", "F", 0)

                        cExecute.sqlParameter_Value("@p13", "F", O1)
                        cExecute.sqlParameter_Value("@p14", "F", PO1)
                        cExecute.sqlParameter_Value("@p15", "F", O2)
                        cExecute.sqlParameter_Value("@p16", "F", PO2)
                        cExecute.sqlParameter_Value("@p17", "F", O3)
                        cExecute.sqlParameter_Value("@p18", "F", PO3)
                        cExecute.sqlParameter_Value("@p19", "NV", Account_CodeOT)
                        cExecute.sqlParameter_Value("@p20", "NV", drPerson.Item("TypeProcessSalary"))
                        cExecute.sqlParameter_Value("@p21", "NV", drPerson.Item("Cmb1Code") & " " & drPerson.Item("Cmb1NameT"))
                        cExecute.sqlParameter_Value("@p22", "NV", drPerson.Item("Cmb2Code") & " " & drPerson.Item("Cmb2NameT"))
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        '------------------------------
                    Catch ex As Exception
                        ' As with the hours row, only this OT row is rolled back and the loop
                        ' continues.
                        cExecute.Rollback()
                        MsgBox("error:cExecute " & ex.Message)

                    End Try
                End If
            End If
' Every GoTo from a failed sum query lands here and moves straight on to the next pairing.
gonext:
        Next drPerson

        ' The progress groups are hidden once the loop ends, including when PNT_Person came back
        ' empty.
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

#End Region

End Class
