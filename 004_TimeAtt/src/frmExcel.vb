' A Windows form that builds a custom SELECT from column definitions in ADM_ExcelTAM and hands it
' to frmShowExcelandSave. The user copies columns into the "Select" table and builds a free-text
' condition in txtCase by double-clicking columns, distinct values and case names. Every grid
' binds to tables kept in the one shared DataSet ds_table. Button1 turns the Select rows into the
' column list and the Join_Table values of Select and SelectCase rows into join text. The column
' choice and condition can be saved to and reloaded from files under TmpSelectReport.
Imports Janus.Windows.GridEX
Imports System.io
Imports System.Data.SqlClient

Public Class frmExcel
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Data access object that runs every query on this form, each time loading into a named table
    ''' of ds_table.
    ''' </summary>
    Dim da_table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Holds the form's tables: Excel, Select, SelectCase, TAM_Case, ShowDistinct and New; all
    ''' grids bind here, so the tables must exist before binding.
    ''' </summary>
    Dim ds_table As New DataSet
    ''' <summary>
    ''' Set to True just before the export dialog opens and to False when the form is closed with
    ''' Button2.
    ''' </summary>
    Public ckexit As Boolean
    ''' <summary>
    ''' Full export SQL built by Button1 and passed to frmShowExcelandSave.
    ''' </summary>
    Public str_ As String
    ''' <summary>
    ''' Condition text copied from txtCase when exporting.
    ''' </summary>
    Public WH_ As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Data type code of the last column double-clicked in gexCase; GridEX3 reads it to choose
    ''' whether picked values are quoted.
    ''' </summary>
    Public Type_Columns As String
    ''' <summary>
    ''' Only the "E" language changes anything; for any other value the designer captions and data
    ''' members stay as they are.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            GroupBox3.Text = LoginTime.Ck_Label(Me.Name, 2)
            grd_Excel.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            grd_Select.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexCase.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            GridEX3.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 4)
            Button4.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button5.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 7)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 8)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 9)
            ' Grid column 1 is rebound to Columns_E, so the English column names are shown instead
            ' of the default field.
            grd_Excel.Tables(0).Columns(1).DataMember = "Columns_E"
            gexCase.Tables(0).Columns(1).DataMember = "Columns_E"
            grd_Select.Tables(0).Columns(1).DataMember = "Columns_E"
            R1.Text = "All"
            R2.Text = "Regular Employee"
            R3.Text = "Employee Resign"
        End If
    End Sub
    ''' <summary>
    ''' Wh is pasted into every query's WHERE clause, so it must be a valid SQL boolean expression,
    ''' e.g. "TA=1 or PN=1" from frmExcel_Load.
    ''' </summary>
    Public Sub Load_column(ByVal Wh As String)
        Try
            ' The Try skips the clear when the Excel table does not exist yet, as on the first
            ' load.
            ds_table.Tables("Excel").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Code_L groups are issued in order 0 through 7, then 8, then 9 and up, each into the same
        ' "Excel" table.
        sqlStr = "SELECT ADM_ExcelTAM.*  FROM ADM_ExcelTAM Where Code_L=0 and (" & Wh & ")"
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)

        ' Groups 1 to 6 prefix both captions with that group's LoginTime.L_Cmb value, e.g. prefix
        ' "P-" and Columns_E "Name" give "P-Name".
        sqlStr = "SELECT  ID_Excel, Columns_Excel,'" & LoginTime.L_Cmb1 & "' +  Columns_T  as Columns_T, '" & LoginTime.L_Cmb1 & "' + Columns_E   as Columns_E , Join_Table,Type_Columns FROM ADM_ExcelTAM Where  Code_L=1 and  (" & Wh & ")  order by Code_L,ID_Excel "
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)

        sqlStr = "SELECT  ID_Excel, Columns_Excel,'" & LoginTime.L_Cmb2 & "'+ Columns_T  as Columns_T,'" & LoginTime.L_Cmb2 & "' + Columns_E  as Columns_E , Join_Table,Type_Columns FROM ADM_ExcelTAM Where  Code_L=2 and  (" & Wh & ")  order by Code_L,ID_Excel "
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)

        sqlStr = "SELECT  ID_Excel, Columns_Excel,'" & LoginTime.L_Cmb3 & "' + Columns_T  as Columns_T, '" & LoginTime.L_Cmb3 & "' + Columns_E  as Columns_E , Join_Table,Type_Columns FROM ADM_ExcelTAM Where  Code_L=3 and  (" & Wh & ")  order by Code_L,ID_Excel "
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)

        sqlStr = "SELECT  ID_Excel, Columns_Excel, '" & LoginTime.L_Cmb4 & "' + Columns_T  as Columns_T,  '" & LoginTime.L_Cmb4 & "' + Columns_E   as Columns_E , Join_Table,Type_Columns FROM ADM_ExcelTAM Where  Code_L=4 and  (" & Wh & ")  order by Code_L,ID_Excel "
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)

        sqlStr = "SELECT  ID_Excel, Columns_Excel,'" & LoginTime.L_Cmb5 & "' + Columns_T  as Columns_T,  '" & LoginTime.L_Cmb5 & "' + Columns_E  as Columns_E , Join_Table,Type_Columns FROM ADM_ExcelTAM Where  Code_L=5 and  (" & Wh & ")  order by Code_L,ID_Excel "
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)

        sqlStr = "SELECT  ID_Excel, Columns_Excel,  '" & LoginTime.L_Cmb6 & "' + Columns_T  as Columns_T, '" & LoginTime.L_Cmb6 & "' + Columns_E  as Columns_E , Join_Table,Type_Columns FROM ADM_ExcelTAM Where  Code_L=6 and  (" & Wh & ")  order by Code_L,ID_Excel "
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)

        sqlStr = "SELECT ADM_ExcelTAM.*  FROM ADM_ExcelTAM Where Code_L=7 and (" & Wh & ") order by Code_L,ID_Excel "
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)

        ' Group 8 columns are loaded only for users that CkEditMoney accepts.
        If CkEditMoney() = True Then
            sqlStr = "SELECT ADM_ExcelTAM.*  FROM ADM_ExcelTAM Where Code_L=8 and (" & Wh & ")"
            da_table.GetDataset(ds_table, sqlStr, "Excel", False)
        End If

        sqlStr = "SELECT ADM_ExcelTAM.*  FROM ADM_ExcelTAM Where (Code_L>=9   ) and (" & Wh & ") order by Code_L,ID_Excel "
        da_table.GetDataset(ds_table, sqlStr, "Excel", False)
    End Sub
    ''' <summary>
    ''' Returns True when ADM_CkProgram has at least one row for ProCode 'ZVSA' and the current
    ''' LoginTime.L_IDUser, otherwise False.
    ''' </summary>
    Public Function CkEditMoney() As Boolean
        Dim ds As New DataSet
        Dim da_Mas As New Mydata(adoConn, "", "")
        CkEditMoney = False
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ZVSA'  and  UserID = " & LoginTime.L_IDUser
        da_Mas.GetDataset(ds, sqlStr, "ADM_CkProgram", False)
        If ds.Tables("ADM_CkProgram").Rows.Count > 0 Then
            CkEditMoney = True
        End If
    End Function
    ''' <summary>
    ''' Loads only rows with ID_Excel 0 into Select and SelectCase, which gives both tables the
    ''' ADM_ExcelTAM columns that btt1 and gexCase fill through NewRow.
    ''' </summary>
    Public Sub Load_TableSelect()
        Try
            ds_table.Tables("Select").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT ADM_ExcelTAM.*  FROM ADM_ExcelTAM Where ID_Excel=0"
        da_table.GetDataset(ds_table, sqlStr, "Select", False)

        Try
            ds_table.Tables("SelectCase").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT ADM_ExcelTAM.*  FROM ADM_ExcelTAM Where ID_Excel=0"
        da_table.GetDataset(ds_table, sqlStr, "SelectCase", False)
        ' The TAM_Case call builds the TAM_Case table inside ds_table, which GridEX1 binds to.
        LoadTableMaster.TAM_Case(ds_table)
        GridEX1.SetDataBinding(ds_table, "TAM_Case")
    End Sub
    ''' <summary>
    ''' Order matters: the tables are loaded before grd_Excel, gexCase and grd_Select are bound to
    ''' them.
    ''' </summary>
    Private Sub frmExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Load_column("TA=1 or PN=1")
        grd_Excel.SetDataBinding(ds_table, "Excel")
        gexCase.SetDataBinding(ds_table, "Excel")
        Load_TableSelect()
        grd_Select.SetDataBinding(ds_table, "Select")
    End Sub

    ''' <summary>
    ''' Copies the current Excel row's fields into a new Select row, then moves the Excel position
    ''' on, so repeated clicks walk down the list.
    ''' </summary>
    Private Sub btt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt1.Click
        Dim Nrow As DataRow
        Dim i As Integer
        ' The binding position is used as the index into Rows, so it matches only while the bound
        ' list keeps the table's row order.
        i = Me.BindingContext(ds_table, "Excel").Position
        If (i > -1) Then
            ' Rows whose Columns_Excel is "-" are never copied; the position still advances past
            ' them.
            If Trim(ds_table.Tables("Excel").Rows(i).Item("Columns_Excel") & "") <> "-" Then
                Nrow = ds_table.Tables("Select").NewRow()
                Nrow("Columns_Excel") = ds_table.Tables("Excel").Rows(i).Item("Columns_Excel")
                Nrow("Columns_T") = ds_table.Tables("Excel").Rows(i).Item("Columns_T")
                Nrow("Columns_E") = ds_table.Tables("Excel").Rows(i).Item("Columns_E")
                Nrow("Join_Table") = ds_table.Tables("Excel").Rows(i).Item("Join_Table")
                Nrow("Type_Columns") = ds_table.Tables("Excel").Rows(i).Item("Type_Columns")
                ds_table.Tables("Select").Rows.Add(Nrow)
            End If
        End If
        da_table.DS_MoveNext(Me, ds_table, "Excel")
    End Sub

    Private Sub btt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt3.Click
        Dim i As Integer
        ' Removes the row at the Select grid's current position; nothing happens when the position
        ' is -1.
        i = Me.BindingContext(ds_table, "Select").Position
        If (i > -1) Then
            ds_table.Tables("Select").Rows(i).Delete()
        End If
    End Sub

    ''' <summary>
    ''' Builds the export SQL from three parts: the column list po, the join text TC2 and the
    ''' resignation filter.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DV As New DataView(ds_table.Tables("Select"))
        Dim Nrow As DataRow, DT As DataTable
        Dim po As String = ""
        Try
            ' Drops the "New" table from a previous click; the Try ignores the error when no such
            ' table exists.
            ds_table.Tables.Remove("New")
        Catch ex As Exception

        End Try
        ' Each Select row adds "expression AS [caption]", comma-joined in row order; the caption
        ' is Columns_T for Thai, else Columns_E. Rows (a,X),(b,Y) give "a  AS [X],b AS [Y]".
        For Each Nrow In ds_table.Tables("Select").Rows
            If Lang = "T" Then
                If po = "" Then
                    po = Nrow.Item("Columns_Excel") & "  AS [" & Nrow.Item("Columns_T") & "]"
                Else
                    po = po & "," & Nrow.Item("Columns_Excel") & " AS [" & Nrow.Item("Columns_T") & "]"
                End If
            Else
                If po = "" Then
                    po = Nrow.Item("Columns_Excel") & "  AS [" & Nrow.Item("Columns_E") & "]"
                Else
                    po = po & "," & Nrow.Item("Columns_Excel") & " AS [" & Nrow.Item("Columns_E") & "]"
                End If
            End If
        Next


        ' "New" has the Select layout and gathers the joined rows of both output columns and
        ' condition columns, so tables used only in txtCase still get joined.
        DT = ds_table.Tables("Select").Clone()
        DT.TableName = "New"
        Dim rows() As DataRow = ds_table.Tables("Select").Select("Join_Table <> ''")
        Dim i As Integer
        For i = 0 To rows.Length - 1
            Nrow = rows(i)
            DT.ImportRow(Nrow)
        Next i
        Dim rowsCase() As DataRow = ds_table.Tables("SelectCase").Select("Join_Table <> ''")

        For i = 0 To rowsCase.Length - 1
            Nrow = rowsCase(i)
            DT.ImportRow(Nrow)
        Next i

        ds_table.Tables.Add(DT)
        ' Sorting by Join_Table descending puts equal values next to each other, which the TC1
        ' comparison below relies on to skip repeats.
        DV = New DataView(ds_table.Tables("New"))
        DV.RowFilter = "Join_Table <> ''"
        DV.Sort = "Join_Table desc"
        Dim TC1 As String = "", TC2 As String = ""
        Dim Data() As String
        Dim z As Integer
        ' Each Join_Table "A-B" becomes "  B A"; a value without "-" is appended as "  A". For a
        ' later value, if its second part already occurs anywhere in TC2, only its first part is
        ' appended; a later value without "-" is skipped when it already occurs in TC2.
        For z = 0 To DV.Count - 1
            If TC1 = "" Then
                TC1 = DV(z).Item("Join_Table") & ""
                Data = Split(Trim(DV(z).Item("Join_Table") & ""), "-")
                If Data.Length >= 2 Then
                    TC2 = "  " & Data(1) & " " & Data(0)
                Else
                    TC2 = "  " & Data(0)
                End If
            Else
                ' TC1 holds the last value handled, so a run of identical Join_Table values is
                ' added only once.
                If Not Trim(TC1 & "") = Trim(DV(z).Item("Join_Table") & "") Then
                    Data = Split(Trim(DV(z).Item("Join_Table") & ""), "-")
                    If Data.Length >= 2 Then
                        If InStr(TC2, Data(1)) <> 0 Then
                            TC2 = TC2 & "   " & Data(0)
                        Else
                            TC2 = TC2 & "  " & Data(1) & " " & Data(0)
                        End If
                    Else
                        If InStr(TC2, Data(0)) <> 0 Then


                        Else
                            TC2 = TC2 & "  " & Data(0)
                        End If
                    End If
                    TC1 = DV(z).Item("Join_Table") & ""
                End If
            End If
        Next

        Try
            ds_table.Tables("Export").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' With no Select rows po stays empty, and a warning is shown instead of exporting.
        If po = "" Then
            MessageBox.Show(TMsg.เลือกข้อมูลที่ต้องการส่งออกก่อน, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else


            ' R1 adds no status filter; R2 adds Resignstatus=1 and R3 adds Resignstatus=0 after
            ' LoginTime.L_Wh_NoResig.
            str_ = "SELECT  " & po & LoginTime.sqlForm & TC2 & LoginTime.L_Wh_NoResig

            If R2.Checked = True Then
                str_ = str_ + " and PNT_Person.Resignstatus=1 "
            End If

            If R3.Checked = True Then
                str_ = str_ + " and PNT_Person.Resignstatus=0 "
            End If



            WH_ = txtCase.Text
            ckexit = True
            If ckexit = True Then
                ' The export form gets the SQL and the condition text, runs modally, and is
                ' disposed when it closes.
                Dim Ds As New frmShowExcelandSave
                Ds.WH_ = WH_ : Ds.str_ = str_
                Ds.ShowDialog()
                Ds.Dispose()
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ckexit = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds the current Excel column to the condition text, records its type, joins its table
    ''' through SelectCase, and lists its distinct values in GridEX3.
    ''' </summary>
    Private Sub gexCase_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexCase.DoubleClick
        Dim Nrow As DataRow
        If ds_table.Tables("Excel").Rows.Count > 0 Then
            Dim i As Integer
            i = Me.BindingContext(ds_table, "Excel").Position
            If (i > -1) Then
                ' Separator rows whose Columns_Excel is "-" are ignored.
                If ds_table.Tables("Excel").Rows(i).Item("Columns_Excel") & "" = "-" Then Exit Sub
                txtCase.Text = txtCase.Text & "  " & ds_table.Tables("Excel").Rows(i).Item("Columns_Excel")
                Type_Columns = ds_table.Tables("Excel").Rows(i).Item("Type_Columns") & ""
                Nrow = ds_table.Tables("SelectCase").NewRow()
                Nrow("Columns_Excel") = ds_table.Tables("Excel").Rows(i).Item("Columns_Excel")
                Nrow("Columns_T") = ds_table.Tables("Excel").Rows(i).Item("Columns_T")
                Nrow("Columns_E") = ds_table.Tables("Excel").Rows(i).Item("Columns_E")
                Nrow("Join_Table") = ds_table.Tables("Excel").Rows(i).Item("Join_Table")
                ds_table.Tables("SelectCase").Rows.Add(Nrow)

                Try
                    ds_table.Tables("ShowDistinct").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                Dim Data As String
                Dim x() As String
                ' The join text is built as in Button1: "A-B" becomes "  B A", a value without "-"
                ' stays "  A", and an empty Join_Table gives a single space.
                If Not Trim(ds_table.Tables("Excel").Rows(i).Item("Join_Table") & "") = "" Then
                    x = Split(Trim(ds_table.Tables("Excel").Rows(i).Item("Join_Table") & ""), "-")
                    If x.Length >= 2 Then
                        Data = "  " & x(1) & " " & x(0)
                    Else
                        Data = "  " & x(0)
                    End If
                Else
                    Data = " "
                End If

                ' Distinct values use the same FROM and base WHERE as the export, so the choices
                ' offered come from the same set of records.
                sqlStr = "SELECT distinct " & ds_table.Tables("Excel").Rows(i).Item("Columns_Excel") & " as Data " & LoginTime.sqlForm & Data & LoginTime.L_Wh_NoResig

                da_table.GetDataset(ds_table, sqlStr, "ShowDistinct", False)

                GridEX3.SetDataBinding(ds_table, "ShowDistinct")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the condition: both the SelectCase rows that add joins and the text in txtCase.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ds_table.Tables("SelectCase").Clear()
            Reset()
        Catch ex As Exception

        End Try
        txtCase.Text = ""

    End Sub

    ''' <summary>
    ''' Appends the P_Name of the current TAM_Case row to the condition text.
    ''' </summary>
    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        Dim Nrow As DataRow
        If ds_table.Tables("TAM_Case").Rows.Count > 0 Then
            Dim i As Integer
            i = Me.BindingContext(ds_table, "TAM_Case").Position
            If (i > -1) Then
                txtCase.Text = txtCase.Text & "  " & ds_table.Tables("TAM_Case").Rows(i).Item("P_Name")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends the picked distinct value to the condition, formatted by the Type_Columns recorded
    ''' from the last gexCase double-click.
    ''' </summary>
    Private Sub GridEX3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX3.DoubleClick
        Dim Nrow As DataRow
        If ds_table.Tables.Contains("ShowDistinct") AndAlso ds_table.Tables("ShowDistinct").Rows.Count > 0 Then
            Dim i As Integer
            i = Me.BindingContext(ds_table, "ShowDistinct").Position
            Dim ar As String() = New String(2) {}
            Select Case Type_Columns.ToUpper
                Case "NV"
                    ar(1) = "'" : ar(2) = "'"
                Case "DT"
                    ar(1) = "'" : ar(2) = "'"
                Case "I"
                    ar(1) = "" : ar(2) = ""
                Case Else
                    ar(1) = ""
                    ar(2) = ""
            End Select
            If (i > -1) Then
                Select Case Type_Columns.ToUpper
                    Case "DT"
                        ' Date values go through ConvertDate before quoting.
                        txtCase.Text = txtCase.Text & "  " & ar(1) & ConvertDate(ds_table.Tables("ShowDistinct").Rows(i).Item("Data")) & ar(2)
                    Case Else
                        txtCase.Text = txtCase.Text & "  " & ar(1) & ds_table.Tables("ShowDistinct").Rows(i).Item("Data") & ar(2)
                End Select


            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the Select table as FileName + "S.xml" (schema) and FileName + "T.xml" (data), and the
    ''' condition text as FileName + ".txt", all in TmpSelectReport under the startup path.
    ''' </summary>
    Public Sub SaveCaseRunReport(ByVal FileName As String)
        Dim Ds As New DataSet
        ' A copy is added because a DataTable can belong to only one DataSet and the original
        ' stays in ds_table.
        Ds.Tables.Add(Me.ds_table.Tables("Select").Copy)
        Ds.WriteXmlSchema(Application.StartupPath + "\TmpSelectReport\" & FileName & "S.xml")
        Ds.WriteXml(Application.StartupPath + "\TmpSelectReport\" & FileName & "T.xml")

        Dim fs As New FileStream(Application.StartupPath + "\TmpSelectReport\" & FileName & ".txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As New StreamWriter(fs)
        sw.WriteLine(txtCase.Text)
        sw.Close()
        fs.Close()
    End Sub

    ''' <summary>
    ''' Reverses SaveCaseRunReport: the schema file is read only when ds_table has no Select table,
    ''' otherwise the existing rows are cleared and the data file is read into the table.
    ''' </summary>
    Public Sub LoadCaseRunReport(ByVal FileName As String)
        Try
            If Me.ds_table.Tables.Contains("Select") Then
                Me.ds_table.Tables("Select").Clear()
            Else
                Me.ds_table.ReadXmlSchema(Application.StartupPath + "\TmpSelectReport\" & FileName & "S.xml")
            End If
            Me.ds_table.ReadXml(Application.StartupPath + "\TmpSelectReport\" & FileName & "T.xml")
        Catch ex As Exception
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Try
            Dim fs As New FileStream(Application.StartupPath + "\TmpSelectReport\" & FileName & ".txt", FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            txtCase.Text = sr.ReadToEnd
            fs.Close()
        Catch ex As Exception
            txtCase.Text = ""
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' Creates the folder; the error raised when it already exists is ignored.
            MkDir(Application.StartupPath + "\TmpSelectReport")
        Catch ex As Exception

        End Try

        SaveFileDialog1.Filter = "Text File|*.txt"
        SaveFileDialog1.InitialDirectory = Application.StartupPath + "\TmpSelectReport\"
        SaveFileDialog1.DefaultExt = "txt"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Text = SaveFileDialog1.FileName
            Dim Fn As String = System.IO.Path.GetFileName(SaveFileDialog1.FileName)
            ' The base name is the text before the first ".", so "case.v1.txt" saves as "case";
            ' the files always go into TmpSelectReport whatever folder was chosen.
            Dim Fnn As Array = Fn.Split(".")
            Fn = Fnn(0)

            ' Earlier files with the same base name are deleted before saving.
            If System.IO.File.Exists(SaveFileDialog1.FileName) = True Then System.IO.File.Delete(SaveFileDialog1.FileName)

            If System.IO.File.Exists(Application.StartupPath + "\TmpSelectReport\" & Fn & "S.xml") = True Then System.IO.File.Delete(Application.StartupPath + "\TmpSelectReport\" & Fn & "S.xml")
            If System.IO.File.Exists(Application.StartupPath + "\TmpSelectReport\" & Fn & "T.xml") = True Then System.IO.File.Delete(Application.StartupPath + "\TmpSelectReport\" & Fn & "T.xml")

            SaveCaseRunReport(Fn)
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        OpenFileDialog1.Filter = "Text File|*.txt"
        OpenFileDialog1.InitialDirectory = Application.StartupPath + "\TmpSelectReport\"
        OpenFileDialog1.DefaultExt = "txt"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The base name is derived as in Button4 and loaded from TmpSelectReport, whatever
            ' folder the file was picked from.
            Dim Fn As String = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            Dim Fnn As Array = Fn.Split(".")
            Fn = Fnn(0)
            LoadCaseRunReport(Fn)
        End If
    End Sub
End Class
