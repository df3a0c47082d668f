' Lets the user choose a company, an optional PNM_Cmb1 group and a date range, then runs a
' time-in/out report filtered by those choices. On load the company list is filled, narrowed by an
' id list that CompanyLish reads from a text file when the file yields one. LoadCm then fills the
' group list for the chosen company, and it runs again whenever the company dropdown closes. Both
' lists share ds_conFig, so each reload clears its own table first. Button1 builds the report's
' filter from the controls' values at click time.
Imports Janus.Windows.GridEX
Imports System.Drawing.Printing
Public Class frmExportCP
    Dim ds_conFig As New DataSet
    Dim da_conFig As New Mydata(adoConn, "", "")
    Dim file1 As IO.FileStream
    Dim r1 As IO.StreamReader

    Private Sub frmExportCP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Clearing keeps rows from piling up on a repeat load; the empty Catch absorbs the
            ' error raised when the table does not exist yet.
            ds_conFig.Tables("COM_Company").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT ID_Company,Company_Code, Company_NameT, Company_NameE  FROM COM_Company " & CompanyLish()
        da_conFig.GetDataset(ds_conFig, sqlStr, "COM_Company", False)
        ' When the file's ids match no company, the list falls back to every company.
        If ds_conFig.Tables("COM_Company").Rows.Count <= 0 Then
            sqlStr = "SELECT ID_Company,Company_Code, Company_NameT, Company_NameE  FROM COM_Company "
            da_conFig.GetDataset(ds_conFig, sqlStr, "COM_Company", False)
        End If

        mcc_Company.SetDataBinding(ds_conFig, "COM_Company")
        ' Preselects the first row's Company_Code, which is column index 1 of the query.
        mcc_Company.Value = ds_conFig.Tables("COM_Company").Rows(0)(1)
        LoadCm()
        ccb1.Value = Now
        ccb2.Value = Now

    End Sub
    ''' <summary>
    ''' Returns a WHERE clause built from the file's first line, e.g. "3, 7" gives " Where
    ''' id_Company in(3,7) ". It returns "" when the file cannot be opened or read, when the line is
    ''' empty, or when any part is not a whole number, e.g. "3,x". In each of those cases the caller
    ''' lists all companies.
    ''' </summary>
    Function CompanyLish() As String
        Try
            file1 = New IO.FileStream("c:\LanvaVia\CompanyLish.txt", IO.FileMode.Open)
            r1 = New IO.StreamReader(file1)
            CompanyLish = ""
            CompanyLish = r1.ReadLine()
            r1.Close()
            file1.Close()
        Catch ex As Exception
            CompanyLish = ""
            Exit Function
        End Try
        If CompanyLish <> "" Then
            Dim ids As New List(Of String)
            For Each part As String In CompanyLish.Split(","c)
                Dim id As Long
                If Not Long.TryParse(part.Trim(), id) Then
                    CompanyLish = ""
                    Exit Function
                End If
                ' Writing each id back from the parsed Long puts only digits into the SQL.
                ids.Add(id.ToString(Globalization.CultureInfo.InvariantCulture))
            Next
            CompanyLish = " Where id_Company in(" & String.Join(",", ids) & ") "
        Else
            CompanyLish = ""
        End If
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SQLW As String = ""
        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
        cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\rptTimeProcessDayByEmp2_TimeIN_OUTCP.rpt"
        ' Doubling single quotes keeps the company name valid inside the formula's quoted string.
        cry1.Formulas(1) = "TXT_Company = '" & Replace(mcc_Company.Text, "'", "''") & "'"
        ' An empty group box means all groups. Otherwise a Cmb1ID filter is added. Both branches
        ' keep only days with Ck_Day_Dec=0, and BETWEEN includes both end dates.
        If mcc1.Text = "" Then
            SQLW = " Where  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  and  PNT_Person.CompanyID = " & CLng(mcc_Company.Value) & " and  (TAM_TimeDay.Ck_Day_Dec=0 and TAM_TimeDay.WorkDay BETWEEN '" & M_Num.ConvertDate(ccb1.Value) & "' AND '" & M_Num.ConvertDate(ccb2.Value) & "')" & " Order by   PNM_Cmb1.Cmb1NameT, PNT_Person.PersonCode ,TAM_TimeDay.WorkDay  "
        Else
            SQLW = " Where  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  and  PNT_Person.CompanyID = " & CLng(mcc_Company.Value) & " and  PNT_Person.Cmb1ID =" & CLng(mcc1.Value) & "  and  (TAM_TimeDay.Ck_Day_Dec=0 and TAM_TimeDay.WorkDay BETWEEN '" & M_Num.ConvertDate(ccb1.Value) & "' AND '" & M_Num.ConvertDate(ccb2.Value) & "')" & " Order by   PNM_Cmb1.Cmb1NameT, PNT_Person.PersonCode ,TAM_TimeDay.WorkDay  "
        End If
        ' Because every join is INNER, a person missing any lookup row or time-day row is left out
        ' of the report.
        cry1.SQLQuery = "  FROM            PNT_Person AS PNT_Person INNER JOIN      PNM_Cmb4 AS PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN      PNM_Cmb2 AS PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN    PNM_Cmb5 AS PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN    PNM_Cmb6 AS PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN    PNM_Initial AS PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN    PNM_Cmb1 AS PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN     TAM_TimeDay AS TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID INNER JOIN    PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID INNER JOIN   PNM_Cmb3 AS PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID  " & SQLW
        ' Setting Action runs the report with the settings assigned above.
        cry1.Action = 1
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub

    Private Sub mcc_Company_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_Company.Click

    End Sub

    Private Sub mcc_Company_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_Company.CloseUp
        ' Reloads the groups so mcc1 lists only groups of the newly chosen company.
        LoadCm()
    End Sub
    Sub LoadCm()
        ' Clearing the text drops a group chosen for the previous company, so Button1 treats the
        ' filter as all groups.
        mcc1.Text = ""
        Try
            ds_conFig.Tables("CM1").Clear()
        Catch ex As Exception
        End Try
        If mcc_Company.Text <> "" Then
            sqlStr = "SELECT  Distinct  PNM_Cmb1.Cmb1Code as Code, PNM_Cmb1.Cmb1NameT as NameT , PNM_Cmb1.Cmb1ID as ID  FROM   PNM_Cmb1 INNER JOIN    PNT_Person ON PNM_Cmb1.Cmb1ID = PNT_Person.Cmb1ID  Where PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  and  PNT_Person.CompanyID = " & CLng(mcc_Company.Value)
        Else
            ' With no company chosen, this keeps the same columns but matches only a group whose
            ' id is 0.
            sqlStr = "SELECT    PNM_Cmb1.Cmb1Code as Code, PNM_Cmb1.Cmb1NameT as NameT , PNM_Cmb1.Cmb1ID as ID  FROM   PNM_Cmb1    Where    PNM_Cmb1.Cmb1ID  = 0"
        End If

        da_conFig.GetDataset(ds_conFig, sqlStr, "CM1", False)
        mcc1.SetDataBinding(ds_conFig, "CM1")
    End Sub
End Class
