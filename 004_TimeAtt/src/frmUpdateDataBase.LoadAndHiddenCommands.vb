' Fills the mccTypeProcess combo with processing modes and preselects the mode held in LoginTime.
' Button2 then treats the combo's text as a command word: known words open import, setup or check
' forms, rebuild menus, clear leave fields or store a key code. Any other text asks for the update
' password and, if numeric, stores that mode and restarts the application. Writes go through a new
' connExecute per statement, sharing the cExecute, cmdsqlStr and sqlStr fields. UpDateDataMenu
' fills code_ itself, while InsertInot_2 reads entries that callers must place in code_ first.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Object
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    Private Sub frmUpdateDataBase_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Ck_TypeProgram_Telrovik decides which processing-mode list is loaded and which LoginTime
        ' value is preselected. Any value other than 1 or 2 leaves the combo unbound.
        If Ck_TypeProgram_Telrovik = 1 Then
            LoadTableMaster.TypeProcess(ds_DataLoad)
            ' Both branches bind to the same table name, TypeProcess, so either loader's list is
            ' read from that table.
            mccTypeProcess.SetDataBinding(ds_DataLoad, "TypeProcess")
            ' Value is set after binding, so the stored mode can be matched against the rows just
            ' bound.
            mccTypeProcess.Value = LoginTime.TypeProcess
        End If
        If Ck_TypeProgram_Telrovik = 2 Then
            LoadTableMaster.TypeProcess_E_Tiger(ds_DataLoad)
            mccTypeProcess.SetDataBinding(ds_DataLoad, "TypeProcess")
            mccTypeProcess.Value = LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase
        End If
        Me.Text = Me.Text & "  " & 471
        TextBox1.Text = ckLase_UpdateinDataBase
    End Sub

    ''' <summary>
    ''' The combo text is compared case-sensitively except for "menu" and "excel", which are lowered
    ''' first. So "MENU" runs ClearMenu, but "ARK" matches nothing, falls to the final Else and is
    ''' treated as a mode to save.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim frm As frmShowInpout
        ' Unlike the password-protected branches below, registeruser writes the key code without
        ' asking for a password.
        If mccTypeProcess.Text = "registeruser" Then

            frm = New frmShowInpout
            frm.Text = "กรุณาใส่ key Code ......."
            frm.lblDefal.Text = "ป้อน key Code ......."
            frm.ShowDialog()
            ' Empty input skips the update, yet the message after this block is still shown once
            ' the dialog closes.
            If frm.txtInput.Text <> "" Then

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' With no WHERE clause, every row of TAM_ConfigProgramTime gets the key code.
                    ' Input is trimmed and single quotes are doubled, so typing ab'c stores ab'c.
                    cmdsqlStr = "update  TAM_ConfigProgramTime  Set KeyCodeUser ='" + frm.txtInput.Text.Trim.Replace("'", "''") & "' "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' BeginTransaction, cmdConnection, Transaction, ExecuteNonQuery, Commit is the
                    ' call order used by every transactional write in this class.
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Any exception rolls the write back and is then dropped without a message.
                    cExecute.Rollback()
                End Try

            End If

            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, "", MessageBoxButtons.OK)


        ElseIf mccTypeProcess.Text = "ark" Then
            Dim frm1 As New frmImportOTold
            frm1.ShowDialog()
        ElseIf mccTypeProcess.Text = "SP123" Then
            Dim frm1 As New frmImportSP1_3
            frm1.ShowDialog()
        ElseIf mccTypeProcess.Text = "กะงาน" Then
            Dim frm1 As New frmImport_Shift
            frm1.ShowDialog()

        ElseIf mccTypeProcess.Text = "lang" Then
            Dim frm1 As New frmsetUp_Lang
            frm1.ShowDialog()
        ElseIf mccTypeProcess.Text = "shift" Then
            Dim frm1 As New frmImportShiftAllow
            frm1.ShowDialog()

        ElseIf mccTypeProcess.Text = "ckp" Then
            Dim dataSet_ As New DataSet
            Dim adoconnect As Mydata
            adoconnect = New Mydata(adoConn, "", "")
            Try

            Catch ex As Exception

                dataSet_.Tables("ID").Clear()

            End Try
            sqlStr = " SELECT  COLUMN_NAME, DATA_TYPE " & _
                    "  FROM    INFORMATION_SCHEMA.COLUMNS  " & _
                    "  WHERE     (TABLE_NAME = 'TAM_TimeDay') AND (COLUMN_NAME IN ('Day_Food', 'Day_Wages', 'Day_FoodOT', 'Day_WagesOT', 'Day_Food_OverOT', 'Day_Wages_OverOT')) "

            ' Fetches name and data type for up to six TAM_TimeDay columns into the table "ID". If
            ' none exist, the message below is empty.
            adoconnect.GetDataset(dataSet_, sqlStr, "ID", False)
            sqlStr = ""
            For Each rowD_ As DataRow In dataSet_.Tables("ID").Rows
                ' sqlStr is reused as the message text, one "NAME  =  TYPE" line per column,
                ' separated by vbCr.
                sqlStr &= rowD_("COLUMN_NAME") & "  =  " & rowD_("DATA_TYPE") & vbCr
            Next
            MessageBox.Show(sqlStr, "", MessageBoxButtons.OK)
        ElseIf mccTypeProcess.Text = "1" Then
            Dim frm1 As New FrmRalladex
            frm1.ShowDialog()
        ElseIf mccTypeProcess.Text = "3" Then
            Dim frm1 As New frmConvertDatatype
            frm1.ShowDialog()
        ElseIf mccTypeProcess.Text = "5" Then
            Dim frmN As New frmImportSummerDec
            ' Show is non-modal here, so Button2 returns at once while the form stays open.
            frmN.Show()
        ElseIf mccTypeProcess.Text = "KE" Then
            Dim frmN As New FrmMoveSummerKE
            frmN.Show()
        ElseIf mccTypeProcess.Text.ToLower = "menu" Then
            ClearMenu()
        ElseIf mccTypeProcess.Text = "clrot" Then
            Dim fk As New frmClrLeaveOT
            fk.Show()
        ElseIf mccTypeProcess.Text = "dbcheck" Then
            Dim frmC As New frmCk_DBCost
            frmC.ShowDialog()
        ElseIf mccTypeProcess.Text.ToLower = "excel" Then
            Dim frm1 As New frmShowInpout
            frm1.Text = TMsg.รหัสผ่าน & "......."
            frm1.lblDefal.Text = TMsg.ป้อนรหัส & "......."
            frm1.ShowDialog()
            ' A wrong password exits silently, with no message.
            If frm1.txtInput.Text <> My.Settings.UpdateDataBasePassword Then
                Exit Sub
            Else
                Create()
                ' excelErr is cleared before UpDateExcel, so a message left from an earlier run is
                ' not shown again. Only an error left during this run leads to the error box.
                excelErr = ""
                UpDateExcel()
                If excelErr <> "" Then
                    MessageBox.Show(excelErr, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


            End If

        ElseIf mccTypeProcess.Text.ToLower = "4" Then


            Dim frm1 As New frmShowInpout
            frm1.Text = TMsg.รหัสผ่าน & "......."
            frm1.lblDefal.Text = TMsg.ป้อนรหัส & "......."
            frm1.ShowDialog()
            ' "4" checks ClearTimeDataPassword, not the UpdateDataBasePassword used by the other
            ' protected commands.
            If frm1.txtInput.Text <> My.Settings.ClearTimeDataPassword Then
                Exit Sub
            Else
                ClearGALRAVIO()

            End If


        Else



            ' Every text not matched above, including adminpanel, setup, SPCard and registercode,
            ' must pass UpdateDataBasePassword first.
            Dim frm1 As New frmShowInpout
            frm1.Text = TMsg.รหัสผ่าน & "......."
            frm1.lblDefal.Text = TMsg.ป้อนรหัส & "......."
            frm1.ShowDialog()
            If frm1.txtInput.Text <> My.Settings.UpdateDataBasePassword Then
                Exit Sub
            End If

            If mccTypeProcess.Text = "adminpanel" Then
                Dim frmP As New frmAdmin
                frmP.ShowDialog()
            ElseIf mccTypeProcess.Text = "setup" Then
                Dim frmSt As New frmsetCaseProcess
                ' ckSave is reset before the dialog, so the restart below happens only if the
                ' dialog sets it to 1.
                frmSt.ckSave = 0
                frmSt.ShowDialog()

                If frmSt.ckSave = 1 Then
                    ' btObmevikCompany is set before Application.Restart, as in the mode-save path
                    ' below.
                    btObmevikCompany = True
                    Application.Restart()
                End If
            ElseIf mccTypeProcess.Text = "SPCard" Then
                Dim frmSp As frmImportSpareCard
                frmSp = New frmImportSpareCard
                frmSp.ShowDialog()
            ElseIf mccTypeProcess.Text = "registercode" Then
                Dim frmSp As frmRegisterCode
                frmSp = New frmRegisterCode
                frmSp.Ck_case = 1
                frmSp.ShowDialog()
            Else

                ' The mode is written into Type_Process or Type_Process_E_Tiger, depending on
                ' Ck_TypeProgram_Telrovik. Value is put into the SQL without quotes, so a
                ' non-numeric value ends here: nothing is written, shown or restarted.
                If Not IsNumeric(mccTypeProcess.Value) Then
                    Exit Sub
                End If
                If Ck_TypeProgram_Telrovik = 1 Then
                    cExecute = New connExecute("")
                    ' The value is appended unquoted, so mode 3 gives "Update
                    ' TAM_ConfigProgramTime set Type_Process=3". With no WHERE clause, every row
                    ' is updated.
                    cmdsqlStr = " Update TAM_ConfigProgramTime set Type_Process=" & mccTypeProcess.Value
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                    ' LoginTime is updated too, so the in-memory mode matches the database until
                    ' the restart.
                    LoginTime.TypeProcess = mccTypeProcess.Value
                End If
                If Ck_TypeProgram_Telrovik = 2 Then
                    cExecute = New connExecute("")
                    cmdsqlStr = " Update TAM_ConfigProgramTime set Type_Process_E_Tiger=" & mccTypeProcess.Value
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                    LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = mccTypeProcess.Value
                End If
                ' If Ck_TypeProgram_Telrovik is neither 1 nor 2, nothing is written, but this
                ' message and the restart still happen.
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย_เข้าโปรแกรมใหม่, TMsg.การติดตั้งค่า, MessageBoxButtons.OK, MessageBoxIcon.Information)
                btObmevikCompany = True
                Application.Restart()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Removes all 'TA' rows from ADM_Menu and ADM_Report, then calls insertREport and Update_Menu.
    ''' The deletes come first, so those calls run against tables with no 'TA' rows.
    ''' </summary>
    Public Sub ClearMenu()
        Dim frm As New frmShowInpout

        frm.Text = TMsg.รหัสผ่าน & "......."
        frm.lblDefal.Text = TMsg.ป้อนรหัส & "......."
        frm.ShowDialog()
        If frm.txtInput.Text <> My.Settings.UpdateDataBasePassword Then
            Exit Sub
        End If
        cExecute = New connExecute("")
        ' These deletes run outside any transaction, each on its own connExecute.
        cmdsqlStr = "  delete  ADM_Menu Where   Menu_Prog='TA'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()

        cExecute = New connExecute("")
        cmdsqlStr = "delete ADM_Report  Where  Report_Prog ='TA'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        Call insertREport()
        Call Update_Menu()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' Zeroes Move_Annal_D, Move_Annal_H and Move_Annal_M on every TAP_DataTime row. Button2
    ''' reaches it only after ClearTimeDataPassword matches.
    ''' </summary>
    Public Sub ClearGALRAVIO()

        cExecute = New connExecute("")
        cmdsqlStr = " Update TAP_DataTime set  Move_Annal_D=0, Move_Annal_H=0, Move_Annal_M=0 "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub
    ''' <summary>
    ''' code_ is filled at indexes 1 to 26 as "code,name". The split is on commas, so a name must
    ''' not contain one. A menu code is inserted only if no 'TA' row with that code exists yet, so
    ''' running this again adds no duplicates. Button1 (the 2005 update) runs it.
    ''' </summary>
    Public Sub UpDateDataMenu() Handles Button1.Click
        ' This local DataSet hides the ds_DataLoad bound to the combo, so the combo's data is left
        ' untouched.
        Dim ds_DataLoad As New DataSet
        Dim adoconnect As Mydata
        adoconnect = New Mydata(adoConn, "", "")
        code_(1) = "001,ข้อมูลทะเบียนประวัติ"
        code_(2) = "002,บันทึกการลาสะสม"
        code_(3) = "003,บันทึกใบลา"
        code_(4) = "004,บันทึกการขอโอที"
        code_(5) = "005,การขอโอทีแบบปกติ"
        code_(6) = "006,การขอโอทีแบบพิเศษ"
        code_(7) = "007,การขอโอทีแบบอัตโนมัติ"

        code_(8) = "008,บันทึกการตั้งกะงาน"
        code_(9) = "009,การตั้งกะงานแต่ละคน"
        code_(10) = "010,การตั้งกะงานเป็นกลุ่ม"
        code_(11) = "011,การเปลี่ยนกะงาน"
        code_(12) = "012,การตั้งแม่แบบกะงาน"
        code_(13) = "013,ตัวช่วยตั้งกะแม่แบบ"
        code_(14) = "014,บึนทึกพนักงานที่ไม่จ่ายเงินวันหยุดประจำปี"
        code_(15) = "015,การประมวลผล"

        code_(16) = "016,รับข้อมูลจากเครื่องรูดบัตร"
        code_(17) = "017,ตรวจสอบข้อมูลดิบ"
        code_(18) = "018,เพิ่มข้อมูลเวลา (กลุ่ม)"

        code_(19) = "019,การประมวลผลวันทำงาน"
        code_(20) = "020,ตรวจสอบข้อมูลหลังการประมวลผลวันทำงาน"

        code_(21) = "021,การประมวลผลวันทำงานส่งระบบเงินเดือน"
        code_(22) = "022,ตราจสอบข้อมูลหลังการประมวลผลวันทำงานส่งระบบเงินเดือน"
        code_(23) = "023,รายงาน"
        code_(24) = "024,เครื่องมือ"
        code_(25) = "025,เปลี่ยนรหัสผ่าน"
        code_(26) = "026,การติดตั้งค่า"

        For h As Integer = 1 To 26
            ' cell(0) is the menu code, such as 015, and cell(1) is its Thai name.
            Dim cell() As String = Split(code_(h), ",")
            Try
                ' On the first pass the table does not exist, so Clear throws and the empty Catch
                ' skips it. On later passes it empties rows from the previous code before the next
                ' lookup.
                ds_DataLoad.Tables("ADM_Menu").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT ADM_Menu.* FROM  ADM_Menu WHERE Menu_Prog ='TA' and Menu_Code='" & cell(0) & "'"
            adoconnect.GetDataset(ds_DataLoad, sqlStr, "ADM_Menu", False)
            If ds_DataLoad.Tables("ADM_Menu").Rows.Count <= 0 Then

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Menu_Code and Menu_NameT are quoted as text, unlike Code_L in ADM_ExcelTAM.
                    cmdsqlStr = " INSERT INTO ADM_Menu(Menu_Prog,Menu_Code,Menu_NameT) VALUES('TA' ,'" & cell(0) & "','" & cell(1) & "')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()

                End Try

            End If
        Next
    End Sub
    ''' <summary>
    ''' Each call increments j and returns the new value, so two calls after j = 4 return 5, then 6.
    ''' </summary>
    Function add_J() As Integer
        j = j + 1
        Return j
    End Function
    ''' <summary>
    ''' Processes code_(stFor) to code_(y), both ends included, each entry as InsertInot_2.
    ''' </summary>
    Public Sub InsertInot(ByVal y As Integer, Optional stFor As Integer = 1)
        ' If stFor is greater than y, the loop does not run and nothing is inserted.
        For i As Integer = stFor To y
            InsertInot_2(i)
        Next
    End Sub
    ' The last insert error of InsertInot_2, shown once after the export list is built.
    Dim excelErr As String = ""
    Public Sub InsertInot_2(ByVal y As Integer)
        Dim ds_DataLoad As New DataSet
        Dim adoconnect As Mydata
        adoconnect = New Mydata(adoConn, "", "")
        ' An entry needs eight comma-separated parts: Code_L, Type_Columns, Columns_Excel,
        ' Columns_T, Join_Table, TA, PN, Columns_E. Code_L, TA and PN go into the SQL unquoted. A
        ' part with fewer than three fields throws at the lookup, outside any Try. One with three
        ' to seven fields fails inside the Try and lands in excelErr.
        Dim cell() As String = Split(code_(y), ",")
        Try
            ds_DataLoad.Tables("ADM_Menu").Clear()
        Catch ex As Exception

        End Try
        ' Columns_Excel uses "|" in place of a comma, because the comma separates the parts. So
        ' "a|b" is looked up and stored as "a,b".
        sqlStr = "SELECT ADM_ExcelTAM.* FROM  ADM_ExcelTAM WHERE Code_L = " & cell(0) & "  and Columns_Excel='" & cell(2).Replace("|", ",") & "'"
        adoconnect.GetDataset(ds_DataLoad, sqlStr, "ADM_Menu", False)
        ' A row is skipped only when both Code_L and Columns_Excel match. The same code with
        ' different columns is still inserted.
        If ds_DataLoad.Tables("ADM_Menu").Rows.Count <= 0 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO ADM_ExcelTAM( Code_L, Type_Columns, Columns_Excel, Columns_T,  Join_Table, TA, PN,Columns_E) VALUES( " & cell(0) & " ,'" & cell(1) & "','" & cell(2).Replace("|", ",") & "','" & cell(3) & "','" & cell(4) & "'," & cell(5) & "," & cell(6) & ",'" & cell(7) & "')"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                excelErr = ex.Message

            End Try

        End If
    End Sub

End Class
