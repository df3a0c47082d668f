' Lets a user set an overtime rate for each combination of the four Cmb grouping ids and position,
' then view and export the overtime worked by employees. On load, LoadG1 tries to insert a
' zero-rate TAM_Melrorel_SETOT row for each distinct combination found among persons, then binds
' that table to grid G1, whose five dropdowns are filled from the CM1–CM4 and position lookups.
' Button1 saves grid edits back through da_G1. Button2 rebinds G1 to a ShowData report that joins
' persons, their settings row and the timesheet, and Button3 hands that report to an export form.
' All tables live in the shared ds_Table, so Button3 needs Button2 to have run first.
Imports System.Data.SqlClient

Public Class frm_SetOTVi
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Dim Ckadd As String

    ''' <summary>
    ''' Holds every table the form uses: the CM1–CM4 and PNM_Position lookups, PNT_Person,
    ''' TAM_Melrorel_SETOT, ShowData and TAM_TypeProcess.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills TAM_Melrorel_SETOT and later writes edits to that same table back in Button1_Click.
    ''' </summary>
    Dim da_G1 As New Mydata(adoConn)
    Dim da_Table As New Mydata(adoConn)
    Dim da_G3 As New Mydata(adoConn)
    Dim da_GExport As New Mydata(adoConn)
    Dim tmpID As Double
    Dim LoadTableMaster As New ConnLoadTableMaster
    Private Sub frmGroupProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        tmpID = 0
        ' Must run before the caption block, because G1.Tables(0) exists only once LoadG1 has
        ' bound the grid.
        LoadG1()

        With G1.Tables(0)
            .Columns("CM1").Caption = M_Declared.LoginTime.L_Cmb1
            .Columns("CM2").Caption = M_Declared.LoginTime.L_Cmb2
            .Columns("CM3").Caption = M_Declared.LoginTime.L_Cmb3
            .Columns("CM4").Caption = M_Declared.LoginTime.L_Cmb4
            .Columns("PositionID").Caption = "ตำแหน่ง"

        End With

        For idd As Integer = 1 To 4
            Try
                ' On first load the table is absent, so Tables returns Nothing and Clear throws,
                ' which is ignored. On a reload it empties the old rows so the refill does not
                ' append to them.
                ds_Table.Tables("CM" & idd).Clear()
            Catch ex As Exception
            End Try
            ' Builds one lookup per level; for example, idd = 2 reads PNM_Cmb2 and exposes
            ' Cmb2Code plus a space plus Cmb2NameT as CmCode_Name.
            sqlStr = " SELECT   PNM_Cmb" & idd & ".Cmb" & idd & "ID as ID, PNM_Cmb" & idd & ".Cmb" & idd & "Code as cmCode, PNM_Cmb" & idd & ".Cmb" & idd & "NameT as cmName , PNM_Cmb" & idd & ".Cmb" & idd & "Code + ' ' +  PNM_Cmb" & idd & ".Cmb" & idd & "NameT as CmCode_Name   from PNM_Cmb" & idd & ""
            da_Table.GetDataset(ds_Table, sqlStr, "CM" & idd)
        Next


        Try
            ds_Table.Tables("PNM_Position").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from PNM_Position"
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Position")
        ' The DropDowns indexes are matched by position to CM1–CM4 and then position, so this
        ' order has to follow the grid's dropdown order.
        G1.DropDowns(0).SetDataBinding(ds_Table, "CM1")
        G1.DropDowns(1).SetDataBinding(ds_Table, "CM2")
        G1.DropDowns(2).SetDataBinding(ds_Table, "CM3")
        G1.DropDowns(3).SetDataBinding(ds_Table, "CM4")
        G1.DropDowns(4).SetDataBinding(ds_Table, "PNM_Position")
    End Sub

    Private Sub LoadG1()

        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try
        ' sqlForm and L_Wh supply the FROM/join part and the WHERE part from the login context,
        ' and Distinct leaves one row per grouping-and-position combination.
        sqlStr = " select Distinct  PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID ,PNT_Person.PositionID " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & "   "
        da_G1.GetDataset(ds_Table, sqlStr, "PNT_Person")


        For Each R1i As DataRow In ds_Table.Tables("PNT_Person").Rows

            cExecute = New connExecute

            Try
                cExecute.BeginTransaction()

                ' Each new setting starts with OTRate 0 and CM5 0, and the user edits the rate in
                ' the grid afterwards.
                cmdsqlStr = "insert into  TAM_Melrorel_SETOT(CM1,CM2,CM3,CM4,PositionID,OTRate ,CM5) values(" & R1i("Cmb1ID") & "," & R1i("Cmb2ID") & "," & R1i("Cmb3ID") & "," & R1i("Cmb4ID") & "," & R1i("PositionID") & ",0,0 )"

                'Open Connection
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()


                'Create SqlTransaction 
                cExecute.Transaction()

                'Execute 
                cExecute.ExecuteNonQuery()

                'Commit Transaction
                cExecute.Commit()

            Catch ex As Exception
                ' A failing insert is rolled back and the loop moves on to the next combination,
                ' so one bad row does not stop the load.
                cExecute.Rollback()
            End Try

            'Close Connection
            cExecute.Close()
        Next


        Try
            ds_Table.Tables("TAM_Melrorel_SETOT").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  * From TAM_Melrorel_SETOT "
        da_G1.GetDataset(ds_Table, sqlStr, "TAM_Melrorel_SETOT")
        ' The grid is bound to the full settings table, including rows that were there before this
        ' load.
        G1.SetDataBinding(ds_Table, "TAM_Melrorel_SETOT")
    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Pushes any pending cell edit into the bound DataTable first; without it, the last edited
        ' value would miss the Update.
        G1.UpdateData()
        da_G1.Update(ds_Table, "TAM_Melrorel_SETOT")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Save is hidden once the grid shows the read-only report instead of the settings rows.
        Button1.Visible = False
        'load table w
        Dim tablew As New DataTable
        Try
            With tablew
                .TableName = "TAM_TypeProcess"
                .Columns.Add(New DataColumn("PersonCode", GetType(String)))
                .Columns.Add(New DataColumn("InitialT", GetType(String)))
                .Columns.Add(New DataColumn("FnameT", GetType(String)))
                .Columns.Add(New DataColumn("LnameT", GetType(String)))
                .Columns.Add(New DataColumn("Cmb1NameT", GetType(String)))
                .Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
                .Columns.Add(New DataColumn("Cmb3NameT", GetType(String)))
                .Columns.Add(New DataColumn("Cmb4NameT", GetType(String)))
                .Columns.Add(New DataColumn("PositionNameT", GetType(String)))
                .Columns.Add(New DataColumn("OTRate", GetType(Double)))
                .Columns.Add(New DataColumn("SalaryperH7", GetType(Double)))
                .Columns.Add(New DataColumn("SalaryperH8", GetType(Double)))
                .Columns.Add(New DataColumn("SumOTHour", GetType(Double)))
                .Columns.Add(New DataColumn("SumOTHour1_5", GetType(Double)))
                .Columns.Add(New DataColumn("OTRateXSumOTHour", GetType(Double)))

            End With

            ' On a second click a table with this name already exists, so Add throws and the catch
            ' skips it.
            ds_Table.Tables.Add(tablew)
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("ShowData").Clear()
            Reset()
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("ShowData").Clear()
        Catch ex As Exception
        End Try
        ' The inner join on all four Cmb ids plus PositionID keeps only people whose combination
        ' has a settings row. Hourly pay divides monthly salary by 30 days, then by 7 or 8 hours;
        ' a salary of 21000 gives 700 a day and 100 an hour at 7. Overtime hours add minutes over
        ' 60 to the hour count. Only one fixed year, month and period is read, and only rows with
        ' any OT6N_B amount or any OT2N hours or minutes are kept.
        sqlStr = "SELECT  PNT_Person.PersonCode, PNM_Initial.InitialT, PNT_Person.FnameT, PNT_Person.LnameT, PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT, PNM_Cmb3.Cmb3NameT,  PNM_Cmb4.Cmb4NameT, PNM_Position.PositionNameT, TAM_Melrorel_SETOT.OTRate   , (PNT_Person.Salary/30)/7 as SalaryperH7  ,  (PNT_Person.Salary/30)/8 as SalaryperH8  , TAP_TimeSheet.OT6N_H +(TAP_TimeSheet.OT6N_M/60) As SumOTHour   ,  TAP_TimeSheet.OT2N_H +(TAP_TimeSheet.OT2N_M/60) As SumOTHour1_5   , TAP_TimeSheet.OT6N_B as OTRateXSumOTHour    , (((PNT_Person.Salary/30)/7)* (TAP_TimeSheet.OT6N_H +(TAP_TimeSheet.OT6N_M/60))  )     as SalaryperHXSumOTHour         " & M_Declared.LoginTime.sqlForm & "  INNER JOIN  TAM_Melrorel_SETOT ON PNT_Person.Cmb1ID = TAM_Melrorel_SETOT.CM1 AND PNT_Person.Cmb2ID = TAM_Melrorel_SETOT.CM2 AND PNT_Person.Cmb3ID = TAM_Melrorel_SETOT.CM3 AND   PNT_Person.Cmb4ID = TAM_Melrorel_SETOT.CM4 AND PNT_Person.PositionID = TAM_Melrorel_SETOT.PositionID  INNER JOIN  TAP_TimeSheet ON  PNT_Person.PersonID =  TAP_TimeSheet.PersonID " & M_Declared.LoginTime.L_Wh & "    AND (TAP_TimeSheet.TSYear = 2019) AND (TAP_TimeSheet.TSMonth = 7) AND (TAP_TimeSheet.TSPeriod = 1)  and    ( TAP_TimeSheet.OT6N_B > 0  or TAP_TimeSheet.OT2N_H > 0 or TAP_TimeSheet.OT2N_M >0    )   order by  PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT, PNM_Cmb3.Cmb3NameT,  PNM_Cmb4.Cmb4NameT, PNM_Position.PositionNameT , PNT_Person.PersonCode "
        da_G1.GetDataset(ds_Table, sqlStr, "ShowData")
        G1.SetDataBinding(ds_Table, "ShowData")
        ' Rebuilds the grid columns from ShowData, because its columns differ from those of the
        ' settings table bound on load.
        G1.RetrieveStructure()


    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim frmP As New frmExportProcess
        ' ShowData exists only after Button2 has run. A copy is passed so the export form gets its
        ' own table, which cannot be attached to two DataSets.
        frmP.ds_.Tables.Add(ds_Table.Tables("ShowData").Copy())
        ' Hands over the live grid as well, so the export form can use its layout along with the
        ' copied data.
        frmP.gdxExport = G1
        frmP.Old_DaTA_ = "Export Excel"
        frmP.New_DaTA_ = Me.Name
        frmP.ShowDialog()
        frmP.Dispose()


    End Sub

End Class
