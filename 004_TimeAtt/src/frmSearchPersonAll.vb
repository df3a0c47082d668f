' Lets the user search all person records and view one person's details. On load, the full person
' list is read once into the shared DataSet ds as table Person, together with two small Boolean
' lookup tables and the company table, which feed the grid's three dropdowns. A search (button or
' Enter key) filters an in-memory DataView over Person and binds it to the grid, so searching
' never re-queries the database. Selecting a grid row runs a second query for that person and
' fills the picture, the detail labels and the company and status labels.
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Imports TimeAtt.M_Declared
Public Class frmSearchPersonAll
    Dim da As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Shared by every method; it holds the tables Person, CKOUT, CKDEL, Com and pic, each looked
    ''' up by name.
    ''' </summary>
    Dim ds As New DataSet
    Dim dv As DataView
    Dim sqlSearch As String
    Dim sql As String
    Public fMe As Object
    Public Case_ As String

    ''' <summary>
    ''' Only the English setting changes anything here. The combo list is rebuilt, so its order must
    ''' stay in step with the case numbers in F_find and ComboBox1_SelectedIndexChanged (0 means no
    ''' filter, 9 means AmphurT).
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            ComboBox1.Items.Clear()
            ComboBox1.Text = "All"
            ComboBox1.Items.Add("All")
            ComboBox1.Items.Add("Employee Code")
            ComboBox1.Items.Add("Employee Card")
            ComboBox1.Items.Add("Name (in Thai)")
            ComboBox1.Items.Add("Surname (in Thai)")
            ComboBox1.Items.Add("Name (in Eng)")
            ComboBox1.Items.Add("Surname (in Eng)")
            ComboBox1.Items.Add("ID Card")
            ComboBox1.Items.Add("Age")
            ComboBox1.Items.Add("Address")
            Me.Text = "Seach Employee Record form All Database"
            Me.GroupBox1.Text = "Seach"
            Me.RadioButton1.Text = "Near Word"
            Me.RadioButton2.Text = "Past of Word"
            Me.RadioButton3.Text = "Same All"
            Me.Button1.Text = "Seach"
            Me.GridEX1.Tables(0).Columns(1).Caption = "Emp.Code"
            Me.GridEX1.Tables(0).Columns(2).Caption = "Swipe Card"
            Me.GridEX1.Tables(0).Columns(3).Caption = "Name in Thai"
            Me.GridEX1.Tables(0).Columns(4).Caption = "LastName in Thai"
            Me.GridEX1.Tables(0).Columns(5).Caption = "Name in Eng"
            Me.GridEX1.Tables(0).Columns(6).Caption = "LastName in Eng"
            Me.GridEX1.Tables(0).Columns(5).Visible = True
            Me.GridEX1.Tables(0).Columns(6).Visible = True
            Me.GridEX1.Tables(0).Columns(7).Caption = "Company"
            Me.GridEX1.Tables(0).Columns(8).Caption = "Work Status"
            Me.GridEX1.Tables(0).Columns(9).Caption = "Using Data Status"
            Me.Label1.text = "Company"
            Me.Label3.text = "Status"
            Me.Label5.text = "Data"
            Me.T1.text = "Emp.Code"
            Me.T2.text = "Card"
            Me.t3.text = "Name (Thai)"
            Me.t4.text = "Name (Eng)"
            Me.t11.text = "Position "
            Me.t12.text = "Start Date "
        End If

    End Sub
    ''' <summary>
    ''' Order matters: the lookup tables must exist in ds before the dropdowns are bound to them,
    ''' and LoadLang runs last so its captions replace the defaults. The grid gets its rows only
    ''' from F_find.
    ''' </summary>
    Private Sub frmSearchPerson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GetPerson()

        CKOUT(ds)
        CKDEL(ds)
        Me.GridEX1.DropDowns(0).SetDataBinding(ds, "CKOUT")
        Me.GridEX1.DropDowns(1).SetDataBinding(ds, "CKDEl")

        ' Setting index 0 raises SelectedIndexChanged, which disables txtSearch until a field is
        ' chosen.
        ComboBox1.SelectedIndex = 0
        sqlStr = "SELECT ID_Company,Company_Code, Company_NameT, Company_NameE  FROM COM_Company "
        da.GetDataset(ds, sqlStr, "Com", False)
        Me.GridEX1.DropDowns(2).SetDataBinding(ds, "Com")
        LoadLang()
    End Sub
    ''' <summary>
    ''' Builds the two-row table CKOUT that maps a Boolean to display text for dropdown 0.
    ''' Tables.Add throws if a table with that name already exists, so this runs once per DataSet.
    ''' </summary>
    Public Function CKOUT(ByVal ds_Table As DataSet)
        Dim tbl As DataTable = New DataTable
        Dim NewRow As DataRow
        Dim I As Integer
        Dim strChk() As String
        If (LoginTime.Lang = "T") Then
            strChk = New String() {"ลาออก", "-"}
        Else
            strChk = New String() {"ลาออก", ""}
        End If
        tbl.TableName = "CKOUT"
        tbl.Columns.Add(New System.Data.DataColumn("ID", GetType(Boolean)))
        tbl.Columns.Add(New System.Data.DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(tbl)
        Try
            ds_Table.Tables("CKOUT").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        For I = 0 To 1
            NewRow = ds_Table.Tables("CKOUT").NewRow
            NewRow("ID") = I
            NewRow("P_Name") = strChk(I)
            ds_Table.Tables("CKOUT").Rows.Add(NewRow)
        Next I
    End Function

    ''' <summary>
    ''' Same shape as CKOUT, but builds table CKDEL for dropdown 1; both language branches use the
    ''' same two texts.
    ''' </summary>
    Public Function CKDEL(ByVal ds_Table As DataSet)
        Dim tbl As DataTable = New DataTable
        Dim NewRow As DataRow
        Dim I As Integer
        Dim strChk() As String
        If (LoginTime.Lang = "T") Then
            strChk = New String() {"ถูกลบ", "-"}
        Else
            strChk = New String() {"ถูกลบ", "-"}
        End If
        tbl.TableName = "CKDEL"
        tbl.Columns.Add(New System.Data.DataColumn("ID", GetType(Boolean)))
        tbl.Columns.Add(New System.Data.DataColumn("P_Name", GetType(String)))
        ds_Table.Tables.Add(tbl)

        Try
            ds_Table.Tables("CKDEL").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        For I = 0 To 1
            NewRow = ds_Table.Tables("CKDEL").NewRow
            NewRow("ID") = I
            NewRow("P_Name") = strChk(I)
            ds_Table.Tables("CKDEL").Rows.Add(NewRow)
        Next I
    End Function
    ''' <summary>
    ''' Reloads every person row, whatever its ResignStatus or ChkDeletePerson, because the query
    ''' has no WHERE clause.
    ''' </summary>
    Private Sub GetPerson()
        Try
            ' On the first call the table does not exist yet, so Clear throws and the empty Catch
            ' skips it.
            ds.Tables("Person").Clear()
        Catch ex As Exception
        End Try

        ' Age is the difference of calendar years only, so it ignores whether the birthday has
        ' passed this year. The LEFT OUTER JOIN keeps persons with no matching PNM_Amphur row, and
        ' for them AmphurT is null.
        sql = "SELECT  PNT_Person.CompanyID,PNT_Person.ResignStatus,PNT_Person.ChkDeletePerson, PNT_Person.LnameT, " & _
        " PNT_Person.PersonID, PNT_Person.PersonCode , PNT_Person.PersonCardID, " & _
        " PNT_Person.FnameT, PNT_Person.FnameE, PNT_Person.LnameE   ,PNT_Person.IdentityID    " & _
        " ,YEAR(GETDATE()) - YEAR(PNT_Person.BirthDate) AS Age, PNM_Amphur.AmphurT " & _
        "FROM PNT_Person LEFT OUTER JOIN   PNM_Amphur ON PNT_Person.CurrentAmphur = PNM_Amphur.AmphurID "
        sql = sql & " order by PersonCode"

        da.GetDataset(ds, sql, "Person", False)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        F_find()

    End Sub
    ''' <summary>
    ''' Makes user text literal inside a DataView LIKE pattern: each bracket, * or % is wrapped in
    ''' brackets, so "50%" becomes "50[%]". Quotes are then doubled, so "O'Neil" becomes "O''Neil".
    ''' </summary>
    Friend Shared Function EscapeLike(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In s
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString().Replace("'", "''")
    End Function
    Public Sub F_find()

        ' A fresh view each call, so a filter from an earlier search never carries over.
        dv = New DataView(ds.Tables("Person"))
        dv.Sort = "PersonCode"

        ' The three buttons give a prefix match, a contains match or an exact match. sqlSearch is
        ' a field, so if none of them is checked, the clause from the previous search is used
        ' again.
        If RadioButton1.Checked = True Then
            sqlSearch = "Like '" + EscapeLike(txtSearch.Text) + "%'"
        ElseIf RadioButton2.Checked = True Then
            sqlSearch = "Like '%" + EscapeLike(txtSearch.Text) + "%'"
        ElseIf RadioButton3.Checked = True Then
            ' An equals comparison has no wildcards, so only quotes need doubling here.
            sqlSearch = "='" + txtSearch.Text.Replace("'", "''") + "'"
        End If
        ' Example: with index 1, the first button and text A1, the filter becomes PersonCode Like
        ' 'A1%'.
        Select Case ComboBox1.SelectedIndex
            Case 0
                'ค้นหาทั้งหมด ไม่ต้อง Filter
            Case 1 'รหัสพนักงาน
                dv.RowFilter = "PersonCode " & sqlSearch
            Case 2
                dv.RowFilter = "PersonCardID " & sqlSearch
            Case 3 ' ขื่อจริง
                dv.RowFilter = "FnameT " & sqlSearch
            Case 4 'นามสกุล
                dv.RowFilter = "LnameT " & sqlSearch
            Case 5
                dv.RowFilter = "FnameE " & sqlSearch
            Case 6
                dv.RowFilter = "LnameE " & sqlSearch
            Case 7
                dv.RowFilter = "IdentityID " & sqlSearch
            Case 8
                ' Age is numeric, so it is converted to text and always matched exactly, whatever
                ' button is checked; typing 34 keeps rows whose Age is 34.
                dv.RowFilter = "Convert(Age, 'System.String')='" + txtSearch.Text.Replace("'", "''") + "'"
            Case 9
                dv.RowFilter = "AmphurT " & sqlSearch
        End Select
        ' Binding the filtered view is what fills the grid, and a new selection there triggers
        ' GridEX1_SelectionChanged.
        Me.GridEX1.SetDataBinding(dv, "")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only index 0 (no filter) disables the text box; every field choice enables it.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Select Case ComboBox1.SelectedIndex
            Case 0
                'ค้นหาทั้งหมด ไม่ต้อง Filter
                txtSearch.Enabled = False

            Case 1 'รหัสพนักงาน
                txtSearch.Enabled = True
            Case 2
                txtSearch.Enabled = True
            Case 3 ' ขื่อจริง
                txtSearch.Enabled = True
            Case 4 'นามสกุล
                txtSearch.Enabled = True
            Case 5
                txtSearch.Enabled = True
            Case 6
                txtSearch.Enabled = True
            Case 7
                txtSearch.Enabled = True
            Case 8
                txtSearch.Enabled = True
            Case 9
                txtSearch.Enabled = True
        End Select
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter has character code 13, the same as Keys.Enter, so pressing it runs the same search
        ' as the button.
        If Asc(e.KeyChar) = Keys.Enter Then
            F_find()
        End If
    End Sub
    ''' <summary>
    ''' Clears and refills table pic with one person's picture and lookup names. The INNER JOINs
    ''' return no row when any referenced lookup row is missing.
    ''' </summary>
    Public Sub LoadEmp(ByVal id As Double)
        Dim r As DataRow
        Try
            ds.Tables("pic").Clear()
        Catch ex As Exception
        End Try
        Try
            sqlStr = " SELECT  PNT_Person.PersonPic, " & _
             " PNT_Person.PersonCode, PNT_Person.PersonCardID, PNT_Person.FnameT, PNT_Person.LnameT, PNT_Person.FnameE, " & _
             "  PNT_Person.LnameE, PNT_Person.StartDate, PNT_Person.PassDate, PNM_Cmb1.Cmb1Code, PNM_Cmb1.Cmb1NameT, " & _
             "  PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT, PNM_Position.PositionCode, PNM_Position.PositionNameT, " & _
             "    PNM_Initial.InitialCode, PNM_Initial.InitialT, PNM_Cmb6.Cmb6Code, PNM_Cmb6.Cmb6NameT, PNM_Cmb5.Cmb5Code, PNM_Cmb5.Cmb5NameT, PNM_Cmb4.Cmb4Code, PNM_Cmb4.Cmb4NameT " & _
           " , PNM_Cmb3.Cmb3Code, PNM_Cmb3.Cmb3NameT   FROM         PNT_Person INNER JOIN      PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID INNER JOIN  " & _
             " PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN  " & _
             " PNM_Cmb3 ON PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID INNER JOIN  " & _
             " PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN  " & _
             " PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID INNER JOIN  " & _
             " PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID INNER JOIN  " & _
             " PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN   " & _
             " PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID " & _
             " Where personID=" & id
            da.GetDataset(ds, sqlStr, "pic", False)

            ' When no row comes back, or PersonPic is null or not a valid image, this throws and
            ' the Catch clears the picture.
            Dim img() As Byte = CType(ds.Tables("pic").Rows(0)("PersonPic"), Byte())
            Dim stream As New System.IO.MemoryStream(img)
            Me.PictureBox1.Image = System.Drawing.Image.FromStream(stream)
            stream.Close()
            img = Nothing
        Catch ex As Exception
            PictureBox1.Image = Nothing
        End Try
        ' Stops here when the query returned no row, which leaves the previous person's detail
        ' labels in place.
        If ds.Tables("pic") Is Nothing OrElse ds.Tables("pic").Rows.Count = 0 Then Exit Sub
        r = ds.Tables("pic").Rows(0)
        T1.Text = "รหัสพนักงาน "
        T2.Text = "รหัสบัตรรูด "
        t3.Text = "ชื่อ-สกุล "
        t4.Text = "ชื่อ-สกุล "
        t5.Text = LoginTime.L_Cmb1
        t6.Text = LoginTime.L_Cmb2
        t7.Text = LoginTime.L_Cmb3
        t8.Text = LoginTime.L_Cmb4
        t9.Text = LoginTime.L_Cmb5
        t10.Text = LoginTime.L_Cmb6
        t11.Text = "ตำแหน่ง "
        t12.Text = "เริ่มงาน "
        Try

            ' Concatenating with "" turns a null column into empty text. The Try keeps a failing
            ' column from stopping the method, but it also leaves the labels after that column
            ' unchanged.
            L1.Text = r("PersonCode") & ""
            L2.Text = r("PersonCardID") & ""
            L3.Text = r("FnameT") & " " & r("LnameT")
            L4.Text = r("FnameE") & " " & r("LnameE")

            L5.Text = (r("Cmb1Code") & " " & r("Cmb1NameT"))
            L6.Text = (r("Cmb2Code") & " " & r("Cmb2NameT"))
            L7.Text = (r("Cmb3Code") & " " & r("Cmb3NameT"))
            L8.Text = (r("Cmb4Code") & " " & r("Cmb4NameT"))
            L9.Text = (r("Cmb5Code") & " " & r("Cmb5NameT"))
            L10.Text = (r("Cmb6Code") & " " & r("Cmb6NameT"))

            L11.Text = r("PositionCode") & " " & r("PositionNameT")
            L12.Text = Format(r("StartDate"), "dd/MMM/yyyy") & " "
        Catch ex As Exception
        End Try
        ' Runs after the captions above are set, so in English mode the captions are replaced.
        If (Lang = "E") Then
            Me.Label1.text = "Company"
            Me.Label3.text = "Status"
            Me.Label5.text = "Data"
            Me.T1.text = "Emp.Code"
            Me.T2.text = "Card"
            Me.t3.text = "Name (Thai)"
            Me.t4.text = "Name (Eng)"
            Me.t11.text = "Position "
            Me.t12.text = "Start Date "
        End If

    End Sub

    ''' <summary>
    ''' Column 0 of the selected row is passed as the person id, and column 7 is the company id.
    ''' </summary>
    Private Sub GridEX1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        LoadEmp(GridEX1.GetValue(0))
        Dim dvv As DataView
        dvv = New DataView(ds.Tables("Com"))
        dvv.Sort = "ID_Company"
        ' Find needs the Sort set above and returns -1 when no company matches, in which case G1
        ' keeps its old text.
        Dim ii As Integer = dvv.Find(Me.GridEX1.GetValue(7))
        If ii >= 0 Then
            G1.Text = dvv(ii)("Company_NameT") & ""
        End If
        Try
            ' Columns 8 and 9 are read as Booleans. If either is null, the conversion throws and
            ' G2 and G3 keep their previous text.
            If GridEX1.GetValue(8) = True Then
                G2.Text = "-"
            Else
                G2.Text = "ลาออก"
            End If
            If GridEX1.GetValue(9) = False Then
                G3.Text = "ถูกลบ"
            Else
                G3.Text = "-"
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
