' Saves the form's edits back to the database through two independent methods. SaveEdit collects
' the controls into one UPDATE of the TAM_ConfigSummer row for the logged-in company. SaveEditData
' sends one UPDATE to TAP_SUMMER for each modified row of the Person table in ds_Table. Both
' follow the same sequence on connExecute: set sqlStr, call cmdConnection, bind the parameters in
' placeholder order, then ExecuteNonQuery. Both reuse the form-level fields cExecute and
' cmdsqlStr, so each call overwrites what the previous one left there.
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    Public Sub SaveEdit()

        cExecute = New connExecute("")
        ' The statement uses positional ? markers, so the parameters below must be bound in this
        ' exact column order: sum1–sum9, ckTypeDay, M_StartSummer, sum10–sum12, txt_MD, the three
        ' Beltalio columns, then ID_Company.
        cmdsqlStr = " Update  TAM_ConfigSummer set sum1=?,sum2=?,sum3=?,sum4=?,sum5=?,sum6=?,sum7=?,sum8=?,sum9=?,ckTypeDay=? " & _
                    " , M_StartSummer=? ,sum10=? ,sum11=? ,sum12=?  ,txt_MD=? ,Beltalio_1=? ,Beltalio_2=? ,Beltalio_3=? " & _
                    "     Where ID_Company=?"
        cExecute.sqlStr = cmdsqlStr
        ' The connection and command are prepared only after sqlStr is set and before any
        ' parameter is added.
        cExecute.cmdConnection()
        ' Each sumN value packs fifteen boxes into one comma-joined string: the two txt_CutOTN
        ' boxes, twelve Txt_N boxes and txNN. For example, boxes holding 8, 17, 1, … then 5 give
        ' "8,17,1,…,5". An empty box leaves an empty slot between two commas.
        cExecute.sqlParameter_Value("@p1", "NV", txt_CutOT1_D1.Text & "," & txt_CutOT1_D2.Text & "," & Txt_11.Text & "," & Txt_12.Text & "," & Txt_13.Text & "," & Txt_14.Text & "," & Txt_15.Text & "," & Txt_16.Text & "," & Txt_17.Text & "," & Txt_18.Text & "," & Txt_19.Text & "," & Txt_110.Text & "," & Txt_111.Text & "," & Txt_112.Text & "," & txN1.Text)
        cExecute.sqlParameter_Value("@p2", "NV", txt_CutOT2_D1.Text & "," & txt_CutOT2_D2.Text & "," & Txt_21.Text & "," & Txt_22.Text & "," & Txt_23.Text & "," & Txt_24.Text & "," & Txt_25.Text & "," & Txt_26.Text & "," & Txt_27.Text & "," & Txt_28.Text & "," & Txt_29.Text & "," & Txt_210.Text & "," & Txt_211.Text & "," & Txt_212.Text & "," & txN2.Text)
        cExecute.sqlParameter_Value("@p3", "NV", txt_CutOT3_D1.Text & "," & txt_CutOT3_D2.Text & "," & Txt_31.Text & "," & Txt_32.Text & "," & Txt_33.Text & "," & Txt_34.Text & "," & Txt_35.Text & "," & Txt_36.Text & "," & Txt_37.Text & "," & Txt_38.Text & "," & Txt_39.Text & "," & Txt_310.Text & "," & Txt_311.Text & "," & Txt_312.Text & "," & txN3.Text)
        cExecute.sqlParameter_Value("@p4", "NV", txt_CutOT4_D1.Text & "," & txt_CutOT4_D2.Text & "," & Txt_41.Text & "," & Txt_42.Text & "," & Txt_43.Text & "," & Txt_44.Text & "," & Txt_45.Text & "," & Txt_46.Text & "," & Txt_47.Text & "," & Txt_48.Text & "," & Txt_49.Text & "," & Txt_410.Text & "," & Txt_411.Text & "," & Txt_412.Text & "," & txN4.Text)
        cExecute.sqlParameter_Value("@p5", "NV", txt_CutOT5_D1.Text & "," & txt_CutOT5_D2.Text & "," & Txt_51.Text & "," & Txt_52.Text & "," & Txt_53.Text & "," & Txt_54.Text & "," & Txt_55.Text & "," & Txt_56.Text & "," & Txt_57.Text & "," & Txt_58.Text & "," & Txt_59.Text & "," & Txt_510.Text & "," & Txt_511.Text & "," & Txt_512.Text & "," & txN5.Text)
        cExecute.sqlParameter_Value("@p6", "NV", txt_CutOT6_D1.Text & "," & txt_CutOT6_D2.Text & "," & Txt_61.Text & "," & Txt_62.Text & "," & Txt_63.Text & "," & Txt_64.Text & "," & Txt_65.Text & "," & Txt_66.Text & "," & Txt_67.Text & "," & Txt_68.Text & "," & Txt_69.Text & "," & Txt_610.Text & "," & Txt_611.Text & "," & Txt_612.Text & "," & txN6.Text)
        cExecute.sqlParameter_Value("@p7", "NV", txt_CutOT7_D1.Text & "," & txt_CutOT7_D2.Text & "," & Txt_71.Text & "," & Txt_72.Text & "," & Txt_73.Text & "," & Txt_74.Text & "," & Txt_75.Text & "," & Txt_76.Text & "," & Txt_77.Text & "," & Txt_78.Text & "," & Txt_79.Text & "," & Txt_710.Text & "," & Txt_711.Text & "," & Txt_712.Text & "," & txN7.Text)
        cExecute.sqlParameter_Value("@p8", "NV", txt_CutOT8_D1.Text & "," & txt_CutOT8_D2.Text & "," & Txt_81.Text & "," & Txt_82.Text & "," & Txt_83.Text & "," & Txt_84.Text & "," & Txt_85.Text & "," & Txt_86.Text & "," & Txt_87.Text & "," & Txt_88.Text & "," & Txt_89.Text & "," & Txt_810.Text & "," & Txt_811.Text & "," & Txt_812.Text & "," & txN8.Text)
        cExecute.sqlParameter_Value("@p9", "NV", txt_CutOT9_D1.Text & "," & txt_CutOT9_D2.Text & "," & Txt_91.Text & "," & Txt_92.Text & "," & Txt_93.Text & "," & Txt_94.Text & "," & Txt_95.Text & "," & Txt_96.Text & "," & Txt_97.Text & "," & Txt_98.Text & "," & Txt_99.Text & "," & Txt_910.Text & "," & Txt_911.Text & "," & Txt_912.Text & "," & txN9.Text)
        ' ckTypeDay stores the RDStart radio choice as 1 when checked and 0 otherwise.
        If RDStart.Checked = True Then
            cExecute.sqlParameter_Value("@p10", "B", 1)
        Else
            cExecute.sqlParameter_Value("@p10", "B", 0)
        End If
        ' M_StartSummer takes the numeric Value of mccMonth rather than its text.
        cExecute.sqlParameter_Value("@p11", "I", mccMonth.Value)
        ' Rows 10 to 12 follow the same fifteen-slot layout. They are bound here, after ckTypeDay
        ' and M_StartSummer, because sum10 to sum12 come later in the SQL.
        cExecute.sqlParameter_Value("@p12", "NV", txt_CutOT10_D1.Text & "," & txt_CutOT10_D2.Text & "," & Txt_101.Text & "," & Txt_102.Text & "," & Txt_103.Text & "," & Txt_104.Text & "," & Txt_105.Text & "," & Txt_106.Text & "," & Txt_107.Text & "," & Txt_108.Text & "," & Txt_109.Text & "," & Txt_1010.Text & "," & Txt_1011.Text & "," & Txt_1012.Text & "," & txN10.Text)
        ' From row 11 on, the box names use an underscore (Txt_11_1), because Txt_111 and Txt_112
        ' already belong to row 1.
        cExecute.sqlParameter_Value("@p13", "NV", txt_CutOT11_D1.Text & "," & txt_CutOT11_D2.Text & "," & Txt_11_1.Text & "," & Txt_11_2.Text & "," & Txt_11_3.Text & "," & Txt_11_4.Text & "," & Txt_11_5.Text & "," & Txt_11_6.Text & "," & Txt_11_7.Text & "," & Txt_11_8.Text & "," & Txt_11_9.Text & "," & Txt_11_10.Text & "," & Txt_11_11.Text & "," & Txt_11_12.Text & "," & txN11.Text)
        cExecute.sqlParameter_Value("@p14", "NV", txt_CutOT12_D1.Text & "," & txt_CutOT12_D2.Text & "," & Txt_12_1.Text & "," & Txt_12_2.Text & "," & Txt_12_3.Text & "," & Txt_12_4.Text & "," & Txt_12_5.Text & "," & Txt_12_6.Text & "," & Txt_12_7.Text & "," & Txt_12_8.Text & "," & Txt_12_9.Text & "," & Txt_12_10.Text & "," & Txt_12_11.Text & "," & Txt_12_12.Text & "," & txN12.Text)
        ' Joining with "" turns a Nothing Text into an empty string before it is bound.
        cExecute.sqlParameter_Value("@p15", "NV", txt_MD.Text & "")
        cExecute.sqlParameter_Value("@p16", "NV", Beltalio_1.Text & "")
        cExecute.sqlParameter_Value("@p17", "NV", Beltalio_2.Text & "")
        cExecute.sqlParameter_Value("@p18", "NV", Beltalio_3.Text & "")
        ' Limits the update to the logged-in company's row. If no row matches, nothing is changed.
        cExecute.sqlParameter_Value("@p19", "NV", CStr(LoginTime.ID_Company))
        cExecute.ExecuteNonQuery()
    End Sub
    Public Sub SaveEditData()
        ' Runs before the table is read, so anything it does to the Person rows shows up in the
        ' selection below.
        gexPerson.UpdateData()
        ' If there is no Person table, nothing is sent.
        If ds_Table.Tables("Person") Is Nothing Then Exit Sub
        ' The empty filter and sort with ModifiedCurrent return only rows edited since the last
        ' AcceptChanges, in their current version. Added, deleted and unchanged rows are skipped.
        ' AcceptChanges is not called here, so the rows stay Modified after the loop.
        Dim owRows() As DataRow = ds_Table.Tables("Person").Select("", "", DataViewRowState.ModifiedCurrent)
        For Each temp As DataRow In owRows
            ' Each modified row gets a fresh connExecute and its own UPDATE.
            cExecute = New connExecute("")
            cmdsqlStr = " Update   TAP_SUMMER set  " & _
                "NewSummer=?, OldSummer=?, UserSumer=?," & _
                    " MoveSummer=? , TTotalMoveSummer=?   Where PersonID=?"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The row values are bound as they are, in the SQL's column order, all with the "NV"
            ' type code.
            cExecute.sqlParameter_Value("@p1", "NV", temp("NewSummer"))
            cExecute.sqlParameter_Value("@p2", "NV", temp("OldSummer"))
            cExecute.sqlParameter_Value("@p3", "NV", temp("UserSumer"))
            cExecute.sqlParameter_Value("@p4", "NV", temp("MoveSummer"))
            cExecute.sqlParameter_Value("@p5", "NV", temp("TTotalMoveSummer"))
            ' PersonID is bound last to match the WHERE marker, so it picks which TAP_SUMMER row
            ' receives this row's values.
            cExecute.sqlParameter_Value("@p6", "NV", temp("PersonID"))
            cExecute.ExecuteNonQuery()
        Next
    End Sub

End Class
