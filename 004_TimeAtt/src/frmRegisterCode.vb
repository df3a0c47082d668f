''' <summary>
''' Checks on construction whether the stored registration key matches a code derived from the
''' server name and TDBName, and holds up startup until it does. The constructor reads the server
''' name and clock, gets the expected code and the serial number from Utility.Console.Load, and
''' reads RegisterLockKey and EmergencyDate from TAM_ConfigProgramTime, adding a column when it is
''' missing. It opens itself modally only on a mismatch. OK_Button saves the matching code or the
''' emergency key, then ends the application; Cancel and closing also end it while Ck_case is 0.
''' CheckUser_LockTime ends the application when the user's group is inside its blocked time window.
''' </summary>
Public Class frmRegisterCode
    ''' <summary>
    ''' Zero makes Cancel or closing the form end the whole application, while any other value lets
    ''' the form just close.
    ''' </summary>
    Public Ck_case As Integer = 0
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Dim ds As New DataSet
        da.GetDataset(ds, "select @@SERVERNAME as servername , getdate() as ServerDate  ", "table1", False)
        Dim ServerName As String = ds.Tables(0).Rows(0)("servername") & ""
        ServerDate = ds.Tables(0).Rows(0)("ServerDate")
        Dim CK As New Utility.Console
        Dim Key As String = ""
        ServerCode = CK.Load(Key, ServerName, TDBName)
        lblSerialNumber.Text = Key

        Dim RegCode As String = ""
        ' When RegisterLockKey does not exist yet, the catch adds it. RegCode then stays empty and
        ' the form reports the program as unregistered, and any other error gives the same result.
        Try
        Dim dtts As New DataSet
        da.GetDataset(dtts, "select RegisterLockKey   from TAM_ConfigProgramTime", "table1", False)
        RegCode = dtts.Tables(0).Rows(0)("RegisterLockKey") & ""
        Catch ex As Exception
            If ex.Message.ToLower.Contains("invalid column") Then
                c.sqlStr = "ALTER TABLE TAM_ConfigProgramTime ADD RegisterLockKey varchar(100) NULL"
                c.cmdConnection()
                c.ExecuteNonQuery()
            End If
        End Try
        Try
            Dim dtts As New DataSet
            da.GetDataset(dtts, "select EmergencyDate   from TAM_ConfigProgramTime", "table1", False)
            If dtts.Tables(0).Rows(0)("EmergencyDate") & "" <> "" Then
                EmergencyDate = dtts.Tables(0).Rows(0)("EmergencyDate") 'emergency
            End If
        Catch ex As Exception
            If ex.Message.ToLower.Contains("invalid column") Then
                c.sqlStr = " ALTER TABLE   TAM_ConfigProgramTime   ADD  EmergencyDate  [datetime] NULL  "
                c.cmdConnection()
                c.ExecuteNonQuery()
            End If
        End Try
        ' This is an exact, case-sensitive comparison. When it matches, the constructor returns
        ' without showing the form and startup continues.
        If RegCode <> ServerCode Then
            If RegCode & "" = "" Then
                txtRegisterCode.Text = "ยังไม่ได้ลงทะเบียน"
                txtRegisterCode.BackColor = Color.Red
            Else
                ' With EmergencyDate three days before ServerDate, dt.Days is 3 and the
                ' constructor returns without the form. At six days it falls through to the red
                ' warning. Days counts whole days, so 5 days 23 hours still passes, and with no
                ' EmergencyDate stored the form is shown.
                If RegCode.ToLower = EmpPass Then  'Emergency Code
                    If EmergencyDate <> Nothing Then
                        Dim dt = ServerDate.Subtract(EmergencyDate)
                        If Not (dt.Days > 5) Then
                            Exit Sub
                        End If
                    End If
                End If
                txtRegisterCode.Text = RegCode
                txtRegisterCode.BackColor = Color.Red
                Label3.Text = "กรุณาติดต่อฝ่ายบริการ ลงทะเบียนใหม่ "
                Label3.Visible = True
                Label3.ForeColor = Color.Red
            End If

            ' The dialog opens from inside the constructor, so New does not return until the user
            ' has finished with it.
            Me.ShowDialog()
        End If
    End Sub

#Region "Bind Data"
    Dim ServerCode As String = ""
    Dim da As New Mydata(adoConn, "", "")
    Dim c As New connExecute("")
    Dim ServerDate As Date
    Dim EmergencyDate As Date
    Dim EmpPass As String = "emergency_code_placeholder" 'password เข้าได้ชั่วคราว 5วัน
#End Region

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim RegCode As String = txtRegisterCode.Text.Trim.Replace("'", "")

        ' Case is ignored here. The code is stored upper-cased and EmergencyDate is cleared, so no
        ' emergency window applies afterwards.
        If RegCode.ToUpper = ServerCode.ToUpper() Then
            c.sqlStr = "update TAM_ConfigProgramTime set RegisterLockKey = '" & RegCode.ToUpper & "'  , EmergencyDate = null  "
            c.cmdConnection()
            c.ExecuteNonQuery()
            MsgBox("บันทึกเรียบร้อย โปรดเข้าโปรแกรมใหม่", MsgBoxStyle.Information, "Register")
            End
        ElseIf RegCode.ToLower = EmpPass Then 'Emergency password for re-register  
            ' An emergency key older than five days by server time is refused. Otherwise it is
            ' saved lower-cased and EmergencyDate is reset to the current server time, so each
            ' accepted entry starts a new five-day window.
            If EmergencyDate <> Nothing Then
                Dim dt = ServerDate.Subtract(EmergencyDate)
                If dt.Days > 5 Then
                    MsgBox("กรุณาติดต่อฝ่ายบริการ ลงทะเบียนใหม่  (Emergency หมดอายุ)", MsgBoxStyle.Exclamation, "Register")
                    Exit Sub
                End If
            End If

            c.sqlStr = "update TAM_ConfigProgramTime set RegisterLockKey = '" & RegCode.ToLower & "'  , EmergencyDate = getdate()  "
            c.cmdConnection()
            c.ExecuteNonQuery()
            MsgBox("บันทึกเรียบร้อย โปรดเข้าโปรแกรมใหม่", MsgBoxStyle.Information, "Register")
            End
        Else
            MsgBox("Register code ไม่ถูกต้อง", MsgBoxStyle.Exclamation, "Register")
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        If Ck_case = 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End
        End If
        Me.Close()

    End Sub

    Private Sub frmRegisterCode_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Ck_case = 0 Then
            End
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myfrm As New frmConfig
        myfrm.ShowDialog()
    End Sub

    Private Sub frmRegisterCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub CheckUser_LockTime(ByVal ID As Double)
        Try
            Dim ds As New DataSet
            ' Rows come back only when the current server time is after the group's TimeS and no
            ' later than its TimeE. Any error is swallowed and the method returns normally.
            da.GetDataset(ds, "SELECT ADM_GroupSys.* , getdate() as ServerDate  " & _
                                        "  FROM  ADM_User INNER JOIN  ADM_GroupSys ON  ADM_User.ID_Group_SYS = ADM_GroupSys.ID_Group_SYS  " & _
                                        "Where      (GETDATE() > dbo.ADM_GroupSys.TimeS) AND (GETDATE() <= dbo.ADM_GroupSys.TimeE) and   ADM_User.ID_User = " & ID, "table1", False)

            If ds.Tables(0).Rows.Count > 0 Then
                Dim TimeS As Date = ds.Tables(0).Rows(0)("TimeS")
                Dim TimeE As Date = ds.Tables(0).Rows(0)("TimeE")
                MsgBox("ไม่สามารถเข้าระบบได้ เนื่องจากอยู่ในช่วงเวลาที่กำหนดห้ามเข้าใช้งาน" & vbCr & Format(TimeS, "dd-MMM-yyyy") & "     " & Format(TimeS, "HH:mm") & " - " & Format(TimeE, "HH:mm"), MsgBoxStyle.Exclamation, "คำเตือน")
                End
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
