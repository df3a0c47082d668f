' Holds one form's routines for a yearly per-class setup and per-person results. LoadDataClass
' zeroes the twelve monthly rows of text boxes, reads one TAM_ConfigSummerClass row for the
' login's company and IDClass, and splits each comma-joined SumN column back into month N's boxes.
' Button1_Click picks a calculation routine from the login's TypeProcess and CkCompart after a
' Yes/No prompt. SaveApex writes each row of the already loaded "Person" table into TMP_ApecSummer
' for the year of ccMStop, inside one transaction. All three share the form's ds_Table, da_Table
' and sqlStr fields.
Imports System.Globalization.CultureInfo
Imports Microsoft.Office.Interop
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the setup controls for the class in IDClass, which must be set before the call. Every
    ''' box is reset to "0" first, so a class with no saved row, or with an empty SumN, shows zeros
    ''' rather than the previous class's values.
    ''' </summary>
    Public Sub LoadDataClass()
        RDStart.Checked = True
        ck_sumAdd = 1
        ' Indexes 0 to 11 cover the twelve months, so each of these control arrays needs at least
        ' twelve elements.
        For i As Integer = 0 To 11
            AGS(i).text = "0"
            AGE(i).text = "0"
            T_1(i).text = "0"
            T_2(i).text = "0"
            T_3(i).text = "0"
            T_4(i).text = "0"
            T_5(i).text = "0"
            T_6(i).text = "0"
            T_7(i).text = "0"
            T_8(i).text = "0"
            T_9(i).text = "0"
            T_10(i).text = "0"
            T_111(i).text = "0"
            T_112(i).text = "0"
        Next
        txN1.Text = "0"
        txN2.Text = "0"
        txN3.Text = "0"
        txN4.Text = "0"
        txN5.Text = "0"
        txN6.Text = "0"
        txN7.Text = "0"
        txN8.Text = "0"
        txN9.Text = "0"
        txN10.Text = "0"
        txN11.Text = "0"
        txN12.Text = "0"
        Try
            ' The first call finds no "SummerClass" table, so the collection lookup gives Nothing
            ' and Clear throws; the empty Catch lets the load go on.
            ds_Table.Tables("SummerClass").Clear()
        Catch ex As Exception
        End Try
        Try
            ' Company and class ids are joined into the SQL as bare numbers, with no quotes.
            sqlStr = "Select  * FROM TAM_ConfigSummerClass  Where   ID_Company= " & M_Declared.LoginTime.ID_Company & " and ID_Class=" & IDClass
            da_Table.GetDataset(ds_Table, sqlStr, "SummerClass", False)
        Catch ex As Exception
        End Try
        ' With no saved row the method ends here, leaving the zeroed boxes, RDStart checked and
        ' ck_sumAdd at 1.
        If ds_Table.Tables("SummerClass").Rows.Count <= 0 Then Exit Sub
        ' Thirteen slots, 0 to 12; slot 0 is never filled, so slot N matches column SumN and month
        ' N.
        Dim valueArray(12)() As String
        Dim row As DataRow = ds_Table.Tables("SummerClass").Rows(0)
        Try

            ' A null or blank M_StartSummer becomes "" and Val gives 0, so the start month falls
            ' back to 1. A value the control rejects also lands in the Catch, which sets 1.
            If Val(row("M_StartSummer") & "") = 0 Then mccMonth.Value = 1 Else mccMonth.Value = row("M_StartSummer")
        Catch ex As Exception
            mccMonth.Value = 1

        End Try
        Try
            ' If CkAddSummer is null or cannot convert, the Catch keeps the 1 set at the top.
            ck_sumAdd = row("CkAddSummer")
        Catch ex As Exception
        End Try
        ' Only Sum1 to Sum10 are split here. Sum11 and Sum12 are split later inside their own Try
        ' blocks.
        For ix As Integer = 1 To 10 'Lob ทีละแถวเก็บ

            valueArray(ix) = Split(row("Sum" & ix) & "", ",")
        Next
        Try
            ' A null ckTypeDay makes the comparison throw, so RDStart stays checked from the
            ' reset.
            If row("ckTypeDay") = True Then RDStart.Checked = True Else RadioButton2.Checked = True
        Catch ex As Exception
        End Try


        ' Each saved SumN holds at least 15 comma-separated fields. Field 0 is D1, field 1 is D2,
        ' fields 2 to 13 fill the twelve Txt_N boxes in order, and field 14 fills txN. For
        ' example, "5,6,1,1,1,1,1,1,1,1,1,1,1,1,12" puts 5 in D1, 6 in D2 and 12 in txN1. Fields
        ' past 14 are ignored. With fewer fields, rows 1 to 10 throw out of this method, after the
        ' boxes before the missing field are already filled.
        If Not (Trim(row("Sum1") & "") = "") Then
            txt_CutOT1_D1.Text = valueArray(1)(0)
            txt_CutOT1_D2.Text = valueArray(1)(1)
            Txt_11.Text = valueArray(1)(2)
            Txt_12.Text = valueArray(1)(3)
            Txt_13.Text = valueArray(1)(4)
            Txt_14.Text = valueArray(1)(5)
            Txt_15.Text = valueArray(1)(6)
            Txt_16.Text = valueArray(1)(7)
            Txt_17.Text = valueArray(1)(8)
            Txt_18.Text = valueArray(1)(9)
            Txt_19.Text = valueArray(1)(10)
            Txt_110.Text = valueArray(1)(11)
            Txt_111.Text = valueArray(1)(12)
            Txt_112.Text = valueArray(1)(13)
            txN1.Text = valueArray(1)(14)
        End If
        If Not (Trim(row("Sum2") & "") = "") Then

            txt_CutOT2_D1.Text = valueArray(2)(0)
            txt_CutOT2_D2.Text = valueArray(2)(1)
            Txt_21.Text = valueArray(2)(2)
            Txt_22.Text = valueArray(2)(3)
            Txt_23.Text = valueArray(2)(4)
            Txt_24.Text = valueArray(2)(5)
            Txt_25.Text = valueArray(2)(6)
            Txt_26.Text = valueArray(2)(7)
            Txt_27.Text = valueArray(2)(8)
            Txt_28.Text = valueArray(2)(9)
            Txt_29.Text = valueArray(2)(10)
            Txt_210.Text = valueArray(2)(11)
            Txt_211.Text = valueArray(2)(12)
            Txt_212.Text = valueArray(2)(13)
            txN2.Text = valueArray(2)(14)
        End If
        If Not (Trim(row("Sum3") & "") = "") Then


            txt_CutOT3_D1.Text = valueArray(3)(0)
            txt_CutOT3_D2.Text = valueArray(3)(1)
            Txt_31.Text = valueArray(3)(2)
            Txt_32.Text = valueArray(3)(3)
            Txt_33.Text = valueArray(3)(4)
            Txt_34.Text = valueArray(3)(5)
            Txt_35.Text = valueArray(3)(6)
            Txt_36.Text = valueArray(3)(7)
            Txt_37.Text = valueArray(3)(8)
            Txt_38.Text = valueArray(3)(9)
            Txt_39.Text = valueArray(3)(10)
            Txt_310.Text = valueArray(3)(11)
            Txt_311.Text = valueArray(3)(12)
            Txt_312.Text = valueArray(3)(13)
            txN3.Text = valueArray(3)(14)
        End If
        If Not (Trim(row("Sum4") & "") = "") Then

            txt_CutOT4_D1.Text = valueArray(4)(0)
            txt_CutOT4_D2.Text = valueArray(4)(1)
            Txt_41.Text = valueArray(4)(2)
            Txt_42.Text = valueArray(4)(3)
            Txt_43.Text = valueArray(4)(4)
            Txt_44.Text = valueArray(4)(5)
            Txt_45.Text = valueArray(4)(6)
            Txt_46.Text = valueArray(4)(7)
            Txt_47.Text = valueArray(4)(8)
            Txt_48.Text = valueArray(4)(9)
            Txt_49.Text = valueArray(4)(10)
            Txt_410.Text = valueArray(4)(11)
            Txt_411.Text = valueArray(4)(12)
            Txt_412.Text = valueArray(4)(13)
            txN4.Text = valueArray(4)(14)
        End If
        If Not (Trim(row("Sum5") & "") = "") Then

            txt_CutOT5_D1.Text = valueArray(5)(0)
            txt_CutOT5_D2.Text = valueArray(5)(1)
            Txt_51.Text = valueArray(5)(2)
            Txt_52.Text = valueArray(5)(3)
            Txt_53.Text = valueArray(5)(4)
            Txt_54.Text = valueArray(5)(5)
            Txt_55.Text = valueArray(5)(6)
            Txt_56.Text = valueArray(5)(7)
            Txt_57.Text = valueArray(5)(8)
            Txt_58.Text = valueArray(5)(9)
            Txt_59.Text = valueArray(5)(10)
            Txt_510.Text = valueArray(5)(11)
            Txt_511.Text = valueArray(5)(12)
            Txt_512.Text = valueArray(5)(13)
            txN5.Text = valueArray(5)(14)
        End If
        If Not (Trim(row("Sum6") & "") = "") Then

            txt_CutOT6_D1.Text = valueArray(6)(0)
            txt_CutOT6_D2.Text = valueArray(6)(1)
            Txt_61.Text = valueArray(6)(2)
            Txt_62.Text = valueArray(6)(3)
            Txt_63.Text = valueArray(6)(4)
            Txt_64.Text = valueArray(6)(5)
            Txt_65.Text = valueArray(6)(6)
            Txt_66.Text = valueArray(6)(7)
            Txt_67.Text = valueArray(6)(8)
            Txt_68.Text = valueArray(6)(9)
            Txt_69.Text = valueArray(6)(10)
            Txt_610.Text = valueArray(6)(11)
            Txt_611.Text = valueArray(6)(12)
            Txt_612.Text = valueArray(6)(13)
            txN6.Text = valueArray(6)(14)
        End If
        If Not (Trim(row("Sum7") & "") = "") Then


            txt_CutOT7_D1.Text = valueArray(7)(0)
            txt_CutOT7_D2.Text = valueArray(7)(1)
            Txt_71.Text = valueArray(7)(2)
            Txt_72.Text = valueArray(7)(3)
            Txt_73.Text = valueArray(7)(4)
            Txt_74.Text = valueArray(7)(5)
            Txt_75.Text = valueArray(7)(6)
            Txt_76.Text = valueArray(7)(7)
            Txt_77.Text = valueArray(7)(8)
            Txt_78.Text = valueArray(7)(9)
            Txt_79.Text = valueArray(7)(10)
            Txt_710.Text = valueArray(7)(11)
            Txt_711.Text = valueArray(7)(12)
            Txt_712.Text = valueArray(7)(13)
            txN7.Text = valueArray(7)(14)
        End If
        If Not (Trim(row("Sum8") & "") = "") Then

            txt_CutOT8_D1.Text = valueArray(8)(0)
            txt_CutOT8_D2.Text = valueArray(8)(1)
            Txt_81.Text = valueArray(8)(2)
            Txt_82.Text = valueArray(8)(3)
            Txt_83.Text = valueArray(8)(4)
            Txt_84.Text = valueArray(8)(5)
            Txt_85.Text = valueArray(8)(6)
            Txt_86.Text = valueArray(8)(7)
            Txt_87.Text = valueArray(8)(8)
            Txt_88.Text = valueArray(8)(9)
            Txt_89.Text = valueArray(8)(10)
            Txt_810.Text = valueArray(8)(11)
            Txt_811.Text = valueArray(8)(12)
            Txt_812.Text = valueArray(8)(13)
            txN8.Text = valueArray(8)(14)
        End If
        If Not (Trim(row("Sum9") & "") = "") Then

            ' Only month 9's first field passes through Val, so a non-numeric value shows as 0 and
            ' "3.5x" shows as 3.5. Every other field is copied as raw text.
            txt_CutOT9_D1.Text = Val((valueArray(9)(0) & ""))
            txt_CutOT9_D2.Text = valueArray(9)(1)
            Txt_91.Text = valueArray(9)(2)
            Txt_92.Text = valueArray(9)(3)
            Txt_93.Text = valueArray(9)(4)
            Txt_94.Text = valueArray(9)(5)
            Txt_95.Text = valueArray(9)(6)
            Txt_96.Text = valueArray(9)(7)
            Txt_97.Text = valueArray(9)(8)
            Txt_98.Text = valueArray(9)(9)
            Txt_99.Text = valueArray(9)(10)
            Txt_910.Text = valueArray(9)(11)
            Txt_911.Text = valueArray(9)(12)
            Txt_912.Text = valueArray(9)(13)
            txN9.Text = valueArray(9)(14)
        End If
        If Not (Trim(row("Sum10") & "") = "") Then

            txt_CutOT10_D1.Text = valueArray(10)(0)
            txt_CutOT10_D2.Text = valueArray(10)(1)
            Txt_101.Text = valueArray(10)(2)
            Txt_102.Text = valueArray(10)(3)
            Txt_103.Text = valueArray(10)(4)
            Txt_104.Text = valueArray(10)(5)
            Txt_105.Text = valueArray(10)(6)
            Txt_106.Text = valueArray(10)(7)
            Txt_107.Text = valueArray(10)(8)
            Txt_108.Text = valueArray(10)(9)
            Txt_109.Text = valueArray(10)(10)
            Txt_1010.Text = valueArray(10)(11)
            Txt_1011.Text = valueArray(10)(12)
            Txt_1012.Text = valueArray(10)(13)
            txN10.Text = valueArray(10)(14)
        End If
        ' Here a short Sum11 or Sum12, or a missing column, is swallowed. The boxes before the
        ' missing field keep their new values and the rest keep "0".
        Try
            If Not (Trim(row("Sum11") & "") = "") Then
                valueArray(11) = Split(row("Sum11") & "", ",")
                txt_CutOT11_D1.Text = valueArray(11)(0)
                txt_CutOT11_D2.Text = valueArray(11)(1)
                Txt_11_1.Text = valueArray(11)(2)
                Txt_11_2.Text = valueArray(11)(3)
                Txt_11_3.Text = valueArray(11)(4)
                Txt_11_4.Text = valueArray(11)(5)
                Txt_11_5.Text = valueArray(11)(6)
                Txt_11_6.Text = valueArray(11)(7)
                Txt_11_7.Text = valueArray(11)(8)
                Txt_11_8.Text = valueArray(11)(9)
                Txt_11_9.Text = valueArray(11)(10)
                Txt_11_10.Text = valueArray(11)(11)
                Txt_11_11.Text = valueArray(11)(12)
                Txt_11_12.Text = valueArray(11)(13)
                txN11.Text = valueArray(11)(14)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not (Trim(row("Sum12") & "") = "") Then
                valueArray(12) = Split(row("Sum12") & "", ",")
                txt_CutOT12_D1.Text = valueArray(12)(0)
                txt_CutOT12_D2.Text = valueArray(12)(1)
                Txt_12_1.Text = valueArray(12)(2)
                Txt_12_2.Text = valueArray(12)(3)
                Txt_12_3.Text = valueArray(12)(4)
                Txt_12_4.Text = valueArray(12)(5)
                Txt_12_5.Text = valueArray(12)(6)
                Txt_12_6.Text = valueArray(12)(7)
                Txt_12_7.Text = valueArray(12)(8)
                Txt_12_8.Text = valueArray(12)(9)
                Txt_12_9.Text = valueArray(12)(10)
                Txt_12_10.Text = valueArray(12)(11)
                Txt_12_11.Text = valueArray(12)(12)
                Txt_12_12.Text = valueArray(12)(13)
                txN12.Text = valueArray(12)(14)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs one calculation per click, chosen by TypeProcess and then CkCompart. Answering No at
    ''' any prompt exits before a calculation starts.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' DalvatoChilly takes the monthly calculation only when CkCompart is 3. Otherwise it falls
        ' to the final Else branch.
        If M_Declared.LoginTime.TypeProcess = gtTypeProcess.DalvatoChilly And CkCompart = 3 Then
            If MessageBox.Show("คุณต้องการที่จะประมวลผลประจำเดือนใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then Exit Sub
            CalAGE_MonthDalvato()
        ElseIf M_Declared.LoginTime.TypeProcess = gtTypeProcess.TorteRix Then
            ' TorteRix runs its own routine whatever CkCompart holds, and does not reload options
            ' afterwards.
            If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then Exit Sub
            CalAGE_TorteRix()

        ElseIf M_Declared.LoginTime.TypeProcess = gtTypeProcess.GaldevelFoods Then
            ' For GaldevelFoods, CkCompart 1 runs the monthly routine and exits. That skips the
            ' Load_DataOption call the other GaldevelFoods path makes.
            If CkCompart = 1 Then
                If MessageBox.Show("คุณต้องการที่จะประมวลผลประจำเดือนใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then Exit Sub
                CalAGEMonth()
                Exit Sub
            End If
            If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then Exit Sub
            If M_Declared.LoginTime.TypeProcess = gtTypeProcess.GarvaTor Then
                CalGarvator()
            Else
                CalAGE()
            End If
            ' Only the CalAGE and CalGarvator paths reload with Load_DataOption after calculating.
            ' The monthly and TorteRix routines return without it.
            Load_DataOption()
        Else
            If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.No Then Exit Sub
            If M_Declared.LoginTime.TypeProcess = gtTypeProcess.GarvaTor Then
                CalGarvator()
            Else
                CalAGE()
            End If
            Load_DataOption()
        End If

    End Sub

    ''' <summary>
    ''' Writes each person's CutL1, TmpData1 and TmpData2 into D1, D2 and D3 of TMP_ApecSummer,
    ''' keyed by PersonID and the year of ccMStop. It needs ds_Table to hold a "Person" table
    ''' already. The count below is read before the Try, so a missing table throws to the caller.
    ''' </summary>
    Public Sub SaveApex()

        Dim RowPer As DataRow
        ' Y(0) holds the total number of persons and Y(1) counts those written so far. Together
        ' they drive the progress percentage.
        Dim Y(2) As Long
        Y(0) = 0
        Y(1) = 0
        Y(2) = 0
        XtraProgressBar1.BarValue = 0
        Y(0) = ds_Table.Tables("Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Try

            ' Pushes grid edits back before the Person rows are read, so values typed into the
            ' grid are the ones saved.
            gexPerson.UpdateData()

            If ds_Table.Tables("Person").Rows.Count > 0 Then

                cExecute = New connExecute("")
                ' One transaction covers every person. Commit is reached only if no statement
                ' throws; any exception jumps past Commit to the Catch, which rolls back and
                ' reports it.
                cExecute.BeginTransaction()
                For Each RowPer In ds_Table.Tables("Person").Rows
                    Try
                        ' The check table is emptied each pass. Otherwise rows from an earlier
                        ' person would make the Count test below see a match that is not there.
                        ds_Table.Tables("CkTMP_ApecSummer").Clear()
                    Catch ex As Exception

                    End Try
                    ' The check and the write both use ccMStop's year. Each person therefore has
                    ' at most one row per year, and saving again in the same year overwrites it.
                    sqlStr = "select personid From TMP_ApecSummer Where personid=" & RowPer("PersonID") & "  and TMP_ApecSummer.Y=" & ccMStop.Value.Year
                    da_Table.GetDataset(ds_Table, sqlStr, "CkTMP_ApecSummer", False)
                    If ds_Table.Tables("CkTMP_ApecSummer").Rows.Count > 0 Then
                        ' Val turns null or blank source fields into 0, so D1, D2 and D3 always
                        ' receive a number.
                        cmdsqlStr = "Update TMP_ApecSummer set D1=" & Val(RowPer("CutL1") & "") & ",D2=" & Val(RowPer("TmpData1") & "") & ",D3=" & Val(RowPer("TmpData2") & "") & _
                                 "  Where PersonID=" & RowPer("PersonID") & "  and TMP_ApecSummer.Y=" & ccMStop.Value.Year

                    Else
                        cmdsqlStr = "insert into TMP_ApecSummer(PersonID,D1,D2,D3,Y) values(" & RowPer("PersonID") & "," & Val(RowPer("CutL1") & "") & "," & Val(RowPer("TmpData1") & "") & "," & Val(RowPer("TmpData2") & "") & "," & ccMStop.Value.Year & ")   "
                    End If

                    ' Each statement is given the command connection and attached to the open
                    ' transaction before it runs, in that order, so every write belongs to the
                    ' single transaction.
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    Y(1) = Y(1) + 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' Y(0) is at least 1 here because of the Count check, so the division is
                        ' safe. With 200 persons, after the 50th write Int(50 / 200 * 100) gives
                        ' 25. Once BarValue reaches BarMax, the bar and its text stop updating.
                        XtraProgressBar1.BarValue = Int(Y(1) / Y(0) * 100)
                        XtraProgressBar1.TextBegin = "บันทึกการคืนเงิน " & RowPer("NName") & "..."
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                    ' Lets the form repaint the progress bar and keep responding during the loop.
                    Application.DoEvents()
                Next

                cExecute.Commit()
            End If

        Catch ex As Exception
            ' A failure for any person undoes the writes already made for earlier persons in this
            ' run, so the year's data is saved either in full or not at all.
            If cExecute IsNot Nothing Then cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after both a committed save and a reported failure, so the progress panels never
        ' stay visible.
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

End Class
