' Keeps the flat-rate overtime settings of one shift in a single-row table. The load path creates
' the table if it is absent. It then fills the shift name and eight start/end/value range controls
' from that row, or inserts a blank row when none exists. Saving joins each range's three boxes
' into one comma-separated string per column, writes every column in one update, reloads and
' closes. The shared cExecute, cmdsqlStr and sqlStr variables carry each command through its
' transaction.
Option Strict Off
Option Explicit On


''' <summary>
''' Dialog for the flat-rate overtime of one shift. All settings live in one row of
''' Tmp_ConfigGalveVex, and ranges 1 to 8 are stored in columns L11 to L18.
''' </summary>
Public Class frmGalveVex

    Private Sub frmGalveVex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Load_Data()

    End Sub
    ''' <summary>
    ''' Ensures the table and its one row exist, then copies that row's stored values into the form
    ''' controls.
    ''' </summary>
    Public Sub Load_Data()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' When the table already exists, this create fails; the catch rolls back and loading
            ' simply continues.
            cmdsqlStr = "  CREATE TABLE [Tmp_ConfigGalveVex](" & vbTab & _
                    "[Shift_Name] [nvarchar](250) NULL," & _
                    "[L18] [nvarchar](100) NULL," & _
                    "[L17] [nvarchar](100) NULL," & _
                    "[L16] [nvarchar](100) NULL," & _
                    "[L15] [nvarchar](100) NULL," & _
                    "[L14] [nvarchar](100) NULL, " & _
                    "[L13] [nvarchar](100) NULL," & _
                    "[L12] [nvarchar](100) NULL, " & _
                      "[L11] [nvarchar](100) NULL ) ON [PRIMARY]  "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception

            cExecute.Rollback()

        End Try

        Dim Ds As New DataSet
        Dim db As Mydata
        db = New Mydata(adoConn, "", "")
        Try
            ' On a newly created DataSet the table is not there yet, so this call throws and the
            ' exception is ignored.
            Ds.Tables("Tmp_ConfigGalveVex").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT * FROM   Tmp_ConfigGalveVex   "

        db.GetDataset(Ds, sqlStr, "Tmp_ConfigGalveVex", False)
        ' Only row 0 is read, because the form treats the table as holding a single settings row.
        If Ds.Tables("Tmp_ConfigGalveVex").Rows.Count > 0 Then
            Me.txtShift.Text = Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("Shift_Name") & ""
            Dim sp() As String
            Try
                ' Each column holds "start,end,value", for example "08:00,12:00,1.5", which splits
                ' into the two masked boxes and the value box. An empty or null column
                ' concatenates to "" and splits into one element: the start box is set to "" and
                ' reading sp(1) throws, so the end and value boxes keep their previous text.
                sp = Split(Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("L11") & "", ",")
                Me.msk_Time1S.Text = sp(0) & ""
                Me.msk_Time1E.Text = sp(1) & ""
                Me.T1.Text = sp(2) & ""
            Catch ex As Exception

            End Try
            Try
                sp = Split(Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("L12") & "", ",")
                Me.msk_Time2S.Text = sp(0) & ""
                Me.msk_Time2E.Text = sp(1) & ""
                Me.T2.Text = sp(2) & ""
            Catch ex As Exception

            End Try
            Try
                sp = Split(Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("L13") & "", ",")
                Me.msk_Time3S.Text = sp(0) & ""
                Me.msk_Time3E.Text = sp(1) & ""
                Me.T3.Text = sp(2) & ""
            Catch ex As Exception

            End Try
            Try
                sp = Split(Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("L14") & "", ",")
                Me.msk_Time4S.Text = sp(0) & ""
                Me.msk_Time4E.Text = sp(1) & ""
                Me.T4.Text = sp(2) & ""
            Catch ex As Exception

            End Try
            Try
                sp = Split(Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("L15") & "", ",")
                Me.msk_Time5S.Text = sp(0) & ""
                Me.msk_Time5E.Text = sp(1) & ""
                Me.T5.Text = sp(2) & ""
            Catch ex As Exception

            End Try
            Try
                sp = Split(Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("L16") & "", ",")
                Me.msk_Time6S.Text = sp(0) & ""
                Me.msk_Time6E.Text = sp(1) & ""
                Me.T6.Text = sp(2) & ""
            Catch ex As Exception

            End Try
            Try
                sp = Split(Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("L17") & "", ",")
                Me.msk_Time7S.Text = sp(0) & ""
                Me.msk_Time7E.Text = sp(1) & ""
                Me.T7.Text = sp(2) & ""
            Catch ex As Exception

            End Try
            Try
                sp = Split(Ds.Tables("Tmp_ConfigGalveVex").Rows(0).Item("L18") & "", ",")
                Me.msk_Time8S.Text = sp(0) & ""
                Me.msk_Time8E.Text = sp(1) & ""
                Me.T8.Text = sp(2) & ""
            Catch ex As Exception

            End Try
        Else

            ' With no row present, a blank row is inserted so that the later update in
            ' Button4_Click has a row to change.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into Tmp_ConfigGalveVex(Shift_Name)  Values ('') "


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                cExecute.Rollback()

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Saves all settings, reloads them and closes the form; on failure it shows the error and
    ''' leaves the form open.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The update has no WHERE clause and changes every row, relying on the single-row
            ' layout that Load_Data sets up.
            cmdsqlStr = " Update Tmp_ConfigGalveVex set  [Shift_Name] =? ,[L11]  =?  ,[L12]  =? ,[L13]  =? ,[L14]  =? ,[L15]  =? ,[L16]  =? ,[L17]  =? ,[L18]  =? "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            ' The ? placeholders are filled by position, so these calls must follow the column
            ' order in the statement: shift name, then L11 to L18.
            cExecute.sqlParameter_Value("@p1", "NV", Me.txtShift.Text)
            ' Builds the same "start,end,value" format that Load_Data splits. A comma typed into
            ' any box would shift the fields when they are read back.
            cExecute.sqlParameter_Value("@p2", "NV", msk_Time1S.Text & "," & Me.msk_Time1E.Text & "," & Me.T1.Text)
            cExecute.sqlParameter_Value("@p3", "NV", msk_Time2S.Text & "," & Me.msk_Time2E.Text & "," & Me.T2.Text)
            cExecute.sqlParameter_Value("@p4", "NV", msk_Time3S.Text & "," & Me.msk_Time3E.Text & "," & Me.T3.Text)
            cExecute.sqlParameter_Value("@p5", "NV", msk_Time4S.Text & "," & Me.msk_Time4E.Text & "," & Me.T4.Text)
            cExecute.sqlParameter_Value("@p6", "NV", msk_Time5S.Text & "," & Me.msk_Time5E.Text & "," & Me.T5.Text)
            cExecute.sqlParameter_Value("@p7", "NV", msk_Time6S.Text & "," & Me.msk_Time6E.Text & "," & Me.T6.Text)
            cExecute.sqlParameter_Value("@p8", "NV", msk_Time7S.Text & "," & Me.msk_Time7E.Text & "," & Me.T7.Text)
            cExecute.sqlParameter_Value("@p9", "NV", msk_Time8S.Text & "," & Me.msk_Time8E.Text & "," & Me.T8.Text)
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Reloads before closing so the controls show exactly what was stored.
        Call Load_Data()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub
End Class
