' Three TextChanged handlers look up a person by the exact code typed into TextBox1, TextBox2 or
' TextBox3. Each handler reloads its own table (Person1, Person2 or Person3) in the shared
' ds_Table through da_Table.GetDataset. It then shows the person's code and name in the matching
' label and stores their personid in per1, per2 or per3. The form-level chkpl value picks the
' caption text; every branch reads the same first row. Each handler resets its id to 0 before the
' lookup, so a code with no match leaves 0 and an empty label.
Partial Public Class frmAddevaPL
    Inherits System.Windows.Forms.Form


    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Reset first so per1 never keeps the previous person while the code is being retyped;
        ' because the event fires on each keystroke, partial codes normally end here at 0.
        per1 = 0

        Dim strSQL As String
        Dim ex As Exception

        ' Quotes are doubled so a code such as A'1 becomes 'A''1' inside the SQL literal. The
        ' aname column joins code, first name and last name with single spaces.
        strSQL = "SELECT DISTINCT    " & _
                 "personid, " & _
                  "   PersonCode +' '+ fnamet+' '+ lnamet as aname " & _
                  "from PNT_Person " & _
                  "where PersonCode =  '" & TextBox1.Text.Replace("'", "''") & "'"
        ' Errors from clearing are ignored, so a table that cannot be cleared does not stop the
        ' reload below.
        Try
            ds_Table.Tables("Person1").Clear()

        Catch ex
        End Try
        Try
            ' When no row matches, Rows(0) throws, and the catch leaves per1 at 0 and clears
            ' Label4.
            da_Table.GetDataset(ds_Table, strSQL, "Person1", False)

            ' PL and NC give the same caption, and only the caption differs between branches. If
            ' several rows match, Rows(0) takes the first one the query returns.
            If chkpl = "PL" Then
                Label4.Text = "ผู้ประเมินลำดับ 1 คือ " & ds_Table.Tables("Person1").Rows(0)("aname") & " "
                per1 = ds_Table.Tables("Person1").Rows(0)("personid")

            ElseIf chkpl = "NC" Then
                Label4.Text = "ผู้ประเมินลำดับ 1 คือ " & ds_Table.Tables("Person1").Rows(0)("aname") & " "
                per1 = ds_Table.Tables("Person1").Rows(0)("personid")

            ElseIf chkpl = "QUAVITIX" Then
                Label4.Text = "MANAGER คือ " & ds_Table.Tables("Person1").Rows(0)("aname") & " "
                per1 = ds_Table.Tables("Person1").Rows(0)("personid")

            ElseIf chkpl = "F&N" Then
                Label4.Text = "MGR คือ " & ds_Table.Tables("Person1").Rows(0)("aname") & " "
                per1 = ds_Table.Tables("Person1").Rows(0)("personid")

            Else

                Label4.Text = "ผู้ดูผลการประเมิน1 คือ " & ds_Table.Tables("Person1").Rows(0)("aname") & " "
                per1 = ds_Table.Tables("Person1").Rows(0)("personid")
            End If


        Catch ex
            ' per1 is not touched here, so it stays at the 0 set above.
            Label4.Text = ""
        End Try

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' Same reset as slot 1: per2 is 0 until a matching row is read.
        per2 = 0

        Dim strSQL As String
        Dim ex As Exception
        strSQL = "SELECT DISTINCT    " & _
                 "personid, " & _
                  "   PersonCode +' '+ fnamet+' '+ lnamet as aname " & _
                  "from PNT_Person " & _
                  "where PersonCode =  '" & TextBox2.Text.Replace("'", "''") & "'"
        Try
            ds_Table.Tables("Person2").Clear()

        Catch ex
        End Try
        Try
            ' Fills Person2 separately, so the three slots never overwrite each other's rows in
            ' ds_Table.
            da_Table.GetDataset(ds_Table, strSQL, "Person2", False)

            ' There is no QUAVITIX branch here, so QUAVITIX falls through to the Else caption.
            If chkpl = "PL" Then
                Label5.Text = "ผู้การประเมินลำดับ 2 คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")

            ElseIf chkpl = "NC" Then
                Label5.Text = "ผู้การประเมินลำดับ 2 คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")

            ElseIf chkpl = "F&N" Then
                ' Under F&N, slots 2 and 3 share the same caption prefix.
                Label5.Text = "- คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")

            Else
                Label5.Text = "ผู้ดูผลการประเมิน2 คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")
            End If


        Catch ex
            ' Clearing the label on failure keeps it in step with per2, which is still 0.
            Label5.Text = ""
        End Try


    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' Same reset for slot 3, so a stale id never outlives an edit of TextBox3.
        per3 = 0

        Dim strSQL As String
        Dim ex As Exception
        strSQL = "SELECT DISTINCT   " & _
                 "personid, " & _
                  "   PersonCode +' '+ fnamet+' '+ lnamet as aname " & _
                  "from PNT_Person " & _
                  "where PersonCode =  '" & TextBox3.Text.Replace("'", "''") & "'"
        Try
            ds_Table.Tables("Person3").Clear()

        Catch ex
        End Try
        Try
            ' Reloads only Person3, so slot 3 reads its own rows.
            da_Table.GetDataset(ds_Table, strSQL, "Person3", False)

            ' As in slot 2, QUAVITIX takes the Else caption.
            If chkpl = "PL" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")

            ElseIf chkpl = "NC" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")

            ElseIf chkpl = "F&N" Then
                Label6.Text = "- คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")

            Else
                Label6.Text = "ผู้ดูผลการประเมิน3 คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")
            End If


        Catch ex
            ' A failed or empty lookup leaves per3 at 0 and Label6 blank.
            Label6.Text = ""
        End Try


    End Sub

End Class
