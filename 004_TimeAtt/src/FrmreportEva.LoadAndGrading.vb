' On load, the form checks TN_Icom for a fixed series of icom codes and, for each one found, sets
' the shared strmal value and shows or hides the controls that code uses. Some branches also add
' columns to the evaluation tables, or set null flags to 0, inside empty Catch blocks. The checks
' run in a fixed order and each match overwrites strmal, so the last matching code wins.
' processAck loads EVM_Grade through getgrade and reads the evaluation rows for the chosen year,
' number and month. It then maps each row's Finalpoint to a grade and writes that grade back row
' by row, advancing a progress bar. getmev fills two code combos from the shared ds.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel    ' add Office 12.0 Object Library reference
Imports ClosedXML
Imports ClosedXML.Excel

Partial Public Class FrmreportEva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dac reads the rows to be graded into ds1, and dachk reads the grade table into dschk. Both
    ''' use the same adoConn connection.
    ''' </summary>
    Private dac As New Mydata(adoConn, "", "")
    Private dachk As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Holds the EVM_Grade table that getgrade fills and processAck searches for every evaluation
    ''' row.
    ''' </summary>
    Private dschk As New DataSet
    ''' <summary>
    ''' Holds the Cploop1 table of evaluation rows that processAck walks.
    ''' </summary>
    Private ds1 As New DataSet
    ''' <summary>
    ''' Only the F&amp;N branch sets this, to " and " followed by the user's Wh_Person value. It
    ''' stays Nothing when that branch does not run or finds no user row.
    ''' </summary>
    Private WhereUser As String

    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox

#Region " Load Data "
    ''' <summary>
    ''' Runs the TypeProcess 143 setup first, then the icom checks in order. Each check queries
    ''' TN_Icom into the shared "icom" table, and a row count above zero means that code is
    ''' configured.
    ''' </summary>
    Private Sub FrmreportEva_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' For process type 143, the three radio buttons are shown and the combo is filled. Null
        ' set_one, set_two and set_three values are then set to 0, each in its own Try so that one
        ' failed update does not stop the others.
        If LoginTime.TypeProcess = 143 Then
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton3.Visible = True
            getpnmcmb1()
            Try
                cmdsqlStr = " update EVM_SetEvolution set set_one = 0 " & _
                             "   where set_one is null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " update EVM_SetEvolution set set_two = 0 " & _
                             "   where set_two is null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                cmdsqlStr = " update EVM_SetEvolution set set_three = 0 " & _
                             "   where set_three is null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'mal'"
        Try
            ' The first time this runs, the "icom" table does not exist yet, so Tables("icom") is
            ' Nothing and Clear throws. The empty Catch lets GetDataset create the table. Later
            ' calls clear the old rows so a count reflects only the current query.
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' A later match (quavitix, F&N, TMF and so on) replaces this "Y".
            strmal = "Y"
        End If
        '--------------------------------------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'quavitix'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            strmal = "quavitix"
        End If
        '--------------------------------------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'F&N'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' F&N shows Button1, hides the two labels and looks up the logged-in user's warehouse
            ' filter.
            strmal = "F&N"
            Label1.Visible = False
            Label2.Visible = False
            Button1.Visible = True
            Try
                Try
                    ds_TableGALRAVIO.Tables("AMD_User").Clear()
                Catch ex As Exception
                End Try
                ' Doubling single quotes keeps a name such as O'Neil inside the SQL string
                ' literal.
                sqlStr = "SELECT  ADM_User.*  FROM ADM_User INNER JOIN ADM_ckCompany ON ADM_User.ID_User = ADM_ckCompany.ID_User WHERE ADM_User.UserName = '" & Replace(Log_userName, "'", "''") & "'"
                da_TableGALRAVIO.GetDataset(ds_TableGALRAVIO, sqlStr, "AMD_User", False)
                If ds_TableGALRAVIO.Tables("AMD_User").Rows.Count > 0 Then
                    ' Only the first matching user row is used. With no row, WhereUser is left
                    ' unchanged.
                    WhereUser = " and " & ds_TableGALRAVIO.Tables("AMD_User").Rows(0).Item("Wh_Person")
                End If
            Catch ex As Exception
            End Try
        End If
        ' These run after only the mal, quavitix and F&N checks, so strmal can only hold one of those
        ' values (or nothing) at this point, not the later codes.
        mon()
        year()
        getmev()
        '--------------------------------------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'TMF'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' TMF shows the month, year and number inputs and GroupBox2, and hides
            ' MultiColumnCombo3.
            strmal = "TMF"
            Button2.Visible = True
            GroupBox2.Visible = True
            MultiColumnCombo3.Visible = False
            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True
            Label1.Visible = False
            Label2.Visible = False
            Try
                ' ALTER TABLE ... Add fails once the column exists. The empty Catch therefore
                ' makes this a step that adds memotmf on the first load and does nothing
                ' afterwards. The same pattern is used for every other Add below.
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add memotmf   varchar (250)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If
        '--------------------------------------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'SG'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then

            ' SG shows the month, year and number inputs and labels the company combo.
            strmal = "SG"
            Button1.Visible = True
            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True
            Label5.Visible = True
            Label5.Text = "บริษัทผู้ถูกประเมิน"

            ' The company combo is switched to show Company_NameT and use ID_Company as its value
            ' before getpnmcmb1 fills it again.
            MultiColumnCombo3.DataMember = "ID_Company"
            MultiColumnCombo3.DisplayMember = "Company_NameT"
            MultiColumnCombo3.DropDownList.ValueMember = "ID_Company"
            MultiColumnCombo3.DropDownList.DisplayMember = "Company_NameT"

            MultiColumnCombo3.DropDownList.Columns(0).DataMember = "Company_NameT"
            getpnmcmb1()
        End If

        '--------------------------------------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'NC'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' NC only sets strmal and shows the inputs here. Its columns and date range are
            ' handled after the VST check.
            strmal = "NC"
            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True
        End If
        '--------------------------------------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'VST'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' VST sets strmal the same way and also shows Button1.
            strmal = "VST"
            Button1.Visible = True
            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True
        End If
        '--------------------------------------------------------------------------------------------
        If strmal = "NC" Then
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalNC    Numeric (18, 2)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add BonusdelNC   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ccb1.Enabled = True
            ccb2.Enabled = True
            ccb1.Visible = True
            ccb2.Visible = True
            ' The date range defaults to the whole current year. For a load in 2024, that is 1
            ' January 2024 to 31 December 2024.
            ccb1.Value = New Date(Today.Year, 1, 1)
            ccb2.Value = New Date(Today.Year, 12, 31)
        End If
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'AKE'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' AKE hides the labels, shows Button1 and adds the four final bonus and baseup
            ' columns, which store two amounts and two grade texts.
            strmal = "AKE"
            Label1.Visible = False
            Label2.Visible = False
            Button1.Visible = True
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalBonus    Numeric (18, 2)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalBaseup    Numeric (18, 2)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add finalGradeBonus    varchar(200) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add finalGradeBaseup   varchar(200) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If
        '---------------------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'LEC'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' LEC shows CheckBox3 and adds the two block-out bit columns, which default to 0.
            ' Unlike the other checks, it leaves strmal unchanged.
            CheckBox3.Visible = True
            Try
                cmdsqlStr = " ALTER TABLE EVM_PersonEvaluation   Add lBlockOutPL  bit  default 0 "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE EVM_PersonEvaluation   Add BlockOutPL  bit  default 0 "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If
        '---------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'PHL'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' PHL only sets strmal and changes no controls.
            strmal = "PHL"
        End If
        '----------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'CPL'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            Button1.Visible = True
            ' CPL and PIGEON both show Button1 in addition to setting strmal.
            strmal = "CPL"
        End If
        '--------------------------------------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'PIGEON'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            strmal = "PIGEON"
            Button1.Visible = True

        End If
        '------------------------------------------------------------
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'WL'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            CheckBox5.Visible = True
            ' WL is the last check, so when it matches, strmal ends as "WL" whatever matched
            ' earlier. It also shows CheckBox5 and renames Button11.
            strmal = "WL"
            Button11.Text = "คำนวนและ Print Report"
        End If


    End Sub
