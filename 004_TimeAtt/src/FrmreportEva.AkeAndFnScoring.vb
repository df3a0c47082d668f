' Recalculates evaluation scores and grades for every EVP_MainEvolution record of the year,
' evaluation number and month chosen on the form. processAKE averages each record's bonus and
' base-up points with a record from another month and grades both. processAckVSTFN builds a final
' point from three weighted parts, grades it and stores it with a per1 value. Both routines reload
' ds1's "Cploop1" table, call getgrade before reading dschk's "EVM_Grade" bands, and write back
' one record at a time. Both drive the shared progress bar and GroupBox1, and report the last
' error or a success message at the end.
Imports System.Data.SqlClient


Partial Public Class FrmreportEva
    Inherits System.Windows.Forms.Form

    '----------------------------------คำนวนการประเมิน
    Private Sub processAKE()
        ' getgrade runs first because the grade loops below read dschk.Tables("EVM_Grade") for
        ' every row.
        getgrade()
        Dim CurPoint As Double
        Dim Finalpoint As Double
        Dim Baseuppoint As Double
        Dim st(2) As Long
        Dim sSql As String
        Dim updateError As String = ""

        ' Loads only the records for the selected year, evaluation number and month. Each returned
        ' row is then scored and updated by its mev_id.
        sSql = "SELECT  " & _
        " distinct mev_evl,PersonID ,mev_code, Finalpoint , Baseuppoint,set_id ,yea_id,mev_no,mon_id,mev_id" & _
        " FROM         EVP_MainEvolution  where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & _
        "  and mon_id = " & ccmMonth.Value & "   order by mev_code  "

        Try
            ' The Try absorbs the error raised when "Cploop1" does not exist yet, as on the first
            ' run.
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, sSql, "Cploop1", False)
        CurPoint = 0
        st(0) = 0
        st(1) = 0
        st(2) = 0
        ' st(0) holds the total row count and st(1) counts rows done, so the bar shows a
        ' percentage.
        st(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each row As DataRow In ds1.Tables("Cploop1").Rows
            Dim strFilter As String
            Dim dt As DataTable
            Dim finalpoint1 As Double
            Dim Baseuppoint1 As Double
            Dim Finalpoint2 As Double
            Dim Baseuppoint2 As Double
            Dim Finalpoint3 As Double

            CurPoint = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            finalpoint1 = 0
            Baseuppoint1 = 0
            Finalpoint2 = 0
            Baseuppoint2 = 0

            Application.DoEvents()
            st(1) = st(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' With 8 rows, the third row sets the bar to Int(3 / 8 * 100) = 37.
                XtraProgressBar1.BarValue = CInt(Int((st(1) / st(0)) * 100))
                XtraProgressBar1.TextBegin = "คำนวนการประเมินคะแนนและเกรด...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            'ประเมินตนเอง
            Dim point As Double = 0

            ' Finds the same person, evaluator (mev_evl) and set in any other month of the same
            ' year and evaluation number. Only the first returned row is used below.
            sSql = "SELECT   distinct  Finalpoint , Baseuppoint   FROM         EVP_MainEvolution  where  EVP_MainEvolution.yea_id = " & cmbYear.Value & " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & _
            "  and EVP_MainEvolution.mon_id <> " & ccmMonth.Value & "  and  EVP_MainEvolution.mev_evl = " & row("mev_evl") & "  and EVP_MainEvolution.Set_id = " & row("Set_id") & " " & _
              "   and EVP_MainEvolution.personid = " & row("personid") & "   "

            Try
                ds1.Tables("FCploop1").Clear()
            Catch ex As Exception
            End Try


            Try
                dac.GetDataset(ds1, sSql, "FCploop1", False)
            Catch ex As Exception
                updateError = ex.Message
                ' If the lookup fails, the row is skipped without an update and the error is kept
                ' for the final message.
                Continue For
            End Try

            If row("mev_code") = "A31" Then
                MsgBox("111")
            End If

            Try
                Finalpoint = Val(row("Finalpoint"))
            Catch ex As Exception
                Finalpoint = 0
            End Try
            Try
                Baseuppoint = Val(row("Baseuppoint"))
            Catch ex As Exception
                Baseuppoint = 0
            End Try

            Try
                ' A current Finalpoint of 80 and an other-month value of 70 give 75. If no
                ' other-month row exists, Rows(0) throws and the averaged point becomes 0, not the
                ' current value.
                Finalpoint2 = (Finalpoint + Val(ds1.Tables("FCploop1").Rows(0)("Finalpoint"))) / 2
            Catch ex As Exception
                Finalpoint2 = 0
            End Try
            Finalpoint = Finalpoint2

            Try
                Baseuppoint2 = (Baseuppoint + Val(ds1.Tables("FCploop1").Rows(0)("Baseuppoint"))) / 2
            Catch ex As Exception
                Baseuppoint2 = 0
            End Try
            Baseuppoint = Baseuppoint2

            '--------------------------------------------------------------

            Dim ArrFind As New ArrayList
            Dim Gradeid As Integer
            Dim Gradename As String = ""
            ' Takes the first grade band whose inclusive start and end contain the point. If no
            ' band matches, Gradename stays empty.
            For Each row2 As DataRow In dschk.Tables("EVM_Grade").Rows
                Gradeid = 0
                Dim pointst As Double = row2("gde_startpoint")
                Dim pointend As Double = row2("gde_endpoint")
                If Finalpoint >= pointst And Finalpoint <= pointend Then
                    Gradeid = row2("gde_id")
                    Gradename = row2("gde_name")
                    Exit For
                End If
            Next

            ' Same band lookup, applied to the averaged base-up point.
            Dim Gradename2 As String = ""
            For Each row2 As DataRow In dschk.Tables("EVM_Grade").Rows
                Gradeid = 0
                Dim pointst As Double = row2("gde_startpoint")
                Dim pointend As Double = row2("gde_endpoint")
                If Baseuppoint >= pointst And Baseuppoint <= pointend Then
                    Gradeid = row2("gde_id")
                    Gradename2 = row2("gde_name")
                    Exit For
                End If
            Next


            Try
                ' Single quotes in grade names are doubled so they stay inside the SQL string
                ' literals.
                sSql = "Update  EVP_MainEvolution set  FinalBonus =  " & Finalpoint & "  ,      " & _
                          "finalGradeBonus   = '" & Replace(Gradename, "'", "''") & "'   ,FinalBaseup =  " & Baseuppoint & "  ,      " & _
                          "finalGradeBaseup   = '" & Replace(Gradename2, "'", "''") & "'     where mev_id = " & row("mev_id") & " "

                cExecute.sqlStr = sSql
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                updateError = ex.Message
            End Try

        Next
        '-----------------------------------
        'คำนวนเกรดปิด
        '------------------------------------------------
        If updateError <> "" Then
            ' updateError holds only the most recent failure message, so one failed row replaces
            ' the success message.
            MsgBox(updateError)
        Else
            MsgBox("คำนวนเรียบร้อย")
        End If
        GroupBox1.Visible = False

        XtraProgressBar1.Visible = False
        ' The button is re-enabled whether or not any row failed.
        Button11.Enabled = True
    End Sub
    '----------------------------------------------------
    Private Sub processAckVSTFN()


        ' Adds the per1 column that the updates below write. Once the column exists, ALTER TABLE
        ' fails and the empty Catch ignores it, so each run can repeat this step.
        Try
            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution" & _
            " Add per1    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        ' Loads the grade bands read by the lookup loop below.
        getgrade()
        Dim CurPoint As Double
        Dim Finalpoint As Double
        Dim st(2) As Long
        Dim updateError As String = ""

        Dim sSql As String

        ' s1point and s1pointfull are selected here because part 1 is computed from the row
        ' itself.
        sSql = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id,mev_id ,s1point ,s1pointfull" & _
        " FROM         EVP_MainEvolution  where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & _
        "  and mon_id = " & ccmMonth.Value & "   order by mev_code  "

        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, sSql, "Cploop1", False)
        CurPoint = 0
        st(0) = 0
        st(1) = 0
        st(2) = 0
        st(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        For Each row As DataRow In ds1.Tables("Cploop1").Rows
            Dim strFilter As String
            Dim dt As DataTable
            Dim Baseuppoint1 As Double
            Dim Finalpoint2 As Double
            Dim Baseuppoint2 As Double

            Dim s1part As Double
            Dim s2part As Double
            Dim s3part As Double
            Dim fn_point1 As Double
            Dim fn_point2 As Double
            Dim fn_point3 As Double
            CurPoint = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            Baseuppoint1 = 0
            Finalpoint2 = 0
            Baseuppoint2 = 0
            Finalpoint = 0

            Application.DoEvents()
            st(1) = st(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = CInt(Int((st(1) / st(0)) * 100))
                XtraProgressBar1.TextBegin = "คำนวนการประเมินคะแนนและเกรด...   "
                XtraProgressBar1.BarPerformStep(False)
            End If
            '----------------------------------------------
            sSql = "select *  from  EVM_SetEvolution where  set_id = " & row("set_id") & ""
            Try
                dschk.Tables("3part").Clear()
            Catch ex As Exception
            End Try
            ' set_s1, set_s2 and set_s3 are the percentage weights of the three parts. A missing
            ' set row or value turns its weight into 0.
            dachk.GetDataset(dschk, sSql, "3part", False)
            Try
                s1part = dschk.Tables("3part").Rows(0)("set_s1")
            Catch ex As Exception
                s1part = 0
            End Try

            Try
                s2part = dschk.Tables("3part").Rows(0)("set_s2")
            Catch ex As Exception
                s2part = 0
            End Try

            Try
                s3part = dschk.Tables("3part").Rows(0)("set_s3")
            Catch ex As Exception
                s3part = 0
            End Try

            fn_point1 = 0
            ' A zero weight skips part 1. Example: s1point 45 of s1pointfull 60 is 75 percent, and
            ' with set_s1 = 40 this gives 40 * 75 / 100 = 30. Any conversion or division error
            ' leaves the part at 0.
            If s1part <> 0 Then
                Try
                    fn_point1 = (row("s1point") * 100) / row("s1pointfull")
                    fn_point1 = (Val(s1part) * fn_point1 / 100)
                Catch ex As Exception
                    fn_point1 = 0
                End Try
            End If
            '--------------ส่วน2-----------------
            sSql = "select  Sum(EVP_DetailEvolution.dev_pointsum) as Point ,Sum(EVP_Header_SetEvolution.hes_point* EVP_Header_SetEvolution.hes_weigth) as pontfull   " & _
            "FROM             EVP_DetailEvolution LEFT OUTER JOIN                             EVP_Header_SetEvolution ON  EVP_DetailEvolution.hes_id =  EVP_Header_SetEvolution.hes_id" & _
            " where  mev_id = " & row("mev_id") & ""
            Try
                dschk.Tables("DetailEvolution").Clear()
            Catch ex As Exception
            End Try
            Try
                dachk.GetDataset(dschk, sSql, "DetailEvolution", False)
            Catch ex As Exception
                updateError = ex.Message
                Continue For
            End Try
            Try
                ' Part 2 compares the sum of this record's detail points with the weighted full
                ' marks. Example: 180 of 240 is 75 percent. SUM over no rows returns NULL, and
                ' CDbl then throws, so the Catch sets the part to 0.
                fn_point2 = (CDbl(dschk.Tables("DetailEvolution").Rows(0)("Point")) * 100) / CDbl(dschk.Tables("DetailEvolution").Rows(0)("pontfull"))
                ' A Double division by zero gives NaN or Infinity rather than an exception, so
                ' those results are reset to 0 here.
                If Double.IsNaN(fn_point2) OrElse Double.IsInfinity(fn_point2) Then fn_point2 = 0
                ' Format rounds to two decimals as a string, which is converted back to Double.
                ' Example: with a weight of 30 and 75 percent, the part is 22.5.
                fn_point2 = Format((Val(s2part) * fn_point2 / 100), "#####.##")
            Catch ex As Exception
                fn_point2 = 0
            End Try
            '--------------ส่วน3-----------------
            sSql = " select Sum(mev_sumpoint * hes_weigth) as Point ,Sum(hes_point* hes_weigth) as pontfull from     EVP_MainEvolutionBySeft  where  yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & _
            "  and mon_id = " & ccmMonth.Value & " and set_id = " & row("set_id") & "  and mev_evl = " & row("mev_evl") & "   and PersonID  = " & row("PersonID") & _
            " "
            Try
                dschk.Tables("KPI").Clear()
            Catch ex As Exception

            End Try
            Try
                ' A failed load is ignored. The table was cleared just before, so Rows(0) below
                ' throws and part 3 becomes 0 rather than reusing the previous row's data.
                dachk.GetDataset(dschk, sSql, "KPI", False)
            Catch ex As Exception

            End Try
            Try
                ' Part 3 sums the weighted self-evaluation KPI points for the same person,
                ' evaluator, set and period. It is scaled like part 2: 60 of 80 is 75 percent, and
                ' a weight of 30 gives 22.5.
                fn_point3 = (CDbl(dschk.Tables("KPI").Rows(0)("Point")) * 100) / CDbl(dschk.Tables("KPI").Rows(0)("pontfull"))
                If Double.IsNaN(fn_point3) OrElse Double.IsInfinity(fn_point3) Then fn_point3 = 0
                fn_point3 = Format((Val(s3part) * fn_point3 / 100), "#####.##")
            Catch ex As Exception
                fn_point3 = 0
            End Try


            '--------------------------------------------------------------
            Dim finalpoint1 As Double = 0
            Try
                ' The final point is the sum of the three weighted parts rounded to two decimals.
                ' For example, 30 + 22.5 + 22.5 = 75.
                Finalpoint = Format(Val(fn_point1 + fn_point2 + fn_point3), "#####.##")
            Catch ex As Exception
                Finalpoint = 0
            End Try
            '---------------------------------------------------------------

            sSql = " SELECT        EVM_PersonEvaluation.per1 FROM            EVM_GroupDetail RIGHT OUTER JOIN EVM_PersonEvaluation ON EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id " & _
            " where   EVM_GroupDetail.personid = " & row("mev_evl") & "   and  EVM_PersonEvaluation.PersonID  = " & row("PersonID") & " "


            Try
                dschk.Tables("per1fn").Clear()
            Catch ex As Exception

            End Try

            Try
                ' Looks up per1 where the group detail person is this row's evaluator and the
                ' evaluation person is this row's person. The first match is used, and no match
                ' gives 0.
                dachk.GetDataset(dschk, sSql, "per1fn", False)
                finalpoint1 = 0
            Catch ex As Exception

            End Try
            Try
                finalpoint1 = dschk.Tables("per1fn").Rows(0)("per1")
            Catch ex As Exception
                finalpoint1 = 0
            End Try


            Dim ArrFind As New ArrayList
            Dim Gradeid As Integer
            Dim Gradename As String = ""
            ' Gradeid is reset on every band, so it stays 0 when no band contains the final point.
            ' That 0 is written to gde_id.
            For Each row2 As DataRow In dschk.Tables("EVM_Grade").Rows
                Gradeid = 0
                Dim pointst As Double = row2("gde_startpoint")
                Dim pointend As Double = row2("gde_endpoint")
                If Finalpoint >= pointst And Finalpoint <= pointend Then
                    Gradeid = row2("gde_id")
                    Gradename = row2("gde_name")
                    Exit For
                End If
            Next
            Try
                ' Stores the three parts, the final point, grade name and grade id for this record
                ' only, keyed by mev_id.
                sSql = "Update  EVP_MainEvolution set  per1 = " & finalpoint1 & "   , fn_point1 = " & fn_point1 & "      ,  fn_point2 = " & fn_point2 & "  ,   fn_point3 = " & fn_point3 & "  " & _
                    ",    finalpoint =  " & Finalpoint & "    ,     Grade_Name   = '" & Replace(Gradename, "'", "''") & "' , gde_id = " & Gradeid & "  where mev_id = " & row("mev_id") & " "

                cExecute.sqlStr = sSql
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                updateError = ex.Message
            End Try
            Try
                ' per1 is written again on its own, with errors ignored. It is still saved even
                ' when the full update above fails.
                sSql = "Update  EVP_MainEvolution set  per1 = " & finalpoint1 & "    where mev_id = " & row("mev_id") & " "

                cExecute.sqlStr = sSql
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        Next

        '-----------------------------------
        'คำนวนเกรดปิด
        '------------------------------------------------
        If updateError <> "" Then
            ' As in processAKE, only the last error message is shown, and only when at least one
            ' step recorded an error.
            MsgBox(updateError)
        Else
            MsgBox("คำนวนเรียบร้อย")
        End If
        GroupBox1.Visible = False

        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub
End Class
