' Shows one person's per-day special allowance amounts in a grid, lets the user edit them, and
' writes the changes to TAP_SpecialDay. Before the form loads, the caller must set Ds with a
' "DataLoad" table of work days and must set TmpPersonID. load_Data builds the grid table
' "TmpTime" inside Ds, with one row per work day. It fills each row from any existing
' TAP_SpecialDay record and marks whether a record exists. SaveData turns the edited rows into
' deletes, updates or inserts inside one transaction.
Imports System.Data
Imports System.Data.SqlClient
Public Class frmAddSp3ByDay
    Public TS As Date
    Public TE As Date
    Public TmpPersonID As Integer
    ''' <summary>
    ''' Serves as the loop variable over the "DataLoad" rows in load_Data.
    ''' </summary>
    Dim dr As DataRow
    Public Ds As DataSet
    Public tmpName As String
    Public Sub New()
        MyBase.New()
        tmpName = ""
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' For English, replaces the form title and captions. For any other Lang value, it keeps the
    ''' designer title and appends tmpName to it. In both cases, grid columns 8–10 get the LoginTime
    ''' names with a second-shift suffix.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then

            Me.Text = "Special allowance  " & Me.tmpName
            Label1.Text = "Amount"
            grd_Detail.Tables(0).Columns("Column2").Caption = "Date"
            grd_Detail.Tables(0).Columns("Column3").Caption = "Shift"
            grd_Detail.Tables(0).Columns("Column4").Caption = "Time IN"
            grd_Detail.Tables(0).Columns("Column5").Caption = "Time Out"
            grd_Detail.RootTable.Columns(8).Caption = LoginTime.Name_Special1 & "(Shift 2)"
            grd_Detail.RootTable.Columns(9).Caption = LoginTime.Name_Special2 & "(Shift 2)"
            grd_Detail.RootTable.Columns(10).Caption = LoginTime.Name_Special3 & "(Shift 2)"


            btnexit.Text = "Save"

        Else
            Me.Text = Me.Text & " " & Me.tmpName
            grd_Detail.RootTable.Columns(8).Caption = LoginTime.Name_Special1 & "(กะที่ 2)"
            grd_Detail.RootTable.Columns(9).Caption = LoginTime.Name_Special2 & "(กะที่ 2)"
            grd_Detail.RootTable.Columns(10).Caption = LoginTime.Name_Special3 & "(กะที่ 2)"

        End If
    End Sub
    ''' <summary>
    ''' LoadLang runs before load_Data, so the captions are in place when the grid is bound.
    ''' </summary>
    Private Sub frmAddSp3ByDay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()

        grd_Detail.RootTable.Columns(5).Caption = LoginTime.Name_Special1
        grd_Detail.RootTable.Columns(6).Caption = LoginTime.Name_Special2
        grd_Detail.RootTable.Columns(7).Caption = LoginTime.Name_Special3

        load_Data()


        r1.Text = LoginTime.Name_Special1
        r2.Text = LoginTime.Name_Special2
        r3.Text = LoginTime.Name_Special3

        ' When TypeProcess is 307, the radio buttons and bulk-set controls are hidden. The grid
        ' moves up into their space, and columns are recaptioned by key rather than by index.
        If LoginTime.TypeProcess = 307 Then
            r1.Visible = False
            r2.Visible = False
            r3.Visible = False

            grd_Detail.Top = 5
            grd_Detail.Height = grd_Detail.Height + 25
            grd_Detail.RootTable.Columns("Column6").Caption = "ค่ากะ"
            grd_Detail.RootTable.Columns("Column7").Caption = "ค่าอาหาร"
            grd_Detail.RootTable.Columns("Column8").Caption = "ค่าอาหารโอที"

            grd_Detail.RootTable.Columns("Column9").Caption = M_Declared.LoginTime.Name_Special1
            grd_Detail.RootTable.Columns("Column10").Caption = M_Declared.LoginTime.Name_Special2
            grd_Detail.RootTable.Columns("Column11").Caption = M_Declared.LoginTime.Name_Special3
            Me.Label1.Visible = False
            Me.txtB.Visible = False
            Me.Button3.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Needs Ds to be non-null and to hold a "DataLoad" table with WorkDay, ShiftCode, TimeIN and
    ''' TimeOut columns.
    ''' </summary>
    Public Sub load_Data()
        Dim rs As New Mydata(adoConn, "", "")
        Dim dr1 As DataRow
        Dim dt As New DataTable
        Try
            dt.TableName = "TmpTime"
            dt.Columns.Add(New DataColumn("P_ID", GetType(System.Int64)))
            dt.Columns(0).AutoIncrement = True
            dt.Columns(0).AutoIncrementStep = 1
            dt.Columns(0).AutoIncrementSeed = 1
            dt.Columns.Add(New DataColumn("T_Date", GetType(System.String)))
            dt.Columns.Add(New DataColumn("WorkDate", GetType(System.DateTime)))
            dt.Columns.Add(New DataColumn("T_1", GetType(System.String)))
            dt.Columns.Add(New DataColumn("T_2", GetType(System.String)))
            dt.Columns.Add(New DataColumn("T_3", GetType(System.String)))

            dt.Columns.Add(New DataColumn("S_1", GetType(System.Double)))
            dt.Columns.Add(New DataColumn("S_2", GetType(System.Double)))
            dt.Columns.Add(New DataColumn("S_3", GetType(System.Double)))

            dt.Columns.Add(New DataColumn("S_4", GetType(System.Double)))
            dt.Columns.Add(New DataColumn("S_5", GetType(System.Double)))
            dt.Columns.Add(New DataColumn("S_6", GetType(System.Double)))
            dt.Columns.Add(New DataColumn("ck", GetType(System.Int32)))
            dt.Columns.Add(New DataColumn("Id_Special", GetType(System.Double)))
            ' On a second call "TmpTime" already exists, so Add throws. The empty Catch swallows
            ' it and the existing table is reused.
            Ds.Tables.Add(dt)

        Catch ex As Exception


        End Try
        Try
            ' Empties the grid table so a reload does not append duplicate days.
            Ds.Tables("TmpTime").Clear()
        Catch ex As Exception

        End Try
        For Each dr In Ds.Tables("DataLoad").Rows
            dr1 = Ds.Tables("TmpTime").NewRow
            ' A WorkDay of 5 March 2024 becomes "05/Mar/24". Times use 24-hour "HH:mm", so 1:05 pm
            ' shows as "13:05".
            dr1("T_Date") = Format(dr("WorkDay").date, "dd/MMM/yy")
            dr1("WorkDate") = dr("WorkDay").date
            dr1("T_1") = dr("ShiftCode")
            ' Blank or null times leave T_2 and T_3 as DBNull instead of failing in Format.
            If Trim(dr("TimeIN") & "") <> "" Then dr1("T_2") = Format(dr("TimeIN"), "HH:mm")
            If Trim(dr("TimeOut") & "") <> "" Then dr1("T_3") = Format(dr("TimeOut"), "HH:mm")

            Try
                ' Clears the per-day lookup table so that Rows(0) below can only be this day's
                ' record.
                Ds.Tables("ck").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT * FROM  TAP_SpecialDay  Where personID=" & TmpPersonID & " and  Special_Date ='" & ConvertDate(dr("WorkDay")) & "'"
            rs.GetDataset(Ds, sqlStr, "ck", False)
            ' ck is 1 when a record already exists for this person and day, and 0 when none
            ' exists. SaveData uses this flag to choose delete/update or insert. When several
            ' records match, only the first is read.
            If Ds.Tables("ck").Rows.Count > 0 Then
                dr1("S_1") = Val(Ds.Tables("ck").Rows(0)("Special_F1") & "")
                dr1("S_2") = Val(Ds.Tables("ck").Rows(0)("Special_F2") & "")
                dr1("S_3") = Val(Ds.Tables("ck").Rows(0)("Special_F3") & "")

                dr1("S_4") = Val(Ds.Tables("ck").Rows(0)("Special_F1_S2") & "")
                dr1("S_5") = Val(Ds.Tables("ck").Rows(0)("Special_F2_S2") & "")
                dr1("S_6") = Val(Ds.Tables("ck").Rows(0)("Special_F3_S2") & "")
                dr1("Id_Special") = Val(Ds.Tables("ck").Rows(0)("Id_Special") & "")
                dr1("ck") = 1
            Else
                dr1("ck") = 0
            End If

            Ds.Tables("TmpTime").Rows.Add(dr1)


        Next
        ' Marks every loaded row Unchanged, so only rows the user edits later show up as
        ' ModifiedCurrent in SaveData.
        Ds.Tables("TmpTime").AcceptChanges()
        grd_Detail.SetDataBinding(Ds, "TmpTime")

    End Sub

    ''' <summary>
    ''' The form closes even if the save failed and showed its warning.
    ''' </summary>
    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        SaveData()
        Me.Close()

    End Sub
    Public Sub SaveData()
        Dim myView As DataView
        Dim i As Integer
        ' Pushes any cell still being edited into the DataTable before the row states are read.
        grd_Detail.UpdateData()
        Try

            myView = New DataView
            myView = New DataView(Ds.Tables("TmpTime"))
            ' Only rows edited since load_Data's AcceptChanges are written, so untouched days
            ' cause no database work.
            myView.RowStateFilter = DataViewRowState.ModifiedCurrent

            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' All statements share one transaction. Commit is reached only if no statement throws.
            For i = 0 To myView.Count - 1
                Dim ck As Boolean
                If myView.Item(i)("ck") = 1 Then
                    '///กรณีลบ
                    ck = Val(myView.Item(i)("S_1") & "") = 0 And Val(myView.Item(i)("S_2") & "") = 0 And Val(myView.Item(i)("S_3") & "") = 0 And _
                                   Val(myView.Item(i)("S_4") & "") = 0 And Val(myView.Item(i)("S_5") & "") = 0 And Val(myView.Item(i)("S_6") & "") = 0
                    ' For an existing record, all six amounts being zero (Val of an empty value is
                    ' 0) deletes it. Any non-zero amount updates all six fields instead.
                    If ck = True Then
                        cmdsqlStr = "Delete From TAP_SpecialDay  Where Id_Special=" & myView.Item(i)("Id_Special")
                    Else
                        cmdsqlStr = "Update TAP_SpecialDay set Special_F1=" & Val(myView.Item(i)("S_1") & "") & ",Special_F2=" & Val(myView.Item(i)("S_2") & "") & ",Special_F3=" & Val(myView.Item(i)("S_3") & "") & ",Special_F1_S2=" & Val(myView.Item(i)("S_4") & "") & ",Special_F2_S2=" & Val(myView.Item(i)("S_5") & "") & ",Special_F3_S2=" & Val(myView.Item(i)("S_6") & "") & _
                        "    Where Id_Special=" & myView.Item(i)("Id_Special")

                    End If


                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                End If
                ' Inserts only new days with at least one non-zero amount. For example, ck 0 with
                ' S_2 = 50 inserts, while ck 0 with every amount at 0 writes nothing. Rows with ck
                ' 1 always fail this test, so they are never inserted twice.
                ck = myView.Item(i)("ck") = 0 And (Val(myView.Item(i)("S_1") & "") <> 0 Or Val(myView.Item(i)("S_2") & "") <> 0 Or Val(myView.Item(i)("S_3") & "") <> 0 Or _
                              Val(myView.Item(i)("S_4") & "") <> 0 Or Val(myView.Item(i)("S_5") & "") <> 0 Or Val(myView.Item(i)("S_6") & "") <> 0)

                If ck = True Then
                    ' The placeholders are positional, so the parameters below must be added in
                    ' the same order as the column list.
                    cmdsqlStr = "INSERT INTO TAP_SpecialDay(PersonID,Special_Date,Special_F1,Special_F2,Special_F3,Special_F1_S2,Special_F2_S2,Special_F3_S2)  values(?,?,?,?,?,?,?,?) "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
                    cExecute.sqlParameter_Value("@p2", "D", myView.Item(i)("WorkDate").date)
                    cExecute.sqlParameter_Value("@p3", "DO", Val(myView.Item(i)("S_1") & ""))
                    cExecute.sqlParameter_Value("@p4", "DO", Val(myView.Item(i)("S_2") & ""))
                    cExecute.sqlParameter_Value("@p5", "DO", Val(myView.Item(i)("S_3") & ""))

                    cExecute.sqlParameter_Value("@p6", "F", Val(myView.Item(i)("S_4") & ""))
                    cExecute.sqlParameter_Value("@p7", "F", Val(myView.Item(i)("S_5") & ""))
                    cExecute.sqlParameter_Value("@p8", "F", Val(myView.Item(i)("S_6") & ""))

                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                End If
            Next
            ' The rows are not re-accepted after commit, so calling SaveData again without
            ' reloading would resend the same changes.
            cExecute.Commit()

            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, writes the Val of txtB into S_1, S_2 and/or S_3 of every day, depending
    ''' on the checked radio buttons. Text such as "12.5x" gives 12.5, and non-numeric text gives 0.
    ''' The second-shift amounts S_4–S_6 are left as they were.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dr1 As DataRow

        If MessageBox.Show(TMsg.คุณต้องตั้งค่าใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The changed rows become ModifiedCurrent, so a later SaveData writes them. A bulk value
        ' of 0 on existing records with no other amounts leads to their deletion.
        For Each dr1 In Ds.Tables("TmpTime").Rows
            If r1.Checked = True Then dr1("S_1") = Val(txtB.Text)
            If r2.Checked = True Then dr1("S_2") = Val(txtB.Text)
            If r3.Checked = True Then dr1("S_3") = Val(txtB.Text)

        Next
    End Sub

End Class
