' Stores one special-pay start date per employee in Tmp_PaySp1_3 and takes a snapshot of the
' form's settings. saveData_SP1_3 is called with 0 to create the row for tmpID with SP=3 if it is
' missing, or else to load its DateS into SP3_DateStart. It is called with 1 to write the picker's
' date back. tmpData copies fifty control values into TmpEditData at fixed indexes, so any reader
' of those slots depends on this order.
Imports System.Math
Imports system.data.Sql
Imports System.Data.SqlClient
Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Case_ picks the mode: 0 reads or creates and 1 updates; any other value only runs the
    ''' lookup.
    ''' </summary>
    Public Sub saveData_SP1_3(ByVal Case_ As Integer)
        Dim DsP As New DataSet, Mydata As New Mydata(ModulClass.adoConn, "", "")
        Try
            DsP.Tables("Tmp_PaySp1_3").Clear()
        Catch ex As Exception

        End Try

        'Tmp_PaySp1_3(PersonID,SP)
        ModulClass.sqlStr = "SELECT * FROM  Tmp_PaySp1_3 " & _
                " Where PersonID=" & tmpID & " and  SP=3 "
        ' The row count from this lookup picks the branch below; tmpID is joined straight into the
        ' SQL text, so it has to be a numeric ID.
        Mydata.GetDataset(DsP, ModulClass.sqlStr, "Tmp_PaySp1_3", False)

        If DsP.Tables("Tmp_PaySp1_3").Rows.Count <= 0 Then
            If Case_ = 0 Then
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' This insert sets no DateS, so the date is only written by a later call with
                ' Case_ 1.
                ModulClass.cmdsqlStr = " INSERT INTO  Tmp_PaySp1_3(PersonID,SP) VALUES(?,3)"
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ' The tag is given before the value that binds to the single ? placeholder; the
                ' update below uses a different tag for its date.
                ModulClass.cExecute.sqlParameter("NM")
                ModulClass.cExecute.parameter("@p1", tmpID)
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            End If

        Else
            If Case_ = 0 Then
                Try
                    ' If DateS is DBNull, the conversion to Date throws, and the empty catch
                    ' leaves the picker at its current value.
                    Me.SP3_DateStart.Value = DsP.Tables("Tmp_PaySp1_3").Rows(0)("DateS")
                Catch ex As Exception

                End Try

            End If

            ' This runs only when the row already exists, so a Case_ 1 call before any Case_ 0
            ' call saves nothing.
            If Case_ = 1 Then
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ModulClass.cmdsqlStr = " Update  Tmp_PaySp1_3 SET  DateS=?  " & _
                        " Where PersonID=" & tmpID & " and  SP=3 "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.sqlParameter("DT")
                ' .Date drops the time, so 5 March 14:30 is stored as 5 March 00:00.
                ModulClass.cExecute.parameter("@p1", SP3_DateStart.Value.Date)
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()

            End If

        End If

    End Sub
    ''' <summary>
    ''' Fills TmpEditData slots 0 to 49 with checkbox states and control text.
    ''' </summary>
    Public Sub tmpData()
        TmpEditData(0) = mcc_Holiday.Text
        TmpEditData(1) = Txt_Special1.Text
        TmpEditData(2) = Txt_Special2.Text
        TmpEditData(3) = Txt_Special3.Text
        TmpEditData(4) = mcc_Shifttemplate.Text
        TmpEditData(5) = ckb_CkTimeIn.Checked
        TmpEditData(6) = ckb_CkLate.Checked
        TmpEditData(7) = ckb_CkTimeOut.Checked
        TmpEditData(8) = ckb_CkBeforce.Checked
        TmpEditData(9) = ckb_CkPayFood.Checked
        TmpEditData(10) = ckb_CkPayShift.Checked
        TmpEditData(11) = ckb_CkPayBeforce.Checked
        TmpEditData(12) = ckb_CkPayLate.Checked
        TmpEditData(13) = ck_SummerAuto.Checked
        TmpEditData(14) = txt_DecLateB.Text
        TmpEditData(15) = txt_DecBeforceB.Text
        TmpEditData(16) = ckb_CK_CUTOT.Checked
        TmpEditData(17) = ckb_CkPayOT.Checked
        TmpEditData(18) = ckb_OTPayB.Checked
        TmpEditData(19) = CK_TotalOT6ALL.Checked
        TmpEditData(20) = ck_Type_OpenOTNextDayonWeekHoliday.Checked
        TmpEditData(21) = txt_OT_PayBH.Text
        TmpEditData(22) = txt_OT6perHD.Text
        TmpEditData(23) = txt_OT_Break.Text
        TmpEditData(24) = ckB_Sot.Checked
        TmpEditData(25) = txt_SotB.Text

        TmpEditData(26) = ShiftS_OTB2.Text
        TmpEditData(27) = S_OTB2.Text

        TmpEditData(28) = ckNOSOTpShift.Checked
        TmpEditData(29) = ck_CutBahtOTPerShift.Checked
        TmpEditData(30) = ck_OTAutoHDbyEmp.Checked
        TmpEditData(31) = Ck_CutOTAgility.Checked

        ' Slots 32 to 45 alternate each week box's text with its CKH flag, so week n sits at 30+2n
        ' and its flag at 31+2n.
        TmpEditData(32) = txt_Week1.Text
        TmpEditData(33) = CKH1.Checked
        TmpEditData(34) = txt_Week2.Text
        TmpEditData(35) = CKH2.Checked
        TmpEditData(36) = txt_Week3.Text
        TmpEditData(37) = CKH3.Checked
        TmpEditData(38) = txt_Week4.Text
        TmpEditData(39) = CKH4.Checked
        TmpEditData(40) = txt_Week5.Text
        TmpEditData(41) = CKH5.Checked
        TmpEditData(42) = txt_Week6.Text
        TmpEditData(43) = CKH6.Checked
        TmpEditData(44) = txt_Week7.Text
        TmpEditData(45) = CKH7.Checked
        ' Slots 46 and 47 pack day, hour and minute as "D,H,M", so 2, 4 and 30 become "2,4,30";
        ' the minute box is not trimmed like the other two.
        TmpEditData(46) = txt_Move_Annal_D.Text.Trim & "," & txt_Move_Annal_H.Text.Trim & "," & txt_Move_Annal_M.Text()
        TmpEditData(47) = txt_New_Annal_D.Text.Trim & "," & txt_New_Annal_H.Text.Trim & "," & txt_New_Annal_M.Text
        TmpEditData(48) = CkNoProcessDayToPayroll.Checked
        TmpEditData(49) = cmbLevel.Text()

    End Sub
End Class
