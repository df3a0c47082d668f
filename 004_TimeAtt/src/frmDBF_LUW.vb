' Copies chosen employee rows from the main SQL database into a dBASE table, Emp.dbf, in c:\LUW,
' using the Jet OLE DB provider. On load the form deletes and recreates that table, fills the
' lookup combos through Load_DataSelect, and fills the grid's "Navigation" table through
' Load_DataOption. The radio buttons and range combos pick a filter; each change reruns
' Load_DataOption, which rebuilds one SQL string from the checked option. Button1 inserts the
' grid's current row into Emp and lists the person's name. The methods share ds_Navigation,
' ds_Table, sqlStr and the olecon connection.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.IO
Public Class frmDBF_LUW
    ''' <summary>
    ''' With the dBASE IV provider the folder acts as the database and each .dbf file in it as a
    ''' table, so "Emp" in the SQL below means c:\LUW\Emp.dbf.
    ''' </summary>
    Dim olecon As New  _
        OleDbConnection("provider=microsoft.jet.OLEDB.4.0;Data Source=c:\LUW;Extended Properties=dBASE IV; User ID=Admin;Password=")

    ''' <summary>
    ''' Holds the "Navigation" table that the grid is bound to; Button1 reads its current position
    ''' through the same binding.
    ''' </summary>
    Dim ds_Navigation As New DataSet        'Dataset ที่เอาไว้เลือก
    Dim da_Navigation As New Mydata(ModulClass.adoConn, "", "")


    Dim sql_ As String

    Dim dr As DataRow


    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Holds the lookup tables Rdb_IDEmp, CM1 to CM6 and TAM_SelectGroup that feed the combos.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim pos As Integer
        ' Gets the position from the BindingContext of the grid's data source, so it is the grid's
        ' selected row. On an empty table, Rows(pos) throws inside the Try and only the error box
        ' shows.
        pos = Me.BindingContext(ds_Navigation, "Navigation").Position


        Dim objcom As New OleDbCommand
        Dim str As String

        ' The connection is opened before the Try and closed after it, so a failed insert still
        ' reaches the Close.
        olecon.Open()
        ' OleDb binds "?" markers by position, not by parameter name. The twelve AddWithValue
        ' calls must follow the column order of the CREATE TABLE in the Load handler, so
        ' PersonCode lands in the last column, ID_Emp. Appending "" turns a DBNull field into an
        ' empty string.
        str = "insert into Emp values(?,?,?,?,?,?,?,?,?,?,?,?);"
        Try
            Dim row As DataRow = ds_Navigation.Tables("Navigation").Rows(pos)
            objcom = New OleDbCommand(str, olecon)
            objcom.Parameters.AddWithValue("InitialT", row("InitialT") & "")
            objcom.Parameters.AddWithValue("PositionNameT", row("PositionNameT") & "")
            objcom.Parameters.AddWithValue("Cmb1NameT", row("Cmb1NameT") & "")
            objcom.Parameters.AddWithValue("Cmb2NameT", row("Cmb2NameT") & "")
            objcom.Parameters.AddWithValue("Cmb3NameT", row("Cmb3NameT") & "")
            objcom.Parameters.AddWithValue("Cmb4NameT", row("Cmb4NameT") & "")
            objcom.Parameters.AddWithValue("Cmb5NameT", row("Cmb5NameT") & "")
            objcom.Parameters.AddWithValue("Cmb6NameT", row("Cmb6NameT") & "")
            objcom.Parameters.AddWithValue("PersonCardID", row("PersonCardID") & "")
            objcom.Parameters.AddWithValue("FnameT", row("FnameT") & "")
            objcom.Parameters.AddWithValue("LnameT", row("LnameT") & "")
            objcom.Parameters.AddWithValue("PersonCode", row("PersonCode") & "")
            objcom.ExecuteNonQuery()

            ' Reached only when ExecuteNonQuery did not throw, so the list shows just the people
            ' written to the file.
            ListBox1.Items.Add(ds_Navigation.Tables("Navigation").Rows(pos)("FnameT") & "" & ds_Navigation.Tables("Navigation").Rows(pos)("LnameT"))
        Catch ex As Exception
            MessageBox.Show("Error", "Error", MessageBoxButtons.OK)
        End Try
        olecon.Close()
    End Sub

    Private Sub frmDBF_LUW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' MkDir throws when the folder already exists; the empty Catch lets later loads
            ' continue.
            MkDir("c:\Luw")
        Catch ex As Exception
        End Try

        Try
            ' Deleting the file first makes each opening of the form start with an empty Emp
            ' table, so rows from an earlier session are lost. If the delete fails, the CREATE
            ' TABLE below fails too and shows its message.
            IO.File.Delete("c:\LUW\Emp.dbf")

        Catch ex As Exception
        End Try

        Dim objcom As New OleDbCommand
        Dim str As String
        objcom = New OleDbCommand("CREATE TABLE Emp (InitialT text(50),PositionNameT text(50),Cmb1NameT text(100),Cmb2NameT text(100),Cmb3NameT text(100),Cmb4NameT text(100),Cmb5NameT text(100),Cmb6NameT text(100),PersonCardID text(100) , " & _
           " FnameT text(100), LnameT text(100), " & _
           " ID_Emp text(100)) ;", olecon)


        olecon.Open()
        Try
            objcom.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        olecon.Close()



        ' Runs before the grid is bound, so the "Navigation" table exists when SetDataBinding
        ' looks for it.
        Call Load_DataOption()

        grd_Detail.SetDataBinding(ds_Navigation, "Navigation")

        Call Load_DataSelect()

        ' The handlers are wired here instead of with Handles. The three radios share rdb_Click
        ' and the four range combos share mcc_CloseUp.
        Call setOptinClick()

    End Sub
    ' set  ให้ ClickOption Box
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = sender


        ' Closing a start or end combo checks its radio, so the range just picked takes effect in
        ' the reload below.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True

        End Select
        Call Load_DataOption()

    End Sub


    ' ปุ่ม ของ dbOption
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    'แสดงตัวเลือกเงือนไข
    Sub Load_DataOption()

        '-- Declare Variable --

        Dim Where As String
        '-- Set Active Option  --
        If rdb_All.Checked = True Then
            ' If no radio is checked, Where stays Nothing, which VB concatenates as an empty
            ' string, so only the login and company conditions apply.
            Where = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With no group chosen, the method leaves without reloading, and the grid keeps its
            ' previous rows.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If

            ' The group value picks the column, and Val turns blank or non-numeric range text into
            ' 0. For group 3 with start 5 and end 12, this gives " and (PNT_Person.Cmb3ID between
            ' 5 and 12) ".
            If mcc_SelectGroup.Value > 0 Then
                Where = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & _
  "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If

        End If

        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so a code containing ' stays inside the literal. The range
            ' compares text, so 'A01' to 'A10' also takes 'A05' but not 'B01'.
            Where = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        '-- End Set  --


        Try
            ' On the first call the table does not exist yet and Tables("Navigation") is Nothing;
            ' the empty Catch covers that.
            ds_Navigation.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try


        ' L_Wh is placed straight after the last join and is followed by " And ...", so it has to
        ' open the WHERE clause for this SQL to parse. Where adds its condition after the company
        ' filter.
        sqlStr = " SELECT   PNM_Initial.InitialT,  PNM_Position.PositionNameT, PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT,PNM_Cmb3.Cmb3NameT, " & _
                          " PNM_Cmb4.Cmb4NameT,  PNM_Cmb5.Cmb5NameT,  PNM_Cmb6.Cmb6NameT, PNT_Person.PersonCode, PNT_Person.PersonCardID ," & _
            " PNT_Person.FnameT,  PNT_Person.LnameT,  PNT_Person.FnameE," & _
                          "  PNT_Person.LnameE,PNT_Person.Salary  " & _
                          " FROM  PNT_Person INNER JOIN  PNM_Position ON PNT_Person.PositionID =  PNM_Position.PositionID INNER JOIN " & _
                         "PNM_Cmb1 ON PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN " & _
                         "PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN  PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN " & _
                         "PNM_Cmb5 ON  PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID INNER JOIN " & _
                        "PNM_Initial ON  PNT_Person.InitialID =  PNM_Initial.InitialID " & _
                    M_Declared.LoginTime.L_Wh & _
                        " And   PNT_Person.CompanyID=" & M_Declared.LoginTime.ID_Company & " " & Where & _
                   " order by PNT_Person.PersonCode"


        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)

    End Sub


   Sub Load_DataSelect()

        Try

            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()

        Catch ex As Exception

        End Try

        ' One person-code list feeds both the start and end employee combos.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & _
                        LoginTime.sqlForm & _
                        LoginTime.L_Wh & _
                      "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")


        Try

            ds_Table.Tables("CM1").Clear()
            Reset()

        Catch ex As Exception

        End Try

        ' Only CM1 is bound here. CM2 to CM6 are loaded so that mcc_SelectGroup_CloseUp can rebind
        ' the range combos to "CM" plus the group value, so these table names must match.
        sqlStr = M_Declared.LoginTime.sqlDistinctCm1 + M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        '-- DataBind Cmb 2 --------------------------------------------------------------------
        Try

            ds_Table.Tables("CM2").Clear()
            Reset()

        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm2 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        '-- DataBind Cmb 3 --------------------------------------------------------------------
        Try

            ds_Table.Tables("CM3").Clear()
            Reset()

        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm3 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        '-- DataBind Cmb 4 --------------------------------------------------------------------
        Try

            ds_Table.Tables("CM4").Clear()
            Reset()

        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm4 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        '-- DataBind Cmb 5 --------------------------------------------------------------------
        Try

            ds_Table.Tables("CM5").Clear()
            Reset()

        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm5 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        '-- DataBind Cmb 6 --------------------------------------------------------------------
        Try

            ds_Table.Tables("CM6").Clear()
            Reset()

        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm6 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        '-- SetData Combo Select Group --
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        ' TAM_SelectGroup is filled into ds_Table by LoadTableMaster; its Value picks which CMn
        ' table and CmbNID column are used.
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing the form leaves Emp.dbf on disk with the rows inserted so far.
        Me.Close()
    End Sub

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' Setting Checked in code does not raise the Click event, so the grid is reloaded only
        ' after the next range pick or radio click.
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text <> "" Then
            If mcc_SelectGroup.Value > 0 Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                ' The old range texts and bindings are dropped first so that values from the
                ' previous group are not reused. A group value of 4 binds both combos to "CM4".
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If
        End If
    End Sub
End Class
