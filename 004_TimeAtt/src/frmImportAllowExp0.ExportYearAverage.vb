Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.Threading
Imports System.Globalization

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Public Sub ExportExcelstdnow()
        Dim cl As Integer
        Dim ss1, tt1 As Double
        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim oRange As Excel.Range
        Dim oBook As Excel.Workbook
        Dim oSheet1 As Excel.Worksheet
        Dim x As Integer
        Dim y As Integer
        Dim oExcel As New Excel.Application

        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")
        Dim d As New Mydata(adoConn, "", "")
        Dim dsLocal As New DataSet
        Dim w(2) As Long
        Dim HeadgetRow(10) As Long
        Dim Hsetevalua As Boolean
        Dim ck As Integer
        Dim h As Integer

        Try
            oBook = oExcel.Workbooks.Add()
            oSheet1 = oBook.Worksheets("sheet1")
            a = ds_table.Tables("Export").Rows.Count
            oRange = oSheet1.Range("A1", "Z" & a)
            x = 0
            y = 2
            c = 1
            w(0) = 0
            w(1) = 0
            w(2) = 0
            w(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0

            h = 2
            h = h + 5

            b = h
            w(0) = b
            ck = 0
            i = 0
            oRange.Cells(1, 1).value = StrToHeadFile
            For j = 0 To b - 1

                If j = 0 Then
                    oRange.Cells(2, j + 1).value = "รหัสพนักงานที่ถูกประเมิน"
                End If
                If j = 1 Then
                    oRange.Cells(2, j + 1).value = "ชื่อ-นามสกุล"
                End If

                If j = 2 Then
                    ck = 1
                    Hsetevalua = False
                End If

                If cl = 0 And j > 1 Then
                    oRange.Cells(2, j + 1).value = "รหัสเอกสารการประเมิน"
                End If

                If cl = 2 And j > 2 Then
                    oRange.Cells(2, j + 1).value = "คะแนนได้รวม"
                End If
                If cl = 2 Then
                    oRange.Cells(2, j + 1).value = "คะแนนได้รวมโดยเฉลี่ย"
                End If
                If cl = 3 Then
                    oRange.Cells(2, j + 1).value = "คะแนนเต็มรวมโดยเฉลี่ย"
                End If
                If cl = 4 Then
                    oRange.Cells(2, j + 1).value = "เกรดโดยเฉลี่ย"
                End If
                If cl = 5 Then
                    oRange.Cells(2, j + 1).value = "จำนวนใบประเมินที่มีในรอบปี"
                End If
                If cl = 6 Then
                    oRange.Cells(2, j + 1).value = "รายละเอียดการประเมินโดยเฉลี่ย"
                End If
                cl = cl + 1
            Next

            sql = "SELECT   distinct   PNT_Person.Personcode , PNT_Person.PersonID ,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  fROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     where  EVP_MainEvolution.yea_id = " & cmbYear.Value & "      and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person.Personcode"

            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception
            End Try
            Try
                da.GetDataset(ds_table, sql, "row", False)
            Catch ex As Exception
                sql = "SELECT   distinct   PNT_Person.Personcode , PNT_Person.PersonID ,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  fROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     where  EVP_MainEvolution.yea_id = " & cmbYear.Value & "      order by PNT_Person.Personcode"
                da.GetDataset(ds_table, sql, "row", False)
            End Try
            j = 0
            ck = 0

            For m = 1 To h

                Application.DoEvents()
                w(1) = w(1) + 1
                GroupBox4.Visible = True

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(w(1) / w(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)
                End If

                c = 1
                y = y + 1
                For Each dRow As DataRow In ds_table.Tables("row").Rows

                    If j = 0 Then
                        Try
                            oRange.Cells(y, j + 1).value = "'" & dRow("Personcode").Trim.PadLeft(CInt(TextBox8.Text), "0")
                        Catch ex As Exception
                            oRange.Cells(y, j + 1).value = "'" & dRow("Personcode")
                        End Try
                    End If
                    If j = 1 Then
                        oRange.Cells(y, j + 1).value = dRow("fl")
                    End If

                    If j >= 2 Then

                        If j = 2 Then
                            ck = 0
                            sql = "SELECT   distinct  EVP_MainEvolution.mev_code ,  PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name, EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & cmbYear.Value _
                                    & "    and  EVP_MainEvolution.personid = " & dRow("personid") & "   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person.Personcode"
                            Try
                                ds_table.Tables("pointperavr").Clear()
                            Catch ex As Exception
                            End Try
                            Try
                                da.GetDataset(ds_table, sql, "pointperavr", False)
                            Catch ex As Exception
                                sql = "SELECT   distinct  EVP_MainEvolution.mev_code ,  PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name, EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & cmbYear.Value _
                                    & "    and  EVP_MainEvolution.personid = " & dRow("personid") & "  order by PNT_Person.Personcode"
                                da.GetDataset(ds_table, sql, "pointperavr", False)
                            End Try
                            Dim avgPoint As Double = 0

                            If ds_table.Tables("pointperavr").Rows.Count > 1 Then

                                For Each dddRow As DataRow In ds_table.Tables("pointperavr").Rows
                                    avgPoint = dddRow("Finalpoint") + avgPoint
                                Next
                                avgPoint = avgPoint / ds_table.Tables("pointperavr").Rows.Count()

                                oRange.Cells(y, j + 1).value = avgPoint
                            Else
                                Try
                                    avgPoint = ds_table.Tables("pointperavr").Rows(0).Item("Finalpoint")
                                Catch ex As Exception
                                    avgPoint = 0
                                End Try
                                oRange.Cells(y, j + 1).value = avgPoint
                            End If
                        End If
                        If j = 3 Then
                            oRange.Cells(y, j + 1).value = 100
                        End If
                        If j = 4 Then

                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name, EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & cmbYear.Value _
                                & "    and  EVP_MainEvolution.personid = " & dRow("personid") & "   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person.Personcode"
                            Try
                                ds_table.Tables("pointperavr").Clear()
                            Catch ex As Exception
                            End Try
                            Try
                                da.GetDataset(ds_table, sql, "pointperavr", False)
                            Catch ex As Exception
                                sql = Replace(sql, "   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )", "")
                                da.GetDataset(ds_table, sql, "pointperavr", False)
                            End Try

                            Dim avgPoint As Double = 0

                            If ds_table.Tables("pointperavr").Rows.Count > 1 Then

                                For Each dddRow As DataRow In ds_table.Tables("pointperavr").Rows
                                    avgPoint = dddRow("Finalpoint") + avgPoint
                                Next
                                avgPoint = avgPoint / ds_table.Tables("pointperavr").Rows.Count()

                                sql = "select * from EVM_Grade where set_id is null"
                                Try
                                    ds_table.Tables("EVM_Grade").Clear()
                                Catch ex As Exception
                                End Try
                                Try
                                    da.GetDataset(ds_table, sql, "EVM_Grade", False)
                                Catch ex As Exception
                                End Try
                                Dim ArrGrade As New ArrayList
                                Dim sps As Double
                                Dim spe As Double
                                For Each RS As DataRow In ds_table.Tables("EVM_Grade").Rows

                                    sps = RS("gde_startpoint")
                                    spe = RS("gde_endpoint")
                                    If avgPoint >= sps And avgPoint <= spe Then
                                        ArrGrade.Add(RS("gde_id"))
                                        ArrGrade.Add(RS("gde_name"))
                                        oRange.Cells(y, j + 1).value = RS("gde_name")
                                        Exit For
                                    End If

                                Next
                            Else
                                Try
                                    oRange.Cells(y, j + 1).value = ds_table.Tables("pointperavr").Rows(0).Item("Grade_name")
                                Catch ex As Exception
                                    oRange.Cells(y, j + 1).value = 0
                                End Try
                            End If
                        End If
                        If j = 5 Then
                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.mev_sumpoint , EVP_MainEvolution.Grade_name, EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & cmbYear.Value _
                                & "    and  EVP_MainEvolution.personid = " & dRow("personid") & "   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person.Personcode"
                            Try
                                ds_table.Tables("Evatotal").Clear()
                            Catch ex As Exception
                            End Try
                            Try
                                da.GetDataset(ds_table, sql, "Evatotal", False)
                                oRange.Cells(y, j + 1).value = ds_table.Tables("Evatotal").Rows.Count
                            Catch ex As Exception
                            End Try
                        End If
                        If j = 6 Then

                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_name,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS fl  ,PNT_Person_1.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name, EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & cmbYear.Value _
                                & "    and  EVP_MainEvolution.personid = " & dRow("personid") & "  and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person_1.Personcode"
                            Try
                                ds_table.Tables("perEvatotal").Clear()
                            Catch ex As Exception
                            End Try
                            Try
                                da.GetDataset(ds_table, sql, "perEvatotal", False)
                                Dim nameSTR As String = ""
                                For Each ff As DataRow In ds_table.Tables("perEvatotal").Rows
                                    nameSTR = nameSTR & "***แบบฟอร" & ChrW(&H81) & "Eประเมิน " & ff("set_name") & "     ผู้ประเมินคือ " & ff("Personcode") & "  " & ff("fl") & " คะแนนได" & ChrW(&H81) & "E= " & ff("Finalpoint") & " เกรดที่ได" & ChrW(&H81) & "E= " & ff("Grade_name") & "*** "
                                Next
                                oRange.Cells(y, j + 1).value = nameSTR
                            Catch ex As Exception
                            End Try

                        End If
                        If i = j Then

                            If HeadgetRow(1) = j Then
                                sql = "SELECT     sum(EVP_DetailEvolution.dev_point) as ss , sum(EVP_Header_SetEvolution.hes_point) as TT    FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & dRow("personcode") & "'  and EVM_SetEvolution.set_CODE = '" & dRow("set_code") & "'  and EVP_MainEvolution.mev_evl = " & dRow("mev_evl") & "  and EVP_DetailEvolution.dev_point is not null group by EVP_DetailEvolution.dev_pointsum"

                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception
                                End Try

                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)

                                    ss1 = 0
                                    tt1 = 0

                                    For Each r1 As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        ss1 = r1("ss") + ss1
                                        tt1 = r1("tt") + tt1
                                    Next
                                    oRange.Cells(y, j + 1).value = da
                                Catch ex As Exception
                                End Try

                            End If
                            If HeadgetRow(1) = j Then
                                oRange.Cells(y, j + 1).value = ss1
                            End If
                            If HeadgetRow(2) = j Then

                                sql = "SELECT     sum(EVP_DetailEvolution.dev_point) as ss , sum(EVP_Header_SetEvolution.hes_point) as TT    FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & dRow("personcode") & "'  and EVM_SetEvolution.set_CODE = '" & dRow("set_code") & "'  and EVP_MainEvolution.mev_evl = " & dRow("mev_evl") & "  and EVP_DetailEvolution.dev_point is not null group by EVP_DetailEvolution.dev_pointsum"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception
                                End Try
                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)

                                    ss1 = 0
                                    tt1 = 0

                                    For Each r1 As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        ss1 = r1("ss") + ss1
                                        tt1 = r1("tt") + tt1
                                    Next

                                    oRange.Cells(y, j + 1).value = da
                                Catch ex As Exception
                                End Try
                                oRange.Cells(y, j + 1).value = tt1

                            End If
                            If HeadgetRow(3) = j Then
                                oRange.Cells(y, j + 1).value = dRow("Set_code")
                            End If
                            If HeadgetRow(4) = j Then
                                oRange.Cells(y, j + 1).value = dRow("Strengthsmemo")
                            End If
                            If HeadgetRow(5) = j Then
                                oRange.Cells(y, j + 1).value = dRow("Nexttimememo")
                            End If
                            If HeadgetRow(6) = j Then
                                oRange.Cells(y, j + 1).value = dRow("Competencymemo")
                            End If
                            If HeadgetRow(7) = j Then
                                oRange.Cells(y, j + 1).value = dRow("Kpimemo")
                            End If
                            If HeadgetRow(8) = j Then
                                oRange.Cells(y, j + 1).value = dRow("mev_remark")
                            End If
                            If HeadgetRow(9) = j Then
                                sql = " SELECT   personcode    as  t FROM   pnt_person  where personid  = " & dRow("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception
                                End Try

                                da.GetDataset(ds_table, sql, "EVL", False)
                                oRange.Cells(y, j + 1).value = "'" & ds_table.Tables("EVL").Rows(0).Item("T").Trim.PadLeft(CInt(TextBox8.Text), "0")
                            End If
                            If HeadgetRow(10) = j Then

                                sql = " SELECT fnamet +'   '+   lnamet   as  t FROM   pnt_person  where personid  = " & dRow("mev_evl") & ""
                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception
                                End Try

                                da.GetDataset(ds_table, sql, "EVL", False)
                                oRange.Cells(y, j + 1).value = ds_table.Tables("EVL").Rows(0).Item("T")
                            End If
                        End If
                    End If

                    y = y + 1
                Next
                Try
                    i = j + 2
                    HeadgetRow(0) = i
                    HeadgetRow(1) = HeadgetRow(0) + 1
                    HeadgetRow(2) = HeadgetRow(1) + 1
                    HeadgetRow(3) = HeadgetRow(2) + 1
                    HeadgetRow(4) = HeadgetRow(3) + 1
                    HeadgetRow(5) = HeadgetRow(4) + 1
                    HeadgetRow(6) = HeadgetRow(5) + 1
                    HeadgetRow(7) = HeadgetRow(6) + 1
                    HeadgetRow(8) = HeadgetRow(7) + 1
                    HeadgetRow(9) = HeadgetRow(8) + 1
                    HeadgetRow(10) = HeadgetRow(9) + 1
                    y = 2
                Catch ex As Exception
                    y = 2
                End Try
                ck = ck + 1
                j = j + 1
            Next

            Try
                oExcel.Visible = True
            Catch ex As Exception
            End Try

            XtraProgressBar1.Visible = False
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        GroupBox4.Visible = False
    End Sub
End Class
