''' <summary>
''' Edits one company's settings row in tmpConfigSTI as four groups of three text boxes, each group
''' stored in a single column as a comma-joined value. On load, the row for LoginTime.ID_Company is
''' read. If none exists, one is inserted and read again, so row 0 is there before the fields are
''' filled. Case_, set before the form loads, picks the column set: 0 uses L1 to L4, and 1 uses B1
''' to B4 and relabels Label23. Saving rebuilds the same four values from the boxes and updates that
''' company's row.
''' </summary>
Public Class frmsetRH
    ''' <summary>
    ''' Holds the Navigation table, which is cleared before each fill so the second read after an
    ''' insert starts from an empty table.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Chooses the column set that is read and written; a value other than 0 or 1 leaves the boxes
    ''' unfilled on load.
    ''' </summary>
    Public Case_ As Integer = 0
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Sub LoadNavigation()
        ds_Table.Clear()
        sqlStr = "SELECT *  FROM  [tmpConfigSTI] Where [ID_Company] = " & LoginTime.ID_Company
        ' Fills the table named Navigation, which the load handler reads by that name.
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
    End Sub
    Sub Add_CutTimeData()
        cExecute = New connExecute("")
        ' Only the company ID is given, so the L and B columns of the new row get no values from
        ' this insert.
        cmdsqlStr = " INSERT INTO tmpConfigSTI(ID_Company) VALUES(" & LoginTime.ID_Company & ")"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
    End Sub
    Private Sub frmsetRH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadNavigation()
       
        ' When the company has no row yet, one is created and the query rerun, so Rows(0) below
        ' exists.
        If ds_Table.Tables("Navigation").Rows.Count <= 0 Then
            Add_CutTimeData()
            LoadNavigation()
        End If
        Dim Row As DataRow
        Row = ds_Table.Tables("Navigation").Rows(0)
        If Case_ = 0 Then
            ''''''''1
            Try
                ' Appending an empty string turns a DBNull into empty text before splitting. A
                ' value such as "a,b,c" fills t1, t11 and s11 in that order. With fewer parts, the
                ' indexing throws part way, and the empty catch leaves the remaining boxes as they
                ' were, e.g. "a,b" sets t1 and t11 but not s11.
                Dim ar() As String = Split(Row("L1") & "", ",")
                t1.Text = ar(0) & ""
                t11.Text = ar(1) & ""
                s11.Text = ar(2) & ""
            Catch ex As Exception

            End Try
            ''''''''2 
            Try
                Dim ar() As String = Split(Row("L2") & "", ",")
                t2.Text = ar(0) & ""
                t12.Text = ar(1) & ""
                s12.Text = ar(2) & ""
            Catch ex As Exception

            End Try

            '''''''''3 
            Try
                Dim ar() As String = Split(Row("L3") & "", ",")
                t3.Text = ar(0) & ""
                t13.Text = ar(1) & ""
                s13.Text = ar(2) & ""
            Catch ex As Exception

            End Try
            '''''''''''4 
            Try
                Dim ar() As String = Split(Row("L4") & "", ",")
                t4.Text = ar(0) & ""
                t14.Text = ar(1) & ""
                s14.Text = ar(2) & ""
            Catch ex As Exception

            End Try

        End If
        If Case_ = 1 Then
            ' Only the B set relabels Label23; the other boxes keep their layout.
            Label23.Text = "ออกก่อน นาที"
            ''''''''1
            Try
                Dim ar() As String = Split(Row("B1") & "", ",")
                t1.Text = ar(0) & ""
                t11.Text = ar(1) & ""
                s11.Text = ar(2) & ""
            Catch ex As Exception

            End Try
            ''''''''2 
            Try
                Dim ar() As String = Split(Row("B2") & "", ",")
                t2.Text = ar(0) & ""
                t12.Text = ar(1) & ""
                s12.Text = ar(2) & ""
            Catch ex As Exception

            End Try

            '''''''''3 
            Try
                Dim ar() As String = Split(Row("B3") & "", ",")
                t3.Text = ar(0) & ""
                t13.Text = ar(1) & ""
                s13.Text = ar(2) & ""
            Catch ex As Exception

            End Try
            '''''''''''4 
            Try
                Dim ar() As String = Split(Row("B4") & "", ",")
                t4.Text = ar(0) & ""
                t14.Text = ar(1) & ""
                s14.Text = ar(2) & ""
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Function SqlText(ByVal value As String) As String
        ' Doubles each single quote so the text stays one SQL string literal, e.g. O'Hara becomes
        ' O''Hara; a comma typed into a box adds one more part when the value is split again on
        ' load.
        Return Replace(value & "", "'", "''")
    End Function

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        cExecute = New connExecute("")
        If Case_ = 0 Then   
            ' Each column gets its group's three boxes joined by commas, in the same order the
            ' load handler splits them back.
            cmdsqlStr = " Update tmpConfigSTI set L1='" & SqlText(t1.Text) & "," & SqlText(t11.Text) & "," & SqlText(s11.Text) & "'"
            cmdsqlStr = cmdsqlStr & ",L2='" & SqlText(t2.Text) & "," & SqlText(t12.Text) & "," & SqlText(s12.Text) & "'"
            cmdsqlStr = cmdsqlStr & ",L3='" & SqlText(t3.Text) & "," & SqlText(t13.Text) & "," & SqlText(s13.Text) & "'"
            cmdsqlStr = cmdsqlStr & ",L4='" & SqlText(t4.Text) & "," & SqlText(t14.Text) & "," & SqlText(s14.Text) & "'"
        End If
        If Case_ = 1 Then
            cmdsqlStr = " Update tmpConfigSTI set B1='" & SqlText(t1.Text) & "," & SqlText(t11.Text) & "," & SqlText(s11.Text) & "'"
            cmdsqlStr = cmdsqlStr & ",B2='" & SqlText(t2.Text) & "," & SqlText(t12.Text) & "," & SqlText(s12.Text) & "'"
            cmdsqlStr = cmdsqlStr & ",B3='" & SqlText(t3.Text) & "," & SqlText(t13.Text) & "," & SqlText(s13.Text) & "'"
            cmdsqlStr = cmdsqlStr & ",B4='" & SqlText(t4.Text) & "," & SqlText(t14.Text) & "," & SqlText(s14.Text) & "'"
        End If
        ' The Where clause is added after either branch, so only the logged-in company's row
        ' changes.
        cExecute.sqlStr = cmdsqlStr & "  Where [ID_Company] = " & LoginTime.ID_Company
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        ' The message is shown after the command runs.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย)
    End Sub
   
End Class
