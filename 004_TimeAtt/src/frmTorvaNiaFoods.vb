''' <summary>
''' Edits one company's in and out rounding settings: twenty-four numbers kept in a single
''' TAM_ConfigRoundInOut row, keyed by the logged-in company's ID. On load the form clears every
''' box, and LoadTAM_ConfigRoundInOut then copies the stored row into them. The save button reads
''' the boxes back, inserts a row when the company has none or updates the existing one, and then
''' reloads so the boxes show what was stored. Both paths share ds_Table, where each query result is
''' cached under its own table name and cleared before it is refilled.
''' </summary>
Public Class frmTorvaNiaFoods
    ''' <summary>
    ''' Holds two named tables. "LoadTAM_ConfigRoundInOut" is filled for display, and
    ''' "TAM_ConfigRoundInOut" is filled only to check whether a row exists before saving.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' GetDataset on this object fills ds_Table, writing each result into the table named by its
    ''' third argument.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Public IDCompany As Integer
    Dim TimeIn1 As Integer
    Dim TimeOut1 As Integer
    Private Sub frmTorvaNiaFoods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'อ่านเวลาปัจจุบัน 
        S1.Value = Now
        S2.Value = Now
        S3.Value = Now
        S4.Value = Now


        LoadLang()
        ' All twenty-four boxes are emptied before the load, so if copying stops partway, every
        ' box it never reached stays blank.
        txtInRound1.Text = ""
        txtInRound2.Text = ""
        txtInRound3.Text = ""
        txtInRound4.Text = ""
        txtInRound5.Text = ""
        txtInRound6.Text = ""
        txtInRound7.Text = ""
        txtInRound8.Text = ""

        txtIn1.Text = ""
        txtIn2.Text = ""
        txtIn3.Text = ""
        txtIn4.Text = ""


        txtOutRound1.Text = ""
        txtOutRound2.Text = ""
        txtOutRound3.Text = ""
        txtOutRound4.Text = ""
        txtOutRound5.Text = ""
        txtOutRound6.Text = ""
        txtOutRound7.Text = ""
        txtOutRound8.Text = ""


        txtOut1.Text = ""
        txtOut2.Text = ""
        txtOut3.Text = ""
        txtOut4.Text = ""
        ' If the company has no saved row, Rows(0) throws here and the boxes stay blank. Any
        ' other load error is shown and saving is turned off, so blank boxes cannot overwrite
        ' the stored settings.
        Try
            LoadTAM_ConfigRoundInOut()
        Catch ex As Exception
            ' A missing table means the query itself failed. A table with rows means the row was
            ' read but copying a value into a box failed. Only an existing table with zero rows is
            ' passed over in silence.
            If ds_Table.Tables("LoadTAM_ConfigRoundInOut") Is Nothing OrElse ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows.Count > 0 Then
                Button1.Enabled = False
                MessageBox.Show(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Captions change only when Lang is "E"; any other value keeps the captions set in the
    ''' designer.
    ''' </summary>
    Sub LoadLang()
        'Load Language 
        If Lang = "E" Then
            Button1.Text = "Add"
            GroupBox1.Text = "TimeIn"
            GroupBox2.Text = "TimeOut"
        End If
    End Sub
    ''' <summary>
    ''' Reads the company's settings row and spreads its first row over the in and out boxes. Load
    ''' calls it and so does the save button, so after a save the boxes reflect what the database
    ''' now holds.
    ''' </summary>
    Private Sub LoadTAM_ConfigRoundInOut()
        Try
            ' On the first call the table does not exist yet, so Tables(...) gives Nothing and
            ' Clear throws; the empty Catch lets that first load go on. Clearing before the refill
            ' keeps Rows(0) tied to this query.
            ds_Table.Tables("LoadTAM_ConfigRoundInOut").Clear()
        Catch ex As Exception
        End Try
        ' The WHERE filters on COM_Company.ID_Company, so rows with no matching company are
        ' dropped despite the RIGHT OUTER JOIN. The ID is concatenated into the SQL text.
        sqlStr = "SELECT  TAM_ConfigRoundInOut.*" & _
                 " FROM  COM_Company RIGHT OUTER JOIN" & _
                                " TAM_ConfigRoundInOut ON COM_Company.ID_Company = TAM_ConfigRoundInOut.ID_Company" & _
                                " where COM_Company.ID_Company =" & LoginTime.ID_Company & _
                                "  order by COM_Company.ID_Company "

        da_Table.GetDataset(ds_Table, sqlStr, "LoadTAM_ConfigRoundInOut", False)

        ' Each round k uses three columns: ISk goes to txtInRound(2k-1), IFk to txtInRound(2k),
        ' and IRk to txtInk. For round 3, that is IS3 to txtInRound5, IF3 to txtInRound6 and IR3
        ' to txtIn3.
        txtInRound1.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IS1")
        txtInRound2.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IF1")
        txtIn1.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IR1")
        txtInRound3.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IS2")
        txtInRound4.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IF2")
        txtIn2.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IR2")
        txtInRound5.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IS3")
        txtInRound6.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IF3")
        txtIn3.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IR3")
        txtInRound7.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IS4")
        txtInRound8.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IF4")
        txtIn4.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("IR4")

        ' The out side follows the same pattern with the OS, OF and OR columns, the txtOutRound
        ' boxes and txtOut1 to txtOut4.
        txtOutRound1.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OS1")
        txtOutRound2.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OF1")
        txtOut1.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OR1")
        txtOutRound3.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OS2")
        txtOutRound4.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OF2")
        txtOut2.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OR2")
        txtOutRound5.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OS3")
        txtOutRound6.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OF3")
        txtOut3.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OR3")
        txtOutRound7.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OS4")
        txtOutRound8.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OF4")
        txtOut4.Text = ds_Table.Tables("LoadTAM_ConfigRoundInOut").Rows(0).Item("OR4")
    End Sub

    ''' <summary>
    ''' Saves all twenty-four boxes for the logged-in company. It inserts or updates depending on
    ''' whether a row already exists, then reloads the boxes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Uses a different table name from the display table, so this check never clears the
            ' rows the boxes were loaded from.
            ds_Table.Tables("TAM_ConfigRoundInOut").Clear()
        Catch ex As Exception
        End Try
        'บันทึกข้อมูล
        sqlStr = "select * from TAM_ConfigRoundInOut where ID_Company = " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigRoundInOut", False)

        ' Zero rows means the company has no settings yet, so a new row is inserted; otherwise the
        ' existing row is updated.
        If ds_Table.Tables("TAM_ConfigRoundInOut").Rows.Count = 0 Then
            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                'Insert
                cmdsqlStr = "Insert Into TAM_ConfigRoundInOut(ID_Company,IS1,IF1,IR1,IS2,IF2,IR2,IS3,IF3,IR3,IS4,IF4,IR4," & _
                            "OS1,OF1,OR1,OS2,OF2,OR2,OS3,OF3,OR3,OS4,OF4,OR4)" & _
                            "values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Each value fills the ? in the same position. Here @p1 is the company ID and @p2
                ' to @p25 follow the column list, so changing a column means changing its call in
                ' step.
                cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                ' Val reads only the leading number and gives 0 for blank or non-numeric text:
                ' "15min" becomes 15, and "" or "abc" becomes 0. The & "" then turns that number
                ' into text such as "15" or "0".
                cExecute.sqlParameter_Value("@p2", "NM", Val(txtInRound1.Text) & "")
                cExecute.sqlParameter_Value("@p3", "NM", Val(txtInRound2.Text) & "")
                cExecute.sqlParameter_Value("@p4", "NM", Val(txtIn1.Text) & "")
                cExecute.sqlParameter_Value("@p5", "NM", Val(txtInRound3.Text) & "")
                cExecute.sqlParameter_Value("@p6", "NM", Val(txtInRound4.Text) & "")
                cExecute.sqlParameter_Value("@p7", "NM", Val(txtIn2.Text) & "")
                cExecute.sqlParameter_Value("@p8", "NM", Val(txtInRound5.Text) & "")
                cExecute.sqlParameter_Value("@p9", "NM", Val(txtInRound6.Text) & "")
                cExecute.sqlParameter_Value("@p10", "NM", Val(txtIn3.Text) & "")
                cExecute.sqlParameter_Value("@p11", "NM", Val(txtInRound7.Text) & "")
                cExecute.sqlParameter_Value("@p12", "NM", Val(txtInRound8.Text) & "")
                cExecute.sqlParameter_Value("@p13", "NM", Val(txtIn4.Text) & "")
                cExecute.sqlParameter_Value("@p14", "NM", Val(txtOutRound1.Text) & "")
                cExecute.sqlParameter_Value("@p15", "NM", Val(txtOutRound2.Text) & "")
                cExecute.sqlParameter_Value("@p16", "NM", Val(txtOut1.Text) & "")
                cExecute.sqlParameter_Value("@p17", "NM", Val(txtOutRound3.Text) & "")
                cExecute.sqlParameter_Value("@p18", "NM", Val(txtOutRound4.Text) & "")
                cExecute.sqlParameter_Value("@p19", "NM", Val(txtOut2.Text) & "")
                cExecute.sqlParameter_Value("@p20", "NM", Val(txtOutRound5.Text) & "")
                cExecute.sqlParameter_Value("@p21", "NM", Val(txtOutRound6.Text) & "")
                cExecute.sqlParameter_Value("@p22", "NM", Val(txtOut3.Text) & "")
                cExecute.sqlParameter_Value("@p23", "NM", Val(txtOutRound7.Text) & "")
                cExecute.sqlParameter_Value("@p24", "NM", Val(txtOutRound8.Text) & "")
                cExecute.sqlParameter_Value("@p25", "NM", Val(txtOut4.Text) & "")

                ' The calls run in this order: transaction started, command and values set,
                ' Transaction(), the insert, then Commit. A failure anywhere in between jumps to
                ' the Rollback below.
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' Rolls back the insert, so a failed save leaves no partial row.
                cExecute.Rollback()
                MessageBox.Show(ex.Message)
            End Try
        Else
            ' Update
            cExecute = New connExecute(adoConn)
            ' The update runs without a transaction. The company ID sits in the WHERE text rather
            ' than in a parameter, so there are only twenty-four ? markers.
            Try
                cmdsqlStr = "update TAM_ConfigRoundInOut set IS1=?,IF1=?,IR1=?,IS2=?,IF2=?,IR2=?,IS3=?,IF3=?,IR3=?,IS4=?,IF4=?,IR4=?," & _
                            " OS1=?,OF1=?,OR1=?,OS2=?,OF2=?,OR2=?,OS3=?,OF3=?,OR3=?,OS4=?,OF4=?,OR4=? " & _
                            " where ID_Company =" & LoginTime.ID_Company
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Unlike the insert, @p1 here is IS1. Every value sits one position earlier,
                ' matching the SET list.
                cExecute.sqlParameter_Value("@p1", "NM", Val(txtInRound1.Text) & "")
                cExecute.sqlParameter_Value("@p2", "NM", Val(txtInRound2.Text) & "")
                cExecute.sqlParameter_Value("@p3", "NM", Val(txtIn1.Text) & "")
                cExecute.sqlParameter_Value("@p4", "NM", Val(txtInRound3.Text) & "")
                cExecute.sqlParameter_Value("@p5", "NM", Val(txtInRound4.Text) & "")
                cExecute.sqlParameter_Value("@p6", "NM", Val(txtIn2.Text) & "")
                cExecute.sqlParameter_Value("@p7", "NM", Val(txtInRound5.Text) & "")
                cExecute.sqlParameter_Value("@p8", "NM", Val(txtInRound6.Text) & "")
                cExecute.sqlParameter_Value("@p9", "NM", Val(txtIn3.Text) & "")
                cExecute.sqlParameter_Value("@p10", "NM", Val(txtInRound7.Text) & "")
                cExecute.sqlParameter_Value("@p11", "NM", Val(txtInRound8.Text) & "")
                cExecute.sqlParameter_Value("@p12", "NM", Val(txtIn4.Text) & "")
                cExecute.sqlParameter_Value("@p13", "NM", Val(txtOutRound1.Text) & "")
                cExecute.sqlParameter_Value("@p14", "NM", Val(txtOutRound2.Text) & "")
                cExecute.sqlParameter_Value("@p15", "NM", Val(txtOut1.Text) & "")
                cExecute.sqlParameter_Value("@p16", "NM", Val(txtOutRound3.Text) & "")
                cExecute.sqlParameter_Value("@p17", "NM", Val(txtOutRound4.Text) & "")
                cExecute.sqlParameter_Value("@p18", "NM", Val(txtOut2.Text) & "")
                cExecute.sqlParameter_Value("@p19", "NM", Val(txtOutRound5.Text) & "")
                cExecute.sqlParameter_Value("@p20", "NM", Val(txtOutRound6.Text) & "")
                cExecute.sqlParameter_Value("@p21", "NM", Val(txtOut3.Text) & "")
                cExecute.sqlParameter_Value("@p22", "NM", Val(txtOutRound7.Text) & "")
                cExecute.sqlParameter_Value("@p23", "NM", Val(txtOutRound8.Text) & "")
                cExecute.sqlParameter_Value("@p24", "NM", Val(txtOut4.Text) & "")

                cExecute.ExecuteNonQuery()
                ' Closes the connection and drops the object once the update succeeds; the Catch
                ' below does the same after a failure.
                cExecute.Close()
                cExecute = Nothing
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' A failed update closes the connection and the error text is shown.
                If cExecute IsNot Nothing Then
                    cExecute.Close()
                    cExecute = Nothing
                End If
                MessageBox.Show(ex.Message)
            End Try
        End If
        ' Reloads from the database after either branch, so the boxes show the stored values, such
        ' as 0 where the user typed "abc".
        LoadTAM_ConfigRoundInOut()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes the form without saving, so any edits not yet saved are lost.
        Me.Close()
    End Sub

End Class
