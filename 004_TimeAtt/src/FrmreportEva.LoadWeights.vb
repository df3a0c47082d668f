' Handles a button that tries to add percentage columns to TN_Icom and several TMF columns to
' EVP_MainEvolution, then loads stored percentages into four text boxes and fills a per-person
' grid. The grid table perTMFRQ is first filled with zero placeholder columns. A second query on
' EVM_PersonEvaluation, held in the scratch table 4per, then fills in each person's row. All three
' tables share the dataset ds1, so each one is cleared before it is refilled. Four KeyPress
' handlers limit the text boxes to digits, period, backspace and Enter.
Partial Public Class FrmreportEva
    Inherits System.Windows.Forms.Form

    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Form-level string; the shown code only resets it to Nothing before the grid is bound.
    ''' </summary>
    Dim pertmf As String

    ''' <summary>
    ''' Each ALTER TABLE sits in its own empty Try, so a failing statement does not stop the later
    ''' statements or the loading below. A column that already exists on a later click is one such
    ''' failure.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try


            cmdsqlStr = " ALTER TABLE  TN_Icom Add per1per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            ' sqlStr is set before cmdConnection and ExecuteNonQuery are called, and every block
            ' below repeats that order.
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try

            cmdsqlStr = " ALTER TABLE  TN_Icom Add per2per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try

            cmdsqlStr = " ALTER TABLE  TN_Icom Add per3per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try

            cmdsqlStr = " ALTER TABLE  TN_Icom Add per4per    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try

            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF1    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try

            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF2    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF3    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF4    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try


        Try

            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF1    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try

            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF2    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try

            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add TMF3    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try

            cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add perTMF4    Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' str is reused for all the SELECT statements in this method, including the one built for
        ' each person inside the loop.
        Dim str As String

        str = "SELECT   *  from TN_Icom    "
        Try
            ' Tables("TMFRQ") is Nothing before the first fill, so Clear throws then; the empty
            ' Catch lets GetDataset create the table.
            ds1.Tables("TMFRQ").Clear()

        Catch ex As Exception

        End Try
        Try
            dac.GetDataset(ds1, str, "TMFRQ", False)
            If ds1.Tables("TMFRQ").Rows.Count > 0 Then
                ' Every row writes to the same four boxes, so when TN_Icom holds several rows the
                ' last row's values are the ones left showing.
                For Each dr As DataRow In ds1.Tables("TMFRQ").Rows
                    Try
                        ' A DBNull value cannot be assigned to Text, so a null column throws here
                        ' and the box keeps its earlier text.
                        TextBox1.Text = dr("per1per")
                    Catch ex As Exception

                    End Try
                    Try

                        TextBox2.Text = dr("per2per")
                    Catch ex As Exception

                    End Try
                    Try
                        TextBox4.Text = dr("per3per")
                    Catch ex As Exception

                    End Try
                    Try
                        TextBox5.Text = dr("per4per")

                    Catch ex As Exception
                    End Try
                Next
            End If
        Catch ex As Exception

        End Try
        ' The RIGHT OUTER JOIN keeps evaluation rows that have no matching person, so the name
        ' columns can come back null. DISTINCT removes duplicate person rows. The four
        ' constant-zero columns are placeholders that the loop below overwrites.
        str = "SELECT    distinct      PNT_Person.PersonCode,  PNT_Person.FnameT,  PNT_Person.LnameT , 0 as เปอร์เซนลำดับที่1,0 as เปอร์เซนลำดับที่2,0 as เปอร์เซนลำดับที่3,0 as เปอร์เซนลำดับที่4 ,EVM_PersonEvaluation.personid FROM             PNT_Person RIGHT OUTER JOIN                          EVM_PersonEvaluation ON  PNT_Person.PersonID =  EVM_PersonEvaluation.PersonID  "
        Try
            ds1.Tables("perTMFRQ").Clear()

        Catch ex As Exception
        End Try
        Try

            dac.GetDataset(ds1, str, "perTMFRQ", False)
            For Each dr As DataRow In ds1.Tables("perTMFRQ").Rows


                ' personid is joined into the SQL text without quotes, so the query relies on that
                ' column holding a number.
                str = "SELECT   *  from EVM_PersonEvaluation  where Personid = " & dr("personid") & "  "
                Try
                    ' Clears the scratch table left over from the previous person, so Rows(0)
                    ' below cannot read another person's data.
                    ds1.Tables("4per").Clear()
                Catch ex As Exception

                End Try
                Try

                    dac.GetDataset(ds1, str, "4per", False)
                    Try
                        ' Only the first matching row is read. If the person has no evaluation
                        ' row, Rows(0) throws and the Catch stores 0. A null Per1per also ends up
                        ' as 0.
                        dr("เปอร์เซนลำดับที่1") = ds1.Tables("4per").Rows(0)("Per1per")
                    Catch ex As Exception
                        dr("เปอร์เซนลำดับที่1") = 0
                    End Try
                    Try
                        dr("เปอร์เซนลำดับที่2") = ds1.Tables("4per").Rows(0)("Per2per")
                    Catch ex As Exception
                        dr("เปอร์เซนลำดับที่2") = 0
                    End Try
                    Try
                        dr("เปอร์เซนลำดับที่3") = ds1.Tables("4per").Rows(0)("Per3per")
                    Catch ex As Exception
                        dr("เปอร์เซนลำดับที่3") = 0
                    End Try
                    Try
                        dr("เปอร์เซนลำดับที่4") = ds1.Tables("4per").Rows(0)("Per4per")
                    Catch ex As Exception
                        dr("เปอร์เซนลำดับที่4") = 0
                    End Try

                Catch ex As Exception

                End Try

            Next
            ' The width is set before binding; the form itself is resized at the end of the
            ' method.
            GridEX1.Width = 420

            pertmf = Nothing

            ' RetrieveStructure rebuilds the grid columns from perTMFRQ, so the placeholder
            ' columns appear with their loop-filled values.
            GridEX1.DataSource = ds1.Tables("perTMFRQ") : GridEX1.RetrieveStructure()

        Catch ex As Exception
            ' Only a failure of the outer fill or the binding reaches this message; per-person
            ' failures are swallowed inside the loop.
            MessageBox.Show(ex.Message)
        End Try


        Me.Height = 900
        Me.Width = 900

    End Sub

    ''' <summary>
    ''' valid is an Integer, so True is stored as -1 and False as 0, and comparing it with True
    ''' still works. Digits 48 to 57 pass the first check. Otherwise, 8 (Backspace), 13 (Enter) and
    ''' 46 (period) are allowed. Typing "a" (97) fails both checks, so it is blocked.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim valid As Integer
        Select Case Asc(e.KeyChar)
            Case 48 To 57
                valid = True

            Case Else
                valid = False
        End Select


        If valid = True Then
            e.Handled = False
        Else
            Select Case Asc(e.KeyChar)
                Case 8, 13
                    valid = True

                Case 46
                    valid = True

                Case Else
                    valid = False
            End Select
            ' In a single-line If, the colon puts MessageBox.Show inside the Else part, so the
            ' warning appears only when a key is rejected. Setting Handled to True stops the
            ' character from reaching the box.
            If valid = True Then e.Handled = False Else e.Handled = True : MessageBox.Show("สามารถกดได้แค่ตัวเลข")
        End If


    End Sub

    ''' <summary>
    ''' Same key filter as TextBox1_KeyPress, applied to TextBox2.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim valid As Integer
        Select Case Asc(e.KeyChar)
            Case 48 To 57
                valid = True

            Case Else
                valid = False
        End Select


        If valid = True Then
            e.Handled = False
        Else
            Select Case Asc(e.KeyChar)
                Case 8, 13
                    valid = True

                Case 46
                    valid = True

                Case Else
                    valid = False
            End Select
            If valid = True Then e.Handled = False Else e.Handled = True : MessageBox.Show("สามารถกดได้แค่ตัวเลข")
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as TextBox1_KeyPress, applied to TextBox4.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim valid As Integer
        Select Case Asc(e.KeyChar)
            Case 48 To 57
                valid = True

            Case Else
                valid = False
        End Select


        If valid = True Then
            e.Handled = False
        Else
            Select Case Asc(e.KeyChar)
                Case 8, 13
                    valid = True

                Case 46
                    valid = True

                Case Else
                    valid = False
            End Select
            If valid = True Then e.Handled = False Else e.Handled = True : MessageBox.Show("สามารถกดได้แค่ตัวเลข")
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as TextBox1_KeyPress, applied to TextBox5.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim valid As Integer
        Select Case Asc(e.KeyChar)
            Case 48 To 57
                valid = True

            Case Else
                valid = False
        End Select


        If valid = True Then
            e.Handled = False
        Else
            Select Case Asc(e.KeyChar)
                Case 8, 13
                    valid = True

                Case 46
                    valid = True

                Case Else
                    valid = False
            End Select
            If valid = True Then e.Handled = False Else e.Handled = True : MessageBox.Show("สามารถกดได้แค่ตัวเลข")
        End If
    End Sub
End Class
