' Code-behind for the temporary-employee form: loading the special-pay setup, the shift pick menu,
' the person list and one person's time settings, and saving edits. LoadNavigation fills the
' person tree, and _Find or CkloadData take its current row and hand that PersonID to LoadData,
' which fills ds_DataLoad and the detail rows and snapshots them. Form-level state links the
' calls: tmpID holds the shown person, and TmpObiect holds the box that opened the shift menu.
' Data_SaveAdd writes back what LoadData loaded.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop.Word
Imports Janus.Windows.CalendarCombo
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Public Sub loaddataSP()
        Try
            ' Clearing fails when the table is not in the dataset yet; the empty Catch ignores
            ' that.
            Me.ds_Table.Tables("TaM_Leave").Clear()
            Reset()
        Catch ex As Exception
        End Try
        '--------------------------------------load SP------------------------------------
        sqlStr = "select *  from TAM_ConfigSP where  ID_company= " & LoginTime.ID_Company
        ' One row per special-pay code of the logged-in company. The grid is bound to these rows
        ' directly.
        da_Table.GetDataset(ds_Table, sqlStr, "TaM_Leave", False)
        grd_Detail.SetDataBinding(ds_Table, "TaM_Leave")
        '--------------------------------------------------------------------------------
        If ds_Table.Tables("TaM_Leave").Rows.Count > 0 Then
            ' Builds a code-to-name list, NameSP, from the loaded rows.
            Dim rowod As DataRow
            Dim dtsp As DataTable
            dtsp = New DataTable
            dtsp.TableName = "NameSP"
            dtsp.Columns.Add(New DataColumn("ID", GetType(Integer)))
            dtsp.Columns.Add(New DataColumn("P_Name", GetType(System.String)))
            ' The new table is added only on the first call; later calls reuse and clear the
            ' existing one, and dtsp is left unused.
            If Not Me.ds_Table.Tables.Contains("NameSP") Then Me.ds_Table.Tables.Add(dtsp)
            Try
                Me.ds_Table.Tables("NameSP").Clear()
                Reset()
            Catch ex As Exception
            End Try

            For Each row As DataRow In ds_Table.Tables("TaM_Leave").Rows
                rowod = ds_Table.Tables("NameSP").NewRow
                rowod("ID") = row("SP_Code")
                ' Appending "" turns a DBNull name into an empty string.
                rowod("P_Name") = row("SP_Name") & ""
                ds_Table.Tables("NameSP").Rows.Add(rowod)
            Next
        Else
            ' With no setup rows, the config form's saveData is run and this method calls itself
            ' to reload.
            Dim explan As New frmConfigSp
            explan.saveData()
            explan.Dispose()
            loaddataSP()
        End If
    End Sub
    Public Sub Load_shift()
        Dim dtShiftCode As New DataSet
        Dim daShiftCode As New Mydata(adoConn, "", "")
        Try
            ' The dataset is new, so this always throws and is ignored.
            dtShiftCode.Tables("TAM_Shift").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  TAM_Shift.* FROM TAM_Shift Where ID_Company=" & LoginTime.ID_Company & " Order by  Shift_Code"
        daShiftCode.GetDataset(dtShiftCode, sqlStr, "TAM_Shift", False)
        ' i indexes the item just added, so it matches only while CM2 holds no items from before
        ' this call.
        Dim i As Integer = 0
        For Each row As DataRow In dtShiftCode.Tables("TAM_Shift").Rows
            Dim tmpstr As String
            ' The item text starts with the shift code, then " - ", then X when Shift_Type is
            ' true, then times and name. Example: "D1  -  X  08:00   17:00  Day".
            If row("Shift_Type") = True Then
                tmpstr = row("Shift_Code") & "  -  " & "X"
            Else
                tmpstr = row("Shift_Code") & "  -  " & " "
            End If
            tmpstr = tmpstr & "  " & row("Timein") & "   " & row("TimeOut") & "  " & row("Shift_Name")
            CM2.MenuItems.Add(tmpstr)
            Dim oDate As MenuItem = CM2.MenuItems(i)
            AddHandler oDate.Click, AddressOf C_MenuItem
            i += 1
        Next
    End Sub
    Private Sub CM2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CM2.Popup
        ' Remembers which control opened the menu, so C_MenuItem knows where to write the chosen
        ' code.
        TmpObiect = (CType(sender, ContextMenu).SourceControl)
    End Sub
    Private Sub C_MenuItem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The code is everything before the first "-". "D1  -  X  08:00 ..." gives "D1". A code
        ' that itself contains "-" would be cut short.
        Dim tmp() As String = Split(sender.text, "-")
        Call TmpObiect.focus()
        TmpObiect.text = tmp(0).Trim
    End Sub
    Public Sub CkEditMoney()
        Dim dts As DataSet = New DataSet
        Dim oMyData As Mydata = New Mydata(adoConn, "", "")
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ZESA'  and  UserID = " & LoginTime.L_IDUser
        oMyData.GetDataset(dts, sqlStr, "ADM_CkProgram", False)
        ' A matching row for program ZESA and the current user leaves the three special-money
        ' boxes editable. Otherwise they are disabled.
        If dts.Tables("ADM_CkProgram").Rows.Count > 0 Then
        Else
            Txt_Special1.Enabled = False
            Txt_Special2.Enabled = False
            Txt_Special3.Enabled = False
        End If
    End Sub
    Public Sub LoadNavigation()
        ds_Navigation.Clear()
        Dim Str As String
        Dim nPic As String
        Reset()
        ' When adoConn is 1, the date1 function is prefixed with the dbo schema.
        If adoConn = 1 Then
            Str = " dbo."
        Else
            Str = ""
        End If
        ' With ck_Pic at 0, a null column stands in for the picture, so the image data is not
        ' fetched.
        If ck_Pic = 0 Then nPic = "  null as PersonPic " Else nPic = " PNT_Person.PersonPic "

        ' With ckshow at 1, the list holds only the person in tmpID. Otherwise it uses the login
        ' filter in LoginTime.L_Wh.
        If ckshow = 1 Then
            sqlStr = LoginTime.sqlPerson & ", PNT_Person.ContractExpire, PNT_Person.ContractBegin, " & _
            " PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NNameE            ,PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID  ,PNT_Person.PositionID ," & nPic & "" & _
            " ,PNT_Person.TypeProcessSalary," & Str & "date1(PNT_Person.StartDate,GETDATE()) as PWorkOLD  " & LoginTime.sqlForm & _
            " Where PNT_Person.personid=" & tmpID & "   order by PNT_Person.PersonCode "
        Else
            sqlStr = LoginTime.sqlPerson & ", PNT_Person.ContractBegin, PNT_Person.ContractExpire, " & _
                    "PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NNameE     ,      PNT_Person.Cmb1ID,PNT_Person.Cmb2ID,PNT_Person.Cmb3ID,PNT_Person.Cmb4ID,PNT_Person.Cmb5ID,PNT_Person.Cmb6ID ,PNT_Person.PositionID," & nPic & "" & _
                    " ,PNT_Person.TypeProcessSalary," & Str & "date1(PNT_Person.StartDate,GETDATE()) as PWorkOLD  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        End If
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        gexTree.SetDataBinding(ds_Navigation, "Navigation")
        ' The status bar shows how many people were listed.
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub
    Public Overloads Sub _Find(ByVal ID As String)
        ' Moves the navigation position to the row whose PersonID matches, then shows that person.
        da_Navigation.FindNavigation(Me, ID, "PersonID", "Navigation", ds_Navigation, False)
        CkloadData()
    End Sub
    Public Sub CkloadData()
        ' With an empty list, LoadData("") clears the bound data and the header boxes are blanked.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & "")
            tmpID = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonID", "Navigation") & ""
            TXT_nnName.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "InitialT", "Navigation") & " " & da_Navigation.DS_GetColum(Me, ds_Navigation, "FnameT", "Navigation") & "  " & da_Navigation.DS_GetColum(Me, ds_Navigation, "LnameT", "Navigation")
            TXT_nnNameE.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "NNameE", "Navigation") & " "
            txt_PersonCode.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonCode", "Navigation") & ""
            txt_PersonCardID.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "PersonCardID", "Navigation") & ""
            StatusBarPanel3.Text = da_Navigation.DS_GetColum(Me, ds_Navigation, "NName", "Navigation") & ""
        Else
            LoadData("")
            TXT_nnName.Text = ""
            txt_PersonCode.Text = ""
            txt_PersonCardID.Text = ""
            TXT_nnNameE.Text = ""
            StatusBarPanel3.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Loads the person's time settings (TAP_DataTime, with the salary type and dates from PNT_Person) into
    ''' DataLoad for the bound boxes, then the person's special-money rows.
    ''' </summary>
    Public Sub LoadData(ByVal ID As String)
        ' Val("") is 0, so an empty ID queries PersonID 0 and skips the saveData_SP1_3 call.
        ds_DataLoad.Clear()
        Reset()
        sqlStr = "SELECT TAP_DataTime.*, (SELECT PNT_Person.TypeProcessSalary FROM PNT_Person WHERE PNT_Person.PersonID = TAP_DataTime.PersonID) AS TypeProcessSalary, " & _
                 " (SELECT PNT_Person.StartDate FROM PNT_Person WHERE PNT_Person.PersonID = TAP_DataTime.PersonID) AS StartDate, (SELECT PNT_Person.PassDate FROM PNT_Person WHERE PNT_Person.PersonID = TAP_DataTime.PersonID) AS PassDate, " & _
                 " (SELECT PNT_Person.numProof FROM PNT_Person WHERE PNT_Person.PersonID = TAP_DataTime.PersonID) AS numProof " & _
                 " FROM TAP_DataTime Where TAP_DataTime.PersonID=" & Val(ID)
        ' Each PNT_Person value comes from its own subquery. A person with no TAP_DataTime row
        ' yields an empty DataLoad table.
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        LoadData_Detail(ID)
        tmpID = ID
        If Val(ID) > 0 Then saveData_SP1_3(0)
        ' The values as loaded, which CkEditData compares with on save.
        tmpData()
    End Sub

    ''' <summary>
    ''' Writes the edited time settings, the special-money grid and the SP3 start date of the
    ''' person on show.
    ''' </summary>
    Public Function Data_SaveAdd() As Boolean
        ' Pushes pending edits from the bound boxes into the DataLoad row before Update reads it.
        Me.BindingContext(ds_DataLoad, "DataLoad").EndCurrentEdit()
        da_DataLoad.Update(ds_DataLoad, "DataLoad")
        ' Commits any cell still being edited in the grid.
        grd_Detail.UpdateData()
        ' ckData is saved only when that table exists in ds_SP.
        If ds_SP.Tables.Contains("ckData") Then da_SP.Update(ds_SP, "ckData")
        saveData_SP1_3(1)
        ' There is no Try here, so a failed update throws instead of returning False.
        Return True
    End Function
End Class
