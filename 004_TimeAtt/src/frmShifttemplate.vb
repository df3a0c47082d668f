' Lets the user add, rename and delete the name entries of one of several tables, chosen by _Case:
' shift templates, holiday groups or jobs, plus a read-only shift-template view. On load, LoadData
' fills ds_Table, column 0 of gexStatus is pointed at the chosen table's name column, and the grid
' is bound. Button2 opens a new row, and pressing Enter logs the changes, writes them back through
' da_Table and reloads. Button1 logs and deletes the current row. The shared Old_DaTA and New_DaTA
' values are set just before each UpdateLogfile call.
Imports Janus.Windows.GridEX
Public Class frmShifttemplate

    ''' <summary>
    ''' Whatever table _Case reads, the rows always load under the name "TAM_StatusInout", so
    ''' binding, log views and updates all use that one name.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")

   ''' <summary>
   ''' "1" shift templates, "2" holiday groups, "3" jobs, "4" shift templates with names locked and
   ''' setHour shown. Set it before the form loads, because Load and LoadData both read it.
   ''' </summary>
   Public _Case As String


    ''' <summary>
    ''' Labels are replaced only when Lang is "E", by index 1 to 3 under this form's name. Otherwise
    ''' the designer text stays.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label1.Text = "The default value "" - """
        End If

    End Sub

    Private Sub frmAddStatusInOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        LoadData()

        ' The one grid serves every case: only column 0's caption and DataMember change to fit the
        ' chosen table.
        If _Case = "1" Then
            gexStatus.RootTable.Columns(0).Caption = TMsg.ตั้งชื่อแม่แบบ
            Me.Text = TMsg.ตั้งชื่อแม่แบบ
            gexStatus.RootTable.Columns(0).DataMember = "Shifttemplate_Name"
        End If
        If _Case = "2" Then
            gexStatus.RootTable.Columns(0).Caption = TMsg.ตั้งชื่อกลุ่มวันหยุดประจำปี
            Me.Text = TMsg.ตั้งชื่อกลุ่มวันหยุดประจำปี
            gexStatus.RootTable.Columns(0).DataMember = "NamePlateHoliday"
        End If
        If _Case = "3" Then
            gexStatus.RootTable.Columns(0).Caption = TMsg.ตั้งชื่องาน
            Me.Text = TMsg.ตั้งชื่องาน
            gexStatus.RootTable.Columns(0).DataMember = "Job_Name"
        End If
        ' Case 4 keeps column 0 unlocked for neither editing nor add/delete, since both buttons
        ' are hidden.
        If _Case = "4" Then
            gexStatus.RootTable.Columns(0).EditType = EditType.NoEdit
            gexStatus.RootTable.Columns("setHour").Visible = True
            Button2.Visible = False
            Button1.Visible = False
        End If
        ' Binding comes after the DataMember changes, so the grid is built with the chosen name
        ' column.
        SetDataBindings()
    End Sub

    Public Sub LoadData()

        Try

            ' On the first load the table does not exist yet, and the resulting exception is
            ' swallowed. On a reload, the old rows are cleared before the refill.
            ds_Table.Tables("TAM_StatusInout").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Cases 1, 3 and 4 read only rows for LoginTime.ID_Company, while case 2 reads every
        ' holiday-group row. For any other _Case value, sqlStr keeps what it held before.
        If _Case = 1 Then
            sqlStr = "select * from TAM_Shifttemplate " & _
                    " Where id_Company=" & LoginTime.ID_Company
        End If
        If _Case = 2 Then
            sqlStr = "select * from TAM_PlateHoliday "
        End If
        If _Case = 3 Then
            sqlStr = "select * from TAM_JobOT " & _
                    " Where id_Company=" & LoginTime.ID_Company
        End If
        If _Case = 4 Then
            sqlStr = "select * from TAM_Shifttemplate " & _
                  " Where id_Company=" & LoginTime.ID_Company
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_StatusInout", False)
    End Sub

    Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "TAM_StatusInout")
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' ID_Company is preset so a new row belongs to the logged-in company, and the cursor goes to
    ''' the second column for typing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        gexStatus.AllowAddNew = InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        gexStatus.SetValue("ID_Company", LoginTime.ID_Company)
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)
        gexStatus.Focus()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp

        ' UpdateData moves the grid's pending edit into ds_Table first. The savelog methods then
        ' run before da_Table.Update, while rows still carry their Added/Modified states and
        ' original values.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            gexStatus.UpdateData()
            If _Case = "1" Then
                savelog()

            End If
            If _Case = "2" Then
                savelog2()
            End If
            If _Case = "3" Then
                savelog3()
            End If

            da_Table.Update(ds_Table, "TAM_StatusInout")

            BindingContext(ds_Table).EndCurrentEdit()

            ' Adding is switched off again, and the table is reloaded from the database so the
            ' grid shows the stored rows.
            gexStatus.AllowAddNew = InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = InheritableBoolean.False
            LoadData()
            gexStatus.MoveFirst()

        End If

    End Sub
    ''' <summary>
    ''' Makes two passes over the table: modified rows whose Job_Name differs from its original,
    ''' then added rows with an empty old value. Appending "" turns DBNull into "", so a null
    ''' changing to an empty name is not logged. For example, "Pack" renamed to "Ship" logs old
    ''' "Pack", new "Ship".
    ''' </summary>
    Public Sub savelog3()

        Dim view3 As New DataView(ds_Table.Tables("TAM_StatusInout"))


        view3.RowStateFilter = DataViewRowState.ModifiedCurrent
        For i3 As Integer = 0 To view3.Count - 1
            If view3(i3).Row("Job_Name", DataRowVersion.Original) & "" <> view3(i3).Row!Job_Name & "" Then
                Old_DaTA = view3(i3).Row("Job_Name", DataRowVersion.Original) & ""
                New_DaTA = view3(i3).Row!Job_Name & ""

                UpdateLogfile("แก้ไขชื่องาน", Old_DaTA, New_DaTA, "")

            End If


        Next
        view3.RowStateFilter = DataViewRowState.Added

        For i3 As Integer = 0 To view3.Count - 1

            Old_DaTA = ""
            New_DaTA = view3(i3).Row!Job_Name & ""
            UpdateLogfile("เพิ่มชื่องาน", Old_DaTA, New_DaTA, "")

        Next
    End Sub
    ''' <summary>
    ''' Same two passes as savelog3, on NamePlateHoliday. A row changed only in other columns is not
    ''' logged.
    ''' </summary>
    Public Sub savelog2()

        Dim view2 As New DataView(ds_Table.Tables("TAM_StatusInout"))


        view2.RowStateFilter = DataViewRowState.ModifiedCurrent
        For i2 As Integer = 0 To view2.Count - 1
            If view2(i2).Row("NamePlateHoliday", DataRowVersion.Original) & "" <> view2(i2).Row!NamePlateHoliday & "" Then
                Old_DaTA = view2(i2).Row("NamePlateHoliday", DataRowVersion.Original) & ""
                New_DaTA = view2(i2).Row!NamePlateHoliday & ""

                UpdateLogfile("แก้ไขชื่อกลุ่มวันหยุดประจำปี", Old_DaTA, New_DaTA, "")

            End If


        Next
        view2.RowStateFilter = DataViewRowState.Added

        For i2 As Integer = 0 To view2.Count - 1

            Old_DaTA = ""
            New_DaTA = view2(i2).Row!NamePlateHoliday & ""
            UpdateLogfile("เพิ่มชื่อกลุ่มวันหยุดประจำปี", Old_DaTA, New_DaTA, "")

        Next

    End Sub

    ''' <summary>
    ''' Same two passes as savelog3, on Shifttemplate_Name. It is called for case 1 only, so case 4
    ''' edits are never logged.
    ''' </summary>
    Public Sub savelog()


        Dim view1 As New DataView(ds_Table.Tables("TAM_StatusInout"))


        view1.RowStateFilter = DataViewRowState.ModifiedCurrent
        For i1 As Integer = 0 To view1.Count - 1
            If view1(i1).Row("Shifttemplate_Name", DataRowVersion.Original) & "" <> view1(i1).Row!Shifttemplate_Name & "" Then
                Old_DaTA = view1(i1).Row("Shifttemplate_Name", DataRowVersion.Original) & ""
                New_DaTA = view1(i1).Row!Shifttemplate_Name & ""

                UpdateLogfile("แก้ไขแม่แบบกะงาน", Old_DaTA, New_DaTA, "")

            End If


        Next
        view1.RowStateFilter = DataViewRowState.Added

        For i1 As Integer = 0 To view1.Count - 1

            Old_DaTA = ""
            New_DaTA = view1(i1).Row!Shifttemplate_Name & ""
            UpdateLogfile("เพิ่มแม่แบบกะงาน", Old_DaTA, New_DaTA, "")

        Next

    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim da As MyData
        da = New Mydata(adoConn, "", "")

        ' GetValue(0) reads column 0 of the current row. Appending "" and trimming means a null
        ' never matches, while " - " does.
        If Trim(gexStatus.GetValue(0) & "") = "-" Then
            MessageBox.Show("ไม่สารมารถลบได้ เป็นค่าเริ่มต้น จำเป็นต้องมี", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else


            If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                ' The deleted name is logged before the row is removed, because GetValue(0) can no
                ' longer read it afterwards.
                If _Case = "1" Then
                    Old_DaTA = Trim(gexStatus.GetValue(0) & "")
                    New_DaTA = ""
                    UpdateLogfile("ลบ แม่แบบกะงาน", Old_DaTA, New_DaTA, "")
                End If

                If _Case = "2" Then
                    Old_DaTA = Trim(gexStatus.GetValue(0) & "")
                    New_DaTA = ""
                    UpdateLogfile("ลบ ชื่อกลุ่มวันหยุดประจำปี", Old_DaTA, New_DaTA, "")
                End If
                If _Case = "3" Then
                    Old_DaTA = Trim(gexStatus.GetValue(0) & "")
                    New_DaTA = ""
                    UpdateLogfile("ลบ ชื่องาน", Old_DaTA, New_DaTA, "")
                End If
                ' Delete rights exist only around this one Delete call, so the grid never lets the
                ' user remove rows by itself.
                gexStatus.RootTable.AllowDelete = InheritableBoolean.True
                gexStatus.AllowDelete = InheritableBoolean.True
                gexStatus.RootTable.AllowDelete = InheritableBoolean.True
                gexStatus.AllowAddNew = InheritableBoolean.True
                gexStatus.RootTable.AllowAddNew = InheritableBoolean.True
                gexStatus.Delete()
                gexStatus.AllowAddNew = InheritableBoolean.False
                gexStatus.RootTable.AllowAddNew = InheritableBoolean.False
                gexStatus.AllowDelete = InheritableBoolean.False
                gexStatus.RootTable.AllowDelete = InheritableBoolean.False
                ' Pushes the deleted row to the database right away, unlike edits, which wait for
                ' Enter.
                da_Table.UpdateNoTry(ds_Table, "TAM_StatusInout")
                gexStatus.RootTable.AllowDelete = InheritableBoolean.False

            End If

        End If

    End Sub


End Class
