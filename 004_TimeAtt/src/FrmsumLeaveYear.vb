''' <summary>
''' Copies each person's attendance totals for a chosen date range into that person's yearly
''' leave-history row. The copy runs only after the user confirms. UpdateLeave loads the person list
''' from the shared LoginTime query parts. For each person it sums twenty leave counts, twenty leave
''' durations and the late, early-leave and absence figures from TAM_TimeDay, then looks for a
''' TAP_LeaveHistory row for the selected year. If no row exists it inserts one; if one exists,
''' ckTypeAdd decides whether the new sums are added to the stored values or replace them. The
''' shared ds_Table holds the Person, ckLeave and TAP_LeaveHistory tables, which are refilled for
''' each person.
''' </summary>
Public Class FrmsumLeaveYear
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds named tables that stay between runs, so each one is cleared before it is filled again.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Captions change only when Lang is "E". LoadLabel runs first, and then labels 1 to 9 are
    ''' looked up under this form's name.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 2)
            ckTypeAdd.Text = LoginTime.Ck_Label(Me.Name, 3)
            ckTypeClr.Text = LoginTime.Ck_Label(Me.Name, 4)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 8)
            GroupBox6.Text = LoginTime.Ck_Label(Me.Name, 5)
            TextBox1.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label9.Text = LoginTime.Ck_Label(Me.Name, 9)
        End If
    End Sub

    Private Sub FrmsumLeaveYear_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()

        ' Both ends of the range start at today's date, and so does the target year.
        ccb1.Value = Now
        ccb2.Value = Now
        ccbYear.Value = Now

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Answering No leaves the data untouched.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอน, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub
        Me.UpdateLeave()
    End Sub
    Public Sub UpdateLeave()
        Dim i As Integer
        Dim sng(2) As Long
        Dim sql As String
        ' Refresh repaints the form before the long loop runs on the UI thread.
        GroupBox3.Visible = True : GroupBox4.Visible = True : XtraProgressBar1.Visible = True
        Me.Refresh()
        ' On the first run the Person table does not exist yet, so Clear throws; the empty Catch
        ' lets the run go on.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        XtraProgressBar1.BarValue = 0
        ' Builds the aliases I1..I20 and D1..D20. For example, i=2 appends ",SUM(LeaveI2) AS
        ' I2,SUM(LeaveD2) AS D2". The parameter lines below read these aliases by name.
        sql = "SUM(LeaveI1) AS I1,SUM(LeaveD1) AS D1"
        For i = 2 To 20
            sql = sql & ",SUM(LeaveI" & i & ") AS I" & i & ",SUM(LeaveD" & i & ") AS D" & i
        Next
        ' Adds the aliases Late1, C1, Beforce1, E1 and Abs, which later feed C_Late, LATE_TimeIN,
        ' Beforce_TimeOUT, C_Beforce and C_DayABS_D.
        sql = sql & ",sum(Late_TimeIn) as Late1 ,sum(C_Late) as C1, sum(Beforce_TimeOut) as Beforce1 ,sum(C_Beforce) as E1 , " & _
                      " sum(C_DayAbs_D) as Abs   "
        ' The date filter is added to every per-person sum query. BETWEEN includes both end dates.
        Dim L_Date As String = " and (TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "') "
        sqlStr = LoginTime.sqlPerson & " " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(Me.ds_Table, sqlStr, "Person", False)
        ' sng(0) is the number of persons and sng(1) counts the persons done, for the progress
        ' bar.
        sng(0) = 0 : sng(1) = 0 : sng(2) = 0
        sng(0) = ds_Table.Tables("Person").Rows.Count

        Dim dr_Table As DataRow
        Dim drCK As DataRow
        For Each dr_Table In ds_Table.Tables("Person").Rows
            Try
                ' ckLeave is cleared so that Rows(0) holds only this person's sums.
                ds_Table.Tables("ckLeave").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ' An aggregate query without GROUP BY returns one row even when no days match, with
            ' NULL sums in that case.
            sqlStr = "SELECT " & sql & " From TAM_TimeDay Where Personid=" & dr_Table("PersonID") & L_Date
            da_Table.GetDataset(Me.ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then drCK = ds_Table.Tables("ckLeave").Rows(0)
            Try
                ' Looks up the history row for this person and the selected year.
                ds_Table.Tables("TAP_LeaveHistory").Clear()
                Reset()
            Catch ex As Exception
            End Try
            sqlStr = "" & _
 "SELECT  TAP_LeaveHistory.ID_LeaveHistory " & _
 "FROM   TAP_LeaveHistory  " & _
 "Where TAP_LeaveHistory.PersonID = " & dr_Table("PersonID") & " and TAP_LeaveHistory.Year_='" & ccbYear.Value.Year & "'"
            da_Table.GetDataset(Me.ds_Table, sqlStr, "TAP_LeaveHistory", False)

            ' Each person gets a new connExecute with its own BeginTransaction and Commit.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' If a history row exists, only the first match, Rows(0), is updated.
            If ds_Table.Tables("TAP_LeaveHistory").Rows.Count > 0 Then
                ' Add mode increments the stored totals. For example, a stored LeaveI1 of 3 plus a
                ' range sum of 2 gives 5, so running the same range twice counts it twice.
                If ckTypeAdd.Checked = True Then
                    cmdsqlStr = " Update TAP_LeaveHistory set " & _
                    "PersonID=?,Year_=?,C_Late=C_Late+?, LATE_TimeIN=LATE_TimeIN+?, LeaveI1=LeaveI1+?, " & _
                    "LeaveI2= LeaveI2+?, LeaveI3=LeaveI3+?, LeaveI4= LeaveI4+?, LeaveI5=LeaveI5+?, " & _
                    "LeaveI6=LeaveI6+?, LeaveI7=LeaveI7+?, LeaveI8= LeaveI8+?, LeaveI9=LeaveI9+?, " & _
                    "LeaveI10=LeaveI10+?, LeaveI11=LeaveI11+?, LeaveI12= LeaveI12+?, LeaveI13=LeaveI13+?, " & _
                    "LeaveI14=LeaveI14+?, LeaveI15=LeaveI15+?, LeaveI16= LeaveI16+?, LeaveI17= LeaveI17+?, " & _
                    "LeaveI18=LeaveI18+?, LeaveI19= LeaveI19+?, LeaveI20=LeaveI20+?, LeaveD1=LeaveD1+?, LeaveD2=LeaveD2+?, " & _
                    "LeaveD3=LeaveD3+?, LeaveD4=LeaveD4+?, LeaveD5=LeaveD5+?, LeaveD6= LeaveD6+?, LeaveD7=LeaveD7+?, " & _
                    "LeaveD8=LeaveD8+?, LeaveD9= LeaveD9+?, LeaveD10=LeaveD10+?, LeaveD11=LeaveD11+?, " & _
                    "LeaveD12= LeaveD12+?, LeaveD13= LeaveD13+?, LeaveD14= LeaveD14+?, LeaveD15= LeaveD15+?," & _
                    "LeaveD16=LeaveD16+?,LeaveD17=LeaveD17+?, LeaveD18=LeaveD18+?, LeaveD19= LeaveD19+?, LeaveD20= LeaveD20+?," & _
                    "Beforce_TimeOUT=Beforce_TimeOUT+?,C_Beforce=C_Beforce+?,C_DayABS_D=C_DayABS_D+?  Where TAP_LeaveHistory.ID_LeaveHistory=" & ds_Table.Tables("TAP_LeaveHistory").Rows(0).Item("ID_LeaveHistory")
                Else
                    ' Replace mode overwrites every total with the sums for this range. PersonID
                    ' and Year_ are written again with the same values.
                    cmdsqlStr = " Update TAP_LeaveHistory set " & _
                     "PersonID=?,Year_=?,C_Late=?, LATE_TimeIN=?, LeaveI1=?, " & _
                     "LeaveI2=?, LeaveI3=?, LeaveI4=?, LeaveI5=?, " & _
                     "LeaveI6=?, LeaveI7=?, LeaveI8=?, LeaveI9=?, " & _
                     "LeaveI10=?, LeaveI11=?, LeaveI12=?, LeaveI13=?, " & _
                     "LeaveI14=?, LeaveI15=?, LeaveI16=?, LeaveI17=?, " & _
                     "LeaveI18=?, LeaveI19=?, LeaveI20=?, LeaveD1=?, LeaveD2=?, " & _
                     "LeaveD3=?, LeaveD4=?, LeaveD5=?, LeaveD6=?, LeaveD7=?, " & _
                     "LeaveD8=?, LeaveD9=?, LeaveD10=?, LeaveD11=?, " & _
                     "LeaveD12=?, LeaveD13=?, LeaveD14=?, LeaveD15=?," & _
                     "LeaveD16=?,LeaveD17=?, LeaveD18=?, LeaveD19=?, LeaveD20=?," & _
                     "Beforce_TimeOUT=?,C_Beforce=?,C_DayABS_D=? Where TAP_LeaveHistory.ID_LeaveHistory=" & ds_Table.Tables("TAP_LeaveHistory").Rows(0).Item("ID_LeaveHistory")
                End If
            Else
                ' The 47 ? markers follow the column order below, which matches the SET order of
                ' both updates.
                cmdsqlStr = " INSERT INTO TAP_LeaveHistory(" & _
                             "PersonID,Year_,C_Late, LATE_TimeIN, " & _
                             " LeaveI1, LeaveI2, LeaveI3, LeaveI4, LeaveI5, LeaveI6, LeaveI7," & _
                             " LeaveI8, LeaveI9, LeaveI10, LeaveI11, LeaveI12, LeaveI13, LeaveI14," & _
                             " LeaveI15, LeaveI16, LeaveI17, LeaveI18, LeaveI19, LeaveI20, LeaveD1," & _
                             " LeaveD2, LeaveD3, LeaveD4, LeaveD5, LeaveD6, LeaveD7, LeaveD8," & _
                             " LeaveD9, LeaveD10, LeaveD11, LeaveD12, LeaveD13, LeaveD14, LeaveD15," & _
                             "LeaveD16,LeaveD17, LeaveD18, LeaveD19, LeaveD20," & _
                             "Beforce_TimeOUT,C_Beforce,C_DayABS_D" & _
                             ") VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            ' Parameters are added in the order of the ? markers: PersonID, then year, C1, Late1,
            ' I1..I20, D1..D20, Beforce1, E1 and Abs. Changing one statement's column order
            ' without the others would put values in the wrong columns.
            cExecute.sqlParameter_Value("@p1", "NM", dr_Table("PersonID"))
            cExecute.sqlParameter_Value("@p2", "NV", ccbYear.Value.Year)
            ' Appending "" turns a NULL sum into an empty string, so Val gives 0 for persons with
            ' no matching days.
            cExecute.sqlParameter_Value("@p3", "I", Val(drCK("C1") & ""))
            cExecute.sqlParameter_Value("@p4", "I", Val(drCK("Late1") & ""))
            cExecute.sqlParameter_Value("@p5", "I", Val(drCK("I1") & ""))
            cExecute.sqlParameter_Value("@p6", "I", Val(drCK("I2") & ""))
            cExecute.sqlParameter_Value("@p7", "I", Val(drCK("I3") & ""))
            cExecute.sqlParameter_Value("@p8", "I", Val(drCK("I4") & ""))
            cExecute.sqlParameter_Value("@p9", "I", Val(drCK("I5") & ""))
            cExecute.sqlParameter_Value("@p10", "I", Val(drCK("I6") & ""))
            cExecute.sqlParameter_Value("@p11", "I", Val(drCK("I7") & ""))
            cExecute.sqlParameter_Value("@p12", "I", Val(drCK("I8") & ""))
            cExecute.sqlParameter_Value("@p13", "I", Val(drCK("I9") & ""))
            cExecute.sqlParameter_Value("@p14", "I", Val(drCK("I10") & ""))
            cExecute.sqlParameter_Value("@p15", "I", Val(drCK("I11") & ""))
            cExecute.sqlParameter_Value("@p16", "I", Val(drCK("I12") & ""))
            cExecute.sqlParameter_Value("@p17", "I", Val(drCK("I13") & ""))
            cExecute.sqlParameter_Value("@p18", "I", Val(drCK("I14") & ""))
            cExecute.sqlParameter_Value("@p19", "I", Val(drCK("I15") & ""))
            cExecute.sqlParameter_Value("@p20", "I", Val(drCK("I16") & ""))
            cExecute.sqlParameter_Value("@p21", "I", Val(drCK("I17") & ""))
            cExecute.sqlParameter_Value("@p22", "I", Val(drCK("I18") & ""))
            cExecute.sqlParameter_Value("@p23", "I", Val(drCK("I19") & ""))
            cExecute.sqlParameter_Value("@p24", "I", Val(drCK("I20") & ""))
            cExecute.sqlParameter_Value("@p25", "I", Val(drCK("D1") & ""))
            cExecute.sqlParameter_Value("@p26", "I", Val(drCK("D2") & ""))
            cExecute.sqlParameter_Value("@p27", "I", Val(drCK("D3") & ""))
            cExecute.sqlParameter_Value("@p28", "I", Val(drCK("D4") & ""))
            cExecute.sqlParameter_Value("@p29", "I", Val(drCK("D5") & ""))
            cExecute.sqlParameter_Value("@p30", "I", Val(drCK("D6") & ""))
            cExecute.sqlParameter_Value("@p31", "I", Val(drCK("D7") & ""))
            cExecute.sqlParameter_Value("@p32", "I", Val(drCK("D8") & ""))
            cExecute.sqlParameter_Value("@p33", "I", Val(drCK("D9") & ""))
            cExecute.sqlParameter_Value("@p34", "I", Val(drCK("D10") & ""))
            cExecute.sqlParameter_Value("@p35", "I", Val(drCK("D11") & ""))
            cExecute.sqlParameter_Value("@p36", "I", Val(drCK("D12") & ""))
            cExecute.sqlParameter_Value("@p37", "I", Val(drCK("D13") & ""))
            cExecute.sqlParameter_Value("@p38", "I", Val(drCK("D14") & ""))
            cExecute.sqlParameter_Value("@p39", "I", Val(drCK("D15") & ""))
            cExecute.sqlParameter_Value("@p40", "I", Val(drCK("D16") & ""))
            cExecute.sqlParameter_Value("@p41", "I", Val(drCK("D17") & ""))
            cExecute.sqlParameter_Value("@p42", "I", Val(drCK("D18") & ""))
            cExecute.sqlParameter_Value("@p43", "I", Val(drCK("D19") & ""))
            cExecute.sqlParameter_Value("@p44", "I", Val(drCK("D20") & ""))
            cExecute.sqlParameter_Value("@p45", "I", Val(drCK("Beforce1") & ""))
            cExecute.sqlParameter_Value("@p46", "I", Val(drCK("E1") & ""))
            cExecute.sqlParameter_Value("@p47", "I", Val(drCK("Abs") & ""))

            ' The sequence is prepare, execute, then commit for this person's single statement.
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

            ' For example, 3 of 8 persons done gives Int(37.5) = 37. Updates stop once the bar
            ' reaches BarMax.
            sng(1) = sng(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((sng(1) / sng(0)) * 100)
                XtraProgressBar1.TextBegin = TMsg.กำลังเตรียมข้อมูล
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        ' Hides the progress controls again before the completion message.
        GroupBox3.Visible = False : GroupBox4.Visible = False : XtraProgressBar1.Visible = False
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
