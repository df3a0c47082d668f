''' <summary>
''' Shows holiday-change approval records from the "OTwebsp" table of ds_Table in a GridEX grid,
''' lets the user tick approve (CkApp) or reject (CkNOApp) per row, and writes the decisions back in
''' one database transaction. On load the table is filled through LoadTableMaster.TAM_TypeOT, and
''' columns are hidden or relabelled according to the configured database case and process type.
''' Menu items group the grid by one of CM1–CM6 through the shared GroupBy field and SetGroup, tick
''' or clear CkApp on every row, and save or delete the grid layout. Button2 saves the ticked,
''' modified rows and closes the form only when the save succeeds.
''' </summary>
Public Class frmCkChangeHolidayWeb_Global
    Public ds_Table As New DataSet
    Private da_Table As Mydata = New Mydata(adoConn, "", "")
    Private dr As DataRow
    Private HP As Integer
    Private LoadTableMaster As New ConnLoadTableMaster
    Private Leave_N(4) As String
    Private tmpID As String
    Private LeaveL1 As Double
    Private LeaveL4 As Double
    Private GroupBy As String

#Region "FUNCTION AND SUB FUNCTION"

    ''' <summary>
    ''' Adds one format condition for each of OT1 to OT6 that paints a cell red whenever its text is
    ''' not "00:00", so a value such as "01:30" in OT3 turns red. The conditions are appended each
    ''' time this runs, so a second call adds another six.
    ''' </summary>
    Private Sub AddConditionalFormatting()

        Dim fcRedUnderline As Janus.Windows.GridEX.GridEXFormatCondition

        ' Create the conditional format.
        For y As Integer = 1 To 6
            fcRedUnderline = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("OT" & y), Janus.Windows.GridEX.ConditionOperator.NotEqual, "00:00")
            fcRedUnderline.TargetColumn = gexTime.RootTable.Columns("OT" & y)
            fcRedUnderline.FormatStyle.BackColor = Color.Red
            gexTime.RootTable.FormatConditions.Add(fcRedUnderline)
        Next

    End Sub
