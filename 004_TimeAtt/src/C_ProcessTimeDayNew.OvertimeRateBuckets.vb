' Builds a day's six overtime totals, OTH1 to OTH6, from the per-rate parts in Process_in_Day,
' then reshapes them by process type and prices the break extra. The order is fixed: type-specific
' edits of the A, B and HH parts come first, then summing into OTH1 to OTH6, an optional merge
' into OTH6, minutes from the first CalOTAll row for the date, rounding through Cut_OT unless a
' cut flag skips it, the small-total merge, and finally OTH6B and the shift-based specials. Every
' step reads and writes shared state (Process_in_Day, Shift_in_Day1, drEmp, drCutTime, ds_Table,
' LoginTime), so each one sees what the earlier steps left, and the GoTo labels decide which steps
' run. Option Compare Text makes the string tests below ignore letter case, including TypeOT =
' "N", the "CAR" code and the InStr shift lookups.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Returns nothing and works only by changing Process_in_Day. Tdate is used only to pick the
    ''' special-OT rows by Date_OTSpecial. Several branches leave early through Exit Sub. These are
    ''' CAR employees under case process 6, the rejection checks for type 322, and the shift-marker
    ''' checks for the P231 type. Everything after each of those exits is skipped, including the
    ''' break payment.
    ''' </summary>
    Public Sub CalOTAll(ByVal Tdate As Date)
        '//  Call Command OT All 
        '//  2012/02/23
        '//  2012/12/10  โอทีพิเศษ
        '//  2013/11/01
        Dim a As Double
        ' Jagged array in which only slots 1 to 6 are filled. Each slot holds one special-OT
        ' column split on ":" into hour text (0) and minute text (1).
        Dim S_OT(6)() As String
        ' Runs PRIROVEXCutOT first, before any part is summed into the OTH totals.
        If LoginTime.TypeProcess = 4 Then
            PRIROVEXCutOT()
        End If

        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            ' The break cut runs only when both food-time fields are positive. If either one is 0
            ' or negative, the parts are left as they are.
            If Shift_in_Day1.FoodMMthD > 0 And Shift_in_Day1.FoodMMthM > 0 Then
                CutOT_BreakBeltalio()
            End If
        End If

        ' Only parts 1 to 5 go through CallOTIxvetra. Part 6 of A, B and HH keeps its value.
        If LoginTime.TypeProcess = 36 Then
            Process_in_Day.OTA1 = CallOTIxvetra(Process_in_Day.OTA1)
            Process_in_Day.OTA2 = CallOTIxvetra(Process_in_Day.OTA2)
            Process_in_Day.OTA3 = CallOTIxvetra(Process_in_Day.OTA3)
            Process_in_Day.OTA4 = CallOTIxvetra(Process_in_Day.OTA4)
            Process_in_Day.OTA5 = CallOTIxvetra(Process_in_Day.OTA5)
            Process_in_Day.OTB1 = CallOTIxvetra(Process_in_Day.OTB1)
            Process_in_Day.OTB2 = CallOTIxvetra(Process_in_Day.OTB2)
            Process_in_Day.OTB3 = CallOTIxvetra(Process_in_Day.OTB3)
            Process_in_Day.OTB4 = CallOTIxvetra(Process_in_Day.OTB4)
            Process_in_Day.OTB5 = CallOTIxvetra(Process_in_Day.OTB5)
            Process_in_Day.OTHH1 = CallOTIxvetra(Process_in_Day.OTHH1)
            Process_in_Day.OTHH2 = CallOTIxvetra(Process_in_Day.OTHH2)
            Process_in_Day.OTHH3 = CallOTIxvetra(Process_in_Day.OTHH3)
            Process_in_Day.OTHH4 = CallOTIxvetra(Process_in_Day.OTHH4)
            Process_in_Day.OTHH5 = CallOTIxvetra(Process_in_Day.OTHH5)
        End If

        If LoginTime.TypeProcess = 53 Then
            ' Runs only when the B parts together reach 180 minutes. The day or night extra is
            ' then added to OTB2 and OTB5, each only if that part alone is at least 180. Example:
            ' OTB2 = 200 and Day_OT_VelnoRio = 30 gives OTB2 = 230.
            If Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 >= 180 Then
                ' Val on the field joined with "" turns a null or empty column into 0, which
                ' switches the extra off. Day_or_Night picks the column: 1 uses the day field and
                ' 2 uses the night field. Any other value adds nothing. The OTB5 test does not
                ' depend on whether OTB2 was raised.
                If Val(drEmp.Item("Day_OT_VelnoRio") & "") > 0 And Shift_in_Day1.Day_or_Night = 1 Then '//กะกลางวัน
                    If Process_in_Day.OTB2 >= 180 Then
                        Process_in_Day.OTB2 += Val(drEmp.Item("Day_OT_VelnoRio") & "")
                    End If
                    If Process_in_Day.OTB5 >= 180 Then
                        Process_in_Day.OTB5 += Val(drEmp.Item("Day_OT_VelnoRio") & "")
                    End If
                End If
                If Val(drEmp.Item("Night_OT_VelnoRio") & "") > 0 And Shift_in_Day1.Day_or_Night = 2 Then '//กะกลางคืน
                    If Process_in_Day.OTB2 >= 180 Then
                        Process_in_Day.OTB2 += Val(drEmp.Item("Night_OT_VelnoRio") & "")
                    End If
                    If Process_in_Day.OTB5 >= 180 Then
                        Process_in_Day.OTB5 += Val(drEmp.Item("Night_OT_VelnoRio") & "")
                    End If
                End If
            End If
        End If

        ' CutOTAB runs for types 28, the P128 type, 286 and 51 only on days whose TypeOT is "N".
        ' Type 121 runs it on every day. It runs before the parts are summed into OTH1 to OTH6
        ' just below.
        If LoginTime.TypeProcess = 28 And Process_in_Day.TypeOT = "N" Then
            CutOTAB() '//ตัดOTH6
        End If
        If LoginTime.TypeProcess = EmName_VB.P128_Apex And Process_in_Day.TypeOT = "N" Then
            CutOTAB() '//ตัดOTH6
        End If
        If LoginTime.TypeProcess = 286 And Process_in_Day.TypeOT = "N" Then
            CutOTAB() '//ตัดOTH6
        End If
        If LoginTime.TypeProcess = 121 Then
            CutOTAB() '//ตัดOTH6
        End If
        If LoginTime.TypeProcess = 51 And Process_in_Day.TypeOT = "N" Then
            CutOTAB() '//ตัดOTH6
        End If

        ' Each rate total is the sum of its A, B and HH parts. Example: OTA1 = 30, OTB1 = 90 and
        ' OTHH1 = 0 give OTH1 = 120. Later branches for type 332 and the CAR case rebuild these
        ' same sums after rounding the parts.
        Process_in_Day.OTH1 = Process_in_Day.OTA1 + Process_in_Day.OTB1 + Process_in_Day.OTHH1
        Process_in_Day.OTH2 = Process_in_Day.OTA2 + Process_in_Day.OTB2 + Process_in_Day.OTHH2
        Process_in_Day.OTH3 = Process_in_Day.OTA3 + Process_in_Day.OTB3 + Process_in_Day.OTHH3
        Process_in_Day.OTH4 = Process_in_Day.OTA4 + Process_in_Day.OTB4 + Process_in_Day.OTHH4
        Process_in_Day.OTH5 = Process_in_Day.OTA5 + Process_in_Day.OTB5 + Process_in_Day.OTHH5
        Process_in_Day.OTH6 = Process_in_Day.OTA6 + Process_in_Day.OTB6 + Process_in_Day.OTHH6
        Process_in_Day.OT_HB = Process_in_Day.OT_AB + Process_in_Day.OT_BB + Process_in_Day.OT_HHB

        ' The break amount OTH6B is kept only for type 108 when a clock-out time exists. Otherwise
        ' it is reset to 0 here, and the CK_OTPayB block further down may set it again.
        If LoginTime.TypeProcess = 108 And Process_in_Day.Time_Out <> Nothing Then
        Else
            Process_in_Day.OTH6B = 0
        End If

        ' Totals below zero are raised to 0, so that the merge, rounding and threshold steps that
        ' follow never start from a negative figure.
        If Process_in_Day.OTH1 < 0 Then
            Process_in_Day.OTH1 = 0
        End If
        If Process_in_Day.OTH2 < 0 Then
            Process_in_Day.OTH2 = 0
        End If
        If Process_in_Day.OTH3 < 0 Then
            Process_in_Day.OTH3 = 0
        End If
        If Process_in_Day.OTH4 < 0 Then
            Process_in_Day.OTH4 = 0
        End If
        If Process_in_Day.OTH5 < 0 Then
            Process_in_Day.OTH5 = 0
        End If
        If Process_in_Day.OTH6 < 0 Then
            Process_in_Day.OTH6 = 0
        End If

        ' When CK_TotalOT6ALL is set, every minute is moved into OTH6. Example: OTH1 = 60, OTH3 =
        ' 30 and OTH6 = 0 give OTH6 = 90 and OTH1 to OTH5 = 0. If the flag is null or missing, the
        ' comparison throws, the empty Catch swallows it, and the totals stay split.
        Try
            If drEmp.Item("CK_TotalOT6ALL") = True Then
                Process_in_Day.OTH6 = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6
                Process_in_Day.OTH1 = 0
                Process_in_Day.OTH2 = 0
                Process_in_Day.OTH3 = 0
                Process_in_Day.OTH4 = 0
                Process_in_Day.OTH5 = 0
            End If
        Catch ex As Exception
        End Try

        ' For type 138, Cal_OTBang runs only when the employee's ck3G2S flag is True. It runs
        ' after the totals and the OTH6 merge are in place.
        If LoginTime.TypeProcess = 138 Then '// 3G2S
            If drEmp.Item("ck3G2S") = True Then
                Cal_OTBang()
            End If
        End If

        Select Case LoginTime.TypeProcess
            Case 332
                ' Type 332 on "N" days rebuilds the totals from rounded A and B parts. A part of 1
                ' to 59 minutes is dropped. Any other part keeps its whole hours plus Cut_OT of
                ' its leftover minutes. Example: OTA1 = 45 becomes 0, and OTA1 = 130 becomes 120 +
                ' Cut_OT(10). HH parts are not rounded.
                If Process_in_Day.TypeOT = "N" Then

                    Process_in_Day.OTH1 = 0
                    Process_in_Day.OTH2 = 0
                    Process_in_Day.OTH3 = 0
                    Process_in_Day.OTH4 = 0
                    Process_in_Day.OTH5 = 0
                    Process_in_Day.OTH6 = 0

                    '//A 
                    If Process_in_Day.OTA1 >= 1 And Process_in_Day.OTA1 <= 59 Then
                        Process_in_Day.OTA1 = 0
                    End If

                    If Process_in_Day.OTA2 >= 1 And Process_in_Day.OTA2 <= 59 Then
                        Process_in_Day.OTA2 = 0
                    End If

                    If Process_in_Day.OTA3 >= 1 And Process_in_Day.OTA3 <= 59 Then
                        Process_in_Day.OTA3 = 0
                    End If

                    If Process_in_Day.OTA4 >= 1 And Process_in_Day.OTA4 <= 59 Then
                        Process_in_Day.OTA4 = 0
                    End If

                    If Process_in_Day.OTA5 >= 1 And Process_in_Day.OTA5 <= 59 Then
                        Process_in_Day.OTA5 = 0
                    End If

                    If Process_in_Day.OTA6 >= 1 And Process_in_Day.OTA6 <= 59 Then
                        Process_in_Day.OTA6 = 0
                    End If

                    ' Whole hours stay, and only the minutes past the hour go through Cut_OT. A
                    ' part of 0 becomes Cut_OT(0).
                    Process_in_Day.OTA1 = Process_in_Day.OTA1 - Process_in_Day.OTA1 Mod 60 + Cut_OT(Process_in_Day.OTA1 Mod 60)
                    Process_in_Day.OTA2 = Process_in_Day.OTA2 - Process_in_Day.OTA2 Mod 60 + Cut_OT(Process_in_Day.OTA2 Mod 60)
                    Process_in_Day.OTA3 = Process_in_Day.OTA3 - Process_in_Day.OTA3 Mod 60 + Cut_OT(Process_in_Day.OTA3 Mod 60)
                    Process_in_Day.OTA4 = Process_in_Day.OTA4 - Process_in_Day.OTA4 Mod 60 + Cut_OT(Process_in_Day.OTA4 Mod 60)
                    Process_in_Day.OTA5 = Process_in_Day.OTA5 - Process_in_Day.OTA5 Mod 60 + Cut_OT(Process_in_Day.OTA5 Mod 60)
                    Process_in_Day.OTA6 = Process_in_Day.OTA6 - Process_in_Day.OTA6 Mod 60 + Cut_OT(Process_in_Day.OTA6 Mod 60)

                    '//B  
                    If Process_in_Day.OTB1 >= 1 And Process_in_Day.OTB1 <= 59 Then
                        Process_in_Day.OTB1 = 0
                    End If

                    If Process_in_Day.OTB2 >= 1 And Process_in_Day.OTB2 <= 59 Then
                        Process_in_Day.OTB2 = 0
                    End If

                    If Process_in_Day.OTB3 >= 1 And Process_in_Day.OTB3 <= 59 Then
                        Process_in_Day.OTB3 = 0
                    End If

                    If Process_in_Day.OTB4 >= 1 And Process_in_Day.OTB4 <= 59 Then
                        Process_in_Day.OTB4 = 0
                    End If

                    If Process_in_Day.OTB5 >= 1 And Process_in_Day.OTB5 <= 59 Then
                        Process_in_Day.OTB5 = 0
                    End If

                    If Process_in_Day.OTB6 >= 1 And Process_in_Day.OTB6 <= 59 Then
                        Process_in_Day.OTB6 = 0
                    End If

                    Process_in_Day.OTB1 = Process_in_Day.OTB1 - Process_in_Day.OTB1 Mod 60 + Cut_OT(Process_in_Day.OTB1 Mod 60)
                    Process_in_Day.OTB2 = Process_in_Day.OTB2 - Process_in_Day.OTB2 Mod 60 + Cut_OT(Process_in_Day.OTB2 Mod 60)
                    Process_in_Day.OTB3 = Process_in_Day.OTB3 - Process_in_Day.OTB3 Mod 60 + Cut_OT(Process_in_Day.OTB3 Mod 60)
                    Process_in_Day.OTB4 = Process_in_Day.OTB4 - Process_in_Day.OTB4 Mod 60 + Cut_OT(Process_in_Day.OTB4 Mod 60)
                    Process_in_Day.OTB5 = Process_in_Day.OTB5 - Process_in_Day.OTB5 Mod 60 + Cut_OT(Process_in_Day.OTB5 Mod 60)
                    Process_in_Day.OTB6 = Process_in_Day.OTB6 - Process_in_Day.OTB6 Mod 60 + Cut_OT(Process_in_Day.OTB6 Mod 60)

                    ' The totals are recomputed from the rounded parts, which replaces the zeros
                    ' set at the start of this branch.
                    Process_in_Day.OTH1 = Process_in_Day.OTA1 + Process_in_Day.OTB1 + Process_in_Day.OTHH1
                    Process_in_Day.OTH2 = Process_in_Day.OTA2 + Process_in_Day.OTB2 + Process_in_Day.OTHH2
                    Process_in_Day.OTH3 = Process_in_Day.OTA3 + Process_in_Day.OTB3 + Process_in_Day.OTHH3
                    Process_in_Day.OTH4 = Process_in_Day.OTA4 + Process_in_Day.OTB4 + Process_in_Day.OTHH4
                    Process_in_Day.OTH5 = Process_in_Day.OTA5 + Process_in_Day.OTB5 + Process_in_Day.OTHH5
                    Process_in_Day.OTH6 = Process_in_Day.OTA6 + Process_in_Day.OTB6 + Process_in_Day.OTHH6
                    Process_in_Day.OT_HB = Process_in_Day.OT_AB + Process_in_Day.OT_BB + Process_in_Day.OT_HHB
                End If
                ' The OTH6 merge is applied again because the rebuild above refills OTH1 to OTH5
                ' from the parts. On days where no rebuild happened, OTH1 to OTH5 are already 0 if
                ' the first merge ran, so repeating it leaves OTH6 unchanged.
                Try
                    If drEmp.Item("CK_TotalOT6ALL") = True Then
                        Process_in_Day.OTH6 = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6
                        Process_in_Day.OTH1 = 0
                        Process_in_Day.OTH2 = 0
                        Process_in_Day.OTH3 = 0
                        Process_in_Day.OTH4 = 0
                        Process_in_Day.OTH5 = 0
                    End If
                Catch ex As Exception
                End Try

            Case Else
        End Select

        ' Case process 6 looks up the employee's type row in PNM_EmpType. Only the first row that
        ' passes the filter is checked for the CAR code. Other employee types fall through to the
        ' normal flow.
        Select Case M_Declared.LoginTime.C_HR_Openspace.C_DorbeLioCaseProcess
            Case 6
                Dim drw As DataView = New DataView(ds_Table.Tables("PNM_EmpType"))
                drw.Sort = "EmpTypeID"
                ' The filter is built by joining text with the employee's EmpTypeID, so the view
                ' holds only rows with that id.
                drw.RowFilter = "EmpTypeID = " & drEmp.Item("EmpTypeID") '// 20120827 


                If drw.Count > 0 Then
                    If drw.Item(0).Item("EmpTypeCode") & "" = "CAR" Then '// ขับรถเหมาคัน

                        ' On "N" days every A and B part goes through Cut_OT_H_one on its own, and
                        ' the totals are then rebuilt from the results. HH parts pass through
                        ' unchanged.
                        If Process_in_Day.TypeOT = "N" Then
                            Process_in_Day.OTH1 = 0
                            Process_in_Day.OTH2 = 0
                            Process_in_Day.OTH3 = 0
                            Process_in_Day.OTH4 = 0
                            Process_in_Day.OTH5 = 0
                            Process_in_Day.OTH6 = 0
                            Process_in_Day.OTA1 = Cut_OT_H_one(Process_in_Day.OTA1)
                            Process_in_Day.OTA2 = Cut_OT_H_one(Process_in_Day.OTA2)
                            Process_in_Day.OTA3 = Cut_OT_H_one(Process_in_Day.OTA3)
                            Process_in_Day.OTA4 = Cut_OT_H_one(Process_in_Day.OTA4)
                            Process_in_Day.OTA5 = Cut_OT_H_one(Process_in_Day.OTA5)
                            Process_in_Day.OTA6 = Cut_OT_H_one(Process_in_Day.OTA6)
                            Process_in_Day.OTB1 = Cut_OT_H_one(Process_in_Day.OTB1)
                            Process_in_Day.OTB2 = Cut_OT_H_one(Process_in_Day.OTB2)
                            Process_in_Day.OTB3 = Cut_OT_H_one(Process_in_Day.OTB3)
                            Process_in_Day.OTB4 = Cut_OT_H_one(Process_in_Day.OTB4)
                            Process_in_Day.OTB5 = Cut_OT_H_one(Process_in_Day.OTB5)
                            Process_in_Day.OTB6 = Cut_OT_H_one(Process_in_Day.OTB6)
                            Process_in_Day.OTH1 = Process_in_Day.OTA1 + Process_in_Day.OTB1 + Process_in_Day.OTHH1
                            Process_in_Day.OTH2 = Process_in_Day.OTA2 + Process_in_Day.OTB2 + Process_in_Day.OTHH2
                            Process_in_Day.OTH3 = Process_in_Day.OTA3 + Process_in_Day.OTB3 + Process_in_Day.OTHH3
                            Process_in_Day.OTH4 = Process_in_Day.OTA4 + Process_in_Day.OTB4 + Process_in_Day.OTHH4
                            Process_in_Day.OTH5 = Process_in_Day.OTA5 + Process_in_Day.OTB5 + Process_in_Day.OTHH5
                            Process_in_Day.OTH6 = Process_in_Day.OTA6 + Process_in_Day.OTB6 + Process_in_Day.OTHH6
                            Process_in_Day.OT_HB = Process_in_Day.OT_AB + Process_in_Day.OT_BB + Process_in_Day.OT_HHB
                        Else
                            Process_in_Day.OTH1 = 0
                            Process_in_Day.OTH2 = 0
                            Process_in_Day.OTH3 = 0
                            Process_in_Day.OTH4 = 0
                            Process_in_Day.OTH5 = 0
                            Process_in_Day.OTH6 = 0
                            Process_in_Day.OTA1 = Process_in_Day.OTA1 - Process_in_Day.OTA_I1
                            Process_in_Day.OTA2 = Process_in_Day.OTA2 - Process_in_Day.OTA_I2
                            Process_in_Day.OTA3 = Process_in_Day.OTA3 - Process_in_Day.OTA_I3
                            Process_in_Day.OTA4 = Process_in_Day.OTA4 - Process_in_Day.OTA_I4
                            Process_in_Day.OTA5 = Process_in_Day.OTA5 - Process_in_Day.OTA_I5
                            Process_in_Day.OTA6 = Process_in_Day.OTA6 - Process_in_Day.OTA_I6
                            Process_in_Day.OTA_I1 = Cut_OT_H_one(Process_in_Day.OTA_I1)
                            Process_in_Day.OTA_I2 = Cut_OT_H_one(Process_in_Day.OTA_I2)
                            Process_in_Day.OTA_I3 = Cut_OT_H_one(Process_in_Day.OTA_I3)
                            Process_in_Day.OTA_I4 = Cut_OT_H_one(Process_in_Day.OTA_I4)
                            Process_in_Day.OTA_I5 = Cut_OT_H_one(Process_in_Day.OTA_I5)
                            Process_in_Day.OTA_I6 = Cut_OT_H_one(Process_in_Day.OTA_I6)
                            Process_in_Day.OTA1 = Cut_OT_H_one(Process_in_Day.OTA1)
                            Process_in_Day.OTA2 = Cut_OT_H_one(Process_in_Day.OTA2)
                            Process_in_Day.OTA3 = Cut_OT_H_one(Process_in_Day.OTA3)
                            Process_in_Day.OTA4 = Cut_OT_H_one(Process_in_Day.OTA4)
                            Process_in_Day.OTA5 = Cut_OT_H_one(Process_in_Day.OTA5)
                            Process_in_Day.OTA6 = Cut_OT_H_one(Process_in_Day.OTA6)
                            Process_in_Day.OTB1 = Cut_OT_H_one(Process_in_Day.OTB1)
                            Process_in_Day.OTB2 = Cut_OT_H_one(Process_in_Day.OTB2)
                            Process_in_Day.OTB3 = Cut_OT_H_one(Process_in_Day.OTB3)
                            Process_in_Day.OTB4 = Cut_OT_H_one(Process_in_Day.OTB4)
                            Process_in_Day.OTB5 = Cut_OT_H_one(Process_in_Day.OTB5)
                            Process_in_Day.OTB6 = Cut_OT_H_one(Process_in_Day.OTB6)
                            Process_in_Day.OTH1 = Process_in_Day.OTA1 + Process_in_Day.OTB1 + Process_in_Day.OTHH1 + Process_in_Day.OTA_I1
                            Process_in_Day.OTH2 = Process_in_Day.OTA2 + Process_in_Day.OTB2 + Process_in_Day.OTHH2 + Process_in_Day.OTA_I2
                            Process_in_Day.OTH3 = Process_in_Day.OTA3 + Process_in_Day.OTB3 + Process_in_Day.OTHH3 + Process_in_Day.OTA_I3
                            Process_in_Day.OTH4 = Process_in_Day.OTA4 + Process_in_Day.OTB4 + Process_in_Day.OTHH4 + Process_in_Day.OTA_I4
                            Process_in_Day.OTH5 = Process_in_Day.OTA5 + Process_in_Day.OTB5 + Process_in_Day.OTHH5 + Process_in_Day.OTA_I5
                            Process_in_Day.OTH6 = Process_in_Day.OTA6 + Process_in_Day.OTB6 + Process_in_Day.OTHH6 + Process_in_Day.OTA_I6
                            Process_in_Day.OT_HB = Process_in_Day.OT_AB + Process_in_Day.OT_BB + Process_in_Day.OT_HHB
                        End If
                        ' CAR employees leave here. The special-OT rows, the cut-flag rounding,
                        ' the small-total merge, OTH6B and every later special never run for them.
                        Exit Sub


                    End If
                End If
            Case Else
        End Select

        ' Type 237 skips the special-OT rows on every "N" day. On other days it skips them only
        ' when there is neither a clock-in nor a clock-out. Rounding still runs after JumpHere.
        If LoginTime.TypeProcess = 237 Then
            If Process_in_Day.TypeOT <> "N" Then
                If Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing Then
                    GoTo JumpHere
                End If
            Else
                GoTo JumpHere
            End If
        End If
        ' The first shift of the day takes rows where CK_ShiftOrder2 is not '2' or is null. Any
        ' other shift order takes only rows marked '2'. The date goes through ConvertDateF into
        ' the filter text.
        If Process_in_Day.OrderShift_in_day = "1" Then
            sqlStr = "  ( Date_OTSpecial  = '" & ConvertDateF(Tdate) & "')  and ( CK_ShiftOrder2 <> '2' or   CK_ShiftOrder2 is null )"
        Else
            sqlStr = "  ( Date_OTSpecial  = '" & ConvertDateF(Tdate) & "')   and  CK_ShiftOrder2 ='2'  "
            dra = ds_Table.Tables("CalOTAll").Select(sqlStr)
        End If
        dra = ds_Table.Tables("CalOTAll").Select(sqlStr)

        ' Only the first matching row is used. When no row matches, the code jumps past the minute
        ' additions, so the totals keep their current values.
        If dra.Length > 0 Then
            dr = dra(0)
            ' Food, shift-wage and special amounts are added onto what the day already holds, not
            ' put in its place.
            Process_in_Day.Day_FoodOT += dr.Item("OT_Food")
            Process_in_Day.Day_WagesOT += dr.Item("OT_Shift")
            Process_in_Day.Day_Special += dr.Item("OT_Special")

            For a = 1 To 6
                ' Each OT column holds hours and minutes joined by ":". Splitting gives the hour
                ' text in slot 0 and the minute text in slot 1.
                S_OT(a) = Split(dr.Item("OT" & a), ":")
                ' A minus sign makes the minutes negative as well, so the whole value is
                ' subtracted. Example: "-1:30" gives -60 + -30 = -90. Without this step it would
                ' give -60 + 30 = -30.
                If InStr(dr.Item("OT" & a) & "", "-") > 0 Then
                    S_OT(a)(1) = -1 * Val(S_OT(a)(1) & "")
                End If
            Next

            If LoginTime.TypeProcess = 267 Then
                ' The job id is copied only for type 267, and only when the row holds a positive
                ' id.
                If Val(dr.Item("ID_JobOT") & "") > 0 Then
                    Process_in_Day.ID_JobOT = Val(dr.Item("ID_JobOT") & "")
                End If
            End If

        Else
            GoTo JumpHere
        End If

        ' Type 309 zeroes every hour and minute slot. The row's food, wage and special amounts
        ' above are still added, but its OT minutes add nothing.
        If LoginTime.TypeProcess = 309 Then
            For a = 1 To 6
                Try
                    S_OT(a)(0) = 0
                    S_OT(a)(1) = 0
                Catch ex As Exception
                End Try
            Next
        End If

        ' Adds hours times 60 plus minutes to each total. Example: "2:15" in OT1 adds 135 to OTH1.
        Process_in_Day.OTH1 = Process_in_Day.OTH1 + (Val(S_OT(1)(0) * 60) + Val(S_OT(1)(1)))
        Process_in_Day.OTH2 = Process_in_Day.OTH2 + (Val(S_OT(2)(0) * 60) + Val(S_OT(2)(1)))
        Process_in_Day.OTH3 = Process_in_Day.OTH3 + (Val(S_OT(3)(0) * 60) + Val(S_OT(3)(1)))
        Process_in_Day.OTH4 = Process_in_Day.OTH4 + (Val(S_OT(4)(0) * 60) + Val(S_OT(4)(1)))
        Process_in_Day.OTH5 = Process_in_Day.OTH5 + (Val(S_OT(5)(0) * 60) + Val(S_OT(5)(1)))
        Process_in_Day.OTH6 = Process_in_Day.OTH6 + (Val(S_OT(6)(0) * 60) + Val(S_OT(6)(1)))

JumpHere:

        If LoginTime.TypeProcess = 13 Then
        End If

        ' When the cut table's Ck_CutOT is False, the whole rounding block is skipped and the
        ' totals stay exact. When it is True, an employee whose own Ck_CutOT is True also skips to
        ' JumpHere1. A null employee flag counts as not set.
        If drCutTime.Item("Ck_CutOT") = False Then '//ตัดชั่วโมง ไม่รับ OT or All

        Else
            If IsDBNull(drEmp.Item("Ck_CutOT")) Then

            Else
                If drEmp.Item("Ck_CutOT") = True Then GoTo JumpHere1
            End If
            ' For the P18 type on days other than "N", OTH6 is added to the first of OTH1 to OTH4
            ' that is positive. OTH6 itself is not cleared, and OTH5 never receives it. Both
            ' rounding branches below leave OTH6 unrounded for this type.
            If LoginTime.TypeProcess = EmName_VB.P18_BELMETEC And Process_in_Day.OTH6 > 0 And Process_in_Day.TypeOT <> "N" Then
                If Process_in_Day.OTH1 > 0 Then '//บุคคลประจำ
                    Process_in_Day.OTH1 += Process_in_Day.OTH6
                ElseIf Process_in_Day.OTH2 > 0 Then
                    Process_in_Day.OTH2 += Process_in_Day.OTH6
                ElseIf Process_in_Day.OTH3 > 0 Then
                    Process_in_Day.OTH3 += Process_in_Day.OTH6
                ElseIf Process_in_Day.OTH4 > 0 Then
                    Process_in_Day.OTH4 += Process_in_Day.OTH6
                Else
                End If
            End If

            ' A null CutOTAgility is written back into drEmp as False, so later reads of that row
            ' see False. Dec_OT_Agility then runs, and any total of 1 to 49 minutes among OTH1 to
            ' OTH5 is dropped. Example: 45 becomes 0 and 50 stays. OTH6 is not tested.
            If LoginTime.TypeProcess = 64 Then
                If IsDBNull(drEmp.Item("CutOTAgility")) Then drEmp.Item("CutOTAgility") = False
                If drEmp.Item("CutOTAgility") = False Then
                    Dec_OT_Agility()
                    If Process_in_Day.OTH1 >= 1 And Process_in_Day.OTH1 <= 49 Then
                        Process_in_Day.OTH1 = 0
                    End If
                    If Process_in_Day.OTH2 >= 1 And Process_in_Day.OTH2 <= 49 Then
                        Process_in_Day.OTH2 = 0
                    End If
                    If Process_in_Day.OTH3 >= 1 And Process_in_Day.OTH3 <= 49 Then
                        Process_in_Day.OTH3 = 0
                    End If
                    If Process_in_Day.OTH4 >= 1 And Process_in_Day.OTH4 <= 49 Then
                        Process_in_Day.OTH4 = 0
                    End If
                    If Process_in_Day.OTH5 >= 1 And Process_in_Day.OTH5 <= 49 Then
                        Process_in_Day.OTH5 = 0
                    End If
                End If
            End If

            ' Types P128, 51 and 286 skip all rounding on "N" days. These are the same types and
            ' days that ran CutOTAB before the totals were built.
            If LoginTime.TypeProcess = EmName_VB.P128_Apex And Process_in_Day.TypeOT = "N" Then
                GoTo JumpHere1
            End If
            If LoginTime.TypeProcess = 51 And Process_in_Day.TypeOT = "N" Then
                GoTo JumpHere1
            End If
            If LoginTime.TypeProcess = 286 And Process_in_Day.TypeOT = "N" Then
                GoTo JumpHere1
            End If

            ' Type 200 drops every total of 59 minutes or less, including OTH6. Because the totals
            ' were floored at 0 earlier, this only clears values from 0 to 59.
            If LoginTime.TypeProcess = 200 Then
                If Process_in_Day.OTH1 <= 59 Then
                    Process_in_Day.OTH1 = 0
                End If
                If Process_in_Day.OTH2 <= 59 Then
                    Process_in_Day.OTH2 = 0
                End If
                If Process_in_Day.OTH3 <= 59 Then
                    Process_in_Day.OTH3 = 0
                End If
                If Process_in_Day.OTH4 <= 59 Then
                    Process_in_Day.OTH4 = 0
                End If
                If Process_in_Day.OTH5 <= 59 Then
                    Process_in_Day.OTH5 = 0
                End If
                If Process_in_Day.OTH6 <= 59 Then
                    Process_in_Day.OTH6 = 0
                End If
            End If

            ' Types 239 and 245 call OT_Holiday_Ark on days other than "N" before rounding. The
            ' P373 type calls it after JumpHere1, so for that type it runs even when rounding was
            ' skipped.
            If LoginTime.TypeProcess = 239 And Process_in_Day.TypeOT <> "N" Then
                OT_Holiday_Ark()
            End If

            If LoginTime.TypeProcess = 245 And Process_in_Day.TypeOT <> "N" Then
                OT_Holiday_Ark()
            End If

            ' With Ck_CutAllTimeOT, whole hours are kept and only the leftover minutes go through
            ' Cut_OT. Example: 130 gives 120 + Cut_OT(10). Without it, the entire total is passed
            ' to Cut_OT.
            If drCutTime.Item("Ck_CutAllTimeOT") = True Then
                Process_in_Day.OTH1 = Process_in_Day.OTH1 - Process_in_Day.OTH1 Mod 60 + Cut_OT(Process_in_Day.OTH1 Mod 60)
                Process_in_Day.OTH2 = Process_in_Day.OTH2 - Process_in_Day.OTH2 Mod 60 + Cut_OT(Process_in_Day.OTH2 Mod 60)
                Process_in_Day.OTH3 = Process_in_Day.OTH3 - Process_in_Day.OTH3 Mod 60 + Cut_OT(Process_in_Day.OTH3 Mod 60)
                Process_in_Day.OTH4 = Process_in_Day.OTH4 - Process_in_Day.OTH4 Mod 60 + Cut_OT(Process_in_Day.OTH4 Mod 60)
                Process_in_Day.OTH5 = Process_in_Day.OTH5 - Process_in_Day.OTH5 Mod 60 + Cut_OT(Process_in_Day.OTH5 Mod 60)
                If LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
                Else
                    Process_in_Day.OTH6 = Process_in_Day.OTH6 - Process_in_Day.OTH6 Mod 60 + Cut_OT(Process_in_Day.OTH6 Mod 60)
                End If
            Else
                Process_in_Day.OTH1 = Cut_OT(Process_in_Day.OTH1)
                Process_in_Day.OTH2 = Cut_OT(Process_in_Day.OTH2)
                Process_in_Day.OTH3 = Cut_OT(Process_in_Day.OTH3)
                Process_in_Day.OTH4 = Cut_OT(Process_in_Day.OTH4)
                Process_in_Day.OTH5 = Cut_OT(Process_in_Day.OTH5)
                If LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
                Else
                    Process_in_Day.OTH6 = Cut_OT(Process_in_Day.OTH6)
                End If
            End If
        End If
JumpHere1:
        If LoginTime.TypeProcess = EmName_VB.P373_CYNENOR And Process_in_Day.TypeOT <> "N" Then
            OT_Holiday_Ark()
        End If

        Try
            ' CutOTD(1)(3) is a threshold. A positive daily total below it is moved entirely into
            ' OTH6. Example: with a threshold of 60, OTH1 = 30 and OTH2 = 20 give OTH6 = 50. A
            ' total equal to the threshold stays split. If CutOTD is not set up, the empty Catch
            ' leaves the totals as they are.
            If CutOTD(1)(3) > 0 Then
                Dim OTTotal As Integer
                ' OTTotal is an Integer, so a fractional sum is rounded when stored, and the
                ' merged OTH6 is a whole number of minutes.
                OTTotal = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6
                If OTTotal < CutOTD(1)(3) And OTTotal > 0 Then
                    Process_in_Day.OTH6 = OTTotal
                    Process_in_Day.OTH1 = 0
                    Process_in_Day.OTH2 = 0
                    Process_in_Day.OTH3 = 0
                    Process_in_Day.OTH4 = 0
                    Process_in_Day.OTH5 = 0
                End If
            End If
        Catch ex As Exception

        End Try

        ' For 45 and 76, unfinished work minutes from Shift_ are taken out of OTH6 unless type_ is
        ' "A". The amount is capped at OTH6, and RLA_ADM_Use keeps what was taken. Example:
        ' OTH6 = 90 with 120 minutes gives use 90 and OTH6 0. OTH6 = 90 with 30 minutes gives OTH6
        ' 60.
        If LoginTime.TypeProcess = 45 Or LoginTime.TypeProcess = 76 Then
            Try
                ' Only the first row of TAP_Unfinish_Work_Use is read. Errors in reading it, such
                ' as a missing table, leave OTH6 and RLA_ADM_Use untouched.
                If ds_Table.Tables("TAP_Unfinish_Work_Use").Rows.Count > 0 Then
                    If ds_Table.Tables("TAP_Unfinish_Work_Use").Rows(0).Item("type_") = "A" Then

                    Else
                        RLA_ADM_Use = Total_TimeMinute(ds_Table.Tables("TAP_Unfinish_Work_Use").Rows(0).Item("Shift_"))
                        If RLA_ADM_Use > Process_in_Day.OTH6 Then
                            RLA_ADM_Use = Process_in_Day.OTH6
                            Process_in_Day.OTH6 = 0
                        End If
                        If RLA_ADM_Use <= Process_in_Day.OTH6 Then
                            Process_in_Day.OTH6 -= RLA_ADM_Use
                        End If

                    End If
                End If
            Catch ex As Exception

            End Try
        End If

        ' The break payment is OTH6 minutes times an hourly rate divided by 60. On "N" days the
        ' rate is OT_PayBH. On other days, type 36 uses S_OTB2, and every other type uses OT6perHD
        ' when it is non-zero and OT_PayBH otherwise. Example: OTH6 = 90 and OT_PayBH = 40 give a
        ' ≈ 0.667 and OTH6B = 60.
        If drEmp.Item("CK_OTPayB") Then  '//Payment Break
            If Process_in_Day.TypeOT = "N" Then
                a = Val(drEmp.Item("OT_PayBH") & "") / 60
                Process_in_Day.OTH6B = Process_in_Day.OTH6 * a
            Else
                If LoginTime.TypeProcess = 36 Then
                    a = Val(drEmp.Item("S_OTB2") & "") / 60
                    Process_in_Day.OTH6B = Process_in_Day.OTH6 * a
                Else
                    If Val(drEmp.Item("OT6perHD") & "") <> 0 Then
                        a = Val(drEmp.Item("OT6perHD") & "") / 60
                        Process_in_Day.OTH6B = Process_in_Day.OTH6 * a
                    Else
                        a = Val(drEmp.Item("OT_PayBH") & "") / 60
                        Process_in_Day.OTH6B = Process_in_Day.OTH6 * a
                    End If
                End If
            End If

            ' For case program 1, the employee's shift lists can override the rate. Each list
            ' holds shift codes wrapped in "|", so a list "|D1|N2|" matches ShiftDay "N2", and the
            ' first list that matches wins. If no list matches, or reading one throws, a keeps the
            ' rate chosen above.
            If LoginTime.Type_CaseProgram = 1 And a > 0 Then
                Try
                    If InStr(drEmp.Item("ShiftRatOT6_SP1") & "", "|" & Process_in_Day.ShiftDay & "|") > 0 Then
                        a = Val(drEmp.Item("RatOT6_SP1") & "") / 60
                    ElseIf InStr(drEmp.Item("ShiftRatOT6_SP2") & "", "|" & Process_in_Day.ShiftDay & "|") > 0 Then
                        a = Val(drEmp.Item("RatOT6_SP2") & "") / 60
                    ElseIf InStr(drEmp.Item("ShiftRatOT6_SP3") & "", "|" & Process_in_Day.ShiftDay & "|") > 0 Then
                        a = Val(drEmp.Item("RatOT6_SP3") & "") / 60
                    End If
                Catch ex As Exception
                End Try
                Process_in_Day.OTH6B = Process_in_Day.OTH6 * a
            End If

        End If

        ' Type 26 needs both clock times, a ":" time in Compart1, B parts above Compart2 minutes,
        ' and a clock-out at or after Compart1. The check is a text comparison of "HH:mm" values,
        ' so Compart1 must use two-digit hours for it to order correctly.
        If LoginTime.TypeProcess = 26 Then
            If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                If InStr(Shift_in_Day1.Compart1 & "", ":") > 0 Then
                    If Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 > Val(Shift_in_Day1.Compart2 & "") Then
                        If Format(Process_in_Day.Time_Out, "HH:mm") >= Shift_in_Day1.Compart1.Trim Then
                            Dim Ck_Cal As Boolean
                            Dim Ck_Hour As Double
                            Dim Ck_TimeMinute_HD As Double
                            Ck_Cal = False
                            If drEmp.Item("TypeProcessSalary") = "M" Then
                                ' The per-minute base is divided by Dayper_Month for monthly staff
                                ' ("M") and then by HP_PersonID for everyone.
                                Ck_TimeMinute_HD = BaseOTperHour_Minute() / Companysetup.Dayper_Month
                            Else
                                Ck_TimeMinute_HD = BaseOTperHour_Minute()
                            End If
                            Ck_TimeMinute_HD = Ck_TimeMinute_HD / Companysetup.HP_PersonID
                            If Process_in_Day.TypeOT = "N" Then
                                Ck_Hour = Val(Shift_in_Day1.Compart3 & "")
                            Else
                                Ck_Hour = Val(Shift_in_Day1.Compart5 & "")
                            End If
                            ' Ck_Hour picks the OTH bucket whose configured OT rate equals it, and
                            ' Compart2 minutes are taken out of that bucket only if the bucket
                            ' holds more than Compart2. If no rate matches, or the bucket is too
                            ' small, Special1 is not set.
                            Select Case Ck_Hour
                                Case Companysetup.OT(1)
                                    If Process_in_Day.OTH1 > Val(Shift_in_Day1.Compart2 & "") Then
                                        Process_in_Day.OTH1 -= Val(Shift_in_Day1.Compart2 & "")
                                        Ck_Cal = True
                                    End If
                                Case Companysetup.OT(2)
                                    If Process_in_Day.OTH2 > Val(Shift_in_Day1.Compart2 & "") Then
                                        Process_in_Day.OTH2 -= Val(Shift_in_Day1.Compart2 & "")
                                        Ck_Cal = True
                                    End If
                                Case Companysetup.OT(3)
                                    If Process_in_Day.OTH3 > Val(Shift_in_Day1.Compart2 & "") Then
                                        Process_in_Day.OTH3 -= Val(Shift_in_Day1.Compart2 & "")
                                        Ck_Cal = True
                                    End If
                                Case Companysetup.OT(4)
                                    If Process_in_Day.OTH4 > Val(Shift_in_Day1.Compart2 & "") Then
                                        Process_in_Day.OTH4 -= Val(Shift_in_Day1.Compart2 & "")
                                        Ck_Cal = True
                                    End If
                                Case Companysetup.OT(5)
                                    If Process_in_Day.OTH5 > Val(Shift_in_Day1.Compart2 & "") Then
                                        Process_in_Day.OTH5 -= Val(Shift_in_Day1.Compart2 & "")
                                        Ck_Cal = True
                                    End If
                            End Select
                            ' Special1 = per-minute base × rate × Compart4, or Compart6 on days
                            ' other than "N". Example: base 10, rate 1.5 and Compart4 = 60 give
                            ' 900.
                            If Ck_Cal Then
                                If Process_in_Day.TypeOT = "N" Then
                                    Process_in_Day.Special1 = Ck_TimeMinute_HD * Ck_Hour * Val(Shift_in_Day1.Compart4 & "")
                                Else
                                    Process_in_Day.Special1 = Ck_TimeMinute_HD * Ck_Hour * Val(Shift_in_Day1.Compart6 & "")
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Type 322 pays a special only on days other than "N" that have both clock times and some
        ' OT. Arriving late by at least Compart3 minutes, or leaving early by at least Compart5
        ' minutes, ends the method with no payment. Example: shift start 08:00, arrival 08:20 and
        ' Compart3 = 15 give 20 ≥ 15, so the method exits.
        If LoginTime.TypeProcess = 322 Then '// Special Day
            If Process_in_Day.TypeOT <> "N" Then
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then

                    If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 > 0 Then

                        If Process_in_Day.Time_in > Shift_in_Day1.TimeIn Then    '//ถ้า Time in late กว่าเวลาตามกะ
                            If Val(Shift_in_Day1.Compart3 & "") > 0 And DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Process_in_Day.Time_in) >= Val(Shift_in_Day1.Compart3 & "") Then
                                Exit Sub
                            End If
                        End If

                        If Process_in_Day.Time_Out < Shift_in_Day1.TimeOut Then    '//ถ้า Time Out กลับก่อนเวลาตามกะ
                            If Val(Shift_in_Day1.Compart5 & "") > 0 And DateDiff(DateInterval.Minute, Process_in_Day.Time_Out, Shift_in_Day1.TimeOut) >= Val(Shift_in_Day1.Compart5 & "") Then
                                Exit Sub
                            End If
                        End If

                        ' When Compart1 holds a time, short lateness (only if arrival is before
                        ' break start) and short early leaving are counted as worked minutes. The
                        ' A parts plus these minutes must then reach the company standard HP_D,
                        ' given as "h:mm". Example: "8:00" = 480, and A parts of 450 plus 20 late
                        ' minutes make 470, so the method exits.
                        If InStr(Shift_in_Day1.Compart1 & "", ":") > 0 Then          '//Shift Break ถ้าOTรวมก่อนหน้ามากกว่า Break  Break จะถูกยกเลิก
                            Dim totOT As Integer
                            totOT = 0

                            Dim ParamA() As String  '//StanderdHour
                            ParamA = Split(drCompanySetup.Item("HP_D"), ":")

                            If Process_in_Day.Time_in > Shift_in_Day1.TimeIn And Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then    '//ถ้า Time in late กว่าเวลาตามกะ
                                If DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Process_in_Day.Time_in) < Val(Shift_in_Day1.Compart3 & "") Then
                                    totOT = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Process_in_Day.Time_in)
                                End If
                            End If

                            If Process_in_Day.Time_Out < Shift_in_Day1.TimeOut Then    '//ถ้า Time Out กลับก่อนเวลาตามกะ
                                If DateDiff(DateInterval.Minute, Process_in_Day.Time_Out, Shift_in_Day1.TimeOut) < Val(Shift_in_Day1.Compart5 & "") Then
                                    totOT = totOT + DateDiff(DateInterval.Minute, Process_in_Day.Time_Out, Shift_in_Day1.TimeOut)
                                End If
                            End If

                            If Val(ParamA(0)) * 60 + Val(ParamA(1)) > 0 And Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6 + totOT < Val(ParamA(0)) * 60 + Val(ParamA(1)) Then
                                Exit Sub
                            End If
                        End If

                        ' OTP1 is the per-minute base, made daily by Dayper_Month for monthly
                        ' staff, times Compart4 percent. Example: 3000 / 30 × 150 / 100 = 150. The
                        ' result is formatted with CkDigi, and Special1 = 1 marks that it was
                        ' paid.
                        If Val(Shift_in_Day1.Compart4 & "") > 0 Then

                            If Process_in_Day.Type_Emp = "M" Then
                                Process_in_Day.OTP1 = BaseOTperHour_Minute() / Companysetup.Dayper_Month * Val(Val(Shift_in_Day1.Compart4 & "") / 100)
                            Else
                                Process_in_Day.OTP1 = BaseOTperHour_Minute() * Val(Val(Shift_in_Day1.Compart4 & "") / 100)
                            End If

                            If Process_in_Day.OTP1 > 0 Then
                                Process_in_Day.OTP1 = Format(Process_in_Day.OTP1, CkDigi)
                                Process_in_Day.Special1 = 1
                            End If
                        End If

                    End If

                End If
            End If
        End If

        ' Type 219 needs both clock times, no late minutes, no early-leave minutes and a clock-out
        ' at or after Compart1. Daily-paid staff ("D") read their rate from Compart3 and their
        ' minutes from Compart4. Everyone else uses Compart5 and Compart6. The minutes go into the
        ' bucket whose OT rate matches.
        If LoginTime.TypeProcess = 219 Then
            If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing And Process_in_Day.Late_Total = 0 And Process_in_Day.Beforce_Total = 0 Then
                If InStr(Shift_in_Day1.Compart1 & "", ":") > 0 Then
                    If Format(Process_in_Day.Time_Out, "HH:mm") >= Shift_in_Day1.Compart1.Trim Then

                        Dim Mon_M_Specail As Double = 0
                        Dim Mon_DM_Specail As Double = 0

                        If drEmp.Item("TypeProcessSalary") = "D" Then '//  พนักงานรายวัน
                            Mon_M_Specail = Val(Shift_in_Day1.Compart3 & "")
                            Mon_DM_Specail = Val(Shift_in_Day1.Compart4 & "")
                        Else
                            Mon_M_Specail = Val(Shift_in_Day1.Compart5 & "")
                            Mon_DM_Specail = Val(Shift_in_Day1.Compart6 & "")
                        End If
                        ' tmp_8 records the extra minutes even when no bucket rate matches and
                        ' nothing is added.
                        Process_in_Day.tmp_8 = Mon_DM_Specail
                        Select Case Mon_M_Specail

                            Case Companysetup.OT(1)
                                Process_in_Day.OTH1 += Mon_DM_Specail

                            Case Companysetup.OT(2)
                                Process_in_Day.OTH2 += Mon_DM_Specail
                            Case Companysetup.OT(3)
                                Process_in_Day.OTH3 += Mon_DM_Specail
                            Case Companysetup.OT(4)
                                Process_in_Day.OTH4 += Mon_DM_Specail
                            Case Companysetup.OT(5)
                                Process_in_Day.OTH5 += Mon_DM_Specail


                        End Select



                    End If
                End If
            End If
        End If

        If LoginTime.TypeProcess = 51 Then
            OT_HolidayF_N()
        End If
        If LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            ' For the P231 type, the current shift order's marker must be "+", otherwise the
            ' method ends here. A shift order other than "1" or "2" passes both checks.
            If Shift1_Hospital <> "+" And Process_in_Day.OrderShift_in_day = "1" Then
                Exit Sub
            End If
            If Shift2_Hospital <> "+" And Process_in_Day.OrderShift_in_day = "2" Then
                Exit Sub
            End If

            If InStr(Shift_in_Day1.Compart1 & "", ":") > 0 Then
                ' Compart1 ("h:mm") is the OTH6 threshold. Example: "4:00" gives 240. When OTH6
                ' reaches it, per-hour staff have OTH6 cleared, and other staff have the Compart4
                ' or Compart6 minutes added. OTH6B was computed earlier and does not follow these
                ' changes.
                If drEmp.Item("ck_PerHour") = True Then '// เป็นเวลาปกติที่ได้
                    Dim ParamA() As String  '//StanderdHour
                    Dim st_shift As Double
                    ParamA = Split(Shift_in_Day1.Compart1 & "", ":")
                    st_shift = Val(ParamA(0)) * 60 + Val(ParamA(1))
                    If Process_in_Day.OTH6 >= st_shift Then
                        Dim Mon_DM_Specail As Double = 0
                        If drEmp.Item("TypeProcessSalary") = "D" Then '//  พนักงานรายวัน
                            Mon_DM_Specail = Val(Shift_in_Day1.Compart4 & "")
                        Else
                            Mon_DM_Specail = Val(Shift_in_Day1.Compart6 & "")
                        End If
                        Process_in_Day.tmp_8 = Mon_DM_Specail
                        Process_in_Day.OTH6 = 0
                    End If
                Else
                    Dim ParamA() As String  '//StanderdHour
                    Dim st_shift As Double
                    ParamA = Split(Shift_in_Day1.Compart1 & "", ":")
                    st_shift = Val(ParamA(0)) * 60 + Val(ParamA(1))
                    If Process_in_Day.OTH6 >= st_shift Then
                        Dim Mon_DM_Specail As Double = 0
                        If drEmp.Item("TypeProcessSalary") = "D" Then '//  พนักงานรายวัน
                            Mon_DM_Specail = Val(Shift_in_Day1.Compart4 & "")
                        Else
                            Mon_DM_Specail = Val(Shift_in_Day1.Compart6 & "")
                        End If
                        Process_in_Day.tmp_8 = Mon_DM_Specail
                        Process_in_Day.OTH6 += Mon_DM_Specail   '//OTH6
                    End If
                End If
            End If

        End If

        ' Type 338 adds bonus minutes once a threshold is met. On "N" days, the B parts total must
        ' reach Compart1, and Compart3 minutes go to the rate in Compart2. On other days, OTA1 to
        ' OTA5 plus all B parts must reach Compart4, and Compart6 minutes go to the rate in
        ' Compart5. OTA6 is not counted.
        Select Case LoginTime.TypeProcess
            Case 338
                If Process_in_Day.TypeOT = "N" Then
                    If Val(Shift_in_Day1.Compart1) > 0 Then
                        If Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6 >= Val(Shift_in_Day1.Compart1) Then
                            Select Case Val(Shift_in_Day1.Compart2)
                                Case Companysetup.OT(1)
                                    Process_in_Day.OTH1 += Val(Shift_in_Day1.Compart3)
                                Case Companysetup.OT(2)
                                    Process_in_Day.OTH2 += Val(Shift_in_Day1.Compart3)
                                Case Companysetup.OT(3)
                                    Process_in_Day.OTH3 += Val(Shift_in_Day1.Compart3)
                                Case Companysetup.OT(4)
                                    Process_in_Day.OTH4 += Val(Shift_in_Day1.Compart3)
                                Case Companysetup.OT(5)
                                    Process_in_Day.OTH5 += Val(Shift_in_Day1.Compart3)
                            End Select
                            ' The note is appended once the threshold is met, even when no bucket
                            ' rate matched and no minutes were added. It is written to both note
                            ' fields, once with the Thai unit and once with "Minute".
                            Process_in_Day.M_Note = Process_in_Day.M_Note & "[+OT" & Val(Shift_in_Day1.Compart2) & "=" & Val(Shift_in_Day1.Compart3) & "นาที]"
                            Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & "[+OT" & Val(Shift_in_Day1.Compart2) & "=" & Val(Shift_in_Day1.Compart3) & "Minute]"
                        End If
                    End If
                Else
                    If Val(Shift_in_Day1.Compart4) > 0 Then
                        If Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + (Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6) >= Val(Shift_in_Day1.Compart4) Then
                            Select Case Val(Shift_in_Day1.Compart5)
                                Case Companysetup.OT(1)
                                    Process_in_Day.OTH1 += Val(Shift_in_Day1.Compart6)
                                Case Companysetup.OT(2)
                                    Process_in_Day.OTH2 += Val(Shift_in_Day1.Compart6)
                                Case Companysetup.OT(3)
                                    Process_in_Day.OTH3 += Val(Shift_in_Day1.Compart6)
                                Case Companysetup.OT(4)
                                    Process_in_Day.OTH4 += Val(Shift_in_Day1.Compart6)
                                Case Companysetup.OT(5)
                                    Process_in_Day.OTH5 += Val(Shift_in_Day1.Compart6)
                            End Select

                            Process_in_Day.M_Note = Process_in_Day.M_Note & "[+OT" & Val(Shift_in_Day1.Compart5) & "=" & Val(Shift_in_Day1.Compart6) & "นาที]"
                            Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & "[+OT" & Val(Shift_in_Day1.Compart5) & "=" & Val(Shift_in_Day1.Compart6) & "Minute]"

                        End If
                    End If

                End If


            Case Else
        End Select

    End Sub

End Class
