Imports System.Data.SqlClient
Imports System.Windows.Forms
#Disable Warning BC42016 ' มีการแปลงโดยนัยจาก 'Double' ไปยัง 'Single'
Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form
#Enable Warning BC42016 ' มีการแปลงโดยนัยจาก 'Double' ไปยัง 'Single'


    Private Sub gexLoanDetail_DropDown(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexLoanDetail.DropDown
        If Trim(gexLoanDetail.GetValue(0) & "") = "" Then
            Exit Sub
        End If
        Select Case e.Column.Index
            Case 2, 3
                get_Col(gexLoanDetail.GetValue(0))

            Case Else

        End Select
    End Sub

    Sub get_Col(ByVal i As Integer)
        Dim _Wh As String
        If CheckBox10.Checked = True Then
            _Wh = LoginTime.L_Wh_NoResig
        Else
            _Wh = LoginTime.L_Wh
        End If
        If ck(i) = False Then
            If i = 2 Or i = 3 Or i = 4 Or i = 5 Or i = 6 Or i = 7 Or i = 9 Or i = 11 Or i = 12 Then
                If i = 9 Then
                    sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname , PositionCode + ''+ PositionNameT as Code  " & LoginTime.sqlForm & _Wh & "  order by  " & S_W(i, 0)
                Else
                    sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname  ,  Cmb" & i - 1 & "NameT  as Code FROM " & S_W(i, 1) & "  order by  " & S_W(i, 0)
                End If
                If i = 11 Then
                    sqlStr = "SELECT Distinct PNM_JG.JG as Tname  ,  PNM_JG.JG  as Code FROM  PNM_JG  order by PNM_JG.JG "
                End If

                If i = 12 Then
                    sqlStr = " SELECT DISTINCT  TAM_Shifttemplate.Shifttemplate_Name  as Tname, TAM_Shifttemplate.Shifttemplate_Name as Code  FROM  TAP_DataTime INNER JOIN  TAM_Shifttemplate ON  TAP_DataTime.ID_Shifttemplate =  TAM_Shifttemplate.ID_Shifttemplate  Where TAM_Shifttemplate.ID_Company  = " & LoginTime.ID_Company
                End If
                gexLoanDetail.DropDowns(1).Columns(1).Visible = True
                gexLoanDetail.DropDowns(2).Columns(1).Visible = True
            ElseIf i = 1 Then
                sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname " & LoginTime.sqlForm & _Wh & "  Order by PNT_Person.PersonCode"
                gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            ElseIf i = 10 Then
                sqlStr = "SELECT   " & S_W(i, 0) & " as Tname FROM " & S_W(i, 1) & _Wh & "  order by  " & S_W(i, 0)
                gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            Else
                sqlStr = "SELECT Distinct " & S_W(i, 0) & " as Tname FROM " & S_W(i, 1) & "  order by  " & S_W(i, 0)
                gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            End If

            da_Table.GetDataset(ds_Table, sqlStr, "DataLoad" & i, False)

            gexLoanDetail.DropDowns(1).DataBindings.Clear()
            gexLoanDetail.DropDowns(1).SetDataBinding(ds_Table, "DataLoad" & i)
            gexLoanDetail.DropDowns(2).DataBindings.Clear()
            gexLoanDetail.DropDowns(2).SetDataBinding(ds_Table, "DataLoad" & i)
            ck(i) = True

        Else
            gexLoanDetail.DropDowns(1).DataBindings.Clear()
            gexLoanDetail.DropDowns(1).SetDataBinding(ds_Table, "DataLoad" & i)
            gexLoanDetail.DropDowns(2).DataBindings.Clear()
            gexLoanDetail.DropDowns(2).SetDataBinding(ds_Table, "DataLoad" & i)
        End If
    End Sub

    Function _Wh() As String
        Dim Wh_ As String, txt As String = ""
        Dim SelRow As DataRow
        For Each SelRow In ds_.Tables("TmpSelect").Rows
            If SelRow("P_ID") = 1 Then '(+) select
                Wh_ = S_W(SelRow("col"), 0) & Ckcol(SelRow)
                If ds_.Tables("TmpSelect").Rows.Count > 1 Then
                    txt = SqlWord(SelRow, "Select1", SqlConnectors)
                    If txt.Trim = "" Then
                        txt = " OR "
                    End If
                End If
            Else  '(-) select
                If Wh_ = "" Then
                    Wh_ = S_W(SelRow("col"), 0) & Ckcol(SelRow)

                    txt = SqlWord(SelRow, "Select1", SqlConnectors)
                    If txt.Trim = "" Then
                        txt = " OR "
                    End If
                Else
                    If SelRow("Select1") & "" = "" Then
                        Wh_ = Wh_ & " " & txt & "  " & S_W(SelRow("col"), 0) & Ckcol(SelRow)
                    Else
                        Wh_ = Wh_ & " " & txt & " " & S_W(SelRow("col"), 0) & Ckcol(SelRow)
                        txt = SqlWord(SelRow, "Select1", SqlConnectors)
                        If txt.Trim = "" Then
                            txt = " OR "
                        End If
                    End If
                End If
            End If
        Next
        If Wh_ <> "" Then
            _Wh = " and ( " & Wh_ & " )"
        End If
    End Function
    Function Ckcol(ByVal dr As DataRow) As String
        If dr("Begin") & "" <> "" And dr("End") & "" <> "" Then
            Ckcol = " Between " & QuoteValue(dr, "Begin") & " And  " & QuoteValue(dr, "End")

        ElseIf dr("Select2") & "" = "" Then
            Ckcol = " = " & QuoteValue(dr, "Begin")
        Else
            Ckcol = " " & SqlWord(dr, "Select2", SqlOperators) & " " & QuoteValue(dr, "Begin")
        End If
        If dr("Col") = 8 Then
            Ckcol = Ckcol.Replace("True", "1")
            Ckcol = Ckcol.Replace("False", "0")
        End If
    End Function
    Private Function QuoteValue(ByVal dr As DataRow, ByVal field As String) As String
        Dim q As String = S_W(dr("col"), 2) & ""
        Dim v As String = dr(field) & ""
        If q = "'" Then
            v = v.Replace("'", "''")
        Else
            v = SqlUnquoted(v)
        End If
        Return q & v & q
    End Function

    ''' <summary>
    ''' Lists the columns a selection row can filter on (table Tcol) and sets S_W(i, 0) to the SQL column,
    ''' S_W(i, 1) to its table and S_W(i, 2) to the quote its values take; get_Col reads the same numbers.
    ''' </summary>
    Public Sub col_Name()
        Dim dt As New DataTable
        dt.TableName = "Tcol"
        dt.Columns.Add(New DataColumn("P_ID", GetType(Long)))
        dt.Columns.Add(New DataColumn("ColumnName", GetType(String)))
        ds_.Tables.Add(dt)
        AddCol(1, TMsg.รหัสพนักงาน, " PNT_Person.PersonCode ", " PNT_Person ", "'")
        AddCol(2, LoginTime.L_Cmb1, "  PNM_Cmb1.Cmb1Code  ", " PNM_Cmb1 ", "'")
        AddCol(3, LoginTime.L_Cmb2, "  PNM_Cmb2.Cmb2Code  ", " PNM_Cmb2 ", "'")
        AddCol(4, LoginTime.L_Cmb3, "  PNM_Cmb3.Cmb3Code  ", " PNM_Cmb3 ", "'")
        AddCol(5, LoginTime.L_Cmb4, "  PNM_Cmb4.Cmb4Code  ", " PNM_Cmb4 ", "'")
        AddCol(6, LoginTime.L_Cmb5, "  PNM_Cmb5.Cmb5Code  ", " PNM_Cmb5 ", "'")
        AddCol(7, LoginTime.L_Cmb6, "  PNM_Cmb6.Cmb6Code  ", " PNM_Cmb6 ", "'")
        AddCol(8, "คนต่างชาติ", "PNT_Person.ChkNation", " PNT_Person ", "")
        AddCol(9, "ตำแหน่ง", "PNM_Position.PositionCode", " PNM_Position ", "'")
        AddCol(10, "ชื่อ ", "PNT_Person.FnameT  + '   ' + LnameT  ", " PNT_Person ", "'")
        AddCol(11, "JG", "PNM_JG.JG", " PNM_JG ", "'")
        AddCol(12, "กะ", "TAM_Shifttemplate.Shifttemplate_Name", " TAM_Shifttemplate ", "'")
    End Sub

    Private Sub AddCol(ByVal id As Integer, ByVal name As String, ByVal col As String, ByVal table As String, ByVal quote As String)
        Dim dr As DataRow = ds_.Tables("Tcol").NewRow
        dr("P_ID") = id
        dr("ColumnName") = name
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(id, 0) = col
        S_W(id, 1) = table
        S_W(id, 2) = quote
        S_W(id, 3) = ""
    End Sub

    ''' <summary>
    ''' Opens on today's range with the caller's report name, then loads the group settings and the
    ''' pickers, builds the selection grids (NewTable also fills S_W through col_Name) and brings the
    ''' report's own choices into the window.
    ''' </summary>
    Private Sub FrmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb1.Value = Now
        ccb2.Value = Now
        txtReportName.Text = rpt_Name
        AddGroup()
        Load_DataSelect()
        NewTable()
        ReportLayout()
    End Sub

    Sub Load_DataSelect()

        LoadTableMaster.TAM_GroupReport(ds_Table, da_Table)
        mcc_GroupReport.SetDataBinding(ds_Table, "TAM_GroupReport")
        If ds_Table.Tables("TAM_GroupReport").Rows.Count > 0 Then
            mcc_GroupReport.Value = ds_Table.Tables("TAM_GroupReport").Rows(0).Item("P_Name")
        End If
        LoadTableMaster.TAM_JobOT(ds_Table, da_Table)
        CmJobOT.SetDataBinding(ds_Table, "TAM_JobOT")

    End Sub
    'ADDGroup
    Sub AddGroup()
        If Ck_TypeProgram_Telrovik = 2 Or Ck_TypeProgram_Telrovik = 3 Then
            Try
                ds_Table.Tables("ckTAM_GroupReport").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  * FROM TAM_GroupReport  Where Group1='2' and  ID_Company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "ckTAM_GroupReport", False)
            If ds_Table.Tables("ckTAM_GroupReport").Rows.Count > 0 Then
            Else
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into TAM_GroupReport(ID_Company,Group1,Group2,Group3)  Values (" & LoginTime.ID_Company & ",'2','','') "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
            End If
            Try
                ds_Table.Tables("ckTAM_GroupReport").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  * FROM TAM_GroupReport  Where Group1='1' and  ID_Company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "ckTAM_GroupReport", False)
            If ds_Table.Tables("ckTAM_GroupReport").Rows.Count > 0 Then
            Else
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into TAM_GroupReport(ID_Company,Group1,Group2,Group3)  Values (" & LoginTime.ID_Company & ",'1','','') "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
            End If
            Try
                ds_Table.Tables("ckTAM_GroupReport").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT  * FROM TAM_GroupReport  Where Group1='1' and   Group2='2'  and  ID_Company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "ckTAM_GroupReport", False)
            If ds_Table.Tables("ckTAM_GroupReport").Rows.Count > 0 Then
            Else
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into TAM_GroupReport(ID_Company,Group1,Group2,Group3)  Values (" & LoginTime.ID_Company & ",'1','2','') "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
    End Sub
    Sub Ck100()
        Dim g As Graphics = Me.CreateGraphics
        If g.DpiX <= 100 And g.DpiY <= 100 Then
            ' 96 DPI
        Else
            ' large DPI
            Me.Height += 50
            Me.Width += 110
        End If
        g.Dispose()

    End Sub

End Class
