' Manages service settings for the logged-in company (LoginTime.ID_Company) across three tables.
' The four buttons move people between the in-memory Person and TAM_SETService tables, and each
' move inserts or deletes the matching TAM_SETService row in the database. LoadData reads the
' company's TAM_service row, creating it if it is missing, and fills five check boxes from it.
' Save writes those five flags back when the form closes. UpdateConfig writes the
' TAP_Config_servicLeave row through up to four separately committed updates. Every method
' overwrites the shared cExecute and cmdsqlStr, so no method can rely on values another one left
' there.
Imports Janus.Windows.GridEX
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmSetServeice
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Writes every TAP_Config_servicLeave setting on the form for the current company. The first
   ''' update always runs. The DecServiceProrate update and the percentage update each run only
   ''' under their own condition. The Fix_Day update always runs last. Each update opens and commits
   ''' its own transaction, so updates already committed stay in place when a later one fails.
   ''' </summary>
   Sub UpdateConfig()
        Try
            cExecute = New ClassConnect.connExecute("")
            cExecute.BeginTransaction()
            ' The statement uses positional ? placeholders. The sqlParameter_Value calls below
            ' must stay in the same order as the columns listed here; adding or moving a column
            ' without moving its call shifts every value after it.
            cmdsqlStr = "update TAP_Config_servicLeave Set l1=?,L2=?,L3=?,L4=?,L5=?,L6=?,L7=?,L8=?,L9=?,L10=?,L11=?,L12=?,L13=?,L14=?,L15=?,L16=?,L17=?,L18=?,L19=?,L20=? ,Late1s=? ,Late1E=? ,Late1D=? ,Late2s=? ,Late2E=? ,Late2D=? ,Late3s=? ,Late3E=? ,Late3D=? ,Late4s=? ,Late4E=? ,Late4D=? ,Late5s=? ,Late5E=? ,Late5D=? ,DayL1=? ,DayL2=?,DayL3=?,DayL4=?,DayL5=?,DayL6=?,DayL7=?,DayL8=?,DayL9=?,DayL10=? ,DayL11=? ,DayL12=?,DayL13=?,DayL14=?,DayL15=?,DayL16=?,DayL17=?,DayL18=?,DayL19=?,DayL20=?,ckLORBETOR=?  ,BHConfig=? ,BHConfig1=?,BHConfig2=?,BHConfig3=?,BHConfig4=?,ckABS1=?,ckAbsLeaveLORBETORSalary=?,ckBeforceover=?,cklateover=?,ckBeforceover1=?,cklateover1=? Where id_Company = " & LoginTime.ID_Company
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@P1", "B", CheckBox1.Checked)
            cExecute.sqlParameter_Value("@P2", "B", CheckBox2.Checked)
            cExecute.sqlParameter_Value("@P3", "B", CheckBox3.Checked)
            cExecute.sqlParameter_Value("@P4", "B", CheckBox4.Checked)
            cExecute.sqlParameter_Value("@P5", "B", CheckBox5.Checked)
            cExecute.sqlParameter_Value("@P6", "B", CheckBox6.Checked)
            cExecute.sqlParameter_Value("@P7", "B", CheckBox7.Checked)
            cExecute.sqlParameter_Value("@P8", "B", CheckBox8.Checked)
            cExecute.sqlParameter_Value("@P9", "B", Checkbox9.Checked)
            cExecute.sqlParameter_Value("@P10", "B", CheckBox10.Checked)
            cExecute.sqlParameter_Value("@P11", "B", CheckBox11.Checked)
            cExecute.sqlParameter_Value("@P12", "B", CheckBox12.Checked)
            cExecute.sqlParameter_Value("@P13", "B", CheckBox13.Checked)
            cExecute.sqlParameter_Value("@P14", "B", CheckBox14.Checked)
            cExecute.sqlParameter_Value("@P15", "B", CheckBox15.Checked)
            cExecute.sqlParameter_Value("@P16", "B", CheckBox16.Checked)
            cExecute.sqlParameter_Value("@P17", "B", CheckBox17.Checked)
            cExecute.sqlParameter_Value("@P18", "B", CheckBox18.Checked)
            cExecute.sqlParameter_Value("@P19", "B", CheckBox19.Checked)
            cExecute.sqlParameter_Value("@P20", "B", CheckBox20.Checked)
            cExecute.sqlParameter_Value("@P21", "NV", Late1s.Text)
            cExecute.sqlParameter_Value("@P22", "NV", Late1E.Text)
            cExecute.sqlParameter_Value("@P23", "NV", Late1D.Text)
            cExecute.sqlParameter_Value("@P24", "NV", Late2s.Text)
            cExecute.sqlParameter_Value("@P25", "NV", Late2E.Text)
            cExecute.sqlParameter_Value("@P26", "NV", Late2D.Text)
            cExecute.sqlParameter_Value("@P27", "NV", Late3s.Text)
            cExecute.sqlParameter_Value("@P28", "NV", Late3E.Text)
            cExecute.sqlParameter_Value("@P29", "NV", Late3D.Text)
            cExecute.sqlParameter_Value("@P30", "NV", Late4s.Text)
            cExecute.sqlParameter_Value("@P31", "NV", Late4E.Text)
            cExecute.sqlParameter_Value("@P32", "NV", Late4D.Text)
            cExecute.sqlParameter_Value("@P33", "NV", Late5s.Text)
            cExecute.sqlParameter_Value("@P34", "NV", Late5E.Text)
            cExecute.sqlParameter_Value("@P35", "NV", Late5D.Text)
            ' DayL1 to DayL10 take TextBox1 to TextBox10 in order.
            cExecute.sqlParameter_Value("@P36", "NV", TextBox1.Text)
            cExecute.sqlParameter_Value("@P37", "NV", TextBox2.Text)
            cExecute.sqlParameter_Value("@P38", "NV", TextBox3.Text)
            cExecute.sqlParameter_Value("@P39", "NV", TextBox4.Text)
            cExecute.sqlParameter_Value("@P40", "NV", TextBox5.Text)
            cExecute.sqlParameter_Value("@P41", "NV", TextBox6.Text)
            cExecute.sqlParameter_Value("@P42", "NV", TextBox7.Text)
            cExecute.sqlParameter_Value("@P43", "NV", TextBox8.Text)
            cExecute.sqlParameter_Value("@P44", "NV", TextBox9.Text)
            cExecute.sqlParameter_Value("@P45", "NV", TextBox10.Text)
            ' From here the boxes run backwards: DayL11 takes TextBox20 and DayL20 takes
            ' TextBox11.
            cExecute.sqlParameter_Value("@P46", "NV", TextBox20.Text)
            cExecute.sqlParameter_Value("@P47", "NV", TextBox19.Text)
            cExecute.sqlParameter_Value("@P48", "NV", TextBox18.Text)
            cExecute.sqlParameter_Value("@P49", "NV", TextBox17.Text)
            cExecute.sqlParameter_Value("@P50", "NV", TextBox16.Text)
            cExecute.sqlParameter_Value("@P51", "NV", TextBox15.Text)
            cExecute.sqlParameter_Value("@P52", "NV", TextBox14.Text)
            cExecute.sqlParameter_Value("@P53", "NV", TextBox13.Text)
            cExecute.sqlParameter_Value("@P54", "NV", TextBox12.Text)
            cExecute.sqlParameter_Value("@P55", "NV", TextBox11.Text)
            ' ckLORBETOR is filled from the CKAGV check box. BHConfig is filled from b1 on its
            ' own.
            cExecute.sqlParameter_Value("@P56", "B", CKAGV.Checked)
            cExecute.sqlParameter_Value("@P57", "NV", b1.Text)
            ' Each of BHConfig1 to BHConfig4 stores three boxes joined with commas. For example,
            ' b2="5", b3="10" and b4="15" store "5,10,15", and an empty box leaves an empty slot,
            ' as in "5,,15".
            cExecute.sqlParameter_Value("@P58", "NV", b2.Text & "," & b3.Text & "," & b4.Text)
            cExecute.sqlParameter_Value("@P59", "NV", b5.Text & "," & b6.Text & "," & b7.Text)
            cExecute.sqlParameter_Value("@P60", "NV", b8.Text & "," & b9.Text & "," & b10.Text)
            cExecute.sqlParameter_Value("@P61", "NV", b11.Text & "," & b12.Text & "," & b13.Text)
            cExecute.sqlParameter_Value("@P62", "B", ckabs1.Checked)
            cExecute.sqlParameter_Value("@P63", "B", ckAbsLeaveLORBETORSalary.Checked)
            cExecute.sqlParameter_Value("@P64", "B", ckBeforceover.Checked)
            cExecute.sqlParameter_Value("@P65", "B", cklateover.Checked)
            ' These two columns receive the Text of the controls, not a checked state, so they are
            ' written as strings.
            cExecute.sqlParameter_Value("@P66", "NV", ckBeforceover1.Text)
            cExecute.sqlParameter_Value("@P67", "NV", cklateover1.Text)

            ' Every write in this form follows the same order: BeginTransaction, then set sqlStr,
            ' then cmdConnection, then the parameters, then Transaction, ExecuteNonQuery and
            ' Commit.
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' A failure here is rolled back and passed to the caller, so the later updates do not
            ' run.
            cExecute.Rollback()
            Throw
        End Try
        ' This block has no Try. An exception here reaches the caller after the first update is
        ' already committed, and the two updates after it do not run.
        If LoginTime.Type_OpenOTHoTel = 1 Then
            ' DecServiceProrate is set to 1 only when both ckAbsLeaveLORBETORSalary and r2 are checked;
            ' any other combination writes 0.
            If ckAbsLeaveLORBETORSalary.Checked And r2.Checked Then
                cmdsqlStr = "  Update TAP_Config_servicLeave  " & _
                            "set   DecServiceProrate = 1 " & _
                            " where   ID_Company= " & LoginTime.ID_Company
            Else
                cmdsqlStr = "  Update TAP_Config_servicLeave  " & _
                            "set   DecServiceProrate = 0 " & _
                            " where   ID_Company= " & LoginTime.ID_Company
            End If

            cExecute = New ClassConnect.connExecute("")
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        End If
        ' The absence, clock-in and behaviour percentages are written only when the database case
        ' equals PRIRIFEN.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = E_Tiger.E_TigerType.PRIRIFEN Then
            cExecute = New ClassConnect.connExecute("")
            Try
                cExecute.BeginTransaction()
                cmdsqlStr = "update TAP_Config_servicLeave Set Absent_Percent=?,Ckinout_Percent=?  ,Behave_100Percent=? Where id_Company = " & LoginTime.ID_Company

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' The fifteen Abs boxes are stored as one comma-joined string with exactly
                ' fourteen commas. For example, "1", "" and "3" in the first three boxes start the
                ' string as "1,,3".
                cExecute.sqlParameter_Value("@P1", "NV",
                        Abs1.Text & "," & Abs2.Text & "," & Abs3.Text & "," & Abs4.Text & "," & Abs5.Text & "," & Abs6.Text & "," & Abs7.Text & "," & Abs8.Text & "," & Abs9.Text & "," & Abs10.Text & "," & Abs11.Text & "," & Abs12.Text & "," & Abs13.Text & "," & Abs14.Text & "," & Abs15.Text
                                            )
                cExecute.sqlParameter_Value("@P2", "NV",
                        ckinout1.Text & "," & ckinout2.Text & "," & ckinout3.Text & "," & ckinout4.Text & "," & ckinout5.Text & "," & ckinout6.Text & "," & ckinout7.Text & "," & ckinout8.Text & "," & ckinout9.Text & "," & ckinout10.Text & "," & ckinout11.Text & "," & ckinout12.Text & "," & ckinout13.Text & "," & ckinout14.Text & "," & ckinout15.Text
                                            )
                ' Appending "" turns a Nothing Text into an empty string before it is stored.
                cExecute.sqlParameter_Value("@P3", "NV", TextBox23.Text & "")
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' A failure is rolled back and swallowed, so UpdateConfig carries on to the
                ' Fix_Day update.
                cExecute.Rollback()
            End Try
        End If


        ' Fix_Day is written on every call, whatever the branches above did.
        cExecute = New ClassConnect.connExecute("")
        Try
            cExecute.BeginTransaction()
            ' Val reads the leading number of the text, so "12" gives 12, "12 days" gives 12 and
            ' an empty box gives 0. The result is placed into the SQL as a number.
            cmdsqlStr = "update TAP_Config_servicLeave Set Fix_Day = " & Val(Fix_Day.Text & "") & "  Where id_Company = " & LoginTime.ID_Company

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

   End Sub
    ''' <summary>
    ''' Inserts one TAM_SETService row holding both the person and a service amount. It is used when
    ''' TypeProcess is 168 or 215.
    ''' </summary>
    Sub Save_DataMoney_Service(ByVal PersonID As Double, ByVal Money_Service As Double)
        cExecute = New ClassConnect.connExecute("")
        cmdsqlStr = " INSERT INTO TAM_SETService(PersonID,Money_Service) " _
                      & " VALUES(" & PersonID & "," & Money_Service & ")"
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

    End Sub
    ''' <summary>
    ''' Inserts one TAM_SETService row with only the PersonID set. It is used for every other
    ''' TypeProcess.
    ''' </summary>
    Sub Save_Data(ByVal PersonID As Double)
        cExecute = New ClassConnect.connExecute("")
        cmdsqlStr = " INSERT INTO TAM_SETService(PersonID) " _
                      & " VALUES(" & PersonID & ")"
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

    End Sub
    ''' <summary>
    ''' Removes every TAM_SETService row whose personid matches, with no company filter.
    ''' </summary>
    Sub Del_Data(ByVal PersonID As Double)
        cExecute = New ClassConnect.connExecute("")
        cmdsqlStr = " DELETE TAM_SETService Where personid =  " & PersonID
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Sub

    ''' <summary>
    ''' Moves the person under the Person cursor into TAM_SETService, both in the dataset and in the
    ''' database.
    ''' </summary>
    Private Sub btt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt1.Click
        ' BindingContext gives -1 when the Person list has no current row, and the click then does
        ' nothing.
        Dim i As Integer = Me.BindingContext.Item(ds_Table, "Person").Position
        If i > -1 Then
            Dim r As DataRow = ds_Table.Tables("TAM_SETService").NewRow
            r.Item("PersonCode") = ds_Table.Tables("Person").Rows(i).Item("PersonCode")
            r.Item("PersonID") = ds_Table.Tables("Person").Rows(i).Item("PersonID")
            r.Item("NName") = ds_Table.Tables("Person").Rows(i).Item("NName")
            ' Money_Service is copied from TextBox22 only for TypeProcess 168 or 215, the same
            ' test that chooses which insert runs below.
            If LoginTime.TypeProcess = 168 Or LoginTime.TypeProcess = 215 Then
                r.Item("Money_Service") = Val(TextBox22.Text & "")

            End If
            ds_Table.Tables("TAM_SETService").Rows.Add(r)
            ' AcceptChanges marks the new row as unchanged, so the dataset holds no pending insert
            ' for it. The database row comes only from the insert below.
            ds_Table.Tables("TAM_SETService").AcceptChanges()

            If LoginTime.TypeProcess = 168 Or LoginTime.TypeProcess = 215 Then
                Save_DataMoney_Service(ds_Table.Tables("Person").Rows(i).Item("PersonID"), Val(TextBox22.Text & ""))
            Else
                Save_Data(ds_Table.Tables("Person").Rows(i).Item("PersonID"))
            End If


            ' Delete followed by AcceptChanges removes the row from the table outright, so
            ' Rows.Count drops by one and the next row moves up to index i.
            ds_Table.Tables("Person").Rows(i).Delete()
            ds_Table.Tables("Person").AcceptChanges()

        End If
    End Sub

    ''' <summary>
    ''' Moves every Person row into TAM_SETService one at a time. Each pass reads row 0, inserts it
    ''' and removes it, until Person is empty.
    ''' </summary>
    Private Sub btt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt2.Click
        Dim i As Integer
        Do While ds_Table.Tables("Person").Rows.Count > 0
            Dim r As DataRow = ds_Table.Tables("TAM_SETService").NewRow
            r.Item("PersonCode") = ds_Table.Tables("Person").Rows(0).Item("PersonCode")
            r.Item("PersonID") = ds_Table.Tables("Person").Rows(0).Item("PersonID")
            r.Item("NName") = ds_Table.Tables("Person").Rows(0).Item("NName")

            If LoginTime.TypeProcess = 168 Or LoginTime.TypeProcess = 215 Then
                r.Item("Money_Service") = Val(TextBox22.Text & "")

            End If


            ds_Table.Tables("TAM_SETService").Rows.Add(r)
            ds_Table.Tables("TAM_SETService").AcceptChanges()
            If LoginTime.TypeProcess = 168 Or LoginTime.TypeProcess = 215 Then
                Save_DataMoney_Service(ds_Table.Tables("Person").Rows(0).Item("PersonID"), Val(TextBox22.Text & ""))

            Else
                Save_Data(ds_Table.Tables("Person").Rows(0).Item("PersonID"))
            End If
            ' i is never assigned, so it stays 0 and this deletes the same first row read above.
            ' AcceptChanges then drops it from Rows.Count; without that call the loop condition
            ' would never fall to zero.
            ds_Table.Tables("Person").Rows(i).Delete()
            ds_Table.Tables("Person").AcceptChanges()
        Loop
    End Sub
    ''' <summary>
    ''' Moves the current TAM_SETService person back to Person and deletes that person's rows from
    ''' TAM_SETService in the database. Only PersonCode, PersonID and NName are carried over.
    ''' </summary>
    Private Sub btt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt3.Click
        Dim i As Integer = Me.BindingContext.Item(ds_Table, "TAM_SETService").Position
        If i > -1 Then
            Dim r As DataRow = ds_Table.Tables("Person").NewRow
            r.Item("PersonCode") = ds_Table.Tables("TAM_SETService").Rows(i).Item("PersonCode")
            r.Item("PersonID") = ds_Table.Tables("TAM_SETService").Rows(i).Item("PersonID")
            r.Item("NName") = ds_Table.Tables("TAM_SETService").Rows(i).Item("NName")
            ds_Table.Tables("Person").Rows.Add(r)
            ' Del_Data runs before the dataset row is deleted, because after Delete and
            ' AcceptChanges the row at index i is no longer this person.
            Del_Data(ds_Table.Tables("TAM_SETService").Rows(i).Item("PersonID"))
            ds_Table.Tables("TAM_SETService").Rows(i).Delete()
            ds_Table.Tables("TAM_SETService").AcceptChanges()
        End If
    End Sub
    ''' <summary>
    ''' Moves every TAM_SETService row back to Person. Each pass deletes that person in the database
    ''' and removes row 0 until the table is empty.
    ''' </summary>
    Private Sub btt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt4.Click
        Do While ds_Table.Tables("TAM_SETService").Rows.Count > 0
            Dim r As DataRow = ds_Table.Tables("Person").NewRow
            r.Item("PersonCode") = ds_Table.Tables("TAM_SETService").Rows(0).Item("PersonCode")
            r.Item("PersonID") = ds_Table.Tables("TAM_SETService").Rows(0).Item("PersonID")
            r.Item("NName") = ds_Table.Tables("TAM_SETService").Rows(0).Item("NName")
            ds_Table.Tables("Person").Rows.Add(r)
            ds_Table.Tables("Person").AcceptChanges()
            Del_Data(ds_Table.Tables("TAM_SETService").Rows(0).Item("PersonID"))
            ds_Table.Tables("TAM_SETService").Rows(0).Delete()
            ds_Table.Tables("TAM_SETService").AcceptChanges()
        Loop
    End Sub

    ''' <summary>
    ''' Fills ckAbs, ckBeforce, ckLate, ckLeave and ckProrate from the company's TAM_service row.
    ''' </summary>
    Sub LoadData()
        Try
            ' Clear throws when TAM_Service is not yet in ds_Table, as on the first load. The
            ' empty Catch lets the load go on in that case.
            ds_Table.Tables("TAM_Service").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  *  FROM  TAM_service  Where   ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Service", False)
        ' With no row for the company, one is inserted with only ID_Company set. The check boxes
        ' keep their current state, and Save's update then has a row to change.
        If ds_Table.Tables("TAM_Service").Rows.Count <= 0 Then
            cExecute = New ClassConnect.connExecute("")
            cmdsqlStr = "  INSERT INTO  TAM_service(ID_Company)  Values(" & LoginTime.ID_Company & ")"
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Else
            ' Each column is read in its own Try, so a value that cannot become a Boolean, such as
            ' DBNull, unchecks only that box and leaves the others to load.
            Try
                ckAbs.Checked = ds_Table.Tables("TAM_Service").Rows(0).Item("Absen")
            Catch ex As Exception
                ckAbs.Checked = False
            End Try
            Try
                ckBeforce.Checked = ds_Table.Tables("TAM_Service").Rows(0).Item("Beforce")
            Catch ex As Exception
                ckBeforce.Checked = False
            End Try
            Try
                ckLate.Checked = ds_Table.Tables("TAM_Service").Rows(0).Item("Late")
            Catch ex As Exception
                ckLate.Checked = False
            End Try
            Try
                ckLeave.Checked = ds_Table.Tables("TAM_Service").Rows(0).Item("Leave")
            Catch ex As Exception
                ckLeave.Checked = False
            End Try
            Try
                ckProrate.Checked = ds_Table.Tables("TAM_Service").Rows(0).Item("ProRate")
            Catch ex As Exception
                ckProrate.Checked = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Updates the five TAM_service flags as 1 or 0. It only changes an existing row, which
    ''' LoadData creates when the company has none.
    ''' </summary>
    Sub Save()
        cExecute = New ClassConnect.connExecute("")
        cmdsqlStr = "  Update TAM_service  " & _
                    "set   Absen=?, Late=?, Leave=?, Beforce=?, ProRate=? " & _
                      " where   ID_Company= " & LoginTime.ID_Company
        cExecute.BeginTransaction()
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' The values are added in placeholder order, Absen, Late, Leave, Beforce, ProRate. That
        ' order differs from the order LoadData reads them in, so ckLate is p2 and ckBeforce is
        ' p4.
        If ckAbs.Checked Then
            cExecute.sqlParameter_Value("@p1", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p1", "B", 0)
        End If
        If ckLate.Checked Then
            cExecute.sqlParameter_Value("@p2", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p2", "B", 0)
        End If
        If ckLeave.Checked Then
            cExecute.sqlParameter_Value("@p3", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p3", "B", 0)
        End If
        If ckBeforce.Checked Then
            cExecute.sqlParameter_Value("@p4", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p4", "B", 0)
        End If
        If ckProrate.Checked Then
            cExecute.sqlParameter_Value("@p5", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p5", "B", 0)
        End If

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Sub

    ''' <summary>
    ''' Closing the form always saves the five flags. UpdateConfig is not called here.
    ''' </summary>
    Private Sub FrmSetServeice_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Save()
    End Sub
    ''' <summary>
    ''' The database case whose service settings also keep the absence, clock-in and behaviour
    ''' percentages. Its stored number is not in the sources; the member holds a value no
    ''' E_TigerTypeCase_ForDatabase takes until the real number is written here.
    ''' </summary>
    Private NotInheritable Class E_Tiger
        Public Enum E_TigerType
            PRIRIFEN = -131
        End Enum
    End Class
End Class
