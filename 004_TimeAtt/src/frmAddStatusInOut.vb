' Maintains the TAM_StatusInout table in an editable grid. On load the shared DataSet is filled
' and bound to the grid. Captions, editability and extra columns are then adjusted by language,
' menu rights and program type. Adding opens a new grid row, and Save pushes grid edits through
' da_Table and reloads. Deleting first counts TAP_TimeInOut rows that use the selected ID_SInout
' and refuses if any exist; otherwise it logs the removal, deletes the row and writes the change.
' All methods share ds_Table and the BindingContext position of its TAM_StatusInout table.
Option Strict Off
Option Explicit On 
Imports Janus.Windows.GridEX
Imports System.Windows.Forms
Public Class frmAddStatusInOut
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' ds_Table holds the TAM_StatusInout table and the temporary "ck" count table used by delete;
    ''' da_Table is the adapter that loads it and writes changes back.
    ''' </summary>
    Dim ds_Table As New DataSet, da_Table As New Mydata(adoConn, "", ""), da_TableTmp As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Captions are replaced from this form's labels only when Lang is "E"; otherwise the designer
    ''' captions stay.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            gexStatus.Tables(0).Columns("ID_SInout").Caption = LoginTime.Ck_Label(Me.Name, 1)
            gexStatus.Tables(0).Columns("DetailT").Caption = LoginTime.Ck_Label(Me.Name, 2)
            gexStatus.Tables(0).Columns("DetailE").Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexStatus.Tables(0).Columns("CkpayDiligent").Caption = LoginTime.Ck_Label(Me.Name, 4)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 7)
            Me.Text = LoginTime.Ck_Label(Me.Name, 8)
            gexStatus.Tables(0).Columns("WelnoVio").Caption = "Show web"
        End If
    End Sub
    ''' <summary>
    ''' Order matters: LoadData fills the table before SetDataBindings binds it, and the column
    ''' changes below need the bound grid.
    ''' </summary>
    Private Sub frmAddStatusInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()
        Call LoadData()
        Call SetDataBindings()
        gexStatus.Tables(0).Columns("ID_SInout").Selectable = False
        ' With Type_OpenMenu 1, rights on menu "158" decide the buttons: "A" enables Add
        ' (Button2), "D" enables Delete (Button1), and lacking "E" makes the first four columns
        ' read-only.
        If LoginTime.Type_OpenMenu = 1 Then
            Button2.Enabled = LoginTime.Ck_MENU_VADE("158", "A")
            Button1.Enabled = LoginTime.Ck_MENU_VADE("158", "D")
            If Not LoginTime.Ck_MENU_VADE("158", "E") Then
                For i As Int32 = 0 To 3
                    gexStatus.Tables(0).Columns(i).EditType = Janus.Windows.GridEX.EditType.NoEdit
                Next
            End If
        End If

        ' Program type 2 hides WelnoVio; database case 47 rebinds the CkpayDiligent column to the
        ' CkService field, and every other case hides that column.
        If Ck_TypeProgram_Telrovik = 2 Then
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 47 Then
                gexStatus.Tables(0).Columns("WelnoVio").Visible = False
                gexStatus.Tables(0).Columns("CkpayDiligent").Caption = "คิดหัก Service/เงินเดือน"
                gexStatus.Tables(0).Columns("CkpayDiligent").DataMember = "CkService"

            Else
                gexStatus.Tables(0).Columns("WelnoVio").Visible = False
                gexStatus.Tables(0).Columns("CkpayDiligent").Visible = False
            End If

        End If
        If LoginTime.TypeProcess = EmName_VB.P37_Galmeno_Over_Night Then
            ' Reading a column that doesn't exist throws, so the Catch is what adds the CkService
            ' checkbox column, and only when the grid lacks it.
            Try
                If gexStatus.Tables(0).Columns("CkService").Key = "CkService" Then
                End If
            Catch ex As Exception
                gexStatus.Tables(0).Columns.Add("CkService")
                gexStatus.Tables(0).Columns("CkService").Caption = "รับค่าเดินทาง"
                gexStatus.Tables(0).Columns("CkService").DataMember = "CkService"
                gexStatus.Tables(0).Columns("CkService").EditType = Janus.Windows.GridEX.EditType.CheckBox
                gexStatus.Tables(0).Columns("CkService").Width = 60
                gexStatus.Tables(0).Columns("CkService").CellStyle.ForeColor = Color.Blue

                gexStatus.Tables(0).Columns("CkService").ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox
            End Try
        End If
    End Sub

    Public Sub LoadData()
        Try
            ' Clear throws on first load because the table isn't in the DataSet yet; ignoring that
            ' lets this method serve both first load and reload.
            ds_Table.Tables("TAM_StatusInout").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from TAM_StatusInout "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_StatusInout", False)
    End Sub

    Public Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "TAM_StatusInout")
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Save()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' For program type 2 at most 10 statuses are allowed: with 10 rows already loaded, adding
        ' is refused.
        If Ck_TypeProgram_Telrovik = 2 Then
            If ds_Table.Tables("TAM_StatusInout").Rows.Count >= 10 Then
                MessageBox.Show(TMsg.สามารถกำหนดได้_10_รายการ, TMsg.คำเตือน, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' Adding is switched on only here and off again in Save; focus goes to column 1 because
        ' the ID column is made unselectable on load.
        gexStatus.AllowAddNew = InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)
        gexStatus.Focus()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        ' Pressing Enter in the grid commits the edits at once through Save.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            Save()
        End If
    End Sub

    ''' <summary>
    ''' UpdateData moves the pending grid edit into the DataSet so Update can write it; the table is
    ''' then reloaded from the database and the cursor returns to the first row.
    ''' </summary>
    Public Sub Save()
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "TAM_StatusInout")
        gexStatus.AllowAddNew = InheritableBoolean.False
        gexStatus.RootTable.AllowAddNew = InheritableBoolean.False
        LoadData()
        gexStatus.MoveFirst()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim da_Check As New Mydata(adoConn, "", "")
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
            ' A position below zero means no current row, so there is nothing to delete.
            If Me.BindingContext(ds_Table, "TAM_StatusInout").Position < 0 Then
                Exit Sub
            End If
            gexStatus.RootTable.AllowDelete = InheritableBoolean.True
            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception

            End Try
            ' Val turns the key into a number, so a blank key gives 0; if, say, 3 time records use
            ' ID 5, C is 3 and the delete is refused.
            sqlStr = "SELECT count(TAM_StatusInout.ID_SInout) as C  FROM  TAM_StatusInout INNER JOIN TAP_TimeInOut ON TAM_StatusInout.ID_SInout =  TAP_TimeInOut.ID_SInOut  where TAM_StatusInout.ID_SInout=" & Val(ds_Table.Tables("TAM_StatusInout").Rows(Me.BindingContext(ds_Table, "TAM_StatusInout").Position)("ID_SInout") & "")
            da_Check.GetDataset(ds_Table, sqlStr, "ck", False)
            If Val(ds_Table.Tables("ck").Rows(0)("C") & "") > 0 Then
                MessageBox.Show(TMsg.มีการใช้ข้อมูลอยู่, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The DetailT text and ID are logged before Delete runs, while the position still
            ' points at the row being removed.
            Old_DaTA = ds_Table.Tables("TAM_StatusInout").Rows(Me.BindingContext(ds_Table, "TAM_StatusInout").Position)("DetailT") & ""
            New_DaTA = ""
            UpdateLogfile("ลบสถาณะการเพิ่มเวลา", Old_DaTA, New_DaTA, ds_Table.Tables("TAM_StatusInout").Rows(Me.BindingContext(ds_Table, "TAM_StatusInout").Position)("ID_SInout") & "")
            ' Delete is allowed only for this call and switched off again, and UpdateNoTry then
            ' writes the deletion to the database.
            gexStatus.AllowDelete = InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = InheritableBoolean.True
            gexStatus.AllowAddNew = InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
            gexStatus.Delete()
            gexStatus.AllowAddNew = InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.False

            gexStatus.AllowDelete = InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = InheritableBoolean.False
            da_Table.UpdateNoTry(ds_Table, "TAM_StatusInout")
            gexStatus.RootTable.AllowDelete = InheritableBoolean.False
        End If
    End Sub
End Class