#End Region
    '------------------------------------------------------------------------------------------------------
#Region "Cml  ProgressBar "
    ''' <summary>
    ''' Reloads the grade ranges on each call, so edits to EVM_Grade are picked up the next time
    ''' processAck runs.
    ''' </summary>
    Private Sub getgrade()
        '----------------------------------------------------------
        sqlStr = "select * from EVM_Grade"
        Try
            dschk.Tables("EVM_Grade").Clear()
        Catch ex As Exception
        End Try
        dachk.GetDataset(dschk, sqlStr, "EVM_Grade", False)
    End Sub
    ''' <summary>
    ''' Grades every EVP_MainEvolution row for the selected year, number and month. Each row's
    ''' Finalpoint is looked up in the grade ranges, and Grade_Name and gde_id are written back by
    ''' mev_id. Failures are counted and reported at the end.
    ''' </summary>
    Private Sub processAck()

        getgrade()
        Dim Salary As Double
        Dim TotalSalary As Double
        Dim CountRecord(2) As Long
        ' The filter values are put straight into the SQL text. Val of an empty Txtno gives 0, so
        ' the query then asks for mev_no = 0.
        Dim strsalary As String = "SELECT   distinct mev_evl,PersonID ,mev_code, Finalpoint ,set_id ,yea_id,mev_no,mon_id,mev_id FROM         EVP_MainEvolution  where  yea_id = " & cmbYear.Value & " and mev_no = " & Val(Txtno.Text) & "  and mon_id = " & ccmMonth.Value & "   order by mev_code  "

        Try
            ds1.Tables("Cploop1").Clear()
        Catch ex As Exception
        End Try
        dac.GetDataset(ds1, strsalary, "Cploop1", False)
        Salary = 0
        CountRecord(0) = 0
        CountRecord(1) = 0
        CountRecord(2) = 0
        ' CountRecord(0) holds the total number of rows, CountRecord(1) the rows processed so far,
        ' and CountRecord(2) the failed updates.
        CountRecord(0) = ds1.Tables("Cploop1").Rows.Count
        XtraProgressBar1.Visible = True
        XtraProgressBar1.BarValue = 0
        Dim mev_evl As Double
        Dim n_week As Double
        Dim val_bonus As Double
        Dim basicper As Double
        Dim lastError As String = ""
        For Each dr As DataRow In ds1.Tables("Cploop1").Rows
            TotalSalary = 0
            XtraProgressBar1.Visible = True
            GroupBox1.Visible = True
            n_week = 0
            basicper = 0
            val_bonus = 0
            mev_evl = 0
            ' DoEvents lets the form repaint the progress bar between rows, since the loop runs on
            ' the UI thread.
            System.Windows.Forms.Application.DoEvents()
            CountRecord(1) = CountRecord(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The bar shows whole percent. For example, after the 3rd of 8 rows, Int(3 / 8 *
                ' 100) is Int(37.5), which is 37. With zero rows the loop body never runs, so
                ' nothing is divided by zero.
                XtraProgressBar1.BarValue = Int(CountRecord(1) / CountRecord(0) * 100)
                XtraProgressBar1.TextBegin = "คำนวนการประเมินคะแนนและเกรด...   "
                XtraProgressBar1.BarPerformStep(False)
            End If
            '------------------------------
            Dim Num As Double
            Num = 0
            Try
                ' A Finalpoint value that Val cannot convert is treated as a score of 0.
                mev_evl = Val(dr("Finalpoint"))
            Catch ex As Exception
                mev_evl = 0
            End Try
            ' ListGrade and Num are set but not read later in this loop.
            Dim ListGrade As New ArrayList
            Dim gde_id_ As Integer
            Dim Grade_Name As String = ""
            ' Ranges include both ends, and the first matching row in table order wins. If grades
            ' run 70–80 and 80–90, a score of 80 gets whichever row comes first. When the table
            ' has rows but none match, the row is written with gde_id 0 and an empty name.
            For Each drg As DataRow In dschk.Tables("EVM_Grade").Rows
                gde_id_ = 0
                Dim gde_startpoint As Double = drg("gde_startpoint")
                Dim gde_endpoint As Double = drg("gde_endpoint")
                If mev_evl >= gde_startpoint And mev_evl <= gde_endpoint Then
                    gde_id_ = drg("gde_id")
                    Grade_Name = drg("gde_name")
                    Exit For
                End If
            Next

            ' A failed update is counted and grading moves on to the next row; the finish
            ' message reports any rows that were not written.
            Try
                ' Each row is updated in its own transaction, so a failure affects only that row
                ' and the rows already committed stay written.
                strsalary = "Update  EVP_MainEvolution " & _
                             "set Grade_Name   = '" & Replace(Grade_Name, "'", "''") & "' , gde_id = " & gde_id_ & "  where mev_id = " & dr("mev_id") & " "

                cExecute.sqlStr = strsalary
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' Only the last error message is kept. The count shows how many rows failed.
                CountRecord(2) = CountRecord(2) + 1
                lastError = ex.Message
            End Try
        Next
        ' A critical message with the failure count is shown if any update failed. Otherwise the
        ' Thai completion message is shown.
        If CountRecord(2) > 0 Then
            MsgBox(CountRecord(2) & " row(s) not updated: " & lastError, MsgBoxStyle.Critical)
        Else
            MsgBox("คำนวนเรียบร้อย")
        End If
        ' The progress display is hidden and Button11 is enabled again once all rows are done.
        GroupBox1.Visible = False
        XtraProgressBar1.Visible = False
        Button11.Enabled = True
    End Sub
#End Region

    ''' <summary>
    ''' Loads the distinct mev_code values, sorted, into the shared ds. Both combos are bound to the
    ''' same "N" table, so they offer the same list.
    ''' </summary>
    Private Sub getmev()
        Dim strsql As String
        strsql = "select distinct mev_code  from EVP_MainEvolution order by mev_code"
        Try
            ' Clear fails on the first call, when "N" does not exist yet. The empty Catch lets
            ' GetDataset create it.
            ds.Tables("N").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, strsql, "N", False)
        MultiColumnCombo1.SetDataBinding(ds, "N")
        MultiColumnCombo2.SetDataBinding(ds, "N")
    End Sub
End Class
