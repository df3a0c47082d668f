' Lets a user store a server path for the logged-in company in DOC_ConfigPathServer and opens the
' forms for document names and employees. On load, the form reads a company code from the first
' row of TN_Icom into chkcom. That code, together with LoginTime.TypeProcess, decides which group
' boxes, captions and pickers are shown. The form then tries a fixed set of schema changes, loads
' any saved path for LoginTime.ID_Company into TextBox1, and fills the month and year combos. The
' data set ds and its adapter da are shared by the load, year and mon routines, while ds_tmp and
' da_tmp serve only the path lookup.
Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Txtno As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Kept apart from ds so that the "Server" lookup table never sits beside the "Casecus",
    ''' "year1" and "mon" tables that the combos bind to.
    ''' </summary>
    Dim ds_tmp As New DataSet
    Dim da_tmp As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Holds the "Casecus", "year1" and "mon" tables, all filled through da; cmbYear and ccmMonth
    ''' stay bound to this set after load.
    ''' </summary>
    Dim ds As New DataSet
    Dim da As New Mydata(ModulClass.adoConn, "", "")
    Public sql As String
    ''' <summary>
    ''' Company code taken from the first row of TN_Icom. It stays Nothing if that query fails or
    ''' returns no rows. VB compares Nothing as an empty string, so Nothing &lt;&gt; "AKE" is True
    ''' and such a session gets the generic competency layout.
    ''' </summary>
    Public chkcom As String
    ''' <summary>
    ''' Stores TextBox1's path for LoginTime.ID_Company as a new DOC_ConfigPathServer row, choosing
    ''' the IDCompany value by trial inserts.
    ''' </summary>
    Private Sub get100save()
        Dim Num As Int64
        sql = ""
        cExecute = New connExecute("")
        ' The bounds are inclusive, giving 901 candidate values (100 through 1000).
        For Num = 100 To 1000
            Try
                ' Only the first insert that succeeds is kept: Exit For stops the loop, and a
                ' duplicate key moves on to the next Num; any other error is shown and stops the
                ' loop. So IDCompany gets the lowest free value from 100 up. If every value up to
                ' 1000 is taken, nothing is saved and no error is shown. Doubling single quotes
                ' keeps a path such as O'Brien from breaking the SQL literal.
                cmdsqlStr = "insert into DOC_ConfigPathServer(Eva_IDCompany,Eva_Paht,IDCompany)  Values( " & LoginTime.ID_Company & ",'" & TextBox1.Text.Replace("'", "''") & "'," & Num & ") "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Each attempt opens the connection and a transaction on the shared cExecute; the
                ' Commit is reached only when ExecuteNonQuery does not throw.
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                Exit For
            Catch ex As Exception
                ' On a duplicate-key error no message is shown and the loop simply tries the next
                ' Num.
                If Not IsDuplicateKey(ex) Then
                    MessageBox.Show(ex.Message)
                    Exit For
                End If
            End Try
        Next

    End Sub
    ''' <summary>
    ''' Walks down the InnerException chain, so a SqlException wrapped inside another exception
    ''' still counts. 2627 and 2601 are SQL Server's errors for a violated primary key or unique
    ''' constraint and for a duplicate row in a unique index. Any other exception, or reaching the
    ''' end of the chain, returns False.
    ''' </summary>
    Private Function IsDuplicateKey(ByVal ex As Exception) As Boolean
        Do While ex IsNot Nothing
            Dim sqlEx As System.Data.SqlClient.SqlException = TryCast(ex, System.Data.SqlClient.SqlException)
            If sqlEx IsNot Nothing AndAlso (sqlEx.Number = 2627 OrElse sqlEx.Number = 2601) Then Return True
            ex = ex.InnerException
        Loop
        Return False
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The order matters: chkcom must be read first, because every layout branch and the later
    ''' visibility block test it.
    ''' </summary>
    Private Sub FrmSavepath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cExecute = New connExecute("")

        sql = "SELECT icom FROM TN_Icom  "

        Try
            ' On the first load the "Casecus" table does not exist yet, so Tables returns Nothing
            ' and Clear throws; the empty Catch lets loading go on.
            ds.Tables("Casecus").Clear()
        Catch ex As Exception

        End Try
        Try
            da.GetDataset(ds, sql, "Casecus", False)
            ' Rows(0) throws when TN_Icom is empty; that error is swallowed too, and chkcom keeps
            ' its earlier value.
            chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
        Catch ex As Exception

        End Try

        ' Branch order gives TypeProcess 143 or 91 priority over the company code. For example,
        ' chkcom = "SG" with TypeProcess 91 shows GroupBox1, and the SG layout never runs.
        If LoginTime.TypeProcess = 143 Or LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
            GroupBox1.Visible = True
        ElseIf chkcom = "SG" Then
            GroupBox1.Visible = False
            GroupBox6.Visible = False
            Me.Text = "Attach EXCEL file for KPI,Peer,360"
        ElseIf chkcom = "PIGEON" Then
            Try
                ' This fails with an error once the table exists, and the empty Catch swallows
                ' that error, so the step only creates the table when it is missing. The statement
                ' is the same one run again below for all companies.
                cmdsqlStr = " CREATE TABLE [EVP_MainEvolutionBySeftFarmMA](	" & _
                    "[mev_id] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[mev_code] [nvarchar](50) NULL,	[PersonID] [numeric](18, 0) NULL,	" & _
                    "[mev_startdate] [datetime] NULL,	[mev_enddate] [datetime] NULL,	[mev_sumpoint] [numeric](18, 2) NULL,	[mev_no] [varchar](50) NULL,	[yea_id] [numeric](18, 0) NULL,	" & _
                    "[mon_id] [numeric](18, 0) NULL,	[mev_ceostatus] [bit] NULL,	[ID_Company] [numeric](18, 2) NULL,	[mev_evl] [numeric](18, 2) NULL,	" & _
                    "[set_id] [numeric](18, 2) NULL,	[mev_remark] [varchar](500) NULL,	[mev_ceoapprove] [bit] NULL,	[mev_managerapprove] [bit] NULL,	" & _
                    "[mev_ceoremark] [varchar](500) NULL,	[mev_totalpoint] [numeric](18, 2) NULL,	[gde_id] [numeric](18, 0) NULL, [Headname] [varchar](250) NULL,	[DDatesave] [datetime] NULL,	" & _
                    "[hev_target] [numeric](18, 2) NULL,	[hes_point] [numeric](18, 2) NULL,	[hes_weigth] [numeric](18, 2) NULL,	" & _
                    "[Tarmemo] [varchar](2500) NULL,	[Ckmemo] [varchar](2500) NULL,	[hes_pointself] [numeric](18, 2) NULL,	[mev_remarkself] [varchar](1000) NULL, " & _
                    " CONSTRAINT [PK_EVP_MainEvolutionBySeftFarmMA] PRIMARY KEY CLUSTERED (	[mev_id] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            GroupBox3.Text = "ส่วนที่4"
            GroupBox4.Visible = False
            GroupBox5.Visible = False
            GroupBox1.Visible = False
            mon()
            year()
            Exit Sub
        ElseIf chkcom = "PRIDETIX" Then
            ' PRIDETIX imports fixed past years, so the period pickers are disabled rather than
            ' hidden.
            Me.cmbYear.Enabled = False
            Me.ccmMonth.Enabled = False
            Me.Text = "Import Competency และข้อมูลประเมินย้อนหลัง 2560 - 2558"
            GroupBox6.Visible = True
            GroupBox1.Visible = False
        ElseIf chkcom <> "AKE" Then
            GroupBox3.Text = "Personal Compretency"
            GroupBox4.Text = "Corporate Compretency"
            GroupBox5.Text = "Managerial Compretency"
            Me.Text = "Import Competency"
            GroupBox6.Visible = True
            GroupBox1.Visible = False
        End If

        Try
            ' This runs on every load. Once the column exists, the ADD fails and is ignored, so
            ' repeated loads leave the table unchanged.
            cmdsqlStr = " ALTER TABLE  DOC_ConfigPathServer  Add Eva_Paht      varchar (2000)  NULL  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Adds the company key column that the path lookup below filters on and that
            ' get100save writes.
            cmdsqlStr = " ALTER TABLE  DOC_ConfigPathServer  Add Eva_IDCompany      Numeric  NULL  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The three tables created from here share one column layout and differ only in their
            ' MA, per and po suffix and in their primary-key names. Each has its own Try, so one
            ' existing table does not stop the others from being created.
            cmdsqlStr = " CREATE TABLE [EVP_MainEvolutionBySeftFarmMA](	" & _
                "[mev_id] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[mev_code] [nvarchar](50) NULL,	[PersonID] [numeric](18, 0) NULL,	" & _
                "[mev_startdate] [datetime] NULL,	[mev_enddate] [datetime] NULL,	[mev_sumpoint] [numeric](18, 2) NULL,	[mev_no] [varchar](50) NULL,	[yea_id] [numeric](18, 0) NULL,	" & _
                "[mon_id] [numeric](18, 0) NULL,	[mev_ceostatus] [bit] NULL,	[ID_Company] [numeric](18, 2) NULL,	[mev_evl] [numeric](18, 2) NULL,	" & _
                "[set_id] [numeric](18, 2) NULL,	[mev_remark] [varchar](500) NULL,	[mev_ceoapprove] [bit] NULL,	[mev_managerapprove] [bit] NULL,	" & _
                "[mev_ceoremark] [varchar](500) NULL,	[mev_totalpoint] [numeric](18, 2) NULL,	[gde_id] [numeric](18, 0) NULL, [Headname] [varchar](250) NULL,	[DDatesave] [datetime] NULL,	" & _
                "[hev_target] [numeric](18, 2) NULL,	[hes_point] [numeric](18, 2) NULL,	[hes_weigth] [numeric](18, 2) NULL,	" & _
                "[Tarmemo] [varchar](2500) NULL,	[Ckmemo] [varchar](2500) NULL,	[hes_pointself] [numeric](18, 2) NULL,	[mev_remarkself] [varchar](1000) NULL, " & _
                " CONSTRAINT [PK_EVP_MainEvolutionBySeftFarmMA] PRIMARY KEY CLUSTERED (	[mev_id] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            cmdsqlStr = " CREATE TABLE [EVP_MainEvolutionBySeftFarmper](	" & _
                "[mev_id] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[mev_code] [nvarchar](50) NULL,	[PersonID] [numeric](18, 0) NULL,	" & _
                "[mev_startdate] [datetime] NULL,	[mev_enddate] [datetime] NULL,	[mev_sumpoint] [numeric](18, 2) NULL,	[mev_no] [varchar](50) NULL,	[yea_id] [numeric](18, 0) NULL,	" & _
                "[mon_id] [numeric](18, 0) NULL,	[mev_ceostatus] [bit] NULL,	[ID_Company] [numeric](18, 2) NULL,	[mev_evl] [numeric](18, 2) NULL,	" & _
                "[set_id] [numeric](18, 2) NULL,	[mev_remark] [varchar](500) NULL,	[mev_ceoapprove] [bit] NULL,	[mev_managerapprove] [bit] NULL,	" & _
                "[mev_ceoremark] [varchar](500) NULL,	[mev_totalpoint] [numeric](18, 2) NULL,	[gde_id] [numeric](18, 0) NULL, [Headname] [varchar](250) NULL,	[DDatesave] [datetime] NULL,	" & _
                "[hev_target] [numeric](18, 2) NULL,	[hes_point] [numeric](18, 2) NULL,	[hes_weigth] [numeric](18, 2) NULL,	" & _
                "[Tarmemo] [varchar](2500) NULL,	[Ckmemo] [varchar](2500) NULL,	[hes_pointself] [numeric](18, 2) NULL,	[mev_remarkself] [varchar](1000) NULL, " & _
                " CONSTRAINT [PK_EVP_MainEvolutionBySeftFarmper] PRIMARY KEY CLUSTERED (	[mev_id] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            cmdsqlStr = " CREATE TABLE [EVP_MainEvolutionBySeftFarmpo](	" & _
                "[mev_id] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[mev_code] [nvarchar](50) NULL,	[PersonID] [numeric](18, 0) NULL,	" & _
                "[mev_startdate] [datetime] NULL,	[mev_enddate] [datetime] NULL,	[mev_sumpoint] [numeric](18, 2) NULL,	[mev_no] [varchar](50) NULL,	[yea_id] [numeric](18, 0) NULL,	" & _
                "[mon_id] [numeric](18, 0) NULL,	[mev_ceostatus] [bit] NULL,	[ID_Company] [numeric](18, 2) NULL,	[mev_evl] [numeric](18, 2) NULL,	" & _
                "[set_id] [numeric](18, 2) NULL,	[mev_remark] [varchar](500) NULL,	[mev_ceoapprove] [bit] NULL,	[mev_managerapprove] [bit] NULL,	" & _
                "[mev_ceoremark] [varchar](500) NULL,	[mev_totalpoint] [numeric](18, 2) NULL,	[gde_id] [numeric](18, 0) NULL, [Headname] [varchar](250) NULL,	[DDatesave] [datetime] NULL,	" & _
                "[hev_target] [numeric](18, 2) NULL,	[hes_point] [numeric](18, 2) NULL,	[hes_weigth] [numeric](18, 2) NULL,	" & _
                "[Tarmemo] [varchar](2500) NULL,	[Ckmemo] [varchar](2500) NULL,	[hes_pointself] [numeric](18, 2) NULL,	[mev_remarkself] [varchar](1000) NULL, " & _
                " CONSTRAINT [PK_EVP_MainEvolutionBySeftFarmpo] PRIMARY KEY CLUSTERED (	[mev_id] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Reads the path row or rows for the logged-in company. With no row, TextBox1 keeps
            ' its designer text. Appending "" turns a Nothing result into an empty string.
            sqlStr = "SELECT     * FROM         DOC_ConfigPathServer WHERE    Eva_IDCompany = " & LoginTime.ID_Company
            da_tmp.GetDataset(ds_tmp, sqlStr, "Server", False)
            If ds_tmp.Tables("Server").Rows.Count > 0 Then
                Me.TextBox1.Text = da_tmp.DS_GetColum(Me, ds_tmp, "Eva_Paht", "Server") & ""
            End If
            ' This runs after the layout branches. For TypeProcess 91 or BEL it keeps the path box
            ' and hides the year, month and number inputs. TypeProcess 143 shows the path box with
            ' those inputs still visible.
            If (LoginTime.TypeProcess = 91 Or chkcom = "BEL") Then
                GroupBox1.Visible = True
                Label7.Visible = False
                Label8.Visible = False
                Label9.Visible = False
                cmbYear.Visible = False
                ccmMonth.Visible = False
                Txtno.Visible = False

            End If
        Catch ex As Exception
            ' Any failure in the lookup or in the visibility block leaves the path box blank
            ' rather than showing an error.
            TextBox1.Text = ""
        End Try
        ' Every load path except PIGEON reaches these calls. They sit outside any Try, so a
        ' failure while filling the combos is raised to the caller of Load.
        Call mon()
        Call year()

    End Sub

    ''' <summary>
    ''' Uses the same test as the visibility block, so the BEL variant of the document-name form
    ''' opens exactly when the path box is shown without the pickers. Both variants open modally.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
            Dim fm As New FrmSetNameDocumentbel
            fm.StartPosition = FormStartPosition.CenterParent
            fm.ShowDialog()
        Else
            Dim fm As New FrmSetNameDocument
            fm.StartPosition = FormStartPosition.CenterParent
            fm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens the employee form without blocking and hands it the company code, so it can branch on
    ''' the same value this form used.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim FM As New FrmEmployee
        FM.chkcom = chkcom
        FM.StartPosition = FormStartPosition.CenterScreen
        FM.Show()
    End Sub

    ''' <summary>
    ''' Sorts by the year's name text, newest first. For example, "2560" comes before "2559" because
    ''' the names have equal length.
    ''' </summary>
    Private Sub year()
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "

        da.GetDataset(ds, sqlStr, "year1", False)
        Me.cmbYear.SetDataBinding(ds, "year1")
    End Sub
    ''' <summary>
    ''' Sorting is by month name text in descending order, so the list follows the text of the names
    ''' rather than mon_id.
    ''' </summary>
    Private Sub mon()
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "

        da.GetDataset(ds, sqlStr, "mon", False)
        Me.ccmMonth.SetDataBinding(ds, "mon")
    End Sub
End Class
