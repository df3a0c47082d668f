' Builds a yearly report of each person's diligence allowance by month and shows it in a grid for
' export. On load, Load_DataSelect fills the shared ds_Table with lookup tables for the filter
' combos. Process_ then picks people by the chosen filter (all, a group range or an employee-code
' range) and an optional pay-type filter. For each person it reads TAP_Diligent month by month
' into the "Export" table, which gexTime displays. Button3 hands a copy of that table to
' frmExportProcess, so it only has data after Process_ has run.
Option Explicit On
Imports System.Drawing.Printing
Public Class frmExportDiligent
    Inherits System.Windows.Forms.Form
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds As New DataSet
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim CkAED As String

    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String

    Dim dr As DataRow
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    Dim PgBar(2) As Long

    
    ''' <summary>
    ''' Starts False on load and becomes True after SetEmp binds the employee combos, so that
    ''' binding happens only once.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim V1 As Double = 0
    Dim V2 As Double = 0
    Dim V3 As Double = 0

    Sub LoadLang()

    End Sub

    ''' <summary>
    ''' Each block clears the named table if it already exists; on the first run the table is
    ''' missing, the Clear throws, and the empty Catch swallows it. GetDataset then refills the
    ''' table under the same name in ds_Table.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' This employee list is not bound here; SetEmp binds it to the code-range combos on their
        ' first click.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Only CM1 is bound at start. CM2 to CM6 are loaded so that mcc_SelectGroup can later
        ' rebind the range combos to "CM" plus its value.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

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

        ' The group chosen here supplies the number that selects both the CM table and the Cmb
        ' column that Process_ filters on.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub


    ''' <summary>
    ''' Closing a range combo checks the matching radio button, so Process_ applies the filter the
    ''' user just edited.
    ''' </summary>
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click


        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp

        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
    ''' <summary>
    ''' Binding is deferred until the first click on either employee combo; DoEvents lets pending UI
    ''' messages run before the binding.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            System.Windows.Forms.Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    ''' <summary>
    ''' Example: a Value of 3 clears both range combos and rebinds them to table "CM3". Empty text
    ''' exits early, and a Value of 0 leaves the current binding in place.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then

            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If
    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Load_DataSelect must run before any combo binding or handler is used; ccmYear starts at the
    ''' current date, so the report year defaults to this year.
    ''' </summary>
    Private Sub frmExportDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadLang()
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        Load_DataSelect()
        setOptinClick()

        ccmYear.Value = Now

      
    End Sub
    Sub LoadData(ByVal ID As String)


    End Sub
    ''' <summary>
    ''' Only Tag 13 acts, by closing the form; every other tag falls through with no action.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Dim ToolName As Object = e.Button.Tag

        Select Case ToolName
            Case 1 'เพิ่ม
            Case 2 'แก้ไข
            Case 3 'ลบ
            Case 4  'บันทึก
            Case 5  'ยกเลิก
            Case 6  'แรก
            Case 7  'ก่อน
            Case 8  'ถัดไป
            Case 9  'สุดท้าย
            Case 10 'ค้นหา
            Case 11
            Case 12
            Case 13 'ออก
                Me.Close()
        End Select
    End Sub
    Private Sub frmExportDiligent_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        FMain.Text = TMsg.ระบบเวลา

    End Sub

    ''' <summary>
    ''' Asks for confirmation first, because Process_ runs twelve queries per person.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Process_()
    End Sub

    Public Sub Process_()
        Dim dr, dr1 As DataRow
        Dim dc(10) As Double
        Dim Wh As String
        Dim PgBar(2) As Long
        ckTE()
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        Dim k As Double
        Dim Rdb As Boolean
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try
        ' If no radio button is checked, Wh stays Nothing; VB concatenates Nothing as an empty
        ' string, so all people are selected.
        If rdb_All.Checked = True Then
            Wh = ""

        End If
        If rdb_Cm1.Checked = True Then
            ' With the group filter chosen but no group selected, processing stops silently.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub

            If mcc_SelectGroup.Value > 0 Then
                ' Example: group 2, start 5, end 9 gives " and (PNT_Person.Cmb2ID between 5 and 9)
                ' ". Val turns an empty combo value into 0.
                Wh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID" & " between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then

            ' Single quotes are doubled so that an apostrophe in a code stays inside the SQL
            ' literal.
            Wh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Dim CkMD As String = ""
        ' A pay-type filter is added only when exactly one box is checked; with both or neither
        ' checked, every type is included.
        If CKMD1.Checked <> CKMD2.Checked Then
            If CKMD1.Checked = True Then
                CkMD = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CKMD2.Checked = True Then
                CkMD = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If

        sqlStr = LoginTime.sqlPersonName & _
          "  ,PNT_Person.TypeProcessSalary " & _
         "  ,PNT_Person.StartDate, PNT_Person.PassDate " & _
          LoginTime.sqlForm & LoginTime.L_Wh & " " & Wh & CkMD & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        XtraProgressBar1.BarValue = 0
        ' This local PgBar hides the form field. Element 0 holds the number of people and element
        ' 1 counts those already processed.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Try
            ds_Table.Tables("Export").Clear()
        Catch ex As Exception
        End Try
        ' The Export table is built only on the first run. On later runs Tables.Add throws because
        ' the name already exists, the Catch swallows that, and the table cleared above is reused.
        Try
            Dim Tb As New DataTable
            Tb.Clear()
            Tb.TableName = "Export"
            Tb.Columns.Add(New DataColumn("DateS", System.Type.GetType("System.String")))
            Tb.Columns.Add(New DataColumn("DateE", System.Type.GetType("System.String")))
            Tb.Columns.Add(New DataColumn("PersonCode", System.Type.GetType("System.String")))
            Tb.Columns.Add(New DataColumn("Name", System.Type.GetType("System.String")))
            Tb.Columns.Add(New DataColumn("CM1", System.Type.GetType("System.String")))
            Tb.Columns.Add(New DataColumn("CM2", System.Type.GetType("System.String")))

            For i = 1 To 12
                Tb.Columns.Add(New DataColumn("T" & i, System.Type.GetType("System.Double")))
            Next
            Tb.Columns.Add(New DataColumn("T13", System.Type.GetType("System.String")))
            ds_Table.Tables.Add(Tb)
        Catch ex As Exception
        End Try
        ' sum(1) to sum(12) hold each month's amount and sum(13) counts the months that had a row;
        ' all are reset for each person.
        Dim sum(20) As Double
        For Each dr In ds_Table.Tables("PNT_Person").Rows
            sum(13) = 0
            For i = 1 To 12
                sum(i) = 0
                Try
                    ds_Table.Tables("TAP_Diligent").Clear()
                Catch ex As Exception
                End Try

                ' Only period 1 rows with a positive B_Diligent for the chosen year and month are
                ' read. When several rows match, only the first row's amount is used.
                sqlStr = "  SELECT  PersonID, Diligent_Year, Diligent_Period, B_Diligent, Diligent_Month   FROM    TAP_Diligent "
                sqlStr &= " Where   PersonID =" & dr("PersonID") & " and Diligent_Year =" & ccmYear.Value.Year
                sqlStr &= " and B_Diligent > 0 and  Diligent_Month  =" & i & " and Diligent_Period =1 "
                da_Table.GetDataset(ds_Table, sqlStr, "TAP_Diligent", False)

                If ds_Table.Tables("TAP_Diligent").Rows.Count > 0 Then
                    sum(i) = ds_Table.Tables("TAP_Diligent").Rows(0)("B_Diligent")
                    sum(13) = sum(13) + 1
                End If
            Next
            PgBar(1) = PgBar(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Example: with 8 people, after the 3rd the bar shows Int(3 / 8 * 100) = 37. An
                ' empty person table skips the loop, so no division by zero occurs.
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If

            dr1 = ds_Table.Tables("Export").NewRow
            dr1("PersonCode") = dr("PersonCode") & ""
            dr1("Name") = dr("NName") & ""
            dr1("CM1") = dr("Cmb1NameT") & ""
            dr1("CM2") = dr("Cmb2NameT") & ""
            For i = 1 To 12
                dr1("T" & i) = sum(i)
            Next
            ' The marker text is set only when all 12 months returned a row; otherwise T13 stays
            ' DBNull.
            If sum(13) = 12 Then
                dr1("T13") = "ครบทุกเดือน"
            End If
            ' With CheckBox1 checked, only people who have the marker are added and all others are
            ' dropped. Unchecked, every person is added.
            If CheckBox1.Checked = True And dr1("T13") & "" = "" Then

            Else
                ds_Table.Tables("Export").Rows.Add(dr1)
            End If
            ' Repaints the form so the progress panel updates during the long loop.
            Me.Refresh()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False

        ' The grid is bound once, after the loop, so it shows the finished table.
        gexTime.SetDataBinding(ds_Table, "Export")

    End Sub
    
    
    ''' <summary>
    ''' Returns when Process_ has never created the Export table. The dialog receives a copy of the
    ''' table, so its changes do not touch ds_Table; it is also given the gexTime grid itself.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ds_Table.Tables("Export") Is Nothing Then Exit Sub
        Dim f As New frmExportProcess
        f.ds_.Tables.Add(ds_Table.Tables("Export").Copy)
        f.gdxExport = gexTime
        f.ShowDialog()
        f.Dispose()
        ckTh()
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
