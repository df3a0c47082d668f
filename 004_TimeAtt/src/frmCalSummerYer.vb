''' <summary>
''' A form that keeps a per-company table of service years and counts (TAM_ConfigSummerBang), finds
''' employees whose start-date anniversary falls in a chosen date range and whose service years
''' match a configured year, and writes the matching count into TAP_DataTime.Move_Annal_D. ds_Table
''' holds the configuration bound to gex. ds_ holds the search result "tmp" and the latest transfer
''' record "ckTran". Button2 must fill "tmp" before export (Button6) or transfer (Button4) has
''' anything to use. After a transfer, CkTran refreshes the label and moves CC2 to the recorded
''' transfer date.
''' </summary>
Public Class frmCalSummerYer


    ''' <summary>
    ''' ds_Table and da_Table serve the configuration grid gex: da_Table loads the table and later
    ''' writes edits back with Update.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' ds_ is shared by the search, export, transfer and transfer-check code, under the table names
    ''' "tmp" and "ckTran".
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    Dim ds_ As New DataSet
 
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim all_ As String = ""

        ' A second table named tmp cannot be added, so on later clicks this Add throws and the
        ' empty Catch leaves the existing table and its New_ column in place.
        Try
            Dim tmp_ As New DataTable
            tmp_.TableName = "tmp"

            tmp_.Columns.Add(New DataColumn("New_", GetType(Double)))

            ds_.Tables.Add(tmp_)
        Catch ex As Exception

        End Try

  
        For Each dr As DataRow In ds_Table.Tables("TAM_ConfigSummerBang").Rows
            ' Only configuration rows with a non-empty year and a positive count are used; rows
            ' (5,3), (10,0) and (15,2) give all_ = "5,15".
            If dr("Y_") & "" <> "" And Val(dr("Count") & "") > 0 Then
                If all_ = "" Then
                    all_ = Val(dr("Y_") & "") & ""
                Else
                    all_ &= "," & Val(dr("Y_") & "") & ""
                End If
            End If
        Next

        If all_ <> "" Then
            ' With "5,15" this appends AND ((YEAR(GETDATE()) - YEAR(PNT_Person.StartDate)) IN (
            ' 5,15 )). If no row qualified, no year filter is added.
            all_ = " AND ((YEAR(GETDATE()) - YEAR(PNT_Person.StartDate)) IN ( " & all_ & " ))"
        End If

        Try
            ' Clearing rather than removing keeps the tmp table and its New_ column for the reload
            ' below.
            ds_.Tables("tmp").Clear()
        Catch ex As Exception

        End Try
        Dim T1, T2 As Integer

        ' Month*100+Day turns a date into an MMDD number, so 15 March becomes 315. The query
        ' encodes StartDate the same way, so BETWEEN compares day-of-year order. A CC1 later in
        ' the year than CC2 matches no rows.
        T1 = (CC1.Value.Month * 100) + CC1.Value.Day
        T2 = (CC2.Value.Month * 100) + CC2.Value.Day
       
        ' Only people with Move_Annal_D 0 or null, Resignstatus 1 and chkDeletePerson 1 in the
        ' login company are listed. Y3 is a difference of calendar years, so a start in December
        ' of last year gives Y3 = 1.
        sqlStr = " SELECT   PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT + ' ' + PNT_Person.LnameT as Name , TAP_DataTime.Move_Annal_D, MONTH(PNT_Person.StartDate) AS MONTH_ ,PNT_Person.StartDate, " & _
" YEAR(PNT_Person.StartDate) AS Y1, YEAR(GETDATE()) AS Y2, YEAR(GETDATE()) - YEAR(PNT_Person.StartDate) AS Y3  FROM PNT_Person INNER JOIN " & _
" TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID   WHERE  (TAP_DataTime.Move_Annal_D = 0" & _
" OR  TAP_DataTime.Move_Annal_D IS NULL)  AND (MONTH(PNT_Person.StartDate)*100+day(PNT_Person.StartDate) " & _
" between " & T1 & " and " & T2 & ")  And  " & _
" (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ") " & all_ & " Order by PNT_Person.StartDate  "


        da_.GetDataset(ds_, sqlStr, "tmp", False)

        Dim dv_ As New DataView(ds_Table.Tables("TAM_ConfigSummerBang"))


        For Each dr As DataRow In ds_.Tables("tmp").Rows
            ' Each result's Y3 is looked up among the configuration years, and the first match's
            ' Count goes into New_. Rows without a match keep a null New_, which MovData skips.
            dv_.RowFilter = "Y_='" & Val(dr("Y3") & "") & "'"
            If dv_.Count > 0 Then
                dr("New_") = Val(dv_(0)("Count") & "")
            End If

        Next

        GridEX1.SetDataBinding(ds_, "tmp")

    End Sub

 
    Private Sub frmCalSummerYer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The range defaults to 1 January through today, but CkTran may then set CC2 to the last
        ' transfer date.
        CC1.Value = New Date(Now.Year, 1, 1)
        CC2.Value = Now.Date
        LoadData()
        CkTran()
    End Sub

    Sub LoadData()
        Try
            ds_Table.Tables("TAM_ConfigSummerBang").Clear()

        Catch ex As Exception

        End Try

        sqlStr = "SELECT  * from TAM_ConfigSummerBang    Where IDcompany= " & LoginTime.ID_Company & "   Order by  Y_ "

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigSummerBang", False)
        gex.SetDataBinding(ds_Table, "TAM_ConfigSummerBang")
    End Sub

    Sub Save()
        ' UpdateData pushes any pending grid edit into the DataSet before Update writes it.
        gex.UpdateData()
        da_Table.Update(ds_Table, "TAM_ConfigSummerBang")
        gex.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gex.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        LoadData()
        gex.MoveFirst()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        gex.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gex.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gex.MoveToNewRecord()
        gex.CurrentColumn = gex.RootTable.Columns(1)
        gex.Focus()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Save already calls LoadData, so the table is loaded a second time here.
        Save()
        LoadData()
    End Sub

    Private Sub gex_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gex.AddingRecord
        ' New rows get the login company's ID so that LoadData's IDcompany filter shows them again
        ' after saving.
        gex.SetValue("IDcompany", LoginTime.ID_Company)
    End Sub

    Private Sub gex_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gex.FormattingRow

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ds_.Tables("tmp") Is Nothing Then Exit Sub
        Dim FC As New frmExportProcess
        ' A copy of the table goes to the export form, so that form's DataSet does not share the
        ' table object with ds_.
        FC.ds_.Tables.Add(ds_.Tables("tmp").Copy)
        FC.gdxExport = GridEX1

        FC.Old_DaTA_ = "Export Excel"
        FC.New_DaTA_ = "พักร้อนครบอายุงานตามปีที่กำหนด"
        FC.ShowDialog()
        FC.Dispose()

    End Sub

    Sub CkTran()
        Try
            ds_.Tables("ckTran").Clear()
        Catch ex As Exception

        End Try
       
        sqlStr = "  select Top 1 * from  tmpTranferSummerDate   Where ID_Company = " & LoginTime.ID_Company & "  Order by  Now_ Desc "
        da_.GetDataset(ds_, sqlStr, "ckTran", False)
        ' ckTran holds at most one row, the transfer record with the latest Now_.
        If ds_.Tables("ckTran").Rows.Count > 0 Then

            Try
                ' If the stored Year_, Month_ and Day_ do not form a valid date, CC2 keeps its
                ' current value.
                CC2.Value = New Date(CInt(ds_.Tables("ckTran").Rows(0)("Year_")), CInt(ds_.Tables("ckTran").Rows(0)("Month_")), CInt(ds_.Tables("ckTran").Rows(0)("Day_")))
            Catch ex As Exception

            End Try


            Label1.Text = "วันที่ โอนครั้งล่าสุด  " & ds_.Tables("ckTran").Rows(0)("Year_") & " / " & ds_.Tables("ckTran").Rows(0)("Month_") & " / " & ds_.Tables("ckTran").Rows(0)("Day_") & " "
        Else
            Label1.Text = "ยังไม่มีการโอนข้อมูล"
        End If


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


      
        ' Only a No answer stops here; Yes runs the transfer and then refreshes the last-transfer
        ' display.
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        MovData()
        CkTran()

    End Sub

    Sub MovData()
        Dim Tmp_SP(2) As Long
        Dim Err_ As String = ""

        ' If no search has been run, there is no tmp table and nothing is transferred or logged.
        If ds_.Tables("tmp") Is Nothing Then Exit Sub

        Old_DaTA = "" & Format(Now, "yyyy/MMM") & ""
        New_DaTA = ""

        UpdateLogfile("โอนพักร้อน เพิ่มประจำเดือน", Old_DaTA, New_DaTA, "")

        For Each dr As DataRow In ds_.Tables("tmp").Rows
            If IsDBNull(dr("New_")) Then Continue For
            ' Each person is updated in a separate transaction. A failed row is rolled back on its
            ' own, the loop goes on, and only the last error message is kept.
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "Update  TAP_DataTime  set  Move_Annal_D =" & dr("New_") & "  Where PersonID =" & dr("PersonID")

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
                Err_ = ex.Message
            End Try
            Application.DoEvents()
        Next

        ' If any row failed, the message is shown and no transfer record is written, so CkTran
        ' still reports the previous transfer.
        If Err_ <> "" Then
            MessageBox.Show(Err_, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The recorded transfer date is CC2, not today. Memo_ holds the user and the local
            ' time, and Now_ takes the server time that CkTran and ckTranAuto sort by.
            cmdsqlStr = "Insert into tmpTranferSummerDate(ID_Company,Year_,Month_,Memo_,Day_,Now_)  values(" & LoginTime.ID_Company & "," & CC2.Value.Year & "," & CC2.Value.Month & ",'" & Replace(LoginTime.L_User, "'", "''") & "/" & Format(Now(), "dd/MMM/yyyy hh:mm:ss") & "'," & CC2.Value.Day & ",getdate()) "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
        End Try

        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns 1 when no transfer is recorded or the last recorded date is earlier than the
    ''' server's date, otherwise 0. For example, a record for the day before the server date gives 1
    ''' and one for the same day gives 0. Any unexpected exception leaves the result at 0.
    ''' </summary>
    Function ckTranAuto() As Integer
        ckTranAuto = 0
        Dim Old_SaveTran_ As Date
        Dim NowSer As Date

        Try

            Try
                ds_.Tables("ckTran").Clear()

            Catch ex As Exception

            End Try

            sqlStr = "  select Top 1 *  , getdate() as NowServer  from  tmpTranferSummerDate   Where ID_Company = " & LoginTime.ID_Company & " Order by  Now_ Desc  "
            da_.GetDataset(ds_, sqlStr, "ckTran", False)
            If ds_.Tables("ckTran").Rows.Count > 0 Then

                Try
                    Old_SaveTran_ = New Date(CInt(ds_.Tables("ckTran").Rows(0)("Year_")), CInt(ds_.Tables("ckTran").Rows(0)("Month_")), CInt(ds_.Tables("ckTran").Rows(0)("Day_")))
                Catch ex As Exception
                    ' An unusable stored date falls back to the local clock, so the result becomes
                    ' 1 only if the server's date is later than the local date.
                    Old_SaveTran_ = Now()
                End Try

                Try
                    NowSer = CDate(ds_.Tables("ckTran").Rows(0)("NowServer"))
                Catch ex As Exception
                    NowSer = Now().Date
                End Try

                If Old_SaveTran_.Date < NowSer.Date Then
                    ckTranAuto = 1
                Else
                    ckTranAuto = 0
                End If
            Else
                ckTranAuto = 1 'ถ้่าเป็น ว่าง ให้ใส่เลย
            End If

        Catch ex As Exception

        End Try

    End Function

End Class
