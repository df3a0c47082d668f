' Copies one stored settings row into this form's controls. ShowData reads the first row of the
' Navigation table in ds_Navigation, which must already be filled before the call. It sets the
' start month in mccMonth and then calls ShowMonth. It splits twelve comma-separated strings, Sum1
' to Sum12, across each month's row of text boxes. Last, it fills txt_MD and the three Beltalio
' boxes. Nothing here writes back to the row.
#Region "Option & Import"
Imports Janus.Windows.GridEX
Imports System.Data
#End Region

Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form


#Region "Show data from Database"


    ''' <summary>
    ''' Only reads the first row, even if the table holds more. Each field it reads is turned into a
    ''' string with &amp; "", so a DBNull becomes an empty string rather than an error.
    ''' </summary>
    Sub ShowData()
        ' An empty table returns at once and leaves every control as it was.
        If ds_Navigation.Tables("Navigation").Rows.Count < 1 Then
            Exit Sub
        End If

        ' S is a jagged array indexed by month number 1 to 12, so slot 0 is never filled. Each
        ' slot holds the split parts of that month's SumN column.
        Dim S(12)() As String
        Dim i As Integer
        Dim dr As DataRow
        dr = ds_Navigation.Tables("Navigation").Rows(0)

        Try
            ' Val returns 0 for empty or non-numeric text, so a blank or null M_StartSummer falls
            ' back to month 1. For example, "7" gives 7 and "" gives 1.
            If Val(dr("M_StartSummer") & "") = 0 Then
                mccMonth.Value = 1
            Else
                mccMonth.Value = dr("M_StartSummer")
            End If
        Catch ex As Exception
            ' If the column is missing or mccMonth rejects the value, the exception is caught and
            ' month 1 is used.
            mccMonth.Value = 1
        End Try
        ' Runs only after mccMonth holds its final value, so ShowMonth sees the start month just
        ' chosen.
        ShowMonth()

        ' Split of an empty string yields one empty element, so S(i) is never Nothing. This loop
        ' has no Try, so a missing SumN column raises out of ShowData.
        For i = 1 To 12
            S(i) = Split(dr("Sum" & i) & "", ",")
        Next
        Try
            ' If reading or comparing ckTypeDay throws, the empty Catch leaves both radio buttons
            ' as they were.
            If dr("ckTypeDay") = True Then
                RDStart.Checked = True
            Else
                RadioButton2.Checked = True
            End If
        Catch ex As Exception
        End Try
        ' A non-empty SumN must hold at least 15 comma-separated parts, because indexes 0 to 14
        ' are read with no length check. Parts 0 and 1 go to the two CutOT boxes, parts 2 to 13 go
        ' to the twelve Txt boxes, and part 14 goes to txN. For example, with "a,b,c1,...,c12,n",
        ' "a" and "b" land in the D1 and D2 boxes, c1 to c12 land in Txt_11 to Txt_112, and "n"
        ' lands in txN1.
        If Trim(dr("Sum1") & "") <> "" Then
            txt_CutOT1_D1.Text = S(1)(0)
            txt_CutOT1_D2.Text = S(1)(1)
            Txt_11.Text = S(1)(2)
            Txt_12.Text = S(1)(3)
            Txt_13.Text = S(1)(4)
            Txt_14.Text = S(1)(5)
            Txt_15.Text = S(1)(6)
            Txt_16.Text = S(1)(7)
            Txt_17.Text = S(1)(8)
            Txt_18.Text = S(1)(9)
            Txt_19.Text = S(1)(10)
            Txt_110.Text = S(1)(11)
            Txt_111.Text = S(1)(12)
            Txt_112.Text = S(1)(13)
            txN1.Text = S(1)(14)


        End If


        ' Month 2 uses the same 15-part layout as month 1, shifted onto the Txt_2x boxes.
        If Trim(dr("Sum2") & "") <> "" Then
            txt_CutOT2_D1.Text = S(2)(0)
            txt_CutOT2_D2.Text = S(2)(1)
            Txt_21.Text = S(2)(2)
            Txt_22.Text = S(2)(3)
            Txt_23.Text = S(2)(4)
            Txt_24.Text = S(2)(5)
            Txt_25.Text = S(2)(6)
            Txt_26.Text = S(2)(7)
            Txt_27.Text = S(2)(8)
            Txt_28.Text = S(2)(9)
            Txt_29.Text = S(2)(10)
            Txt_210.Text = S(2)(11)
            Txt_211.Text = S(2)(12)
            Txt_212.Text = S(2)(13)
            txN2.Text = S(2)(14)
        End If


        If Trim(dr("Sum3") & "") <> "" Then
            txt_CutOT3_D1.Text = S(3)(0)
            txt_CutOT3_D2.Text = S(3)(1)
            Txt_31.Text = S(3)(2)
            Txt_32.Text = S(3)(3)
            Txt_33.Text = S(3)(4)
            Txt_34.Text = S(3)(5)
            Txt_35.Text = S(3)(6)
            Txt_36.Text = S(3)(7)
            Txt_37.Text = S(3)(8)
            Txt_38.Text = S(3)(9)
            Txt_39.Text = S(3)(10)
            Txt_310.Text = S(3)(11)
            Txt_311.Text = S(3)(12)
            Txt_312.Text = S(3)(13)
            txN3.Text = S(3)(14)

        End If


        If Trim(dr("Sum4") & "") <> "" Then
            txt_CutOT4_D1.Text = S(4)(0)
            txt_CutOT4_D2.Text = S(4)(1)
            Txt_41.Text = S(4)(2)
            Txt_42.Text = S(4)(3)
            Txt_43.Text = S(4)(4)
            Txt_44.Text = S(4)(5)
            Txt_45.Text = S(4)(6)
            Txt_46.Text = S(4)(7)
            Txt_47.Text = S(4)(8)
            Txt_48.Text = S(4)(9)
            Txt_49.Text = S(4)(10)
            Txt_410.Text = S(4)(11)
            Txt_411.Text = S(4)(12)
            Txt_412.Text = S(4)(13)
            txN4.Text = S(4)(14)

        End If


        If Trim(dr("Sum5") & "") <> "" Then
            txt_CutOT5_D1.Text = S(5)(0)
            txt_CutOT5_D2.Text = S(5)(1)
            Txt_51.Text = S(5)(2)
            Txt_52.Text = S(5)(3)
            Txt_53.Text = S(5)(4)
            Txt_54.Text = S(5)(5)
            Txt_55.Text = S(5)(6)
            Txt_56.Text = S(5)(7)
            Txt_57.Text = S(5)(8)
            Txt_58.Text = S(5)(9)
            Txt_59.Text = S(5)(10)
            Txt_510.Text = S(5)(11)
            Txt_511.Text = S(5)(12)
            Txt_512.Text = S(5)(13)
            txN5.Text = S(5)(14)

        End If

        ' When SumN is blank, that month's boxes are skipped rather than cleared, so they keep any
        ' earlier text.
        If Trim(dr("Sum6") & "") <> "" Then
            txt_CutOT6_D1.Text = S(6)(0)
            txt_CutOT6_D2.Text = S(6)(1)
            Txt_61.Text = S(6)(2)
            Txt_62.Text = S(6)(3)
            Txt_63.Text = S(6)(4)
            Txt_64.Text = S(6)(5)
            Txt_65.Text = S(6)(6)
            Txt_66.Text = S(6)(7)
            Txt_67.Text = S(6)(8)
            Txt_68.Text = S(6)(9)
            Txt_69.Text = S(6)(10)
            Txt_610.Text = S(6)(11)
            Txt_611.Text = S(6)(12)
            Txt_612.Text = S(6)(13)
            txN6.Text = S(6)(14)

        End If

        If Trim(dr("Sum7") & "") <> "" Then
            txt_CutOT7_D1.Text = S(7)(0)
            txt_CutOT7_D2.Text = S(7)(1)
            Txt_71.Text = S(7)(2)
            Txt_72.Text = S(7)(3)
            Txt_73.Text = S(7)(4)
            Txt_74.Text = S(7)(5)
            Txt_75.Text = S(7)(6)
            Txt_76.Text = S(7)(7)
            Txt_77.Text = S(7)(8)
            Txt_78.Text = S(7)(9)
            Txt_79.Text = S(7)(10)
            Txt_710.Text = S(7)(11)
            Txt_711.Text = S(7)(12)
            Txt_712.Text = S(7)(13)
            txN7.Text = S(7)(14)


        End If

        If Trim(dr("Sum8") & "") <> "" Then
            txt_CutOT8_D1.Text = S(8)(0)
            txt_CutOT8_D2.Text = S(8)(1)
            Txt_81.Text = S(8)(2)
            Txt_82.Text = S(8)(3)
            Txt_83.Text = S(8)(4)
            Txt_84.Text = S(8)(5)
            Txt_85.Text = S(8)(6)
            Txt_86.Text = S(8)(7)
            Txt_87.Text = S(8)(8)
            Txt_88.Text = S(8)(9)
            Txt_89.Text = S(8)(10)
            Txt_810.Text = S(8)(11)
            Txt_811.Text = S(8)(12)
            Txt_812.Text = S(8)(13)
            txN8.Text = S(8)(14)

        End If

        If Trim(dr("Sum9") & "") <> "" Then
            txt_CutOT9_D1.Text = S(9)(0)
            txt_CutOT9_D2.Text = S(9)(1)
            Txt_91.Text = S(9)(2)
            Txt_92.Text = S(9)(3)
            Txt_93.Text = S(9)(4)
            Txt_94.Text = S(9)(5)
            Txt_95.Text = S(9)(6)
            Txt_96.Text = S(9)(7)
            Txt_97.Text = S(9)(8)
            Txt_98.Text = S(9)(9)
            Txt_99.Text = S(9)(10)
            Txt_910.Text = S(9)(11)
            Txt_911.Text = S(9)(12)
            Txt_912.Text = S(9)(13)
            txN9.Text = S(9)(14)


        End If

        ' Month 10 follows the same layout. Its boxes Txt_101 to Txt_1012 do not clash with month
        ' 1's names.
        If Trim(dr("Sum10") & "") <> "" Then
            txt_CutOT10_D1.Text = S(10)(0)
            txt_CutOT10_D2.Text = S(10)(1)
            Txt_101.Text = S(10)(2)
            Txt_102.Text = S(10)(3)
            Txt_103.Text = S(10)(4)
            Txt_104.Text = S(10)(5)
            Txt_105.Text = S(10)(6)
            Txt_106.Text = S(10)(7)
            Txt_107.Text = S(10)(8)
            Txt_108.Text = S(10)(9)
            Txt_109.Text = S(10)(10)
            Txt_1010.Text = S(10)(11)
            Txt_1011.Text = S(10)(12)
            Txt_1012.Text = S(10)(13)
            txN10.Text = S(10)(14)

        End If

        ' Month 1 already owns Txt_111 and Txt_112 for its 11th and 12th values. Months 11 and 12
        ' therefore use underscore names such as Txt_11_1 to keep every box distinct.
        If Trim(dr("Sum11") & "") <> "" Then
            txt_CutOT11_D1.Text = S(11)(0)
            txt_CutOT11_D2.Text = S(11)(1)
            Txt_11_1.Text = S(11)(2)
            Txt_11_2.Text = S(11)(3)
            Txt_11_3.Text = S(11)(4)
            Txt_11_4.Text = S(11)(5)
            Txt_11_5.Text = S(11)(6)
            Txt_11_6.Text = S(11)(7)
            Txt_11_7.Text = S(11)(8)
            Txt_11_8.Text = S(11)(9)
            Txt_11_9.Text = S(11)(10)
            Txt_11_10.Text = S(11)(11)
            Txt_11_11.Text = S(11)(12)
            Txt_11_12.Text = S(11)(13)
            txN11.Text = S(11)(14)
        End If

        If Trim(dr("Sum12") & "") <> "" Then
            txt_CutOT12_D1.Text = S(12)(0)
            txt_CutOT12_D2.Text = S(12)(1)
            Txt_12_1.Text = S(12)(2)
            Txt_12_2.Text = S(12)(3)
            Txt_12_3.Text = S(12)(4)
            Txt_12_4.Text = S(12)(5)
            Txt_12_5.Text = S(12)(6)
            Txt_12_6.Text = S(12)(7)
            Txt_12_7.Text = S(12)(8)
            Txt_12_8.Text = S(12)(9)
            Txt_12_9.Text = S(12)(10)
            Txt_12_10.Text = S(12)(11)
            Txt_12_11.Text = S(12)(12)
            Txt_12_12.Text = S(12)(13)
            txN12.Text = S(12)(14)

        End If
        ' Each remaining field sits in its own Try, so a missing column empties only that box
        ' instead of stopping the rest of the load.
        Try
            txt_MD.Text = Trim(dr("txt_MD") & "")
        Catch ex As Exception
            txt_MD.Text = ""
        End Try


        Try
            Beltalio_1.Text = Trim(dr("Beltalio_1") & "")
        Catch ex As Exception
            Beltalio_1.Text = ""
        End Try
        Try
            Beltalio_2.Text = Trim(dr("Beltalio_2") & "")
        Catch ex As Exception
            Beltalio_2.Text = ""
        End Try


        ' Beltalio_3 is the last box filled and follows the same trim-or-empty rule as the two
        ' before it.
        Try
            Beltalio_3.Text = Trim(dr("Beltalio_3") & "")
        Catch ex As Exception
            Beltalio_3.Text = ""
        End Try
    End Sub

#End Region


End Class
