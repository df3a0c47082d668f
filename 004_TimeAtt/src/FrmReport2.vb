' Prepares data for a Crystal report in two ways, using the shared ds_Table/da_Table pair and the
' module-level sqlStr and cExecute. Cal_Pic reads an image location from configuration and empties
' Tmp_PicCheckinout. It then runs cry1's query and loads each record's picture, from a web address
' or a disk path, into the in-memory Tmp_PicCheckinout table. tmInCom empties Tmp_CarRATE and
' inserts one row per person, holding the amount computed by AmountFix_Code. Both routines show
' the gradient panels and a progress bar while they loop and hide them at the end.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports CrystalDecisions.Shared
Imports System.Net
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class FrmReport2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Navigation, Tmp_PicCheckinout and ckLeave tables across calls, so each routine
    ''' clears its table before refilling it.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Public rpt_Name As String
    Public Code_Report As String = ""
    Dim tmpSD(31) As String
    Dim ck_Shift As String

    ''' <summary>
    ''' The report control whose SQLQuery text supplies everything after the select list in Cal_Pic.
    ''' </summary>
    Public WithEvents cry1 As AxCrystal.AxCrystalReport
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox

    Sub Cal_Pic()
        Dim Pic_DataPath As String

        Try
            Dim dsWork As New DataSet
            Dim da_Work As New Mydata(adoConn, "", "")

            sqlStr = "SELECT PathPicCheckInout FROM TAM_ConfigProgramTime    "
            da_Work.GetDataset(dsWork, sqlStr, "TAM_ConfigProgramTime", False)
            ' Appending "" turns a DBNull path into an empty string so the check below works. An
            ' empty config table makes Rows(0) throw, which shows the message and exits.
            Pic_DataPath = dsWork.Tables("TAM_ConfigProgramTime").Rows(0)("PathPicCheckInout") & ""
            If Pic_DataPath = "" Then
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' Empties the database table before new picture rows are prepared.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = " truncate table [Tmp_PicCheckinout]"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()


        Dim aI_sum(2) As Integer
        Dim atu(8) As Integer
        Dim xc_sum(2) As Long
        Dim Unitrt(8) As String
        Dim Wh_NoResign As String = _Wh()
        Try
            ' The Try absorbs the error raised on the first call, when the Navigation table does
            ' not exist yet.
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        ' The report query is appended right after the two column names, so its text must begin at
        ' the FROM clause.
        sqlStr = "Select  ID_TimeInOut,LocationPIC " & cry1.SQLQuery
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        xc_sum(1) = 0
        xc_sum(2) = 0
        ' Total row count, used as the progress denominator; with zero rows the loop never runs,
        ' so no division happens.
        xc_sum(0) = ds_Table.Tables("Navigation").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
        XtraProgressBar1.BarValue = 0

        Try
            ds_Table.Tables("Tmp_PicCheckinout").Rows.Clear()
        Catch ex As Exception
        End Try
        sqlStr = "  SELECT * FROM  Tmp_PicCheckinout  "
        ' Loading the table gives NewRow its columns, including Pic.
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_PicCheckinout", False)

        For Each drw As DataRow In ds_Table.Tables("Navigation").Rows
            Dim drw2 As DataRow = ds_Table.Tables("Tmp_PicCheckinout").NewRow

            drw2("ID_TimeInOut") = drw("ID_TimeInOut")
            Dim sPath_File As String
            Try
                ' An empty LocationPIC still adds a row, with only ID_TimeInOut set.
                If drw("LocationPIC") & "" <> "" Then
                    ' A path containing "HTTP" in any case is treated as a URL and joined with
                    ' "/"; any other path is joined with "\" as a file path.
                    If Pic_DataPath.ToUpper.IndexOf("HTTP") >= 0 Then

                        sPath_File = Pic_DataPath & "/" & drw("LocationPIC")

                        Try
                            Dim webClient As WebClient = New WebClient()
                            ' Download errors are swallowed and leave Pic unset.
                            Dim byteArray() As Byte = webClient.DownloadData(sPath_File)

                            drw2("Pic") = byteArray

                        Catch ex As Exception
                        End Try

                    Else
                        Dim bmp As System.Drawing.Bitmap = Nothing
                        sPath_File = Pic_DataPath & "\" & drw("LocationPIC")
                        ' Any readable image format is re-encoded as JPEG before storing.
                        bmp = New System.Drawing.Bitmap(sPath_File)

                        Dim ms As New MemoryStream
                        bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                        bmp.Dispose()

                        ' GetBuffer returns the stream's internal buffer, whose length can be
                        ' larger than the bytes written.
                        Dim byteImage As Byte() = ms.GetBuffer
                        ms.Close()

                        drw2("Pic") = byteImage
                        byteImage = Nothing
                    End If
                End If


            Catch ex As Exception
            End Try

            ' The row is added even when loading the picture failed.
            ds_Table.Tables("Tmp_PicCheckinout").Rows.Add(drw2)
            xc_sum(1) = xc_sum(1) + 1
            System.Windows.Forms.Application.DoEvents()

            ' Updates the bar every 20 rows: at row 40 of 200, the value is Int(40/200*100) = 20.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If xc_sum(1) Mod 20 = 0 Then
                    XtraProgressBar1.BarValue = CInt(Int((xc_sum(1) / xc_sum(0) * 100)))
                End If
            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False


    End Sub

    Sub tmInCom()


        Dim wh_NoResig As String = M_Declared.LoginTime.L_Wh_NoResig
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = " Delete From Tmp_CarRATE  "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        Dim aI_sum(2) As Integer
        Dim atu(8) As Integer
        Dim xc_sum(2) As Long
        Dim Unitrt(8) As String
        Dim Wh_NoResign As String = _Wh()
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        ' The person query combines the login's FROM text with two separate filters, one from the
        ' login and one from _Wh.
        sqlStr = "Select  PNT_Person.Personid  " & M_Declared.LoginTime.sqlForm & wh_NoResig & "  " & Wh_NoResign
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)
        xc_sum(1) = 0
        xc_sum(2) = 0
        xc_sum(0) = ds_Table.Tables("Navigation").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
        XtraProgressBar1.BarValue = 0

        For Each drw As DataRow In ds_Table.Tables("Navigation").Rows
            ' The per-person amount is stored as text for the insert below.
            Unitrt(1) = CStr(AmountFix_Code(CDbl(drw("PersonID"))))
            Try

                ' Each person gets its own transaction, so a failed insert rolls back only that
                ' person's row.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into  Tmp_CarRATE ( PersonID,Car_1Rate ) values(?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NM", drw("Personid"))
                cExecute.sqlParameter_Value("@P2", "NV", Unitrt(1))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'ทำ Bar
            xc_sum(1) = xc_sum(1) + 1
            System.Windows.Forms.Application.DoEvents()
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If xc_sum(1) Mod 20 = 0 Then
                    XtraProgressBar1.BarValue = CInt(Int((xc_sum(1) / xc_sum(0) * 100)))
                End If
            End If
        Next
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

    ''' <summary>
    ''' Sums AmountMoney for a person's fixed-amount items whose income config has both IncomeFix
    ''' and IncomeOT set to 1, keeping rows whose PeriodTotal is non-zero or null. With no matching
    ''' items, SUM gives one null row, and Val of "" returns 0.
    ''' </summary>
    Function AmountFix_Code(ByVal Personid As Double) As Double
        Dim ValuesSend As Double = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "  SELECT  sum(AmountMoney) as L  FROM   PRT_AmountFix INNER JOIN  " & _
                     " PR_ConfigIncome ON  PRT_AmountFix.IncomeAuto =  PR_ConfigIncome.IncomeAuto " & _
                     " Where  (( PRT_AmountFix.PeriodTotal <> 0) OR    ( PRT_AmountFix.PeriodTotal IS NULL)) and  Personid=" & Personid & _
                     " and PR_ConfigIncome.IncomeFix = 1 AND  PR_ConfigIncome.IncomeOT = 1 "

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            ValuesSend = Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
        End If
        Return ValuesSend
    End Function

    ''' <summary>
    ''' Returns True only when ADM_CkProgram holds a row for program code ZVSA and the logged-in
    ''' user ID.
    ''' </summary>
    Function CkEditMoney() As Boolean
        Dim ds_Work As New DataSet
        Dim da_Work As New Mydata(adoConn, "", "")
        CkEditMoney = False
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ZVSA'  and  UserID = " & M_Declared.LoginTime.L_IDUser
        da_Work.GetDataset(ds_Work, sqlStr, "ADM_CkProgram", False)
        If ds_Work.Tables("ADM_CkProgram").Rows.Count > 0 Then
            CkEditMoney = True
        End If
    End Function

    ''' <summary>
    ''' Maps 0 to "Sun" and 1–6 to "Mon"–"Sat"; any other value returns Nothing.
    ''' </summary>
    Function CVewwk(ByVal i As Integer) As String
        Select Case i
            Case 1 : CVewwk = "Mon"
            Case 2 : CVewwk = "Tue"
            Case 3 : CVewwk = "Wed"
            Case 4 : CVewwk = "Thu"
            Case 5 : CVewwk = "Fri"
            Case 6 : CVewwk = "Sat"
            Case 0 : CVewwk = "Sun"
        End Select
    End Function

    Private Sub CheckBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.Click
        ' Disabling on click means the box can be clicked only once while the form is open.
        CheckBox10.Enabled = False

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fbf As New frmSetReport
        fbf.ShowDialog()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmSetLeaveLanvebex

        frm.ShowDialog()
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' For the VSTCS report, the check-in picture viewer opens instead of frmsetRH.
        If rpt_Name = "VSTCS" Then

            Dim frm As New frmShowpicCheckin

            frm.ShowDialog()
            Exit Sub
        End If
        Dim frmX As New frmsetRH
        frmX.ShowDialog()

    End Sub
End Class
