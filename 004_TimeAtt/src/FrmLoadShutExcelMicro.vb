Imports System.IO
Imports System.Windows.Forms
Imports ClosedXML.Excel
Public Class FrmLoadShutExcelMicro
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Public ckload As Boolean = False
    Private ErrorFile As String

    Private Sub FrmLoadLeaveExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckload = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ImportLeave(OpenFileDialog1.FileName)
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ckload = True
            Dim fi As New System.IO.FileInfo(ErrorFile)
            If fi.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", ErrorFile)
            End If
        End If
    End Sub
    Public Sub ImportLeave(ByVal FileN As String)
        Dim d As Double = 0
        Dim udt, dtstart, dtend As DateTime

        Dim dtr_Table As DataRow
        Dim dt_Table As DataSet
        Dim dta_Table As DataTable
        Dim fs As FileStream
        Dim sr As StreamWriter
        Dim i As Integer
        Dim udr As Integer
        Dim Record As Long()
        Dim FilterStr(2) As String

        Dim lcNumber As String
        Dim sMsg As String
        Dim Arr() As String = New String(2) {}


        dt_Table = New DataSet
        lcNumber = Format(Now, "ddMMyyHH:mm") & ""

        ErrorFile = Application.StartupPath & "\tmpImportLeave\" & Format(Now, "ddMMyyyy-HHmmsstt") & ".txt"
        fs = New FileStream(ErrorFile, System.IO.FileMode.Create, System.IO.FileAccess.Write, FileShare.Read)
        sr = New StreamWriter(fs)
        Try
        dta_Table = New DataTable

        Using workbook = New XLWorkbook(FileN)
            Dim worksheet = workbook.Worksheet(1)
            Dim firstRow As Boolean = True
            For Each dtRows As IXLRow In worksheet.Rows()
                If firstRow Then
                    For Each cell As IXLCell In dtRows.Cells
                        dta_Table.Columns.Add(cell.Value.ToString())
                    Next
                    firstRow = False
                Else
                    dta_Table.Rows.Add()
                    i = 0
                    For Each cell As IXLCell In dtRows.Cells(1, dta_Table.Columns.Count)
                        dta_Table.Rows(dta_Table.Rows.Count - 1)(cell.Address.ColumnNumber - 1) = cell.Value.ToString
                        i = i + 1
                    Next
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
        End Using

        '====================================
        ReDim Record(2)
        Record(0) = 0
        Record(1) = 0
        Record(2) = 0

        XtraProgressBar1.BarValue = 0
        Record(0) = dta_Table.Rows.Count
        XtraProgressBar1.TextBegin = "Read Excel File "
        xgp1.Visible = True
        xgp2.Visible = True

        i = 1
        d = 1

        For Each dtr_Table In dta_Table.Rows
            sMsg = ""
            sMsg = CStr(d) & "-" & Trim(dtr_Table.Item(0) & "")


            If Trim(dtr_Table.Item(0) & "") <> "" Then

                sMsg = sMsg & "-" & Trim(dtr_Table.Item(1) & "") & "-" & Trim(dtr_Table.Item(2) & "")


                Try
                    ds_Table.Tables("ID").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                Dim ID As Integer
                Try
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & Replace(dtr_Table.Item(0).Trim, "'", "''") & "' and  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  "
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)

                    If ds_Table.Tables("ID").Rows.Count > 0 Then
                        ID = ds_Table.Tables("ID").Rows(0)("PersoniD")
                    Else
                        sr.WriteLine(sMsg + "+++++++++++  ไม่พบรหัสพนักงาน ")
                        GoTo ContinueFor
                    End If

                Catch ex As Exception
                    sr.WriteLine(sMsg + "+++++++++++  Error + +++  " + ex.Message + " +++  " + sqlStr)
                    GoTo ContinueFor
                End Try
                Try
                    ds_Table.Tables("ckTAP_Work_Shutdown").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                'TAP_Work_Shutdown
                Try
                    Dim ovtDate As Date = dtr_Table.Item(1)
                    sqlStr = "SELECT * FROM  TAP_Work_Shutdown Where  PersonID= " & ID & "   and Date_='" & ConvertDate(ovtDate) & "' "
                    da_Table.GetDataset(ds_Table, sqlStr, "ckTAP_Work_Shutdown", False)
                    If Not ds_Table.Tables("ckTAP_Work_Shutdown").Rows.Count > 0 Then
                        cExecute = New connExecute("")


                        cExecute.BeginTransaction()


                        cmdsqlStr = " INSERT INTO TAP_Work_Shutdown(PersonID, Date_, TypeShoutDown, RateShoutDown, Note_) VALUES(?,?,?,?,? )"
                        cExecute.sqlStr = cmdsqlStr


                        cExecute.cmdConnection()

                        cExecute.sqlParameter_Value("@p1", "NM", ID)
                        cExecute.sqlParameter_Value("@p2", "D", ovtDate)
                        cExecute.sqlParameter_Value("@p3", "NV", "%")
                        cExecute.sqlParameter_Value("@p4", "F", Val(dtr_Table.Item(2) & ""))
                        cExecute.sqlParameter_Value("@p5", "NV", "Import-" & LoginTime.L_User & "-" & Now.ToString("dd/MM/yyyy"))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()

                    Else
                        sr.WriteLine(sMsg + "+++++++++++ มีข้อมูลแล้ว  ++++  ")
                    End If

                Catch ex As Exception
                    sr.WriteLine(sMsg + "-" + ex.Message)
                End Try

ContinueFor:
                d = d + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If d Mod 300 = 0 Then
                        XtraProgressBar1.BarValue = CInt(d / dta_Table.Rows.Count * 100)
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If

                Application.DoEvents()

            End If

        Next

        Finally
        sr.Close()
        fs.Close()
        End Try
        XtraProgressBar1.BarValue = 100
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
End Class
