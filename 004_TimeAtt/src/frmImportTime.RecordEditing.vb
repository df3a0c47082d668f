' Maintains the rows of the TAM_Machine table, each holding a machine name, paired S_/E_ columns,
' a file path, a memo and a picture. On load it fills a tree of machine names and a navigation set
' of IDs, loads one record into ds_DataLoad and binds the text boxes to that table, so every later
' LoadData call changes what the boxes show. The tree node tags carry the record IDs, tmpID holds
' the ID now shown, and ckEdit with CkAED marks an unsaved edit that ckEditData_FormTextBox can
' offer to save. Inserts send twenty positional parameters including a JPEG picture, while updates
' send nineteen and leave the stored picture alone. Button2 writes the first line of a chosen file
' out one character per line so its positions can be counted.
Imports TimeAtt.TM
Imports System.Globalization.CultureInfo
Imports System.Math
Imports System.text
Imports Microsoft.Office.Interop
Imports Utility
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Web
Imports CrystalDecisions.Shared
Imports System.IO

Partial Public Class frmImportTime
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region
    ''' <summary>
    ''' Captions are replaced only when Lang is "E". LoadLabel is called first for this form's name,
    ''' then Ck_Label fetches captions by index 1 to 16. Index 2 is used twice, so Label1 and the
    ''' first button bar group show the same caption.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Me.Label1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Me.Label6.Text = LoginTime.Ck_Label(Me.Name, 3)
            Me.Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Me.Label5.Text = LoginTime.Ck_Label(Me.Name, 5)
            Me.Label8.Text = LoginTime.Ck_Label(Me.Name, 6)
            Me.Label10.Text = LoginTime.Ck_Label(Me.Name, 7)
            Me.Label12.Text = LoginTime.Ck_Label(Me.Name, 8)
            Me.Label14.Text = LoginTime.Ck_Label(Me.Name, 9)
            Me.Label16.Text = LoginTime.Ck_Label(Me.Name, 10)
            Me.Label19.Text = LoginTime.Ck_Label(Me.Name, 11)
            Me.chb_MoveFile.Text = LoginTime.Ck_Label(Me.Name, 12)

            Me.Label17.Text = LoginTime.Ck_Label(Me.Name, 13)
            Me.Label20.Text = LoginTime.Ck_Label(Me.Name, 14)
            Me.Button2.Text = LoginTime.Ck_Label(Me.Name, 15)
            Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 16)

            Me.ButtonBar1.Groups(0).Text = LoginTime.Ck_Label(Me.Name, 2)
        End If
    End Sub

