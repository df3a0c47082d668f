' Handles row selection in the GridEX4 evaluation grid and the form's four filter check boxes.
' Selecting a row stores grd_id, Pev_id and Plast_id from fixed columns of that row into form
' fields. It then loads the rows matching grd_id and Pev_id into the "Label3" table of ds_Table
' and puts up to three evaluator codes into TextBox1 to TextBox3, with label text chosen by the
' mode string chkpl. CheckBox1 and CheckBox2 exclude each other, and CheckBox2 also stops
' selection from loading evaluators. CheckBox3 and CheckBox4 pick which of Evadata, Evadata4 or
' Evadatacheckresign reloads the grid, and CheckBox3 first rereads chkpl from TN_Icom.
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports Microsoft.Office.Interop
Imports Janus.Windows.GridEX
Partial Public Class frmAddevaPL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every selection change, so moving through the grid re-queries the database once per
    ''' row reached. The shared fields it sets (grd_id, Pev_id, Plast_id, CkCmb2NameT) keep the last
    ''' selected row's values for the rest of the form.
    ''' </summary>
    Private Sub GridEX4_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX4.SelectionChanged
        Dim scom As String
        ' With CheckBox2 checked, selecting a row changes nothing: the fields, text boxes and
        ' labels keep the values from the last selection made while it was unchecked.
        If CheckBox2.Checked = True Then
            Exit Sub

        End If
        ' Values are read by column position (7, 8 and 9), so reordering the grid's columns
        ' changes which values are used. grd_id is put in quotes in the WHERE clause, while Pev_id
        ' is inserted bare and must be numeric text.
        grd_id = GridEX4.GetValue(7)
        Pev_id = GridEX4.GetValue(8)
        If CheckBox1.Checked = True Then
            ' CkCmb2NameT is updated only when CheckBox1 is checked or the mode is OBBELOR.
            ' Otherwise it keeps the value from an earlier selection.
            CkCmb2NameT = GridEX4.GetValue(5)

        ElseIf chkpl = "OBBELOR" Then
            CkCmb2NameT = GridEX4.GetValue(5)
        End If

        Plast_id = GridEX4.GetValue(9)

        ' The query text is the same in every mode branch; only the display loop further down
        ' differs by mode. It joins PNT_Person three times through per1, per2 and per3 and returns
        ' a code, a "code first last" string and an id for each slot. Because those joins are LEFT
        ' OUTER, an unset evaluator comes back as null. The INNER JOIN on PersonID drops
        ' evaluation rows whose person is missing. For example, grd_id G1 and Pev_id 5 give "where
        ' grd_id = 'G1' and Pev_id = 5".
        If chkpl = "PL" Then
            scom = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  " _
                    & "PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 " _
                    & "FROM         EVM_PersonEvaluation INNER JOIN" _
                    & "                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID" _
                & " where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""

        ElseIf chkpl = "NC" Then
            scom = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  " _
                    & "PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 " _
                    & "FROM         EVM_PersonEvaluation INNER JOIN" _
                    & "                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID" _
                & " where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""

        ElseIf chkpl = "PRIDETIX" Then
            scom = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  " _
                    & "PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 " _
                    & "FROM         EVM_PersonEvaluation INNER JOIN" _
                    & "                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID" _
                & " where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""

        Else
            scom = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  " _
                    & "PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 " _
                    & "FROM         EVM_PersonEvaluation INNER JOIN" _
                    & "                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN" _
                    & "                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID" _
                & " where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""

        End If

        Try
            ' Clearing first keeps rows from the previous selection out of the new result. On the
            ' first selection the table does not exist yet, and the exception is ignored.
            ds_Table.Tables("Label3").Clear()
        Catch ex As Exception

        End Try


        ' The boxes are blanked before the fill, so a failed query or a result with no rows leaves
        ' all three empty.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        Try
            ' If the fill fails, the error is shown, the three text boxes are emptied and
            ' loading stops for this selection.
            da_Table.GetDataset(ds_Table, scom, "Label3", False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' In every mode the loop overwrites the boxes for each row. When DISTINCT still returns
        ' several rows, the last row's codes are the ones shown. For example, two rows with
        ' PersonCode1 values A and B leave B in TextBox1.
        If chkpl = "PL" Then
            For Each m As DataRow In ds_Table.Tables("Label3").Rows
                Try

                    If m("PersonCode1") <> "" Then
                        TextBox1.Text = m("PersonCode1")
                    Else
                        ' This loop writes a label only when its slot is empty; a filled slot's
                        ' label comes from the text box's own lookup.
                        Label4.Text = "ผู้ประเมินลำดับ 1 คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    ' Reached when the value cannot be compared with "", such as a null from an
                    ' unmatched join. It applies the same reset as an empty code.
                    Label4.Text = "ผู้ประเมินลำดับ 1 คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If m("PersonCode2") <> "" Then
                        TextBox2.Text = m("PersonCode2")

                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                End Try

                Try
                    If m("PersonCode3") <> "" Then
                        TextBox3.Text = m("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try

            Next
        ElseIf chkpl = "NC" Then
            ' NC mode fills the boxes and labels exactly as PL mode does.
            For Each m As DataRow In ds_Table.Tables("Label3").Rows
                Try

                    If m("PersonCode1") <> "" Then
                        TextBox1.Text = m("PersonCode1")
                    Else
                        Label4.Text = "ผู้ประเมินลำดับ 1 คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "ผู้ประเมินลำดับ 1 คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If m("PersonCode2") <> "" Then
                        TextBox2.Text = m("PersonCode2")

                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                End Try

                Try
                    If m("PersonCode3") <> "" Then
                        TextBox3.Text = m("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try

            Next


        ElseIf chkpl = "QUAVITIX" Then
            ' Slot 1 is blanked before the loop, so a grade with no evaluation rows shows an empty
            ' manager.
            Label4.Text = "MANAGER คือ "
            TextBox1.Text = ""
            ' QUAVITIX uses its own label text for slot 1 and shares the slot 2 and slot 3 label
            ' text with the default mode.
            For Each m As DataRow In ds_Table.Tables("Label3").Rows
                Try

                    If m("PersonCode1") <> "" Then
                        TextBox1.Text = m("PersonCode1")
                    Else
                        Label4.Text = "MANAGER คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "MANAGER คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If m("PersonCode2") <> "" Then
                        TextBox2.Text = m("PersonCode2")

                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                End Try

                Try
                    If m("PersonCode3") <> "" Then
                        TextBox3.Text = m("PersonCode3")
                    Else
                        Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                    TextBox3.Text = ""
                End Try

            Next


        ElseIf chkpl = "PRIDETIX" Then
            For Each m As DataRow In ds_Table.Tables("Label3").Rows
                ' PRIDETIX is the only mode that also writes the evaluator's name into the first
                ' two labels.
                Try

                    If m("PersonCode1") <> "" Then
                        TextBox1.Text = m("PersonCode1")
                        ' Per11 matches the query alias per11 because DataRow column lookup falls
                        ' back to a case-insensitive match. The label then shows the evaluator's
                        ' code and both names after the fixed prefix.
                        Label4.Text = "Admin แผนก คือ " & m("Per11") & " "
                    Else
                        Label4.Text = "Admin แผนก คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "Admin แผนก  คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If m("PersonCode2") <> "" Then
                        TextBox2.Text = m("PersonCode2")
                        Label5.Text = "Admin ระบบ  คือ" & m("Per22") & " "
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "Admin ระบบ  คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "Admin ระบบ  คือ "
                End Try

                Try
                    ' Slot 3 in PRIDETIX uses the same label text as slot 3 in PL and NC, not the
                    ' Admin wording of slots 1 and 2.
                    If m("PersonCode3") <> "" Then
                        TextBox3.Text = m("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try

            Next

        Else
            ' Default mode also blanks slot 1 first, as in QUAVITIX.
            Label4.Text = "ผู้ดูผลการประเมิน1 คือ  "
            TextBox1.Text = ""
            ' Same per-slot handling as QUAVITIX, with the default mode's label text for all three
            ' slots.
            For Each m As DataRow In ds_Table.Tables("Label3").Rows
                Try

                    If m("PersonCode1") <> "" Then
                        TextBox1.Text = m("PersonCode1")
                    Else
                        Label4.Text = "ผู้ดูผลการประเมิน1 คือ   "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "ผู้ดูผลการประเมิน1 คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If m("PersonCode2") <> "" Then
                        TextBox2.Text = m("PersonCode2")

                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                End Try

                Try
                    If m("PersonCode3") <> "" Then
                        TextBox3.Text = m("PersonCode3")
                    Else
                        Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                    TextBox3.Text = ""
                End Try

            Next

        End If


    End Sub

    ''' <summary>
    ''' Together with CheckBox1_CheckedChanged, this lets at most one of CheckBox1 and CheckBox2 be
    ''' checked, though both may be clear.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        ' Unchecking CheckBox1 here raises its CheckedChanged handler, which acts only on a
        ' checked box, so the two handlers do not loop.
        If CheckBox2.Checked = True Then
            CheckBox1.Checked = False
            ' Column 0 is shown only while CheckBox2 is checked and hidden again when it is
            ' cleared.
            GridEX4.RootTable.Columns(0).Visible = True

        Else
            GridEX4.RootTable.Columns(0).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Refreshes chkpl before reloading the grid, so the mode used by GridEX4_SelectionChanged can
    ''' change when CheckBox3 is toggled.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged

        Dim ds As New DataSet
        Dim scom As String
        ' Only non-empty icom values are read. chkpl is replaced only when exactly one such row
        ' exists; zero rows, several rows or any error leave the previous mode in place.
        scom = "SELECT icom FROM TN_Icom  WHERE icom <>''"
        Try
            ds.Tables("Casecus").Clear()
        Catch ex As Exception
        End Try
        Try
            da.GetDataset(ds, scom, "Casecus", False)
            If ds.Tables("Casecus").Rows.Count = 1 Then
                Try
                    chkpl = ds.Tables("Casecus").Rows(0).Item("Icom")
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        ' Traced case by case: both boxes checked loads Evadata4, CheckBox3 alone loads
        ' Evadatacheckresign, CheckBox4 alone loads Evadata4, and neither loads Evadata.
        If CheckBox3.Checked = True Then
            If CheckBox4.Checked = True Then

                If CheckBox3.Checked = True Then
                    Evadata4()
                Else
                    Evadatacheckresign4()

                End If

            Else
                If CheckBox3.Checked = True Then
                    If CheckBox4.Checked = True Then
                        Evadata4()
                    Else
                        Evadatacheckresign()
                    End If
                Else
                    Evadatacheckresign()
                End If

            End If

        Else
            If CheckBox4.Checked = True Then
                Evadata4()

            Else
                Evadata()
            End If
        End If

    End Sub

    ''' <summary>
    ''' When CheckBox1 is checked, CheckBox2 is cleared. That hides grid column 0 and lets selection
    ''' load evaluators again.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked = True Then
            CheckBox2.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Unlike the CheckBox3 handler, this one does not reread chkpl. It also loads Evadata rather
    ''' than Evadata4 when CheckBox4 is checked alone.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged

        ' In effect Evadata4 loads only when both boxes are checked, only CheckBox3 loads
        ' Evadatacheckresign, and every other combination loads Evadata.
        If CheckBox4.Checked = True Then
            If CheckBox3.Checked = False Then
                Evadata()
            Else
                Evadata4()
            End If
        Else
            If CheckBox3.Checked = True Then
                Evadatacheckresign()
            Else
                Evadata()
            End If


        End If

    End Sub
End Class
