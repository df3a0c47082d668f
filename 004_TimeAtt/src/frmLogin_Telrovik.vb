Imports System.Data.SqlClient

''' <summary>
''' The login dialog: user (ADM_User), password, company (COM_Company the user has an ADM_ckCompany
''' row for). With the password lock of the password policy on, wrong passwords are counted in
''' ADM_User.CountLock and the user is locked when the count reaches PasswordLockTime; a good login
''' clears the count. A good login fills LoginTime and closes with OK; Cancel or the close box closes with No.
''' </summary>
Public Class frmLogin_Telrovik
    Private ds_Company As New DataSet

    ''' <summary>
    ''' Reads the program's process type and lists the companies; the company LoginTime already holds
    ''' (a relogin) is picked, otherwise the first one.
    ''' </summary>
    Public Sub Load_()
        Dim da As New Mydata(ModulClass.adoConn, "", "")
        Try
            Dim dtConfig As DataTable = da.GetDataTable("SELECT Type_Process FROM TAM_ConfigProgramTime", "TAM_ConfigProgramTime")
            If dtConfig.Rows.Count > 0 Then LoginTime.TypeProcess = Val(dtConfig.Rows(0)("Type_Process") & "")
        Catch ex As Exception
        End Try
        ds_Company = New DataSet
        Dim Name As String = If(ModulClass.Lang = "E", "Company_NameE", "Company_NameT")
        da.GetDataset(ds_Company, "SELECT ID_Company, Company_Code, " & Name & " AS Company_Name FROM COM_Company ORDER BY Company_Code", "COM_Company", False)
        mcc_Company.DisplayMember = "Company_Name"
        mcc_Company.ValueMember = "ID_Company"
        mcc_Company.SetDataBinding(ds_Company, "COM_Company")
        If ds_Company.Tables("COM_Company").Rows.Count > 0 Then
            If LoginTime.company_Obmevik = 1 Then
                mcc_Company.Value = LoginTime.ID_Company
            Else
                mcc_Company.Value = ds_Company.Tables("COM_Company").Rows(0)("ID_Company")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the entered user, password and company; on success fills LoginTime, sets ckLogin and
    ''' closes with OK, otherwise shows why and returns False.
    ''' </summary>
    Public Function Loginok() As Boolean
        Dim Msg As String = CheckUser(txtId_emp.Text, txtPass.Text)
        If Msg = "" Then Msg = CheckCompany(Val(mcc_Company.Value & ""))
        If Msg <> "" Then
            MessageBox.Show(Msg, TMsg.ไม่สามารถเข้าระบบได้, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPass.Focus()
            Return False
        End If
        FillLogin(Val(mcc_Company.Value & ""))
        ckLogin = True
        Me.DialogResult = DialogResult.OK
        Me.Hide()
        Return True
    End Function

    ''' <summary>
    ''' "" when User may log in with Pwd (and LoginTime then holds the user), otherwise the message
    ''' saying why not. Counts and locks as the class summary says.
    ''' </summary>
    Public Function CheckUser(ByVal User As String, ByVal Pwd As String) As String
        User = Trim(User & "")
        If User = "" Then Return TMsg.ป้อนรหัส
        Dim da As New Mydata(ModulClass.adoConn, "", "")
        Dim dt As DataTable = da.GetDataTable("SELECT * FROM ADM_User WHERE UserName = @p1", "ADM_User", New SqlParameter() {New SqlParameter("@p1", User)})
        If dt.Rows.Count = 0 Then Return TMsg.ผู้ใช้ไม่ถูกต้อง
        Dim dr As DataRow = dt.Rows(0)

        Dim Policy As New ApproveForm.PasswordPolicy
        Dim LockOn As Boolean = Policy.PasswordLock AndAlso Policy.PasswordLockTime > 0
        Dim Fails As Integer = 0
        If dt.Columns.Contains("CountLock") Then Fails = Val(dr("CountLock") & "")
        If LockOn AndAlso Fails >= Policy.PasswordLockTime Then
            Return TMsg.userนี้โดนlok & User
        End If

        If Not SamePassword(dr, Pwd) Then
            If Not LockOn Then Return TMsg.รหัสผ่านไม่ถูกต้อง
            Fails += 1
            SaveFails(dr("ID_User"), Fails, dt.Columns.Contains("CountLock"))
            If Fails >= Policy.PasswordLockTime Then Return TMsg.ระบจะทำการlockUser
            Return TMsg.ไม่สามารถเข้าระบบได้Lock & Fails & TMsg.ผิดเกิน_ระบบจะทำการ_lock & Policy.PasswordLockTime & " " & TMsg.ครั้ง
        End If

        If Fails > 0 Then SaveFails(dr("ID_User"), 0, True)
        LoginTime.L_IDUser = Val(dr("ID_User") & "")
        LoginTime.L_User = User
        LoginTime.L_Pwd = Pwd
        LoginTime.WH_Person = If(dt.Columns.Contains("WH_Person"), dr("WH_Person") & "", "")
        Return ""
    End Function

    ''' <summary>
    ''' Pwd2 holds the encrypted password (frmChangePassword); older rows keep it plain in Pwd.
    ''' </summary>
    Private Function SamePassword(ByVal dr As DataRow, ByVal Pwd As String) As Boolean
        Pwd = Trim(Pwd & "")
        If dr.Table.Columns.Contains("Pwd2") AndAlso dr("Pwd2") & "" <> "" Then
            Try
                Return New MyCrypt().Decrypt(dr("Pwd2") & "") = Pwd
            Catch ex As Exception
                Return False
            End Try
        End If
        Return Trim(dr("Pwd") & "") = Pwd
    End Function

    ''' <summary>
    ''' Stores the count of wrong passwords, adding the CountLock column to ADM_User on first use.
    ''' </summary>
    Private Sub SaveFails(ByVal ID_User As Object, ByVal Fails As Integer, ByVal HasColumn As Boolean)
        Using Conn As New connExecute("")
            If Not HasColumn Then
                Try
                    Conn.ExecuteNonQuery("ALTER TABLE ADM_User ADD CountLock int NULL")
                Catch ex As Exception
                End Try
            End If
            Conn.ExecuteNonQuery("UPDATE ADM_User SET CountLock = @p1 WHERE ID_User = @p2", New SqlParameter() {New SqlParameter("@p1", Fails), New SqlParameter("@p2", ID_User)})
        End Using
    End Sub

    ''' <summary>
    ''' "" when the user checked by CheckUser may work in company ID_Company (ADM_ckCompany).
    ''' </summary>
    Public Function CheckCompany(ByVal ID_Company As Integer) As String
        Dim dt As DataTable = New Mydata(ModulClass.adoConn, "", "").GetDataTable("SELECT ID_Company FROM ADM_ckCompany WHERE ID_User = @p1 AND ID_Company = @p2", "ADM_ckCompany", New SqlParameter() {New SqlParameter("@p1", LoginTime.L_IDUser), New SqlParameter("@p2", ID_Company)})
        If dt.Rows.Count = 0 Then Return TMsg.ตรวจสอบเรื่องสิทธิ์
        Return ""
    End Function

    ''' <summary>
    ''' Fills LoginTime with the company and its settings.
    ''' </summary>
    Private Sub FillLogin(ByVal ID_Company As Integer)
        LoginTime.ID_Company = ID_Company
        Dim dt As DataTable = New Mydata(ModulClass.adoConn, "", "").GetDataTable("SELECT * FROM COM_Company WHERE ID_Company = @p1", "COM_Company", New SqlParameter() {New SqlParameter("@p1", ID_Company)})
        If dt.Rows.Count > 0 Then
            LoginTime.CompanyCode = dt.Rows(0)("Company_Code") & ""
            LoginTime.CompanyT = dt.Rows(0)("Company_NameT") & ""
            LoginTime.CompanyE = dt.Rows(0)("Company_NameE") & ""
            LoginTime.Company_Name = If(ModulClass.Lang = "E", LoginTime.CompanyE, LoginTime.CompanyT)
        End If
        Load_Com(ID_Company)
        LoadOT(ID_Company)
        Load_LeaveName()
        Load_Hospital(ID_Company)
        LoginTime.Lang_()
        LoginTime.MakeWhere()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Loginok()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.No
    End Sub

    ''' <summary>The window's close box cancels as the Cancel button does.</summary>
    Private Sub frmLogin_Telrovik_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> DialogResult.OK Then Me.DialogResult = DialogResult.No
    End Sub

    Private Sub frmLogin_Telrovik_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Label1.Text = TMsg.ป้อนรหัส
        Label2.Text = TMsg.รหัสผ่าน
        Try
            Load_()
        Catch ex As Exception
            MessageBox.Show(TMsg.ตรวจสอบการติดต่อฐานข้อมูลก่อน, TMsg.ไม่สามารถเข้าระบบได้, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtId_emp_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtId_emp.KeyPress
        If e.KeyChar = ChrW(13) Then txtPass.Focus()
    End Sub
End Class
