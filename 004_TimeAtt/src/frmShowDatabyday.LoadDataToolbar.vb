' Loads daily time-attendance rows for a date range into the "DataLoad" table of ds_DataLoad, and
' handles the toolbar, search and add-time actions on that data. LoadData first builds a filter
' string in the shared field sqlStr. It then wraps that filter in a SELECT chosen by language and
' CheckBox10, and fills the table through da_DataLoad. The toolbar handler keeps edit state in
' CkAED, and Save is reached only after the edit button has set it. MenuItem13 passes the current
' row's person and work day to an add-time dialog.
Imports System.Data.SqlClient
Imports System.IO.StringReader

Partial Public Class frmShowDatabyday
    Inherits System.Windows.Forms.Form

    Public Sub LoadData()
        Dim L_wh As String = ""
        ' DataSet.Clear empties every table, so rows from the previous query are not mixed with
        ' the new result.
        ds_DataLoad.Clear()
        Reset()
        L_wh = _Wh()

        ' At this point sqlStr holds only the trailing filter: an inclusive BETWEEN on WorkDay,
        ' then ckWh, then the _Wh result. Below it is appended after the base WHERE text, so each
        ' piece must read as an extra condition. With the same start and end date, only that one
        ' day's rows come back.
        sqlStr = " and  TAM_TimeDay.WorkDay between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "' " & ckWh & L_wh

        ' For any value other than "T", the E-suffixed columns are aliased to the T names
        ' (Cmb6NameT, LnameT, PositionNameT). The result columns therefore have the same names in
        ' either language.
        If LoginTime.Lang = "T" Then
            ' In each language the two statements differ only in the base condition:
            ' LoginTime.L_Wh_NoResig when CheckBox10 is checked, LoginTime.L_Wh otherwise.
            If CheckBox10.Checked = True Then
                ' Each code and its name are joined with an empty string, so they appear as a
                ' single text column, e.g. code "01" and name "A" become "01A".
                sqlStr = "Select   PNM_Cmb6.Cmb6Code +''+  PNM_Cmb6.Cmb6NameT as Cmb6NameT, PNM_Cmb5.Cmb5Code +''+  PNM_Cmb5.Cmb5NameT as Cmb5NameT, PNM_Cmb4.Cmb4Code +''+  PNM_Cmb4.Cmb4NameT as Cmb4NameT,   PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT,   PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT       ,    PNT_Person.PersonCode,PNT_Person.PersonCardID , PNM_Initial.InitialT + '  ' +  PNT_Person.FnameT   AS NName ,  PNT_Person.LnameT,PNT_Person.PersonID ,TAM_TimeDay.*  ,PNM_Position.PositionNameT  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID  INNER JOIN PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID  " & LoginTime.L_Wh_NoResig & " " & sqlStr
            Else
                sqlStr = "Select   PNM_Cmb6.Cmb6Code +''+  PNM_Cmb6.Cmb6NameT as Cmb6NameT, PNM_Cmb5.Cmb5Code +''+  PNM_Cmb5.Cmb5NameT as Cmb5NameT, PNM_Cmb4.Cmb4Code +''+  PNM_Cmb4.Cmb4NameT as Cmb4NameT,   PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT,   PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT       ,    PNT_Person.PersonCode,PNT_Person.PersonCardID , PNM_Initial.InitialT + '  ' +  PNT_Person.FnameT   AS NName ,  PNT_Person.LnameT,PNT_Person.PersonID ,TAM_TimeDay.*  ,PNM_Position.PositionNameT  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID  INNER JOIN PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID  " & LoginTime.L_Wh & " " & sqlStr
            End If

        Else

            If CheckBox10.Checked = True Then
                sqlStr = "Select   PNM_Cmb6.Cmb6Code +''+  PNM_Cmb6.Cmb6NameE as Cmb6NameT, PNM_Cmb5.Cmb5Code +''+  PNM_Cmb5.Cmb5NameE as Cmb5NameT, PNM_Cmb4.Cmb4Code +''+  PNM_Cmb4.Cmb4NameE as Cmb4NameT,   PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameE as Cmb1NameT,   PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameE as Cmb3NameT, PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameE as Cmb2NameT       ,    PNT_Person.PersonCode,PNT_Person.PersonCardID , PNM_Initial.InitialE + '  ' +  PNT_Person.FnameE   AS NName ,  PNT_Person.LnameE as LnameT   ,PNT_Person.PersonID ,TAM_TimeDay.*  ,PNM_Position.PositionNameE as PositionNameT  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID  INNER JOIN PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID  " & LoginTime.L_Wh_NoResig & " " & sqlStr
            Else
                sqlStr = "Select   PNM_Cmb6.Cmb6Code +''+  PNM_Cmb6.Cmb6NameE as Cmb6NameT, PNM_Cmb5.Cmb5Code +''+  PNM_Cmb5.Cmb5NameE as Cmb5NameT, PNM_Cmb4.Cmb4Code +''+  PNM_Cmb4.Cmb4NameE as Cmb4NameT,   PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameE as Cmb1NameT,   PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameE as Cmb3NameT, PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameE as Cmb2NameT       ,    PNT_Person.PersonCode,PNT_Person.PersonCardID , PNM_Initial.InitialE + '  ' +  PNT_Person.FnameE   AS NName ,  PNT_Person.LnameE as LnameT   ,PNT_Person.PersonID ,TAM_TimeDay.*  ,PNM_Position.PositionNameE as PositionNameT  " & LoginTime.sqlForm & " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID  INNER JOIN PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID  " & LoginTime.L_Wh & " " & sqlStr
            End If

        End If
        ' This extra condition applies only for process P166_Welbezo or type 51.
        If LoginTime.TypeProcess = EmName_VB.P166_Welbezo Or LoginTime.TypeProcess = 51 Then
            sqlStr = sqlStr & " and TAM_TimeDay.Ck_Day_Dec=0  "
        End If


        ' For P176_dranobex, Rbus2 keeps days with a time-in but neither a time-out nor
        ' TimeOut_BreakOT. Rbus3 keeps the reverse, a missing time-in with some out time. The two
        ' conditions exclude each other, and with neither checked no filter is added.
        If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            If Rbus2.Checked Then
                sqlStr = sqlStr & " and ( TAM_TimeDay.ShiftInDay_TimeIN is not null and TAM_TimeDay.ShiftInDay_TimeOut is null and TAM_TimeDay.TimeOut_BreakOT is null  ) "
            End If
            If Rbus3.Checked Then
                sqlStr = sqlStr & " and ( TAM_TimeDay.ShiftInDay_TimeIN is null and (TAM_TimeDay.ShiftInDay_TimeOut is not null or TAM_TimeDay.TimeOut_BreakOT is  not null ) ) "
            End If

        End If
        ' ORDER BY has to be appended after every optional AND condition, so it must stay the last
        ' step.
        sqlStr = sqlStr & " order by TAM_TimeDay.WorkDay ,PNT_Person.PersonCode,TAM_TimeDay.No_ofShift "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LoadData()
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Tags with empty cases do nothing.
        Select Case e.Button.Tag

            Case 1

            Case 2
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
                ' CkAED = "E" is the flag that Case 4 checks before saving.
                CkAED = "E"
                ckEdit = False
            Case 3

            Case 4
                ' Save and the confirmation run only when the edit button (Case 2) has been
                ' pressed first. Otherwise this button does nothing.
                If CkAED = "E" Then
                    Save()

                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case 5

                ' Both branches reset the toolbar. The second flag is turned on only for process
                ' 17, P15_CYTATRA or Type_PayselectOT = 1.
                If LoginTime.TypeProcess = 17 Or LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or LoginTime.Type_PayselectOT = 1 Then
                    SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
                Else
                    SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
                End If

            Case 6

            Case 7

            Case 8

            Case 9

            Case 10
                Dim frmPopup As New frmSearchPerson()
                ' The popup gets this form as fMe together with a Case_ key. It is disposed only
                ' after the modal dialog returns.
                frmPopup.Case_ = "frmShowDatabyday"
                frmPopup.fMe = Me
                frmPopup.ShowDialog()
                frmPopup.Dispose()
            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select
    End Sub

    Public Sub _Find(ByVal ID As String)
        ' _Find passes the ID to da_DataLoad.FindNavigation with the PersonID column and the
        ' DataLoad table of ds_DataLoad.
        da_DataLoad.FindNavigation(Me, ID, "PersonID", "DataLoad", ds_DataLoad, False)
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' The grid must have rows, and the table is checked again below before Current is read.
        If gexTime.RecordCount > 0 Then

            ' Process 6 uses frmAddTimePerson2 and every other process uses frmAddTimePerson. Both
            ' receive the same four values.
            If LoginTime.TypeProcess = 6 Then
                Dim frmAddTimePerson As New frmAddTimePerson2()

                ' This guard keeps Current from being read on an empty table.
                If ds_DataLoad.Tables("DataLoad").Rows.Count <= 0 Then
                    Exit Sub
                End If

                Dim curRow As System.Data.DataRowView = CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView)
                frmAddTimePerson.IDcard = curRow("PersonCardID")
                frmAddTimePerson.IDEmp = curRow("PersonID")
                frmAddTimePerson.TDateTime = curRow("WorkDay")
                ' NName comes from the grid's current row, while the other values come from the
                ' binding position of ds_DataLoad.
                frmAddTimePerson.NameEmp = gexTime.GetValue("NName")
                frmAddTimePerson.ShowDialog()
            Else
                Dim frmAddTimePerson As New frmAddTimePerson()

                ' Same guard as above, so Current is never read from an empty table.
                If ds_DataLoad.Tables("DataLoad").Rows.Count <= 0 Then
                    Exit Sub
                End If

                Dim curRow As System.Data.DataRowView = CType(Me.BindingContext(ds_DataLoad, "DataLoad").Current, System.Data.DataRowView)
                frmAddTimePerson.IDcard = curRow("PersonCardID")
                frmAddTimePerson.IDEmp = curRow("PersonID")
                frmAddTimePerson.TDateTime = curRow("WorkDay")
                frmAddTimePerson.NameEmp = gexTime.GetValue("NName")
                frmAddTimePerson.ShowDialog()
            End If

        End If
    End Sub

End Class
