' Copies shift definitions, and optionally several per-company settings tables, from one source
' company into every company ticked in a grid. LoadShift fills a shared DataSet with the source
' company's shifts and with snapshot tables whose names end in "Old", and it records the source ID
' in TmpID. The Load handler calls LoadShift for the logged-in company, and Button3 calls it for
' the company picked in mcc_Company. Button1 reads the ticked rows of both grids and then, for
' each destination, inserts missing shifts and replaces matching settings rows, writing through
' da_. Progress lines go to ListBox1, and Panel1 is made visible once the run ends.
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports System.Data
Public Class frmCopyShiftToNewCompany
    ''' <summary>
    ''' Holds every table the form uses: the company list and source shifts that the grids bind to,
    ''' the source snapshots ending in "Old", and scratch tables that are refilled for each
    ''' destination lookup before each write.
    ''' </summary>
    Dim ds_conFig As DataSet = New DataSet
    ''' <summary>
    ''' Used for the source side: the company list and everything LoadShift loads.
    ''' </summary>
    Dim da_conFig As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Handles every destination lookup and every UpdateNoTry write in Button1_Click.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' ID of the company whose data LoadShift last loaded. Button1_Click compares each destination
    ''' with it, so no settings block writes back onto the company the settings came from.
    ''' </summary>
    Dim TmpID As Integer

    ''' <summary>
    ''' Replaces captions with English text only when Lang is "E"; in any other case the designer
    ''' text stays. Grid captions are addressed by column key, so those keys must match the grid
    ''' layouts.
    ''' </summary>
    Sub torE()
        If Lang = "E" Then
            Button4.Text = "Close"
            Button2.Text = "Close"
            Button1.Text = "Setting"
            Label2.Text = "Select Company (destination)"
            Label2.AutoSize = True
            gexShift.Tables(0).Columns("Column1").Caption = "Code"
            gexShift.Tables(0).Columns("Column2").Caption = "Shift Name"
            GridEX1.Tables(0).Columns("Column1").Caption = "Code"
            GridEX1.Tables(0).Columns("Column2").Caption = "Name(Thai)"
            GridEX1.Tables(0).Columns("Column3").Caption = "Name(Eng)"
            Me.Text = TMsg.ตัวช่วยตั้งค่ากะงาน
            Label3.Text = TMsg.การตั้งค่าอื่น
            CheckBox1.Text = TMsg.ตั้งค่าบริษัท
            CheckBox3.Text = TMsg.ตั้งค่าการลา
            CheckBox2.Text = TMsg.ตั้งค่าปัดเวลา
            CheckBox4.Text = TMsg.ตั้งค่าวันหยุดประจำปี
            CheckBox5.Text = TMsg.ตั้งค่างวดการจ่ายเงิน
            Label1.Text = "Select Company (Source)"
        End If
    End Sub

    Private Sub frmCopyShiftToNewCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        torE()
        ' Both tables are created before any query, each with a Boolean CK_ column, so the tick
        ' column already exists with that type when the SELECTs that return 0 for it are loaded
        ' into the same tables. Each Try lets a table that cannot be added be passed over without
        ' stopping the load.
        Try
            Dim dt_com As New DataTable
            dt_com.TableName = "COM_Company"
            Dim ck As New DataColumn("CK_", GetType(Boolean))
            dt_com.Columns.Add(ck)
            ds_conFig.Tables.Add(dt_com)
        Catch ex As Exception
        End Try
        Try

            Dim dt_shift As New DataTable
            dt_shift.TableName = "Shift"
            Dim ck As New DataColumn("CK_", GetType(Boolean))
            dt_shift.Columns.Add(ck)
            ds_conFig.Tables.Add(dt_shift)

        Catch ex As Exception
        End Try
        Try
            ' One COM_Company table feeds both the source picker and the destination grid, so both
            ' controls show the same rows.
            sqlStr = "SELECT  0 as Ck_  , ID_Company,Company_Code, Company_NameT, Company_NameE  FROM COM_Company "
            da_conFig.GetDataset(ds_conFig, sqlStr, "COM_Company", False)

            mcc_Company.SetDataBinding(ds_conFig, "COM_Company")

            GridEX1.SetDataBinding(ds_conFig, "COM_Company")

            ' Starts with the logged-in company as the source, which also sets TmpID.
            LoadShift(LoginTime.ID_Company)

        Catch ex As Exception
            ' Any failure in this block, including a failed query, shows the connection message
            ' and opens frmConfig modally. End then stops the whole application rather than just
            ' closing this form.
            MessageBox.Show(TMsg.ตรวจสอบการติดต่อฐานข้อมูลก่อน, "Error Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim f As New frmConfig
            f.ShowDialog()
            End
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Makes company ID the source. It records ID in TmpID, then refills the Shift table and one
    ''' snapshot table per settings area, each filtered by ID_Company. Each Clear sits in a Try
    ''' because DataSet.Tables returns Nothing for a name not yet added, which is the case on the
    ''' first call. Later calls clear the rows of the previous source before refilling.
    ''' </summary>
    Sub LoadShift(ByVal ID As Integer)
        TmpID = ID
        Try
            ds_conFig.Tables("Shift").Clear()
        Catch ex As Exception
        End Try
        ' The literal 0 as CK_ starts every shift unticked. The pre-created CK_ column is the
        ' first column of this table, and Button1_Click relies on that when it drops the first
        ' value of a row.
        sqlStr = "SELECT   0 as  CK_  ,TAM_Shift.*   FROM TAM_Shift Where ID_Company=" & ID & " Order by Shift_Code"
        da_conFig.GetDataset(ds_conFig, sqlStr, "Shift", False)

        Try
            ds_conFig.Tables("TAM_SETUPCompanyOld").Clear()
        Catch ex As Exception
        End Try

        ' Later code reads this snapshot only through Rows(0), so only the first row returned here
        ' is ever copied.
        sqlStr = "SELECT TAM_SETUPCompany.*  FROM  TAM_SETUPCompany  Where ID_Company=" & ID
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_SETUPCompanyOld", False)

        Try
            ds_conFig.Tables("TAM_CutTimeOld").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT TAM_CutTime.*  FROM TAM_CutTime   Where ID_Company=" & ID
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_CutTimeOld", False)

        Try
            ds_conFig.Tables("TAM_ConfigLeaveOld").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT TAM_ConfigLeave.*  FROM TAM_ConfigLeave   Where ID_Company=" & ID
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_ConfigLeaveOld", False)

        Try
            ds_conFig.Tables("TAM_HolidayOld").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT TAM_Holiday.*  FROM  TAM_Holiday  Where ID_Company=" & ID
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_HolidayOld", False)

        Try
            ds_conFig.Tables("TAM_SETPayMentOld").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT  TAM_SETPayMent.*  FROM  TAM_SETPayMent   Where ID_Company=" & ID
        da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_SETPayMentOld", False)

        ' The two service snapshot tables are refreshed, and CheckBox6 shown, only for this one
        ' process type. For any other type the checkbox is hidden and those snapshots are left as
        ' they were.
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Try
                ds_conFig.Tables("TAM_BrilanixServiceOld").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT  TAM_BrilanixService.*  FROM  TAM_BrilanixService   Where ID_Company=" & ID
            da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_BrilanixServiceOld", False)

            Try
                ds_conFig.Tables("TAM_BrilanixServiceConfigOld").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT  TAM_BrilanixServiceConfig.*  FROM  TAM_BrilanixServiceConfig   Where ID_Company=" & ID
            da_conFig.GetDataset(ds_conFig, sqlStr, "TAM_BrilanixServiceConfigOld", False)

            CheckBox6.Visible = True
        Else
            CheckBox6.Visible = False
        End If

        ' Rebinding after the refills makes gexShift show the new source company's shifts.
        gexShift.SetDataBinding(ds_conFig, "Shift")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' An empty picker text leaves the current source and TmpID unchanged.
        If mcc_Company.Text <> "" Then
            LoadShift(mcc_Company.Value)
        End If
    End Sub

    ''' <summary>
    ''' Copies the ticked shifts and the ticked settings areas from the source loaded by LoadShift
    ''' into each ticked company, logging to ListBox1. Each destination is handled fully, shifts
    ''' first and then each settings area in checkbox order, before the next destination starts.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Commits any cell still being edited, so a tick that was just clicked is in the DataTable
        ' before the row filters read it.
        gexShift.UpdateData()
        GridEX1.UpdateData()

        Dim dv_shift As New DataView
        Dim dv_CompanyTo As New DataView
        ListBox1.Items.Clear()
        dv_shift = New DataView(ds_conFig.Tables("Shift"))
        dv_shift.RowFilter = "Ck_=1"
        dv_CompanyTo = New DataView(ds_conFig.Tables("COM_Company"))
        dv_CompanyTo.RowFilter = "Ck_=1"

        ' With no destination ticked, the copy stops here whichever button is pressed on the
        ' prompt.
        If dv_CompanyTo.Count = 0 Then
            MessageBox.Show("กรุณาเลือกบริษัท ที่ต้องการโอนการตั้งค่าไป", TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Exit Sub
        End If


        Dim i As Integer
        sqlStr = ""
        ' When no shift is ticked, no confirmation is shown and the run goes straight on to the
        ' settings areas.
        If dv_shift.Count > 0 Then

            For i = 0 To dv_shift.Count - 1
                sqlStr = sqlStr & "  " & (i + 1) & ". " & dv_shift(i).Item("Shift_Code") & "   " & dv_shift(i).Item("Shift_Name") & "   "
                ' Lists at most 32 shifts. With 40 ticked, items 1 to 32 are added; when i reaches
                ' 31 the ellipsis is appended and the loop ends. With 31 ticked, i stops at 30 and
                ' every shift is listed without an ellipsis.
                If i > 30 Then
                    sqlStr = sqlStr & " ........ "
                    Exit For
                End If
            Next

            ' Answering No cancels the whole copy, including the settings areas.
            If MessageBox.Show("มีกะงานที่เลือก ทั้หมด " & dv_shift.Count & "กะ" & vbNewLine & sqlStr, TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If


        ' Every checked company is processed. Its shift codes already exist when it is the source,
        ' so they are only logged, and each settings block below repeats the TmpID check for its
        ' own company.
        If dv_CompanyTo.Count > 0 Then
            For j As Integer = 0 To dv_CompanyTo.Count - 1
                ' A header line for each destination separates its messages in ListBox1.
                ListBox1.Items.Add("------------ โอนข้อมูล = " & dv_CompanyTo(j).Item("Company_NameT") & "-------------")
                For ii As Integer = 0 To dv_shift.Count - 1
                    Try
                        ds_conFig.Tables("CkShift").Clear()
                    Catch ex As Exception
                    End Try
                    ' Shift codes are matched within the destination company. Replace doubles any
                    ' single quote so the code stays inside the SQL string literal.
                    sqlStr = "SELECT  TAM_Shift.*   FROM TAM_Shift Where Shift_Code='" & Replace(dv_shift(ii).Item("Shift_Code") & "", "'", "''") & "' and    ID_Company=" & dv_CompanyTo(j).Item("ID_Company")
                    da_.GetDataset(ds_conFig, sqlStr, "CkShift", False)
                    If ds_conFig.Tables("CkShift").Rows.Count > 0 Then
                        ListBox1.Items.Add(dv_shift(ii).Item("Shift_Code") & "  มีอยู่แล้ว ")
                    Else


                        ' The source row carries CK_ at position 0, so the new array is one
                        ' element shorter and takes every value from position 1 onward. With 12
                        ' values in the row, 11 are copied, lining up with the TAM_Shift.* columns
                        ' that CkShift was filled from.
                        Dim srcVals As Object() = dv_shift(ii).Row.ItemArray
                        Dim shiftVals(srcVals.Length - 2) As Object
                        Array.Copy(srcVals, 1, shiftVals, 0, shiftVals.Length)
                        ' LoadDataRow with False leaves the new row pending as an addition, so the
                        ' update that follows inserts it. ID_Company is overwritten next so that
                        ' the copy belongs to the destination.
                        ds_conFig.Tables("CkShift").LoadDataRow(shiftVals, False)
                        ds_conFig.Tables("CkShift").Rows(ds_conFig.Tables("CkShift").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                        da_.UpdateNoTry(ds_conFig, "CkShift")
                    End If

                Next
                Dim rr As DataRow

                If CheckBox1.Checked Then
                    ' Runs only when the destination is not the source and the source has a setup
                    ' row.
                    If TmpID <> dv_CompanyTo(j).Item("ID_Company") And ds_conFig.Tables("TAM_SETUPCompanyOld").Rows.Count > 0 Then
                        Try
                            ds_conFig.Tables("TAM_SETUPCompany").Clear()
                        Catch ex As Exception
                        End Try

                        sqlStr = "SELECT  *  FROM TAM_SETUPCompany Where ID_Company=" & dv_CompanyTo(j).Item("ID_Company") & "  "
                        da_.GetDataset(ds_conFig, sqlStr, "TAM_SETUPCompany", False)

                        ' An existing destination row is deleted, and that deletion is written,
                        ' before the source row is loaded and written. The destination therefore
                        ' ends up holding the source values. Only the first matching row is
                        ' removed.
                        If ds_conFig.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
                            ListBox1.Items.Add("มี การตั้งค่าบริษัทไว้อยู่แล้ว ")
                            ds_conFig.Tables("TAM_SETUPCompany").Rows(0).Delete()
                            da_.UpdateNoTry(ds_conFig, "TAM_SETUPCompany")

                            ds_conFig.Tables("TAM_SETUPCompany").LoadDataRow(ds_conFig.Tables("TAM_SETUPCompanyOld").Rows(0).ItemArray, False)
                            ' The snapshot row still holds the source company's ID, so ID_Company
                            ' must be overwritten after loading.
                            ds_conFig.Tables("TAM_SETUPCompany").Rows(ds_conFig.Tables("TAM_SETUPCompany").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                            da_.UpdateNoTry(ds_conFig, "TAM_SETUPCompany")
                        Else


                            ds_conFig.Tables("TAM_SETUPCompany").LoadDataRow(ds_conFig.Tables("TAM_SETUPCompanyOld").Rows(0).ItemArray, False)
                            ds_conFig.Tables("TAM_SETUPCompany").Rows(ds_conFig.Tables("TAM_SETUPCompany").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                            da_.UpdateNoTry(ds_conFig, "TAM_SETUPCompany")

                        End If
                    End If

                End If

                If CheckBox2.Checked Then
                    ' Same replace-or-insert pattern as the company setup, applied to the first
                    ' TAM_CutTime snapshot row.
                    If TmpID <> dv_CompanyTo(j).Item("ID_Company") And ds_conFig.Tables("TAM_CutTimeOld").Rows.Count > 0 Then
                        Try
                            ds_conFig.Tables("TAM_CutTime").Clear()
                        Catch ex As Exception
                        End Try

                        sqlStr = "SELECT  *  FROM TAM_CutTime  Where ID_Company=" & dv_CompanyTo(j).Item("ID_Company") & "  "
                        da_.GetDataset(ds_conFig, sqlStr, "TAM_CutTime", False)

                        If ds_conFig.Tables("TAM_CutTime").Rows.Count > 0 Then
                            ListBox1.Items.Add("มี การตั้งค่าการปัดเวลาไว้อยู่แล้ว ")
                            ds_conFig.Tables("TAM_CutTime").Rows(0).Delete()
                            da_.UpdateNoTry(ds_conFig, "TAM_CutTime")

                            ds_conFig.Tables("TAM_CutTime").LoadDataRow(ds_conFig.Tables("TAM_CutTimeOld").Rows(0).ItemArray, False)
                            ds_conFig.Tables("TAM_CutTime").Rows(ds_conFig.Tables("TAM_CutTime").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                            da_.UpdateNoTry(ds_conFig, "TAM_CutTime")
                        Else

                            ds_conFig.Tables("TAM_CutTime").LoadDataRow(ds_conFig.Tables("TAM_CutTimeOld").Rows(0).ItemArray, False)
                            ds_conFig.Tables("TAM_CutTime").Rows(ds_conFig.Tables("TAM_CutTime").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                            da_.UpdateNoTry(ds_conFig, "TAM_CutTime")

                        End If
                    End If
                End If

                ' Here the TmpID check is in the outer condition, and an empty snapshot simply
                ' gives no iterations. Each source leave row is matched in the destination by
                ' Leave_Level and replaced or inserted on its own, so leave levels the source
                ' lacks stay untouched in the destination.
                If CheckBox3.Checked And TmpID <> dv_CompanyTo(j).Item("ID_Company") Then

                    For Each rr In ds_conFig.Tables("TAM_ConfigLeaveOld").Rows
                        Try
                            ds_conFig.Tables("TAM_ConfigLeave").Clear()
                        Catch ex As Exception
                        End Try

                        sqlStr = "SELECT  TAM_ConfigLeave.*   FROM   TAM_ConfigLeave    Where Leave_Level=" & rr("Leave_Level") & " and    ID_Company=" & dv_CompanyTo(j).Item("ID_Company")
                        da_.GetDataset(ds_conFig, sqlStr, "TAM_ConfigLeave", False)

                        If ds_conFig.Tables("TAM_ConfigLeave").Rows.Count > 0 Then
                            ds_conFig.Tables("TAM_ConfigLeave").Rows(0).Delete()
                            da_.UpdateNoTry(ds_conFig, "TAM_ConfigLeave")
                            ds_conFig.Tables("TAM_ConfigLeave").LoadDataRow(rr.ItemArray, False)
                            ds_conFig.Tables("TAM_ConfigLeave").Rows(ds_conFig.Tables("TAM_ConfigLeave").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                            da_.UpdateNoTry(ds_conFig, "TAM_ConfigLeave")
                        Else
                            ds_conFig.Tables("TAM_ConfigLeave").LoadDataRow(rr.ItemArray, False)
                            ds_conFig.Tables("TAM_ConfigLeave").Rows(ds_conFig.Tables("TAM_ConfigLeave").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                            da_.UpdateNoTry(ds_conFig, "TAM_ConfigLeave")

                        End If

                    Next
                End If

                If CheckBox4.Checked And TmpID <> dv_CompanyTo(j).Item("ID_Company") Then


                    For Each rr In ds_conFig.Tables("TAM_HolidayOld").Rows
                        ' Rows with a null or empty Holiday_Date are skipped, because
                        ' concatenating with "" turns a null into an empty string.
                        If rr("Holiday_Date") & "" <> "" Then
                            Try
                                ds_conFig.Tables("TAM_Holiday").Clear()
                            Catch ex As Exception
                            End Try

                            ' A holiday is matched on both its date, formatted by ConvertDate for
                            ' the SQL text, and its ID_PlateHoliday.
                            sqlStr = "SELECT  TAM_Holiday.*   FROM   TAM_Holiday    Where  Holiday_Date ='" &
                            ConvertDate(CDate(rr("Holiday_Date"))) & "'    and   ID_PlateHoliday=" & rr("ID_PlateHoliday") & " and    ID_Company=" & dv_CompanyTo(j).Item("ID_Company")
                            da_.GetDataset(ds_conFig, sqlStr, "TAM_Holiday", False)

                            If ds_conFig.Tables("TAM_Holiday").Rows.Count > 0 Then
                                ds_conFig.Tables("TAM_Holiday").Rows(0).Delete()
                                da_.UpdateNoTry(ds_conFig, "TAM_Holiday")
                                ds_conFig.Tables("TAM_Holiday").LoadDataRow(rr.ItemArray, False)
                                ds_conFig.Tables("TAM_Holiday").Rows(ds_conFig.Tables("TAM_Holiday").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                                da_.UpdateNoTry(ds_conFig, "TAM_Holiday")
                            Else

                                ds_conFig.Tables("TAM_Holiday").LoadDataRow(rr.ItemArray, False)
                                ds_conFig.Tables("TAM_Holiday").Rows(ds_conFig.Tables("TAM_Holiday").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                                da_.UpdateNoTry(ds_conFig, "TAM_Holiday")

                            End If
                        End If
                    Next
                End If

                If CheckBox5.Checked And TmpID <> dv_CompanyTo(j).Item("ID_Company") Then

                    For Each rr In ds_conFig.Tables("TAM_SETPayMentOld").Rows
                        ' A payment row is copied only when year, month and period are all
                        ' positive. Val of an empty string is 0, so a row with a null Pay_Period,
                        ' for example, is skipped.
                        If Val(rr("Pay_Year") & "") > 0 And Val(rr("Pay_Month") & "") > 0 And Val(rr("Pay_Period") & "") > 0 Then
                            Try
                                ds_conFig.Tables("TAM_SETPayMent").Clear()
                            Catch ex As Exception
                            End Try

                            ' The three fields together pick the destination row to replace.
                            sqlStr = "SELECT  TAM_SETPayMent.*   FROM   TAM_SETPayMent    Where  Pay_Year  =" & rr("Pay_Year") & "   and   Pay_Month =" & rr("Pay_Month") &
                            "    and   Pay_Period  =" & rr("Pay_Period") & "   and     ID_Company=" & dv_CompanyTo(j).Item("ID_Company")
                            da_.GetDataset(ds_conFig, sqlStr, "TAM_SETPayMent", False)

                            If ds_conFig.Tables("TAM_SETPayMent").Rows.Count > 0 Then
                                ds_conFig.Tables("TAM_SETPayMent").Rows(0).Delete()
                                da_.UpdateNoTry(ds_conFig, "TAM_SETPayMent")
                                ds_conFig.Tables("TAM_SETPayMent").LoadDataRow(rr.ItemArray, False)
                                ds_conFig.Tables("TAM_SETPayMent").Rows(ds_conFig.Tables("TAM_SETPayMent").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                                da_.UpdateNoTry(ds_conFig, "TAM_SETPayMent")
                            Else
                                ds_conFig.Tables("TAM_SETPayMent").LoadDataRow(rr.ItemArray, False)
                                ds_conFig.Tables("TAM_SETPayMent").Rows(ds_conFig.Tables("TAM_SETPayMent").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                                da_.UpdateNoTry(ds_conFig, "TAM_SETPayMent")
                            End If
                        End If
                    Next
                End If

                ' Service rows are copied one per Month_ value and need both the process type and
                ' CheckBox6. An empty snapshot gives no iterations.
                If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                    If CheckBox6.Checked And TmpID <> dv_CompanyTo(j).Item("ID_Company") Then

                        For Each rr In ds_conFig.Tables("TAM_BrilanixServiceOld").Rows
                            Try
                                ds_conFig.Tables("TAM_BrilanixService").Clear()
                            Catch ex As Exception
                            End Try

                            sqlStr = "SELECT  TAM_BrilanixService.*   FROM   TAM_BrilanixService    Where   Month_  =" & rr("Month_") & _
                            "  and  ID_Company=" & dv_CompanyTo(j).Item("ID_Company")
                            da_.GetDataset(ds_conFig, sqlStr, "TAM_BrilanixService", False)

                            If ds_conFig.Tables("TAM_BrilanixService").Rows.Count > 0 Then
                                ds_conFig.Tables("TAM_BrilanixService").Rows(0).Delete()
                                da_.UpdateNoTry(ds_conFig, "TAM_BrilanixService")

                                ds_conFig.Tables("TAM_BrilanixService").LoadDataRow(rr.ItemArray, False)
                                ds_conFig.Tables("TAM_BrilanixService").Rows(ds_conFig.Tables("TAM_BrilanixService").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                                da_.UpdateNoTry(ds_conFig, "TAM_BrilanixService")
                            Else

                                ds_conFig.Tables("TAM_BrilanixService").LoadDataRow(rr.ItemArray, False)
                                ds_conFig.Tables("TAM_BrilanixService").Rows(ds_conFig.Tables("TAM_BrilanixService").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                                da_.UpdateNoTry(ds_conFig, "TAM_BrilanixService")

                            End If
                        Next
                    End If
                End If
                ' The service config follows the company-setup pattern. It is skipped for the
                ' source itself or when the snapshot is empty; otherwise the first snapshot row
                ' replaces or is inserted as the destination's row.
                If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product And CheckBox6.Checked Then

                    If TmpID <> dv_CompanyTo(j).Item("ID_Company") And ds_conFig.Tables("TAM_BrilanixServiceConfigOld").Rows.Count > 0 Then
                        Try
                            ds_conFig.Tables("TAM_BrilanixServiceConfig").Clear()
                        Catch ex As Exception
                        End Try

                        sqlStr = "SELECT  *  FROM  TAM_BrilanixServiceConfig  Where ID_Company=" & dv_CompanyTo(j).Item("ID_Company") & "  "
                        da_.GetDataset(ds_conFig, sqlStr, "TAM_BrilanixServiceConfig", False)

                        If ds_conFig.Tables("TAM_BrilanixServiceConfig").Rows.Count > 0 Then
                            ListBox1.Items.Add("มี การตั้งค่าบริษัทไว้อยู่แล้ว ")
                            ds_conFig.Tables("TAM_BrilanixServiceConfig").Rows(0).Delete()
                            da_.UpdateNoTry(ds_conFig, "TAM_BrilanixServiceConfig")

                            ds_conFig.Tables("TAM_BrilanixServiceConfig").LoadDataRow(ds_conFig.Tables("TAM_BrilanixServiceConfigOld").Rows(0).ItemArray, False)
                            ds_conFig.Tables("TAM_BrilanixServiceConfig").Rows(ds_conFig.Tables("TAM_BrilanixServiceConfig").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                            da_.UpdateNoTry(ds_conFig, "TAM_BrilanixServiceConfig")
                        Else


                            ds_conFig.Tables("TAM_BrilanixServiceConfig").LoadDataRow(ds_conFig.Tables("TAM_BrilanixServiceConfigOld").Rows(0).ItemArray, False)
                            ds_conFig.Tables("TAM_BrilanixServiceConfig").Rows(ds_conFig.Tables("TAM_BrilanixServiceConfig").Rows.Count - 1)("ID_Company") = dv_CompanyTo(j).Item("ID_Company")
                            da_.UpdateNoTry(ds_conFig, "TAM_BrilanixServiceConfig")

                        End If
                    End If
                End If

            Next
        End If

        ' Panel1 is shown only after every destination has been processed.
        Panel1.Visible = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Hides Panel1 again.
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Ticks every source shift by writing 1 into CK_. The change lands in the Shift table that
    ''' gexShift is bound to, so Button1_Click's filter sees it.
    ''' </summary>
    Private Sub All_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles All_1.Click
        Dim row As DataRow
        For Each row In ds_conFig.Tables("Shift").Rows
            row("CK_") = 1
        Next

    End Sub

    ''' <summary>
    ''' Clears every tick by writing 0 into CK_ of each Shift row.
    ''' </summary>
    Private Sub Un_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Un_all.Click
        Dim row As DataRow
        For Each row In ds_conFig.Tables("Shift").Rows
            row("CK_") = 0
        Next
    End Sub
End Class
