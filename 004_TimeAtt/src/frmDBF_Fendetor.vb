' Exports per-employee attendance totals to a CSV file and keeps a small set of .doc templates
' stored as binary data in a database table. On load the form tries to create the template table,
' creates the export folder, rewrites the CSV with a header line, fills the employee list
' (Navigation) through the filter in Load_DataOption, and loads the lookup lists behind the range
' combos. The export buttons append one line per chosen employee, and each line ends with the
' totals ck_Late builds from TAM_TimeDay and PNT_Behave over the chosen date range. The template
' buttons move .doc files between the application folder, one temp file and ADM_WordReportObnedor.
' Closing the form deletes both the temp file and the CSV.
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Object
Imports System.Math
Imports System.Array
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Public Class frmDBF_Fendetor
    ''' <summary>
    ''' ds_Navigation holds two tables. "Navigation" has the filtered employee rows that grd_Detail
    ''' shows and both export buttons read. "ADM_WordReportObnedor" has the stored templates bound
    ''' to mcc_GroupReport and GridEX1.
    ''' </summary>
    Private ds_Navigation As New DataSet
    Private da_Navigation As New Mydata(adoConn)
    Private sql_ As String
    Private dr As DataRow

    ''' <summary>
    ''' ds_Table is scratch storage for ck_Late's per-person queries (ckLeave, Behave, TotalN) and
    ''' for the lookup lists behind the range combos (Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup). Each
    ''' table is cleared before it is refilled.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn)
    Dim CkAED As String
    Dim c_money As New CMoney
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set by CkEditMoney from LoginTime.S_ckMoney during Load.
    ''' </summary>
    Dim S_ckMoney As Boolean
    ''' <summary>
    ''' Builds the CSV header in Load. ck_Late and Load_DataOption declare their own local St, which
    ''' hides this field.
    ''' </summary>
    Dim St As String
    ''' <summary>
    ''' file1 and W1 are reopened by Load, Button1 and Button6, and each handler closes them before
    ''' it returns, so no stream stays open between clicks.
    ''' </summary>
    Dim file1 As FileStream
    Dim W1 As StreamWriter

    ''' <summary>
    ''' Relabels controls only when Lang is "E"; for any other value the designer text stays.
    ''' Ck_Label reads from whichever label set LoadLabel loaded last. The calls before the second
    ''' LoadLabel read the shared "G" set and the calls after it read this form's own set, so the
    ''' same index means different text in each half, and moving a line across that call changes its
    ''' caption.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 7)
            LoginTime.LoadLabel(Me.Name)
            grd_Detail.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 1)
            grd_Detail.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 2)
            grd_Detail.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)

            ' Grid columns 2 and 3 are rebound to the English name fields, which the Navigation
            ' query selects alongside the Thai ones.
            grd_Detail.Tables(0).Columns(2).DataMember = "FnameE"
            grd_Detail.Tables(0).Columns(3).DataMember = "LnameE"

            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            mcc_GroupReport.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 4)
            Button7.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button8.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button4.Text = LoginTime.Ck_Label(Me.Name, 7)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 8)
            Button5.Text = LoginTime.Ck_Label(Me.Name, 9)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 10)
            Me.Text = LoginTime.Ck_Label(Me.Name, 11)
        End If
    End Sub

    ''' <summary>
    ''' Copies LoginTime.S_ckMoney into the S_ckMoney field. Load calls it for that effect and does
    ''' not use the Boolean result.
    ''' </summary>
    Public Function CkEditMoney() As Boolean
        S_ckMoney = False
        S_ckMoney = LoginTime.S_ckMoney
    End Function

    ''' <summary>
    ''' Exports only the employee at the grid's current binding position. A negative position means
    ''' Navigation has no current row, so nothing is written.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim ds_NavigationPosition As Integer = Me.BindingContext.Item(ds_Navigation, "Navigation").Position
        If ds_NavigationPosition < 0 Then Exit Sub
        ' Load sets both calendars to Now, so the user must move at least one of them before any
        ' export runs.
        If CalendarCombo1.Value = CalendarCombo2.Value Then
            MessageBox.Show("เลือกช่วงวันที่ข้อมูลก่อน")
            Exit Sub
        End If

        ' Appends to the file that Load created with its header, so Load must have run first, and
        ' each click adds one line after the earlier ones.
        file1 = New FileStream("c:\Lanvavia\EmpDi.CSV", FileMode.Append, FileAccess.Write, FileShare.Write)
        W1 = New StreamWriter(file1)
        Try
            ' The list always shows the Thai names here whatever Lang is; Button6 picks Thai or
            ' English by Lang.
            ListBox1.Items.Add(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("FnameT") & "   " & ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("LnameT"))

            ' Values are not quoted, so commas inside each text field are replaced by spaces,
            ' keeping every row at the header's column count. The personCode value lands under the
            ' ID_Emp header. ck_Late's result begins with its own comma, so it is joined straight
            ' after the DateE value and fills the columns from LateC onward.
            W1.WriteLine(Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("InitialE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("PositionNameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb1NameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb2NameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb3NameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb4NameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb5NameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb6NameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("PersonCardID") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("FnameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("LnameT") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("personCode") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("FnameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("LnameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("PositionNameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb1NameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb2NameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb3NameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb4NameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb5NameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("Cmb6NameE") & "", ",", " ") & "," & Format(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("StartDate"), "dd-MMM-yyyy") & "," & Format(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("PassDate"), "dd-MMM-yyyy") & "," & Format(Now, "dd-MMM-yyyy") & "," & Format(CalendarCombo1.Value, "dd-MMM-yyyy") & "," & Format(CalendarCombo2.Value, "dd-MMM-yyyy") & "," & ck_Late(ds_Navigation.Tables("Navigation").Rows(ds_NavigationPosition).Item("PersonID"), LoginTime.HP_D, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date))
        Finally
            ' Runs even when ck_Late or a missing column throws, so the file is released and the
            ' next export can reopen it.
            W1.Close()
            file1.Close()
        End Try



    End Sub

    ''' <summary>
    ''' The order of steps matters. Create runs before LoadR queries the template table, and the CSV
    ''' header is written before any export button can append. setOptinClick runs last, so the radio
    ''' and combo handlers do not fire while the first data is loaded.
    ''' </summary>
    Private Sub frmDBF_LUW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Create()
        CkEditMoney()
        CalendarCombo1.Value = Now
        CalendarCombo2.Value = Now


        Try
            ' MkDir throws when the folder already exists; the empty Catch lets Load continue in
            ' that case.
            MkDir("c:\Lanvavia")
        Catch ex As Exception

        End Try


        Try
            ' Removes any CSV left from an earlier session so the header written next is the first
            ' line. A failure here is ignored, and FileMode.Create below truncates the file
            ' anyway.
            System.IO.File.Delete("c:\Lanvavia\EmpDi.CSV")
        Catch ex As Exception

        End Try


        ' Header names must stay in the order the fields are written: 26 columns up to DateE come
        ' from the export buttons, then 16 from LateC to LeaveOther come from ck_Late.
        file1 = New FileStream("c:\Lanvavia\EmpDi.CSV", FileMode.Create, FileAccess.Write, FileShare.Read)
        W1 = New StreamWriter(file1)
        St = ""
        St = St & "InitialT,"
        St = St & "PositionNameT,"
        St = St & "Cmb1NameT,"
        St = St & "Cmb2NameT,"
        St = St & "Cmb3NameT,"
        St = St & "Cmb4NameT,"
        St = St & "Cmb5NameT,"
        St = St & "Cmb6NameT,"
        St = St & "PersonCardID,"
        St = St & "FnameT,"
        St = St & "LnameT,"
        St = St & "ID_Emp,"
        St = St & "FnameE,"
        St = St & "LnameE,"
        St = St & "PositionNameE,"
        St = St & "Cmb1NameE,"
        St = St & "Cmb2NameE,"
        St = St & "Cmb3NameE,"
        St = St & "Cmb4NameE,"
        St = St & "Cmb5NameE,"
        St = St & "Cmb6NameE,"
        St = St & "StartDate,"
        St = St & "PassDate,"
        St = St & "DateNow,"
        St = St & "DateS,"
        St = St & "DateE,"
        St = St & "LateC,"
        St = St & "Late,"
        St = St & "Absent,"
        St = St & "SL,"
        St = St & "BL,"
        St = St & "Other,"
        St = St & "D1,"
        St = St & "D2,"
        St = St & "D3,"
        St = St & "R1,"
        St = St & "R2,"
        St = St & "R3,"
        St = St & "NTotal,"
        St = St & "SL6,"
        St = St & "Percen,"
        ' The last header name has no trailing comma, just as ck_Late ends with St and no
        ' separator.
        St = St & "LeaveOther"

        W1.WriteLine(St)
        W1.Close()
        file1.Close()


        ' Fills Navigation before SetDataBinding so the grid binds to a table that already exists.
        Load_DataOption()
        grd_Detail.SetDataBinding(ds_Navigation, "Navigation")
        LoadR()
        ' mcc_GroupReport and GridEX1 share the ADM_WordReportObnedor table, so every LoadR
        ' refresh updates both.
        mcc_GroupReport.SetDataBinding(ds_Navigation, "ADM_WordReportObnedor")

        GridEX1.SetDataBinding(ds_Navigation, "ADM_WordReportObnedor")
        Load_DataSelect()
        setOptinClick()
    End Sub

    ''' <summary>
    ''' Builds the trailing CSV fields for one person as a string that starts with a comma. Every
    ''' query here takes its date range from CalendarCombo1 and CalendarCombo2. HD splits each
    ''' positive total into a whole-HD count and a remainder, so HD must not be zero or the \
    ''' divisions throw. If the ckLeave query yields no row, CkLate stays Nothing and the caller's
    ''' line ends after DateE.
    ''' </summary>
    Public Function ck_Late(ByVal TmpPersonID As String, ByVal HD As Integer, ByVal DST As Date, ByVal DPT As Date) As String
        ' Six slots, 0 to 5. Slots 1 to 4 are reused by every block, so each block overwrites the
        ' values of the one before.
        Dim ck_Time(5) As Integer
        Dim St, CkLate As String
        Dim dr As DataRow
        Dim i As Integer
        Dim St1, DateEx As String
        ' SumLeave collects the weighted total written to the SL6 column and used for Percen.
        Dim SumLeave As Double = 0

        St = ""
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try

        ' One SUM per leave slot: each of I1 to I20 adds the LeaveI and LeaveD columns with the
        ' same number. The absence, late and early-out sums and their counts follow.
        St1 = "SUM(LeaveI1+LeaveD1) AS I1 "
        For i = 2 To 20
            St1 = St1 & ",SUM(LeaveI" & i & "+LeaveD" & i & " ) AS I" & i
        Next
        St1 = St1 & ",sum(C_DayAbs_D) as ABs "
        St1 = St1 & ",sum(Late_TimeIn) as Late1 "
        St1 = St1 & ",sum(C_Late) as C1"
        St1 = St1 & ", sum(Beforce_TimeOut) as Beforce1 "
        St1 = St1 & ",sum(C_Beforce) as E1 "

        ' BETWEEN includes both ends, so rows on the last selected day are counted.
        DateEx = " and (TAM_TimeDay.WorkDay between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "

        ' TmpPersonID is placed in the SQL unquoted, so it must be numeric text.
        ModulClass.sqlStr = "SELECT " & St1 & " From TAM_TimeDay Where Personid=" & TmpPersonID & DateEx
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave")
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            dr = ds_Table.Tables("ckLeave").Rows(0)
            ' The LateC field is c1 plus E1. The Late field is Late1 plus Beforce1 split by 60
            ' with integer division, so 130 gives "02:10".
            ck_Time(1) = Val(dr.Item("c1") & "") + Val(dr.Item("E1") & "")
            ck_Time(4) = Val(dr.Item("Late1") & "") + Val(dr.Item("Beforce1") & "")
            ck_Time(2) = ck_Time(4) \ 60
            ck_Time(3) = ck_Time(4) Mod 60
            CkLate = "," & Format(ck_Time(1), "00") & "," & Format(ck_Time(2), "00") & ":" & Format(ck_Time(3), "00")

            ' Absent field. ABs counts twice toward SumLeave. A positive value is split as value \
            ' HD, then the remainder \ 60 and Mod 60: with HD = 480 and a value of 1000 this gives
            ' 2, 0 and 40, written "02-00:40". Zero or less writes "00-00:00".
            ck_Time(1) = Val(dr.Item("ABs") & "")
            SumLeave = SumLeave + (ck_Time(1) * 2)
            If ck_Time(1) > 0 Then
                ck_Time(2) = ck_Time(1) \ HD
                ck_Time(1) = ck_Time(1) Mod HD
                ck_Time(3) = ck_Time(1) \ 60
                ck_Time(4) = ck_Time(1) Mod 60
                CkLate = CkLate & "," & Format(ck_Time(2), "00") & "-" & Format(ck_Time(3), "00") & ":" & Format(ck_Time(4), "00")
            Else
                CkLate = CkLate & ",00-00:00"
            End If

            ' The SL field comes from slot I2 alone.
            ck_Time(1) = Val(dr.Item("I2") & "")
            SumLeave = SumLeave + ck_Time(1)
            If ck_Time(1) > 0 Then
                ck_Time(2) = ck_Time(1) \ HD
                ck_Time(1) = ck_Time(1) Mod HD
                ck_Time(3) = ck_Time(1) \ 60
                ck_Time(4) = ck_Time(1) Mod 60
                CkLate = CkLate & "," & Format(ck_Time(2), "00") & "-" & Format(ck_Time(3), "00") & ":" & Format(ck_Time(4), "00")
            Else
                CkLate = CkLate & ",00-00:00"
            End If

            ' The BL field joins slots I3 and I16.
            ck_Time(1) = Val(dr.Item("I3") & "") + Val(dr.Item("I16") & "")
            SumLeave = SumLeave + ck_Time(1)
            If ck_Time(1) > 0 Then
                ck_Time(2) = ck_Time(1) \ HD
                ck_Time(1) = ck_Time(1) Mod HD
                ck_Time(3) = ck_Time(1) \ 60
                ck_Time(4) = ck_Time(1) Mod 60
                CkLate = CkLate & "," & Format(ck_Time(2), "00") & "-" & Format(ck_Time(3), "00") & ":" & Format(ck_Time(4), "00")
            Else
                CkLate = CkLate & ",00-00:00"
            End If

            ' SumLeave is divided by HD, then (c1 + E1) / 4 is added. Example: ABs 60, I2 120,
            ' I3+I16 0, HD 480 and c1+E1 = 2 give (120 + 120) / 480 = 0.5, plus 2 / 4 = 0.5, so
            ' SumLeave = 1. The Other total summed next does not enter SumLeave.
            SumLeave = SumLeave / HD
            SumLeave = SumLeave + ((Val(dr.Item("c1") & "") + Val(dr.Item("E1") & "")) / 4)
            ' The Other field adds slots I4 to I20 except I16, which already went into BL.
            ck_Time(1) = Val(dr.Item("I4") & "")
            ck_Time(1) += Val(dr.Item("I5") & "")
            ck_Time(1) += Val(dr.Item("I6") & "")
            ck_Time(1) += Val(dr.Item("I7") & "")
            ck_Time(1) += Val(dr.Item("I8") & "")
            ck_Time(1) += Val(dr.Item("I9") & "")
            ck_Time(1) += Val(dr.Item("I10") & "")
            ck_Time(1) += Val(dr.Item("I11") & "")
            ck_Time(1) += Val(dr.Item("I12") & "")
            ck_Time(1) += Val(dr.Item("I13") & "")
            ck_Time(1) += Val(dr.Item("I14") & "")
            ck_Time(1) += Val(dr.Item("I15") & "")
            ck_Time(1) += Val(dr.Item("I17") & "")
            ck_Time(1) += Val(dr.Item("I18") & "")
            ck_Time(1) += Val(dr.Item("I19") & "")
            ck_Time(1) += Val(dr.Item("I20") & "")

            ' St joins with "/" the LoginTime.Leave names of every slot from 4 to 20 with a
            ' positive total. The loop includes 16, so leave in slot 16 shows here as well as in
            ' BL. St becomes the LeaveOther column.
            St = ""
            For i = 4 To 20
                If Val(dr.Item("I" & i) & "") > 0 Then
                    If St = "" Then
                        St = St & LoginTime.Leave(i)
                    Else
                        St = St & "/" & LoginTime.Leave(i)
                    End If
                End If
            Next

            If ck_Time(1) > 0 Then
                ck_Time(2) = ck_Time(1) \ HD
                ck_Time(1) = ck_Time(1) Mod HD
                ck_Time(3) = ck_Time(1) \ 60
                ck_Time(4) = ck_Time(1) Mod 60
                CkLate = CkLate & "," & Format(ck_Time(2), "00") & "-" & Format(ck_Time(3), "00") & ":" & Format(ck_Time(4), "00")
            Else
                CkLate = CkLate & ",00-00:00"
            End If
            ' Each of the next five queries refills Behave and appends its row count as one
            ' column. They cover detail 5, then 9, then 10, then 11 or 12, then 13 or 14, which
            ' fill D1 to R2 in the header. The Clear sits in Try because Behave does not exist on
            ' the first call.
            Try
                ds_Table.Tables("Behave").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID  FROM  PNT_Behave     " & _
                 "WHERE   BehaveDetailID =5   and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1.Value.Date) & _
                "' AND '" & ConvertDate(CalendarCombo2.Value.Date) & "'  AND  PersonID = " & TmpPersonID
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Behave")
            CkLate = CkLate & "," & ds_Table.Tables("Behave").Rows.Count


            Try
                ds_Table.Tables("Behave").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID  FROM  PNT_Behave     " & _
                 "WHERE  BehaveDetailID =9   and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1.Value.Date) & _
                 "' AND '" & ConvertDate(CalendarCombo2.Value.Date) & "'  AND  PersonID = " & TmpPersonID
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Behave")
            CkLate = CkLate & "," & ds_Table.Tables("Behave").Rows.Count


            Try
                ds_Table.Tables("Behave").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID  FROM  PNT_Behave     " & _
                 "WHERE  BehaveDetailID =10   and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1.Value.Date) & _
                 "' AND '" & ConvertDate(CalendarCombo2.Value.Date) & "'  AND  PersonID = " & TmpPersonID
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Behave")
            CkLate = CkLate & "," & ds_Table.Tables("Behave").Rows.Count

            Try
                ds_Table.Tables("Behave").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID  FROM  PNT_Behave     " & _
                  "WHERE  (BehaveDetailID =11 or BehaveDetailID =12)   and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1.Value.Date) & _
                 "' AND '" & ConvertDate(CalendarCombo2.Value.Date) & "'  AND  PersonID = " & TmpPersonID
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Behave")
            CkLate = CkLate & "," & ds_Table.Tables("Behave").Rows.Count


            Try
                ds_Table.Tables("Behave").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ModulClass.sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID  FROM  PNT_Behave     " & _
                  "WHERE  (BehaveDetailID =13 or BehaveDetailID =14)   and  BehaveDate  BETWEEN  '" & ConvertDate(CalendarCombo1.Value.Date) & _
                 "' AND '" & ConvertDate(CalendarCombo2.Value.Date) & "'  AND  PersonID = " & TmpPersonID
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Behave")
            CkLate = CkLate & "," & ds_Table.Tables("Behave").Rows.Count



            ' This extra comma leaves the R3 column empty.
            CkLate = CkLate & ","

            Try
                ds_Table.Tables("TotalN").Clear()
            Catch ex As Exception
            End Try
            DateEx = " and (TAM_TimeDay.WorkDay between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "
            ' Counts rows with TypeOT 'N' in the same range. The count fills NTotal and is the
            ' divisor for Percen.
            ModulClass.sqlStr = "SELECT Count(TAM_TimeDay.WorkDay) as C From TAM_TimeDay Where   TypeOT='N' and  Personid=" & TmpPersonID & DateEx
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "TotalN")
            CkLate = CkLate & "," & Val(ds_Table.Tables("TotalN").Rows(0).Item("C") & "")
            ' Assigning the formatted string back to the Double rounds SumLeave to two decimals.
            ' The appended text uses the default number form, so 1.5 is written, not 1.50.
            SumLeave = Format(SumLeave, "#.00")
            CkLate = CkLate & "," & SumLeave

            Try
                ' A zero count is turned into an exception so Percen falls back to "0.00".
                ' Example: SumLeave 1.5 and C 20 give (1 - 0.075) * 100 = 92.50.
                If Val(ds_Table.Tables("TotalN").Rows(0).Item("C") & "") = 0 Then Throw New DivideByZeroException()
                CkLate = CkLate & "," & Format(((1 - (SumLeave / Val(ds_Table.Tables("TotalN").Rows(0).Item("C") & ""))) * 100), "#.00")
            Catch ex As Exception
                CkLate = CkLate & ",0.00"
            End Try
            ' LeaveOther comes last with no trailing comma, matching the header.
            CkLate = CkLate & "," & St
        End If
        Return CkLate
    End Function

    ''' <summary>
    ''' Reloads every stored template. The Clear sits in Try because the table does not exist before
    ''' the first load.
    ''' </summary>
    Public Sub LoadR()
        Try
            ds_Navigation.Tables("ADM_WordReportObnedor").Clear()
        Catch ex As Exception
        End Try

        ModulClass.sqlStr = " SELECT  * FROM  ADM_WordReportObnedor  "
        da_Navigation.GetDataset(ds_Navigation, ModulClass.sqlStr, "ADM_WordReportObnedor")

    End Sub

    ''' <summary>
    ''' Closing triggers frmDBF_Word_Closed, which deletes the temp .doc and the CSV.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the selected template's bytes to the fixed temp .doc path and opens that file with
    ''' the shell's program for its type. mcc_GroupReport.Value must hold a byte array; any other
    ''' value or no selection ends in the message box. FileMode.Create overwrites an earlier temp
    ''' copy.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        XpGradientPanel2.Visible = True

        Try
            Dim Data() As Byte = CType(mcc_GroupReport.Value, Byte())
            Dim Source1 As New System.IO.FileStream("C:\Lanvavia\TmpEVDi.doc", System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Source1.Write(Data, 0, Data.Length)

            Source1.Flush()
            Source1.Close()
            Reset()

            System.Diagnostics.Process.Start("C:\Lanvavia\TmpEVDi.doc")
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Tries to create the template table on every load. Once the table exists the CREATE fails and
    ''' the Catch rolls back, so only the first run creates it; other failures are also swallowed
    ''' here.
    ''' </summary>
    Sub Create()
        Try

            ModulClass.cExecute = New connExecute
            ModulClass.cExecute.BeginTransaction()
            ModulClass.cmdsqlStr = "CREATE TABLE [ADM_WordReportObnedor](" & _
                                   "[ID_Report] [numeric](18, 0) IDENTITY (1, 1) NOT NULL, " & _
                                   "[Report_FileName] [nvarchar](200) COLLATE Thai_CI_AS " & _
                                   "NULL, " & _
                                   " [Word_File] [image] NULL, " & _
                                    "CONSTRAINT [PK_ADM_WordReportObnedor] PRIMARY KEY CLUSTERED " & _
                                    "(" & _
                                    "[ID_Report]" & _
                                     ") ON [PRIMARY]" & _
                                    ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
            ModulClass.cExecute.cmdConnection()
            ModulClass.cExecute.Transaction()
            ModulClass.cExecute.ExecuteNonQuery()
            ModulClass.cExecute.Commit()
        Catch ex As Exception
            ModulClass.cExecute.Rollback()
        End Try
    End Sub


    ''' <summary>
    ''' Starts a new template from a .doc in the application folder chosen by ComboBox1's exact
    ''' text. It copies that file to the temp path and opens it, so it can be edited and then saved
    ''' with Button5.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        XpGradientPanel2.Visible = True
        Try
            ' File.Copy below does not overwrite, so the copy only works if this delete removed
            ' the earlier temp file.
            System.IO.File.Delete("c:\Lanvavia\TmpEVDi.doc")
        Catch ex As Exception
        End Try

        Dim StrD As String

        If ComboBox1.Text = "Group 1 DORVILOR" Then
            StrD = Application.StartupPath & "\TmpEVDi1DORVILOR.doc"
        End If
        If ComboBox1.Text = "Group 1 ZENBEREN" Then
            StrD = Application.StartupPath & "\TmpEVDi1ZENBEREN.doc"
        End If

        If ComboBox1.Text = "Group 2 DORVILOR" Then
            StrD = Application.StartupPath & "\TmpEVDi2DORVILOR.doc"
        End If
        If ComboBox1.Text = "Group 2 ZENBEREN" Then
            StrD = Application.StartupPath & "\TmpEVDi2ZENBEREN.doc"
        End If

        If ComboBox1.Text = "Group 3 DORVILOR" Then
            StrD = Application.StartupPath & "\TmpEVDi3DORVILOR.doc"
        End If
        If ComboBox1.Text = "Group 3 ZENBEREN" Then
            StrD = Application.StartupPath & "\TmpEVDi3ZENBEREN.doc"
        End If

        If ComboBox1.Text = "Group 4 DORVILOR" Then
            StrD = Application.StartupPath & "\TmpEVDi4DORVILOR.doc"
        End If
        If ComboBox1.Text = "Group 4 ZENBEREN" Then
            StrD = Application.StartupPath & "\TmpEVDi4ZENBEREN.doc"
        End If
        If ComboBox1.Text = "Promotion Evaluation From" Then
            StrD = Application.StartupPath & "\TmpPromotion.doc"
        End If
        ' ComboBox1.Text must exactly equal one of the listed items. Otherwise StrD stays Nothing
        ' and nothing is copied or opened.
        If StrD Is Nothing Then Exit Sub
        System.IO.File.Copy(StrD, "c:\Lanvavia\TmpEVDi.doc")
        System.Diagnostics.Process.Start("C:\Lanvavia\TmpEVDi.doc")

    End Sub

    ''' <summary>
    ''' Saves the temp .doc to the database under the name in txtFileName. A missing or unreadable
    ''' temp file ends the click silently. ReDim to Length - 1 sizes the array to the file length,
    ''' so an empty file gives an empty array.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Data() As Byte
        Try
            Dim Source1 As New System.IO.FileStream("c:\Lanvavia\TmpEVDi.doc", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ReDim Data(Source1.Length - 1)
            Source1.Read(Data, 0, Data.Length)
            Source1.Close()
            Reset()

        Catch ex As Exception
            Exit Sub
        End Try

        Try

            ModulClass.cExecute = New connExecute
            ModulClass.cExecute.BeginTransaction()
            ' The parameters are added in the same order as the two ? placeholders and the column
            ' list.
            ModulClass.cmdsqlStr = " INSERT INTO ADM_WordReportObnedor(Report_FileName,Word_File) VALUES(?,?)"
            ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
            ModulClass.cExecute.cmdConnection()
            ModulClass.cExecute.sqlParameter_Value("@p1", "NV", txtFileName.Text)
            ModulClass.cExecute.sqlParameter_Value("@p2", "IM", Data)
            ModulClass.cExecute.Transaction()
            ModulClass.cExecute.ExecuteNonQuery()
            ModulClass.cExecute.Commit()
        Catch ex As Exception
            ModulClass.cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' The panel is hidden and the temp file deleted only after a successful insert. On failure
        ' both stay, so the user can try again.
        XpGradientPanel2.Visible = False


        Try
            System.IO.File.Delete("c:\Lanvavia\TmpEVDi.doc")
        Catch ex As Exception
        End Try

        ' Reloads so the new template shows in mcc_GroupReport and GridEX1.
        LoadR()
    End Sub

    ''' <summary>
    ''' Exports every row now in Navigation, which is the current filter, one line each in
    ''' PersonCode order, with the same column layout as Button1.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If CalendarCombo1.Value = CalendarCombo2.Value Then
            MessageBox.Show("เลือกช่วงวันที่ข้อมูลก่อน")
            Exit Sub
        End If


        file1 = New FileStream("c:\Lanvavia\EmpDi.CSV", FileMode.Append, FileAccess.Write, FileShare.Write)
        W1 = New StreamWriter(file1)
        Dim dr As DataRow
        Try
            For Each dr In ds_Navigation.Tables("Navigation").Rows
                If Lang = "T" Then
                    ListBox1.Items.Add(dr.Item("FnameT") & "   " & dr.Item("LnameT"))
                Else
                    ListBox1.Items.Add(dr.Item("FnameE") & "   " & dr.Item("LnameE"))
                End If

                W1.WriteLine(Replace(dr.Item("InitialE") & "", ",", " ") & "," & Replace(dr.Item("PositionNameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb1NameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb2NameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb3NameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb4NameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb5NameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb6NameT") & "", ",", " ") & "," & Replace(dr.Item("PersonCardID") & "", ",", " ") & "," & Replace(dr.Item("FnameT") & "", ",", " ") & "," & Replace(dr.Item("LnameT") & "", ",", " ") & "," & Replace(dr.Item("PersonCode") & "", ",", " ") & "," & Replace(dr.Item("FnameE") & "", ",", " ") & "," & Replace(dr.Item("LnameE") & "", ",", " ") & "," & Replace(dr.Item("PositionNameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb1NameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb2NameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb3NameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb4NameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb5NameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb6NameE") & "", ",", " ") & "," & Format(dr.Item("StartDate"), "dd-MMM-yyyy") & "," & Format(dr.Item("PassDate"), "dd-MMM-yyyy") & "," & Format(Now, "dd-MMM-yyyy") & "," & Format(CalendarCombo1.Value, "dd-MMM-yyyy") & "," & Format(CalendarCombo2.Value, "dd-MMM-yyyy") & "," & ck_Late(dr.Item("PersonID"), LoginTime.HP_D, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date))
            Next
        Finally
            W1.Close()
            file1.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Because the CSV is deleted here, the export file is not kept after the form closes.
    ''' </summary>
    Private Sub frmDBF_Word_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Try
            System.IO.File.Delete("c:\Lanvavia\TmpEVDi.doc")
        Catch ex As Exception
        End Try

        Try
            System.IO.File.Delete("c:\Lanvavia\EmpDi.CSV")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the template at the current binding position of ADM_WordReportObnedor after the user
    ''' confirms. The default button is the second one (No), so pressing Enter cancels. An empty
    ''' table does nothing.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If ds_Navigation.Tables("ADM_WordReportObnedor").Rows.Count <= 0 Then
            Exit Sub
        Else
            If System.Windows.Forms.MessageBox.Show(ModulClass.TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, ModulClass.TMsg.คำเตือน, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                ModulClass.cExecute = New connExecute
                ModulClass.cExecute.BeginTransaction()
                ' DS_GetColum supplies the current row's ID_Report, which is joined into the SQL
                ' unquoted to match its numeric column.
                ModulClass.cmdsqlStr = " Delete   ADM_WordReportObnedor Where ADM_WordReportObnedor.ID_Report=" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Report", "ADM_WordReportObnedor")
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
                MessageBox.Show(ex.Message)
            End Try
            ' LoadR runs even after a failed delete, so the list is reread from the database
            ' either way.
            LoadR()
        End If

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Only hides the panel. The temp file stays until Button4, a successful Button5 or closing
        ' the form removes it.
        XpGradientPanel2.Visible = False
    End Sub

    '############################################ โหลดข้อมูลกลุ่มข้อมูล ############################################
    Public Sub setOptinClick()
        ' Load calls this once, at its end. Calling it again would attach each handler a second
        ' time, and every click would then reload twice.
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' Picking from a range combo checks its matching radio button so the new range applies at
    ''' once, then reloads the list.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As MultiColumnCombo
        c = CType(sender, MultiColumnCombo)
        Select Case c.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Builds an extra WHERE clause from the checked radio button and reloads Navigation. With no
    ''' radio checked, or a group value of 0 or less, St stays Nothing and joins as empty text, so
    ''' all persons of the company are listed.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim St As String
        Dim ex As Exception

        If rdb_All.Checked Then
            St = ""
        End If

        If rdb_Cm1.Checked Then
            ' With no group chosen the reload is skipped and the grid keeps its previous rows.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                ' The group value picks the Cmb column number: value 3 with range 2 to 7 gives
                ' "and (PNT_Person.Cmb3ID between 2 and 7)". Val turns an empty combo into 0.
                St = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked Then
            ' A text range on PersonCode with single quotes doubled, so a quote in the typed text
            ' stays inside the literal. The comparison is string order, so "10" sorts before "9".
            St = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Try
            ds_Navigation.Tables("Navigation").Clear()
        Catch ex
        End Try


        ' The inner joins drop any person missing a position, an initial or any of the six Cmb
        ' records. The address joins add no selected columns.
        ModulClass.sqlStr = " SELECT   PNM_Initial.InitialT,  PNM_Initial.InitialE, PNM_Position.PositionNameT, " & _
   "PNM_Position.PositionNameE, PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT,PNM_Cmb3.Cmb3NameT,  " & _
   "PNM_Cmb4.Cmb4NameT,  " & _
   "PNM_Cmb5.Cmb5NameT,  " & _
   "PNM_Cmb6.Cmb6NameT , PNM_Cmb1.Cmb1NameE, PNM_Cmb2.Cmb2NameE,PNM_Cmb3.Cmb3NameE,  " & _
   "PNM_Cmb4.Cmb4NameE,  " & _
   "PNM_Cmb5.Cmb5NameE,  " & _
   "PNM_Cmb6.Cmb6NameE, PNT_Person.PersonCode, PNT_Person.PersonCardID , PNT_Person.FnameT, " & _
   " PNT_Person.LnameT,  PNT_Person.FnameE ,  PNT_Person.LnameE     , " & _
   " PNT_Person.PassDate ,  PNT_Person.StartDate ,  PNT_Person.PersonID" & _
   " FROM  PNT_Person INNER JOIN  PNM_Position ON " & _
   "PNT_Person.PositionID =  PNM_Position.PositionID INNER JOIN " & _
   "PNM_Cmb1 ON PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN " & _
   "PNM_Cmb2 ON  PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN " & _
   "PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN  " & _
   "PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN " & _
        "PNM_Cmb5 ON  PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN " & _
   "PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID INNER JOIN " & _
        "PNM_Initial ON  PNT_Person.InitialID =  PNM_Initial.InitialID   " & _
        "LEFT OUTER JOIN PNM_Amphur PNM_Amphur_1 ON " & _
        "PNT_Person.CardAmphur = PNM_Amphur_1.AmphurID LEFT OUTER JOIN  " & _
        " PNM_Province PNM_Province_1 ON PNT_Person.CardProvince = PNM_Province_1.ProvID " & _
        " LEFT OUTER JOIN  PNM_District PNM_District_1 ON " & _
        "PNT_Person.CardDistric = PNM_District_1.DistrictID LEFT OUTER JOIN  " & _
        " PNM_Amphur PNM_Amphur_2 ON PNT_Person.CurrentAmphur = PNM_Amphur_2.AmphurID LEFT OUTER JOIN  " & _
        " PNM_District PNM_District_2 ON PNT_Person.CurrentDistric = PNM_District_2.DistrictID LEFT OUTER JOIN  " & _
        "   PNM_Province PNM_Province_2 ON PNT_Person.CurrentProvince = PNM_Province_2.ProvID " & _
         " Where PNT_Person.CompanyID=" & LoginTime.ID_Company & " " & St & " order by PNT_Person.PersonCode"
        ' Rows are ordered by PersonCode, which also sets the line order of Button6's export.
        da_Navigation.GetDataset(ds_Navigation, ModulClass.sqlStr, "Navigation")
    End Sub


    ''' <summary>
    ''' Loads the lookup lists. Persons feed the employee range combos and CM1 feeds the Cm1 range
    ''' combos. CM2 to CM6 are loaded into ds_Table, and the group choices tell Load_DataOption
    ''' which Cmb column to filter.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' The FROM and WHERE parts come from LoginTime.sqlForm and LoginTime.L_Wh.
        ModulClass.sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Rdb_IDEmp")
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM1")

        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM2")

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM3")

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM4")

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM5")

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM6")

        'DS_SELECTGroup
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        ' mcc_SelectGroup's Value is the Cmb column number that Load_DataOption filters on.
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

End Class
