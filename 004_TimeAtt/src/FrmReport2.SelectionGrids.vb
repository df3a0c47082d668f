Partial Public Class FrmReport2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The selection grids of FrmReport: rows of TmpSelect (gexLoanDetail) and ticked employee types
    ''' (gexEmptype) narrow the people a report reads, through _Wh and empType.
    ''' </summary>
    Public ds_ As New DataSet
    Private S_W(30, 3) As String
    Private LoadTableMaster As New ConnLoadTableMaster

    Private Sub FrmReport2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtReportName.Text = rpt_Name
        NewTable()
        LoadGroups()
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
    ''' Returns " and ( ... ) " holding one OR term per checked type, for adding to an existing
    ''' WHERE clause. It returns "" when nothing is checked, so no type filter is applied.
    ''' </summary>
    Public Function empType() As String


        Dim typeWhere As String = ""
        Dim rs As DataRow
        For Each rs In ds_.Tables("PNM_EmpType").Rows
            If rs.Item("CK") = True Then
                If typeWhere = "" Then
                    typeWhere = " PNT_Person.EmpTypeID= " & rs.Item("EmpTypeID")
                Else
                    typeWhere = typeWhere & " or PNT_Person.EmpTypeID= " & rs.Item("EmpTypeID")
                End If
            End If
        Next
        If typeWhere <> "" Then
            typeWhere = " and ( " & typeWhere & ") "
        End If

        Return typeWhere
    End Function

    ''' <summary>
    ''' Creates the TmpSelect grid table in ds_ and binds the three selection grids. ds_ and
    ''' LoadTableMaster must be set before this is called.
    ''' </summary>
    Sub NewTable()
        Dim dt As New DataTable
        ' On a second call, adding a table named TmpSelect again throws. The error is swallowed,
        ' so the existing table is bound and rows already in it are kept.
        Try
            dt.TableName = "TmpSelect"
            dt.Columns.Add(New DataColumn("P_ID", GetType(Long)))
            ' P_ID numbers new rows 1, 2, 3 and so on.
            dt.Columns(0).AutoIncrement = True
            dt.Columns(0).AutoIncrementStep = 1
            dt.Columns(0).AutoIncrementSeed = 1
            dt.Columns.Add(New DataColumn("Col", GetType(Long)))
            dt.Columns.Add(New DataColumn("Select1", GetType(String)))
            dt.Columns.Add(New DataColumn("Select2", GetType(String)))
            dt.Columns.Add(New DataColumn("Begin", GetType(String)))
            dt.Columns.Add(New DataColumn("End", GetType(String)))

            ds_.Tables.Add(dt)
        Catch ex As Exception

        End Try
        gexLoanDetail.SetDataBinding(ds_, "TmpSelect")

        col_Name()

        ' TAM_ReportCase must be loaded into ds_ first, because the grid binds to it by table
        ' name.
        LoadTableMaster.TAM_ReportCase(ds_, Case_)
        gexTableL.SetDataBinding(ds_, "TAM_ReportCase")
        ' PNM_EmpType is filled through da_Table before gexEmptype binds to it by name.
        LoadTableMaster.PNM_EmpType(ds_, da_Table)
        gexEmptype.SetDataBinding(ds_, "PNM_EmpType")
    End Sub

End Class