#End Region
#Region "EVENTS FORM"

    Private Sub frm_ApproveOTSPWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MenuItem1.Text = LoginTime.L_Cmb1
        MenuItem2.Text = LoginTime.L_Cmb2
        MenuItem3.Text = LoginTime.L_Cmb3

        MenuItem6.Text = LoginTime.L_Cmb4
        MenuItem7.Text = LoginTime.L_Cmb5
        MenuItem8.Text = LoginTime.L_Cmb6

        LoadLang()
        ' The grid binds to the DataSet instance held at this point. The next line assigns
        ' ds_Table from TAM_TypeOT's return, and every later handler reads ds_Table, so grid edits
        ' only reach those handlers if both refer to the same "OTwebsp" table.
        gexTime.SetDataBinding(ds_Table, "OTwebsp")
        ds_Table = LoadTableMaster.TAM_TypeOT(ds_Table)
        'CHECK 1 REGION OPTION
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 17 Then
            gexTime.Tables(0).Columns("FnameT2").Visible = False
            gexTime.Tables(0).Columns("PersonCode2").Visible = False

            gexTime.Tables(0).Columns("DateObmevik").Caption = "วันที่หยุดใหม่"
            gexTime.Tables(0).Columns("DateToObmevik").Caption = "วันที่หยุดเดิม"
        End If

        ' Applies the same column changes as case 17, also hides Column11–Column22, narrows the
        ' form to 800 pixels and shifts it 100 pixels right.
        If LoginTime.TypeProcess = EmName_VB.P194_Sino Then
            gexTime.Tables(0).Columns("FnameT2").Visible = False
            gexTime.Tables(0).Columns("PersonCode2").Visible = False

            gexTime.Tables(0).Columns("DateObmevik").Caption = "วันที่หยุดใหม่"
            gexTime.Tables(0).Columns("DateToObmevik").Caption = "วันที่หยุดเดิม"


            gexTime.Tables(0).Columns("Column11").Visible = False
            gexTime.Tables(0).Columns("Column12").Visible = False
            gexTime.Tables(0).Columns("Column13").Visible = False
            gexTime.Tables(0).Columns("Column14").Visible = False

            gexTime.Tables(0).Columns("Column15").Visible = False
            gexTime.Tables(0).Columns("Column16").Visible = False
            gexTime.Tables(0).Columns("Column17").Visible = False
            gexTime.Tables(0).Columns("Column18").Visible = False

            gexTime.Tables(0).Columns("Column19").Visible = False
            gexTime.Tables(0).Columns("Column20").Visible = False
            gexTime.Tables(0).Columns("Column21").Visible = False
            gexTime.Tables(0).Columns("Column22").Visible = False

            Me.Width = 800
            Me.Left = Me.Left + 100
        End If

        ' Process 306 hides the second-person columns but keeps the default date captions.
        If LoginTime.TypeProcess = 306 Then
            gexTime.Tables(0).Columns("PersonCode2").Visible = False
            gexTime.Tables(0).Columns("FnameT2").Visible = False
        End If

    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        gexTime.RootTable.Groups.Clear()
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        GroupBy = "CM1"
        SetGroup()
    End Sub
    ''' <summary>
    ''' Reads the column name from GroupBy, which the calling menu handler must set first. Groups
    ''' are added without clearing, so choosing CM1 and then CM3 nests CM3 inside CM1 until
    ''' MenuItem5 clears them. The empty prefix makes group headers show only the value.
    ''' </summary>
    Private Sub SetGroup()


        Dim gx As New Janus.Windows.GridEX.GridEXGroup
        gx.Column = gexTime.RootTable.Columns(GroupBy)
        gx.GroupPrefix = ""
        gexTime.RootTable.Groups.Add(gx)
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GroupBy = "CM2"
        SetGroup()
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "CM3"

        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "CM4"

        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "CM5"

        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "CM6"

        SetGroup()
    End Sub
    ''' <summary>
    ''' Sets CkApp on every table row, including rows the grid does not show. The change marks each
    ''' row Modified, so Button2 picks all of them up.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

        For Each r As DataRow In ds_Table.Tables("OTwebsp").Rows
            r("CkApp") = 1
        Next r
    End Sub

    ''' <summary>
    ''' Clearing CkApp also marks rows Modified, but Button2 skips them unless CkNOApp is ticked.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        For Each r As DataRow In ds_Table.Tables("OTwebsp").Rows
            r("CkApp") = 0
        Next r
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Pushes any cell still being edited into its DataRow so that the edit counts as a
        ' modification below.
        gexTime.UpdateData()

        Try

            Dim lvApp As New DataView

            lvApp = New DataView(ds_Table.Tables("OTwebsp"))
            ' Only rows changed since the table was loaded are processed. A row whose tick was
            ' already set when it arrived is ignored.
            lvApp.RowStateFilter = DataViewRowState.ModifiedCurrent

            If lvApp.Count > 0 Then

                ' Every update and insert below runs on this one transaction. The commit comes
                ' only after the last row, so a failure on any row discards the whole batch.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cExecute.sqlStr = ""
                cExecute.cmdConnection()
                cExecute.Transaction()

                Dim ciEN As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("en-US")
                Dim ResultL2 As String = ""

                For i As Integer = 0 To lvApp.Count - 1
                    ' When both ticks are set, the CkApp test below takes precedence and the row
                    ' is approved.
                    If lvApp.Item(i).Item("CkApp") = True Or lvApp.Item(i).Item("CkNOApp") = True Then
                        Dim User_ApproveHRMemo As String = lvApp.Item(i).Item("User_ApproveHRMemo") & ""
                        ' An overlong memo first loses its single quotes and is then cut to 250
                        ' characters. For example, 260 characters containing 20 quotes become 240
                        ' and are not cut. The quote doubling that follows can lengthen a shorter
                        ' memo again.
                        If User_ApproveHRMemo.Length > 250 Then
                            User_ApproveHRMemo = User_ApproveHRMemo.Replace("'", "")
                            If User_ApproveHRMemo.Length > 250 Then
                                User_ApproveHRMemo = User_ApproveHRMemo.Substring(0, 250)
                            End If

                        End If
                        User_ApproveHRMemo = User_ApproveHRMemo.Replace("'", "''")

                        ' The audit text is built once per save and reused for every row. It holds
                        ' the user, the current time in en-US format, a {0} slot for the decision,
                        ' and the computer name with its first resolved address, or the user again
                        ' if lookup fails. Quotes are removed and the text is limited to 100
                        ' characters.
                        If ResultL2 = "" Then
                            Try
                                ResultL2 = LoginTime.L_User & ","
                                ResultL2 &= System.DateTime.Now.ToString("d/MMM/yy HH:mm", ciEN) & ","
                                ResultL2 &= "{0},"
                                Try

                                    Dim hst As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(My.Computer.Name)
                                    Dim ip() As System.Net.IPAddress = hst.AddressList
                                    ResultL2 &= My.Computer.Name & "(" & ip(0).ToString() & ")"
                                Catch Ex As Exception
                                    ResultL2 &= LoginTime.L_User
                                End Try
                                ResultL2 = ResultL2.Replace("'", "")
                                If ResultL2.Length > 100 Then
                                    ResultL2 = ResultL2.Substring(0, 100)
                                End If

                            Catch ex As Exception

                            End Try
                        End If

                        Dim ResultL3 As String = ""
                        If lvApp.Item(i).Item("CkApp") = True Then
                            ' Fills the {0} slot with "A", giving text such as
                            ' "user,time,A,host(address)".
                            ResultL3 = String.Format(ResultL2, "A")
                            cmdsqlStr = "Update TAP_ObmevikHoliday_Approve set " & _
                                        "Approve='A'," & _
                                        "User_ApproveHRMemo='" & User_ApproveHRMemo & "'," & _
                                        "User_ApproveHR='" & ResultL3 & "' " & _
                                         " Where ID_ObmevikHoliday=" & lvApp.Item(i).Item("ID_ObmevikHoliday")
                        Else
                            ResultL3 = String.Format(ResultL2, "N")

                            cmdsqlStr = "Update TAP_ObmevikHoliday_Approve set " & _
                                        "Approve='N'," & _
                                        "User_ApproveHRMemo='" & User_ApproveHRMemo & "'," & _
                                        "User_ApproveHR='" & ResultL3 & "' " & _
                                         " Where ID_ObmevikHoliday=" & lvApp.Item(i).Item("ID_ObmevikHoliday")

                        End If

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.ExecuteNonQuery()

                        ' On approval, the approved record is copied into TAP_ObmevikHoliday for
                        ' PersonID1. Its DateToObmevik value is written to the DateObmevik column
                        ' and its DateObmevik value to the DateToObmevik column.
                        If lvApp.Item(i).Item("CkApp") = True Then
                            cExecute.sqlStr = "INSERT INTO TAP_ObmevikHoliday" & _
                                                "([PersonID],[DateObmevik],[DateToObmevik],[NewShift],[Note_],[oldShift]) " & _
                                                "SELECT PersonID1,[DateToObmevik],[DateObmevik],[NewShift],[Note_],[oldShift]  FROM TAP_ObmevikHoliday_Approve  WHERE ID_ObmevikHoliday=" & lvApp.Item(i).Item("ID_ObmevikHoliday")

                            cExecute.cmdTxt()
                            cExecute.ExecuteNonQuery()
                            ' Database case 17, Sino, and processes 91 and 306 copy only the first
                            ' person. Every other process also inserts a row for PersonID2 with
                            ' the dates unswapped and NewShift2/oldShift2 as shifts.
                            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 17 Or LoginTime.TypeProcess = EmName_VB.P194_Sino Or LoginTime.TypeProcess = 91 Or LoginTime.TypeProcess = 306 Then

                            Else

                                cExecute.sqlStr = "INSERT INTO TAP_ObmevikHoliday" & _
                                                    "([PersonID],[DateObmevik],[DateToObmevik],[NewShift],[Note_],[oldShift]) " & _
                                                    "SELECT PersonID2,[DateObmevik],[DateToObmevik],[NewShift2],[Note_],[oldShift2]  FROM TAP_ObmevikHoliday_Approve  WHERE ID_ObmevikHoliday=" & lvApp.Item(i).Item("ID_ObmevikHoliday")

                                cExecute.cmdTxt()
                                cExecute.ExecuteNonQuery()
                            End If
                        End If
                    End If

                Next
                ' The success message appears only when at least one modified row existed.
                ' Otherwise the form closes silently.
                cExecute.Commit()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            ' Undoes every statement from this save. Exit Sub keeps the form open with the user's
            ' ticks intact so the save can be retried.
            cExecute.Rollback()
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้ & vbNewLine & ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Me.Close()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Stores the grid layout keyed by the form name, the same name MenuItem19 deletes from the
        ' Layout folder.
        EXGrid.SaveLayout(Me.gexTime, Me.Name)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try

            ' Any error, such as no saved layout existing, is ignored.
            Kill(Application.StartupPath & "\Layout\" & Me.Name)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim f_ As New frmExportProcess
        ' The export dialog receives a copy of the table, so its changes do not touch this form's
        ' data. It also receives the live grid.
        f_.ds_.Tables.Add(ds_Table.Tables("OTwebsp").Copy)
        f_.gdxExport = gexTime
        f_.Old_DaTA_ = "Export Excel"
        f_.New_DaTA_ = Me.Name
        f_.ShowDialog()
        f_.Dispose()
    End Sub

#End Region

End Class
