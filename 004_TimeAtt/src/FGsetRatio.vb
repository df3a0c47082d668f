''' <summary>
''' Edits the rows of EVM_GroupSetSUS in GridEX1 and pushes each row's score split out to the
''' evaluation forms in EVM_SetEvolution that belong to that group. Loading fills the grid through
''' GetData and adds highlight conditions. While a row is edited, UpdatingRecord recomputes the
''' derived columns and warns about bad totals, and RecordUpdated then saves the row through
''' UpdateData. Button1 walks the open forms of the selected group, writes the part ratios, and
''' calls GETCC, GETFC and GETMC in turn. Each of those reads Dsetid and a code prefix from a text
''' box and leaves a weight, a not-found flag and the hev_id list GraidstrToTal in fields that
''' Button1 uses right after, logging problems to Error.txt.
''' </summary>
Public Class FGsetRatio
    ''' <summary>
    ''' Loads and saves the grid's EVM_GroupSetSUS table held in ds; UpdateData depends on it
    ''' keeping the SELECT it filled with so that Update can write edits back.
    ''' </summary>
    Dim da As New Mydata(ModulClass.adoConn, "", "")
    Dim dr As DataRow
    ''' <summary>
    ''' Fills every lookup table kept in dsfor and dscombo; each table is cleared before it is
    ''' refilled, so rows from an earlier form never mix with the current one.
    ''' </summary>
    Dim dafor As New Mydata(ModulClass.adoConn, "", "")
    Dim dac As New Mydata(ModulClass.adoConn, "", "")

    ''' <summary>
    ''' Holds only the EVM_GroupSetSUS table bound to GridEX1; GetData resets it completely on each
    ''' reload.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Scratch tables filled by Button1 and the GET methods (Forbig, sCC, Chkk, For2CC, 2FC,
    ''' For2FC, sMC), each addressed by name.
    ''' </summary>
    Dim dsfor As New DataSet
    ''' <summary>
    ''' Runs every UPDATE in the form: callers set sqlStr, then call cmdConnection and then
    ''' ExecuteNonQuery, in that order.
    ''' </summary>
    Dim cExecute = New connExecute("")
    Dim ds1 As New DataSet
    Dim ckevent_gridcellvalue As Boolean
    Dim dscombo As New DataSet
    Dim patid As String
    Dim Graidstr1 As String
    Dim Graidstr2 As String
    ''' <summary>
    ''' Comma-separated hev_id list left by the most recent GETCC, GETFC or GETMC call and placed
    ''' straight into the IN clause of the next UPDATE in Button1_Click, so each update must follow
    ''' its own GET call.
    ''' </summary>
    Dim GraidstrToTal As String
    Dim chkgrid2count As String
    Dim S_W(1, 7) As String

    ''' <summary>
    ''' Per-header weights computed by GETCC, GETMC and GETFC from grid columns 5, 7 and 6
    ''' respectively.
    ''' </summary>
    Dim ccl As Double
    Dim mcl As Double
    Dim fcl As Double
    ''' <summary>
    ''' set_id of the form being processed; Button1_Click sets it before each GET call, because
    ''' their queries filter on it.
    ''' </summary>
    Dim Dsetid As Double
    ''' <summary>
    ''' Set to 1 by the matching GET method when no header row matched its prefix, otherwise 0;
    ''' Button1_Click reads these flags right after each call.
    ''' </summary>
    Dim Ckmc As Double
    Dim CkFc As Double
    Dim Ckcc As Double

    ''' <summary>
    ''' Shared SQL buffer; every query method overwrites it before use, so it carries no state
    ''' between calls.
    ''' </summary>
    Dim sql As String = "select *  from EVM_GroupSetSUS "

    ''' <summary>
    ''' Formats a cell or weight for SQL with the invariant culture, so 2.5 always becomes "2.5"
    ''' even on a machine that writes "2,5"; Convert.ToDecimal throws on DBNull or non-numeric text,
    ''' which the callers' Try blocks catch.
    ''' </summary>
    Private Function NumericLiteral(ByVal value As Object) As String
        Return Convert.ToDecimal(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Reloads the whole EVM_GroupSetSUS table and rebinds the grid, adding a display total per
    ''' row.
    ''' </summary>
    Private Sub GetData()
        ' The constant column gives the DataTable a writable totall field that the loop below
        ' fills in.
        sql = "select *  ,0 as totall from EVM_GroupSetSUS "
        Try
            ' Reset drops tables and schema so the reload starts from scratch; the Try tolerates a
            ' failure here.
            ds.Reset()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sql, "EVM_GroupSetSUS", False)

        For Each dr As DataRow In ds.Tables("EVM_GroupSetSUS").Rows
            Try
                ' Late-bound addition of the three part totals, e.g. 40 + 30 + 30 = 100.
                dr("totall") = dr("kpitotal") + dr("Comtotal") + dr("timetotal")
            Catch ex As Exception
                ' Adding DBNull throws, so a row missing any of the three totals shows 0.
                dr("totall") = 0
            End Try
        Next
        GridEX1.DataSource = ds.Tables("EVM_GroupSetSUS")
    End Sub
    ''' <summary>
    ''' Saves the grid's edits, then recolours the total cells for the current row.
    ''' </summary>
    Private Sub UpdateData()
        Dim ckColor As Double = 0
        Try

            ' A failed save only shows a message; the highlighting below still runs.
            da.Update(ds, "EVM_GroupSetSUS")
        Catch ex As Exception
            MsgBox("msgSaveUnComplete")
        End Try
        ' GetValue reads the current row by column index: columns 10 to 13 are the part-4 scores
        ' and must sum to exactly 10, e.g. 3+2+4+1 = 10 passes both checks.
        If Val(GridEX1.GetValue(10) + GridEX1.GetValue(11) + GridEX1.GetValue(12) + GridEX1.GetValue(13)) > Val(10) Then
            Dim gc2 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(14), Janus.Windows.GridEX.ConditionOperator.GreaterThan, "10")
            gc2.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
            gc2.FormatStyle.ForeColor = Color.Red
            ckColor = 100
            GridEX1.RootTable.FormatConditions.Add(gc2)

            GridEX1.Refresh()

        ElseIf Val(GridEX1.GetValue(10) + GridEX1.GetValue(11) + GridEX1.GetValue(12) + GridEX1.GetValue(13)) < Val(10) Then
            ckColor = 100
            Dim gc2 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(14), Janus.Windows.GridEX.ConditionOperator.LessThan, "10")
            gc2.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
            gc2.FormatStyle.ForeColor = Color.Red
            GridEX1.RootTable.FormatConditions.Add(gc2)
            GridEX1.Refresh()
        ElseIf Val(GridEX1.GetValue(4) + GridEX1.GetValue(8) + GridEX1.GetValue(9)) > Val(100) Then
            GridEX1.SetValue(15, Val(GridEX1.GetValue(4) + GridEX1.GetValue(8) + GridEX1.GetValue(9)))
            Dim gc4 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(15), Janus.Windows.GridEX.ConditionOperator.GreaterThan, "100")
            gc4.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
            gc4.FormatStyle.ForeColor = Color.Red
            ckColor = 100
            GridEX1.RootTable.FormatConditions.Add(gc4)
        Else
            ' ckColor is still 0 on this path, since only the other branches set it, so the black
            ' condition is added and the grid reloaded.
            If ckColor = 0 Then
                Dim gc2 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(14), Janus.Windows.GridEX.ConditionOperator.Equal, "10")
                gc2.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
                gc2.FormatStyle.ForeColor = Color.Black
                GridEX1.RootTable.FormatConditions.Add(gc2)
                GridEX1.Refresh()
            End If
            ' Reloading here refreshes totall from the saved data; the error branches skip it and
            ' keep the current view.
            GetData()
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid, defaults both date pickers to today, syncs CheckBox1 with the set_open state
    ''' and adds the highlight conditions.
    ''' </summary>
    Private Sub FGsetRatio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetData()
        ccb2.Value = Now
        ccb22.Value = Now
        ' Finds forms whose set_open is still null; any such row means not every form is open.
        sql = "select * from EVM_SetEvolution where set_open is null "
        Try
            dscombo.Tables("ckopen").Clear()
        Catch ex As Exception
        End Try
        dafor.GetDataset(dscombo, sql, "ckopen", False)
        ' Setting Checked from code does not raise Click, so this only reflects the database and
        ' does not run CheckBox1_Click's updates.
        If dscombo.Tables("ckopen").Rows.Count <> 0 Then

            CheckBox1.Checked = False
        Else
            CheckBox1.Checked = True
        End If


        ' Column 14 (part-4 sum) is black at exactly 10 and red above or below it; column 15
        ' (overall total) is red above 100.
        Dim gc2 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(14), Janus.Windows.GridEX.ConditionOperator.Equal, "10")
        gc2.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        gc2.FormatStyle.ForeColor = Color.Black
        GridEX1.RootTable.FormatConditions.Add(gc2)

        Dim gc3 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(14), Janus.Windows.GridEX.ConditionOperator.GreaterThan, "10")
        gc3.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        gc3.FormatStyle.ForeColor = Color.Red
        GridEX1.RootTable.FormatConditions.Add(gc3)


        Dim gc4 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(14), Janus.Windows.GridEX.ConditionOperator.LessThan, "10")
        gc4.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        gc4.FormatStyle.ForeColor = Color.Red
        GridEX1.RootTable.FormatConditions.Add(gc4)
        Dim gc6 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(15), Janus.Windows.GridEX.ConditionOperator.GreaterThan, "100")
        gc6.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        gc6.FormatStyle.ForeColor = Color.Red
        GridEX1.RootTable.FormatConditions.Add(gc6)
    End Sub

    ''' <summary>
    ''' Raised after the grid commits a row, so the values already recomputed in UpdatingRecord are
    ''' what get saved.
    ''' </summary>
    Private Sub GridEX1_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.RecordUpdated
        Call UpdateData()
    End Sub

    ''' <summary>
    ''' Reapplies the red highlighting for the newly selected row without saving or reloading; any
    ''' error, such as having no current row, is ignored.
    ''' </summary>
    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        Dim ckColor As Double = 0
        Try
            If Val(GridEX1.GetValue(10) + GridEX1.GetValue(11) + GridEX1.GetValue(12) + GridEX1.GetValue(13)) > Val(10) Then

                Dim gc1 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(14), Janus.Windows.GridEX.ConditionOperator.GreaterThan, "10")
                gc1.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
                ckColor = 100
                gc1.FormatStyle.ForeColor = Color.Red
                GridEX1.RootTable.FormatConditions.Add(gc1)
                GridEX1.Refresh()
            ElseIf Val(GridEX1.GetValue(10) + GridEX1.GetValue(11) + GridEX1.GetValue(12) + GridEX1.GetValue(13)) < Val(10) Then

                Dim gc2 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(14), Janus.Windows.GridEX.ConditionOperator.LessThan, "10")
                gc2.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
                gc2.FormatStyle.ForeColor = Color.Red
                ckColor = 100
                GridEX1.RootTable.FormatConditions.Add(gc2)
                GridEX1.Refresh()
            ElseIf Val(GridEX1.GetValue(4) + GridEX1.GetValue(8) + GridEX1.GetValue(9)) > Val(100) Then
                GridEX1.SetValue(15, Val(GridEX1.GetValue(4) + GridEX1.GetValue(8) + GridEX1.GetValue(9)))
                Dim gc4 As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX1.RootTable.Columns(15), Janus.Windows.GridEX.ConditionOperator.GreaterThan, "100")
                gc4.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
                gc4.FormatStyle.ForeColor = Color.Red
                ckColor = 100
                GridEX1.RootTable.FormatConditions.Add(gc4)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs before a row is committed: fills derived columns and warns about bad totals, but never
    ''' sets e.Cancel, so the row is committed even after a warning.
    ''' </summary>
    Private Sub GridEX1_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridEX1.UpdatingRecord

        ' Column 15 becomes the overall total of columns 4, 8 and 9.
        GridEX1.SetValue(15, Val((GridEX1.GetValue(4) + GridEX1.GetValue(8) + GridEX1.GetValue(9))))
        Try
            ' Column 8 is the sum of columns 5, 6 and 7, e.g. 20 + 15 + 10 = 45; these three are
            ' later split into CC, FC and MC weights.
            GridEX1.SetValue(8, (GridEX1.GetValue(5) + GridEX1.GetValue(6) + GridEX1.GetValue(7)))
            ' Warns when the part-4 sum exceeds 10; the next check warns when it is under 10.
            If Val(GridEX1.GetValue(10) + GridEX1.GetValue(11) + GridEX1.GetValue(12) + GridEX1.GetValue(13)) > Val(10) Then
                MsgBox("คะแนนรวมในส่วนที่4 เกิน 10คะแนน!!!กรุณาระบุใหม่")
            End If

            If Val(GridEX1.GetValue(10) + GridEX1.GetValue(11) + GridEX1.GetValue(12) + GridEX1.GetValue(13)) < Val(10) Then
                MsgBox("คะแนนรวมในส่วนที่4 น้อยกว่า 10คะแนน!!!กรุณาระบุใหม่")
            End If

            ' Stores the part-4 sum in column 14, the column the format conditions test against
            ' 10.
            GridEX1.SetValue(14, (GridEX1.GetValue(10) + GridEX1.GetValue(11) + GridEX1.GetValue(12) + GridEX1.GetValue(13)))
            ' Warns when the overall total exceeds 100.
            If Val(GridEX1.GetValue(4) + GridEX1.GetValue(8) + GridEX1.GetValue(9)) > Val(100) Then
                MsgBox("คะแนนรวม เกิน 100คะแนน!!!กรุณาระบุใหม่")
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Computes ccl, the weight for the CC headers of form Dsetid whose hev_code starts with
    ''' TextBox1, and leaves their hev_ids in GraidstrToTal.
    ''' </summary>
    Private Sub GETCC()

        Dim Cl As Double = 0

        ' Average target of the open matching headers; the prefix has its quotes doubled before it
        ' goes into the LIKE pattern.
        sql = "SELECT  AVG(EVP_Header_SetEvolution.hev_target) as d  " & _
                    "FROM         EVP_Header_SetEvolution LEFT OUTER JOIN " & _
                      "                     EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id where EVP_Header_SetEvolution.set_id = " & Dsetid & "  and EVM_EvolutionHeader.hev_code like '" & Replace(TextBox1.Text, "'", "''") & "%'and EVP_Header_SetEvolution.chk_close is null "
        Try
            dsfor.Tables("sCC").Clear()
        Catch ex As Exception

        End Try
        Try
            dsfor.Tables("Chkk").Clear()
        Catch ex As Exception

        End Try

        dafor.GetDataset(dsfor, sql, "sCC", False)
        Try
            ' With no matching rows AVG returns NULL and this cast throws, which the handler
            ' treats as a missing CC header.
            Cl = dsfor.Tables("sCC").Rows(0)("d")
        Catch ex As Exception
            ' Loads the form's name for the message, sets Ckcc = 1 and leaves before ccl or
            ' GraidstrToTal are touched.
            sql = "SELECT   *   FROM        EVM_SetEvolution  where set_id = " & Dsetid & " "
            dafor.GetDataset(dsfor, sql, "Chkk", False)
            Ckcc = 1
            MsgBox(" กรุณาตรวจสอบแบบฟอร์มชื่อ " & dsfor.Tables("Chkk").Rows(0)("set_name") & "")
            Exit Sub
        End Try

        sql = "SELECT     EVP_Header_SetEvolution.hes_no, EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name, " & _
                                  "                      EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hev_id, EVP_Header_SetEvolution.set_id, " & _
                                  "                      EVP_Header_SetEvolution.hev_target, EVP_Header_SetEvolution.hev_Detrail, EVP_Header_SetEvolution.hev_reason, " & _
                                  "                      EVP_Header_SetEvolution.hes_point" & _
                                              " FROM         EVP_Header_SetEvolution LEFT OUTER JOIN " & _
                                              "                     EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id where EVP_Header_SetEvolution.set_id = " & Dsetid & "  and EVM_EvolutionHeader.hev_code like '" & Replace(TextBox1.Text, "'", "''") & "%' and EVP_Header_SetEvolution.chk_close is null "
        Try
            dsfor.Tables("For2CC").Clear()
        Catch ex As Exception

        End Try
        dafor.GetDataset(dsfor, sql, "For2CC", False)
        Dim cou1 As Double = dsfor.Tables("For2CC").Rows.Count
        ' Ckcc is also 1 when the detail query returns no rows.
        If cou1 = 0 Then
            Ckcc = 1
        Else
            Ckcc = 0
        End If
        Graidstr1 = ""
        Graidstr2 = ""
        GraidstrToTal = ""
        Dim obj1pprint As Integer = 1
        For Each dr As DataRow In dsfor.Tables("For2CC").Rows

            Graidstr1 = ""

            ' The last row gets no trailing comma, so ids 3, 7 and 9 give "3,7,9".
            If obj1pprint = dsfor.Tables("For2CC").Rows.Count Then
                Graidstr1 = "" & dr("hev_id") & ""
                GraidstrToTal = GraidstrToTal & Graidstr1
            Else
                Graidstr1 = "" & dr("hev_id") & "" & ","
                GraidstrToTal = GraidstrToTal & Graidstr1
            End If
            obj1pprint = obj1pprint + 1
        Next
        ' Average times count equals the sum of the targets when none is null, e.g. 5 × 3 = 15.
        Dim roundcc As Double = Cl * cou1

        ' Column 5 divided by the summed targets, e.g. 30 / 15 = 2, so weight times target summed
        ' over the headers gives back column 5.
        ccl = Val(GridEX1.GetValue(5)) / roundcc
    End Sub

    ''' <summary>
    ''' Same calculation as GETCC for the FC headers matching TextBox2, using column 6 and setting
    ''' fcl and CkFc.
    ''' </summary>
    Private Sub GETFC()

        Dim Fc As Double = 0

        sql = "SELECT  AVG(EVP_Header_SetEvolution.hev_target) as d  " & _
                    "FROM         EVP_Header_SetEvolution LEFT OUTER JOIN " & _
                      "                     EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id where EVP_Header_SetEvolution.set_id = " & Dsetid & "  and EVM_EvolutionHeader.hev_code like '" & Replace(TextBox2.Text, "'", "''") & "%' and EVP_Header_SetEvolution.chk_close is null "
        Try
            dsfor.Tables("2FC").Clear()
        Catch ex As Exception

        End Try
        dafor.GetDataset(dsfor, sql, "2FC", False)
        ' A NULL average leaves Fc at 0 instead of leaving the method, so the list and CkFc are
        ' still computed.
        Try
            Fc = dsfor.Tables("2FC").Rows(0)("d")
        Catch ex As Exception
            Fc = 0
        End Try

        sql = "SELECT     EVP_Header_SetEvolution.hes_no, EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name, " & _
                                  "                      EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hev_id, EVP_Header_SetEvolution.set_id, " & _
                                  "                      EVP_Header_SetEvolution.hev_target, EVP_Header_SetEvolution.hev_Detrail, EVP_Header_SetEvolution.hev_reason, " & _
                                  "                      EVP_Header_SetEvolution.hes_point" & _
                                              " FROM         EVP_Header_SetEvolution LEFT OUTER JOIN " & _
                                              "                     EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id where EVP_Header_SetEvolution.set_id = " & Dsetid & "  and EVM_EvolutionHeader.hev_code like '" & Replace(TextBox2.Text, "'", "''") & "%' and EVP_Header_SetEvolution.chk_close is null "
        Try
            dsfor.Tables("For2FC").Clear()
        Catch ex As Exception

        End Try
        dafor.GetDataset(dsfor, sql, "For2FC", False)
        Dim coufc As Double = dsfor.Tables("For2FC").Rows.Count
        If coufc = 0 Then
            CkFc = 1
        Else
            CkFc = 0
        End If
        Graidstr1 = ""
        Graidstr2 = ""
        GraidstrToTal = ""
        Dim obj1pprint2 As Integer = 1
        For Each dr As DataRow In dsfor.Tables("For2FC").Rows

            Graidstr1 = ""

            If obj1pprint2 = dsfor.Tables("For2FC").Rows.Count Then
                Graidstr1 = "" & dr("hev_id") & ""
                GraidstrToTal = GraidstrToTal & Graidstr1
            Else
                Graidstr1 = "" & dr("hev_id") & "" & ","
                GraidstrToTal = GraidstrToTal & Graidstr1
            End If
            obj1pprint2 = obj1pprint2 + 1
        Next
        ' Summed FC targets; fcl is column 6 divided by this.
        Dim roundfc As Double = Fc * coufc

        fcl = Val(GridEX1.GetValue(6)) / roundfc
    End Sub


    ''' <summary>
    ''' Same calculation for the MC headers matching TextBox3, using column 7 and setting mcl and
    ''' Ckmc.
    ''' </summary>
    Private Sub GETMC()

        Dim mc As Double = 0

        sql = "SELECT  AVG(EVP_Header_SetEvolution.hev_target) as d  " & _
                "FROM         EVP_Header_SetEvolution LEFT OUTER JOIN " & _
                  "                     EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id where EVP_Header_SetEvolution.set_id = " & Dsetid & "  and EVM_EvolutionHeader.hev_code like '" & Replace(TextBox3.Text, "'", "''") & "%' and EVP_Header_SetEvolution.chk_close is null "
        Try
            dsfor.Tables("sMC").Clear()
        Catch ex As Exception

        End Try
        dafor.GetDataset(dsfor, sql, "sMC", False)
        Try
            mc = dsfor.Tables("sMC").Rows(0)("d")
        Catch ex As Exception
            mc = 0
        End Try

        sql = "SELECT     EVP_Header_SetEvolution.hes_no, EVM_EvolutionHeader.hev_code, EVM_EvolutionHeader.hev_name, " & _
                                   "                      EVP_Header_SetEvolution.hes_weigth, EVP_Header_SetEvolution.hev_id, EVP_Header_SetEvolution.set_id, " & _
                                   "                      EVP_Header_SetEvolution.hev_target, EVP_Header_SetEvolution.hev_Detrail, EVP_Header_SetEvolution.hev_reason, " & _
                                   "                      EVP_Header_SetEvolution.hes_point" & _
                                               " FROM         EVP_Header_SetEvolution LEFT OUTER JOIN " & _
                                               "                     EVM_EvolutionHeader ON EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id where EVP_Header_SetEvolution.set_id = " & Dsetid & "  and EVM_EvolutionHeader.hev_code like '" & Replace(TextBox3.Text, "'", "''") & "%' and EVP_Header_SetEvolution.chk_close is null "
        ' Reuses the table name For2FC, so GETFC's rows are cleared and replaced here.
        Try
            dsfor.Tables("For2FC").Clear()
        Catch ex As Exception

        End Try
        dafor.GetDataset(dsfor, sql, "For2FC", False)
        Dim coumc As Double = dsfor.Tables("For2FC").Rows.Count
        If coumc = 0 Then
            Ckmc = 1
        Else
            Ckmc = 0
        End If
        Graidstr1 = ""
        Graidstr2 = ""
        GraidstrToTal = ""
        Dim obj1pprint3 As Integer = 1
        For Each dr As DataRow In dsfor.Tables("For2FC").Rows

            Graidstr1 = ""

            If obj1pprint3 = dsfor.Tables("For2FC").Rows.Count Then
                Graidstr1 = "" & dr("hev_id") & ""
                GraidstrToTal = GraidstrToTal & Graidstr1
            Else
                Graidstr1 = "" & dr("hev_id") & "" & ","
                GraidstrToTal = GraidstrToTal & Graidstr1
            End If
            obj1pprint3 = obj1pprint3 + 1
        Next
        ' Summed MC targets; mcl is column 7 divided by this.
        Dim rounded As Double = mc * coumc

        mcl = Val(GridEX1.GetValue(7)) / rounded
    End Sub
    ''' <summary>
    ''' Pushes the current grid row to every open form of its group, logging problems to Error.txt
    ''' next to the executable.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FileWriter As System.IO.FileStream
        Dim SW As System.IO.StreamWriter
        ' FileMode.Create empties any previous log, so the file only holds this run's messages.
        FileWriter = New System.IO.FileStream(Application.StartupPath & "\Error.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
        SW = New System.IO.StreamWriter(FileWriter)
        Try
        'GroupsetsusID
        sql = "select * from EVM_SetEvolution where GroupsetsusID = " & NumericLiteral(GridEX1.GetValue(0)) & " and chk_close is null "
        Try
            dsfor.Tables("Forbig").Clear()
        Catch ex As Exception

        End Try
        dafor.GetDataset(dsfor, sql, "Forbig", False)
        Dim dr As DataRow
        ' Each form is handled in full (ratios, CC, FC, MC weights, then part-4 points) before the
        ' next one.
        For Each dr In dsfor.Tables("Forbig").Rows
            Dsetid = dr("set_id")

            Try
                ' set_s1 to set_s4 take columns 9, 8, 4 and 14 respectively.
                cmdsqlStr = " update  EVM_SetEvolution set set_s1 = " & NumericLiteral(GridEX1.GetValue(9)) & ",set_s2 = " & NumericLiteral(GridEX1.GetValue(8)) & ",set_s3 = " & NumericLiteral(GridEX1.GetValue(4)) & ",set_s4 = " & NumericLiteral(GridEX1.GetValue(14)) & " where set_id = " & dr("set_id") & " "
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                MsgBox("Eror 1.ส่งค่าไปที่ อัตราส่วนหลักของแบบฟอร์ม 4 อัตตรา time,compre,kpi,ส่วน4")
            End Try
            ' Must run before the CC update, since it sets ccl and GraidstrToTal for this form.
            Call GETCC()
            ' A missing CC header stops the whole run: later forms are skipped, Notepad is not
            ' opened and no completion message appears.
            If Ckcc = 1 Then
                SW.WriteLine("กรุณา ตรวจสอบรหัสหัว CC ของแบบฟอร์มรหัส = " & dr("set_code") & " ")
                SW.Close()
                FileWriter = Nothing
                Exit Sub
            End If

            Try
                ' Gives every matched CC header the same weight ccl.
                cmdsqlStr = " update  EVP_Header_SetEvolution set hes_weigth = " & NumericLiteral(ccl) & " where hev_id in( " & GraidstrToTal & " ) and set_id = " & dr("set_id") & ""
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                MsgBox("Eror 2.CCl")

            End Try

            ' GETFC overwrites GraidstrToTal, so the FC update below uses the FC ids only.
            Call GETFC()
            ' Unlike CC, a missing FC header is only logged and processing goes on.
            If CkFc = 1 Then
                SW.WriteLine("กรุณา ตรวจสอบรหัสหัว FC ของแบบฟอร์มรหัส = " & dr("set_code") & " ")

            End If
            Try
                cmdsqlStr = " update  EVP_Header_SetEvolution set hes_weigth = " & NumericLiteral(fcl) & " where hev_id in( " & GraidstrToTal & " ) and set_id = " & dr("set_id") & ""
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                SW.WriteLine("กรุณา ตรวจสอบรหัสหัว FC ของแบบฟอร์มรหัส = " & dr("set_code") & " ")
            End Try

            ' GETMC overwrites GraidstrToTal with the MC ids for the update below.
            Call GETMC()
            If Ckmc = 1 Then
                SW.WriteLine("กรุณา ตรวจสอบรหัสหัว MC ของแบบฟอร์มรหัส = " & dr("set_code") & "  ")

            End If
            ' A failed MC update is ignored without a log line.
            Try
                cmdsqlStr = " update  EVP_Header_SetEvolution set hes_weigth = " & NumericLiteral(mcl) & " where hev_id in( " & GraidstrToTal & " ) and set_id = " & dr("set_id") & ""
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
            End Try
            Try
                ' Columns 10 to 13 go to the part-4 headers whose mev_code starts with the
                ' prefixes in TextBox4 to TextBox7; each failure writes its own log line.
                cmdsqlStr = " update  EVP_MainEvolutionBySeftSUS4 set hes_point = " & NumericLiteral(GridEX1.GetValue(10)) & " where  set_id = " & dr("set_id") & " and mev_code like '" & Replace(TextBox4.Text, "'", "''") & "%'"
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                SW.WriteLine("กรุณา ตรวจสอบรหัสหัว 5S ของแบบฟอร์มรหัส = " & dr("set_code") & " ")
            End Try

            Try
                cmdsqlStr = " update  EVP_MainEvolutionBySeftSUS4 set hes_point = " & NumericLiteral(GridEX1.GetValue(11)) & " where  set_id = " & dr("set_id") & " and mev_code like '" & Replace(TextBox5.Text, "'", "''") & "%'"
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                SW.WriteLine("กรุณา ตรวจสอบรหัสหัว 4Kaisen ของแบบฟอร์มรหัส = " & dr("set_code") & " ")
            End Try
            Try
                cmdsqlStr = " update  EVP_MainEvolutionBySeftSUS4 set hes_point = " & NumericLiteral(GridEX1.GetValue(12)) & " where  set_id = " & dr("set_id") & " and mev_code like '" & Replace(TextBox6.Text, "'", "''") & "%'"
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                SW.WriteLine("กรุณา ตรวจสอบรหัสหัว QCC ของแบบฟอร์มรหัส = " & dr("set_code") & " ")
            End Try
            Try
                cmdsqlStr = " update  EVP_MainEvolutionBySeftSUS4 set hes_point = " & NumericLiteral(GridEX1.GetValue(13)) & " where  set_id = " & dr("set_id") & " and mev_code like '" & Replace(TextBox7.Text, "'", "''") & "%'"
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                SW.WriteLine("กรุณา ตรวจสอบรหัสหัว CSR ของแบบฟอร์มรหัส = " & dr("set_code") & " ")
            End Try

        Next
        Finally
            ' The writer is closed whether the loop finishes or throws, so the log is flushed
            ' before its length is read.
            SW.Close()
        End Try
        FileWriter.Close()

        Dim info As New System.IO.FileInfo(Application.StartupPath & "\Error.txt")

        ' Notepad opens only when at least one problem was written.
        If info.Length > 0 Then
            Process.Start("notepad.exe", Application.StartupPath & "\Error.txt")
        End If
        MsgBox("จัดการข้อมูลเรียบร้อย กรุณาตรวจสอบ")
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
    End Sub

    ''' <summary>
    ''' After confirmation, writes the two picker dates to every open form.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If MsgBox("ต้องการเปลี่ยนแปลงวันที่การลาเข้าแบบฟอร์มในระบบEvaluation ใช่หรือไม่?", MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
            Try
                ' The normal and summer ranges both get the same start and end dates.
                cmdsqlStr = " update  EVM_SetEvolution set DateF = '" & M_Num.ConvertDate(ccb2.Value.Date) & "',DateE = '" & M_Num.ConvertDate(ccb22.Value.Date) & "',DateFSummer = '" & M_Num.ConvertDate(ccb2.Value.Date) & "',DateESummer = '" & M_Num.ConvertDate(ccb22.Value.Date) & "' where chk_close is null "
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                MsgBox("msgSaveUnComplete")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Click is raised after the box toggles, so Checked is already the new state here.
    ''' </summary>
    Private Sub CheckBox1_Click(sender As System.Object, e As System.EventArgs) Handles CheckBox1.Click
        If CheckBox1.Checked = True Then

            Try
                ' No WHERE clause: checking opens every form (set_open = 100) and unchecking
                ' clears it on every form; errors are ignored.
                cmdsqlStr = " update  EVM_SetEvolution set  set_open = 100 "
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception

            End Try
        Else
            Try
                cmdsqlStr = " update  EVM_SetEvolution set  set_open = null "
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
