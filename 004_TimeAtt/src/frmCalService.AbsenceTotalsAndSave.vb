' Totals one employee's absence figures over a date range and writes service-money rows to the
' database. CalABS queries table "T" of ds_Table for summed absence, leave, late and early-leave
' values. It returns a total built from the items whose check flags are set, and copies every raw
' sum into L(1) to L(4). Save_M inserts one row into TAP_MainService, while Save_Data, Save_Data2
' and Save_Data3 insert one row each into TMP_Service; each uses a new connExecute held in the
' shared cExecute and the shared cmdsqlStr. The load handler sets default dates and month, then
' hides controls and reshapes the gexPerson grid according to LoginTime.TypeProcess, the hotel
' flags and the database case.
Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set up by SetToolsBar in the load handler, with every flag False except the thirteenth.
    ''' </summary>
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button

    ''' <summary>
    ''' Returns 0 when the query yields no row, and in that case L keeps whatever values an earlier
    ''' call left in it.
    ''' </summary>
    Public Function CalABS(ByVal IdEmp As Double) As Integer

        CalABS = 0
        Dim Str As String
        Dim Total As Double = 0
        Try
            ' Clearing "T" first stops a row from the previous employee from being read. Any error
            ' here, such as the table not existing yet on the first call, is swallowed.
            ' FileSystem.Reset closes files opened through the VB FileOpen functions.
            ds_Table.Tables("T").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' Between includes both end dates. If CalendarCombo1 is later than CalendarCombo2, no day
        ' matches, no row comes back and the result is 0.
        Str = "  Where   PNT_Person.PersonID =" & IdEmp & "  and   TAM_TimeDay.WorkDay Between '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "


        ' Because of the inner join on TAM_SETService, an employee with no row there gets no
        ' result row and therefore 0. The text of LoginTime.sqlForm sits between the select list
        ' and the joins. Only Rows(0) of the grouped result is read.
        sqlStr = "Select PNT_Person.PersonID , sum(Late_TimeIn_Cut) as CL,sum(Beforce_TimeOut_Cut) as CB  , SUM(TAM_TimeDay.C_DayAbs_D) as Abs ,SUM(TAM_TimeDay.TLeaveD) as LD " & LoginTime.sqlForm & _
            "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID   INNER Join TAM_TimeDay ON " & _
            " PNT_Person.PersonID =  TAM_TimeDay.PersonID " & Str & "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "

        da_Table.GetDataset(ds_Table, sqlStr, "T", False)
        If ds_Table.Tables("T").Rows.Count > 0 Then

            ' The components are added as Double, and only the total is rounded to the Integer
            ' result with banker's rounding. For example, Abs 2, LD 1.5 and CL 0.5 give 4.
            If ckabs = True Then
                ' Appending "" turns a DBNull sum into an empty string, which Val reads as 0.
                ' Plain assignment is used here because Total starts at 0.
                Total = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
            End If
            If ckleave = True Then
                Total = Total + Val(ds_Table.Tables("T").Rows(0)("LD") & "")
            End If
            If ckLate = True Then
                Total = Total + Val(ds_Table.Tables("T").Rows(0)("CL") & "")
            End If
            If ckBeforce = True Then
                Total = Total + Val(ds_Table.Tables("T").Rows(0)("CB") & "")
            End If
            CalABS = Total
            ' These raw sums are stored whatever the four check flags are, so a caller can show
            ' every item even when it was left out of the total.
            L(1) = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
            L(2) = Val(ds_Table.Tables("T").Rows(0)("LD") & "")
            L(3) = Val(ds_Table.Tables("T").Rows(0)("CL") & "")
            L(4) = Val(ds_Table.Tables("T").Rows(0)("CB") & "")

        End If

    End Function

    ''' <summary>
    ''' The PersonID argument is written to the PersonCount column. MoneyAll comes from TextBox1 and
    ''' Day_base from TextBox3, both read through Val, so blank text stores 0. Year and month are
    ''' written as quoted strings, while ID_Company and Day_base are not quoted.
    ''' </summary>
    Sub Save_M(ByVal PersonID As Double, ByVal M As Double)
        cExecute = New connExecute("")
        Try
            cmdsqlStr = " INSERT INTO TAP_MainService(MY_Service,MM_Service,PersonCount,MoneyAll,MoneyEmp,M_Note,ID_Company,Day_base" & _
 " )  VALUES('" & ccmYear.Value.Year & "','" & mccMonth.Value & "','" & PersonID & "','" & Format$(Val(TextBox1.Text), CkDigi) & "','" & Format$(M, CkDigi) & "','',"
            cmdsqlStr = cmdsqlStr & LoginTime.ID_Company & "," & Val(TextBox3.Text) & "  )"
            ' All four save routines call BeginTransaction, set sqlStr, cmdConnection,
            ' Transaction, ExecuteNonQuery and Commit in this same order.
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On any error the insert is rolled back and the error is passed on to the caller.
            cExecute.Rollback()
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' String arguments have their single quotes doubled before they are placed in the SQL. A
    ''' failure is rolled back and rethrown to the caller.
    ''' </summary>
    Sub Save_Data2(ByVal PersonID As Double, ByVal M As Double, ByVal ABS As String, ByVal L As String, ByVal TLate As String, ByVal TBeforce As String, ByVal DedecPerCen As String, ByVal M1 As String, ByVal M2 As String, ByVal note2 As String, ByVal ckpaymoneyFull As Integer)
        Dim strsql As String
        ' "0" is stored as an empty value and any other value gets a percent suffix, so "5"
        ' becomes "5 %".
        If DedecPerCen = "0" Then DedecPerCen = "" Else DedecPerCen = DedecPerCen & " %"

        Try
            ' The check uses the amount after formatting with CkDigi. With two decimals, -12.5
            ' becomes 0, and 0.001 formats as "0.00", reads as 0 and is also stored as 0. If
            ' formatting throws, the amount also becomes 0.
            If Val(Format$(M, CkDigi)) <= 0 Then
                M = 0
            End If
        Catch ex As Exception
            M = 0
        End Try
        cExecute = New connExecute("")
        Try
            cmdsqlStr = " INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce,DedecPerCen,DedecPer1,DedecPer2,Note2" & _
               ",ckpaymoneyFull)" & _
        "  VALUES(" & PersonID & ",'" & ccmYear.Value.Year & "','" & mccMonth.Value & "'," & Format$(M, CkDigi) & ",'" & Replace(ABS, "'", "''") & "','" & Replace(L, "'", "''") & "','" & Replace(TLate, "'", "''") & "','" & Replace(TBeforce, "'", "''") & "','" & Replace(DedecPerCen, "'", "''") & "','" & Replace(M1, "'", "''") & "','" & Replace(M2, "'", "''") & "','" & Replace(note2, "'", "''") & "'," & ckpaymoneyFull & " )"

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Writes the same columns as Save_Data but applies no LowBath minimum. After a failed insert
    ''' it rolls back and does not rethrow, so the caller gets no exception.
    ''' </summary>
    Sub Save_Data3(ByVal PersonID As Double, ByVal M As Double, ByVal ABS As String, ByVal L As String, ByVal TLate As String, ByVal TBeforce As String)
        Dim strsql As String

        Try
            If Val(Format$(M, CkDigi)) <= 0 Then
                M = 0
            End If
        Catch ex As Exception
            M = 0
        End Try
        cExecute = New connExecute("")
        Try
            cmdsqlStr = " INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce" & _
              ")" & _
        "  VALUES(" & PersonID & ",'" & ccmYear.Value.Year & "','" & mccMonth.Value & "'," & Format$(M, CkDigi) & ",'" & Replace(ABS, "'", "''") & "','" & Replace(L, "'", "''") & "','" & Replace(TLate, "'", "''") & "','" & Replace(TBeforce, "'", "''") & "'  )"

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Sub
    ''' <summary>
    ''' Before the insert, M is raised to at least the LowBath amount whenever LowBath holds a
    ''' positive number.
    ''' </summary>
    Sub Save_Data(ByVal PersonID As Double, ByVal M As Double, ByVal ABS As String, ByVal L As String, ByVal TLate As String, ByVal TBeforce As String)
        Dim strsql As String
        ' For example, with LowBath 300 an amount of 250 is saved as 300, while 400 stays 400. A
        ' blank or zero LowBath applies no minimum.
        If Val(LowBath.Text) > 0 Then
            If M < Val(LowBath.Text) Then M = Val(LowBath.Text)
        End If
        Try
            ' This runs after the minimum, so with a positive LowBath the amount can only reach 0
            ' through formatting or an error.
            If Val(Format$(M, CkDigi)) <= 0 Then
                M = 0
            End If
        Catch ex As Exception
            M = 0
        End Try
        cExecute = New connExecute("")
        Try
            cmdsqlStr = " INSERT INTO TMP_Service(PersonID,Y_Service,M_Service,Money_Service,DayABS,LeaveD,Late,Beforce" & _
              ")" & _
        "  VALUES(" & PersonID & ",'" & ccmYear.Value.Year & "','" & mccMonth.Value & "'," & Format$(M, CkDigi) & ",'" & Replace(ABS, "'", "''") & "','" & Replace(L, "'", "''") & "','" & Replace(TLate, "'", "''") & "','" & Replace(TBeforce, "'", "''") & "'  )"

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            ' Unlike Save_Data3, the error is passed back to the caller after the rollback.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Later blocks override earlier ones. The Type_OpenOTHoTel block re-shows columns that the
    ''' non-80 branch hid, and the TypeProcess 97 and 168 blocks and the database-case blocks then
    ''' apply their own layouts on top.
    ''' </summary>
    Private Sub frmCalService_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        LoadLang()
        ' All three date controls start at the current date, so the default range in CalABS covers
        ' only today.
        ccmYear.Value = Now
        CalendarCombo2.Value = Now
        CalendarCombo1.Value = Now
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        LoadTableMaster.TAM_Month(ds_Table)
        ' The month list is bound to the TAM_Month table just loaded into ds_Table. The value 1 is
        ' then selected whatever the current month, while the year follows the current date.
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        mccMonth.Value = 1

        Load_DataSelect()
        setOptinClick()
        ' Mode 80 relabels Money_Service with Thai text and hides the Day_base input; every other
        ' mode hides the three DedecPer columns.
        If LoginTime.TypeProcess = 80 Then
            Label6.Visible = False
            TextBox3.Visible = False
            gexPerson.Tables(0).Columns("Money_Service").Caption = "จำนวนเงินคงเหลือ"
            LowBath.Visible = False
            Label12.Visible = False
            gexPerson.Tables(0).Columns("Beforce").Visible = False
        Else
            gexPerson.Tables(0).Columns("DedecPerCen").Visible = False
            gexPerson.Tables(0).Columns("DedecPer1").Visible = False
            gexPerson.Tables(0).Columns("DedecPer2").Visible = False
        End If
        ' Runs after the mode-80 branch, so this flag re-shows DedecPer1 and DedecPer2 even in
        ' modes that hid them.
        If LoginTime.Type_OpenOTHoTel = 1 Then
            gexPerson.Tables(0).Columns("DedecPer1").Visible = True
            gexPerson.Tables(0).Columns("DedecPer2").Visible = True
        End If
        ' Mode 97 hides the money inputs and both option buttons, and replaces the captions of
        ' Button1, Button2 and two grid columns with Thai text. With Label8 hidden, CalendarCombo2
        ' moves onto CalendarCombo1's row, 2 pixels to its right.
        If LoginTime.TypeProcess = 97 Then
            Button2.Text = "ตังค่าเงินเบี้ยเลี้ยง"
            Label4.Visible = False
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            Label9.Visible = False
            Label5.Visible = False
            Label6.Visible = False
            Label12.Visible = False
            Label13.Visible = False
            TextBox1.Visible = False
            TextBox2.Visible = False
            TextBox3.Visible = False
            TextBox4.Visible = False
            TextBox5.Visible = False
            LowBath.Visible = False
            Button1.Text = "ประมวลผลเบี้ยเลี้ยง"
            gexPerson.Tables(0).Columns("Late").Visible = False
            gexPerson.Tables(0).Columns("Beforce").Visible = False
            gexPerson.Tables(0).Columns("ckpaymoneyFull").Visible = False
            gexPerson.Tables(0).Columns("DedecPer1").Visible = True
            gexPerson.Tables(0).Columns("DedecPer1").Caption = "ยอดเงินเบี้ยเลี้ยง"
            gexPerson.Tables(0).Columns("DedecPer2").Visible = True
            gexPerson.Tables(0).Columns("DedecPer2").Caption = "ยอดเงินหัก"
            Label8.Visible = False
            CalendarCombo2.Top = CalendarCombo1.Top
            CalendarCombo2.Left = CalendarCombo1.Left + CalendarCombo1.Width + 2
        End If
        ' Mode 168 gives the Late, Beforce and DayABS columns new captions and a width of 100. It
        ' also makes DedecPer2 display the Money_Service field with the "n" number format, while
        ' the Money_Service column itself is hidden.
        If LoginTime.TypeProcess = 168 Then
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            Label6.Visible = False
            TextBox3.Visible = False
            Label12.Visible = False
            Label13.Visible = False
            TextBox5.Visible = False
            LowBath.Visible = False

            gexPerson.Tables(0).Columns("DedecPerCen").Visible = True
            gexPerson.Tables(0).Columns("DedecPer1").Visible = True
            gexPerson.Tables(0).Columns("DedecPer2").Visible = True
            gexPerson.Tables(0).Columns("ckpaymoneyFull").Visible = False

            With gexPerson.Tables(0).Columns("Money_Service")
                .Visible = False
            End With
            With gexPerson.Tables(0).Columns("Late")
                .Caption = "จำนวนวันทำงาน"
                .Width = 100
                .HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                .TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            End With
            With gexPerson.Tables(0).Columns("Beforce")
                .Caption = "จำนวนวันหัก"
                .Width = 100
                .HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                .TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            End With
            With gexPerson.Tables(0).Columns("DayABS")
                .Caption = "จำนวนวันที่ได้รับเงิน"
                .Width = 100
                .HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                .TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            End With
            With gexPerson.Tables(0).Columns("Column1")
                .Caption = "%Service"
                .Width = 100
                .HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                .TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            End With
            With gexPerson.Tables(0).Columns("DedecPerCen")
                .Caption = "รวมจำนวน ชม. Service"
                .Width = 100
                .HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                .TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            End With
            With gexPerson.Tables(0).Columns("DedecPer1")
                .Caption = "จำนวนเงินต่อ ชม"
                .Width = 100
                .HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                .TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            End With

            With gexPerson.Tables(0).Columns("DedecPer2")
                .Caption = "ค่า Service ที่ได้รับ"
                .DataMember = "Money_Service"
                .FormatString = "n"
                .Width = 100
                .CellStyle.BackColor = Color.PowderBlue
                .HeaderAlignment = Janus.Windows.GridEX.TextAlignment.Center
                .TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
            End With
        End If
        ' TextBox3 is only hidden here; Save_M still reads its text for Day_base.
        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 1 Then
            Label6.Visible = False
            TextBox3.Visible = False
        End If
        ' Removing index 3 twelve times drops the layout columns at positions 3 through 14, so the
        ' layout must hold at least 15 columns. Ten columns are then appended in a fixed order,
        ' each bound to the field of the same name, and a total row sums Money_Service.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = EnumTigerCase.SV_sGalvoLix Then

            ' These two are made visible before the removals that follow, and each is added again
            ' afterwards.
            gexPerson.Tables(0).Columns("DedecPer3").Visible = True
            gexPerson.Tables(0).Columns("Agework").Visible = True
            For i = 1 To 12
                gexPerson.Tables(0).Columns.RemoveAt(3)
            Next
            gexPerson.Tables(0).Columns.Add("Late")
            gexPerson.Tables(0).Columns("Late").Caption = "วันทำงาน"
            gexPerson.Tables(0).Columns("Late").DataMember = "Late"
            gexPerson.Tables(0).Columns("Late").Width = 50

            gexPerson.Tables(0).Columns.Add("DayABS")
            gexPerson.Tables(0).Columns("DayABS").Caption = "ขาดงาน"
            gexPerson.Tables(0).Columns("DayABS").DataMember = "DayABS"
            gexPerson.Tables(0).Columns("DayABS").Width = 50

            gexPerson.Tables(0).Columns.Add("LeaveD")
            gexPerson.Tables(0).Columns("LeaveD").Caption = "ลา"
            gexPerson.Tables(0).Columns("LeaveD").DataMember = "LeaveD"
            gexPerson.Tables(0).Columns("LeaveD").Width = 50

            gexPerson.Tables(0).Columns.Add("DedecPer2")
            gexPerson.Tables(0).Columns("DedecPer2").Caption = "เงินตามวันทำงาน"
            gexPerson.Tables(0).Columns("DedecPer2").DataMember = "DedecPer2"
            gexPerson.Tables(0).Columns("DedecPer2").Width = 80

            gexPerson.Tables(0).Columns.Add("DedecPerCen")
            gexPerson.Tables(0).Columns("DedecPerCen").Caption = "ใบเตือนย้อนหลัง 6 เดือน"
            gexPerson.Tables(0).Columns("DedecPerCen").DataMember = "DedecPerCen"
            gexPerson.Tables(0).Columns("DedecPerCen").Width = 120

            gexPerson.Tables(0).Columns.Add("Beforce")
            gexPerson.Tables(0).Columns("Beforce").Caption = "% หัก"
            gexPerson.Tables(0).Columns("Beforce").DataMember = "Beforce"
            gexPerson.Tables(0).Columns("Beforce").Width = 50

            gexPerson.Tables(0).Columns.Add("DedecPer1")
            gexPerson.Tables(0).Columns("DedecPer1").Caption = "เงินหัก"
            gexPerson.Tables(0).Columns("DedecPer1").DataMember = "DedecPer1"
            gexPerson.Tables(0).Columns("DedecPer1").Width = 80

            gexPerson.Tables(0).Columns.Add("DedecPer3")
            gexPerson.Tables(0).Columns("DedecPer3").Caption = "คงเหลือ"
            gexPerson.Tables(0).Columns("DedecPer3").DataMember = "DedecPer3"
            gexPerson.Tables(0).Columns("DedecPer3").Width = 80

            gexPerson.Tables(0).Columns.Add("Agework")
            gexPerson.Tables(0).Columns("Agework").Caption = "คืนกลับ/คน"
            gexPerson.Tables(0).Columns("Agework").DataMember = "Agework"
            gexPerson.Tables(0).Columns("Agework").Width = 80

            gexPerson.Tables(0).Columns.Add("Money_Service")
            gexPerson.Tables(0).Columns("Money_Service").Caption = "พนักงานได้รับ"
            gexPerson.Tables(0).Columns("Money_Service").DataMember = "Money_Service"
            gexPerson.Tables(0).Columns("Money_Service").Width = 80
            gexPerson.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
            gexPerson.Tables(0).Columns("Money_Service").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum

            RadioButton1.Visible = False
            RadioButton2.Visible = False
            Label12.Visible = False
            Label13.Visible = False
            LowBath.Visible = False
            TextBox5.Visible = False
        End If
        ' This database case shows MoneySos and Note_ and adds a total row that sums both
        ' Money_Service and MoneySos.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = EnumTigerCase.SV_sValnolia Then
            gexPerson.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
            gexPerson.Tables(0).Columns("MoneySos").Visible = True
            gexPerson.Tables(0).Columns("Money_Service").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
            gexPerson.Tables(0).Columns("MoneySos").AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
            gexPerson.Tables(0).Columns("Note_").Visible = True

        Else
            ' Button7 stays visible only for the SV_sValnolia database case.
            Button7.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' FrmSetServeice opens as a modal dialog and is disposed when it closes; nothing on this form
    ''' is reloaded afterwards.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Using frm As New FrmSetServeice

            frm.ShowDialog()
        End Using

    End Sub


End Class
