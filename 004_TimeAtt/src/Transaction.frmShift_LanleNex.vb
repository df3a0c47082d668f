' Sets up a Windows form that processes shift and leave data for a chosen month and period. On
' load it loads navigation and master data, sets the date pickers to now, binds the month list and
' grid dropdown to ds_Table, and sets the captions of twenty checkboxes from LoginTime.Leave. The
' two employee combos are bound only when one is first clicked, guarded by ckcomboEmp. Button1
' asks for confirmation, checks the month and period, then runs CallEvtelor followed by
' Load_DataOption while progress panels are visible.
Imports Tiger
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports Utility.Data

Partial Public Class frmShift_LanleNex
    Inherits System.Windows.Forms.Form

#Region "AllData"
#End Region

#Region "กำหนดFunctionบันทึกข้อมูล"

    Public Sub ConVText_Shift(ByVal dr As System.Data.DataRow)
    End Sub

    ''' <summary>
    ''' UpdateData commits pending grid edits to the dataset so the adapter sees them. Any exception
    ''' from the update is caught and returned as False, so callers must check the result.
    ''' </summary>
    Function Data_SaveEdit() As Boolean
        GridEX1.UpdateData()
        Try
            da_Navigation.Update(ds_Navigation, "Navigation")
            Data_SaveEdit = True
        Catch ex As Exception
            Data_SaveEdit = False
        End Try
    End Function

    Public Function Data_SaveAdd() As Boolean

    End Function
#End Region
#Region "ClickTabpan คลิกเลือกข้อมูลลูกน้อง"
    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp only once, on the first click of either combo; the
    ''' flag stays True afterwards.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
#End Region

Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    Private Sub frmDiligent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared on every load so the first combo click rebinds.
        ckcomboEmp = False
        LoadNavigation()
        CkloadData()
        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "") '<-Set เปิดปิด ButtonBars
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()
        Load_DataSelect()
        LoadConfig()
        GridEX1.DropDowns(0).SetDataBinding(ds_Table, "PNM_Cmb3")
        CheckBox1.Text = LoginTime.Leave(1)
        CheckBox2.Text = LoginTime.Leave(2)
        CheckBox3.Text = LoginTime.Leave(3)
        CheckBox4.Text = LoginTime.Leave(4)
        CheckBox5.Text = LoginTime.Leave(5)
        CheckBox6.Text = LoginTime.Leave(6)
        CheckBox7.Text = LoginTime.Leave(7)
        CheckBox8.Text = LoginTime.Leave(8)
        Checkbox9.Text = LoginTime.Leave(9)
        CheckBox10.Text = LoginTime.Leave(10)
        CheckBox11.Text = LoginTime.Leave(11)
        CheckBox12.Text = LoginTime.Leave(12)
        CheckBox13.Text = LoginTime.Leave(13)
        CheckBox14.Text = LoginTime.Leave(14)
        CheckBox15.Text = LoginTime.Leave(15)
        CheckBox16.Text = LoginTime.Leave(16)
        CheckBox17.Text = LoginTime.Leave(17)
        CheckBox18.Text = LoginTime.Leave(18)
        CheckBox19.Text = LoginTime.Leave(19)
        CheckBox20.Text = LoginTime.Leave(20)

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' No is the default button, so pressing Enter cancels.
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' An empty month or period ends the run silently, with no message.
        If mccMonth.Text.Trim = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text.Trim = "" Then
            Exit Sub
        End If

        ' Refresh repaints the panels before the processing calls below hold the UI thread.
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()

        CallEvtelor()

        Load_DataOption()

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub



End Class
