''' <summary>
''' Builds a per-employee report of B_Diligent amounts from TAP_Diligent over a chosen range of
''' year, month and period, shows it in grd_Detail and hands a copy to frmExportProcess for export.
''' On load, Load_DataSelect fills the filter lists into the shared ds_Table. BtnShow_Click trims
''' old grid columns, calls Ck_ and binds the grid to the Diligent table that Ck_ builds. Ck_
''' selects the employees that match the checked radio button's filter, then adds one column for
''' each period key found in the range. It then runs one query per employee to fill those columns
''' and the Total, TotalCount and Rank columns. The combo CloseUp and Click handlers rebind lists
''' and check the radio button that Ck_ later reads.
''' </summary>
Public Class frmExportExcel_SolleVik
    ''' <summary>
    ''' Holds every table this form uses: Diligent, Y, Diligent_Month, Rdb_IDEmp, CM1 to CM6,
    ''' TAM_Month and TAM_SelectGroup. It is filled by name through da_Table and LoadTableMaster.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set once SetEmp has bound the employee combos, so the binding is done on first use only.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Runs every query on this form, each one filling a named table of ds_Table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Form-level row reused as the loop variable over Diligent_Month rows in Ck_.
    ''' </summary>
    Dim dr As DataRow
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; `&amp; ""` turns
    ''' Nothing into an empty string first.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(value & "", "'", "''")
    End Function
    ''' <summary>
    ''' Fills ds_Table's Diligent table with one row per employee and one Double column per period
    ''' key, then totals each row. BtnShow_Click calls it before binding the grid.
    ''' </summary>
    Sub Ck_()
        ' SQL fragment added after the company condition. When no branch sets it, it stays
        ' Nothing, which concatenates as an empty string, so no extra filter is applied.
        Dim w_ As String
        Dim YearS As String
        If rdb_All.Checked = True Then
            w_ = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                ' Group 101 filters on PNM_Position. Any other positive group n filters on
                ' PNM_Cmbn.CmbnCode, so group 3 gives PNM_Cmb3.Cmb3Code. A group of 0 or less adds
                ' no filter.
                If mcc_SelectGroup.Value = 101 Then
                    ' The start and end combos hold the same text, so an equality test is used
                    ' instead of a BETWEEN range.
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        w_ = " and (PNM_Position.PositionCode  =  '" & SqlText(mccS_Cm1.Value) & "'   ) "
                    Else
                        w_ = " and (PNM_Position.PositionCode   between '" & SqlText(mccS_Cm1.Value) & "' and '" & SqlText(mccE_Cm1.Value) & "') "
                    End If
                Else
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        w_ = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & SqlText(mccS_Cm1.Value) & "'   ) "
                    Else
                        w_ = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & SqlText(mccS_Cm1.Value) & "' and '" & SqlText(mccE_Cm1.Value) & "') "
                    End If
                End If
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            If txtEmp.Text <> "" Then
                ' A typed list takes priority over the combos: "A01, B02" gives IN ('A01','B02'),
                ' each entry trimmed and quoted.
                Dim id() As String = txtEmp.Text.Split(",")
                Dim w_id As String = ""
                For i = 0 To id.Length - 1
                    If w_id = "" Then
                        w_id = "'" & SqlText(Trim(id(i))) & "'"
                    Else
                        w_id = w_id & ",'" & SqlText(Trim(id(i))) & "'"
                    End If
                Next
                w_ = " and (PNT_Person.PersonCode in (" & w_id & "))"
            Else
                ' With no end code, only the start code is matched. The combo Text is used here,
                ' not its Value.
                If Trim(mccE_Emp.Text & "") <> "" Then
                    w_ = " and (PNT_Person.PersonCode between '" & SqlText(Trim(mccS_Emp.Text & "")) & "' and '" & SqlText(Trim(mccE_Emp.Text & "")) & "') "
                Else
                    w_ = " and (PNT_Person.PersonCode = '" & SqlText(Trim(mccS_Emp.Text & "")) & "')  "
                End If
            End If
        End If

        Try
            ' The table does not exist before the first run, so the empty Catch covers that case.
            ds_Table.Tables("Diligent").Clear()
        Catch ex As Exception
        End Try
        YearS = ccmYear.Value.Year
        ModulClass.sqlStr = "SELECT  distinct PNT_Person.PersonCode,PNT_Person.PersonID, PNM_Cmb2.Cmb2NameT, PNM_Cmb1.Cmb1NameT, PNM_Cmb3.Cmb3NameT,PNM_Cmb4.Cmb4NameT,PNM_Cmb5.Cmb5NameT,PNM_Cmb6.Cmb6NameT, " & _
         " PNM_Initial.InitialT + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS Name FROM   PNT_Person" & _
        " INNER JOIN  COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company " & _
        " LEFT OUTER JOIN   PNM_Cmb1 WITH (nolock) ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
         " PNM_Cmb2  WITH (nolock) ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID LEFT OUTER JOIN" & _
        " PNM_Cmb3 WITH (nolock) ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID LEFT OUTER JOIN" & _
        " PNM_Cmb4 WITH (nolock) ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID LEFT OUTER JOIN   PNM_Cmb5 WITH (nolock) ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID LEFT OUTER JOIN  " & _
         "PNM_Cmb6   WITH (nolock) ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN    " & _
         "PNM_Initial WITH (nolock) ON PNT_Person.InitialID = PNM_Initial.InitialID " & _
         " LEFT OUTER JOIN PNM_Position WITH (nolock) ON PNT_Person.PositionID = PNM_Position.PositionID " & _
        LoginTime.L_Wh & " and PNT_Person.companyid = " & LoginTime.ID_Company & w_ & "  order by PersonID asc"
        ' DISTINCT with ORDER BY PersonID fixes the row order, and Rank at the end of Ck_ numbers
        ' rows in that order.
        da_Table.GetDataset(ds_Table, sqlStr, "Diligent", False)


        ' On a repeat run these columns can already exist. Add then throws and the empty Catch
        ' lets the run go on.
        Try
            ds_Table.Tables("Diligent").Columns.Add("Total", GetType(Double))
            ds_Table.Tables("Diligent").Columns.Add("Rank", GetType(Integer))
            ds_Table.Tables("Diligent").Columns.Add("TotalCount", GetType(Double))
        Catch ex As Exception

        End Try
        Dim strS(2) As String
        ' Period key = year*1000 + month*10 + period. For 2024, month 3, period 2 the key is
        ' 2024032. Month 12 with period 6 adds only 126, so keys sort in date order as long as the
        ' period stays a single digit.
        strS(1) = "" : strS(1) = ccmYear.Value.Year * 1000 + mccMonth.Value * 10 + (Val(ccmPeriod.Text))
        strS(2) = "" : strS(2) = ccmYear1.Value.Year * 1000 + mccMonth1.Value * 10 + (Val(ccmPeriod1.Text))
        Dim strWhereFixed As String
        strWhereFixed = ""
        ' Each checked box from p1 to p6 is ORed in. Checking p1 and p3 gives " and (
        ' Diligent_Period=1  or  Diligent_Period=3 )". With no box checked, every period is kept.
        If p1.Checked = True Then
            If strWhereFixed = "" Then
                strWhereFixed = " Diligent_Period=1 "
            End If
        End If
        If p2.Checked = True Then
            If strWhereFixed = "" Then
                strWhereFixed = " Diligent_Period=2 "
            Else
                strWhereFixed += " or  Diligent_Period=2 "
            End If
        End If
        If p3.Checked = True Then
            If strWhereFixed = "" Then
                strWhereFixed = " Diligent_Period=3 "
            Else
                strWhereFixed += " or  Diligent_Period=3 "
            End If
        End If
        If p4.Checked = True Then
            If strWhereFixed = "" Then
                strWhereFixed = " Diligent_Period=4 "
            Else
                strWhereFixed += " or  Diligent_Period=4 "
            End If
        End If
        If p5.Checked = True Then
            If strWhereFixed = "" Then
                strWhereFixed = " Diligent_Period=5 "
            Else
                strWhereFixed += " or  Diligent_Period=5 "
            End If
        End If
        If p6.Checked = True Then
            If strWhereFixed = "" Then
                strWhereFixed = " Diligent_Period=6 "
            Else
                strWhereFixed += " or  Diligent_Period=6 "
            End If
        End If
        If strWhereFixed <> "" Then strWhereFixed = " and (" & strWhereFixed & ")"

        Try
            ds_Table.Tables("Y").Clear()
        Catch ex As Exception
        End Try
        ' Lists each distinct period key in the range that has TAP_Diligent data. Each key becomes
        ' one report column.
        sqlStr = "SELECT DISTINCT (Diligent_Year * 1000) + (Diligent_Month * 10) + (Diligent_Period) AS Y  , Diligent_Year, Diligent_Month, Diligent_Period  FROM     TAP_Diligent     WHERE     ((Diligent_Year * 1000) + (Diligent_Month * 10) + Diligent_Period >= " & Val(strS(1)) & ") AND ((Diligent_Year * 1000) + (Diligent_Month * 10) + Diligent_Period <= " & Val(strS(2)) & ")  " & strWhereFixed & "   ORDER BY Diligent_Year, Diligent_Month, Diligent_Period  "
        da_Table.GetDataset(ds_Table, sqlStr, "Y", False)

        For Each row As DataRow In ds_Table.Tables("Y").Rows
            Try
                ' The data column is named after the key, for example "2024032". The per-employee
                ' loop below writes into it by that name.
                ds_Table.Tables("Diligent").Columns.Add(row.Item("Y"), GetType(Double))
            Catch ex As Exception
            End Try
            Try
                ' The grid column caption shows year, month text and period. DataMember ties the
                ' grid column to the matching data column.
                grd_Detail.Tables(0).Columns.Add(row.Item("Y") & "")
                grd_Detail.Tables(0).Columns.Item(row.Item("Y") & "").Caption = row.Item("Diligent_Year") & " " & LoginTime.MtoText(row.Item("Diligent_Month")) & " " & row.Item("Diligent_Period")
                grd_Detail.Tables(0).Columns.Item(row.Item("Y") & "").DataMember = row.Item("Y")

            Catch ex As Exception

            End Try
        Next

        ' These two columns are appended after the period columns, so they sit at the right end of
        ' the grid.
        Try
            grd_Detail.Tables(0).Columns.Add("TotalCount")
            grd_Detail.Tables(0).Columns("TotalCount").Caption = "รวมจำนวนครั้ง"
            grd_Detail.Tables(0).Columns("TotalCount").DataMember = "TotalCount"
        Catch ex As Exception
        End Try
        Try
            grd_Detail.Tables(0).Columns.Add("Total")
            grd_Detail.Tables(0).Columns("Total").Caption = "รวมจำนวนเงิน"
            grd_Detail.Tables(0).Columns("Total").DataMember = "Total"
        Catch ex As Exception
        End Try
        Dim iR As Integer : iR = 0
        Dim cRow As Integer : cRow = 0
        ' One query per employee. It reads that employee's TAP_Diligent rows in the same key range
        ' and with the same period filter.
        For Each dr1 As DataRow In ds_Table.Tables("Diligent").Rows
            Dim B_Diligent As Double : B_Diligent = 0
            Try
                ds_Table.Tables("Diligent_Month").Clear()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = "select * , (Diligent_Year * 1000) + (Diligent_Month * 10) + (Diligent_Period) AS Y  from  TAP_Diligent where  ((Diligent_Year * 1000) + (Diligent_Month * 10) + Diligent_Period >= " & Val(strS(1)) & ") AND ((Diligent_Year * 1000) + (Diligent_Month * 10) + Diligent_Period <= " & Val(strS(2)) & ")  and PersonID = " & dr1.Item("PersonID") & strWhereFixed

            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Diligent_Month", False)
            cRow = 0
            For Each dr In ds_Table.Tables("Diligent_Month").Rows

                Dim sMnt As Integer : sMnt = dr.Item("Diligent_Period")
                Dim nMnt As Integer : nMnt = dr.Item("Diligent_Month")
                ' Only positive amounts are written into a period cell and counted. Other cells
                ' stay empty, but every amount is still added to the total. For amounts 500, 0 and
                ' 500, two cells are filled, TotalCount is 2 and Total is 1000.
                If Val(dr.Item("B_Diligent") & "") > 0 Then
                    dr1.Item(dr.Item("Y") & "") = dr.Item("B_Diligent")
                    cRow = cRow + 1
                End If
                B_Diligent = B_Diligent + Val(dr.Item("B_Diligent") & "")
            Next
            dr1.Item("Total") = B_Diligent
            dr1.Item("TotalCount") = cRow
            iR = iR + 1
            ' Rank is a running number from 1 in row order. It does not depend on the amounts.
            dr1.Item("Rank") = iR
        Next
    End Sub

    ''' <summary>
    ''' Loads the month list for both month combos and sets both year pickers to today. It then
    ''' loads the filter lists and copies the user-defined group labels into the Cmb1NameT to
    ''' Cmb6NameT grid captions.
    ''' </summary>
    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ckcomboEmp = False

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        mccMonth1.SetDataBinding(ds_Table, "TAM_Month")
        ccmYear.Value = Now
        ccmYear1.Value = Now
        Load_DataSelect()
        grd_Detail.Tables(0).Columns.Item("Cmb1NameT").Caption = LoginTime.L_Cmb1
        grd_Detail.Tables(0).Columns.Item("Cmb2NameT").Caption = LoginTime.L_Cmb2
        grd_Detail.Tables(0).Columns.Item("Cmb3NameT").Caption = LoginTime.L_Cmb3
        grd_Detail.Tables(0).Columns.Item("Cmb4NameT").Caption = LoginTime.L_Cmb4
        grd_Detail.Tables(0).Columns.Item("Cmb5NameT").Caption = LoginTime.L_Cmb5
        grd_Detail.Tables(0).Columns.Item("Cmb6NameT").Caption = LoginTime.L_Cmb6
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmExportProcess

        ' Diligent exists only after Show has run at least once. Before that there is nothing to
        ' export.
        If ds_Table.Tables("Diligent") Is Nothing Then Exit Sub
        ' A DataTable can belong to only one DataSet, so a copy is added to the dialog's DataSet
        ' while the original stays in ds_Table.
        frm.ds_.Tables.Add(ds_Table.Tables("Diligent").Copy)
        frm.gdxExport = grd_Detail
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ' Both ends of the range need a month and a period, because Ck_ builds the key range from
        ' them.
        If mccMonth.Text = "" Then
            Exit Sub
        ElseIf ccmPeriod.Text = "" Then
            Exit Sub
        ElseIf mccMonth1.Text = "" Then
            Exit Sub
        ElseIf ccmPeriod1.Text = "" Then
            Exit Sub
        End If

        ' Trims the grid back to ten columns. This removes the period, TotalCount and Total
        ' columns an earlier run appended, so Ck_ can add the ones for the new range.
        Do While grd_Detail.Tables(0).Columns.Count > 10
            grd_Detail.Tables(0).Columns.RemoveAt(grd_Detail.Tables(0).Columns.Count - 1)
        Loop

        Ck_()
        grd_Detail.SetDataBinding(ds_Table, "Diligent")
    End Sub
    ''' <summary>
    ''' Fills the employee list and the CM1 to CM6 group lists, each filtered by LoginTime.L_Wh. The
    ''' range combos start bound to CM1, and the group selector is bound to TAM_SelectGroup.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception
        End Try

        ' Rdb_IDEmp is not bound here. SetEmp binds it to the employee combos on first click.
        ModulClass.sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh

        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub
    ''' <summary>
    ''' Attaches mcc_CloseUp to the four range combos, so closing any of them checks its radio
    ''' button.
    ''' </summary>
    Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' Picks the radio button from the combo's name, so Ck_ applies the filter of the combo last
    ''' closed.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myMcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case myMcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub
    ''' <summary>
    ''' Rebinds the range combos to the chosen group's list: "Position" for 101, otherwise "CM" plus
    ''' the value, so 4 gives CM4. This matches the column Ck_ filters on. The text is cleared first
    ''' so codes from the previous group are not carried over.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            If mcc_SelectGroup.Value = 101 Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")
            Else
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

            End If
        End If
    End Sub
    Private Sub txtEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp once. The ckcomboEmp flag makes later clicks skip
    ''' the rebinding.
    ''' </summary>
    Sub SetEmp()
        If Me.ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            Me.ckcomboEmp = True
        End If
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