#Region " คำสั่ง  Form. ต่างๆ "
    ''' <summary>
    ''' The order of calls matters. LoadNavigation must fill ds_Navigation before CkloadData reads
    ''' the first ID from it. SetDataBindings comes after LoadData so the DataLoad table that the
    ''' binding paths name already exists.
    ''' </summary>
    Private Sub frmImportTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()

        If LoginTime.TypeProcess = TypeMachine.FingerScult Then
            Button3.Visible = True
        End If
        If LoginTime.TypeProcess <> TypeMachine.KeepTime Then
            CheckBox1.Visible = False
        End If
        ' FromPanaRoBot swaps Button1 for Button5, and every other machine type shows Button1 and
        ' hides Button5.
        If LoginTime.TypeProcess = TypeMachine.FromPanaRoBot Then
            Button5.Visible = True
            Button1.Visible = False

        Else
            Button5.Visible = False
            Button1.Visible = True
        End If
        FMain.Text = ModulClass.TMsg.ระบบเวลา & "[" & TMsg.รับข้อมูลจากเครื่องรูดบัตร & "]"

        ' Clearing the ID and the edit flags here means no edit state from before the load can
        ' trigger a save prompt.
        tmpID = ""
        CkAED = ""
        ckEdit = False
        ckAdd = False
        ' The tree is moved into the first button bar group and docked to fill it.
        ButtonBar1.Groups(0).ContainerControl.Controls.Add(TreeView1)
        TreeView1.Dock = DockStyle.Fill
        LoadTree()
        LoadNavigation()
        loadDataSelect()
        CkloadData()
        SetDataBindings()

        settxtAllkeyPass()
        ' With no machine rows the toolbar goes into NODATA mode and the boxes are blanked.
        ' Otherwise it goes into NORMAL mode.
        If ds_Navigation.Tables("Navigation").Rows.Count <= 0 Then
            ToolsBarADE(tlbMenubar, mDBType.NODATA, Ck_codeMenu)
            ClearTextBox()
        Else
            ToolsBarADE(tlbMenubar, mDBType.NORMAL, Ck_codeMenu)
        End If
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        ' The note is appended after LoadLang has set the caption, so it follows the localized
        ' text rather than replacing it.
        If LoginTime.TypeProcess = TypeMachine.KeepTime Or LoginTime.TypeProcess = TypeMachine.MTM100 Then
            GroupBox1.Text &= " ระบบการรับข้อมูล จะทำการตรวจสอบ เลขตัวหน้า ถ้าเป็น 1 คือการรูดบัตรปกติ "

        End If

    End Sub
#End Region

    ''' <summary>
    ''' The prompt appears only when a key was pressed while in edit mode "E". A Yes answer saves to
    ''' the record in tmpID. ckEdit is cleared whichever answer is given, so each pending edit is
    ''' asked about once.
    ''' </summary>
    Sub ckEditData_FormTextBox()
        If ckEdit = True And CkAED = "E" Then
            If MessageBox.Show("", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Data_SaveEdit(tmpID)
            End If
            ckEdit = False
        End If
    End Sub

#Region " คำสั่ง Find และ Data "
    ''' <summary>
    ''' Only IDs are fetched, ordered by name as in LoadTree, so row order matches the order of the
    ''' tree nodes. StatusBarPanel5 shows the row count.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()
        sqlStr = "SELECT ID_Machine FROM TAM_Machine  order by Name_Machine "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        StatusBarPanel5.Text = CStr(ds_Navigation.Tables("Navigation").Rows.Count)
    End Sub

    ''' <summary>
    ''' With no machine rows, LoadData("") runs, and Val("") is 0, so the query looks for
    ''' ID_Machine=0.
    ''' </summary>
    Sub CkloadData()
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Machine", "Navigation") & "")
        Else
            LoadData("")
        End If


    End Sub

    ''' <summary>
    ''' Val keeps the leading number of the ID, so "12" gives 12 and "" gives 0. tmpID records the
    ''' shown ID for the later save and delete calls, and ckPic is reset for the newly loaded
    ''' record.
    ''' </summary>
    Sub LoadData(ByVal ID As String)
        ds_DataLoad.Clear()
        Reset()
        sqlStr = "SELECT * FROM TAM_Machine  Where ID_Machine=" & Val(ID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        PictureBox1.Image = EmpPicMachine(ID)
        tmpID = ID
        ckPic = False
    End Sub


    ''' <summary>
    ''' The tree uses its own Mydata instance on adoConn. The loop index is never passed to
    ''' DS_GetColum: each pass reads the columns and then calls DS_MoveNext. Each tag has the form
    ''' "1;0;&lt;ID&gt;", where the leading "1" marks a machine node and the four-character prefix
    ''' is what Substring(4) skips. For example, a tag of "1;0;25" gives "25".
    ''' </summary>
    Sub LoadTree()
        Dim i As Integer
        Dim da_Tree As Mydata
        Dim ds_Tree As New DataSet
        da_Tree = New Mydata(adoConn, "", "")
        sqlStr = "SELECT ID_Machine, Name_Machine  FROM TAM_Machine  order by Name_Machine "
        da_Tree.GetDataset(ds_Tree, sqlStr, "tmp", False)
        Dim Node As TreeNode
        TreeView1.Nodes.Clear()

        For i = 0 To ds_Tree.Tables("tmp").Rows.Count - 1
            Node = TreeView1.Nodes.Add(da_Tree.DS_GetColum(Me, ds_Tree, "Name_Machine", "tmp"))
            Node.SelectedImageIndex = 0
            Node.Tag = "1;0;" & da_Tree.DS_GetColum(Me, ds_Tree, "ID_Machine", "tmp")
            da_Tree.DS_MoveNext(Me, ds_Tree, "tmp")
        Next
    End Sub


#End Region

#Region " คำสั่ง Data ต่างๆ "
    ''' <summary>
    ''' The ID goes through Val as in LoadData. The function returns True once ExecuteNonQuery
    ''' returns.
    ''' </summary>
    Function Data_Delete(ByVal id As String) As Boolean

        cExecute = New connExecute("")
        cmdsqlStr = "Delete From TAM_Machine Where ID_Machine=" & Val(id)
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' A blank or all-space name stops the insert. The method then returns False and puts focus on
    ''' the name box. The type string lists nineteen NV entries and one IM entry, and the parameter
    ''' calls must follow the same order as the column list, because the placeholders are
    ''' positional.
    ''' </summary>
    Function Data_SaveAdd() As Boolean
        If Trim(Me.txt_Name_Machine.Text) = "" Then
            MessageBox.Show(TMsg.มีค่าเป็นว่างไม่ได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txt_Name_Machine.Focus()

            Return False
        End If

        cExecute = New connExecute("")
        cmdsqlStr = " INSERT INTO " & _
        "TAM_Machine(Name_Machine, S_IDCard, E_IDCard, S_Date, E_Date, S_Month, E_Month, S_Year, E_Year, S_Hour, E_Hour, S_Minute, E_Minute, S_MavhineNo," & _
        "E_MavhineNo, S_AddMemo, E_AddMemo, Path_File, MachineMeno,MachinePic) " & _
        "VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;IM")
        cExecute.parameter("@p1", Trim(Me.txt_Name_Machine.Text & ""))
        cExecute.parameter("@p2", Trim(Me.txt_S_IDCard.Text & ""))
        cExecute.parameter("@p3", Trim(Me.txt_E_IDCard.Text & ""))
        cExecute.parameter("@p4", Trim(Me.txt_S_Date.Text & ""))
        cExecute.parameter("@p5", Trim(Me.txt_E_Date.Text & ""))
        cExecute.parameter("@p6", Trim(Me.txt_S_Month.Text & ""))
        cExecute.parameter("@p7", Trim(Me.txt_E_Month.Text & ""))
        cExecute.parameter("@p8", Trim(Me.txt_S_Year.Text & ""))
        cExecute.parameter("@p9", Trim(Me.txt_E_Year.Text & ""))
        cExecute.parameter("@p10", Trim(Me.txt_S_Hour.Text & ""))
        cExecute.parameter("@p11", Trim(Me.txt_E_Hour.Text & ""))
        cExecute.parameter("@p12", Trim(Me.txt_S_Minute.Text & ""))
        cExecute.parameter("@p13", Trim(Me.txt_E_Minute.Text & ""))
        cExecute.parameter("@p14", Trim(Me.txt_S_MavhineNo.Text & ""))
        cExecute.parameter("@p15", Trim(Me.txt_E_MavhineNo.Text & ""))
        cExecute.parameter("@p16", Trim(Me.txt_S_AddMemo.Text & ""))

        cExecute.parameter("@p17", Trim(Me.txt_E_AddMemo.Text & ""))
        cExecute.parameter("@p18", Trim(Me.txt_Path_File.Text & ""))
        cExecute.parameter("@p19", Trim(Me.txt_MachineMeno.Text & ""))



        ' If PictureBox1.Image is Nothing, Save throws, and the catch binds DBNull, so the row is
        ' still inserted without a picture.
        Dim mm As Byte()
        Try
            Dim workSTR As New System.IO.MemoryStream()
            Me.PictureBox1.Image.Save(workSTR, Drawing.Imaging.ImageFormat.Jpeg)
            mm = workSTR.ToArray()
            workSTR.Close()
            cExecute.parameter("@p20", mm)
            mm = Nothing
        Catch ex As Exception

            cExecute.sqlParameter_Value("@p20", "IM", DBNull.Value)
        End Try
        cExecute.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' The columns and parameters match Data_SaveAdd except for MachinePic. Because the picture is
    ''' left out, the stored picture keeps its value. The WHERE clause uses Val(id), so "" updates
    ''' ID 0.
    ''' </summary>
    Function Data_SaveEdit(ByVal id As String) As Boolean
        cExecute = New connExecute("")
        cmdsqlStr = "Update TAM_Machine " & _
        "Set Name_Machine=?, S_IDCard=?, E_IDCard=?, S_Date=?, E_Date=?, S_Month=?, E_Month=?, S_Year=?, E_Year=?, S_Hour=?, E_Hour=?, S_Minute=?, E_Minute=?, S_MavhineNo=?," & _
        "E_MavhineNo=?, S_AddMemo=?, E_AddMemo=?, Path_File=?, MachineMeno=? Where ID_Machine=" & Val(id)

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV")

        cExecute.parameter("@p1", Trim(Me.txt_Name_Machine.Text & ""))
        cExecute.parameter("@p2", Trim(Me.txt_S_IDCard.Text & ""))
        cExecute.parameter("@p3", Trim(Me.txt_E_IDCard.Text & ""))
        cExecute.parameter("@p4", Trim(Me.txt_S_Date.Text & ""))
        cExecute.parameter("@p5", Trim(Me.txt_E_Date.Text & ""))
        cExecute.parameter("@p6", Trim(Me.txt_S_Month.Text & ""))
        cExecute.parameter("@p7", Trim(Me.txt_E_Month.Text & ""))
        cExecute.parameter("@p8", Trim(Me.txt_S_Year.Text & ""))
        cExecute.parameter("@p9", Trim(Me.txt_E_Year.Text & ""))
        cExecute.parameter("@p10", Trim(Me.txt_S_Hour.Text & ""))
        cExecute.parameter("@p11", Trim(Me.txt_E_Hour.Text & ""))
        cExecute.parameter("@p12", Trim(Me.txt_S_Minute.Text & ""))
        cExecute.parameter("@p13", Trim(Me.txt_E_Minute.Text & ""))
        cExecute.parameter("@p14", Trim(Me.txt_S_MavhineNo.Text & ""))
        cExecute.parameter("@p15", Trim(Me.txt_E_MavhineNo.Text & ""))
        cExecute.parameter("@p16", Trim(Me.txt_S_AddMemo.Text & ""))

        cExecute.parameter("@p17", Trim(Me.txt_E_AddMemo.Text & ""))
        cExecute.parameter("@p18", Trim(Me.txt_Path_File.Text & ""))
        cExecute.parameter("@p19", Trim(Me.txt_MachineMeno.Text & ""))

        cExecute.ExecuteNonQuery()
    End Function


#End Region

#Region " click. Bar "
    ''' <summary>
    ''' Only typing while CkAED is "E" sets ckEdit. Typing in add mode or browse mode leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub txtAllkeyPass(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CkAED = "E" Then
            ckEdit = True
        End If
    End Sub

    ''' <summary>
    ''' These handlers are attached once, from the Load event. Each extra call would attach another
    ''' copy, and the handler would then run more than once per key.
    ''' </summary>
    Sub settxtAllkeyPass()
        AddHandler Me.txt_Name_Machine.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_S_IDCard.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_E_IDCard.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_S_Date.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_E_Date.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_S_Month.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_E_Month.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_S_Year.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_E_Year.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_S_Hour.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_E_Hour.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_S_Minute.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_E_Minute.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_S_MavhineNo.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_E_MavhineNo.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_S_AddMemo.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_E_AddMemo.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_Path_File.KeyPress, AddressOf txtAllkeyPass
        AddHandler Me.txt_MachineMeno.KeyPress, AddressOf txtAllkeyPass

    End Sub

    ''' <summary>
    ''' The paths name the Dataload table and a column. Because LoadData clears and refills this
    ''' same dataset, the bound boxes follow each reload without being bound again. Calling this
    ''' method twice without ClearBinding throws, since a control cannot hold two bindings for its
    ''' Text property.
    ''' </summary>
    Sub SetDataBindings()

        Me.txt_Name_Machine.DataBindings.Add("text", ds_DataLoad, "Dataload.Name_Machine")
        Me.txt_S_IDCard.DataBindings.Add("text", ds_DataLoad, "Dataload.S_IDCard")
        Me.txt_E_IDCard.DataBindings.Add("text", ds_DataLoad, "Dataload.E_IDCard")
        Me.txt_S_Date.DataBindings.Add("text", ds_DataLoad, "Dataload.S_Date")
        Me.txt_E_Date.DataBindings.Add("text", ds_DataLoad, "Dataload.E_Date")
        Me.txt_S_Month.DataBindings.Add("text", ds_DataLoad, "Dataload.S_Month")
        Me.txt_E_Month.DataBindings.Add("text", ds_DataLoad, "Dataload.E_Month")
        Me.txt_S_Year.DataBindings.Add("text", ds_DataLoad, "Dataload.S_Year")
        Me.txt_E_Year.DataBindings.Add("text", ds_DataLoad, "Dataload.E_Year")
        Me.txt_S_Hour.DataBindings.Add("text", ds_DataLoad, "Dataload.S_Hour")
        Me.txt_E_Hour.DataBindings.Add("text", ds_DataLoad, "Dataload.E_Hour")
        Me.txt_S_Minute.DataBindings.Add("text", ds_DataLoad, "Dataload.S_Minute")
        Me.txt_E_Minute.DataBindings.Add("text", ds_DataLoad, "Dataload.E_Minute")
        Me.txt_S_MavhineNo.DataBindings.Add("text", ds_DataLoad, "Dataload.S_MavhineNo")
        Me.txt_E_MavhineNo.DataBindings.Add("text", ds_DataLoad, "Dataload.E_MavhineNo")
        Me.txt_S_AddMemo.DataBindings.Add("text", ds_DataLoad, "Dataload.S_AddMemo")
        Me.txt_E_AddMemo.DataBindings.Add("text", ds_DataLoad, "Dataload.E_AddMemo")
        Me.txt_Path_File.DataBindings.Add("text", ds_DataLoad, "Dataload.Path_File")
        Me.txt_MachineMeno.DataBindings.Add("text", ds_DataLoad, "Dataload.MachineMeno")

    End Sub

    ''' <summary>
    ''' This removes all nineteen bindings and unchecks chb_MoveFile. It must run before
    ''' SetDataBindings is called again.
    ''' </summary>
    Sub ClearBinding()
        Me.txt_Name_Machine.DataBindings.Clear()
        Me.txt_S_IDCard.DataBindings.Clear()
        Me.txt_E_IDCard.DataBindings.Clear()
        Me.txt_S_Date.DataBindings.Clear()
        Me.txt_E_Date.DataBindings.Clear()
        Me.txt_S_Month.DataBindings.Clear()
        Me.txt_E_Month.DataBindings.Clear()
        Me.txt_S_Year.DataBindings.Clear()
        Me.txt_E_Year.DataBindings.Clear()
        Me.txt_S_Hour.DataBindings.Clear()
        Me.txt_E_Hour.DataBindings.Clear()
        Me.txt_S_Minute.DataBindings.Clear()
        Me.txt_E_Minute.DataBindings.Clear()
        Me.txt_S_MavhineNo.DataBindings.Clear()
        Me.txt_E_MavhineNo.DataBindings.Clear()
        Me.txt_S_AddMemo.DataBindings.Clear()
        Me.txt_E_AddMemo.DataBindings.Clear()
        Me.txt_Path_File.DataBindings.Clear()
        Me.txt_MachineMeno.DataBindings.Clear()
        Me.chb_MoveFile.Checked = False
    End Sub

    ''' <summary>
    ''' Only the Text of each box is changed. The bindings stay in place, so the next LoadData shows
    ''' row values again.
    ''' </summary>
    Sub ClearTextBox()
        Me.txt_Name_Machine.Text = ""
        Me.txt_S_IDCard.Text = ""
        Me.txt_E_IDCard.Text = ""

        Me.txt_S_Date.Text = ""
        Me.txt_E_Date.Text = ""
        Me.txt_S_Month.Text = ""
        Me.txt_E_Month.Text = ""
        Me.txt_S_Year.Text = ""
        Me.txt_E_Year.Text = ""
        Me.txt_S_Hour.Text = ""
        Me.txt_E_Hour.Text = ""
        Me.txt_S_Minute.Text = ""
        Me.txt_E_Minute.Text = ""
        Me.txt_S_MavhineNo.Text = ""
        Me.txt_E_MavhineNo.Text = ""


        Me.txt_S_AddMemo.Text = ""
        Me.txt_E_AddMemo.Text = ""
        Me.txt_Path_File.Text = ""
        Me.txt_MachineMeno.Text = ""

    End Sub

    ''' <summary>
    ''' This empties ds_Table and then calls Reset.
    ''' </summary>
    Sub loadDataSelect()

        ds_Table.Clear()
        Reset()

    End Sub

#End Region

    ''' <summary>
    ''' This reloads the record for GNode, but unlike AfterSelect it does not move the navigation
    ''' position.
    ''' </summary>
    Sub ExpandTree()
        If Not (GNode Is Nothing) Then
            Dim stag As String = CType(GNode.Tag, String)
            If stag.Chars(0) = "1" Then
                LoadData(stag.Substring(4))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The node is kept in GNode for ExpandTree. After loading, FindNavigation moves ds_Navigation
    ''' to the same ID, and its returned dataset replaces the field, so the tree and the navigation
    ''' stay on one record.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        GNode = e.Node
        If Not (GNode Is Nothing) Then
            Dim stag As String = CType(GNode.Tag, String)
            If stag.Chars(0) = "1" Then
                LoadData(stag.Substring(4))
                Me.ds_Navigation = da_Navigation.FindNavigation(Me, stag.Substring(4), "ID_Machine", "Navigation", Me.ds_Navigation, False)
            End If
        End If

    End Sub


    ''' <summary>
    ''' FilterIndex is 1-based, so 2 selects the second filter entry. The dialog opens in the path
    ''' from txt_Path_File, or in c:\ when that box is blank.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        OpenFileDialog1.Filter = _
            "Text File|*.*|All File|*.txt"
        OpenFileDialog1.FilterIndex = 2
        If Trim(txt_Path_File.Text) <> "" Then
            OpenFileDialog1.InitialDirectory = Trim(txt_Path_File.Text)
        Else
            OpenFileDialog1.InitialDirectory = "c:\"
        End If

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            ' Only the first line is read, decoded with the system's default code page.
            Dim fs As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)

            Dim sr As New StreamReader(fs, System.Text.Encoding.Default)

            Dim Str As String
            Str = sr.ReadLine()

            sr.Close()
            fs.Close()
            ' FileMode.Create overwrites any earlier dump. The TmpFileTime folder under the
            ' startup path must already exist, or this call throws.
            fs = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim sw As New StreamWriter(fs)

            sw.WriteLine(Str)

            ' Each character gets its own line with a 1-based position, so "A1" writes "1 = A" and
            ' "2 = 1". For an empty file ReadLine gives Nothing, Len returns 0, the loop is
            ' skipped, and only a blank line is written.
            For i = 0 To Len(Str) - 1
                sw.WriteLine(CStr(i + 1) & " = " & Str.Substring(i, 1))

            Next
            sw.Close()
            fs.Close()
            Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
        End If

    End Sub

End Class
