' Shows one person's daily time records for a date range in a grid, with late, early-leave and
' overtime minute counts turned into hours:minutes text and highlighted. On load, format
' conditions are attached first, then LoadData fills the DataLoad table from TAM_TimeDay,
' setFormat adds computed text columns to it, and only then is the grid bound and captioned. The
' caller must set tmpID, Ts and TE before the form loads, because LoadData reads them. The export
' button hands a copy of the loaded table and the grid to an export dialog.
Imports System.Windows.Forms.DataVisualization
Public Class frmCkDataProcessDay

    Dim ds_Navigation As New DataSet
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster()
    Dim ds_Table As New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet, da_DataLoad As Mydata = New Mydata(adoConn, "", "")
    Dim ds_TmpTime As New DataSet
    ''' <summary>
    ''' Set by the caller before the form loads. Val turns a non-numeric tmpID into 0, so the query
    ''' then filters on PersonID 0. Only the date part of Ts and TE is used.
    ''' </summary>
    Public tmpID As String, Ts As Date, TE As Date
    ''' <summary>
    ''' Runs only when Lang is "E". It loads this form's labels by Name, then assigns labels 1 to 11
    ''' to fixed column positions, so reordering the grid's columns changes which caption lands on
    ''' which column.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Name)
            gexTime1.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Name, 1)
            gexTime1.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Name, 2)
            gexTime1.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Name, 3)
            gexTime1.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Name, 4)
            gexTime1.Tables(0).Columns(7).Caption = LoginTime.Ck_Label(Name, 5)
            gexTime1.Tables(0).Columns(10).Caption = LoginTime.Ck_Label(Name, 6)
            gexTime1.Tables(0).Columns(11).Caption = LoginTime.Ck_Label(Name, 7)
            gexTime1.Tables(0).Columns(12).Caption = LoginTime.Ck_Label(Name, 8)
            gexTime1.Tables(0).Columns(13).Caption = LoginTime.Ck_Label(Name, 9)
            gexTime1.Tables(0).Columns(14).Caption = LoginTime.Ck_Label(Name, 10)
            gexTime1.Tables(0).Columns(31).Caption = LoginTime.Ck_Label(Name, 11)
        End If
    End Sub
    ''' <summary>
    ''' Must run after LoadData has created the DataLoad table. Adding a column name that already
    ''' exists throws, so this runs once per table.
    ''' </summary>
    Public Sub setFormat()

        With ds_DataLoad.Tables("DataLoad")

            Dim sColumn As New DataColumn("S_Late_TimeIn", GetType(String))
            .Columns.Add(sColumn)
            ' Splits a minute count into whole hours and a remainder, e.g. 125 gives (125-5)/60 =
            ' 2 and 5, shown as "2:5" without zero padding. A value of 0 shows as "0:0", which the
            ' OT format conditions compare against, so the two must change together.
            .Columns("S_Late_TimeIn").Expression = "((Late_TimeIn-(Late_TimeIn%60))/60)+':'+(Late_TimeIn%60)"

            sColumn = New DataColumn("S_Beforce_TimeOut", GetType(String))
            .Columns.Add(sColumn)
            .Columns("S_Beforce_TimeOut").Expression = "((Beforce_TimeOut-(Beforce_TimeOut%60))/60)+':'+(Beforce_TimeOut%60)"

            sColumn = New DataColumn("S_OTH1", GetType(String))
            .Columns.Add(sColumn)
            .Columns("S_OTH1").Expression = "((OTH1-(OTH1%60))/60)+':'+(OTH1%60)"

            sColumn = New DataColumn("S_OTH2", GetType(String))
            .Columns.Add(sColumn)
            .Columns("S_OTH2").Expression = "((OTH2-(OTH2%60))/60)+':'+(OTH2%60)"

            sColumn = New DataColumn("S_OTH3", GetType(String))
            .Columns.Add(sColumn)
            .Columns("S_OTH3").Expression = "((OTH3-(OTH3%60))/60)+':'+(OTH3%60)"

            sColumn = New DataColumn("S_OTH4", GetType(String))
            .Columns.Add(sColumn)
            .Columns("S_OTH4").Expression = "((OTH4-(OTH4%60))/60)+':'+(OTH4%60)"

            sColumn = New DataColumn("S_OTH5", GetType(String))
            .Columns.Add(sColumn)
            .Columns("S_OTH5").Expression = "((OTH5-(OTH5%60))/60)+':'+(OTH5%60)"

            sColumn = New DataColumn("S_OTH6", GetType(String))
            .Columns.Add(sColumn)
            .Columns("S_OTH6").Expression = "((OTH6-(OTH6%60))/60)+':'+(OTH6%60)"

        End With
    End Sub
    ''' <summary>
    ''' Runs before the grid is bound, so every column named here must already be in the grid's
    ''' layout. Leave and absence counts above 0 get a red background, and OT text other than "0:0"
    ''' gets a green one.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim fc As Janus.Windows.GridEX.GridEXFormatCondition

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("TLeaveI"), Janus.Windows.GridEX.ConditionOperator.GreaterThan, 0)
        fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        gexTime1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("TLeaveD"), Janus.Windows.GridEX.ConditionOperator.GreaterThan, 0)
        fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        gexTime1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("C_DayAbs_D"), Janus.Windows.GridEX.ConditionOperator.GreaterThan, 0)
        fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        gexTime1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("S_OTH1"), Janus.Windows.GridEX.ConditionOperator.NotEqual, "0:0")
        ' Limits the green style to the OT column itself. The three red conditions above leave
        ' TargetColumn unset.
        fc.TargetColumn = gexTime1.RootTable.Columns("S_OTH1")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("S_OTH2"), Janus.Windows.GridEX.ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = gexTime1.RootTable.Columns("S_OTH2")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("S_OTH3"), Janus.Windows.GridEX.ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = gexTime1.RootTable.Columns("S_OTH3")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("S_OTH4"), Janus.Windows.GridEX.ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = gexTime1.RootTable.Columns("S_OTH4")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("S_OTH5"), Janus.Windows.GridEX.ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = gexTime1.RootTable.Columns("S_OTH5")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime1.RootTable.Columns("S_OTH6"), Janus.Windows.GridEX.ConditionOperator.NotEqual, "0:0")
        fc.TargetColumn = gexTime1.RootTable.Columns("S_OTH6")
        fc.FormatStyle.BackColor = Color.FromArgb(10, 192, 128)
        gexTime1.RootTable.FormatConditions.Add(fc)

    End Sub

    ''' <summary>
    ''' The order matters: the table must exist before setFormat adds columns, and binding comes
    ''' after setFormat so the S_ columns reach the grid. Captions are set last so they apply to the
    ''' bound layout.
    ''' </summary>
    Private Sub frmCkDataProcessDay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddConditionalFormatting()
        LoadData()
        setFormat()
        gexTime1.SetDataBinding(ds_DataLoad, "DataLoad")
        LoadLang()
        ' Each overtime caption joins the message text with the matching OT name from LoginTime,
        ' and this overrides any caption LoadLang set. S_OTH6 gets no caption here.
        gexTime1.RootTable.Columns("S_OTH1").Caption = TMsg.โอที & " " & LoginTime.OT1
        gexTime1.RootTable.Columns("S_OTH2").Caption = TMsg.โอที & " " & LoginTime.OT2
        gexTime1.RootTable.Columns("S_OTH3").Caption = TMsg.โอที & " " & LoginTime.OT3
        gexTime1.RootTable.Columns("S_OTH4").Caption = TMsg.โอที & " " & LoginTime.OT4
        gexTime1.RootTable.Columns("S_OTH5").Caption = TMsg.โอที & " " & LoginTime.OT5

    End Sub
    ''' <summary>
    ''' Reloads rows for one person between the dates of Ts and TE, ordered by work day and then
    ''' shift number.
    ''' </summary>
    Public Sub LoadData()
        Try
            ' On the first call the table does not exist yet, so Clear fails and the Catch ignores
            ' it. On later calls this empties the old rows before the refill.
            ds_DataLoad.Tables("DataLoad").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT TAM_TimeDay.* FROM TAM_TimeDay  Where  PersonID=" & Val(tmpID) & "  and TAM_TimeDay.WorkDay between '" & ConvertDate(Ts.Date) & "' and '" & ConvertDate(TE.Date) & "'   order by WorkDay ,No_ofShift"
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
    End Sub
    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim EX As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is added and the grid's own table
        ' stays bound here.
        EX.ds_.Tables.Add(ds_DataLoad.Tables("DataLoad").Copy)


        EX.gdxExport = gexTime1
        ' ckTE and ckTh are called around the modal export dialog, which is disposed once it
        ' closes.
        ckTE()
        EX.Old_DaTA_ = "Export Excel"
        EX.New_DaTA_ = Name
        EX.ShowDialog()
        ckTh()
        EX.Dispose()

    End Sub
End Class
