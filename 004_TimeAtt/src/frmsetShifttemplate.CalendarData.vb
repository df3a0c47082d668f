' Loads a shift template's day-by-day detail for a chosen year into twelve dataset tables named
' Month1 to Month12, shows one month on a 37-cell calendar grid, and writes all twelve months
' back. Closing the year or template drop-down calls Load_DataWork, which refills ds_DataWork.
' Show_Day binds the grid cells to the DS, DB and CKH columns of one month's table, so it needs
' Load_DataWork to have run for the current year. Data_SaveAdd commits pending cell edits, then
' inserts or updates each month's first row in TAM_ShifttemplateDetail.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Partial Public Class frmsetShifttemplate
    Inherits System.Windows.Forms.Form

    '___________________table

    Sub Show_Day(ByVal Mmonth As Integer)
        ' Months above 12 are ignored, and with no year text nothing is drawn.
        If Mmonth > 12 Then Exit Sub
        If mccYear.Text.Trim = "" Then
            Exit Sub
        End If

        Dim Wd As New Date(mccYear.Text, Mmonth, 1)

        ' Total is the grid index just past the month's last day: the weekday of the 1st (Sunday =
        ' 0) gives the blank leading cells, plus the day count. A 31-day month starting on
        ' Wednesday (3) gives Total 34, so cells 3 to 33 show days 1 to 31 and cells 34 to 36 are
        ' hidden; 37 cells cover the largest case, 6 + 31.
        Dim Total As Integer = Wd.DayOfWeek + DateTime.DaysInMonth(mccYear.Text, Mmonth)
        For i As Integer = 0 To Wd.DayOfWeek - 1
            GB_Day.Item(i).Visible = False
        Next
        ' All 37 cells are unbound before rebinding so no cell keeps the previous month's binding;
        ' adding a second binding to the same property would raise an error.
        For i = 0 To 36
            tx_DB(i).DataBindings.Clear()
            tx_DS(i).DataBindings.Clear()
            ck_cKH(i).DataBindings.Clear()
        Next
        ' Day number inside the month, from 1 up to the month's day count.
        Dim nd As Byte = 1
        For i = Wd.DayOfWeek To Total - 1
            GB_Day.Item(i).Visible = True
            tx_Day(i).text = nd

            ' Each cell binds to the column of the same day (Ds, DB, CKH plus the day number) in
            ' table "Month" plus the month number. Edits go straight into that row, so the table
            ' and its columns must already exist.
            tx_DS(i).DataBindings.Add("TexT", ds_DataWork, "Month" & Mmonth & ".Ds" & nd)
            tx_DB(i).DataBindings.Add("TexT", ds_DataWork, "Month" & Mmonth & ".DB" & nd)
            ck_cKH(i).DataBindings.Add("checked", ds_DataWork, "Month" & Mmonth & ".CKH" & nd)
            nd = nd + 1
            ' The colour is chosen from the flag as it stands just after binding; later ticks do
            ' not recolour the cell here.
            If ck_cKH(i).Checked = True Then
                tx_Day.Item(i).BackColor = Color.FromArgb(192, 192, 255)
            Else
                tx_Day.Item(i).BackColor = Color.LemonChiffon
            End If
        Next
        For i = Total To 36
            GB_Day.Item(i).Visible = False
        Next
    End Sub
    ''' <summary>
    ''' Val turns a non-numeric ID into 0. The early exits leave ds_DataWork empty.
    ''' </summary>
    Sub Load_DataWork(ByVal ID As String)
        ds_DataWork.Clear()
        Reset()

        If mccYear.Text.Trim = "" Then
            Exit Sub
        End If

        If mcc_Shifttemplate.Text.Trim = "" Then
            Exit Sub
        End If
        For Month As Integer = 1 To 12
            sqlStr = " SELECT  TAM_ShifttemplateDetail.* FROM TAM_ShifttemplateDetail " _
                                & " Where  ID_Shifttemplate= " & Val(ID) _
                                & " and  Work_Year = " & Val(mccYear.Text.Trim) _
                                & " and work_Month= " & Month
            da_Datawork.GetDataset(ds_DataWork, sqlStr, "Month" & Month, False)

            For id1 = 1 To 31
                ' New rows, including the placeholder below, get unchecked flags instead of
                ' DBNull.
                ds_DataWork.Tables("Month" & Month).Columns("CKH" & id1).DefaultValue = False
            Next

            ' A month with no stored row gets a placeholder with ID_Shifttemplate 0, so Show_Day
            ' has a row to bind and Data_SaveAdd knows to INSERT instead of UPDATE.
            If ds_DataWork.Tables("Month" & Month).Rows.Count <= 0 Then
                dr = ds_DataWork.Tables("Month" & Month).NewRow()
                dr("ID_Shifttemplate") = 0
                dr("Work_Year") = Val(mccYear.Text.Trim)
                dr("work_Month") = Month
                ds_DataWork.Tables("Month" & Month).Rows.Add(dr)


            End If
        Next
    End Sub

    ''' <summary>
    ''' Reloads only when a template is chosen; Load_DataWork itself checks the year.
    ''' </summary>
    Private Sub mccYear_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccYear.CloseUp
        If mcc_Shifttemplate.Text.Trim = "" Then
            Exit Sub
        End If

        Load_DataWork(mcc_Shifttemplate.Value)

    End Sub


    Sub Load_TAM_Shifttemplate()
        Try
            ' The exception is swallowed when the table is not there yet, because Tables returns
            ' Nothing for an unknown name.
            ds_Table.Tables("TAM_Shifttemplate").Clear()
            Reset()

        Catch ex As Exception
        End Try

        ' Only templates of the logged-in company are listed.
        sqlStr = "select * from TAM_Shifttemplate Where Id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shifttemplate", False)

    End Sub

    Sub loadDataSelect()
        ds_Table.Clear()
        Reset()

        ' The year list is bound first, then the templates are loaded into the same ds_Table and
        ' bound.
        ds_Table = LoadTableMaster.TAM_Year(ds_Table)
        mccYear.SetDataBinding(ds_Table, "TAM_Year")
        Call Load_TAM_Shifttemplate()
        mcc_Shifttemplate.SetDataBinding(ds_Table, "TAM_Shifttemplate")
    End Sub


    Private Sub mcc_Shifttemplate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_Shifttemplate.CloseUp

        If mccYear.Text.Trim = "" Then
            Exit Sub
        End If
        Call Load_DataWork(mcc_Shifttemplate.Value)

    End Sub




    Function Data_SaveAdd() As Object
        cExecute = New connExecute("")

        ' End Edit 
        For Mmonth As Integer = 1 To 12
            ' Pushes edits still held by the bound controls into the rows; without it the last
            ' edited cell could be lost.
            Me.BindingContext(ds_DataWork, "Month" & Mmonth).EndCurrentEdit()
        Next
        For Month As Integer = 1 To 12
            ' A placeholder (ID 0) is inserted with the current year, month and template; any
            ' other row updates the matching year, month and template.
            If ds_DataWork.Tables("Month" & Month).Rows(0)("ID_Shifttemplate") = 0 Then

                cmdsqlStr = " INSERT INTO TAM_ShifttemplateDetail( " _
                                        & "Work_Year, work_Month,ID_Shifttemplate," _
                                        & " DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24," _
                                        & "DS25, DS26, DS27, DS28, DS29, DS30, DS31 " _
                                        & " ,DB1, DB2," _
                                        & "DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  ," _
                                        & " CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " _
                                        & " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31" _
                                        & " )  VALUES(" _
                                        & Val(mccYear.Text.Trim) & "," _
                                        & Month & "," _
                                        & Val(mcc_Shifttemplate.Value & "") & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            Else

                cmdsqlStr = " Update TAM_ShifttemplateDetail set " _
                                         & "DS1=?, DS2=?, DS3=?, DS4=?, DS5=?, DS6=?, DS7=?, DS8=?, DS9=?, DS10=?, DS11=?, DS12=?, DS13=?, DS14=?, DS15=?, DS16=?, DS17=?, DS18=?, DS19=?, DS20=?, DS21=?, DS22=?, DS23=?, DS24=?," _
                                         & "DS25=?, DS26=?, DS27=?, DS28=?, DS29=?, DS30=?, DS31=? " _
                                         & " ,DB1=?, DB2=?," _
                                         & "DB3=?,DB4=?, DB5=?, DB6=?, DB7=?, DB8=?, DB9=?, DB10=?, DB11=?, DB12=?, DB13=?, DB14=?, DB15=?, DB16=?, DB17=?, DB18=?, DB19=?, DB20=?, DB21=?, DB22=?, DB23=?, DB24=?, DB25=?, DB26=?, DB27=?, DB28=?, DB29=?, DB30=?, DB31=?" _
                                         & " ,CKH1=?, CKH2=?, CKH3=?, CKH4=?, CKH5=?, CKH6=?, CKH7=?, CKH8=?, CKH9=?, CKH10=?, CKH11=?, CKH12=?, CKH13=?, CKH14=?, CKH15=?, CKH16=?, CKH17=?, CKH18=?, CKH19=?, CKH20=?, " _
                                         & " CKH21=?, CKH22=?, CKH23=?, CKH24=?, CKH25=?, CKH26=?, CKH27=?, CKH28=?, CKH29=?, CKH30=?, CKH31=?  " _
                                        & "  Where  Work_Year=" & Val(mccYear.Text.Trim) & " and work_Month=" & Month _
                                        & " and ID_Shifttemplate=" & Val(mcc_Shifttemplate.Value & "")
            End If
            With cExecute
                .sqlStr = cmdsqlStr
                .cmdConnection()
                ' The type list is positional for @p1 to @p93: the NV entries cover the DS and DB
                ' values and the B entries cover the CKH flags.
                .sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
                For id1 = 1 To 31
                    ' DS values fill @p1 to @p31, DB @p32 to @p62 and CKH @p63 to @p93, matching
                    ' the column order in both statements; DB5 is @p36 and CKH5 is @p67.
                    .parameter("@p" & id1, Trim(ds_DataWork.Tables("Month" & Month).Rows(0)("DS" & id1) & ""))
                Next
                For id1 = 1 To 31
                    .parameter("@p" & id1 + 31, Trim(ds_DataWork.Tables("Month" & Month).Rows(0)("DB" & id1) & ""))
                Next
                For id1 = 1 To 31
                    ' An empty flag is sent as False.
                    If ds_DataWork.Tables("Month" & Month).Rows(0)("CKH" & id1) Is DBNull.Value Then
                        .parameter("@p" & id1 + 62, False)
                    Else
                        .parameter("@p" & id1 + 62, ds_DataWork.Tables("Month" & Month).Rows(0)("CKH" & id1))
                    End If
                Next


                ' Each month runs its own statement, one per loop pass.
                .ExecuteNonQuery()
            End With

        Next

    End Function


End Class
