' The form records outside-work entries for one employee. It finds the person by PersonID or
' PersonCode, lists that person's TAP_TimeInput rows in the grid, and on save writes one
' TAP_TimeInput row plus up to two TAP_TimeInOut punch rows built from the start and end time
' boxes. Delete works the other way round: it rebuilds the punch times from the grid row's
' TimeIn/TimeOut, removes those punches, then removes the TAP_TimeInput row. IDEmp and IDCard, set
' by _Find or Load_Emp, are the state that saving and deleting read. Every query fills a named
' table in the one shared DataSet.
Imports Janus.Windows.GridEX
Imports System.Math
Imports System.Windows.Forms
Imports Janus.Windows.CalendarCombo

Public Class frmWorkOutside
    ''' <summary>
    ''' Holds the "Person", "TAP_Timeinput", "TAM_StatusInout" and "CkData" tables. Each loader
    ''' clears its own table before refilling it, so rows from an earlier lookup do not pile up.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Used only to load the time-input list. da_Table serves every other query.
    ''' </summary>
    Dim da_OT As New Mydata(ModulClass.adoConn, "", "")
    Dim CkAED As String
    ''' <summary>
    ''' PersonID of the selected employee, or 0 when the last lookup found nobody. Button1 will not
    ''' save while it is 0.
    ''' </summary>
    Public IDEmp As Integer
    ''' <summary>
    ''' Card ID of the selected employee. TAP_TimeInOut punches are written and deleted by this
    ''' value, not by PersonID.
    ''' </summary>
    Public IDCard As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Only when Lang is "E" does this replace the captions with indexed texts from Ck_Label, after
    ''' LoadLabel has loaded this form's labels. It also switches the status combo and its column to
    ''' the DetailE field. Otherwise the designer texts stay.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)

            Label1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 6)
            mcc_StatusInout.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 6)

            Button1.Text = LoginTime.Ck_Label(Me.Name, 7)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 8)

            gexTime.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 2)
            gexTime.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 9)
            gexTime.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 10)
            gexTime.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 6)
            gexTime.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 5)
            Me.Text = LoginTime.Ck_Label(Me.Name, 11)
            mcc_StatusInout.DisplayMember = "DetailE"
            mcc_StatusInout.DropDownList.Columns(1).DataMember = "DetailE"
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim FrmSP As New frmSearchPerson
        FrmSP.Case_ = "frmOTbyUser"
        FrmSP.fMe = Me
        FrmSP.ShowDialog()
    End Sub

    ''' <summary>
    ''' The Clear is wrapped in Try so that the first call, before "Person" exists, does not fail.
    ''' ID is joined into the SQL unquoted, so it must be numeric text. The grid is reloaded even
    ''' when nothing matched, using IDEmp 0.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlPersonName_Only & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonID=" & ID & "  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            IDCard = da_Table.DS_GetColum(Me, ds_Table, "PersonCardID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
            txtEmp.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""
        Else
            IDEmp = 0
            ' IDCard is a String, so this stores the text "0".
            IDCard = 0
            TextBox1.Text = ""
            txtEmp.Text = ""
        End If
        loadData(IDEmp)
    End Sub
    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Character 13 is Enter, so the lookup runs only when the user confirms the typed code.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(txtEmp.Text)
        End If
    End Sub
    ''' <summary>
    ''' Works like _Find, but matches PersonCode as a quoted literal. Apostrophes are doubled so a
    ''' code containing one still forms valid SQL. txtEmp is left as typed.
    ''' </summary>
    Public Sub Load_Emp(ByVal Code_ As String)

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlPersonName_Only & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            IDCard = da_Table.DS_GetColum(Me, ds_Table, "PersonCardID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            IDEmp = 0
            IDCard = 0
            TextBox1.Text = ""
        End If
        loadData(IDEmp)
    End Sub
    ''' <summary>
    ''' The parameter receives a PersonID. Rows come newest DateInput first, so the latest entry is
    ''' at the top of the grid.
    ''' </summary>
    Sub loadData(ByVal EmpCode As String)
        Try
            ds_Table.Tables("TAP_Timeinput").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select  * From TAP_TimeInput  Where PersonID= " & EmpCode & " order by DateInput  Desc"
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_Timeinput", False)
        gexTime.SetDataBinding(ds_Table, "TAP_Timeinput")
    End Sub

    Private Sub frmWorkOutside_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ccbDate.Value = Now
        Try
            ds_Table.Tables("TAM_StatusInout").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Statuses 1 and 2 are excluded from what can be chosen here.
        sqlStr = "select *  from TAM_StatusInout Where TAM_StatusInout.ID_SInout not in (1,2)"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_StatusInout", False)
        mcc_StatusInout.SetDataBinding(ds_Table, "TAM_StatusInout")
        ' The same status table feeds the combo and the grid's first dropdown, so the grid shows
        ' status text instead of the ID_SInOut number.
        gexTime.DropDowns(0).DataSource = ds_Table.Tables("TAM_StatusInout")
        ' The add and delete buttons are gated by permission "126" only when Type_OpenMenu is 1.
        If LoginTime.Type_OpenMenu = 1 Then
            Button1.Enabled = LoginTime.Ck_MENU_VADE("126", "A")
            Button2.Enabled = LoginTime.Ck_MENU_VADE("126", "D")
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If IDEmp = 0 Then Exit Sub
        ' An empty masked box reads ":", so saving stops when both times are blank.
        If mkeOT_TimeS.Text.Trim = ":" And mkeOT_TimeE.Text.Trim = ":" Then Exit Sub
        If mcc_StatusInout.Text = "" Then Exit Sub
        If Not TimeTextOk(mkeOT_TimeS.Text) Or Not TimeTextOk(mkeOT_TimeE.Text) Then Exit Sub
        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            ' In this mode DateInput gets the chosen day plus the current clock time. Delete
            ' matches it again with seconds through ConvertDateTimeSS. In the other mode only the
            ' date is stored and matched.
            Dim inputTime As DateTime = New DateTime(ccbDate.Value.Year, ccbDate.Value.Month, ccbDate.Value.Day, Now.Hour, Now.Minute, Now.Second)
            ' Data_timeinput returns True only on failure, so the punches are written only after
            ' the TAP_TimeInput row succeeds.
            If Data_timeinput(IDEmp, inputTime, Me.TextBox2.Text, mcc_StatusInout.Value) Then Exit Sub
        Else
            If Data_timeinput(IDEmp, ccbDate.Value.Date, Me.TextBox2.Text, mcc_StatusInout.Value) Then Exit Sub
        End If
        Dim TmpT As DateTime
        If mkeOT_TimeS.Text.Trim <> ":" And mkeOT_TimeS.Text.Trim <> "" Then
            Dim List() As String = Split(mkeOT_TimeS.Text, ":")
            ' Example: "08:30" splits into "08" and "30", giving 08:30:00 on the chosen day. The
            ' strings convert implicitly to hour and minute.
            TmpT = New DateTime(ccbDate.Value.Year, ccbDate.Value.Month, ccbDate.Value.Day, List(0), List(1), 0)
            Data_SaveTime(IDCard, TmpT, TextBox2.Text, mcc_StatusInout.Value)
        End If
        If mkeOT_TimeE.Text.Trim <> ":" And mkeOT_TimeE.Text.Trim <> "" Then
            Dim List() As String = Split(mkeOT_TimeE.Text, ":")
            TmpT = New DateTime(ccbDate.Value.Year, ccbDate.Value.Month, ccbDate.Value.Day, List(0), List(1), 0)
            Data_SaveTime(IDCard, TmpT, TextBox2.Text, mcc_StatusInout.Value)
        End If
        loadData(IDEmp)
    End Sub


    ''' <summary>
    ''' A blank mask counts as valid. Otherwise the text is valid only if it builds a real time:
    ''' "7:05" passes, while "25:00", "12:75" or non-digits make the DateTime constructor throw, so
    ''' the check returns False.
    ''' </summary>
    Private Function TimeTextOk(ByVal T As String) As Boolean
        If T.Trim = ":" Or T.Trim = "" Then Return True
        Try
            Dim List() As String = Split(T, ":")
            Dim TmpT As DateTime = New DateTime(2000, 1, 1, List(0), List(1), 0)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False by default and True only when the insert fails. The first parameter receives
    ''' IDEmp (PersonID). TimeIn and TimeOut store the raw mask texts, which Button2 later splits to
    ''' find the matching punches.
    ''' </summary>
    Function Data_timeinput(ByVal TmpIC_Cadr As String, ByVal TmpDateTime As DateTime, ByVal TmpMemo As String, ByVal ID_SInOut As Integer) As Boolean
        'SELECT ID, PersonID, DateInput, TimeIn, TimeOut, ID_SInOut, memo_ FROM TAP_TimeInput
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_TimeInput(  PersonID, DateInput, TimeIn, TimeOut, ID_SInOut, Memo_) VALUES(?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()


            ' The ? placeholders are positional, so these calls must stay in the same order as the
            ' column list.
            cExecute.sqlParameter_Value("@p1", "NM", TmpIC_Cadr)
            cExecute.sqlParameter_Value("@p2", "D", TmpDateTime)
            cExecute.sqlParameter_Value("@p3", "NV", mkeOT_TimeS.Text)
            cExecute.sqlParameter_Value("@p4", "NV", mkeOT_TimeE.Text)
            cExecute.sqlParameter_Value("@p5", "NV", ID_SInOut)
            cExecute.sqlParameter_Value("@p6", "NV", TmpMemo)


            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            Data_timeinput = True
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' If a punch already exists for the same card at the same exact date and time, the function
    ''' exits, returning False without inserting. A duplicate save is therefore silently skipped. It
    ''' returns True on a failed insert, and shows no message.
    ''' </summary>
    Public Function Data_SaveTime(ByVal TmpIC_Cadr As String, ByVal TmpDateTime As DateTime, ByVal TmpMemo As String, ByVal ID_SInOut As Integer) As Boolean
        Try
            ds_Table.Tables("CkData").Clear()
        Catch ex As Exception

        End Try
        Data_SaveTime = False
        Try
            sqlStr = "SELECT TAP_TimeInOut.ID_Card FROM TAP_TimeInOut Where TAP_TimeInOut.ID_Card='" & TmpIC_Cadr & "' and TAP_TimeInOut.DateInOut='" & _
            ConvertDateTime(TmpDateTime) & "'"
            da_Table.GetDataset(ds_Table, sqlStr, "CkData", False)

            If ds_Table.Tables("CkData").Rows.Count > 0 Then
                Exit Function
            End If


            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_TimeInOut(ID_Card" & _
            ",DateInOut" & _
              ",ID_SInOut" & _
              ",MachineNo" & _
            ",AddMemo" & _
            ",StatusDel,DateI) VALUES(?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            'NV;D;I;NV;NV;B;D
            cExecute.sqlParameter("NV;D;I;NV;NV;B;D")

            cExecute.parameter("@p1", TmpIC_Cadr)
            cExecute.parameter("@p2", TmpDateTime)
            cExecute.parameter("@p3", ID_SInOut)
            cExecute.parameter("@p4", LoginTime.Number_Machine & "")
            cExecute.parameter("@p5", TmpMemo)
            cExecute.parameter("@p6", 0)
            ' DateI holds only the date part of the punch time.
            cExecute.parameter("@p7", TmpDateTime.Date)
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            Data_SaveTime = True
            cExecute.Rollback()
        End Try
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' TAP_TimeInput resolves to the table loaded as "TAP_Timeinput" because DataTable lookup
        ' falls back to a case-insensitive match.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            If ds_Table.Tables("TAP_TimeInput").Rows.Count > 0 Then
                Dim inputDate As Date = da_Table.DS_GetColum(Me, ds_Table, "DateInput", "TAP_TimeInput")
                Dim Tm As DateTime
                ' TimeIn and TimeOut are parsed in separate Try blocks. A blank or malformed time
                ' then skips only its own punch, and the remaining punch and the final Delete
                ' still run. A " : " mask splits into blank parts and is skipped.
                Try
                    Dim List() As String = Split(da_Table.DS_GetColum(Me, ds_Table, "TimeIn", "TAP_TimeInput"), ":")
                    If List(0).Trim <> "" And List(1).Trim <> "" Then
                        ' Rebuilds the punch time exactly as Button1 created it: DateInput's day
                        ' at the stored hour and minute, with seconds 0.
                        Tm = New DateTime(inputDate.Year, inputDate.Month, inputDate.Day, List(0), List(1), 0)
                        DeleteInOut(IDCard, Tm)
                    End If
                Catch ex As Exception

                End Try
                Try
                    Dim List() As String = Split(da_Table.DS_GetColum(Me, ds_Table, "TimeOut", "TAP_TimeInput"), ":")
                    If List(0).Trim <> "" And List(1).Trim <> "" Then
                        Tm = New DateTime(inputDate.Year, inputDate.Month, inputDate.Day, List(0), List(1), 0)
                        DeleteInOut(IDCard, Tm)
                    End If
                Catch ex As Exception

                End Try
                ' The TAP_TimeInput row is removed last, after its punches.
                Delete(da_Table.DS_GetColum(Me, ds_Table, "personid", "TAP_TimeInput"), da_Table.DS_GetColum(Me, ds_Table, "DateInput", "TAP_TimeInput"))
            End If
        End If
        ' The grid is reloaded even when the user answers No.
        loadData(IDEmp)
    End Sub


    ''' <summary>
    ''' The date format follows the save path. With seconds under P233_New_work_Out it matches the
    ''' clock-stamped DateInput, otherwise it matches the date only. Errors are rolled back and
    ''' shown as a warning.
    ''' </summary>
    Public Sub Delete(ByVal Emp As Double, ByVal T As Date)
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
                CmdsqlStr = " Delete TAP_TimeInput Where personID=" & Emp & " and DateInput='" & ConvertDateTimeSS(T) & "'"
            Else
                CmdsqlStr = " Delete TAP_TimeInput Where personID=" & Emp & " and DateInput='" & ConvertDate(T) & "'"
            End If
            cExecute.sqlStr = CmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()

            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub DeleteInOut(ByVal Emp As String, ByVal T As Date)
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The punch is matched by card and exact date and time, in the same format
            ' Data_SaveTime used for its duplicate check.
            CmdsqlStr = " Delete TAP_TimeInOut  Where  TAP_TimeInOut.ID_Card='" & Emp & "' and TAP_TimeInOut.DateInOut='" & ConvertDateTime(T) & "'"
            cExecute.sqlStr = CmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()

            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' The log entry is written after the Try, so it is recorded whether or not the delete
        ' succeeded. The old value is the punch time as dd-MM-yy HH:mm, and the new value is
        ' empty.
        Old_DaTA = "" & Format(T, "dd-MM-yy HH:mm")
        New_DaTA = ""
        UpdateLogfile("ลบข้อมูล " & " [เพิ่มข้อมูลแต่ละคน]", Old_DaTA, New_DaTA, Emp)
    End Sub

    ''' <summary>
    ''' After the status editor closes, the statuses are reloaded into the same DataTable. The combo
    ''' and grid dropdown stay bound to that table and so show any added entries.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim AddF As New frmAddStatusInOut
        AddF.ShowDialog()
        Try
            ds_Table.Tables("TAM_StatusInout").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "select *  from TAM_StatusInout Where TAM_StatusInout.ID_SInout not in (1,2)"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_StatusInout", False)
    End Sub
End Class
