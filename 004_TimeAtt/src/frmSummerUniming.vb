' Computes each listed employee's yearly vacation entitlement and carry-over, shows the figures in
' a grid, and writes them to TAP_DataTime on request. The Load handler fills ds_Table with people
' who have no annual figures yet. It looks up the entitlement either company-wide or per class
' chosen by summerClass, and prorates it from each start date into the new_annal, move_annal and
' T_4 to T_6 columns. Button2 then writes those two numbers per person inside one transaction, and
' Button3 passes a copy of the grid data to the export form.
Imports System.Data.OleDb
Imports System.Math
Imports System.Threading.Thread
Imports System.Data.Odbc

Public Class frmSummerUniming

    ''' <summary>
    ''' Shared by all handlers: Person is filled on load and read again by Button2 and Button3,
    ''' alongside the lookup tables.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn)
    ''' <summary>
    ''' 0 means one company-wide entitlement; 1 to 9 pick which person column (Cmb1ID to Cmb6ID,
    ''' employee type, level, position) keys a per-class entitlement.
    ''' </summary>
    Dim CkShiftClass As Integer = 0

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmSummerUniming_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim _Summer As String = ""
        ' Only people whose TAP_DataTime row has no new or moved days and no Year_Annal, and whose
        ' PassDate is today or earlier, are listed. The empty T_4 to T_6 columns and the zero
        ' new_annal and move_annal columns are placeholders filled by the loop below.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.TypeProcessSalary,'' as T_4 , '' as T_5, '' as T_6,0 as new_annal,0 as move_annal, pnt_person.PositionID,PositionCode,PositionNameT,pnt_person.LevelID,LevelCode,LevelT,pnt_person.EmpTypeID,EmpTypeCode,EmpTypeNameT,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID,PNT_Person.StartDate,PNT_Person.PassDate,PNT_Person.numProof  " & LoginTime.sqlForm & " INNER JOIN TAP_DataTime ON  PNT_Person.PersonID = TAP_DataTime.PersonID  left join PNM_EmpType on PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID  left join PNM_Level on PNT_Person.LevelID = PNM_Level.LevelID " & LoginTime.L_Wh & " and      isnull(TAP_DataTime.New_Annal_D,0) = 0  and  isnull(TAP_DataTime.Move_Annal_D,0) = 0 and   isnull(TAP_DataTime.Year_Annal,'')='' and PNT_Person.PassDate  <= '" & ConvertDate(Now.Date) & "' Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Person")
        If ds_Table.Tables("Person").Rows.Count = 0 Then
            Me.Close()
        End If
        gexPerson.SetDataBinding(ds_Table, "Person")
        Try

            sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "ShiftClass")
            If ds_Table.Tables("ShiftClass").Rows.Count > 0 Then
                ' Val of a null or empty value gives 0, which keeps the company-wide entitlement.
                CkShiftClass = Val(ds_Table.Tables("ShiftClass").Rows(0).Item("summerClass") & "")

            End If
        Catch ex As Exception

        End Try
        _Summer = ""
        Try
            sqlStr = "select * from TAM_ConfigSummer Where ID_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigSummer")
            If ds_Table.Tables("TAM_ConfigSummer").Rows.Count > 0 Then
                _Summer = ds_Table.Tables("TAM_ConfigSummer").Rows(0).Item("sum1") & ""
                ' The entitlement in days is the third comma-separated field of sum1; if Split
                ' yields fewer than three parts, the Catch leaves _Summer holding the whole sum1
                ' text.
                _Summer = _Summer.Split(",")(2)
            End If
        Catch ex As Exception

        End Try

        For Each xrow As DataRow In ds_Table.Tables("Person").Rows
            Dim ID_Class As Integer = 0
            Dim NameClass As String = ""
            ' When classes are configured, each person's class must have a TAM_ConfigSummerClass
            ' row, and the value found replaces _Summer for that person.
            If CkShiftClass > 0 Then
                Try

                    ' A null or missing column makes the Catch leave ID_Class at 0, so the lookup
                    ' below then searches for class 0.
                    Select Case CkShiftClass
                        Case 1
                            ID_Class = xrow("Cmb1ID")
                            NameClass = xrow("Cmb1Code") & " - " & xrow("Cmb1NameT")

                        Case 2
                            ID_Class = xrow("Cmb2ID")
                            NameClass = xrow("Cmb2Code") & " - " & xrow("Cmb2NameT")

                        Case 3
                            ID_Class = xrow("Cmb3ID")
                            NameClass = xrow("Cmb3Code") & " - " & xrow("Cmb3NameT")

                        Case 4
                            ID_Class = xrow("Cmb4ID")
                            NameClass = xrow("Cmb4Code") & " - " & xrow("Cmb4NameT")

                        Case 5
                            ID_Class = xrow("Cmb5ID")
                            NameClass = xrow("Cmb5Code") & " - " & xrow("Cmb5NameT")

                        Case 6
                            ID_Class = xrow("Cmb6ID")
                            NameClass = xrow("Cmb6Code") & " - " & xrow("Cmb6NameT")

                        Case 7
                            ID_Class = xrow("EmpTypeID")
                            NameClass = xrow("EmpTypeCode") & " - " & xrow("EmpTypeNameT")

                        Case 8
                            ID_Class = xrow("LevelID")
                            NameClass = xrow("LevelCode") & " - " & xrow("LevelT")

                        Case 9
                            ID_Class = xrow("PositionID")
                            NameClass = xrow("PositionCode") & " - " & xrow("PositionNameT")

                    End Select
                Catch ex As Exception
                End Try
                Try
                    ' The table does not exist before the first person's lookup, so the Catch
                    ' absorbs that; emptying it keeps earlier people's rows out of the Rows(0)
                    ' check.
                    ds_Table.Tables("TAM_ConfigSummerClass").Clear()
                Catch ex As Exception

                End Try
                Try
                    sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & ID_Class
                    da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigSummerClass")
                    If ds_Table.Tables("TAM_ConfigSummerClass").Rows.Count > 0 Then
                        _Summer = ds_Table.Tables("TAM_ConfigSummerClass").Rows(0).Item("sum1") & ""
                        _Summer = _Summer.Split(",")(2)
                    Else

                        ' Exit Sub stops the whole loop, and the date is not added to the title.
                        ' Every later person keeps 0 days, so the transfer is turned off.
                        MsgBox("คุณไม่ได้ตั้งค่า สิทธิ์พักร้อนตามระดับ ของ : " & NameClass)
                        Button2.Enabled = False
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try
            End If

            Dim T_4 As Double
            Dim PassDate As Date
            Dim StartDate As Date


            ' People without both dates keep the zero values from the query and are skipped here.
            If xrow.IsNull("PassDate") = True OrElse xrow.IsNull("StartDate") = True Then
                Continue For
            End If

            PassDate = xrow.Item("PassDate")

            StartDate = xrow.Item("StartDate")

            ' Hired this year: the entitlement is prorated over the days left until this year's 31
            ' December, and nothing is moved. For example, 183 days with _Summer 10 gives
            ' 183/365*10 = 5.01, rounded to 5.
            If Date.Today.Year = StartDate.Year Then

                Dim LastDay As New Date(Date.Today.Year, 12, 31)
                Dim TimeSp As TimeSpan = LastDay.Subtract(StartDate)
                Dim Ts As Double = TimeSp.Days
                T_4 = (Ts / 365) * (Val(_Summer))
                ' Formatting with "0" rounds to a whole number, and the string is converted back
                ' to Double on assignment.
                T_4 = T_4.ToString("0") ' ปัดเศษ
                xrow.Item("t_4") = (T_4) & "-0:0"
                xrow.Item("new_annal") = (T_4)
                xrow.Item("move_annal") = 0
            Else

                ' Hired in an earlier year: the full _Summer becomes new_annal, and the days from
                ' StartDate to last year's 31 December, prorated the same way, become move_annal.
                ' The ratio is not capped at one year, so 730 days with _Summer 10 gives 20.
                Dim LastDay As New Date(Date.Today.Year - 1, 12, 31)
                Dim TimeSp As TimeSpan = LastDay.Subtract(StartDate)
                Dim Ts As Double = TimeSp.Days
                Dim Ts366 As Double = (Ts / 365) * (Val(_Summer))
                Ts366 = Ts366.ToString("0") ' ปัดเศษ
                xrow.Item("t_4") = (_Summer) & "-0:0"
                xrow.Item("t_5") = (Ts366) & "-0:0"
                xrow.Item("new_annal") = Val(_Summer)
                xrow.Item("move_annal") = Ts366

            End If
            ' T_4 to T_6 are text shaped like the D, H and M fields written by Button2, with hours
            ' and minutes always 0.
            xrow.Item("T_6") = (_Summer) & "-0:0"

        Next
        ' Shows today's date in the title as the day the proration was calculated against.
        Me.Text = Me.Text & "   " & Format(Now, "dd/MMM/yyyy")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If MessageBox.Show("คุณต้องการโอนสิทธิ์พักร้อน ใช่หรือไม่ ?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        cExecute = New connExecute("")

        ' Setting Year_Annal to this year keeps the person out of the Load query next time; the
        ' three ? placeholders are bound by position.
        cmdsqlStr = " Update TAP_DataTime set Year_Annal='" & Date.Today.Year & "',Old_Annal_D=0,Old_Annal_H=0,Old_Annal_M=0,User_Annal_D=0,User_Annal_H=0,User_Annal_M=0,Move_Annal_D=?,Move_Annal_H=0,Move_Annal_M=0,New_Annal_D =?,New_Annal_H =0,New_Annal_M =0 Where PersonID=?"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' All updates share one transaction: any failing row rolls back every row, and Commit runs
        ' only after the whole loop.
        cExecute.BeginTransaction()
        cExecute.Transaction()

        Try
            For Each xrow As DataRow In ds_Table.Tables("Person").Rows
                ' Parameters are added in the same order as the ? marks: moved days, new days,
                ' then PersonID.
                cExecute.sqlParameter_Value("@p1", "I", xrow.Item("Move_Annal"))
                cExecute.sqlParameter_Value("@p2", "I", xrow.Item("New_Annal"))
                cExecute.sqlParameter_Value("@p3", "NM", xrow.Item("PersonID"))

                cExecute.ExecuteNonQuery()
            Next
            cExecute.Commit()

            ' Disabled after a commit so the same figures cannot be written twice from this form.
            Button2.Enabled = False


            MsgBox(TMsg.บันทึกเสร็จเรียบร้อย, MsgBoxStyle.Information)
        Catch ex As Exception
            cExecute.Rollback()
            MsgBox(TMsg.ไม่สามารถบันทึกได้, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f_export As New frmExportProcess
        ' The export form receives a copy of Person, so changes made there do not reach ds_Table.
        f_export.ds_.Tables.Add(ds_Table.Tables("Person").Copy)

        f_export.gdxExport = gexPerson
        ckTE()
        f_export.Old_DaTA_ = "Export Excel"
        f_export.New_DaTA_ = Me.Name
        f_export.ShowDialog()
        f_export.Dispose()
        ckTh()
    End Sub
End Class
