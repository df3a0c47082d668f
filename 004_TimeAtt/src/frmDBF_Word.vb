' Exports employee records from the database to a comma-separated file, and stores Word documents
' in the ADM_WordReport table so they can be opened, replaced from a blank template and saved
' back. On load the form makes sure the table exists, recreates the CSV with its header line, and
' fills the employee rows, the stored documents and the range-selection lists. Button1 appends the
' current grid row to the CSV and Button6 appends every loaded row, both in the same 28-column
' layout. Documents go through one temporary .doc file: Button3 or Button4 writes it and opens it,
' Button5 reads it back into a new table row, and closing the form deletes it and the CSV.
' ds_Navigation is shared by both bound tables, and S_ckMoney decides whether salary columns carry
' values.
Imports System.IO
Public Class frmDBF_Word
    ''' <summary>
    ''' Holds two tables: "Navigation" (employee rows bound to grd_Detail and exported) and
    ''' "ADM_WordReport" (stored documents bound to mcc_GroupReport and GridEX1).
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim sql_ As String
    Dim dr As DataRow
    ''' <summary>
    ''' Holds the lookup tables Rdb_IDEmp, CM1 to CM6 and TAM_SelectGroup that feed the filter
    ''' combos.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim c_money As New CMoney
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Copied from LoginTime during Load. While False, both salary columns of every exported line
    ''' are written empty.
    ''' </summary>
    Dim S_ckMoney As Boolean
    ''' <summary>
    ''' The file and writer are opened anew by each handler that writes the CSV and closed before it
    ''' returns.
    ''' </summary>
    Dim file1 As FileStream
    Dim W1 As StreamWriter
    Sub LoadLang()
        ' Captions are replaced only for English. Labels are read in two passes: indexes before
        ' the LoadLabel(Me.Name) call refer to the "G" set, and the same indexes after it refer to
        ' this form's own set.
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 7)
            LoginTime.LoadLabel(Me.Name)
            grd_Detail.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 1)
            grd_Detail.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 2)
            grd_Detail.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)
            ' Points the grid's name columns at the English name fields, which the Navigation
            ' query always selects.
            grd_Detail.Tables(0).Columns(2).DataMember = "FnameE"
            grd_Detail.Tables(0).Columns(3).DataMember = "LnameE"
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            mcc_GroupReport.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 4)
            Button7.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button8.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button4.Text = LoginTime.Ck_Label(Me.Name, 7)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 8)
            Button5.Text = LoginTime.Ck_Label(Me.Name, 9)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 10)
            Me.Text = LoginTime.Ck_Label(Me.Name, 11)
        End If
    End Sub
    Function CkEditMoney() As Boolean
        ' The result lives in the S_ckMoney field, which the export handlers read; Load ignores
        ' the return value.
        S_ckMoney = False
        S_ckMoney = LoginTime.S_ckMoney
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim position As Integer
        ' Position of the grid's current row in the Navigation table; it is -1 when no rows are
        ' loaded, so nothing is written.
        position = Me.BindingContext(ds_Navigation, "Navigation").Position
        If position < 0 Then Exit Sub
        Dim str_money As String
        Dim str_moneyText As String
        If S_ckMoney = False Then
            str_money = ""
            str_moneyText = ""
        Else
            ' Salary is written raw and, through c_money.ReadBaht, as text. A DBNull salary
            ' concatenates to "", and Val("") gives 0 for the text form.
            str_money = "" & ds_Navigation.Tables!Navigation.Rows(position).Item("salary") & ""
            str_moneyText = "" & c_money.ReadBaht(Val(ds_Navigation.Tables!Navigation.Rows(position).Item("salary") & "")) & ""
        End If
        ' Append keeps the header written on Load and every row exported earlier, so clicking
        ' twice writes the same employee twice.
        file1 = New FileStream("c:\Lanvavia\Emp.CSV", System.IO.FileMode.Append, System.IO.FileAccess.Write, System.IO.FileShare.Write)
        W1 = New StreamWriter(file1)
        Dim str As String
        ' str collects the 14 address fields, current address first and then card address; only
        ' the district, amphur and province names follow the UI language.
        If Lang = "T" Then
            str = CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CurrentAddress")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CurrentBuilding")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CurrentSoi")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CurrentRoad")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("DistrictT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("AmphurT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("ProveNameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardAddress")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardBuilding")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardSoi")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardRoad")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardDistrictT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardAmphurT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardProveNameT"))
        Else
            str = CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CurrentAddress")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CurrentBuilding")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CurrentSoi")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CurrentRoad")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("DistrictE")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("AmphurE")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("ProveNameE")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardAddress")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardBuilding")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardSoi")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardRoad")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardDistrictE")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardAmphurE")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("CardProveNameE"))
        End If
        ' The list shows the name in the UI language, but both branches write the identical CSV
        ' line with the Thai name fields.
        If Lang = "E" Then
            ListBox1.Items.Add(ds_Navigation.Tables!Navigation.Rows(position).Item("FnameE") & "   " & ds_Navigation.Tables!Navigation.Rows(position).Item("LnameE"))
            W1.WriteLine(CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("InitialT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("PositionNameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb1NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb2NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb3NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb4NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb5NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb6NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("PersonCardID")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("FnameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("LnameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("PersonCode")) & "," & CsvField(str_money) & "," & CsvField(str_moneyText) & "," & str)
        Else
            ListBox1.Items.Add(ds_Navigation.Tables!Navigation.Rows(position).Item("FnameT") & "   " & ds_Navigation.Tables!Navigation.Rows(position).Item("LnameT"))
            W1.WriteLine(CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("InitialT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("PositionNameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb1NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb2NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb3NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb4NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb5NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("Cmb6NameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("PersonCardID")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("FnameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("LnameT")) & "," & CsvField(ds_Navigation.Tables!Navigation.Rows(position).Item("PersonCode")) & "," & CsvField(str_money) & "," & CsvField(str_moneyText) & "," & str)
        End If
        ' Closing the writer flushes buffered text before the stream is closed.
        W1.Close()
        file1.Close()
    End Sub
    Private Sub frmDBF_LUW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Create runs before LoadR so the table exists before it is queried, and CkEditMoney runs
        ' before any export reads S_ckMoney.
        LoadLang()
        Create()
        CkEditMoney()
        Try
            ' MkDir throws when the folder already exists; that error is swallowed.
            MkDir("c:\Lanvavia")
        Catch ex As Exception
        End Try
        Try
            ' Removes the CSV left by an earlier session; FileMode.Create below would also
            ' truncate it.
            File.Delete("c:\Lanvavia\Emp.CSV")
        Catch ex As Exception
        End Try

        file1 = New FileStream("c:\Lanvavia\Emp.CSV", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
        W1 = New StreamWriter(file1)
        ' The header names 28 columns, matching the 14 person fields plus 14 address fields
        ' written per row. The ID_Emp column carries PersonCode, and the spaces after commas
        ' become part of the later column names.
        W1.WriteLine("InitialT,PositionNameT,Cmb1NameT,Cmb2NameT,Cmb3NameT,Cmb4NameT,Cmb5NameT,Cmb6NameT,PersonCardID,FnameT,LnameT,ID_Emp,salary,salaryText, CurrentAddress, CurrentBuilding, CurrentSoi, CurrentRoad, District, Amphur, ProveName, CardAddress, CardBuilding, CardSoi, CardRoad, CardDistrict, CardAmphur, CardProveName  ")
        W1.Close()
        file1.Close()
        ' If no radio button is checked yet, option_Emp stays Nothing, which & treats as empty, so
        ' every employee of the company loads.
        Load_DataOption()
        grd_Detail.SetDataBinding(ds_Navigation, "Navigation")
        LoadR()
        mcc_GroupReport.SetDataBinding(ds_Navigation, "ADM_WordReport")
        GridEX1.SetDataBinding(ds_Navigation, "ADM_WordReport")
        Load_DataSelect()
        ' Handlers are attached after the combos are bound, so radio Click and combo CloseUp reach
        ' Load_DataOption only from here on.
        setOptinClick()
    End Sub
    Sub LoadR()
        Try
            ' On the first call the table does not exist and Clear throws; the error is ignored.
            ds_Navigation.Tables("ADM_WordReport").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  * FROM  ADM_WordReport  "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "ADM_WordReport", False)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Shows the panel; Button8 hides it again, and so does a successful save in Button5.
        XpGradientPanel2.Visible = True
        Try
            Dim Buffer As [Byte]()
            ' ValueMember is Word_File, so Value holds the stored document bytes. When nothing is
            ' selected, Buffer is Nothing and the method leaves without opening anything.
            Buffer = mcc_GroupReport.Value
            ' Buffer = mcc_GroupReport.Value is only the assignment; the exit below it is the
            ' empty-selection case.
            If Buffer Is Nothing Then Exit Sub
            ' Paths differ only in letter case from c:\Lanvavia\tmp.doc, which Windows treats as
            ' the same file. Button5 reads that file back when the user saves.
            Dim fs As New FileStream("C:\Lanvavia\Tmp.doc", FileMode.Create, FileAccess.Write)
            ' The file is written and closed before Process.Start, so the program that opens it
            ' sees the full document.
            fs.Write(Buffer, 0, Buffer.Length)
            fs.Flush()
            fs.Close()
            Reset()
            ' Starting a .doc path opens it with the program Windows associates with that
            ' extension. Any failure in this block is swallowed without a message.
            System.Diagnostics.Process.Start("C:\Lanvavia\Tmp.doc")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Issues CREATE TABLE on every load. When the table already exists the statement fails and the
    ''' catch rolls the transaction back, leaving the existing rows untouched.
    ''' </summary>
    Sub Create()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' adoConn = 1 selects the SQL Server form (IDENTITY, COLLATE Thai_CI_AS,
            ' TEXTIMAGE_ON). Otherwise the table is created under owner DBA with an autoincrement
            ' default.
            If adoConn = 1 Then
                cmdsqlStr = "CREATE TABLE [ADM_WordReport]([ID_Report] [numeric](18, 0) IDENTITY (1, 1) NOT NULL, " & _
                              "[Report_FileName] [nvarchar](200) COLLATE Thai_CI_AS NULL, " & _
                              " [Word_File] [image] NULL, " & _
                              "CONSTRAINT [PK_ADM_WordReport] PRIMARY KEY CLUSTERED ([ID_Report]) ON [PRIMARY]) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            Else
                cmdsqlStr = " CREATE TABLE DBA.ADM_WordReport " & _
                 "(ID_report  numeric(9,0) NOT NULL DEFAULT autoincrement," & _
                 "Report_FileName  varchar(200) NULL," & _
                 "Word_File  image NULL," & _
                 "PRIMARY KEY ( ID_report ));"
            End If
            ' The connExecute calls follow a fixed order: set sqlStr, cmdConnection, Transaction,
            ' ExecuteNonQuery, then Commit. Button5 and Button7 use the same sequence.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As System.Exception
            cExecute.Rollback()
        End Try
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        XpGradientPanel2.Visible = True
        Try
            ' File.Copy without an overwrite flag throws when the target exists, so any old
            ' temporary document is deleted first.
            File.Delete("c:\Lanvavia\tmp.doc")
        Catch ex As Exception
        End Try
        ' The blank template tmp.doc is taken from the application's startup folder.
        File.Copy(Application.StartupPath & "\tmp.doc", "c:\Lanvavia\tmp.doc")
        System.Diagnostics.Process.Start("C:\Lanvavia\Tmp.doc")
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim buffer As [Byte]()
        Try
            ' Reads the whole temporary document. If the file is missing or still locked by the
            ' editor, opening fails and the method exits without a message.
            Dim Fs As New FileStream("c:\Lanvavia\tmp.doc", FileMode.Open, FileAccess.Read)
            ' VB array bounds give the upper index, so Length - 1 sizes the buffer exactly; a
            ' 24,576-byte file gives indexes 0 to 24575.
            buffer = New [Byte](Fs.Length - 1) {}
            Fs.Read(buffer, 0, buffer.Length)
            Fs.Close()
            Reset()
        Catch Exp As Exception
            Exit Sub
        End Try

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The two ? placeholders are filled in order: first the name from txtFileName ("NV"),
            ' then the document bytes ("IM").
            cmdsqlStr = " INSERT INTO ADM_WordReport(Report_FileName,Word_File) VALUES(?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", txtFileName.Text)
            cExecute.sqlParameter_Value("@p2", "IM", buffer)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch exp As Exception
            ' On failure the panel stays visible and the temporary file is kept, so the user can
            ' retry the save.
            cExecute.Rollback()
            MessageBox.Show(exp.Message)
            Exit Sub
        End Try
        ' The panel is hidden and the file removed only after the insert is committed.
        XpGradientPanel2.Visible = False
        Try
            File.Delete("c:\Lanvavia\tmp.doc")
        Catch ex As Exception
        End Try
        ' Reloads the document list so the newly inserted row appears in the combo and GridEX1.
        LoadR()
    End Sub
    Sub setOptinClick()
        ' All three radio buttons and all four range combos lead to a reload of the employee rows.
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Picking a value in a range combo also checks its radio button, so the reload filters by
        ' the range just picked.
        Dim da As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case da.Name
            ' Matching is by control name, so renaming one of these combos stops its radio button
            ' being set.
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    Sub Load_DataOption()
        Dim option_Emp As String
        ' The checks are separate Ifs; because the radio buttons are exclusive, only one of them
        ' sets the filter.
        If rdb_All.Checked = True Then
            option_Emp = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' The group filter needs a group; with none chosen the method exits and the previous
            ' rows stay loaded.
            If Trim("" & mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' The group number n selects column Cmbn ID. For example, Value 3 with a range
                ' from 5 to 12 gives " and (PNT_Person.Cmb3ID between 5 and 12) ". An empty combo
                ' value gives 0 through Val.
                option_Emp = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID" & " between " & (Val("" & mccS_Cm1.Value & "")) & " and " & (Val("" & mccE_Cm1.Value & "")) & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Employee codes are compared as text with single quotes doubled. For example, E001 to
            ' E050 gives " and (PNT_Person.PersonCode between 'E001' and 'E050') ", and the range
            ' follows string ordering.
            option_Emp = " and (PNT_Person.PersonCode" & " between " & "'" & Trim("" & mccS_Emp.Text & "").Replace("'", "''") & "'" & " and " & "'" & Trim("" & mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If

        Try
            ds_Navigation.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        ' Inner joins drop any person lacking a position, initial or one of the six group rows.
        ' Left joins keep people whose address lookups are missing; those columns come back DBNull
        ' and export as empty. Thai and English names are both selected, so a language change
        ' needs no reload. Rows are limited to LoginTime.ID_Company and ordered by PersonCode.
        sqlStr = " SELECT   PNM_Initial.InitialT,  PNM_Position.PositionNameT, PNM_Cmb1.Cmb1NameT, " & _
                         "PNM_Cmb2.Cmb2NameT,PNM_Cmb3.Cmb3NameT,  PNM_Cmb4.Cmb4NameT,  PNM_Cmb5.Cmb5NameT, " & _
                         " PNM_Cmb6.Cmb6NameT, PNT_Person.PersonCode, PNT_Person.PersonCardID , PNT_Person.FnameT,  PNT_Person.LnameT,  " & _
                         "PNT_Person.FnameE,  PNT_Person.LnameE,PNT_Person.Salary ,  PNT_Person.CurrentAddress, " & _
                         "PNT_Person.CurrentBuilding, PNT_Person.CurrentSoi, PNT_Person.CurrentRoad,   PNM_District_2.DistrictT, " & _
                         "PNM_District_2.DistrictE, PNM_Amphur_2.AmphurT, PNM_Amphur_2.AmphurE, PNM_Province_2.ProveNameT,  " & _
                         " PNM_Province_2.ProveNameE, PNT_Person.CardAddress, PNT_Person.CardBuilding, PNT_Person.CardSoi, " & _
                         "PNT_Person.CardRoad,   PNM_District_1.DistrictT AS CardDistrictT, PNM_District_1.DistrictE AS CardDistrictE, " & _
                         "PNM_Amphur_1.AmphurT AS CardAmphurT,   PNM_Amphur_1.AmphurE AS CardAmphurE, PNM_Province_1.ProveNameT " & _
                         "AS CardProveNameT, PNM_Province_1.ProveNameE AS CardProveNameE   " & _
                         " FROM  PNT_Person INNER JOIN  PNM_Position ON PNT_Person.PositionID =  PNM_Position.PositionID " & _
                         "INNER JOIN PNM_Cmb1 ON PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 " & _
                         "ON  PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID " & _
                         "INNER JOIN  PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 " & _
                         "ON  PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID " & _
                         "INNER JOIN PNM_Initial ON  PNT_Person.InitialID =  PNM_Initial.InitialID   " & _
                         "LEFT OUTER JOIN PNM_Amphur PNM_Amphur_1 ON PNT_Person.CardAmphur = PNM_Amphur_1.AmphurID " & _
                         "LEFT OUTER JOIN   PNM_Province PNM_Province_1 ON PNT_Person.CardProvince = PNM_Province_1.ProvID  " & _
                         "LEFT OUTER JOIN  PNM_District PNM_District_1 ON PNT_Person.CardDistric = PNM_District_1.DistrictID " & _
                         "LEFT OUTER JOIN   PNM_Amphur PNM_Amphur_2 ON PNT_Person.CurrentAmphur = PNM_Amphur_2.AmphurID " & _
                         "LEFT OUTER JOIN   PNM_District PNM_District_2 ON PNT_Person.CurrentDistric = PNM_District_2.DistrictID " & _
                         "LEFT OUTER JOIN     PNM_Province PNM_Province_2 ON PNT_Person.CurrentProvince = PNM_Province_2.ProvID  " & _
                         "Where PNT_Person.CompanyID=" & LoginTime.ID_Company & " " & option_Emp & " order by PNT_Person.PersonCode"

        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
    End Sub
    Sub Load_DataSelect()
        Try
            ' Each lookup table is cleared before it is refilled; on the first load the table is
            ' absent and the error is ignored.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The range combos start on CM1; CM2 to CM6 are loaded so mcc_SelectGroup_CloseUp can
        ' rebind to them later.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' Fills TAM_SelectGroup; the selected Value is used as the group number n in both Cmbn ID
        ' and the CMn table name.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' Concatenating with "" turns DBNull or Nothing into an empty string, and commas become spaces
    ''' so a value cannot split into extra columns. For example, "12/3, Moo 4" becomes "12/3  Moo
    ''' 4". Only commas are changed.
    ''' </summary>
    Private Function CsvField(ByVal v As Object) As String
        Return Replace("" & v & "", ",", " ")
    End Function

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Count_grd As Integer = 0

        Dim str As String
        file1 = New FileStream("c:\Lanvavia\Emp.CSV", System.IO.FileMode.Append, System.IO.FileAccess.Write, System.IO.FileShare.Write)
        W1 = New StreamWriter(file1)
        Dim str_money As String
        Dim str_moneyText As String
        ' Exports every loaded Navigation row, whatever row is selected in the grid, in the same
        ' column order as Button1.
        For Each dr As DataRow In ds_Navigation.Tables("Navigation").Rows
            If S_ckMoney = False Then
                str_money = ""
                str_moneyText = ""
            Else
                str_money = "" & dr("salary") & ""
                str_moneyText = "" & c_money.ReadBaht(Val(dr("salary") & "")) & ""
            End If
            ' Lang chooses the name shown in the list and the language of the place names. The
            ' first twelve CSV fields always use the Thai name columns.
            If Lang = "T" Then
                ListBox1.Items.Add(dr("FnameT") & "   " & dr("LnameT"))
                str = CsvField(dr("CurrentAddress")) & "," & CsvField(dr("CurrentBuilding")) & "," & CsvField(dr("CurrentSoi")) & "," & CsvField(dr("CurrentRoad")) & "," & CsvField(dr("DistrictT")) & "," & CsvField(dr("AmphurT")) & "," & CsvField(dr("ProveNameT")) & "," & CsvField(dr("CardAddress")) & "," & CsvField(dr("CardBuilding")) & "," & CsvField(dr("CardSoi")) & "," & CsvField(dr("CardRoad")) & "," & CsvField(dr("CardDistrictT")) & "," & CsvField(dr("CardAmphurT")) & "," & CsvField(dr("CardProveNameT"))
            Else
                ListBox1.Items.Add(dr("FnameE") & "   " & dr("LnameE"))
                str = CsvField(dr("CurrentAddress")) & "," & CsvField(dr("CurrentBuilding")) & "," & CsvField(dr("CurrentSoi")) & "," & CsvField(dr("CurrentRoad")) & "," & CsvField(dr("DistrictE")) & "," & CsvField(dr("AmphurE")) & "," & CsvField(dr("ProveNameE")) & "," & CsvField(dr("CardAddress")) & "," & CsvField(dr("CardBuilding")) & "," & CsvField(dr("CardSoi")) & "," & CsvField(dr("CardRoad")) & "," & CsvField(dr("CardDistrictE")) & "," & CsvField(dr("CardAmphurE")) & "," & CsvField(dr("CardProveNameE"))
            End If
            ' The line is appended; repeating the click writes the same employees again after the
            ' rows already in the file.
            W1.WriteLine(CsvField(dr("InitialT")) & "," & CsvField(dr("PositionNameT")) & "," & CsvField(dr("Cmb1NameT")) & "," & CsvField(dr("Cmb2NameT")) & "," & CsvField(dr("Cmb3NameT")) & "," & CsvField(dr("Cmb4NameT")) & "," & CsvField(dr("Cmb5NameT")) & "," & CsvField(dr("Cmb6NameT")) & "," & CsvField(dr("PersonCardID")) & "," & CsvField(dr("FnameT")) & "," & CsvField(dr("LnameT")) & "," & CsvField(dr("PersonCode")) & "," & CsvField(str_money) & "," & CsvField(str_moneyText) & "," & str)
            Count_grd = Count_grd + 1
        Next

        W1.Close()
        file1.Close()
    End Sub
    Private Sub frmDBF_Word_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Try
            ' Both temporary files are removed when the form closes. A file still held open by
            ' another program cannot be deleted, and that error is ignored.
            File.Delete("c:\Lanvavia\tmp.doc")
        Catch ex As Exception
        End Try
        Try
            File.Delete("c:\Lanvavia\Emp.CSV")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Acts only when stored documents exist, after a yes/no confirmation whose default button
        ' is No.
        If ds_Navigation.Tables("ADM_WordReport").Rows.Count > 0 Then
            If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Deletes the row whose ID_Report is returned by DS_GetColum for this form's
                ' ADM_WordReport table.
                cmdsqlStr = " Delete   ADM_WordReport Where ADM_WordReport.ID_Report=" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Report", "ADM_WordReport")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                cExecute.Rollback()
            End Try
            ' The list is reloaded whether the delete committed or was rolled back.
            LoadR()
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Hides the panel without saving; the temporary document stays until the next save or the
        ' form closes.
        XpGradientPanel2.Visible = False
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mcc_SelectGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.Click

    End Sub
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' The range combos list the chosen group's table (CM1 to CM6), whose IDs the filter
        ' compares with that group's column.
        If Trim("" & mcc_SelectGroup.Text & "") = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            ' Old text and bindings are cleared first so a range from the previous group is not
            ' kept. For example, Value 2 rebinds both combos to "CM2".
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub
End Class
