' Edits one settings row of TAM_SetManHour, which holds ten L and ten T text columns, for the
' logged-in company. When Case_ is 1 it edits the row for company 0 instead. On load the form
' reads the row and, if none exists, first inserts one keyed by company, so later updates always
' have a row to hit. Saving writes every box back in a single parameterized UPDATE. Case_ must be
' set before the form loads, because every query branches on it.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Color
Public Class frmsetManHour

    ''' <summary>
    ''' Reused by every LoadNavigation call, which clears it before refilling the "Navigation"
    ''' table.
    ''' </summary>
    Dim ds_Navigation As DataSet = New DataSet
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' When set to 1, all reads, inserts and updates target ID_Company=0 instead of the login
    ''' company.
    ''' </summary>
    Public Case_ As Integer = 0
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the "Navigation" table with the selected company's TAM_SetManHour rows.
    ''' </summary>
    Public Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()
        sqlStr = "SELECT   *  FROM TAM_SetManHour  Where ID_Company=" & LoginTime.ID_Company & "  "
        ' Replaces the whole query rather than adding a condition, so the login company is ignored
        ' entirely.
        If Case_ = 1 Then
            sqlStr = "SELECT   *  FROM TAM_SetManHour  Where ID_Company=0 "
        End If
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)

    End Sub

    Private Sub frmsetManHour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        LoadNavigation()
        ' With no row yet, an empty one is inserted and reloaded so that Rows(0) below exists.
        If ds_Navigation.Tables("Navigation").Rows.Count <= 0 Then
            Add_Data()
            LoadNavigation()
        End If
        With ds_Navigation.Tables("Navigation").Rows(0)

            ' Appending "" turns a DBNull column into an empty string instead of failing on
            ' assignment to Text.
            L1.Text = .Item("L1") & ""
            L2.Text = .Item("L2") & ""
            L3.Text = .Item("L3") & ""
            L4.Text = .Item("L4") & ""
            L5.Text = .Item("L5") & ""
            L6.Text = .Item("L6") & ""
            L7.Text = .Item("L7") & ""
            L8.Text = .Item("L8") & ""
            L9.Text = .Item("L9") & ""
            L10.Text = .Item("L10") & ""
            T1.Text = .Item("T1") & ""
            T2.Text = .Item("T2") & ""
            T3.Text = .Item("T3") & ""
            T4.Text = .Item("T4") & ""
            T5.Text = .Item("T5") & ""
            T6.Text = .Item("T6") & ""
            T7.Text = .Item("T7") & ""
            T8.Text = .Item("T8") & ""
            T9.Text = .Item("T9") & ""
            T10.Text = .Item("T10") & ""

        End With
    End Sub

    ''' <summary>
    ''' Inserts a row that sets only ID_Company and leaves every L and T column to its database
    ''' default.
    ''' </summary>
    Sub Add_Data()
        cExecute = New connExecute("")
        cmdsqlStr = " INSERT INTO TAM_SetManHour(ID_Company) VALUES(?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
        If Case_ = 1 Then
            cExecute.sqlParameter_Value("@p1", "NM", 0)
        End If
        cExecute.ExecuteNonQuery()
    End Sub

    Sub UP_data()
        cExecute = New connExecute("")
        ' The twenty ? placeholders are positional, so the parameters below must be added in this
        ' exact order: L1 to L10, then T1 to T10.
        cmdsqlStr = " update TAM_SetManHour set  L1=?,L2=?,L3=?,L4=?,L5=?,L6=?,L7=?,L8=?,L9=?,L10=?,T1=?,T2=?, T3=?, T4=?, T5=?, T6=?, T7=?, T8=?, T9=?, T10=?    Where ID_Company=" & LoginTime.ID_Company
        If Case_ = 1 Then
            ' The WHERE clause matches by company only, so every row that company has gets the
            ' same values.
            cmdsqlStr = " update TAM_SetManHour set  L1=?,L2=?,L3=?,L4=?,L5=?,L6=?,L7=?,L8=?,L9=?,L10=?,T1=?,T2=?, T3=?, T4=?, T5=?, T6=?, T7=?, T8=?, T9=?, T10=?    Where ID_Company=0"
        End If

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' Appending "" passes an empty string rather than Nothing for a blank box.
        cExecute.sqlParameter_Value("@p1", "NV", L1.Text & "")
        cExecute.sqlParameter_Value("@p2", "NV", L2.Text & "")
        cExecute.sqlParameter_Value("@p3", "NV", L3.Text & "")
        cExecute.sqlParameter_Value("@p4", "NV", L4.Text & "")
        cExecute.sqlParameter_Value("@p5", "NV", L5.Text & "")
        cExecute.sqlParameter_Value("@p6", "NV", L6.Text & "")
        cExecute.sqlParameter_Value("@p7", "NV", L7.Text & "")
        cExecute.sqlParameter_Value("@p8", "NV", L8.Text & "")
        cExecute.sqlParameter_Value("@p9", "NV", L9.Text & "")
        cExecute.sqlParameter_Value("@p10", "NV", L10.Text & "")
        cExecute.sqlParameter_Value("@p11", "NV", T1.Text & "")
        cExecute.sqlParameter_Value("@p12", "NV", T2.Text & "")
        cExecute.sqlParameter_Value("@p13", "NV", T3.Text & "")
        cExecute.sqlParameter_Value("@p14", "NV", T4.Text & "")
        cExecute.sqlParameter_Value("@p15", "NV", T5.Text & "")
        cExecute.sqlParameter_Value("@p16", "NV", T6.Text & "")
        cExecute.sqlParameter_Value("@p17", "NV", T7.Text & "")
        cExecute.sqlParameter_Value("@p18", "NV", T8.Text & "")
        cExecute.sqlParameter_Value("@p19", "NV", T9.Text & "")
        cExecute.sqlParameter_Value("@p20", "NV", T10.Text & "")

        cExecute.ExecuteNonQuery()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        UP_data()
        ' The confirmation is shown after UP_data returns, with no check of how many rows were
        ' changed.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
    End Sub
    Sub LoadLang()
        ' Only the English case sets captions. For any other language the designer text stays.
        If Lang = "E" Then
            Button1.Text = "Save"
            Button2.Text = "Close"
            Me.Text = "Setting report Manhour"
            Label1.Text = "Leave Name"
            Label2.Text = "Config Leave"
            Label4.Text = "EX: Config Leave Name and setting Leave order 1=  I1+D1   "
            Label5.Text = "EX: I9+D9  + I12 + D12   note. Leave order 9 and 12 (sum)"
            Label3.Text = "I=leave with pay  , D=leave without pay "

        End If

    End Sub
End Class
