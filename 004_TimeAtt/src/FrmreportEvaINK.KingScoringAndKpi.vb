' Computes a combined appraisal score for each person in the selected year, round (Txtno) and
' month, grades it, and writes the results back to EVP_MainEvolution. processking calls getgrade,
' then loads the qualifying rows into ds1's Cploop1 table. For each row it weights the current
' Finalpoint by TextBox2's percentage and a Finalpoint from another month by TextBox1's
' percentage, adds the two, looks the sum up in dschk's EVM_Grade bands and saves every part in
' one update. getKPI_UPfinalpoint separately works out a weighted KPI ratio into the shared
' misazo3 field, which processking resets for each row. Both depend on cmbYear, Txtno and ccmMonth
' holding the selection.
#Region "Imports"
Option Explicit On
Imports System.Data
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.Reflection.Assembly
Imports System.Data.SqlClient
#End Region

#Region "Spreadsheet"

#End Region
Partial Public Class FrmreportEvaINK
    Inherits System.Windows.Forms.Form

    Private Sub processking()
        Dim sql, SQLCMD As String

        getgrade()

        Dim text2 As Double
        Dim tempSum As Double
        Dim tempSum3(2) As Long
        Dim failedRows As Integer = 0
        ' Rows are limited to the chosen year, round number and month. The left join keeps rows
        ' that have no matching set, and sets whose _SutPRIDETIX is 1 are left out. DISTINCT drops
        ' duplicate rows.
        sql = "SELECT DISTINCT                           EVP_MainEvolution.mev_evl, " & _
           " EVP_MainEvolution.PersonID, " & _
           " EVP_MainEvolution.mev_code, " & _
           " EVP_MainEvolution.Finalpoint, " & _
           " EVP_MainEvolution.set_id, " & _
           " EVP_MainEvolution.yea_id, " & _
           "                           EVP_MainEvolution.mev_no, " & _
           " EVP_MainEvolution.mon_id, " & _
           " EVP_MainEvolution.mev_id, " & _
           " EVM_SetEvolution.set_id AS Expr1 " & _
            "FROM            " & _
            " EVP_MainEvolution LEFT OUTER JOIN " & _
            "                         EVM_SetEvolution ON  EVP_MainEvolution.set_id =  EVM_SetEvolution.set_id " & _
            " where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & _
            "  and mon_id = " & ccmMonth.Value & _
            " and (  EVM_SetEvolution._SutPRIDETIX <> 1 or EVM_SetEvolution._SutPRIDETIX is null) "

        Try
            ' On the first run the Cploop1 table doesn't exist yet, so the indexer returns Nothing
            ' and Clear throws; the empty Catch ignores that. The same pattern guards every table
            ' reload below.
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, sql, "Cploop1", False)
        text2 = 0
        tempSum3(0) = 0
        tempSum3(1) = 0
        tempSum3(2) = 0
        ' tempSum3(0) holds the row total and tempSum3(1) the running count, and together they
        ' drive the progress percentage.
        tempSum3(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0


        For Each dr As DataRow In ds1.Tables("Cploop1").Rows
            Dim totalPoint As Double = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            Dim point As Double = 0
            Dim temparg As Double = 0
            Dim radlevel As Double = 0
            Dim finalsumpoint As Double = 0
            ' Processes queued window messages so the progress bar repaints while the loop runs.
            Application.DoEvents()
            tempSum3(1) = tempSum3(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The bar shows the truncated percentage of rows done: row 3 of 12 gives Int(0.25
                ' * 100) = 25. Once BarValue reaches BarMax, the bar is no longer updated.
                XtraProgressBar1.BarValue = Int((tempSum3(1) / tempSum3(0)) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินApprisal...   "
                XtraProgressBar1.BarPerformStep(False)
            End If
            finalsumpoint = 0

            ' Finalpointyong and misazo3 are shared fields, reset at the start of each row.
            Finalpointyong = 0
            misazo3 = 0
            Dim grade As String = ""
            ' Any failure in this block skips the row, counts it and moves on to the next one.
            Try
                Finalpointyong = dr("Finalpoint")
                Try
                    If Finalpointyong <> 0 Then
                        ' TextBox2 holds the percentage weight of the current month's score, so
                        ' Finalpoint 80 with 60 in TextBox2 gives 48. Val returns 0 for
                        ' non-numeric text, which zeroes the score.
                        Finalpointyong = Finalpointyong * Val(TextBox2.Text) / 100
                    End If
                Catch ex As Exception
                    Finalpointyong = 0
                End Try


                Dim radpoint1 As Double = 0
                ' Fetches the same person's Finalpoint from the same year and round but a
                ' different month, with the same set filter. DISTINCT can still return several
                ' values, and only the first row is used.
                Dim tempawat1 As String = "SELECT   distinct  Finalpoint   " & _
                "  FROM     EVP_MainEvolution LEFT OUTER JOIN" & _
                "                       EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id" & _
                " where  EVP_MainEvolution.yea_id = " & cmbYear.Value & _
                " and  EVP_MainEvolution.mev_no = " & Val(Txtno.Text) & _
                "  and  EVP_MainEvolution.mon_id <> " & ccmMonth.Value & _
                "  and(  EVM_SetEvolution._SutPRIDETIX <> 1 or EVM_SetEvolution._SutPRIDETIX is null)" & _
                "and EVP_MainEvolution.personid = " & dr("personid") & "   "

                Try
                    ds1.Tables("chkCploopComsus").Clear()
                Catch ex As Exception

                End Try
                Try
                    dac.GetDataset(ds1, tempawat1, "chkCploopComsus", False)
                    ' If no other-month row exists, Rows(0) throws and the Catch sets both values
                    ' to 0. radlevel keeps the unweighted value, which is saved as yongpoints1.
                    radpoint1 = ds1.Tables("chkCploopComsus").Rows(0).Item("Finalpoint")
                    radlevel = radpoint1
                    If totalPoint = 0 Then
                    Else
                        radpoint1 = ds1.Tables("chkCploopComsus").Rows(0).Item("Finalpoint")
                        radlevel = radpoint1
                    End If
                Catch ex As Exception
                    radpoint1 = 0
                    radlevel = radpoint1
                End Try

                Try
                    If radpoint1 <> 0 Then
                        ' Weighted by TextBox1's percentage: 70 with 40 gives 28, so with the
                        ' example above totalPoint = 28 + 48 = 76.
                        radpoint1 = radpoint1 * Val(TextBox1.Text) / 100
                    End If
                Catch ex As Exception
                    radpoint1 = 0
                End Try


                Dim xx As New ArrayList
                grade = ""
                Dim avergrade As Double = 0
                totalPoint = radpoint1 + Finalpointyong


                ' The first matching band wins. The bounds are Integer, so each band runs up to
                ' the next whole number; a total such as 79.5 falls in the band ending at 79. When
                ' no band matches, the grade is saved empty.
                For Each dr1 As DataRow In dschk.Tables("EVM_Grade").Rows
                    Dim bz, az As Integer
                    bz = dr1("gde_startpoint")
                    az = dr1("gde_endpoint")
                    If totalPoint >= bz And totalPoint < az + 1 Then
                        avergrade = dr1("gde_id")
                        grade = dr1("gde_name")
                        Exit For
                    End If
                Next


                Try

                    ' Saves the unweighted other-month point, both weighted parts, and the total
                    ' with its grade. The WHERE clause matches on this row's person, mev_evl and
                    ' set plus the current selection. Single quotes in the grade name are doubled
                    ' so the SQL literal stays intact.
                    SQLCMD = "Update  EVP_MainEvolution set " & _
                        "   yongpoints1 = " & radlevel & " , FinalPointACK = " & totalPoint & _
                        "     ,  GradeACK ='" & Replace(grade, "'", "''") & "' " & _
                        ",KingPoint1 = " & radpoint1 & _
                        "     ,KingPoint2 = " & Finalpointyong & _
                        "            where yea_id = " & cmbYear.Value & _
                        " and  mev_no = " & Val(Txtno.Text) & _
                        "  and mon_id = " & ccmMonth.Value & _
                        "   and Personid = " & dr("Personid") & "   and mev_evl = " & dr("mev_evl") & _
                        "  and Set_id = " & dr("Set_id") & " "
                    ' Each row's update runs and commits in its own transaction through cExecute.
                    ' A failure on one row leaves earlier rows saved and only adds to failedRows.
                    cExecute.sqlStr = SQLCMD
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    failedRows = failedRows + 1
                End Try
            Catch ex As Exception
                failedRows = failedRows + 1
            End Try


        Next

        ' Also reports how many rows failed and were skipped, if any.
        If failedRows > 0 Then
            MsgBox("คำนวนเรียบร้อย" & vbCrLf & failedRows & " row(s) failed and were not saved.")
        Else
            MsgBox("คำนวนเรียบร้อย")
        End If
        ' Hides the progress display and re-enables Button11 once every row has been processed.
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True


    End Sub
    ''' <summary>
    ''' Sets misazo3 to set_s3 times the weighted achieved points over the weighted maximum
    ''' points. With s3 = 20, 300 achieved and 400 maximum, the result is 15.
    ''' </summary>
    Private Sub getKPI_UPfinalpoint(ByVal personid As Double, ByVal set_id As Double, ByVal mev_evl As Double)
        Dim sql As String
        Dim s3 As Double = 0
        Dim misazo As Double = 0
        Dim misazo2 As Double = 0
        ' set_s3 comes from the row's set. If the lookup fails, s3 stays 0, which makes misazo3 0
        ' whenever both sums are positive.
        sql = "select set_s3 from EVM_SetEvolution where set_id = " & set_id & " "
        Try
            ds1.Tables("s3MISAZO").Clear()
        Catch ex As Exception

        End Try
        Try
            dac.GetDataset(ds1, sql, "s3MISAZO", False)
            s3 = ds1.Tables("s3MISAZO").Rows(0)("set_s3")
        Catch ex As Exception

        End Try
        sql = "select * from EVP_MainEvolutionBySeft where  EVP_MainEvolutionBySeft.yea_id = " & cmbYear.Value & _
                    " and  EVP_MainEvolutionBySeft.mev_no = " & Val(Txtno.Text) & _
                    "  and EVP_MainEvolutionBySeft.mon_id = " & ccmMonth.Value & _
                   " and EVP_MainEvolutionBySeft.personid = " & personid & _
                    " and EVP_MainEvolutionBySeft.set_id = " & set_id & _
                    " and  EVP_MainEvolutionBySeft.mev_evl  = " & mev_evl & ""
        Try
            ds1.Tables("KPIYONG").Clear()
        Catch ex As Exception

        End Try
        Try
            ' A load failure shows the error and returns before misazo3 is touched.
            dac.GetDataset(ds1, sql, "KPIYONG", False)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        For Each dr As DataRow In ds1.Tables("KPIYONG").Rows
            ' Each row adds its score times hes_weigth to each sum. For example, mev_sumpoint 3
            ' and hes_point 5 with weight 20 add 60 to misazo2 and 100 to misazo.
            misazo2 = misazo2 + (dr("mev_sumpoint") * dr("hes_weigth"))
            misazo = misazo + (dr("hes_point") * dr("hes_weigth"))
        Next
        ' If there are no rows or either sum is 0, misazo3 is left at its previous value rather
        ' than reset.
        If misazo2 > 0 And misazo > 0 Then
            misazo3 = Val(s3) * misazo2 / misazo
        End If

    End Sub

End Class
