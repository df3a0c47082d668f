Imports Microsoft.Office.Interop
Imports System.Globalization

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Public Sub ExportExcelstdnow5()
        Dim xlRng As Excel.Range
        Dim xlBook As Excel.Workbook
        Dim xlApp As New Excel.Application
        Dim xlSheet As Excel.Worksheet
        Dim i, j, m As Integer
        Dim intHeadCol As Integer
        Dim s1, s2 As Double

        Dim intExcelColumnStart As Integer
        Dim intExcelRowStart As Integer
        Dim intExcelRowEnd As Integer
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")
        Dim d As New Mydata(ModulClass.adoConn, "", "")

        Dim dtsSum As New DataSet
        Dim n, p As Integer
        Dim intExcelRowWrite(2) As Long
        Dim introwWrite(10) As Long
        Try
            xlBook = xlApp.Workbooks.Add
            xlSheet = xlBook.Worksheets.Item("sheet1")

            p = ds_table.Tables("Export").Rows.Count
            xlRng = xlSheet.Range("A1", "Z" & CStr(p))

            intExcelColumnStart = 0
            intExcelRowStart = 2

            n = 1
            intExcelRowWrite(0) = 0
            intExcelRowWrite(1) = 0
            intExcelRowWrite(2) = 0
            intExcelRowWrite(0) = ds_table.Tables("Export").Rows.Count
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            Dim intCountColumn As Integer

            intCountColumn = 2
            intCountColumn = intCountColumn + 8
            intExcelRowEnd = intCountColumn
            intExcelRowWrite(0) = intExcelRowEnd
            Dim o As Integer = 0

            i = 0
            xlRng.Cells(1, 1).value = StrToHeadFile

            For j = 0 To intExcelRowEnd - 1
                If j = 0 Then
                    xlRng.Cells(2, j + 1).value = "รหัสพนักงานที่ถูกประเมิน"

                End If
                If j = 1 Then
                    xlRng.Cells(2, j + 1).value = "ชื่อ-นามสกุล"

                End If
                If j = 2 Then
                    o = 1
                    Dim lo As Boolean = False

                End If

                If intHeadCol = 0 And j > 1 Then
                    xlRng.Cells(2, j + 1).value = "รหัสเอกสารการประเมิน"
                End If
                If intHeadCol = 2 And j > 2 Then
                    xlRng.Cells(2, j + 1).value = "คะแนนได้รวม"
                End If

                If intHeadCol = 2 Then
                    xlRng.Cells(2, j + 1).value = "คะแนนได้รวมโดยเฉลี่ย"
                End If

                If intHeadCol = 3 Then
                    xlRng.Cells(2, j + 1).value = "คะแนนเต็มรวมโดยเฉลี่ย"
                End If
                If intHeadCol = 4 Then
                    xlRng.Cells(2, j + 1).value = "เกรดโดยเฉลี่ย"
                End If
                If intHeadCol = 5 Then
                    xlRng.Cells(2, j + 1).value = "จำนวนใบประเมินที่มีในรอบปี"
                End If
                If intHeadCol = 6 Then
                    xlRng.Cells(2, j + 1).value = "แบบฟอรม์ประเมิน"
                End If
                If intHeadCol = 7 Then
                    xlRng.Cells(2, j + 1).value = "ผู้ประเมิน"
                End If
                If intHeadCol = 8 Then
                    xlRng.Cells(2, j + 1).value = "คะแนนได้"
                End If
                If intHeadCol = 9 Then
                    xlRng.Cells(2, j + 1).value = "เกรดที่ได้ "
                End If


                intHeadCol = intHeadCol + 1

            Next j


            sql = "SELECT   distinct   PNT_Person.Personcode , PNT_Person.PersonID ,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  " &
                " fROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                "      and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person.Personcode"
            Try
                ds_table.Tables("row").Clear()
            Catch ex As Exception

            End Try
            Try
                da.GetDataset(ds_table, sql, "row", False)
            Catch ex As Exception
                sql = "SELECT   distinct   PNT_Person.Personcode , PNT_Person.PersonID ,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  " &
                         " fROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                         "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                         "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                         "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                         "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                         "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                         "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                         "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                         "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                         "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                         "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                         "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                         "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                         "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                         "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id     where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                         "      order by PNT_Person.Personcode"
                da.GetDataset(ds_table, sql, "row", False)
            End Try
            j = 0
            o = 0
            For m = 1 To intCountColumn
                Application.DoEvents()
                intExcelRowWrite(1) = intExcelRowWrite(1) + 1
                GroupBox4.Visible = True
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(intExcelRowWrite(1) / intExcelRowWrite(0) * 100)
                    XtraProgressBar1.TextBegin = "กำลังส่งข้อมูลออก_Excel   "
                    XtraProgressBar1.BarPerformStep(False)


                End If


                n = 1
                intExcelRowStart = intExcelRowStart + 1

                For Each dr As DataRow In ds_table.Tables("row").Rows

                    If j = 0 Then
                        Try
                            xlRng.Cells(intExcelRowStart, j + 1).value = "'" & CStr(dr.Item("Personcode").Trim.PadLeft(CInt(TextBox8.Text), "0"))
                        Catch ex As Exception
                            xlRng.Cells(intExcelRowStart, j + 1).value = "'" & CStr(dr.Item("Personcode"))
                        End Try
                    End If
                    If j = 1 Then
                        xlRng.Cells(intExcelRowStart, j + 1).value = dr.Item("fl")
                    End If
                    If j >= 2 Then

                        If j = 2 Then
                            o = 0



                            sql = "SELECT   distinct  EVP_MainEvolution.mev_code ,  PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  " &
                               " ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name," &
                                  " EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl " &
                                  "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                  "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                  "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                  "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                  "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                  "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                  "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                  "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                  "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                  "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                  "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                  "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                  "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                  "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                  "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                  "    and  EVP_MainEvolution.personid = " & dr.Item("personid") &
                                  "   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person.Personcode"

                            Try
                                ds_table.Tables("pointperavr").Clear()
                            Catch ex As Exception

                            End Try

                            Try
                                da.GetDataset(ds_table, sql, "pointperavr", False)
                            Catch ex As Exception
                                sql = "SELECT   distinct  EVP_MainEvolution.mev_code ,  PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  " &
                                " ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name," &
                                   " EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl " &
                                   "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                   "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                   "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                   "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                   "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                   "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                   "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                   "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                   "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                   "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                   "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                   "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                   "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                   "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                   "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                   "    and  EVP_MainEvolution.personid = " & dr.Item("personid") &
                                   "  order by PNT_Person.Personcode"
                                da.GetDataset(ds_table, sql, "pointperavr", False)
                            End Try

                            Dim totol As Double = 0.0
                            If ds_table.Tables("pointperavr").Rows.Count > 1 Then

                                For Each dr1 As DataRow In ds_table.Tables("pointperavr").Rows
                                    totol = If(IsDBNull(dr1.Item("Finalpoint")), 0.0, dr1.Item("Finalpoint")) + totol
                                Next
                                totol = totol / CDec(ds_table.Tables("pointperavr").Rows.Count)
                                xlRng.Cells(intExcelRowStart, j + 1).value = totol
                            Else
                                Try
                                    totol = ds_table.Tables("pointperavr").Rows(0).Item("Finalpoint")
                                Catch ex As Exception
                                    totol = 0
                                End Try
                                xlRng.Cells(intExcelRowStart, j + 1).value = totol
                            End If
                        End If
                        If j = 3 Then
                            xlRng.Cells(intExcelRowStart, j + 1).value = 100
                        End If
                        If j = 4 Then
                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  " &
                               " ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name," &
                                  " EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl " &
                                  "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                  "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                  "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                  "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                  "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                  "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                  "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                  "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                  "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                  "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                  "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                  "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                  "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                  "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                  "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                  "    and  EVP_MainEvolution.personid = " & dr.Item("personid") &
                                  "   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person.Personcode"

                            Try
                                ds_table.Tables("pointperavr").Clear()
                            Catch ex As Exception

                            End Try

                            Try
                                da.GetDataset(ds_table, sql, "pointperavr", False)
                            Catch ex As Exception
                                sql = sql.Replace("   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )", "")
                                da.GetDataset(ds_table, sql, "pointperavr", False)
                            End Try
                            Dim totol As Double = 0.0
                            If ds_table.Tables("pointperavr").Rows.Count > 1 Then

                                For Each dr1 As DataRow In ds_table.Tables("pointperavr").Rows
                                    totol = If(IsDBNull(dr1.Item("Finalpoint")), 0.0, dr1.Item("Finalpoint")) + totol
                                Next
                                totol = totol / CDec(ds_table.Tables("pointperavr").Rows.Count)

                                sql = "select * from EVM_Grade where set_id is null"
                                Try
                                    ds_table.Tables("EVM_Grade").Clear()
                                Catch ex As Exception

                                End Try

                                Try
                                    da.GetDataset(ds_table, sql, "EVM_Grade", False)
                                Catch ex As Exception

                                End Try
                                Dim ar As New ArrayList
                                Dim totstart, totend As Double
                                For Each dr1 As DataRow In ds_table.Tables("EVM_Grade").Rows
                                    totstart = dr1.Item("gde_startpoint")
                                    totend = dr1.Item("gde_endpoint")

                                    If totol >= totstart And totol <= totend Then
                                        ar.Add(dr1.Item("gde_id"))
                                        ar.Add(dr1.Item("gde_name"))
                                        xlRng.Cells(intExcelRowStart, j + 1).value = dr1.Item("gde_name")
                                        Exit For

                                    End If

                                Next
                            Else
                                Try
                                    xlRng.Cells(intExcelRowStart, j + 1).value = ds_table.Tables("pointperavr").Rows(0).Item("Grade_name")

                                Catch ex As Exception
                                    xlRng.Cells(intExcelRowStart, j + 1).value = 0
                                End Try
                            End If

                        End If
                        If j = 5 Then

                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_CODE,  PNT_Person.Fnamet+'  '+ PNT_Person.LnameT AS fl  " &
                             " ,PNT_Person.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.mev_sumpoint , EVP_MainEvolution.Grade_name, EVP_MainEvolution.mev_id," &
                                " EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl " &
                                "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                "    and  EVP_MainEvolution.personid = " & dr.Item("personid") &
                                "   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person.Personcode"

                            Try
                                ds_table.Tables("Evatotal").Clear()
                            Catch ex As Exception

                            End Try

                            Try
                                da.GetDataset(ds_table, sql, "Evatotal", False)
                                xlRng.Cells(intExcelRowStart, j + 1).value = ds_table.Tables("Evatotal").Rows.Count
                            Catch ex As Exception
                                sql = sql.Replace("   and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )", "")
                                da.GetDataset(ds_table, sql, "Evatotal", False)
                                xlRng.Cells(intExcelRowStart, j + 1).value = ds_table.Tables("Evatotal").Rows.Count
                            End Try
                        End If
                        If j = 6 Then

                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_name,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS fl  " &
                             " ,PNT_Person_1.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name," &
                                " EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl " &
                                "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                "    and  EVP_MainEvolution.personid = " & dr.Item("personid") &
                                "  and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person_1.Personcode"

                            Try
                                ds_table.Tables("perEvatotal").Clear()
                            Catch ex As Exception

                            End Try

                            Try
                                da.GetDataset(ds_table, sql, "perEvatotal", False)
                                Dim set_name As String = ""
                                For Each dr1 As DataRow In ds_table.Tables("perEvatotal").Rows
                                    set_name = set_name & " แบบฟอรม์ประเมิน " & dr1.Item("set_name") & " "
                                Next
                                xlRng.Cells(intExcelRowStart, j + 1).value = set_name
                            Catch ex As Exception

                            End Try
                        End If
                        If j = 7 Then

                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_name,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS fl  " &
                             " ,PNT_Person_1.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name," &
                                " EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl " &
                                "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                "    and  EVP_MainEvolution.personid = " & dr.Item("personid") &
                                "  and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person_1.Personcode"
                            Try
                                ds_table.Tables("perEvatotal").Clear()
                            Catch ex As Exception

                            End Try

                            Try
                                da.GetDataset(ds_table, sql, "perEvatotal", False)
                                Dim set_name As String = ""
                                For Each dr1 As DataRow In ds_table.Tables("perEvatotal").Rows
                                    set_name = set_name & " ผู้ประเมินคือ " & dr1.Item("Personcode") & "  " & dr1.Item("fl") & ""
                                Next
                                xlRng.Cells(intExcelRowStart, j + 1).value = set_name
                            Catch ex As Exception

                            End Try
                        End If
                        If j = 8 Then

                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_name,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS fl  " &
                             " ,PNT_Person_1.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name," &
                                " EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl " &
                                "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                "    and  EVP_MainEvolution.personid = " & dr.Item("personid") &
                                "  and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person_1.Personcode"

                            Try
                                ds_table.Tables("perEvatotal").Clear()
                            Catch ex As Exception

                            End Try

                            Try
                                da.GetDataset(ds_table, sql, "perEvatotal", False)
                                Dim set_name As String = ""
                                For Each dr1 As DataRow In ds_table.Tables("perEvatotal").Rows
                                    set_name = set_name & " คะแนนได้ = " & dr1.Item("Finalpoint") & " "
                                Next
                                xlRng.Cells(intExcelRowStart, j + 1).value = set_name
                            Catch ex As Exception

                            End Try
                        End If
                        If j = 9 Then

                            sql = "SELECT   distinct    PNT_Person.PersonID , EVM_SetEvolution.set_name,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS fl  " &
                             " ,PNT_Person_1.Personcode, EVP_MainEvolution.mev_evl,EVP_MainEvolution.mev_totalpoint, EVP_MainEvolution.Finalpoint , EVP_MainEvolution.Grade_name," &
                                " EVM_SetEvolution.set_CODE,  PNT_Person_1.Fnamet+'  '+ PNT_Person_1.LnameT AS MEVEVl " &
                                "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id        where  EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                "    and  EVP_MainEvolution.personid = " & dr.Item("personid") &
                                "  and (EVM_SetEvolution.everMonth <> 1  or EVM_SetEvolution.everMonth is null )  order by PNT_Person_1.Personcode"

                            Try
                                ds_table.Tables("perEvatotal").Clear()
                            Catch ex As Exception

                            End Try

                            Try
                                da.GetDataset(ds_table, sql, "perEvatotal", False)
                                Dim set_name As String = ""
                                For Each dr1 As DataRow In ds_table.Tables("perEvatotal").Rows
                                    set_name = set_name & " เกรดที่ได้ = " & dr1.Item("Grade_name") & " "
                                Next
                                xlRng.Cells(intExcelRowStart, j + 1).value = set_name
                            Catch ex As Exception

                            End Try
                        End If
                        If i = j Then

                            If introwWrite(1) = j Then
                                sql = "SELECT     sum(EVP_DetailEvolution.dev_point) as ss , sum(EVP_Header_SetEvolution.hes_point) as TT    " &
                                       "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                       "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                       "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                       "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                       "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                       "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                       "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                       "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                       "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                       "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                       "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                       "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                       "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                       "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                       "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                       "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & Convert.ToString(dr.Item("personcode")).Replace("'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Convert.ToString(dr.Item("set_code")).Replace("'", "''") & "'  and EVP_MainEvolution.mev_evl = " & dr.Item("mev_evl") &
                                       "  and EVP_DetailEvolution.dev_point is not null group by EVP_DetailEvolution.dev_pointsum"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception

                                End Try

                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    s1 = 0
                                    s2 = 0
                                    For Each dr11 As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        s1 = dr11.Item("ss") + s1
                                        s2 = dr11.Item("tt") + s2
                                    Next
                                    xlRng.Cells(intExcelRowStart, j + 1).value = da

                                Catch ex As Exception

                                End Try



                            End If

                            If introwWrite(1) = j Then
                                xlRng.Cells(intExcelRowStart, j + 1).value = s1
                            End If
                            If introwWrite(2) = j Then
                                sql = "SELECT     sum(EVP_DetailEvolution.dev_point) as ss , sum(EVP_Header_SetEvolution.hes_point) as TT    " &
                                       "FROM      EVP_MainEvolution EVP_MainEvolution LEFT OUTER JOIN EVM_Month EVM_Month ON " &
                                       "        EVP_MainEvolution.mon_id = EVM_Month.mon_id     LEFT OUTER JOIN EVM_Year EVM_Year ON " &
                                       "        EVP_MainEvolution.yea_id = EVM_Year.yea_id     LEFT OUTER JOIN EVP_DetailEvolution EVP_DetailEvolution ON " &
                                       "        EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person ON " &
                                       "        EVP_MainEvolution.PersonID = PNT_Person.PersonID     LEFT OUTER JOIN EVM_SetEvolution EVM_SetEvolution ON " &
                                       "        EVP_MainEvolution.set_id = EVM_SetEvolution.set_id     LEFT OUTER JOIN EVP_Leave EVP_Leave ON " &
                                       "        EVP_MainEvolution.mev_id = EVP_Leave.mev_id     LEFT OUTER JOIN PNT_Person PNT_Person_1 ON " &
                                       "        EVP_MainEvolution.mev_evl = PNT_Person_1.PersonID     LEFT OUTER JOIN EVM_Grade EVM_Grade ON " &
                                       "        EVP_MainEvolution.gde_id = EVM_Grade.gde_id     LEFT OUTER JOIN PNM_Position PNM_Position ON " &
                                       "        PNT_Person.PositionID = PNM_Position.PositionID     LEFT OUTER JOIN PNM_Initial PNM_Initial ON " &
                                       "        PNT_Person.InitialID = PNM_Initial.InitialID     LEFT OUTER JOIN PNM_Initial PNM_Initial_1 ON " &
                                       "        PNT_Person_1.InitialID = PNM_Initial_1.InitialID     LEFT OUTER JOIN EVP_Header_SetEvolution EVP_Header_SetEvolution ON " &
                                       "        EVP_DetailEvolution.hes_id = EVP_Header_SetEvolution.hes_id     LEFT OUTER JOIN PNM_Cmb1 PNM_Cmb1 ON " &
                                       "        PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID     LEFT OUTER JOIN EVM_EvolutionHeader EVM_EvolutionHeader ON " &
                                       "        EVP_Header_SetEvolution.hev_id = EVM_EvolutionHeader.hev_id         where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & CmbYear.Value &
                                       "   and EVP_MainEvolution.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and pnt_person.personcode  =   '" & Convert.ToString(dr.Item("personcode")).Replace("'", "''") & "'  and EVM_SetEvolution.set_CODE = '" & Convert.ToString(dr.Item("set_code")).Replace("'", "''") & "'  and EVP_MainEvolution.mev_evl = " & dr.Item("mev_evl") &
                                       "  and EVP_DetailEvolution.dev_point is not null group by EVP_DetailEvolution.dev_pointsum"
                                Try
                                    ds_table.Tables("rowSumpoint").Clear()
                                Catch ex As Exception

                                End Try

                                Try
                                    da.GetDataset(ds_table, sql, "rowSumpoint", False)
                                    s1 = 0
                                    s2 = 0
                                    For Each dr11 As DataRow In ds_table.Tables("rowSumpoint").Rows
                                        s1 = dr11.Item("ss") + s1
                                        s2 = dr11.Item("tt") + s2
                                    Next
                                    xlRng.Cells(intExcelRowStart, j + 1).value = da

                                Catch ex As Exception

                                End Try
                                xlRng.Cells(intExcelRowStart, j + 1).value = s2
                            End If
                            If introwWrite(3) = j Then
                                xlRng.Cells(intExcelRowStart, j + 1).value = dr.Item("Set_code")
                            End If
                            If introwWrite(4) = j Then
                                xlRng.Cells(intExcelRowStart, j + 1).value = dr.Item("Strengthsmemo")

                            End If
                            If introwWrite(5) = j Then
                                xlRng.Cells(intExcelRowStart, j + 1).value = dr.Item("Nexttimememo")

                            End If
                            If introwWrite(6) = j Then
                                xlRng.Cells(intExcelRowStart, j + 1).value = dr.Item("Competencymemo")

                            End If
                            If introwWrite(7) = j Then
                                xlRng.Cells(intExcelRowStart, j + 1).value = dr.Item("Kpimemo")

                            End If
                            If introwWrite(8) = j Then
                                xlRng.Cells(intExcelRowStart, j + 1).value = dr.Item("mev_remark")

                            End If


                            If introwWrite(9) = j Then

                                sql = " SELECT   personcode    as  t FROM   pnt_person  where personid  = " & dr.Item("mev_evl") & ""

                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)

                                xlRng.Cells(intExcelRowStart, j + 1).value = "'" & CStr(ds_table.Tables("EVL").Rows(0).Item("T").Trim.PadLeft(CInt(TextBox8.Text), "0"))
                            End If

                            If introwWrite(10) = j Then
                                sql = " SELECT fnamet +'   '+   lnamet   as  t FROM   pnt_person  where personid  = " & dr.Item("mev_evl") & ""

                                Try
                                    ds_table.Tables("EVL").Clear()
                                Catch ex As Exception

                                End Try
                                da.GetDataset(ds_table, sql, "EVL", False)
                                xlRng.Cells(intExcelRowStart, j + 1).value = ds_table.Tables("EVL").Rows(0).Item("T")
                            End If

                        End If

                    End If
                    intExcelRowStart = intExcelRowStart + 1


                Next

                Try

                    i = j + 2
                    introwWrite(0) = i
                    introwWrite(1) = introwWrite(0) + 1
                    introwWrite(2) = introwWrite(1) + 1
                    introwWrite(3) = introwWrite(2) + 1
                    introwWrite(4) = introwWrite(3) + 1
                    introwWrite(5) = introwWrite(4) + 1
                    introwWrite(6) = introwWrite(5) + 1
                    introwWrite(7) = introwWrite(6) + 1
                    introwWrite(8) = introwWrite(7) + 1
                    introwWrite(9) = introwWrite(8) + 1
                    introwWrite(10) = introwWrite(9) + 1
                    intExcelRowStart = 2
                Catch ex As Exception
                    intExcelRowStart = 2
                End Try
                o = o + 1
                j = j + 1

            Next m


            Try
                xlApp.Visible = True
            Catch ex As Exception

            End Try
            XtraProgressBar1.Visible = False

        Catch ex1 As Exception
            MsgBox(Err.Description)
            Try
                If Not xlApp.Visible Then
                    xlApp.DisplayAlerts = False
                    xlApp.Quit()
                End If
            Catch ex As Exception

            End Try
        End Try
        GroupBox4.Visible = False
        Try
            If xlRng IsNot Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlRng)
            If xlSheet IsNot Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheet)
            If xlBook IsNot Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBook)
            System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
        Catch ex As Exception
        End Try


    End Sub


End Class
