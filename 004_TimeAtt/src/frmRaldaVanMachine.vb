' Links one employee to card-reader machines and keeps a grid of those links. An employee is
' chosen either by typing a code and pressing Enter (Load_Emp) or through the person search dialog
' (_Find). Both set IDEmp and the name box, then call LoadMachine to rebind the grid. Add inserts
' a person–machine pair inside a transaction once a lookup finds no existing pair. Delete removes
' the grid's current link. All loaders share ds_Table and clear their own named table before
' refilling it, and every change ends with a LoadMachine reload.
#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
#End Region

Public Class frmRaldaVanMachine
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer "

    ''' <summary>
    ''' When Lang is "E", the captions are switched to English. Any other value keeps the designer
    ''' text. Grid columns 2 and 3 are captioned by position, so reordering the grid's columns would
    ''' mislabel them.
    ''' </summary>
    Sub LoadLang()

        If Lang = "E" Then
            Me.Text = "Set Card reader by employee"
            Button1.Text = "Add"
            Button2.Text = "Delete"

            Label1.Text = "Code"
            Me.gexTime.Tables(0).Columns(2).Caption = "Code"
            Me.gexTime.Tables(0).Columns(3).Caption = "Machine Name"

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Holds the tables TAM_NameMachine, Person, LoadTAP_NameMachine and TAP_NameMachine. Each
    ''' loader clears only its own table, so filling one table leaves the others as they were.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn)

    Dim da_Machine As New Mydata(adoConn)
    Dim dv As DataView

    ''' <summary>
    ''' PersonID of the loaded employee, or 0 when no match was found. Button1 refuses to add while
    ''' it is 0, and LoadMachine filters by whatever value it holds.
    ''' </summary>
    Public IDEmp As Integer

    ''' <summary>
    ''' Tints rows by the Approve cell: "1", "2" and "3" each get a background colour, and "N" gets
    ''' red strikeout text. The values are compared as text.
    ''' </summary>
    Private Sub AddConditionalFormatting()

        Dim fc As GridEXFormatCondition

        fc = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "1")
        fc.FormatStyle.BackColor = Color.FromArgb(192, 192, 255)
        gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "2")
        fc.FormatStyle.BackColor = Color.FromArgb(192, 192, 50)
        gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "3")
        fc.FormatStyle.BackColor = Color.FromArgb(192, 125, 150)
        gexTime.RootTable.FormatConditions.Add(fc)

        fc = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "N")

        fc.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        fc.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(fc)
    End Sub

    ''' <summary>
    ''' Fills the machine picker from TAM_NameMachine. On first load the table is not yet in the
    ''' DataSet, so Tables(...) returns Nothing and Clear throws; the empty Catch swallows that.
    ''' </summary>
    Private Sub frmOTbyUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Try
            ds_Table.Tables("TAM_NameMachine").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_NameMachine"
        da_Machine.GetDataset(ds_Table, sqlStr, "TAM_NameMachine")
        mcc_Machine.SetDataBinding(ds_Table, "TAM_NameMachine")
    End Sub

    Dim da_Ma As New Mydata(adoConn)

    Private LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Looks up one employee by code. Single quotes are doubled, so O'Neil becomes O''Neil in the
    ''' SQL. When a row is found, PersonID is appended to "" and the result is converted implicitly
    ''' to Integer. When no row is found, the employee is reset. The grid is reloaded in both cases.
    ''' </summary>
    Public Sub Load_Emp(ByVal Code_ As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & _
        " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "' " & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person")
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            IDEmp = 0
            TextBox1.Text = ""
        End If
        LoadMachine()
    End Sub
    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Character code 13 is Enter, so typing alone does not trigger a lookup.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(txtEmp.Text)
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' IDEmp 0 means no employee is loaded, so there is no person to link.
        If IDEmp = 0 Then Exit Sub
        ' A machine must be selected before linking. Otherwise a message is shown and nothing is
        ' saved.
        If mcc_Machine.Text = "" Then
            MessageBox.Show("กรุณา เลือกสาขาก่อน", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            ds_Table.Tables("LoadTAP_NameMachine").Clear()
        Catch ex As Exception
        End Try
        ' Checks for an existing pair for this person and this machine. Any returned row means a
        ' duplicate, and the insert is skipped.
        sqlStr = "SELECT     TAM_NameMachine.N_NameMachine, PNT_Person.PersonCode, TAP_NameMachine_RaldaVan.ID_Machine, " & _
"TAP_NameMachine_RaldaVan.PersonID, TAP_NameMachine_RaldaVan.N_MachineID FROM  TAP_NameMachine_RaldaVan " & _
"LEFT OUTER JOIN PNT_Person ON TAP_NameMachine_RaldaVan.PersonID = PNT_Person.PersonID " & _
"LEFT OUTER JOIN TAM_NameMachine ON TAP_NameMachine_RaldaVan.N_MachineID = TAM_NameMachine.N_MachineID " & _
"where PNT_Person.PersonID = " & IDEmp & _
" and TAM_NameMachine.N_MachineID = " & mcc_Machine.Value


        da_Ma.GetDataset(ds_Table, sqlStr, "LoadTAP_NameMachine")
        If ds_Table.Tables("LoadTAP_NameMachine").Rows.Count = 0 Then
            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                ' The ? placeholders are positional, so the value for @p1 (person) must be added
                ' before @p2 (machine) to match the column order.
                cmdsqlStr = "Insert Into TAP_NameMachine_RaldaVan(PersonID,N_MachineID)values(?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter("NM;NV")
                cExecute.parameter("@p1", IDEmp)
                cExecute.parameter("@p2", mcc_Machine.Value)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' A failed insert is rolled back and the error text is shown. LoadMachine still
                ' runs afterwards on every path.
                cExecute.Rollback()
                MessageBox.Show(ex.Message)
            End Try
        Else
            MessageBox.Show("ชื่อเครื่องซ้ำ ไม่สามารถบันทึกได้", TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Stop)
        End If

        LoadMachine()
    End Sub
    Private Sub gexTime_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexTime.KeyUp

        ' Enter in the grid commits the pending cell and row edits, then writes TAP_NameMachine
        ' changes back through da_Machine.Update. It then re-enables new-row entry, reloads, and
        ' returns to the first row.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            gexTime.UpdateData()
            Me.BindingContext(ds_Table, "TAP_NameMachine").EndCurrentEdit()
            da_Machine.Update(ds_Table, "TAP_NameMachine")
            gexTime.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexTime.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True

            LoadMachine()
            gexTime.MoveFirst()
        End If


    End Sub

    ''' <summary>
    ''' Rebinds the grid to the links of IDEmp. Although the joins are LEFT OUTER, the WHERE on
    ''' PNT_Person.PersonID keeps only rows that matched that person.
    ''' </summary>
    Public Sub LoadMachine()
        Try
            ds_Table.Tables("TAP_NameMachine").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT     TAM_NameMachine.N_NameMachine, PNT_Person.PersonCode, TAP_NameMachine_RaldaVan.ID_Machine, TAP_NameMachine_RaldaVan.PersonID, " & _
                    "TAP_NameMachine_RaldaVan.N_MachineID FROM  TAP_NameMachine_RaldaVan LEFT OUTER JOIN " & _
                    "PNT_Person ON TAP_NameMachine_RaldaVan.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                    "TAM_NameMachine ON TAP_NameMachine_RaldaVan.N_MachineID = TAM_NameMachine.N_MachineID " & _
                    "where PNT_Person.PersonID = " & IDEmp
        da_Ma.GetDataset(ds_Table, sqlStr, "TAP_NameMachine")
        gexTime.SetDataBinding(ds_Table, "TAP_NameMachine")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Answering No cancels the delete. Otherwise, the row deleted is the one whose ID_Machine
        ' comes from the grid's current row.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub

        ' With no rows loaded there is nothing to delete, and the code goes straight to the
        ' reload.
        If ds_Table.Tables("TAP_NameMachine").Rows.Count > 0 Then
            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete From TAP_NameMachine_RaldaVan Where ID_Machine =" & gexTime.GetValue("ID_Machine")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message)
            End Try
            cExecute = Nothing
        End If

        LoadMachine()
    End Sub
    Public CkShow As Boolean = False

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the search dialog modally and gives it this form through fMe, along with an
        ' identifying case string. The dialog is disposed after it closes.
        Dim f As New frmSearchPerson
        f.Case_ = "frmRaldaVanMachine"
        f.fMe = Me
        f.ShowDialog()
        f.Dispose()
    End Sub
    ''' <summary>
    ''' Works like Load_Emp but matches on PersonID, and it also writes the found code into txtEmp.
    ''' Val reads leading digits only: "12abc" becomes 12, and a non-numeric ID becomes 0.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & _
        " and PNT_Person.PersonID=" & Val(ID) & "  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person")
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
            txtEmp.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""
        Else
            ' With no match, the ID, name and code are all cleared, so the later reload filters on
            ' PersonID 0.
            IDEmp = 0
            TextBox1.Text = ""
            txtEmp.Text = ""

        End If
        LoadMachine()
    End Sub
End Class
