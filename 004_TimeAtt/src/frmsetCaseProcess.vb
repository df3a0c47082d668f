' Edits the program's key code and three processing-type settings stored in TAM_ConfigProgramTime
' and TAM_ckCom. On load, the config row is read into ds_Count, CDKEY_ shows the key and ticks
' CheckBox1–21 from its third dash-separated field, and Process binds three lookup combos and
' selects their saved values. Button2 turns the ticked boxes back into a number in TextBox2.
' Button1 saves the key text, and Button3 saves the combo choices, each update in its own
' transaction.
Imports System.Data.OleDb
Public Class frmsetCaseProcess

    ''' <summary>
    ''' Shared by Load and Process: Load fills TAM_ConfigProgramTime here before Process reads it,
    ''' so Process must run after that fill.
    ''' </summary>
    Dim ds_Count As DataSet = New DataSet
    Dim da_ As Mydata = New Mydata(adoConn, "", "")
    Dim da_Count As Mydata = New Mydata(adoConn, "", "")
    Public ckSave As Integer = 0
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    Dim dsTigerE As DataSet = New DataSet
    Dim dsCyber As DataSet = New DataSet
    Dim dsOpenspace As DataSet = New DataSet
    ''' <summary>
    ''' Each lookup dataset is bound before its Value is set, so the saved value can match a bound
    ''' item. Every read sits in its own Try, so a missing row or column only leaves that combo
    ''' unset.
    ''' </summary>
    Sub Process()

        LoadTableMaster.TypeProcess_E_Tiger(dsTigerE)
        mccTypeProcessTigerE.SetDataBinding(dsTigerE, "TypeProcess")

        LoadTableMaster.TypeProcess(dsCyber)
        mccTypeProcessCyber.SetDataBinding(dsCyber, "TypeProcess")

        LoadTableMaster.TypeProcess_HR_openspace(dsOpenspace)
        mccTypeProcessOpenspace.SetDataBinding(dsOpenspace, "TypeProcess")


        Try
            mccTypeProcessTigerE.Value = ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process_E_Tiger")
        Catch ex As Exception

        End Try
        Try
            mccTypeProcessCyber.Value = ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("Type_Process")
        Catch ex As Exception

        End Try
        Try

            Try
                ' Clearing first means Rows(0) comes from this fill rather than from an earlier
                ' one. The inner Try covers the first run, when the table does not exist yet.
                ds_Count.Tables("TAM_ckCom").Clear()
            Catch ex As Exception
            End Try
            
            sqlStr = "SELECT  ckCom  FROM TAM_ckCom "
            da_Count.GetDataset(ds_Count, sqlStr, "TAM_ckCom", False)
            ' Appending "" before Val turns a DBNull ckCom into 0 instead of throwing.
            mccTypeProcessOpenspace.Value = CInt(Val(ds_Count.Tables("TAM_ckCom").Rows(0).Item("ckCom") & ""))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmsetCaseProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tables(...) returns Nothing on first load, so the Clear is wrapped in Try.
        Try
            ds_Count.Tables("TAM_ConfigProgramTime").Clear()
        Catch ex As Exception
        End Try
        Try
            sqlStr = "SELECT  TAM_ConfigProgramTime.*  FROM TAM_ConfigProgramTime "
            da_Count.GetDataset(ds_Count, sqlStr, "TAM_ConfigProgramTime", False)

            ' With no config row, CDKEY_ is skipped and the key box stays empty. An exception from
            ' CDKEY_, such as a key with fewer than three dash parts, is swallowed here, and
            ' Process still runs.
            If ds_Count.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
                CDKEY_(ds_Count.Tables("TAM_ConfigProgramTime").Rows(0).Item("KeyCode") & "")
            End If

        Catch ex As Exception

        End Try

        Call Process()

    End Sub
    ''' <summary>
    ''' Only sets boxes to checked and never clears them. Checking CheckBox13 here also fires its
    ''' handler, which checks and locks 5 and 6.
    ''' </summary>
    Function CDKEY_(ByVal Str As String)
        TextBox1.Text = Str
        LoginTime.RegterCode = Str
        Dim cdkey() As String = Split(Str.Trim, "-")
        Dim txtdd As String
        ' If the DecToBin result has the 22-digit shape Button2 produces, character 0 is the
        ' always-set leading bit, and characters 1–21 map to CheckBox1–21. For example, 3145729
        ' gives 1100000000000000000001, which ticks CheckBox1 and CheckBox21. A shorter string
        ' throws at the first missing index, leaving the later boxes untouched.
        If cdkey(2) <> "" Then
            txtdd = M_Num.DecToBin(Val(cdkey(2)))


            If Val(txtdd.Substring(1, 1)) = 1 Then
                CheckBox1.Checked = True
            End If
            If Val(txtdd.Substring(2, 1)) = 1 Then
                CheckBox2.Checked = True
            End If
            If Val(txtdd.Substring(3, 1)) = 1 Then
                CheckBox3.Checked = True
            End If
            If Val(txtdd.Substring(4, 1)) = 1 Then
                CheckBox4.Checked = True
            End If
            If Val(txtdd.Substring(5, 1)) = 1 Then
                CheckBox5.Checked = True
            End If
            If Val(txtdd.Substring(6, 1)) = 1 Then
                CheckBox6.Checked = True
            End If
            If Val(txtdd.Substring(7, 1)) = 1 Then
                CheckBox7.Checked = True
            End If
            If Val(txtdd.Substring(8, 1)) = 1 Then
                CheckBox8.Checked = True
            End If
            If Val(txtdd.Substring(9, 1)) = 1 Then
                CheckBox9.Checked = True
            End If
            If Val(txtdd.Substring(10, 1)) = 1 Then
                CheckBox10.Checked = True
            End If
            If Val(txtdd.Substring(11, 1)) = 1 Then
                CheckBox11.Checked = True
            End If
            If Val(txtdd.Substring(12, 1)) = 1 Then
                CheckBox12.Checked = True
            End If
            If Val(txtdd.Substring(13, 1)) = 1 Then
                CheckBox13.Checked = True
            End If
            If Val(txtdd.Substring(14, 1)) = 1 Then
                CheckBox14.Checked = True
            End If
            If Val(txtdd.Substring(15, 1)) = 1 Then
                CheckBox15.Checked = True
            End If
            If Val(txtdd.Substring(16, 1)) = 1 Then
                CheckBox16.Checked = True
            End If
            If Val(txtdd.Substring(17, 1)) = 1 Then
                CheckBox17.Checked = True
            End If
            If Val(txtdd.Substring(18, 1)) = 1 Then
                CheckBox18.Checked = True
            End If
            If Val(txtdd.Substring(19, 1)) = 1 Then
                CheckBox19.Checked = True
            End If
            If Val(txtdd.Substring(20, 1)) = 1 Then
                CheckBox20.Checked = True
            End If

            If Val(txtdd.Substring(21, 1)) = 1 Then
                CheckBox21.Checked = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Saves TextBox1 unchanged, with single quotes doubled, into KeyCode. The update has no WHERE
    ''' clause, so every config row gets it. ckSave is a public flag set after the attempt.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update TAM_ConfigProgramTime   set  KeyCode='" & Replace(TextBox1.Text.Trim, "'", "''") & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        MsgBox("ok")
        ckSave = 1
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Starts at 2^21 so the binary form always has 22 digits with a leading 1, keeping the
        ' positions CDKEY_ reads fixed. CheckBox1 adds 2^20 down to CheckBox21, which adds 2^0.
        ' For example, CheckBox1 plus CheckBox21 gives 2097152 + 1048576 + 1 = 3145729.
        Dim cdkey As Integer = 2097152
        If CheckBox1.Checked = True Then
            cdkey = cdkey + 1048576
        End If
        If CheckBox2.Checked = True Then
            cdkey = cdkey + 524288
        End If
        If CheckBox3.Checked = True Then
            cdkey = cdkey + 262144
        End If
        If CheckBox4.Checked = True Then
            cdkey = cdkey + 131072
        End If
        If CheckBox5.Checked = True Then
            cdkey = cdkey + 65536
        End If
        If CheckBox6.Checked = True Then
            cdkey = cdkey + 32768
        End If
        If CheckBox7.Checked = True Then
            cdkey = cdkey + 16384
        End If
        If CheckBox8.Checked = True Then
            cdkey = cdkey + 8192
        End If
        If CheckBox9.Checked = True Then
            cdkey = cdkey + 4096
        End If
        If CheckBox10.Checked = True Then
            cdkey = cdkey + 2048
        End If
        If CheckBox11.Checked = True Then
            cdkey = cdkey + 1024
        End If
        If CheckBox12.Checked = True Then
            cdkey = cdkey + 512
        End If
        If CheckBox13.Checked = True Then
            cdkey = cdkey + 256
        End If
        If CheckBox14.Checked = True Then
            cdkey = cdkey + 128
        End If
        If CheckBox15.Checked = True Then
            cdkey = cdkey + 64
        End If
        If CheckBox16.Checked = True Then
            cdkey = cdkey + 32
        End If
        If CheckBox17.Checked = True Then
            cdkey = cdkey + 16
        End If
        If CheckBox18.Checked = True Then
            cdkey = cdkey + 8
        End If
        If CheckBox19.Checked = True Then
            cdkey = cdkey + 4
        End If
        If CheckBox20.Checked = True Then
            cdkey = cdkey + 2
        End If
      
        If CheckBox21.Checked = True Then
            cdkey = cdkey + 1
        End If
        TextBox2.Text = cdkey
    End Sub

    ''' <summary>
    ''' Checking 13 forces 5 and 6 on and locks them. Unchecking clears and unlocks them, so any
    ''' earlier manual ticks on 5 and 6 are lost.
    ''' </summary>
    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If CheckBox13.Checked = True Then
            CheckBox6.Checked = True
            CheckBox5.Checked = True
            CheckBox6.Enabled = False
            CheckBox5.Enabled = False
        Else
            CheckBox6.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Enabled = True
            CheckBox5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Two independent transactions: a failure in the first is reported, and the second still runs.
    ''' saveFailed collects both results, so "ok" appears only when both commit.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim saveFailed As Boolean = False
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The combo values are placed straight into the SQL text. An unset combo leaves the
            ' value empty, which makes the statement fail and roll back.
            cmdsqlStr = " Update TAM_ConfigProgramTime  set Type_Process_E_Tiger=" & mccTypeProcessTigerE.Value & " ,Type_Process =" & mccTypeProcessCyber.Value & "    "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            saveFailed = True
            MsgBox(ex.Message)
        End Try
        cExecute.Close()

        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Updates every TAM_ckCom row with the open-space choice, matching Process, which
            ' reads only Rows(0).
            cmdsqlStr = " Update  TAM_ckCom  set  ckCom =" & mccTypeProcessOpenspace.Value & "  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            saveFailed = True
            MsgBox(ex.Message)
        End Try
        cExecute.Close()

        If Not saveFailed Then
            MsgBox("ok")
        End If
    End Sub
End Class
