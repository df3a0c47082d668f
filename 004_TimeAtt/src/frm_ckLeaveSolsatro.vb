''' <summary>
''' Lists time-attendance day rows within a chosen date range where recorded leave covers the day
''' and a clock-in or clock-out time still exists. Loaddata builds the query, refills the shared
''' ds_DataLoad and binds it to the grid gexTime. Button2 runs that search, and Button3 exports
''' whatever it last loaded. The Load handler sets both dates to today and sets the grid captions.
''' </summary>
Public Class frm_ckLeaveSolsatro
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Sub Loaddata()
        ' Clearing first stops repeated searches from adding to the rows already loaded, because
        ' the same dataset stays bound to the grid.
        ds_DataLoad.Clear()
        FileSystem.Reset()
        ' A row passes if C_DayInc_D is positive and equals TLeaveI (1 and 1), or if TLeaveD is
        ' positive while C_DayInc_D is 0 (0.5 and 0). It must also have at least one punch time.
        ' The date range is inclusive at both ends.
        sqlStr = " and    ( (TAM_TimeDay.C_DayInc_D >0 and TAM_TimeDay.TLeaveI =TAM_TimeDay.C_DayInc_D ) or   ( TAM_TimeDay.TLeaveD >0 and  TAM_TimeDay.C_DayInc_D=0    ) )    and  (TAM_TimeDay.TimeIN is not null  or   TAM_TimeDay.TimeOut is not null   )  " & _
               "and  TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccbStart.Value) & "' and '" & M_Num.ConvertDate(ccbEnd.Value) & "' "

        ' The filter above begins with "and" because it is appended after the condition held in
        ' LoginTime.L_Wh.
        sqlStr = "Select     PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT,   PNM_Cmb3.Cmb3Code +''+ PNM_Cmb3.Cmb3NameT as Cmb3NameT, PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT       ,  " & _
                 "  PNT_Person.PersonCode,PNT_Person.PersonCardID , PNM_Initial.InitialT + '  ' +  PNT_Person.FnameT + '   ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID ,TAM_TimeDay.* " & M_Declared.LoginTime.sqlForm & " INNER JOIN " & _
                 " TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & M_Declared.LoginTime.L_Wh & " " & sqlStr
        sqlStr += " order by TAM_TimeDay.WorkDay ,PNT_Person.PersonCode,TAM_TimeDay.No_ofShift "
        ' The table name "DataLoad" must match the binding below and the lookup in Button3_Click.
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        gexTime.SetDataBinding(ds_DataLoad, "DataLoad")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Loaddata()
    End Sub

    Private Sub frm_ckLeaveSolsatro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ccbStart.Value = Now
        ccbEnd.Value = Now
        Try
            ' The empty Catch ignores the failure when the grid layout lacks these column keys.
            gexTime.RootTable.Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
            gexTime.RootTable.Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
            gexTime.RootTable.Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        Catch ex As Exception
        End Try
        If Lang = "E" Then
            Label9.Text = TMsg.วันที่
            Label10.Text = TMsg.ถึง
            Button3.Text = TMsg.ส่งออกExcel
            Button1.Text = TMsg.ออก

            ' These captions are set by column position, so reordering the grid's columns would
            ' put them on the wrong headers.
            gexTime.Tables(0).Columns(3).Caption = TMsg.รหัสพนักงาน
            gexTime.Tables(0).Columns(4).Caption = TMsg.ชื่อสกุล
            gexTime.Tables(0).Columns(5).Caption = TMsg.หมายเหตุ
            gexTime.Tables(0).Columns(6).Caption = TMsg.ลำดับ
            gexTime.Tables(0).Columns(7).Caption = TMsg.กะ
            gexTime.Tables(0).Columns(8).Caption = TMsg.เข้า
            gexTime.Tables(0).Columns(9).Caption = TMsg.ออกพัก
            gexTime.Tables(0).Columns(10).Caption = TMsg.เข้าพัก
            gexTime.Tables(0).Columns(11).Caption = TMsg.ออก
            gexTime.Tables(0).Columns(12).Caption = TMsg.ลาหักเงิน
            gexTime.Tables(0).Columns(13).Caption = TMsg.ลาไม่หักเงิน
            gexTime.Tables(0).Columns(14).Caption = TMsg.นับขาดงาน
            gexTime.Tables(0).Columns(15).Caption = TMsg.นับวันทำงาน
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The table does not exist until the first search has been run.
        If ds_DataLoad.Tables("DataLoad") Is Nothing Then Exit Sub
        Dim xFrm As New frmExportProcess
        ' A copy is passed, so the export form gets its own table instead of the one bound to the
        ' grid.
        xFrm.ds_.Tables.Add(ds_DataLoad.Tables("DataLoad").Copy)
        xFrm.gdxExport = gexTime
        xFrm.Old_DaTA_ = "Export Excel"
        xFrm.New_DaTA_ = Me.Name
        xFrm.ShowDialog()
        xFrm.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
