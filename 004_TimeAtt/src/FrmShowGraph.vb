' Lets the user pick an attendance measure, an optional grouping and group code, a main date range
' and an optional comparison range, then sums that measure in the database and draws it as one of
' seven chart styles with a separate key image. On load, ds_Table is filled with the lists for
' measures, chart styles and groupings, plus the six code lists CM1 to CM6; picking a grouping
' rebinds the code list to the matching CM table. Button8 runs CalData_, which fills the DataLoad
' table of ds_DataLoad with rows tagged ck_ 1 for the main range and 2 for the comparison range.
' It then calls ShowGrap and rebinds gexPerson, and Button3 hands a copy of DataLoad to the export
' dialog.
Imports mdobler.XPCommonControls

Public Class FrmShowGraph
    ''' <summary>
    ''' Reference point for the drag-to-scroll handlers; the mouse offset from this point sets how
    ''' far a panel scrolls.
    ''' </summary>
    Private m_PanStartPoint As New Point
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Both data helpers use adoConn: da_Table fills the lookup tables in ds_Table, and da_DataLoad
    ''' fills the result table in ds_DataLoad.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' dr and i are form-level and shared by every chart branch in ShowGrap; each branch sets i
    ''' back to 0 before its loop, and i numbers the legend labels and picks the colour.
    ''' </summary>
    Dim dr As DataRow
    Dim i As Integer
    ''' <summary>
    ''' Thirteen colours, indexed as i Mod 13 so they cycle. Entries 8 to 12 repeat entries 3 to 7,
    ''' so items 3 and 8 share a colour, and item 13 wraps back to entry 0.
    ''' </summary>
    Private Arr_color() As Color = {Color.FromArgb(204, 0, 0), _
                          Color.FromArgb(204, 0, 255), _
                          Color.FromArgb(204, 153, 255), _
                          Color.FromArgb(51, 0, 153), _
                          Color.FromArgb(51, 102, 153), _
                          Color.FromArgb(102, 153, 255), _
                          Color.FromArgb(51, 102, 0), _
                          Color.FromArgb(51, 153, 0), _
                          Color.FromArgb(51, 0, 153), _
                          Color.FromArgb(51, 102, 153), _
                          Color.FromArgb(102, 153, 255), _
                          Color.FromArgb(51, 102, 0), _
                          Color.FromArgb(51, 153, 0)}

    Private Sub FrmShowGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Puts Label4 at pb1's top-left corner so the unit caption set in CalData_ sits over the
        ' chart.
        Label4.Top = pb1.Top
        Label4.Left = pb1.Left
        ' AutoSize makes each box take the size of the image given to it, so a wide bar chart
        ' enlarges pb1 instead of being cut off.
        PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
        pb1.SizeMode = PictureBoxSizeMode.AutoSize
        ' The measure list; mccShowData.Value selects the Select Case branch in CalData_.
        LoadTableMaster.TAM_ShowGraphData(ds_Table)
        mccShowData.SetDataBinding(ds_Table, "TAM_ShowGraphData")

        ' The chart-style list goes into the same ds_Table; MultiColumnCombo1.Value picks style 1
        ' to 7 in ShowGrap.
        LoadTableMaster.TAM_displayGraph(ds_Table)
        MultiColumnCombo1.SetDataBinding(ds_Table, "TAM_displayGraph")


        ' Both ranges default to today: ccb1 to ccb2 is the main range and PCS1 to PCE1 is the
        ' comparison range.
        ccb1.Value = Now
        ccb2.Value = Now
        PCE1.Value = Now
        PCS1.Value = Now


        ' Loads the grouping choices and their code lists; mcc_SelectGroup and the CloseUp
        ' rebinding both depend on these tables.
        Load_DataSelect()


    End Sub

    ''' <summary>
    ''' Drag-to-scroll for the chart. Example: start (100,50), mouse at (110,50), panel scrolled 40
    ''' px right. DeltaX is -10, so the new X offset is 40 - 10 = 30, and the content follows the
    ''' cursor.
    ''' </summary>
    Private Sub pb1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If (e.Button = MouseButtons.Left) Then
            Dim DeltaX As Integer = (e.X - Me.m_PanStartPoint.X) * -1
            Dim DeltaY As Integer = (e.Y - Me.m_PanStartPoint.Y) * -1

            ' AutoScrollPosition reads back as negative numbers but is set with positive ones,
            ' hence the -1 factors before the delta is added.
            Panel1.AutoScrollPosition = _
                New Point(-1 * Panel1.AutoScrollPosition.X + DeltaX, -1 * Panel1.AutoScrollPosition.Y + DeltaY)
        End If
    End Sub

    ''' <summary>
    ''' The same panning arithmetic as pb1_MouseMove, applied to Panel2 and the key image in
    ''' PictureBox1.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            Dim DeltaX As Integer = (e.X - Me.m_PanStartPoint.X) * -1
            Dim DeltaY As Integer = (e.Y - Me.m_PanStartPoint.Y) * -1
            Panel2.AutoScrollPosition = _
                New Point(-1 * Panel2.AutoScrollPosition.X + DeltaX, -1 * Panel2.AutoScrollPosition.Y + DeltaY)
        End If

    End Sub

    ''' <summary>
    ''' Refills the six code lists CM1 to CM6 and the grouping list in ds_Table, one query per list.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ' On the first call CM1 is not yet in ds_Table, so Tables returns Nothing and Clear
            ' throws; the empty Catch lets loading go on. On later calls the old rows are emptied
            ' before the refill.
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try


        ' Each list query ends with LoginTime.L_Wh, the same clause CalData_ adds to its totals
        ' queries.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Only CM1 is bound here; CM2 to CM6 wait until mcc_SelectGroup_CloseUp binds the one that
        ' matches the chosen grouping.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try


        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' Grouping list; its Value n (1 to 6) names both the CM n code list and the PNM_Cmb n
        ' table used in CalData_'s SQL.
        LoadTableMaster.TAM_SelectGroup(ds_Table)

        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' This method builds and runs the summary query for the chosen measure and grouping, then
    ''' redraws the chart and rebinds the export grid. Any mccShowData value outside 1 to 24 returns
    ''' after the clear, so nothing is drawn.
    ''' </summary>
    Sub CalData_()

        ' Clear empties every table's rows but keeps the tables, so rows from an earlier run can't
        ' mix with the new ck_ 1 and 2 rows.
        ds_DataLoad.Clear()
        Reset()
        Dim StrName As String
        ' With no measure chosen, nothing is queried and the grid is not rebound.
        If mccShowData.Text = "" Then Exit Sub
        ' Value 3 sums OTH1 to OTH5. Values 4 to 24 map n to LeaveI(n-3) + LeaveD(n-3); for
        ' example, 10 gives LeaveI7 + LeaveD7.
        Select Case mccShowData.Value
            Case 1
                StrName = "TAM_TimeDay.Late_TimeIn_Cut"
                ' Only measures 1 and 2 set Label4; any other measure leaves the previous caption
                ' in place.
                Label4.Text = TMsg.นาที & "( " & TMsg.สาย & ")"

            Case 2
                StrName = "TAM_TimeDay.Beforce_TimeOut_Cut"
                Label4.Text = TMsg.นาที & "( " & TMsg.ออกก่อน & ")"

            Case 3
                StrName = " TAM_TimeDay.OTH1  +TAM_TimeDay.OTH2 +TAM_TimeDay.OTH3 + TAM_TimeDay.OTH4 +TAM_TimeDay.OTH5 "
            Case 4
                StrName = "TAM_TimeDay.LeaveI1 +  TAM_TimeDay.LeaveD1   "
            Case 5
                StrName = "TAM_TimeDay.LeaveI2 +  TAM_TimeDay.LeaveD2   "
            Case 6
                StrName = "TAM_TimeDay.LeaveI3 +  TAM_TimeDay.LeaveD3   "
            Case 7
                StrName = "TAM_TimeDay.LeaveI4 +  TAM_TimeDay.LeaveD4   "
            Case 8
                StrName = "TAM_TimeDay.LeaveI5 +  TAM_TimeDay.LeaveD5   "
            Case 9
                StrName = "TAM_TimeDay.LeaveI6 +  TAM_TimeDay.LeaveD6   "
            Case 10
                StrName = "TAM_TimeDay.LeaveI7 +  TAM_TimeDay.LeaveD7   "
            Case 11
                StrName = "TAM_TimeDay.LeaveI8 +  TAM_TimeDay.LeaveD8   "
            Case 12
                StrName = "TAM_TimeDay.LeaveI9 +  TAM_TimeDay.LeaveD9   "
            Case 13
                StrName = "TAM_TimeDay.LeaveI10 +  TAM_TimeDay.LeaveD10   "
            Case 14
                StrName = "TAM_TimeDay.LeaveI11 +  TAM_TimeDay.LeaveD11   "
            Case 15
                StrName = "TAM_TimeDay.LeaveI12 +  TAM_TimeDay.LeaveD12   "
            Case 16
                StrName = "TAM_TimeDay.LeaveI13 +  TAM_TimeDay.LeaveD13   "
            Case 17
                StrName = "TAM_TimeDay.LeaveI14 +  TAM_TimeDay.LeaveD14   "
            Case 18
                StrName = "TAM_TimeDay.LeaveI15 +  TAM_TimeDay.LeaveD15   "
            Case 19
                StrName = "TAM_TimeDay.LeaveI16 +  TAM_TimeDay.LeaveD16   "
            Case 20
                StrName = "TAM_TimeDay.LeaveI17 +  TAM_TimeDay.LeaveD17   "
            Case 21
                StrName = "TAM_TimeDay.LeaveI18 +  TAM_TimeDay.LeaveD18   "
            Case 22
                StrName = "TAM_TimeDay.LeaveI19 +  TAM_TimeDay.LeaveD19   "
            Case 23
                StrName = "TAM_TimeDay.LeaveI20 +  TAM_TimeDay.LeaveD20   "
            Case 24
                StrName = "TAM_TimeDay.LeaveI21 +  TAM_TimeDay.LeaveD21   "
            Case Else
                Exit Sub
        End Select


        ' With no grouping, there is one row per person (first and last name) summing the measure
        ' over ccb1 to ccb2, each tagged ck_ 1.
        If mcc_SelectGroup.Text = "" Then
            sqlStr = "  and  TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "' "
            sqlStr = "Select    1 as ck_,   FnameT +' '+ LnameT as Name , SUM(" & StrName & ")  as DataValue_  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh & " " & sqlStr
            sqlStr &= "  GROUP BY  FnameT, LnameT "
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)

        ElseIf mcc_SelectGroup.Text <> "" And mccS_Cm1.Text <> "" Then
            ' Grouping plus code: for grouping 2 and code X the filter is PNM_Cmb2.Cmb2Code = 'X',
            ' with single quotes doubled. Only days where the measure is above 0 count, and rows
            ' stay per person.
            sqlStr = "  and PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code  ='" & Replace(mccS_Cm1.Value & "", "'", "''") & "'  " & _
            " and (" & StrName & ") > 0   " & _
            " and  TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "' "
            sqlStr = "Select  1 as ck_,  FnameT +' '+ LnameT as Name , SUM(" & StrName & ")  as DataValue_  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh & " " & sqlStr
            sqlStr &= "  GROUP BY  FnameT, LnameT "
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        ElseIf mcc_SelectGroup.Text <> "" Then
            sqlStr = "     and  TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "' "
            sqlStr = "Select  1 as ck_,  PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code + ' ' + PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "NameT as Name , SUM(" & StrName & ")  as DataValue_  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh & " " & sqlStr
            sqlStr &= "  GROUP BY  PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code ,PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "NameT "
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        End If
        ' Comparison rows are added only when a grouping is chosen; with no grouping, nothing is
        ' tagged ck_ 2 even when CheckBox1 is ticked.
        If CheckBox1.Checked = True Then
            If mcc_SelectGroup.Text <> "" And mccS_Cm1.Text <> "" Then
                sqlStr = "  and PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code  ='" & Replace(mccS_Cm1.Value & "", "'", "''") & "'  " & _
                " and (" & StrName & ") > 0   " & _
                " and  TAM_TimeDay.WorkDay between '" & ConvertDate(PCS1.Value) & "' and '" & ConvertDate(PCE1.Value) & "' "
                ' Comparison rows go into the same DataLoad table tagged ck_ 2, so ShowGrap can
                ' pair them with main rows by Name.
                sqlStr = "Select   2 as ck_,   FnameT +' '+ LnameT as Name , SUM(" & StrName & ")  as DataValue_  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh & " " & sqlStr
                sqlStr &= "  GROUP BY  FnameT, LnameT "
                da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
            ElseIf mcc_SelectGroup.Text <> "" Then
                sqlStr = "     and  TAM_TimeDay.WorkDay between '" & ConvertDate(PCS1.Value) & "' and '" & ConvertDate(PCE1.Value) & "' "
                sqlStr = "Select  2 as ck_,   PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code + ' ' + PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "NameT as Name , SUM(" & StrName & ")  as DataValue_  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & LoginTime.L_Wh & " " & sqlStr
                sqlStr &= "  GROUP BY  PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code ,PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "NameT "
                da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
            End If
        End If


        ' The chart is drawn only after both queries have run, so style 1 can find both row sets.
        ShowGrap()

        ' RetrieveStructure rebuilds the grid columns from DataLoad's current columns; Button3
        ' exports this grid.
        gexPerson.SetDataBinding(ds_DataLoad, "DataLoad")
        gexPerson.RetrieveStructure()

    End Sub

    ''' <summary>
    ''' Draws DataLoad with the style chosen in MultiColumnCombo1: 1 to 7 each build a chart object
    ''' plus a new Render. The chart image goes to pb1 and the key to PictureBox1; any other value
    ''' draws nothing.
    ''' </summary>
    Sub ShowGrap()
        If MultiColumnCombo1.Text = "" Then Exit Sub
        If MultiColumnCombo1.Value = 1 Then
            Dim Cgraph As New Bar.BarChart
            Dim graphRender As New Render
            With Cgraph

                .KeyTitle = "Bar Vert Bottom"
                .Alignment = Base.b_BarTypes.VerticalBottom
                .Color = Color.White
                .GraphBorder = True
                .AutoSize = False
                ' Bar width is 30 px per row, with 3 extra slots when there are fewer than 16
                ' rows. Examples: 10 rows give 390 px and 20 rows give 600 px. The count includes
                ' ck_ 2 rows.
                If ds_DataLoad.Tables("DataLoad").Rows.Count < 16 Then
                    .ImageSize = New Size((ds_DataLoad.Tables("DataLoad").Rows.Count + 3) * 30, pb1.Height)
                Else
                    .ImageSize = New Size((ds_DataLoad.Tables("DataLoad").Rows.Count) * 30, pb1.Height)
                End If
                ' dv lists the main ck_ 1 rows sorted by Name; dv1 is refiltered for each of them
                ' to find that name's comparison row.
                Dim dv As New DataView(ds_DataLoad.Tables("DataLoad"))

                Dim dv1 As New DataView(ds_DataLoad.Tables("DataLoad"))


                i = 0
                dv.RowFilter = " ck_=1 "
                dv.Sort = "Name asc  , ck_  asc "
                sqlStr = ""
                For o1 As Integer = 0 To dv.Count - 1
                    ' Each value is raised by 1 so a zero total still gets a visible bar, while
                    ' the label shows the raw value. A DBNull value becomes "" and Val gives 0, so
                    ' the bar is 1 and the label ends "=   0".
                    .BarSliceCollection.Add(New Bar.BarSlice( _
                            Val(dv(o1).Item("DataValue_") & "") + 1, _
                            Arr_color(i Mod Arr_color.Length), _
                            CStr(i) & "." & (dv(o1).Item("Name")) & "" & "   =   " & Val(dv(o1).Item("DataValue_") & "")))



                    If CheckBox1.Checked Then
                        ' Looks up the ck_ 2 row with the same Name, quotes doubled, so each main
                        ' bar is followed by its comparison bar in the same colour.
                        dv1.RowFilter = "Name ='" & Replace(dv(o1).Item("Name") & "", "'", "''") & "' and   ck_=2 "
                        If dv1.Count > 0 Then
                            .BarSliceCollection.Add(New Bar.BarSlice( _
                                       Val(dv1(0).Item("DataValue_") & "") + 1, _
                                       Arr_color(i Mod Arr_color.Length), _
                                       "=" & Val(dv1(0).Item("DataValue_") & "")))

                        Else
                            ' A placeholder bar of 1 with no label keeps the bars in
                            ' main/comparison pairs when a name has no comparison row.
                            .BarSliceCollection.Add(New Bar.BarSlice( _
                                        1, _
                                        Arr_color(i Mod Arr_color.Length), _
                                        ""))

                        End If
                    End If
                    ' i counts only main rows, so legend numbers and colours step once per pair.
                    i += 1

                Next
            End With

            ' Nothing is drawn for an empty result; Button8 has already cleared pb1, but
            ' PictureBox1 keeps its previous key.
            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                ' Each call makes a new Render, so CkCompar is 1 only on runs that compare.
                If CheckBox1.Checked Then graphRender.CkCompar = 1
                pb1.Image = graphRender.DrawChart(Cgraph)
                PictureBox1.Image = graphRender.DrawKey(Cgraph)
            End If

        End If

        ' The pie takes every DataLoad row in table order, so comparison rows become extra slices.
        ' The diameter is the image width less 30; for example, a 400 px box gives 370.
        If MultiColumnCombo1.Value = 2 Then
            Dim Cgraph As New Pie.PieChart
            Dim graphRender As New Render
            With Cgraph

                .KeyTitle = "Pie"
                .KeyTitleFontStyle = FontStyle.Bold
                .ImageSize = New Size(pb1.Width, pb1.Height)
                .AutoSize = False
                .Diameter = (.ImageSize.Width) - 30
                .Thickness = 5
                .Color = Color.White
                .GraphBorder = True
                i = 0
                For Each dr In ds_DataLoad.Tables("DataLoad").Rows

                    .PieSliceCollection.Add(New Pie.PieSlice( _
                                        Val(dr("DataValue_") & "") + 1, _
                                        Arr_color(i Mod Arr_color.Length), _
                                        CStr(i) & "." & dr("Name") & "" & "   =   " & Val(dr("DataValue_") & "")))

                    i += 1
                Next
            End With


            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                pb1.Image = graphRender.DrawChart(Cgraph)
                PictureBox1.Image = graphRender.DrawKey(Cgraph)
            End If

        End If
        ' Styles 3 to 7 use the same loop as the pie: every row in table order, value plus 1, and
        ' an image sized to pb1's current size. They differ only in chart type, alignment and
        ' border.
        If MultiColumnCombo1.Value = 3 Then
            Dim Cgraph As New Bar.BarChart
            Dim graphRender As New Render
            With Cgraph

                .KeyTitle = "Bar Vert Top"
                .Alignment = Base.b_BarTypes.VerticalTop
                .Color = Color.White
                .GraphBorder = False
                .AutoSize = False
                .ImageSize = New Size(pb1.Width, pb1.Height)
                i = 0
                For Each dr In ds_DataLoad.Tables("DataLoad").Rows
                    .BarSliceCollection.Add(New Bar.BarSlice( _
                                        Val(dr("DataValue_") & "") + 1, _
                                        Arr_color(i Mod Arr_color.Length), _
                                        CStr(i) & "." & dr("Name") & "" & "   =   " & Val(dr("DataValue_") & "")))
                    i += 1
                Next

            End With

            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                pb1.Image = graphRender.DrawChart(Cgraph)
                PictureBox1.Image = graphRender.DrawKey(Cgraph)
            End If
        End If
        ' Horizontal bars growing from the left.
        If MultiColumnCombo1.Value = 4 Then
            Dim Cgraph As New Bar.BarChart
            Dim graphRender As New Render
            With Cgraph

                .KeyTitle = "Bar Horiz Left"
                .Alignment = Base.b_BarTypes.HorizontalLeft
                .Color = Color.White
                .GraphBorder = True
                .AutoSize = False
                .ImageSize = New Size(pb1.Width, pb1.Height)
                i = 0
                For Each dr In ds_DataLoad.Tables("DataLoad").Rows
                    .BarSliceCollection.Add(New Bar.BarSlice( _
                                        Val(dr("DataValue_") & "") + 1, _
                                        Arr_color(i Mod Arr_color.Length), _
                                        CStr(i) & "." & dr("Name") & "" & "   =   " & Val(dr("DataValue_") & "")))


                    i += 1
                Next
            End With

            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                pb1.Image = graphRender.DrawChart(Cgraph)
                PictureBox1.Image = graphRender.DrawKey(Cgraph)

            End If
        End If
        ' Horizontal bars growing from the right.
        If MultiColumnCombo1.Value = 5 Then
            Dim Cgraph As New Bar.BarChart
            Dim graphRender As New Render
            With Cgraph

                .KeyTitle = "Bar Horiz Right"
                .Alignment = Base.b_BarTypes.HorizontalRight
                .Color = Color.White
                .GraphBorder = True
                .AutoSize = False
                .ImageSize = New Size(pb1.Width, pb1.Height)
                i = 0
                For Each dr In ds_DataLoad.Tables("DataLoad").Rows
                    .BarSliceCollection.Add(New Bar.BarSlice( _
                                        Val(dr("DataValue_") & "") + 1, _
                                        Arr_color(i Mod Arr_color.Length), _
                                        CStr(i) & "." & dr("Name") & "" & "   =   " & Val(dr("DataValue_") & "")))


                    i += 1
                Next
            End With

            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                pb1.Image = graphRender.DrawChart(Cgraph)
                PictureBox1.Image = graphRender.DrawKey(Cgraph)

            End If
        End If
        ' Line chart with horizontal alignment; each row adds one point to LinePlotCollection.
        If MultiColumnCombo1.Value = 6 Then
            Dim Cgraph As New Line.LineChart
            Dim graphRender As New Render
            With Cgraph

                .KeyTitle = "Line Horiz"
                .Alignment = Base.b_LineTypes.Horizontal
                .Color = Color.White
                .GraphBorder = True
                .AutoSize = False
                .ImageSize = New Size(pb1.Width, pb1.Height)
                i = 0
                For Each dr In ds_DataLoad.Tables("DataLoad").Rows
                    .LinePlotCollection.Add(New Line.LineSlice( _
                                        Val(dr("DataValue_") & "") + 1, _
                                        Arr_color(i Mod Arr_color.Length), _
                                          CStr(i) & "." & dr("Name") & "" & "   =   " & Val(dr("DataValue_") & "")))

                    i += 1
                Next
            End With

            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                pb1.Image = graphRender.DrawChart(Cgraph)
                PictureBox1.Image = graphRender.DrawKey(Cgraph)

            End If
        End If
        ' Line chart with vertical alignment, built the same way as style 6.
        If MultiColumnCombo1.Value = 7 Then
            Dim Cgraph As New Line.LineChart
            Dim graphRender As New Render
            With Cgraph

                .KeyTitle = "Line Horiz"
                .Alignment = Base.b_LineTypes.Vertical
                .Color = Color.White
                .GraphBorder = True
                .AutoSize = False
                .ImageSize = New Size(pb1.Width, pb1.Height)
                i = 0
                For Each dr In ds_DataLoad.Tables("DataLoad").Rows
                    .LinePlotCollection.Add(New Line.LineSlice( _
                                        Val(dr("DataValue_") & "") + 1, _
                                        Arr_color(i Mod Arr_color.Length), _
                                          CStr(i) & "." & dr("Name") & "" & "   =   " & Val(dr("DataValue_") & "")))

                    i += 1
                Next
            End With

            If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                pb1.Image = graphRender.DrawChart(Cgraph)
                PictureBox1.Image = graphRender.DrawKey(Cgraph)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebinds the code list to the chosen grouping's table; for example, Value 4 binds CM4.
    ''' Clearing the text first keeps a code from another grouping out of CalData_'s filter.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If

    End Sub

    ''' <summary>
    ''' Opens or closes the options box and hides Button1, Button3 and Label4; Button8 and Button2
    ''' bring them back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not GroupBox1.Visible Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
        End If
        Button1.Visible = False
        Button3.Visible = False
        Label4.Visible = False
    End Sub


    ''' <summary>
    ''' pb1 is cleared first so an empty result leaves no stale chart, then the options box is
    ''' hidden and the controls come back.
    ''' </summary>
    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pb1.Image = Nothing

        CalData_()
        GroupBox1.Visible = False
        Button1.Visible = True
        Button3.Visible = True
        Label4.Visible = True
    End Sub

    ''' <summary>
    ''' Closes the options box without running a new query, so the current chart stays.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GroupBox1.Visible = False
        Button1.Visible = True
        Button3.Visible = True
        Label4.Visible = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' DataLoad doesn't exist until CalData_ has filled it once, so exporting before the first
        ' run does nothing.
        If ds_DataLoad.Tables("DataLoad") Is Nothing Then Exit Sub

        Dim F As New frmExportProcess
        ' DataTable.Copy gives the dialog its own copy of the structure and rows, apart from
        ' ds_DataLoad.
        F.ds_.Tables.Add(ds_DataLoad.Tables("DataLoad").Copy)
        F.gdxExport = gexPerson
        Dim cult As String = System.Globalization.CultureInfo.CurrentCulture.Name
        ' While the dialog is open, a th-TH culture is swapped for en-US so the export uses en-US
        ' number and date formats.
        If cult = "th-TH" Then
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        End If
        F.Old_DaTA_ = "Export Excel"
        F.New_DaTA_ = Name
        F.ShowDialog()
        F.Dispose()
        ' The saved culture name is restored after the dialog closes, whatever culture it was.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(cult)
    End Sub
End Class
