' Lets a user view, add, edit and delete the rows of Tmp_Eltezo_setFood for one work day in the
' gexStatus grid. The caller sets date_ before the form loads. Load then runs LoadData, which
' fills ds_Table for that day and company 1. If nothing exists yet, LoadData inserts six default
' rows and queries again, and only then is the grid bound to the table. Save writes grid edits
' back through da_Table and reloads, so a save after all of the day's rows were removed seeds the
' defaults again.
#Region " Imports "

Imports Janus.Windows.GridEX.EditControls
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Data.OleDb
imports Janus.Windows.UI.Dock
Imports Janus.Windows.UI.Tab
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO.FileSystem
#End Region


Public Class frmAddListFood

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Var"
    ''' <summary>
    ''' Holds the Tmp_Eltezo_setFood table that LoadData, the grid binding, Save and the delete
    ''' handler all share.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Used both to fill ds_Table and to write its changes back.
    ''' </summary>
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim da_TableTmp As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Day whose rows the form shows; it must be set before the form is shown because Load reads
    ''' it. If left unset it is the minimum Date value. Queries and seeded rows use only its date
    ''' part, while Button2 stores it as is.
    ''' </summary>
    Public date_ as Date 
#End Region


    Public Sub LoadLang()

    End Sub

    Private Sub frmAddListFood_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        LoadData()
        
        SetDataBindings()
    End Sub

    Sub LoadData()
        Try
            ' On first load the table does not exist yet, so the lookup returns Nothing and Clear
            ' throws; the empty Catch swallows that case.
            ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
        Catch ex As Exception
        End Try

        ' The day goes into the query as a quoted literal built by ConvertDate, and the company is
        ' fixed at 1.
        sqlStr = "select * from Tmp_Eltezo_setFood " & _
        " Where WorkDay = '" & ConvertDate(date_.Date) & "' " & _
        " and ID_Company = 1 "


        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)
        ' An empty result means the day has no rows yet, so six defaults are inserted for company
        ' 1: PDF numbered 1 and 2, PDS numbered 1, TSF numbered 1 and 2, and TSS numbered 1.
        If ds_Table.Tables("Tmp_Eltezo_setFood").Rows.Count = 0 Then
            ' Each insert uses a fresh connExecute and commits on its own before the next one
            ' starts. An exception here is not caught in LoadData, so it stops the remaining
            ' inserts but leaves the rows already committed.
            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food) " _
                   & " values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            ' Parameters are added in column order to match the five positional ? placeholders.
            cExecute.sqlParameter_Value("@p1", "NM", 1)
            cExecute.sqlParameter_Value("@p2", "DT", date_.Date)
            cExecute.sqlParameter_Value("@p3", "I", 1)
            cExecute.sqlParameter_Value("@p4", "NV", "PD อาหาร 1")
            cExecute.sqlParameter_Value("@p5", "NV",  "PDF")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            
            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food) " _
                   & " values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", 1)
            cExecute.sqlParameter_Value("@p2", "DT", date_.Date)
            cExecute.sqlParameter_Value("@p3", "I", 2)
            cExecute.sqlParameter_Value("@p4", "NV", "PD อาหาร 2")
            cExecute.sqlParameter_Value("@p5", "NV",  "PDF")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            
            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food) " _
                   & " values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", 1)
            cExecute.sqlParameter_Value("@p2", "DT", date_.Date)
            cExecute.sqlParameter_Value("@p3", "I", 1)
            cExecute.sqlParameter_Value("@p4", "NV", "PD ขนม")
            cExecute.sqlParameter_Value("@p5", "NV",  "PDS")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food) " _
                   & " values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", 1)
            cExecute.sqlParameter_Value("@p2", "DT", date_.Date)
            cExecute.sqlParameter_Value("@p3", "I", 1)
            cExecute.sqlParameter_Value("@p4", "NV", "TS อาหาร 1")
            cExecute.sqlParameter_Value("@p5", "NV",  "TSF")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            
            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food) " _
                   & " values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", 1)
            cExecute.sqlParameter_Value("@p2", "DT", date_.Date)
            cExecute.sqlParameter_Value("@p3", "I", 2)
            cExecute.sqlParameter_Value("@p4", "NV", "TS อาหาร 2")
            cExecute.sqlParameter_Value("@p5", "NV",  "TSF")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food) " _
                   & " values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", 1)
            cExecute.sqlParameter_Value("@p2", "DT", date_.Date)
            cExecute.sqlParameter_Value("@p3", "I", 1)
            cExecute.sqlParameter_Value("@p4", "NV", "TS ขนม")
            cExecute.sqlParameter_Value("@p5", "NV",  "TSS")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Try
                ' Clear and query again so ds_Table holds the rows just inserted.
                ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "select * from Tmp_Eltezo_setFood " & _
            " Where WorkDay = '" & ConvertDate(date_.Date) & "' " & _
            " and ID_Company = 1 "

            da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)
        End If


    End Sub

    Sub SetDataBindings()
        ' Binding runs after LoadData so the named table already exists in ds_Table.
        gexStatus.SetDataBinding(ds_Table, "Tmp_Eltezo_setFood")
    End Sub
    
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Pending grid edits are written and reloaded before the form closes.
        Save()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Adding stays off except when this button is pressed, because Save switches it off again.
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True

        gexStatus.MoveToNewRecord()
        
        ' The new row gets its company and day up front, so the user starts typing at column 1.
        gexStatus.SetValue("ID_Company", LoginTime.ID_Company)
        gexStatus.SetValue("WorkDay", date_ )
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)

        gexStatus.Focus()
        
        
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        ' Enter saves, which also reloads the table and moves the grid back to its first row.
        If e.KeyCode = Keys.Enter Or e.KeyValue = Keys.Enter Then
            Save()
        End If
    End Sub
    Sub Save()
        ' UpdateData ends any edit still open in the grid, so the edit reaches ds_Table before
        ' da_Table writes the table back.
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "Tmp_Eltezo_setFood")
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        ' Reloading replaces the table contents with what the database now holds for date_ and
        ' company 1. If that set is empty, it seeds the defaults.
        LoadData()
        gexStatus.MoveFirst()
       
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim da_Tables As Mydata = New Mydata(adoConn, "", "")

        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            ' Delete and add are switched on only around the Delete call and switched off right
            ' after it.
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.Delete()

            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

            ' Until this write, the deletion exists only in ds_Table. No reload follows, so
            ' defaults are not seeded again until the next LoadData.
            da_Table.UpdateNoTry(ds_Table, "Tmp_Eltezo_setFood")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

        End If
    End Sub
End Class
