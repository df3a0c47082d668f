Imports CrystalDecisions.CrystalReports.Engine
Imports JanusGUI = Janus.Windows.GridEX
Imports Janus.Windows
Partial Public Class frmShowDatabyday
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

#End Region
    Sub setFormat()
        With ds_DataLoad.Tables("DataLoad")
            .Columns.Add(New DataColumn("S_Late_TimeIn", GetType(String)))
            .Columns("S_Late_TimeIn").Expression = "((Late_TimeIn-(Late_TimeIn%60))/60)+':'+iif((Late_TimeIn%60)<10 and (Late_TimeIn%60)<>0,'0'+(Late_TimeIn%60),(Late_TimeIn%60))"
            .Columns.Add(New DataColumn("S_Beforce_TimeOut_Break", GetType(String)))
            .Columns("S_Beforce_TimeOut_Break").Expression = "((Beforce_TimeOut_Break-(Beforce_TimeOut_Break%60))/60)+':'+iif((Beforce_TimeOut_Break%60)<10 and (Beforce_TimeOut_Break%60)<>0,'0'+(Beforce_TimeOut_Break%60),(Beforce_TimeOut_Break%60))"
            .Columns.Add(New DataColumn("S_Late_TimeIn_Break", GetType(String)))
            .Columns("S_Late_TimeIn_Break").Expression = "((Late_TimeIn_Break-(Late_TimeIn_Break%60))/60)+':'+iif((Late_TimeIn_Break%60)<10 and (Late_TimeIn_Break%60)<>0,'0'+(Late_TimeIn_Break%60),(Late_TimeIn_Break%60))"
            .Columns.Add(New DataColumn("S_Beforce_TimeOut", GetType(String)))
            .Columns("S_Beforce_TimeOut").Expression = "((Beforce_TimeOut-(Beforce_TimeOut%60))/60)+':'+iif((Beforce_TimeOut%60)<10 and (Beforce_TimeOut%60)<>0,'0'+(Beforce_TimeOut%60),(Beforce_TimeOut%60))"
            .Columns.Add(New DataColumn("S_OTH1", GetType(String)))
            .Columns("S_OTH1").Expression = "((OTH1-(OTH1%60))/60)+':'+iif((OTH1%60)<10 and (OTH1%60)<>0,'0'+(OTH1%60),(OTH1%60))"
            .Columns.Add(New DataColumn("S_OTH2", GetType(String)))
            .Columns("S_OTH2").Expression = "((OTH2-(OTH2%60))/60)+':'+iif((OTH2%60)<10 and (OTH2%60)<>0,'0'+(OTH2%60),(OTH2%60))"
            .Columns.Add(New DataColumn("S_OTH3", GetType(String)))
            .Columns("S_OTH3").Expression = "((OTH3-(OTH3%60))/60)+':'+iif((OTH3%60)<10 and (OTH3%60)<>0,'0'+(OTH3%60),(OTH3%60))"
            .Columns.Add(New DataColumn("S_OTH4", GetType(String)))
            .Columns("S_OTH4").Expression = "((OTH4-(OTH4%60))/60)+':'+iif((OTH4%60)<10 and (OTH4%60)<>0,'0'+(OTH4%60),(OTH4%60))"
            .Columns.Add(New DataColumn("S_OTH5", GetType(String)))
            .Columns("S_OTH5").Expression = "((OTH5-(OTH5%60))/60)+':'+iif((OTH5%60)<10 and (OTH5%60)<>0,'0'+(OTH5%60),(OTH5%60))"
            .Columns.Add(New DataColumn("S_OTH6", GetType(String)))
            .Columns("S_OTH6").Expression = "((OTH6-(OTH6%60))/60)+':'+iif((OTH6%60)<10 and (OTH6%60)<>0,'0'+(OTH6%60),(OTH6%60))"
            .Columns.Add(New DataColumn("STin_OUT", GetType(String)))
            .Columns("STin_OUT").Expression = "STin + ' - ' + STOUT"

        End With
    End Sub

    Sub LoadDataJALTELIX()

        ds_DataLoad.Clear()
        Reset()
        If Me.P5.Text.Trim() <> "" Then
            ckWh = " TAM_TimeDay.ShiftCode ='" & Me.P5.Text.Trim().Replace("'", "''") & "' and   "
        Else
            ckWh = ""
        End If

        ckWh = "   and(  " & ckWh & "   " & _
                     "(TimeOut_Break IS NOT NULL) AND (TimeIn_Break IS NOT NULL) AND (({ fn HOUR(TimeIn_Break) } * 60 + { fn MINUTE(TimeIn_Break) }) " & _
                     "  - ({ fn HOUR(TimeOut_Break) } * 60 + { fn MINUTE(TimeOut_Break) }) > 0) AND (({ fn HOUR(TimeIn_Break) } * 60 + { fn MINUTE(TimeIn_Break) }) " & _
                     "     - ({ fn HOUR(TimeOut_Break) } * 60 + { fn MINUTE(TimeOut_Break) }) < " & Val(P2.Text) & ") ) "
        sqlStr = " and  TAM_TimeDay.WorkDay between '" & ConvertDate(Me.ccbStart.Value) & "' and '" & ConvertDate(Me.ccbEnd.Value) & "' " & ckWh

        sqlStr = "Select     PNM_Cmb1.Cmb1Code +''+  PNM_Cmb1.Cmb1NameT as Cmb1NameT, " & _
            "      ({ fn HOUR(TimeIn_Break) } * 60 + { fn MINUTE(TimeIn_Break) }) - ({ fn HOUR(TimeOut_Break) } * 60 + { fn MINUTE(TimeOut_Break) })   as Cmb3NameT, " & _
            "PNM_Cmb2.Cmb2Code+ '' + PNM_Cmb2.Cmb2NameT as Cmb2NameT  " & _
            "     ,    PNT_Person.PersonCode,PNT_Person.PersonCardID , PNM_Initial.InitialT + '  ' +  PNT_Person.FnameT + '   ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID ,TAM_TimeDay.* " & LoginTime.sqlForm & _
            " INNER JOIN  TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " & _
            LoginTime.L_Wh & " " & sqlStr
        sqlStr = sqlStr & " order by TAM_TimeDay.WorkDay ,PNT_Person.PersonCode,TAM_TimeDay.No_ofShift "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)

    End Sub
    Sub col_Name()

        Dim dr As DataRow
        Dim dt As New System.Data.DataTable
        dt.TableName = "Tcol"
        dt.Columns.Add(New DataColumn("P_ID", GetType(Long)))
        dt.Columns.Add(New DataColumn("ColumnName", GetType(String)))
        ds_.Tables.Add(dt)
        '------------------------------------------------------
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 1
        dr("ColumnName") = TMsg.รหัสพนักงาน
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(1, 0) = " PNT_Person.PersonCode "
        S_W(1, 1) = " PNT_Person "
        S_W(1, 2) = "'"
        S_W(1, 3) = ""
        '------------------------------------------------------
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 2
        dr("ColumnName") = LoginTime.L_Cmb1
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(2, 0) = "  PNM_Cmb1.Cmb1Code  "
        S_W(2, 1) = " PNM_Cmb1 "
        S_W(2, 2) = "'"
        S_W(2, 3) = ""
        '--------------------------------------------------


        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 3
        dr("ColumnName") = LoginTime.L_Cmb2
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(3, 0) = "  PNM_Cmb2.Cmb2Code  "
        S_W(3, 1) = " PNM_Cmb2 "
        S_W(3, 2) = "'"
        S_W(3, 3) = ""
        ' ------------------------------------------
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 4
        dr("ColumnName") = LoginTime.L_Cmb3
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(4, 0) = "  PNM_Cmb3.Cmb3Code  "
        S_W(4, 1) = " PNM_Cmb3 "
        S_W(4, 2) = "'"
        S_W(4, 3) = ""

        '-----------------------------------
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 5
        dr("ColumnName") = LoginTime.L_Cmb4
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(5, 0) = "  PNM_Cmb4.Cmb4Code  "
        S_W(5, 1) = " PNM_Cmb4 "
        S_W(5, 2) = "'"
        S_W(5, 3) = ""
        '-----------------------------------------
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 6
        dr("ColumnName") = LoginTime.L_Cmb5
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(6, 0) = "  PNM_Cmb5.Cmb5Code  "
        S_W(6, 1) = " PNM_Cmb5 "
        S_W(6, 2) = "'"
        S_W(6, 3) = ""
        '---------------------------------
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 7
        dr("ColumnName") = LoginTime.L_Cmb6
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(7, 0) = "  PNM_Cmb6.Cmb6Code  "
        S_W(7, 1) = " PNM_Cmb6 "
        S_W(7, 2) = "'"
        S_W(7, 3) = ""
        '--------------------------------------------------------------------------------------------
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 8
        dr("ColumnName") = "คนต่างชาติ"
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(8, 0) = "PNT_Person.ChkNation"
        S_W(8, 1) = " PNT_Person "
        S_W(8, 2) = ""
        S_W(8, 3) = ""

        dr = ds_.Tables("Tcol").NewRow
        '------
        dr("P_ID") = 9
        dr("ColumnName") = "ตำแหน่ง"
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(9, 0) = "PNM_Position.PositionCode"
        S_W(9, 1) = " PNM_Position "
        S_W(9, 2) = "'"
        S_W(9, 3) = ""


        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 10
        dr("ColumnName") = "ชื่อ "
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(10, 0) = "PNT_Person.FnameT  + '   ' + LnameT  "
        S_W(10, 1) = " PNT_Person "
        S_W(10, 2) = "'"
        S_W(10, 3) = ""
        '-EmpTypeCode
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 11
        dr("ColumnName") = "ประเภทพนักงาน"
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(11, 0) = "PNM_EmpType.EmpTypeCode"
        S_W(11, 1) = " PNM_EmpType "
        S_W(11, 2) = "'"
        S_W(11, 3) = ""

        gexLoanDetail.DropDowns(0).SetDataBinding(ds_, "Tcol")

    End Sub
    Sub NewTable()
        Dim dt As New System.Data.DataTable
        Try
            dt.TableName = "TmpSelect"
            dt.Columns.Add(New DataColumn("P_ID", GetType(Long)))
            dt.Columns(0).AutoIncrement = True
            dt.Columns(0).AutoIncrementStep = 1
            dt.Columns(0).AutoIncrementSeed = 1
            dt.Columns.Add(New DataColumn("Col", GetType(Long)))
            dt.Columns.Add(New DataColumn("Select1", GetType(String)))  'And
            dt.Columns.Add(New DataColumn("Select2", GetType(String)))
            dt.Columns.Add(New DataColumn("Begin", GetType(String)))
            dt.Columns.Add(New DataColumn("End", GetType(String)))
            ds_.Tables.Add(dt)
        Catch ex As Exception
        End Try
        gexLoanDetail.SetDataBinding(ds_, "TmpSelect")
        col_Name()
    End Sub
    Private Sub gexLoanDetail_DropDown(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexLoanDetail.DropDown
        If Trim(gexLoanDetail.GetValue(0) & "") = "" Then
            Exit Sub
        End If
        Select Case (e.Column.Index - 2)
            Case 0, 1
                get_Col(CInt(gexLoanDetail.GetValue(0)))
        End Select
    End Sub


    Sub get_Col(ByVal i As Integer)
        Dim wh As String = LoginTime.L_Wh

        If ck(i) = False Then
            If i = 2 Or i = 3 Or i = 4 Or i = 5 Or i = 6 Or i = 7 Or _
                    i = 9 Or i = 11 Then
                Select Case i

                    Case 9
                        sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname , PositionCode + ''+ PositionNameT as Code  " & LoginTime.sqlForm & wh & _
                            "  order by  " & S_W(i, 0)
                    Case 11
                        sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname , EmpTypeCode + ''+ EmpTypeNameT as Code  From PNM_EmpType " & _
                        "  order by  " & S_W(i, 0)
                    Case Else 'CmbCode
                        sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname  ,  Cmb" & i - 1 & "NameT  as Code" & _
                            " FROM " & S_W(i, 1) & _
                            "  order by  " & S_W(i, 0)
                End Select
                Me.gexLoanDetail.DropDowns(1).Columns(1).Visible = True
                Me.gexLoanDetail.DropDowns(2).Columns(1).Visible = True
            ElseIf i = 1 Then
                sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname " & LoginTime.sqlForm & wh & _
                        "  Order by PNT_Person.PersonCode"
                Me.gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                Me.gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            ElseIf i = 10 Then
                sqlStr = "SELECT   " & S_W(i, 0) & " as Tname FROM " & S_W(i, 1) & _
                    "  order by  " & S_W(i, 0)
                Me.gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                Me.gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            Else
                sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname" & _
                        " FROM " & S_W(i, 1) & _
                        "  order by  " & S_W(i, 0)
                Me.gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                Me.gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            End If
            da_Table.GetDataset(ds_Table, sqlStr, "DataLoad" & i, False)
            Me.gexLoanDetail.DropDowns(1).DataBindings.Clear()
            Me.gexLoanDetail.DropDowns(1).SetDataBinding(ds_Table, "DataLoad" & i)
            Me.gexLoanDetail.DropDowns(2).DataBindings.Clear()
            Me.gexLoanDetail.DropDowns(2).SetDataBinding(ds_Table, "DataLoad" & i)
            ck(i) = True
        Else
            Me.gexLoanDetail.DropDowns(1).DataBindings.Clear()
            Me.gexLoanDetail.DropDowns(1).SetDataBinding(ds_Table, "DataLoad" & i)
            Me.gexLoanDetail.DropDowns(2).DataBindings.Clear()
            Me.gexLoanDetail.DropDowns(2).SetDataBinding(ds_Table, "DataLoad" & i)
        End If


    End Sub

    Function Ckcol(ByVal dr As DataRow) As String
        Dim sBegin As String = CStr(dr("Begin") & "").Replace("'", "''")
        Dim sEnd As String = CStr(dr("End") & "").Replace("'", "''")
        If S_W(dr("col"), 2) & "" = "" Then sBegin = SqlUnquoted(sBegin) : sEnd = SqlUnquoted(sEnd)

        If dr("Begin") & "" <> "" And dr("End") & "" <> "" Then
            Ckcol = " Between " & S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2) & " And  " & S_W(dr("col"), 2) & sEnd & S_W(dr("col"), 2)
        ElseIf dr("Select2") & "" = "" Then
            Ckcol = " = " & S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2)
        Else
            Ckcol = " " & SqlWord(dr, "Select2", SqlOperators) & " " & S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2)
        End If
        If dr("Col") = 8 Then
            Ckcol = Ckcol.Replace("True", "1")
            Ckcol = Ckcol.Replace("False", "0")

        End If
    End Function
    Public Function _Wh() As String
        Dim tmp As String = ""
        Dim wh As String = ""
        'ถ้า select1 กับ select2 และ col อันเดียวกัน OR ถ้า select1 ค่าเดียวกัน
        ' AND  PNT_Pers.TitleID='1' OR PNT_Pers.TitleID='007'
        ' AND  (PNT_Pers.TitleID='1' OR PNT_Pers.TitleID='007')
        For Each dr As DataRow In ds_.Tables("TmpSelect").Rows
            If dr("P_ID") = 1 Then
                wh = S_W(dr("col"), 0) & Ckcol(dr)
                If ds_.Tables("TmpSelect").Rows.Count > 1 Then
                    tmp = SqlWord(dr, "Select1", SqlConnectors)
                    If tmp.Trim = "" Then tmp = " OR "
                End If
            ElseIf wh = "" Then
                wh = S_W(dr("col"), 0) & Ckcol(dr)
                tmp = SqlWord(dr, "Select1", SqlConnectors)
                If tmp.Trim = "" Then tmp = " OR "
            Else
                If dr("Select1") & "" = "" Then
                    wh = wh & " " & tmp & "  " & S_W(dr("col"), 0) & Ckcol(dr)
                Else
                    wh = wh & " " & tmp & " " & S_W(dr("col"), 0) & Ckcol(dr)
                    tmp = SqlWord(dr, "Select1", SqlConnectors)
                    If tmp.Trim = "" Then tmp = " OR "
                End If
            End If
        Next

        If wh <> "" Then
            _Wh = " and ( " & wh & " )"
        End If
    End Function

End Class
