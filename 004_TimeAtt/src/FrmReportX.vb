' Builds per-company temporary report tables and saves or reloads the user's row selections for
' this report form. tmpreportSELVILIN and tmpreportDi first delete the company's Tmp_Report rows.
' They then load the matching people into the shared ds_Table "Navigation" table and insert one
' row per person, each in its own transaction, so a failed insert rolls back only that person.
' Load_Mog2 fills an in-memory "Leave" table (created by GetDT) with late, absence and 21 leave
' sums from TAM_TimeDay, and InserinToData then truncates Tmp_ReportLeave and writes those rows.
' Saved selections move the ds_ "TmpSelect" table through paired schema (S.xml) and data (T.xml)
' files in a TmpSelectReportALL folder under the startup path. ShowFileCase lists those files as
' context-menu items. The shared fields sqlStr, cmdsqlStr, cExecute and ds_Table are overwritten
' by each method that uses them.
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one Tmp_Report row per person: N1 gets the grade from M_CalGrad.GetGrade_AGCA over
    ''' the ccb1 to ccb2 date range, and NNote gets the accompanying text.
    ''' </summary>
    Sub tmpreportSELVILIN()

        Dim C_CalGrad As New M_CalGrad
        Dim dr_ As DataRow
        Dim dr_2 As DataRow
        Dim xHP As Double

        Dim L_Wh_NoResig As String = LoginTime.L_Wh_NoResig


        cExecute = New connExecute

        'ใส่ SQL
        cExecute.BeginTransaction()  ' Start Transection

        ' Only the current company's rows are removed, so other companies' report data stays; the
        ' delete is committed before the loop so the inserts start from an empty set.
        cmdsqlStr = "Delete From Tmp_Report  Where Com = ?"

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()              ' Commit  Excute manaul 2



        Dim TmpCountAll(2) As Long
        Dim ckleaveProc(2) As Integer
        Dim xAmount_Adj As Double
        Dim Sch As String
        Dim ArrEmp(8) As Integer
        Dim xCodeM(8) As String


        Dim Wh_Date As String = _Wh()


        Try
            ' The Try covers the case where Navigation does not exist yet; clearing stops
            ' GetDataset from appending to rows left by an earlier call.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try


        ' The select list has no FROM clause of its own, so LoginTime.sqlForm, L_Wh_NoResig and
        ' the _Wh() filter must together supply the rest of the statement.
        sqlStr = "Select  PNT_Person.Personid ,PNT_Person.TypeProcessSalary  " & LoginTime.sqlForm & L_Wh_NoResig & "  " & Wh_Date
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation")

        TmpCountAll(1) = 0
        TmpCountAll(2) = 0
        ' TmpCountAll(0) holds the total row count and TmpCountAll(1) counts processed rows.
        TmpCountAll(0) = ds_Table.Tables("Navigation").Rows.Count

        For Each dr_In As DataRow In ds_Table.Tables("Navigation").Rows
            ' Only the value "D" selects LoginTime.HP_D; every other value selects HP_M, and the
            ' chosen figure is passed as the fourth argument to GetGrade_AGCA.
            If dr_In("TypeProcessSalary") = "D" Then
                xHP = LoginTime.HP_D
            Else
                xHP = LoginTime.HP_M
            End If

            With C_CalGrad
                ' .Date drops the time part of both picker values before the grade is computed.
                .GetGrade_AGCA(dr_In("Personid"), ccb1.Value.Date, ccb2.Value.Date, xHP)

            End With

            xCodeM(1) = C_CalGrad.grade
            ' Appending a space keeps the note non-empty; the cut to 250 characters means a
            ' 300-character tmp is stored as its first 250 characters.
            xCodeM(2) = C_CalGrad.tmp & " "
            If xCodeM(2).Length > 250 Then xCodeM(2) = xCodeM(2).Substring(0, 250)
            Try

                ' ใส่ SQL
                cExecute = New connExecute

                ' Each person gets a fresh connExecute and transaction, so the Catch rolls back
                ' only this insert and the loop moves on to the next person.
                cExecute.BeginTransaction() ' Start Transection

                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1,NNote ) values(?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dr_In("Personid"))
                cExecute.sqlParameter_Value("@P3", "NV", xCodeM(1))
                cExecute.sqlParameter_Value("@P4", "NV", xCodeM(2))

                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()              ' Commit  Excute manaul 2
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Close sits outside the Try so the connection is closed whether the insert committed
            ' or rolled back.
            cExecute.Close()

            TmpCountAll(1) += 1
            ' DoEvents lets the form repaint and handle input during a long loop, so UI events can
            ' run between inserts.
            Application.DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' Same delete-then-insert pattern as tmpreportSELVILIN, but N1 holds the person's fixed amount
    ''' for income code "22" and N2 to N8 are filled with "0".
    ''' </summary>
    Sub tmpreportDi()

        Dim dr_2 As DataRow
        Dim L_Wh_NoResig As String = LoginTime.L_Wh_NoResig


        cExecute = New connExecute

        'ใส่ SQL
        cExecute.BeginTransaction()  ' Start Transection

        cmdsqlStr = "Delete From Tmp_Report  Where Com = ?"

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@P1", "NV", Com_name)

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()              ' Commit  Excute manaul 2



        Dim TmpCountAll(2) As Long
        Dim ckleaveProc(2) As Integer
        Dim xAmount_Adj As Double
        Dim Sch As String
        Dim ArrEmp(8) As Integer
        Dim xCodeM(8) As String


        Dim Wh_Date As String = _Wh()


        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try


        sqlStr = "Select PNT_Person.TypeProcessSalary , PNT_Person.Personid  " & LoginTime.sqlForm & L_Wh_NoResig & "  " & Wh_Date
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation")

        TmpCountAll(1) = 0
        TmpCountAll(2) = 0
        TmpCountAll(0) = ds_Table.Tables("Navigation").Rows.Count


        For Each dr_In As DataRow In ds_Table.Tables("Navigation").Rows


            '**** Code 22
            xCodeM(1) = AmountFix_Code(dr_In("PersonID"), "22")

            xCodeM(2) = "0"
            xCodeM(3) = "0"
            xCodeM(4) = "0"
            xCodeM(5) = "0"
            xCodeM(6) = "0"
            xCodeM(7) = "0"
            xCodeM(8) = "0"
            Try

                ' ใส่ SQL
                cExecute = New connExecute

                cExecute.BeginTransaction() ' Start Transection

                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1,N2,N3, N4,N5,N6,N7,N8) values(?,?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr

                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dr_In("Personid"))


                cExecute.sqlParameter_Value("@P3", "NV", xCodeM(1))
                cExecute.sqlParameter_Value("@P4", "NV", xCodeM(2))
                cExecute.sqlParameter_Value("@P5", "NV", xCodeM(3))
                cExecute.sqlParameter_Value("@P6", "NV", xCodeM(4))
                cExecute.sqlParameter_Value("@P7", "NV", xCodeM(5))
                cExecute.sqlParameter_Value("@P8", "NV", xCodeM(6))
                cExecute.sqlParameter_Value("@P9", "NV", xCodeM(7))
                cExecute.sqlParameter_Value("@P10", "NV", xCodeM(8))
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()              ' Commit  Excute manaul 2

            Catch ex As Exception

                cExecute.Rollback()

            End Try
            cExecute.Close()

            TmpCountAll(1) += 1
            Application.DoEvents()
        Next
    End Sub
    ''' <summary>
    ''' Returns AmountMoney from the first PRT_AmountFix row whose income has IncomeCode = CodeP for
    ''' this person, or 0 when no row matches. It uses ds_Table "ckLeave" as a scratch table.
    ''' </summary>
    Function AmountFix_Code(ByVal Personid As Double, ByVal CodeP As String) As Double

        AmountFix_Code = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try

        ' Single quotes in CodeP are doubled so the value stays inside the string literal;
        ' Personid is appended as a number.
        sqlStr = "  SELECT  AmountMoney " _
             & " FROM   PRT_AmountFix INNER JOIN  PR_ConfigIncome ON  PRT_AmountFix.IncomeAuto =  PR_ConfigIncome.IncomeAuto" _
             & " Where  IncomeCode='" & Replace(CodeP & "", "'", "''") & "' and Personid=" & Personid


        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            ' Appending "" turns a DBNull into an empty string, and Val returns 0 for that or any
            ' non-numeric text; "1500.50" gives 1500.5.
            AmountFix_Code = Val(ds_Table.Tables("ckLeave").Rows(0)("AmountMoney") & "")
        End If

    End Function


    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged

    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged

        ' The caption switch applies only to the Audit4 report; for other reports RadioButton5
        ' leaves CheckBox5 unchanged.
        If Me.rpt_Name = "Audit4" Then
            If Me.RadioButton5.Checked = True Then
                CheckBox5.Text = "แสดงวันทำงาน"
            Else
                CheckBox5.Text = "แสดง Work Center"
            End If
        End If


    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Try
            ' Clears the current selection; the Try ignores the case where TmpSelect does not
            ' exist.
            ds_.Tables("TmpSelect").Clear()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        If ds_.Tables("TmpSelect").Rows.Count = 0 Then Exit Sub

        Dim frm As frmShowInpout
        frm = New frmShowInpout
        frm.Text = TMsg.ข้อความ & "......."
        frm.lblDefal.Text = "ชื่อรูปแบบไฟล์"
        frm.txtInput.PasswordChar = ""

        frm.ShowDialog()

        ' An empty name cancels the save; otherwise the text becomes the prefix of both XML file
        ' names.
        If frm.txtInput.Text = "" Then
            Exit Sub
        End If

        SaveCaseALLReport(frm.txtInput.Text)

    End Sub
    ''' <summary>
    ''' A DataTable can belong to only one DataSet, so a copy of TmpSelect is added to the export
    ''' set. MkDir throws when the folder already exists, and that error is ignored.
    ''' </summary>
    Sub SaveCaseALLReport(ByVal FileName As String)

        Try
            MkDir(Application.StartupPath & "\" & "TmpSelectReportALL")
        Catch SavToDB1_Err As Exception
        End Try

        Dim Export As New DataSet

        Export.Tables.Add(ds_.Tables("TmpSelect").Copy)

        ' For the name "Q1" this writes Q1S.xml (schema) and Q1T.xml (data); LoadCaseRunReportAll
        ' expects exactly this pair.
        Export.WriteXmlSchema(Application.StartupPath & "\" & "TmpSelectReportALL" & "\" & FileName & "S.xml")
        Export.WriteXml(Application.StartupPath & "\" & "TmpSelectReportALL" & "\" & FileName & "T.xml")

    End Sub

    ''' <summary>
    ''' Items are appended to whatever ContextMenu1 already holds; the folder item and separator are
    ''' added only when at least one schema file exists.
    ''' </summary>
    Sub ShowFileCase()
        Dim xchi As System.IO.FileSystemInfo
        Try
            MkDir(Application.StartupPath & "\" & "TmpSelectReportALL")
        Catch SavToDB1_Err As Exception
        End Try

        Dim xPath As New System.IO.DirectoryInfo(Application.StartupPath & "\" & "TmpSelectReportALL")
        If xPath.Exists = False Then
            Exit Sub
        End If
        If xPath.GetFileSystemInfos("*S.xml").Length > 0 Then
            ContextMenu1.MenuItems.Add("ที่เก็บไฟล์", New System.EventHandler(AddressOf Me.OpenWindows))
            ContextMenu1.MenuItems.Add("-", New System.EventHandler(AddressOf Me.MenuItemAll_Click))
        End If

        For Each xchi In xPath.GetFileSystemInfos("*S.xml")
            ' Each caption is a schema file name such as "Q1S.xml", which MenuItemAll_Click turns
            ' back into the prefix.
            ContextMenu1.MenuItems.Add(xchi.Name, New System.EventHandler(AddressOf Me.MenuItemAll_Click))
        Next

    End Sub
    Private Sub OpenWindows(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start(Application.StartupPath & "\" & "TmpSelectReportALL")
    End Sub
    Private Sub MenuItemAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The late-bound sender.text is used, and Replace removes "S.xml", so "Q1S.xml" becomes
        ' "Q1".
        LoadCaseRunReportAll(Replace(sender.text, "S.xml", ""))

    End Sub
    ''' <summary>
    ''' Clears TmpSelect, rebinds dropdowns 1 and 2 of gexLoanDetail to a DataLoadX table, then
    ''' reads the saved schema and data into ds_. A read failure is ignored and leaves TmpSelect
    ''' cleared.
    ''' </summary>
    Sub LoadCaseRunReportAll(ByVal FileName As String)

        Try
            ds_.Tables("TmpSelect").Clear()
        Catch ex As Exception

        End Try


        ' The query selects people with personid 0, aliased Tname, and both grid dropdowns share
        ' it as their data source.
        sqlStr = "SELECT   PNT_Person.personid as Tname FROM   PNT_Person Where PNT_Person.personid=0"
        da_Table.GetDataset(ds_Table, sqlStr, "DataLoadX")

        Me.gexLoanDetail.DropDowns(1).DataBindings.Clear()
        DirectCast(Me.gexLoanDetail.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoadX")

        Me.gexLoanDetail.DropDowns(2).DataBindings.Clear()
        DirectCast(Me.gexLoanDetail.DropDowns(2), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoadX")

        Try
            ' The schema is read before the data so the table's columns and types exist when
            ' ReadXml loads the rows.
            ds_.ReadXmlSchema(Application.StartupPath & "\" & "TmpSelectReportALL" & "\" & FileName & "S.xml")
            ds_.ReadXml(Application.StartupPath & "\" & "TmpSelectReportALL" & "\" & FileName & "T.xml")
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Wraps each comma-separated item in single quotes: "A,B" gives "'A','B'". Items are not
    ''' trimmed, and an empty input gives "''" because Split returns one empty element.
    ''' </summary>
    Function RShift(ByVal T As String) As String
        RShift = ""

        Dim QuotedList As String = ""

        Dim txtArray() As String
        txtArray = T.Split(",")

        For i As Integer = 0 To txtArray.Length - 1
            If QuotedList = "" Then
                QuotedList = "'" & txtArray(i) & "'"
            Else
                QuotedList &= ",'" & txtArray(i) & "'"
            End If

        Next
        RShift = QuotedList

    End Function


    Sub Load_Mog2()
        Dim N As Integer
        Dim Sql As String


        Dim TmpCountAll(2) As Long

        Dim L_Wh_NoResig As String = LoginTime.L_Wh_NoResig


        ckTE()
        TmpCountAll(0) = 0
        TmpCountAll(1) = 0
        TmpCountAll(2) = 0


        Try
            ' GetDT adds a table named "Leave"; on a later call the duplicate name makes
            ' Tables.Add throw, the error is ignored, and the existing table is reused.
            GetDT()
        Catch ex As Exception

        End Try
        Try
            ds_.Tables("Leave").Clear()
        Catch ex As Exception

        End Try

        Dim Wh_Nav As String = _Wh()

        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try


        sqlStr = "Select PNT_Person.Personcode , PNT_Person.Personid  " & LoginTime.sqlForm & L_Wh_NoResig & "  " & Wh_Nav

        da_Table.GetDataset(ds_Table, sqlStr, "Navigation")


        '************ คำนวณ Late

        XtraProgressBar1.BarValue = 0
        TmpCountAll(0) = ds_Table.Tables("Navigation").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True

        Dim Wh_L As String = ""

        ' Builds 21 sums, L1 to L21, each adding the LeaveI and LeaveD columns of the same number.
        Wh_L = " Sum(LeaveI1+LeaveD1) as L1 "
        For i As Integer = 2 To 21

            Wh_L &= " ,Sum(LeaveI" & i & " + LeaveD" & i & ") as L" & i
        Next


        For Each dr_M As DataRow In ds_Table.Tables("Navigation").Rows
            dr = ds_.Tables("Leave").NewRow


            dr("Personcode") = dr_M("Personcode")
            dr("PersonID") = dr_M("PersonID")

            Try
                ds_Table.Tables("N1").Clear()
            Catch ex As Exception

            End Try


            ' The range runs from CalendarCombo2 (start) to CalendarCombo1 (end), both inclusive.
            ' An aggregate with no matching days still returns one row of nulls, which Val turns
            ' into 0.
            sqlStr = "SELECT sum(Late_TimeIn) as Late, " _
                  & " sum(C_DayAbs_D) AbsD , " _
               & Wh_L _
               & "  FROM   TAM_TimeDay Where   PersonID  =" & dr("personid") & " and   WorkDay   >= '" & ConvertDate(CalendarCombo2.Value) & "' AND   WorkDay   <=  '" & ConvertDate(CalendarCombo1.Value) & "'   "

            da_Table.GetDataset(ds_Table, sqlStr, "N1")
            If ds_Table.Tables("N1").Rows.Count > 0 Then

                ' LeaveUse1 receives the late sum and LeaveTotal1 the absence sum. Every sum is
                ' divided by 60 and formatted with CkDigi, so 90 becomes 1.5 under a one-decimal
                ' format.
                dr("LeaveUse1") = Format(Val(ds_Table.Tables("N1").Rows(0)("Late") & "") / 60, CkDigi)
                dr("LeaveTotal1") = Format(Val(ds_Table.Tables("N1").Rows(0)("AbsD") & "") / 60, CkDigi)


                For i As Integer = 1 To 21
                    dr("Leave" & i) = Format(Val(ds_Table.Tables("N1").Rows(0)("L" & i) & "") / 60, CkDigi)
                Next

            End If
            ds_.Tables("Leave").Rows.Add(dr)

            TmpCountAll(1) += 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The bar moves only on counts not divisible by 10; at 37 of 200 rows it shows
                ' Int(18.5) = 18.
                If TmpCountAll(1) Mod 10 <> 0 Then
                    XtraProgressBar1.BarValue = Int(TmpCountAll(1) / TmpCountAll(0) * 100)
                End If
            End If

            Application.DoEvents()

        Next

        xgp1.Visible = False
        xgp2.Visible = False
        ' The rows are written to the database only after every person has been summed.
        InserinToData()

    End Sub

    '*** Table 
    Sub GetDT()
        ' The column names here must match those written by Load_Mog2 and read by InserinToData.
        ' P_ID numbers the rows from 1.
        Dim D1 As New DataTable
        D1.TableName = "Leave"
        D1.Columns.Add(New System.Data.DataColumn("P_ID", GetType(Long)))
        D1.Columns(0).AutoIncrement = True
        D1.Columns(0).AutoIncrementStep = 1
        D1.Columns(0).AutoIncrementSeed = 1

        D1.Columns.Add(New System.Data.DataColumn("PersonCode", GetType(String)))
        D1.Columns.Add(New System.Data.DataColumn("Name", GetType(String)))
        D1.Columns.Add(New System.Data.DataColumn("PersonID", GetType(Double)))

        For i As Integer = 1 To 21

            D1.Columns.Add(New System.Data.DataColumn("Leave" & i, GetType(Double)))

        Next
        D1.Columns.Add(New System.Data.DataColumn("LeaveUse1", GetType(Double)))
        D1.Columns.Add(New System.Data.DataColumn("LeaveTotal1", GetType(Double)))

        ds_.Tables.Add(D1)

    End Sub

    ''' <summary>
    ''' Truncates the whole Tmp_ReportLeave table (for all companies, unlike the per-company delete
    ''' in the Tmp_Report methods) and then inserts one row per Leave row.
    ''' </summary>
    Sub InserinToData()

        Try
            cExecute = New connExecute
            'ใส่ SQL
            cExecute.BeginTransaction()  ' Start Transection
            cmdsqlStr = "  truncate table Tmp_ReportLeave "
            cExecute.sqlStr = cmdsqlStr

            cExecute.cmdConnection()               ' Excute Command
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()              ' Commit  Excute manaul 2
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        ' A single connExecute serves every insert and is closed once after the loop, while each
        ' row still begins and commits its own transaction.
        cExecute = New connExecute


        Dim xpos As Integer
        Dim strSql(3) As String

        ' Builds ",Leave1,...,Leave21" and twenty-one ",?" placeholders so the column list and the
        ' values list stay the same length.
        strSql(1) = ",Leave1"
        strSql(2) = ",?"
        For xpos = 2 To 21
            strSql(1) &= ",Leave" & xpos
            strSql(2) &= ",?"
        Next


        For Each dr_ As DataRow In ds_.Tables("Leave").Rows
            Try

                ' ใส่ SQL
                cExecute.BeginTransaction() ' Start Transection
                cmdsqlStr = " insert into  Tmp_ReportLeave (Com,PersonID" & strSql(1) & " ,  LeaveUse1, LeaveTotal1,WorkDay) values(?,?" & strSql(2) & " ,?,?,?)"

                cExecute.sqlStr = cmdsqlStr

                cExecute.cmdConnection()               ' Excute Command
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dr_("PersonID") & "")

                ' P3 to P23 carry Leave1 to Leave21 in the same order as the column list, followed
                ' by LeaveUse1, LeaveTotal1 and WorkDay as P24 to P26.
                For xpos = 1 To 21
                    cExecute.sqlParameter_Value("@P" & xpos + 2, "NV", dr_("Leave" & xpos))
                Next
                cExecute.sqlParameter_Value("@P" & 24, "NV", dr_("LeaveUse1"))
                cExecute.sqlParameter_Value("@P" & 25, "NV", dr_("LeaveTotal1"))
                ' Every row is stamped with the ccb1 date, not with the CalendarCombo range used
                ' in the summing query.
                cExecute.sqlParameter_Value("@P" & 26, "DT", ccb1.Value.Date)

                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()              ' Commit  Excute manaul 2

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        Next
        cExecute.Close()


    End Sub

End Class
