' Computes the monthly service-charge share for employees and lets the user pick which employees
' to show. Button1_Click runs the calculation in this order: it reads the company's settings from
' TAM_Service into the ck flags, deletes the selected month's TAP_MainService rows, runs one
' calculation routine chosen from LoginTime settings, writes the total deducted with Update_, and
' reloads the grid. Load_DataSelect fills the lookup tables that the employee and group combos
' bind to. Every table lives in the shared ds_Table under a fixed name. Radio clicks and combo
' close-ups all end in Load_DataOption.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Excel = Microsoft.Office.Interop.Excel
Imports ClosedXML.Excel
Imports System.Web.UI.WebControls
Imports System.Web.UI


Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.InteropServices

Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds every table this form loads, each under a fixed name: TAM_Service, Rdb_IDEmp, CM1 to
    ''' CM6 and TAM_SelectGroup. Combos bind to these tables by name, so a renamed table breaks its
    ''' binding.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills ds_Table through GetDataset from a query string and a target table name.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set from the first TAM_Service row in Button1_Click before any calculation runs. Each flag
    ''' is False when there is no settings row or when its column cannot be read as a Boolean.
    ''' </summary>
    Dim ckabs, ckleave, ckLate, ckBeforce, ckprorate As Boolean
    ''' <summary>
    ''' Read from TAP_Config_servicLeave: when True the service share is prorated from the share
    ''' itself instead of the salary.
    ''' </summary>
    Dim DecServiceProrate As Boolean

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Replaces captions only when Lang is "E". Otherwise the designer text stays as it is.
    ''' Ck_Label is looked up by this form's name and an index from 1 to 7. Index 3 is reused for
    ''' the radio button and for both employee combo column headers.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox3.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 7)

            Label11.Text = "Year"
            Label10.Text = "Month"

            Label7.Text = "Date"
            Label8.Text = "To"

            Button2.Text = "Setting Service"
            Button5.Text = "Print"
            Button1.Text = "Service allowances Processing"
            Button3.Text = "Transfer to record income(send payroll)"
            RadioButton1.Text = "Total Money"
            RadioButton2.Text = "Money per person"
            Label4.Text = "Amount"
            Label9.Text = "Total Money"
            Label5.Text = "People (count)"
            Label6.Text = "Day (count)"
            Label12.Text = "Minimum amount"
            Label13.Text = "Total amount deducted"
            Button4.Text = "Save Edit Data"


            ' These keys must match the columns defined in gexPerson's first table, because each
            ' caption is set through a lookup by name.
            gexPerson.Tables(0).Columns("PersonCode").Caption = "Employee Code"
            gexPerson.Tables(0).Columns("NName").Caption = "Name Surname"
            ' An empty caption leaves that column with no header text.
            gexPerson.Tables(0).Columns("MoneySos").Caption = ""
            gexPerson.Tables(0).Columns("Money_Service").Caption = "Money"
            gexPerson.Tables(0).Columns("Late").Caption = "Late"
            gexPerson.Tables(0).Columns("Beforce").Caption = "Early"
            gexPerson.Tables(0).Columns("DayABS").Caption = "Absent"
            gexPerson.Tables(0).Columns("Column1").Caption = "Leave Without pay"
            gexPerson.Tables(0).Columns("DedecPerCen").Caption = "% Dedec"
            gexPerson.Tables(0).Columns("DedecPer1").Caption = "Amount deducted"
            gexPerson.Tables(0).Columns("DedecPer2").Caption = "Amount/person"
            gexPerson.Tables(0).Columns("DedecPer3").Caption = ""
            gexPerson.Tables(0).Columns("Agework").Caption = "Year Service"
            gexPerson.Tables(0).Columns("note2").Caption = "Note"
            gexPerson.Tables(0).Columns("ckpaymoneyFull").Caption = ""


            ' The six group columns take their English captions from LoginTime, in the same order
            ' as the CM1 to CM6 lookup tables.
            gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1E
            gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2E
            gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3E
            gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4E
            gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5E
            gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6E

            gexPerson.Tables(0).Columns("Note_").Caption = "Note"
            gexPerson.Tables(0).Columns("StartDate").Caption = "Start Date"
        End If
    End Sub

    ''' <summary>
    ''' Wires the handlers at runtime instead of with Handles. Calling this twice attaches every
    ''' handler twice, so Load_DataOption would then run twice for each click or close-up.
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
    ''' <summary>
    ''' Picking group N rebinds both range combos to table "CM" &amp; N. For example, value 3 binds
    ''' them to "CM3", which Load_DataSelect filled. The group radio is checked before the early
    ''' exits, so even an empty pick switches to group mode. A value of 0 or less leaves the current
    ''' bindings as they are.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            ' Clears the text so a range picked from the previous group is not carried into the
            ' new one.
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""

            ' Drops the old binding before the combo is bound to the new group's table.
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Shared close-up handler for all four range combos, attached in setOptinClick. Checking the
    ''' matching radio makes Load_DataOption filter by the kind of range the user just edited.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Cmb As EditControls.MultiColumnCombo = CType(sender, EditControls.MultiColumnCombo)

        ' The combo is identified by its Name, so renaming a control stops its radio button from
        ' being set.
        Select Case Cmb.Name

            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        ' Reloads even when the combo's name matches neither case.
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Shared by all three scope radio buttons: a change of scope reloads the grid straight away.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Empties the table so GetDataset does not add rows to an earlier load. On the first
            ' run the table does not exist yet, so Tables returns Nothing and the Clear call
            ' throws. The empty Catch absorbs that.
            ds_Table.Tables("TAM_Service").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Only the logged-in company's settings are read, and only the first returned row is used.
        sqlStr = "SELECT  *  FROM  TAM_service  Where   ID_Company=" & LoginTime.ID_Company ' หาข้อมูลค่าตั้ง
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Service", False) ' หาข้อมูลค่าตั้ง

        ' With no settings row, all five flags are False.
        If ds_Table.Tables("TAM_Service").Rows.Count <= 0 Then
            ckabs = False
            ckleave = False
            ckLate = False
            ckBeforce = False
            ckprorate = False
        Else
            ' Each column is read in its own Try. A missing column, or a DBNull that cannot
            ' convert to Boolean, sets only that one flag to False.
            Try
                ckabs = ds_Table.Tables("TAM_Service").Rows(0).Item("Absen")
            Catch ex As Exception
                ckabs = False
            End Try

            Try
                ckBeforce = ds_Table.Tables("TAM_Service").Rows(0).Item("Beforce")
            Catch ex As Exception
                ckBeforce = False
            End Try

            Try
                ckLate = ds_Table.Tables("TAM_Service").Rows(0).Item("Late")
            Catch ex As Exception
                ckLate = False
            End Try

            Try
                ckleave = ds_Table.Tables("TAM_Service").Rows(0).Item("Leave")
            Catch ex As Exception
                ckleave = False
            End Try
            Try
                ckprorate = ds_Table.Tables("TAM_Service").Rows(0).Item("ProRate")
            Catch ex As Exception
                ckprorate = False
            End Try
        End If
        ' A new connExecute is created for this delete, apart from the one Update_ creates later.
        cExecute = New connExecute("")
        Try


            ' This month's results are deleted before recalculating, so a rerun replaces them
            ' instead of adding to them. If the delete fails it is rolled back, the error is
            ' shown, and the calculation does not run.
            cmdsqlStr = "Delete TAP_MainService  Where MY_Service='" & ccmYear.Value.Year & "' and MM_Service ='" & mccMonth.Value & "' "

            ' The steps run in this order: begin the transaction, set the SQL, open the
            ' connection, attach the transaction, execute, commit. Update_ uses the same sequence.
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            Call cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' The progress panels are shown and the form is repainted at once. The calculation then
        ' runs on the UI thread and blocks the form until it ends.
        xgp1.Visible = True
        xgp2.Visible = True

        Me.Refresh()

        ' The first matching branch wins. TypeProcess is checked before the E_Tiger database case,
        ' so a TypeProcess of 80 uses CalService2 whatever that case is. The 97 branch calls
        ' Cal_PTK but not Update_, so Total_Dec is not written on that path.
        If LoginTime.TypeProcess = 97 Then
            Cal_PTK()
            Load_DataOption()
            xgp1.Visible = False
            xgp2.Visible = False
        ElseIf LoginTime.TypeProcess = 80 Then
            CalService2()

            Update_()
            Load_DataOption()
            xgp1.Visible = False
            xgp2.Visible = False
        ElseIf LoginTime.TypeProcess = 168 Then
            CalServiceตรีสรา()
            Update_()
            Load_DataOption()
            xgp1.Visible = False
            xgp2.Visible = False
        ElseIf LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = enumTiger.Case.TelveLixHotel Then
            CalServiceHotel_TelveLixHotel()
            Update_()
            Load_DataOption()
            xgp1.Visible = False
            xgp2.Visible = False
        ElseIf LoginTime.Type_OpenOTHoTel = 1 Then
            ' Inside the hotel path, the Eldevex database case has its own routine. Every other
            ' hotel case uses CalServiceHotel.
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = enumTiger.Case.Eldevex Then
                CalService_Eldevex()
            Else
                CalServiceHotel()
            End If
            Update_()
            Load_DataOption()
            xgp1.Visible = False
            xgp2.Visible = False


        Else

            ' Used when no TypeProcess value, database case or hotel flag above matches.
            CalService()
            Update_()
            Load_DataOption()
            xgp1.Visible = False
            xgp2.Visible = False
        End If



    End Sub
    ''' <summary>
    ''' Writes the total deducted from TextBox5 into the company's TAP_MainService row for the
    ''' selected year and month. On failure it rolls back and shows the error. Button1_Click still
    ''' goes on to Load_DataOption afterwards.
    ''' </summary>
    Sub Update_()
        cExecute = New connExecute("")
        Try


            ' Val reads only the leading number: an empty or non-numeric TextBox5 stores 0, and
            ' "1500abc" stores 1500. The company's row of the selected year and month gets the total.
            cmdsqlStr = "Update  TAP_MainService   set  Total_Dec = " & Val(TextBox5.Text) & "    Where MY_Service='" & ccmYear.Value.Year & "' and MM_Service ='" & mccMonth.Value & "' and ID_Company=" & LoginTime.ID_Company & " "

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            Call cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the employee list, the six group lookup tables and the group selector. Each table is
    ''' emptied first, so a reload replaces its rows rather than adding to them.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear() 'ข้อมูล รายบุคคล
            Reset()
        Catch ex As Exception

        End Try
        ' sqlForm and L_Wh supply the FROM and WHERE parts, so the list follows the current
        ' LoginTime filter. Ordering by code keeps the start and end combos in code order.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & _
                 "  Order by PNT_Person.PersonCode" ' ข้อมูลคน
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' Both ends of the employee range bind to the same table, so both offer the same list.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        '----------------------กลุ่ม---------------------
        'CM1

        Try
            ds_Table.Tables("CM1").Clear() 'ข้อมูล groupที่แยกตาม Cm1
            Reset()
        Catch ex As Exception

        End Try

        ' CM1 is bound to the range combos straight away, which makes it the default group. CM2 to
        ' CM6 are only loaded here and are bound later from mcc_SelectGroup_CloseUp.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh ' ข้อมูลCm1
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear() 'ข้อมูล groupที่แยกตาม Cm2
            Reset()
        Catch ex As Exception

        End Try

        'CM2
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh ' ข้อมูลCm2
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear() 'ข้อมูล groupที่แยกตาม Cm3
            Reset()
        Catch ex As Exception

        End Try

        'CM3
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh ' ข้อมูลCm3
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear() 'ข้อมูล groupที่แยกตาม Cm4
            Reset()
        Catch ex As Exception

        End Try
        'CM4
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh ' ข้อมูลCm4
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear() 'ข้อมูล groupที่แยกตาม Cm5
            Reset()
        Catch ex As Exception

        End Try
        'CM5
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh ' ข้อมูลCm5
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear() 'ข้อมูล groupที่แยกตาม Cm6
            Reset()
        Catch ex As Exception

        End Try
        'cm6
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh ' ข้อมูลCm6
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' LoadTableMaster adds TAM_SelectGroup to ds_Table. mcc_SelectGroup_CloseUp uses its
        ' selected value as the number of the CM table to bind.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
End Class
