Option Compare Text

Partial Public Class frmApproveToPerson
    Inherits System.Windows.Forms.Form

    ''' <summary>Opens the approval groups of one company; set iCmb and m_OtLeave before showing.</summary>
    Public Sub New(ByVal companyID As Integer)
        InitializeComponent()
        m_CompanyID = companyID
        TMsg = New Msg
        If Sys.Lang = "E" Then TMsg.C_TorE()
        ds_Navigation = New DataSet
        ds_DataLoad = New DataSet
        ds_Table = New DataSet
        da_Navigation = New Mydata(Sys.adoConn, "", "")
        da_DataLoad = New Mydata(Sys.adoConn, "", "")
        da_Table = New Mydata(Sys.adoConn, "", "")
    End Sub

    ''' <summary>
    ''' The statement that writes the group row in the given state, ready for its parameters: for
    ''' an update @p1..@p9 are the fields and @p10 the groupid, for an insert @p1..@p9, for a delete
    ''' @p1 is the groupid.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal state As DataRowState) As connExecute
        Get
            Dim c As New connExecute
            Dim fields As String = "groupcode,personid1,personid2,personid3,remark,companyid,personid4,personid5,personid6"
            Select Case state
                Case DataRowState.Added
                    c.sqlStr = "insert into " & GroupTable() & " (" & fields & ") values (?,?,?,?,?,?,?,?,?)"
                Case DataRowState.Deleted
                    c.sqlStr = "delete from " & GroupTable() & " where groupid=?"
                Case Else
                    c.sqlStr = "update " & GroupTable() & " set " & fields.Replace(",", "=?,") & "=? where groupid=?"
            End Select
            c.cmdConnection()
            Return c
        End Get
    End Property

    Private Function GroupTable() As String
        Select Case m_OtLeave
            Case "ot" : Return "TAM_ApproveGroup"
            Case "leave" : Return "TAM_ApproveLeaveGroup"
            Case "welfare" : Return "TAM_ApproveWelfareGroup"
            Case "allowance" : Return "TAM_ApproveAllowanceGroup"
            Case "trainning" : Return "TAM_ApproveTrainningGroup"
            Case Else : Return "TAM_ApproveTimeInoutGroup"
        End Select
    End Function

    ''' <summary>The groupid of the group current in the list, 0 when there is none.</summary>
    Private ReadOnly Property GetGropID As Decimal
        Get
            Dim v As Object = NavigationValue("groupid")
            Return If(IsDBNull(v) OrElse v Is Nothing, 0D, CDec(v))
        End Get
    End Property

    Private ReadOnly Property GetGropCode As String
        Get
            Return NavigationValue("groupcode") & ""
        End Get
    End Property

    Private Function NavigationValue(ByVal column As String) As Object
        If ds_Navigation.Tables("navigation") Is Nothing Then Return Nothing
        Dim bm As BindingManagerBase = Me.BindingContext(ds_Navigation, "navigation")
        If bm.Count = 0 OrElse bm.Position < 0 Then Return Nothing
        Return CType(bm.Current, DataRowView)(column)
    End Function

    Private Function TAM_ConfigProgramTime_Row() As DataRow
        Try
            ds_Table.Tables("TAM_ConfigProgramTime").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, "select * from TAM_ConfigProgramTime", "TAM_ConfigProgramTime", False)
        Return ds_Table.Tables("TAM_ConfigProgramTime").Rows(0)
    End Function

    ''' <summary>Names of the unit levels 1 to 6 in the login language, and level 7 for persons.</summary>
    Private Sub LoadLang()
        If Sys.Lang = "E" Then
            strCbmName = {"", Sys.L_Cmb1E, Sys.L_Cmb2E, Sys.L_Cmb3E, Sys.L_Cmb4E, Sys.L_Cmb5E, Sys.L_Cmb6E, "Employee"}
        Else
            strCbmName = {"", Sys.L_Cmb1, Sys.L_Cmb2, Sys.L_Cmb3, Sys.L_Cmb4, Sys.L_Cmb5, Sys.L_Cmb6, "พนักงาน"}
        End If
    End Sub

    ''' <summary>Binds the edit panel's boxes to the columns of the loaded group row.</summary>
    Private Sub SetDataBindings(ByVal table As String, ByVal panel As Control)
        BindBox(txt_groupcode, "Text", table & ".groupcode")
        BindBox(txt_remark, "Text", table & ".remark")
        Dim mcc() As Janus.Windows.GridEX.EditControls.MultiColumnCombo = {mcc_PersonID1, mcc_PersonID2, mcc_PersonID3, mcc_PersonID4, mcc_PersonID5, mcc_PersonID6}
        For i As Integer = 0 To mcc.Length - 1
            BindBox(mcc(i), "Value", table & ".personid" & (i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Binds one box to a column. What is typed or picked goes into the row as soon as it differs
    ''' from the row's value, so the row is marked changed before Save without waiting for the box
    ''' to lose focus (the toolbar takes no focus).
    ''' </summary>
    Private Sub BindBox(ByVal box As Control, ByVal prop As String, ByVal member As String)
        Dim b As Binding = box.DataBindings.Add(prop, ds_DataLoad, member, True)
        Dim write As EventHandler = Sub(sender, e)
                                        Dim bm As BindingManagerBase = b.BindingManagerBase
                                        If bm Is Nothing OrElse bm.Count = 0 OrElse bm.Position < 0 Then Exit Sub
                                        Dim rowValue As Object = CType(bm.Current, DataRowView)(b.BindingMemberInfo.BindingField)
                                        If (rowValue & "") <> (CallByName(box, prop, CallType.Get) & "") Then b.WriteValue()
                                    End Sub
        If TypeOf box Is Janus.Windows.GridEX.EditControls.MultiColumnCombo Then
            AddHandler CType(box, Janus.Windows.GridEX.EditControls.MultiColumnCombo).ValueChanged, write
        Else
            AddHandler box.TextChanged, write
        End If
    End Sub

    ''' <summary>Opens (True) or locks (False) the edit panel.</summary>
    Private Sub SetEnable(ByVal enable As Boolean)
        For Each c As Control In Panel2.Controls
            If Not TypeOf c Is Label AndAlso c IsNot mcc_approveotgroup Then c.Enabled = enable
        Next
    End Sub

    Private ReadOnly Property HasDataError As Boolean
        Get
            Return ds_DataLoad.HasErrors
        End Get
    End Property

    ''' <summary>Joins the six pattern boxes into the comma separated pattern LoadData splits again.</summary>
    Private Sub _BeforeSave()
        JALTELIXApprovePattern = String.Join(",", {txtJALTELIX1.Text, txtJALTELIX2.Text, txtJALTELIX3.Text, txtJALTELIX4.Text, txtJALTELIX5.Text, txtJALTELIX6.Text}).TrimEnd(","c)
    End Sub

    ''' <summary>
    ''' Adds the persons of an Excel sheet to the approved list: person codes in the first column
    ''' from row 2 down to the first empty cell. Codes already listed or not found are skipped.
    ''' </summary>
    Private Sub btnImportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportExcel.Click
        OpenFileDialog1.Filter = "Excel|*.xls;*.xlsx"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim xl As Object = CreateObject("Excel.Application")
        Dim book As Object = xl.Workbooks.Open(OpenFileDialog1.FileName)
        Try
            Dim sheet As Object = book.Worksheets(1)
            Dim row As Integer = 2
            Do
                Dim code As String = (sheet.Cells(row, 1).Value & "").Trim
                If code = "" Then Exit Do
                Try
                    ds_Table.Tables("importperson").Clear()
                Catch ex As Exception
                End Try
                Dim c As New connExecute
                c.sqlStr = "select PNT_Person.personid,PNT_Person.personcode as code,isnull(PNT_Person.Fname" & Sys.Lang & ",'-') + ' ' + isnull(PNT_Person.Lname" & Sys.Lang & ",'-') as name from PNT_Person where PNT_Person.personcode=?"
                c.cmdConnection()
                c.sqlParameter_Value("@p1", "NV", code)
                Dim found As DataTable = c.GetDataTable("")
                c.Close()
                If found.Rows.Count > 0 AndAlso ds_DataLoad.Tables("TAM_ApprovecmbShow").Select("cmbid=" & found.Rows(0)("personid")).Length = 0 Then
                    Dim drNew As DataRow = ds_DataLoad.Tables("TAM_ApprovecmbShow").NewRow()
                    drNew("code") = found.Rows(0)("code")
                    drNew("name") = found.Rows(0)("name")
                    drNew("cmbid") = found.Rows(0)("personid")
                    ' the group shown; SaveData writes the members under the saved group's id
                    drNew("groupid") = GetGropID
                    ds_DataLoad.Tables("TAM_ApprovecmbShow").Rows.Add(drNew)
                End If
                row += 1
            Loop
        Finally
            book.Close(False)
            xl.Quit()
        End Try
    End Sub
End Class
