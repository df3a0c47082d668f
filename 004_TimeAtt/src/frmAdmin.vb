''' <summary>
''' Gives an administrator a form for working directly against the connected SQL Server database.
''' Typed or generated SQL runs either as a non-query inside a connExecute transaction (Button1,
''' Button5) or as a query whose rows fill a DataSet bound to a grid (Button2, load, Button6,
''' Button7). ds_Table/da_Table hold the user-table list in "Table" and the two space reports in
''' "SQL", while ds_/da_ hold the ad-hoc query result in "T". Button10 exports "T", so it does
''' nothing until Button2 has filled that table. Button4 builds audit-trigger text from a table's
''' columns, and Button5 runs that text.
''' </summary>
Public Class frmAdmin
    ''' <summary>
    ''' Shared by the load handler, Button6 and Button7, so "Table" and "SQL" can sit side by side
    ''' and be written out together by Button8.
    ''' </summary>
    Dim ds_Table As New DataSet()
    Dim da_Table As New Mydata(adoConn, "", "")


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = TextBox1.Text
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Any exception in the steps above goes to Rollback and is shown; the ok message
            ' shows only on success.
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        MessageBox.Show("ok")
    End Sub
    ''' <summary>
    ''' Holds only table "T", the result of the query typed in TextBox1. It is kept apart from
    ''' ds_Table so a new ad-hoc query never clears the table list.
    ''' </summary>
    Dim ds_ As New DataSet()
    Dim da_ As New Mydata(adoConn, "", "")
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' On the first click "T" does not exist yet, so Tables("T") is Nothing and Clear
            ' throws into the empty Catch. Reset then runs only on later clicks.
            ds_.Tables("T").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Try
            sqlStr = TextBox1.Text
            da_.GetDataset(ds_, sqlStr, "T", False)
            ' RetrieveStructure follows the binding so the grid's columns match the new result,
            ' which can have a different shape on each query.
            gexData.SetDataBinding(ds_, "T")
            gexData.RetrieveStructure()
        Catch ex As Exception
            MessageBox.Show("Error")
        End Try
    End Sub

    Private Sub frmAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' On first load "Table" does not exist, so this throws and is ignored, the same
            ' pattern as Button2.
            ds_Table.Tables("Table").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' sysobjects rows with xtype 'u' are user tables, so the grid lists each user table name
        ' in alphabetical order.
        sqlStr = "select name  from sysobjects where xtype='u' order by name"
        da_Table.GetDataset(ds_Table, sqlStr, "Table", False)
        DataGrid2.SetDataBinding(ds_Table, "Table")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmUpdateDataBase
        frm.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Local DataSet that shadows the ds_ field, so this click leaves the ad-hoc result in "T"
        ' untouched.
        Dim ds_ As New DataSet()
        Try
            ds_.Tables("Table").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Dim Tname As String = TextBox3.Text.Trim
        ' Only the column list of the result is read below, so one row is enough.
        sqlStr = "select  top 1 * From " & Tname
        da_Table.GetDataset(ds_, sqlStr, "Table", False)
        ' The trigger name is fixed whatever Tname is. The join on PersonID further down needs the
        ' table to have a PersonID column.
        TextBox2.Text = " Create trigger [dbo].[PNT_Person_Log] on [dbo].[" & Tname & "]" & vbCr
        TextBox2.Text &= "for insert, update, delete" & vbCr
        TextBox2.Text &= "as" & vbCr
        TextBox2.Text &= "Insert into a_log (Table_,ColName,Datanew,[Status],DataOLd )" & vbCr
        Dim n As Integer = 0
        For Each c As DataColumn In ds_.Tables("Table").Columns
            n += 1
            ' The first column gets no Select block. For columns A, B, C, D, blocks are produced
            ' for B, C and D, and Union All follows B (n=2) and C (n=3) but not D (n=4, equal to
            ' Count).
            If n > 1 Then
                TextBox2.Text &= " Select " & vbCr
                TextBox2.Text = TextBox2.Text & " '[" & Tname & "]','" & _
                c.ColumnName & "'," & _
                " isnull(inserted." & c.ColumnName & "," & _
                " deleted." & c.ColumnName & ")," & vbCr
                ' Status per column: a missing inserted value means 'D', a missing deleted value
                ' means 'I', both present means 'U'. The isnull above stores the new value and
                ' falls back to the old one for deletes.
                TextBox2.Text &= " Case  When inserted." & c.ColumnName & " is null then 'D' " & vbCr
                TextBox2.Text &= " When deleted." & c.ColumnName & " is null then 'I' " & vbCr
                TextBox2.Text &= " Else 'U' " & vbCr
                TextBox2.Text &= " End,deleted." & c.ColumnName & " " & vbCr
                TextBox2.Text &= " From inserted " & vbCr
                TextBox2.Text &= " Full outer join deleted " & vbCr
                TextBox2.Text &= " On inserted.PersonID = deleted.PersonID " & vbCr
                ' != alone is never true when either side is NULL, so the two Or lines add the
                ' NULL-to-value and value-to-NULL changes.
                TextBox2.Text &= " Where inserted." & c.ColumnName & " != deleted." & c.ColumnName & " " & vbCr
                TextBox2.Text &= " Or inserted." & c.ColumnName & " is not null and deleted." & c.ColumnName & " is null " & vbCr
                TextBox2.Text &= " Or inserted." & c.ColumnName & " is null and deleted." & c.ColumnName & " is not null " & vbCr
                If n < ds_.Tables("Table").Columns.Count Then
                    TextBox2.Text &= " Union All " & vbCr
                End If
            End If
        Next

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Runs whatever TextBox2 holds, normally the trigger text from Button4 after any
            ' manual edits, with the same transaction steps as Button1.
            cmdsqlStr = TextBox2.Text
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        MessageBox.Show("ok")
    End Sub

    Private Sub DataGrid2_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid2.Navigate

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Try
            ds_Table.Tables("SQL").Clear()
        Catch ex As Exception

        End Try

        Dim sqlScript As New XElement("ttt")
        ' The XElement only carries the multi-line script; its Value returns the text. The script
        ' collects sp_spaceused output per base table, strips "KB" and computes MB = KB/1024, GB =
        ' KB/1048576 and bytes per row = 1024*KB/rows, or NULL when rows is 0. For example,
        ' RESERVED "2048 KB" gives 2.0000 MB and 0.0020 GB, and with 1000 rows 2097.152 bytes per
        ' row.
        sqlScript.Add("

create table #TABLE_SPACE_WORK
(
	TABLE_NAME 	sysname		not null ,
	TABLE_ROWS 	numeric(18,0)	not null ,
	RESERVED 	varchar(50) 	not null ,
	DATA 		varchar(50) 	not null ,
	INDEX_SIZE 	varchar(50) 	not null ,
	UNUSED 		varchar(50) 	not null ,
)

create table #TABLE_SPACE_USED
(
	Seq		int		not null	
	identity(1,1)	primary key clustered,
	TABLE_NAME 	sysname		not null ,
	TABLE_ROWS 	numeric(18,0)	not null ,
	RESERVED 	varchar(50) 	not null ,
	DATA 		varchar(50) 	not null ,
	INDEX_SIZE 	varchar(50) 	not null ,
	UNUSED 		varchar(50) 	not null ,
)

create table #TABLE_SPACE
(
	Seq		int		not null
	identity(1,1)	primary key clustered,
	TABLE_NAME 	SYSNAME 	not null ,
	TABLE_ROWS 	int	 	not null ,
	RESERVED 	int	 	not null ,
	DATA 		int	 	not null ,
	INDEX_SIZE 	int	 	not null ,
	UNUSED 		int	 	not null ,
	USED_MB				numeric(18,4)	not null,
	USED_GB				numeric(18,4)	not null,
	AVERAGE_BYTES_PER_ROW		numeric(18,5)	null,
	AVERAGE_DATA_BYTES_PER_ROW	numeric(18,5)	null,
	AVERAGE_INDEX_BYTES_PER_ROW	numeric(18,5)	null,
	AVERAGE_UNUSED_BYTES_PER_ROW	numeric(18,5)	null,
)

declare @fetch_status int

declare @proc 	varchar(200)
select	@proc	= rtrim(db_name())+'.dbo.sp_spaceused'

declare Cur_Cursor cursor local
for
select
	TABLE_NAME	= 
	rtrim(TABLE_SCHEMA)+'.'+rtrim(TABLE_NAME)
from
	INFORMATION_SCHEMA.TABLES 
where
	TABLE_TYPE	= 'BASE TABLE'
order by
	1

open Cur_Cursor

declare @TABLE_NAME 	varchar(200)

select @fetch_status = 0

while @fetch_status = 0
	begin

	fetch next from Cur_Cursor
	into
		@TABLE_NAME

	select @fetch_status = @@fetch_status

	if @fetch_status  <> 0
		begin
		continue
		end

	truncate table #TABLE_SPACE_WORK

	insert into #TABLE_SPACE_WORK
		(
		TABLE_NAME,
		TABLE_ROWS,
		RESERVED,
		DATA,
		INDEX_SIZE,
		UNUSED
		)
	exec @proc @objname = 
		@TABLE_NAME ,@updateusage = 'true'


	-- Needed to work with SQL 7
	update #TABLE_SPACE_WORK
	set
		TABLE_NAME = @TABLE_NAME

	insert into #TABLE_SPACE_USED
		(
		TABLE_NAME,
		TABLE_ROWS,
		RESERVED,
		DATA,
		INDEX_SIZE,
		UNUSED
		)
	select
		TABLE_NAME,
		TABLE_ROWS,
		RESERVED,
		DATA,
		INDEX_SIZE,
		UNUSED
	from
		#TABLE_SPACE_WORK

	end 	--While end

close Cur_Cursor

deallocate Cur_Cursor

insert into #TABLE_SPACE
	(
	TABLE_NAME,
	TABLE_ROWS,
	RESERVED,
	DATA,
	INDEX_SIZE,
	UNUSED,
	USED_MB,
	USED_GB,
	AVERAGE_BYTES_PER_ROW,
	AVERAGE_DATA_BYTES_PER_ROW,
	AVERAGE_INDEX_BYTES_PER_ROW,
	AVERAGE_UNUSED_BYTES_PER_ROW

	)
select
	TABLE_NAME,
	TABLE_ROWS,
	RESERVED,
	DATA,
	INDEX_SIZE,
	UNUSED,
	USED_MB			=
		round(convert(numeric(25,10),RESERVED)/
		convert(numeric(25,10),1024),4),
	USED_GB			=
		round(convert(numeric(25,10),RESERVED)/
		convert(numeric(25,10),1024*1024),4),
	AVERAGE_BYTES_PER_ROW	=
		case
		when TABLE_ROWS <> 0
		then round(
		(1024.000000*convert(numeric(25,10),RESERVED))/
		convert(numeric(25,10),TABLE_ROWS),5)
		else null
		end,
	AVERAGE_DATA_BYTES_PER_ROW	=
		case
		when TABLE_ROWS <> 0
		then round(
		(1024.000000*convert(numeric(25,10),DATA))/
		convert(numeric(25,10),TABLE_ROWS),5)
		else null
		end,
	AVERAGE_INDEX_BYTES_PER_ROW	=
		case
		when TABLE_ROWS <> 0
		then round(
		(1024.000000*convert(numeric(25,10),INDEX_SIZE))/
		convert(numeric(25,10),TABLE_ROWS),5)
		else null
		end,
	AVERAGE_UNUSED_BYTES_PER_ROW	=
		case
		when TABLE_ROWS <> 0
		then round(
		(1024.000000*convert(numeric(25,10),UNUSED))/
		convert(numeric(25,10),TABLE_ROWS),5)
		else null
		end
from
	(
	select
		TABLE_NAME,
		TABLE_ROWS,
		RESERVED	= 
		convert(int,rtrim(replace(RESERVED,'KB',''))),
		DATA		= 
		convert(int,rtrim(replace(DATA,'KB',''))),
		INDEX_SIZE	= 
		convert(int,rtrim(replace(INDEX_SIZE,'KB',''))),
		UNUSED		= 
		convert(int,rtrim(replace(UNUSED,'KB','')))
	from
		#TABLE_SPACE_USED aa
	) a
order by
	TABLE_NAME

print 'Show results in descending order by size in MB'

select * from #TABLE_SPACE order by USED_MB desc

                 ")

        sqlStr = sqlScript.Value
        ' The inserts and the print return no rows, so only the final select, sorted by USED_MB
        ' descending, fills "SQL".
        da_Table.GetDataset(ds_Table, sqlStr, "SQL", False)
        DataGrid3.SetDataBinding(ds_Table, "SQL")
        MessageBox.Show("ok")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            ds_Table.Tables("SQL").Clear()
        Catch ex As Exception

        End Try
        Dim sqlScript As New XElement("ttt")
        ' sysfiles sizes are in 8 KB pages, so /128. gives MB; 1280 pages is 10.00 MB. WITH ROLLUP
        ' adds subtotal rows, and the HAVING keeps the file rows and the grand total (groupid
        ' NULL) while dropping per-group subtotals. The ORDER BY puts log files (0) first, then
        ' data (1), then the total (99).
        sqlScript.Add("
                     select
	                [FileSizeMB]	=
		                convert(numeric(10,2),sum(round(a.size/128.,2))),
                        [UsedSpaceMB]	=
		                convert(numeric(10,2),sum(round(fileproperty( a.name,'SpaceUsed')/128.,2))) ,
                        [UnusedSpaceMB]	=
		                convert(numeric(10,2),sum(round((a.size-fileproperty( a.name,'SpaceUsed'))/128.,2))) ,
	                [Type] =
		                case when a.groupid is null then '' when a.groupid = 0 then 'Log' else 'Data' end,
	                [DBFileName]	= isnull(a.name,'*** Total for all files ***')
                from
	                sysfiles a
                group by
	                groupid,
	                a.name
	                with rollup
                having
	                a.groupid is null or
	                a.name is not null
                order by
	                case when a.groupid is null then 99 when a.groupid = 0 then 0 else 1 end,
	                a.groupid,
	                case when a.name is null then 99 else 0 end,
	                a.name
                 ")

        sqlStr = sqlScript.Value
        da_Table.GetDataset(ds_Table, sqlStr, "SQL", False)
        DataGrid3.SetDataBinding(ds_Table, "SQL")
        MessageBox.Show("ok")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Writes every table in ds_Table, "Table" and, if loaded, "SQL", to a fixed path and
        ' replaces any earlier file.
        ds_Table.WriteXml("c:\Data.xml")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Only fills in the query; Button2 has to be clicked to run it.
        TextBox1.Text = "select column_name, data_type, character_maximum_length,TABLE_NAME,* from information_schema.columns  where table_name = 'pnt_person'"
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim frmX As New frmExportProcess
        ' "T" exists only after Button2 has run a query.
        If ds_.Tables("T") Is Nothing Then Exit Sub
        ' A DataTable can belong to only one DataSet, so a copy is added rather than the table
        ' itself.
        frmX.ds_.Tables.Add(ds_.Tables("T").Copy)
        frmX.gdxExport = gexData
        ckTE()
        frmX.Old_DaTA_ = "Export Excel"
        frmX.New_DaTA_ = Me.Name
        frmX.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmX.Dispose()
        ckTh()
    End Sub
End Class
