' Computes each staff evaluation's final score and grade for the year, evaluation number and month
' chosen on the form, then writes them back to EVP_MainEvolution. Both routines read the matching
' main-evaluation rows into ds1, and for each row load its weighting set into dschk. They turn up
' to four sub-scores into percentages scaled by those weights, sum them, and pick a grade from the
' EVM_Grade table held in dschk. processAckVSTpig adds a fourth component from
' EVP_MainEvolutionBySeftFarmMA and stores it in set_4pig; processAckVST uses three. Both drive
' XtraProgressBar1 and GroupBox1 while running and re-enable Button11 when done.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.ReportSource
Partial Public Class FrmreportEva
    Inherits System.Windows.Forms.Form

#Region "คำนวนประเมินบุคคล"
#Region "คำนวนประเมินบุคคล แบบโดยไม่ต้อง Motage"
    ''' <summary>
    ''' Four-part scoring: S1 from the row's own s1point/s1pointfull, S2 from detail items, S3 from
    ''' EVP_MainEvolutionBySeft and S4 from EVP_MainEvolutionBySeftFarmMA. Each is weighted by
    ''' set_s1 to set_s4 of the row's evaluation set, and the S4 value is also saved separately.
    ''' getgrade is called first; the grade lookup further down reads dschk's EVM_Grade table.
    ''' </summary>
    Private Sub processAckVSTpig()
        Call getgrade()
        Dim ssql1 As String
        Dim dt As DataTable
        Dim ii As Double
        Dim Currecord(2) As Long
        Dim rs As String
        Dim weigthtotal As Double
        ' DISTINCT over these columns gives one row per evaluation record for the period; Val on
        ' Txtno turns non-numeric text into 0, so the query then matches mev_no = 0.
        ssql1 = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id,mev_id ,s1point ,s1pointfull FROM         EVP_MainEvolution " _
        & " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   order by mev_code  "
        Try
            ' On the first run the Cploop1 table may not exist yet, so Tables returns Nothing and
            ' Clear throws; the empty Catch ignores that and GetDataset creates the table.
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, ssql1, "Cploop1", False)
        ii = 0


        Currecord(0) = 0
        Currecord(1) = 0
        Currecord(2) = 0
        ' Currecord(0) holds the total row count and Currecord(1) counts processed rows; together
        ' they give the progress percentage.
        Currecord(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        '==============การประเมิน
        Dim SumAllgdpoint As Double
        Dim A_Appraiseegdpoint As Double
        Dim A_Jointgdpoint As Double
        Dim A_Managergdpoint As Double
        Dim geIDTemp As Integer
        Dim geNameTemp As String
        Dim ResultPointTempAppraisee As Double
        Dim Rs1 As System.Data.DataRow
        Dim ArrayGradRule As ArrayList
        Dim SetS1, SetS2, SetS3, Sets4 As Double
        Dim SetS1point As Double
        Dim tmp3, tmp5, tmpKPI6 As Double
        Dim KPI4point As Double
        Dim updateError As String = ""
        For Each Rs1 In ds1.Tables("Cploop1").Rows
            ResultPointTempAppraisee = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            A_Appraiseegdpoint = 0
            A_Jointgdpoint = 0
            A_Managergdpoint = 0
            SumAllgdpoint = 0
            ' DoEvents lets the form repaint the progress bar during this long synchronous loop on
            ' the UI thread.
            Application.DoEvents()

            Currecord(1) = Currecord(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percent done is truncated, e.g. 3 of 8 rows gives Int(37.5) = 37; the bar is
                ' only advanced while it is below BarMax.
                XtraProgressBar1.BarValue = Int(Currecord(1) / Currecord(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินคะแนนและเกรด...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            ssql1 = "select *  from  EVM_SetEvolution where  set_id = " & Rs1("set_id") & ""
            Try
                dschk.Tables("3part").Clear()
            Catch ex As Exception

            End Try

            ' Each row's evaluation set is reloaded from EVM_SetEvolution, so rows in different
            ' sets get their own weights.
            dachk.GetDataset(dschk, ssql1, "3part", False)
            Try
                ' Each weight falls back to 0 when the set has no row or the column is null, which
                ' removes that component from the total.
                SetS1 = dschk.Tables("3part").Rows(0)("set_s1")  '///ตรวจสอบคะแนน  /////
            Catch ex As Exception
                SetS1 = 0
            End Try
            Try
                SetS2 = dschk.Tables("3part").Rows(0)("set_s2")  '///ตรวจสอบคะแนน  /////
            Catch ex As Exception
                SetS2 = 0
            End Try
            Try
                SetS3 = dschk.Tables("3part").Rows(0)("set_s3")  '///ตรวจสอบคะแนน  /////
            Catch ex As Exception
                SetS3 = 0
            End Try
            Try
                Sets4 = dschk.Tables("3part").Rows(0)("set_s4")  '///ตรวจสอบคะแนน  /////
            Catch ex As Exception
                Sets4 = 0
            End Try

            '========ข้อมูล 1 vsT

            tmp3 = 0

            ' S1 is the row's s1point as a share of s1pointfull, scaled by set_s1: s1point 40 of
            ' 50 is 80%, and with set_s1 = 30 that gives 24. A null value throws and the score
            ' becomes 0.
            If SetS1 <> 0 Then

                Try
                    tmp3 = (Rs1("s1point") * 100) / Rs1("s1pointfull")
                    tmp3 = (Val(SetS1) * tmp3) / 100
                Catch ex As Exception
                    tmp3 = 0
                End Try

            End If
            ' Sums the record's item points against the full mark of each header item times its
            ' weight; with the LEFT JOIN, a detail row without a header still adds to Point but
            ' adds nothing to pontfull.
            ssql1 = "select  Sum(EVP_DetailEvolution.dev_pointsum) as Point ,Sum(EVP_Header_SetEvolution.hes_point* EVP_Header_SetEvolution.hes_weigth) as pontfull " _
                 & "  FROM             EVP_DetailEvolution LEFT OUTER JOIN                             EVP_Header_SetEvolution ON  EVP_DetailEvolution.hes_id =  EVP_Header_SetEvolution.hes_id" _
            & " where  mev_id = " & Rs1("mev_id") & ""
            Try
                dschk.Tables("DetailEvolution").Clear()
            Catch ex As Exception

            End Try

            ' If this query fails, the error is remembered and the row is skipped entirely, so its
            ' finalpoint and grade are left unchanged.
            Try
                dachk.GetDataset(dschk, ssql1, "DetailEvolution", False)
            Catch ex As Exception
                updateError = ex.Message
                Continue For
            End Try
            Try
                ' SUM over no rows returns NULLs, so CDbl throws and S2 becomes 0. A zero pontfull
                ' yields NaN or Infinity, which is reset to 0. Example: 45 of 60 gives 75%, and
                ' with set_s2 = 40 that is 30.
                tmp5 = (CDbl(dschk.Tables("DetailEvolution").Rows(0)("Point")) * 100) / CDbl(dschk.Tables("DetailEvolution").Rows(0)("pontfull"))
                If Double.IsNaN(tmp5) OrElse Double.IsInfinity(tmp5) Then tmp5 = 0
                tmp5 = (Val(SetS2) * tmp5) / 100
            Catch ex As Exception
                tmp5 = 0
            End Try

            '------KPI 
            ssql1 = " select Sum(mev_sumpoint * hes_weigth) as Point ,Sum(hes_point* hes_weigth) as pontfull " _
    & "from     EVP_MainEvolutionBySeft  where  yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & _
    " and set_id = " & Rs1("set_id") & "  and mev_evl = " & Rs1("mev_evl") & "   and PersonID  = " & Rs1("PersonID") & " "
            ' S3 compares weighted self-evaluation points with the weighted full marks for the
            ' same person, set, evaluator, period and number. A failed query is ignored, and the
            ' empty table then drives the score to 0.
            Try
                dschk.Tables("KPI").Clear()
            Catch ex As Exception

            End Try
            Try
                dachk.GetDataset(dschk, ssql1, "KPI", False)
            Catch ex As Exception

            End Try
            Try
                tmpKPI6 = (CDbl(dschk.Tables("KPI").Rows(0)("Point")) * 100) / CDbl(dschk.Tables("KPI").Rows(0)("pontfull"))
                If Double.IsNaN(tmpKPI6) OrElse Double.IsInfinity(tmpKPI6) Then tmpKPI6 = 0
                tmpKPI6 = (Val(SetS3) * tmpKPI6) / 100
            Catch ex As Exception
                tmpKPI6 = 0
            End Try

            ' S4 has the same shape as S3 but reads EVP_MainEvolutionBySeftFarmMA and is weighted
            ' by set_s4.
            ssql1 = " select Sum(mev_sumpoint * hes_weigth) as Point ,Sum(hes_point* hes_weigth) as pontfull " _
    & "from     EVP_MainEvolutionBySeftFarmMA  where  yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & _
    " and set_id = " & Rs1("set_id") & "  and mev_evl = " & Rs1("mev_evl") & "   and PersonID  = " & Rs1("PersonID") & " "
            Try
                dschk.Tables("KPI4").Clear()
            Catch ex As Exception

            End Try
            Try
                dachk.GetDataset(dschk, ssql1, "KPI4", False)
            Catch ex As Exception

            End Try
            Try
                KPI4point = (CDbl(dschk.Tables("KPI4").Rows(0)("Point")) * 100) / CDbl(dschk.Tables("KPI4").Rows(0)("pontfull"))
                If Double.IsNaN(KPI4point) OrElse Double.IsInfinity(KPI4point) Then KPI4point = 0
                ' The S4 result is kept both inside the total and on its own for the set_4pig
                ' column.
                KPI4point = (Val(Sets4) * KPI4point) / 100
            Catch ex As Exception
                KPI4point = 0
            End Try

            ''''''''''''''*******คำนวนแบบกรีด คะแนน 1*******'''''''''''''
            SetS1point = 0

            Try
                ' The total is the sum of the already weighted parts, e.g. 24 + 30 + 15 + 8 = 77;
                ' if set_s1 to set_s4 add up to 100, the total lies on a 0 to 100 scale.
                SumAllgdpoint = Val(tmp3 + tmp5 + tmpKPI6 + KPI4point)
            Catch ex As Exception
                SumAllgdpoint = 0
            End Try

            ArrayGradRule = New ArrayList
            geNameTemp = ""
            ' Grade rows are checked in table order and the first range that contains the total
            ' wins. If no range matches, gde_id is 0 and the grade name is empty.
            For Each RGrade As DataRow In dschk.Tables("EVM_Grade").Rows
                geIDTemp = 0
                Dim StartPoinGrade As Double = RGrade("gde_startpoint")
                Dim EndPoinGrade As Double = RGrade("gde_endpoint")
                ' Both bounds are inclusive, so when one range ends at 80 and the next starts at
                ' 80, a total of exactly 80 takes the earlier row.
                If (SumAllgdpoint >= StartPoinGrade And SumAllgdpoint <= EndPoinGrade) Then
                    geIDTemp = RGrade("gde_id")
                    geNameTemp = RGrade("gde_name")
                    Exit For
                End If

            Next

            '+++++++ update การประเมิน ,ผลการประเมิน+++++++++++++
            Try


                ' A zero total always gets a blank grade name, while gde_id keeps whatever range
                ' matched 0.
                If SumAllgdpoint = 0 Then geNameTemp = ""

                ' Single quotes in the grade name are doubled so the name stays inside the SQL
                ' string literal.
                ssql1 = "Update  EVP_MainEvolution set finalpoint =  " & SumAllgdpoint & " , set_4pig = " & _
                KPI4point & "   ,     Grade_Name   = '" & Replace(geNameTemp, "'", "''") & "' , gde_id = " & geIDTemp & "  where mev_id = " & Rs1("mev_id") & " "


                ' A failed update is recorded and the loop moves on. The message at the end then
                ' shows the error.
                ModulClass.cExecute.sqlStr = ssql1
                ' For each record, the helper gets its connection, opens a transaction, runs the
                ' update and commits, in that order; an exception anywhere only records the
                ' message.
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                updateError = ex.Message
            End Try


            '***********END*****************
        Next
        ' updateError holds only the most recent failure, so one message box reports either that
        ' error or the success text.
        If updateError <> "" Then
            MsgBox(updateError)
        Else
            MsgBox("คำนวนเรียบร้อย")
        End If
        ' Hides the progress UI and re-enables Button11 for the next run.
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub
#End Region
    ''' <summary>
    ''' Three-part scoring with the same steps as processAckVSTpig but without the S4 farm
    ''' component; the final UPDATE writes only finalpoint, Grade_Name and gde_id, not set_4pig.
    ''' </summary>
    Private Sub processAckVST()
        Call getgrade()
        Dim ssql1 As String
        Dim dt As DataTable
        Dim ii As Double
        Dim Currecord(2) As Long
        Dim rs As String
        Dim weigthtotal As Double
        ' Same period query as the four-part routine, so both routines go over the same set of
        ' evaluation records.
        ssql1 = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id,mev_id ,s1point ,s1pointfull FROM         EVP_MainEvolution " _
        & " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   order by mev_code  "
        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, ssql1, "Cploop1", False)
        ii = 0


        Currecord(0) = 0
        Currecord(1) = 0
        Currecord(2) = 0
        Currecord(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        '==============การประเมิน
        Dim SumAllgdpoint As Double
        Dim A_Appraiseegdpoint As Double
        Dim A_Jointgdpoint As Double
        Dim A_Managergdpoint As Double
        Dim geIDTemp As Integer
        Dim geNameTemp As String
        Dim ResultPointTempAppraisee As Double
        Dim Rs1 As System.Data.DataRow
        Dim ArrayGradRule As ArrayList
        Dim SetS1, SetS2, SetS3 As Double
        Dim updateError As String = ""
        Dim SetS1point As Double
        Dim tmp3, tmp5, tmpKPI6 As Double
        ' Per record: load set weights, compute S1 to S3, sum, grade and update, with the same
        ' fallbacks to 0 as the four-part routine.
        For Each Rs1 In ds1.Tables("Cploop1").Rows
            ResultPointTempAppraisee = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            A_Appraiseegdpoint = 0
            A_Jointgdpoint = 0
            A_Managergdpoint = 0
            SumAllgdpoint = 0
            Application.DoEvents()

            Currecord(1) = Currecord(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Currecord(1) / Currecord(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินคะแนนและเกรด...   "
                XtraProgressBar1.BarPerformStep(False)
            End If

            ssql1 = "select *  from  EVM_SetEvolution where  set_id = " & Rs1("set_id") & ""
            Try
                dschk.Tables("3part").Clear()
            Catch ex As Exception

            End Try

            ' Weights are read only from set_s1 to set_s3 here, so any set_s4 weight in the set is
            ' ignored by this routine.
            dachk.GetDataset(dschk, ssql1, "3part", False)
            Try
                SetS1 = dschk.Tables("3part").Rows(0)("set_s1")  '///ตรวจสอบคะแนน  /////
            Catch ex As Exception
                SetS1 = 0
            End Try
            Try
                SetS2 = dschk.Tables("3part").Rows(0)("set_s2")  '///ตรวจสอบคะแนน  /////
            Catch ex As Exception
                SetS2 = 0
            End Try
            Try
                SetS3 = dschk.Tables("3part").Rows(0)("set_s3")  '///ตรวจสอบคะแนน  /////
            Catch ex As Exception
                SetS3 = 0
            End Try

            '========ข้อมูล 1 vsT

            tmp3 = 0

            If SetS1 <> 0 Then

                Try
                    tmp3 = (Rs1("s1point") * 100) / Rs1("s1pointfull")
                    tmp3 = (Val(SetS1) * tmp3) / 100
                Catch ex As Exception
                    tmp3 = 0
                End Try

            End If
            ssql1 = "select  Sum(EVP_DetailEvolution.dev_pointsum) as Point ,Sum(EVP_Header_SetEvolution.hes_point* EVP_Header_SetEvolution.hes_weigth) as pontfull " _
                 & "  FROM             EVP_DetailEvolution LEFT OUTER JOIN                             EVP_Header_SetEvolution ON  EVP_DetailEvolution.hes_id =  EVP_Header_SetEvolution.hes_id" _
            & " where  mev_id = " & Rs1("mev_id") & ""
            Try
                dschk.Tables("DetailEvolution").Clear()
            Catch ex As Exception

            End Try

            ' A failed detail query skips the record and leaves its stored result as it was.
            Try
                dachk.GetDataset(dschk, ssql1, "DetailEvolution", False)
            Catch ex As Exception
                updateError = ex.Message
                Continue For
            End Try
            Try
                ' Zero or missing full marks make S2 equal 0 rather than stopping the run.
                tmp5 = (CDbl(dschk.Tables("DetailEvolution").Rows(0)("Point")) * 100) / CDbl(dschk.Tables("DetailEvolution").Rows(0)("pontfull"))
                If Double.IsNaN(tmp5) OrElse Double.IsInfinity(tmp5) Then tmp5 = 0
                tmp5 = (Val(SetS2) * tmp5) / 100
            Catch ex As Exception
                tmp5 = 0
            End Try

            '------KPI 
            ssql1 = " select Sum(mev_sumpoint * hes_weigth) as Point ,Sum(hes_point* hes_weigth) as pontfull " _
    & "from     EVP_MainEvolutionBySeft  where  yea_id = " & cmbYear.Value & " and  mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & _
    " and set_id = " & Rs1("set_id") & "  and mev_evl = " & Rs1("mev_evl") & "   and PersonID  = " & Rs1("PersonID") & " "
            Try
                dschk.Tables("KPI").Clear()
            Catch ex As Exception

            End Try
            Try
                dachk.GetDataset(dschk, ssql1, "KPI", False)
            Catch ex As Exception

            End Try
            Try
                ' A failed or empty KPI query makes S3 equal 0.
                tmpKPI6 = (CDbl(dschk.Tables("KPI").Rows(0)("Point")) * 100) / CDbl(dschk.Tables("KPI").Rows(0)("pontfull"))
                If Double.IsNaN(tmpKPI6) OrElse Double.IsInfinity(tmpKPI6) Then tmpKPI6 = 0
                tmpKPI6 = (Val(SetS3) * tmpKPI6) / 100
            Catch ex As Exception
                tmpKPI6 = 0
            End Try

            '<------ Total S1 S2 C&P

            ''''''''''''''*******คำนวนแบบกรีด คะแนน 1*******'''''''''''''
            SetS1point = 0

            Try
                ' Total is S1 + S2 + S3, e.g. 24 + 30 + 15 = 69.
                SumAllgdpoint = Val(tmp3 + tmp5 + tmpKPI6)
            Catch ex As Exception
                SumAllgdpoint = 0
            End Try

            ArrayGradRule = New ArrayList
            geNameTemp = ""
            ' First inclusive range in table order decides the grade; no match leaves gde_id 0 and
            ' the name blank.
            For Each RGrade As DataRow In dschk.Tables("EVM_Grade").Rows
                geIDTemp = 0
                Dim StartPoinGrade As Double = RGrade("gde_startpoint")
                Dim EndPoinGrade As Double = RGrade("gde_endpoint")
                If (SumAllgdpoint >= StartPoinGrade And SumAllgdpoint <= EndPoinGrade) Then
                    geIDTemp = RGrade("gde_id")
                    geNameTemp = RGrade("gde_name")
                    Exit For
                End If

            Next

            '+++++++ update การประเมิน ,ผลการประเมิน+++++++++++++
            Try


                If SumAllgdpoint = 0 Then geNameTemp = ""

                ' Unlike the four-part routine, set_4pig is not touched, so any value stored there
                ' earlier stays as it was.
                ssql1 = "Update  EVP_MainEvolution set finalpoint =  " & SumAllgdpoint & "    ,     Grade_Name   = '" & Replace(geNameTemp, "'", "''") & _
                "' , gde_id = " & geIDTemp & "  where mev_id = " & Rs1("mev_id") & " "


                ModulClass.cExecute.sqlStr = ssql1
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                updateError = ex.Message
            End Try


            '***********END*****************
        Next
        ' Shows the last recorded error, or the success text if every step went through.
        If updateError <> "" Then
            MsgBox(updateError)
        Else
            MsgBox("คำนวนเรียบร้อย")
        End If
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub
#End Region
End Class
