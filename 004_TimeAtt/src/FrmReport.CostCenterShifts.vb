' Saves per-person day values into Tmp_Shift and rebuilds a per-person leave table in
' TMP_ReportAgility, with every SQL statement sent through connExecute and every read filled into
' the shared ds_Table through da_Table. SaveDataCMID creates the Tmp_Shift row for a key if it is
' missing, then overwrites its 93 day columns from D, H and OT and writes four totals from its
' arguments. keLandReport empties TMP_ReportAgility for Com_name, picks people with filters from
' LoginTime, _Wh and empType, and inserts one row for each person. Both methods overwrite the
' form-level cExecute, sqlStr and cmdsqlStr, so one call must finish before another starts. CVewwk
' maps a weekday number to a short name.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Office.Interop

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

#Region " Lam tron ngay  "
    ''' <summary>
    ''' Creates the Tmp_Shift row for the key (id, OrderShift, Cm_ID, CMID_Sub) if it is missing,
    ''' then overwrites it. The totals come from the arguments, and the 93 day columns come from
    ''' D(1..31), H(1..31) and OT(1..31), so those must hold the current person's values before the
    ''' call.
    ''' </summary>
    Public Sub SaveDataCMID(ByVal id As Integer, ByVal OrderShift As String, ByVal HOT As Double, ByVal HDay As Double, ByVal HOTC As Integer, ByVal HDayC As Integer, ByVal Cm_ID As Double, ByVal CMID_Sub As Integer)
        ' Tables("Ck") is Nothing on the first call, so Clear throws; the empty Catch lets that
        ' case through, and GetDataset then creates the table.
        Try
            ds_Table.Tables("Ck").Clear()
        Catch ex As Exception

        End Try
        ' Doubling single quotes keeps OrderShift valid inside the quoted literals of the select,
        ' insert and update; appending "" turns Nothing into an empty string first.
        Dim SafeOrderShift As String = Replace(OrderShift & "", "'", "''")
        sqlStr = "SELECT  Tmp_Shift.personid from Tmp_Shift Where personid=" & id & " and OrderShift='" & SafeOrderShift & "'  and CM_CostID=" & Cm_ID & " and CMID_Sub=" & CMID_Sub
        ' Looking the key up first means repeated calls for the same key update one row and do not
        ' insert duplicates.
        da_Table.GetDataset(ds_Table, sqlStr, "CK", False)

        ' The key row is inserted only when it is missing, so the update below always has a row to
        ' change. If the insert fails, it is rolled back and the error is passed to the caller
        ' before the update runs.
        If ds_Table.Tables("Ck").Rows.Count <= 0 Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                cmdsqlStr = " insert into   Tmp_Shift(personID,OrderShift,CM_CostID,CMID_Sub) values( " & id & ",'" & SafeOrderShift & "'," & Cm_ID & "," & CMID_Sub & ")"
                cExecute.sqlStr = cmdsqlStr
                Call cExecute.cmdConnection()
                Call cExecute.Transaction()
                Call cExecute.ExecuteNonQuery()
                Call cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                Throw
            End Try
        End If
        ' The update runs in its own transaction, after the insert has been committed, so a new
        ' key row stays in the table even if this update fails.
        cExecute = New connExecute("")
        Call cExecute.BeginTransaction()
        ' The @pN names added below do not appear in this text, so values can only be matched by
        ' order: D1..D31, then H1..H31, then OT1..OT31, then HDay, HOT, HDayc, HOTc.
        cmdsqlStr = " Update  Tmp_Shift  set D1=?,D2=?,D3=?,D4=?,D5=?,D6=?,D7=?,D8=?,D9=?,D10=?,D11=?,D12=?,D13=?,D14=?,D15=?,D16=?,D17=?,D18=?,D19=?,D20=?,D21=?,D22=?,D23=?,D24=?,D25=?,D26=?,D27=?,D28=?,D29=?,D30=?,D31=?  " & _
",H1=?,H2=?,H3=?,H4=? ,H5=?,H6=?,H7=?,H8=?,H9=?,H10=?,H11=?,H12=?,H13=?,H14=?,H15=?,H16=?,H17=?,H18=?,H19=?,H20=?,H21=?,H22=?,H23=?,H24=?,H25=?,H26=?,H27=?,H28=?,H29=?,H30=?,H31=? " & _
",OT1=?,OT2=?,OT3=?,OT4=?,OT5=?,OT6=?,OT7=?,OT8=?,OT9=?,OT10=?,OT11=?,OT12=?,OT13=?,OT14=?,OT15=?,OT16=?,OT17=?,OT18=?,OT19=?,OT20=?,OT21=?,OT22=?,OT23=?,OT24=?,OT25=?,OT26=?,OT27=?,OT28=?,OT29=?,OT30=?,OT31=?" & _
",HDay=?,HOT=? ,HDayc=?,HOTc=? Where personID= " & id & " and OrderShift='" & SafeOrderShift & "'  and CM_CostID=" & Cm_ID & " and CMID_Sub=" & CMID_Sub
        cExecute.sqlStr = cmdsqlStr
        Call cExecute.cmdConnection()
        ' @p1 to @p31 fill D1 to D31 from D(1) to D(31); index 0 is never read.
        cExecute.sqlParameter_Value("@p1", "NV", D(1))
        cExecute.sqlParameter_Value("@p2", "NV", D(2))
        cExecute.sqlParameter_Value("@p3", "NV", D(3))
        cExecute.sqlParameter_Value("@p4", "NV", D(4))
        cExecute.sqlParameter_Value("@p5", "NV", D(5))
        cExecute.sqlParameter_Value("@p6", "NV", D(6))
        cExecute.sqlParameter_Value("@p7", "NV", D(7))
        cExecute.sqlParameter_Value("@p8", "NV", D(8))
        cExecute.sqlParameter_Value("@p9", "NV", D(9))
        cExecute.sqlParameter_Value("@p10", "NV", D(10))
        cExecute.sqlParameter_Value("@p11", "NV", D(11))
        cExecute.sqlParameter_Value("@p12", "NV", D(12))
        cExecute.sqlParameter_Value("@p13", "NV", D(13))
        cExecute.sqlParameter_Value("@p14", "NV", D(14))
        cExecute.sqlParameter_Value("@p15", "NV", D(15))
        cExecute.sqlParameter_Value("@p16", "NV", D(16))
        cExecute.sqlParameter_Value("@p17", "NV", D(17))
        cExecute.sqlParameter_Value("@p18", "NV", D(18))
        cExecute.sqlParameter_Value("@p19", "NV", D(19))
        cExecute.sqlParameter_Value("@p20", "NV", D(20))
        cExecute.sqlParameter_Value("@p21", "NV", D(21))
        cExecute.sqlParameter_Value("@p22", "NV", D(22))
        cExecute.sqlParameter_Value("@p23", "NV", D(23))
        cExecute.sqlParameter_Value("@p24", "NV", D(24))
        cExecute.sqlParameter_Value("@p25", "NV", D(25))
        cExecute.sqlParameter_Value("@p26", "NV", D(26))
        cExecute.sqlParameter_Value("@p27", "NV", D(27))
        cExecute.sqlParameter_Value("@p28", "NV", D(28))
        cExecute.sqlParameter_Value("@p29", "NV", D(29))
        cExecute.sqlParameter_Value("@p30", "NV", D(30))
        cExecute.sqlParameter_Value("@p31", "NV", D(31))

        ' @p32 to @p62 fill H1 to H31, so H(n) lands in column Hn.
        cExecute.sqlParameter_Value("@p32", "B", H(1))
        cExecute.sqlParameter_Value("@p33", "B", H(2))
        cExecute.sqlParameter_Value("@p34", "B", H(3))
        cExecute.sqlParameter_Value("@p35", "B", H(4))
        cExecute.sqlParameter_Value("@p36", "B", H(5))
        cExecute.sqlParameter_Value("@p37", "B", H(6))
        cExecute.sqlParameter_Value("@p38", "B", H(7))
        cExecute.sqlParameter_Value("@p39", "B", H(8))
        cExecute.sqlParameter_Value("@p40", "B", H(9))
        cExecute.sqlParameter_Value("@p41", "B", H(10))
        cExecute.sqlParameter_Value("@p42", "B", H(11))
        cExecute.sqlParameter_Value("@p43", "B", H(12))
        cExecute.sqlParameter_Value("@p44", "B", H(13))
        cExecute.sqlParameter_Value("@p45", "B", H(14))
        cExecute.sqlParameter_Value("@p46", "B", H(15))
        cExecute.sqlParameter_Value("@p47", "B", H(16))
        cExecute.sqlParameter_Value("@p48", "B", H(17))
        cExecute.sqlParameter_Value("@p49", "B", H(18))
        cExecute.sqlParameter_Value("@p50", "B", H(19))
        cExecute.sqlParameter_Value("@p51", "B", H(20))
        cExecute.sqlParameter_Value("@p52", "B", H(21))
        cExecute.sqlParameter_Value("@p53", "B", H(22))
        cExecute.sqlParameter_Value("@p54", "B", H(23))
        cExecute.sqlParameter_Value("@p55", "B", H(24))
        cExecute.sqlParameter_Value("@p56", "B", H(25))
        cExecute.sqlParameter_Value("@p57", "B", H(26))
        cExecute.sqlParameter_Value("@p58", "B", H(27))
        cExecute.sqlParameter_Value("@p59", "B", H(28))
        cExecute.sqlParameter_Value("@p60", "B", H(29))
        cExecute.sqlParameter_Value("@p61", "B", H(30))
        cExecute.sqlParameter_Value("@p62", "B", H(31))

        ' @p63 to @p93 fill OT1 to OT31; for example, OT(5) is bound as @p67 and lands in OT5.
        cExecute.sqlParameter_Value("@p63", "I", OT(1))
        cExecute.sqlParameter_Value("@p64", "I", OT(2))
        cExecute.sqlParameter_Value("@p65", "I", OT(3))
        cExecute.sqlParameter_Value("@p66", "I", OT(4))
        cExecute.sqlParameter_Value("@p67", "I", OT(5))
        cExecute.sqlParameter_Value("@p68", "I", OT(6))
        cExecute.sqlParameter_Value("@p69", "I", OT(7))
        cExecute.sqlParameter_Value("@p70", "I", OT(8))
        cExecute.sqlParameter_Value("@p71", "I", OT(9))
        cExecute.sqlParameter_Value("@p72", "I", OT(10))
        cExecute.sqlParameter_Value("@p73", "I", OT(11))
        cExecute.sqlParameter_Value("@p74", "I", OT(12))
        cExecute.sqlParameter_Value("@p75", "I", OT(13))
        cExecute.sqlParameter_Value("@p76", "I", OT(14))
        cExecute.sqlParameter_Value("@p77", "I", OT(15))
        cExecute.sqlParameter_Value("@p78", "I", OT(16))
        cExecute.sqlParameter_Value("@p79", "I", OT(17))
        cExecute.sqlParameter_Value("@p80", "I", OT(18))
        cExecute.sqlParameter_Value("@p81", "I", OT(19))
        cExecute.sqlParameter_Value("@p82", "I", OT(20))
        cExecute.sqlParameter_Value("@p83", "I", OT(21))
        cExecute.sqlParameter_Value("@p84", "I", OT(22))
        cExecute.sqlParameter_Value("@p85", "I", OT(23))
        cExecute.sqlParameter_Value("@p86", "I", OT(24))
        cExecute.sqlParameter_Value("@p87", "I", OT(25))
        cExecute.sqlParameter_Value("@p88", "I", OT(26))
        cExecute.sqlParameter_Value("@p89", "I", OT(27))
        cExecute.sqlParameter_Value("@p90", "I", OT(28))
        cExecute.sqlParameter_Value("@p91", "I", OT(29))
        cExecute.sqlParameter_Value("@p92", "I", OT(30))
        cExecute.sqlParameter_Value("@p93", "I", OT(31))

        ' These follow the SET order HDay, HOT, HDayc, HOTc. Swapping two of these lines would
        ' store each value in the other's column without an error, because all four use the same
        ' type code.
        cExecute.sqlParameter_Value("@p94", "F", HDay)
        cExecute.sqlParameter_Value("@p95", "F", HOT)
        cExecute.sqlParameter_Value("@p96", "F", HDayC)
        cExecute.sqlParameter_Value("@p97", "F", HOTC)

        ' The command is enlisted and run only after all 97 values are added; a failure here goes
        ' to the caller.
        Call cExecute.Transaction()
        Call cExecute.ExecuteNonQuery()
        Call cExecute.Commit()
    End Sub
    ''' <summary>
    ''' Maps 0 to 6 to weekday names, with 0 for Sunday and 1 for Monday, which is the same
    ''' numbering as DayOfWeek. Any other value matches no Case, and the function returns Nothing.
    ''' </summary>
    Public Function CVewwk(ByVal i As Integer) As String
        Select Case i
            Case 1
                Return ("Mon")
            Case 2
                Return ("Tue")
            Case 3
                Return ("Wed")
            Case 4
                Return ("Thu")
            Case 5
                Return ("Fri")
            Case 6
                Return ("Sat")
            Case 0
                Return ("Sun")
        End Select
    End Function

#End Region
    ''' <summary>
    ''' Disables the box once it has been clicked, so CheckBox10 keeps the same state for every
    ''' later run of keLandReport on this form.
    ''' </summary>
    Private Sub CheckBox10_Click(sender As Object, e As EventArgs) Handles CheckBox10.Click
        CheckBox10.Enabled = False
    End Sub
    ''' <summary>
    ''' Rebuilds the TMP_ReportAgility rows for Com_name by deleting the old rows and then inserting
    ''' one row per selected person. Each row holds the New_Annal and Move_Annal day, hour and
    ''' minute values, a minute total for ID_Leave 3 in column B, and L in column S.
    ''' </summary>
    Public Sub keLandReport()
        Dim excludeResigned As Boolean = CheckBox10.Checked '?hông t?nh nh?ng ng??i ngh? vi?c
        Dim WhNoResig As String
        ' A checked CheckBox10 selects the LoginTime.L_Wh_NoResig filter, otherwise
        ' LoginTime.L_Wh; the chosen text is appended to the person query below.
        If excludeResigned = True Then
            WhNoResig = LoginTime.L_Wh_NoResig
        Else
            WhNoResig = LoginTime.L_Wh
        End If
        cExecute = New connExecute("")
        Call cExecute.BeginTransaction()
        ' Old rows for this Com are deleted and committed before any insert, so a rerun replaces
        ' the rows and does not add to them. If a later insert fails, the delete stays committed.
        cmdsqlStr = "Delete From TMP_ReportAgility  Where Com = '" & Replace(Com_name & "", "'", "''") & "'"
        cExecute.sqlStr = cmdsqlStr
        Call cExecute.cmdConnection()
        Call cExecute.Transaction()
        Call cExecute.ExecuteNonQuery()
        Call cExecute.Commit()
        Dim Hours(2) As Integer
        Dim M(2) As Integer
        Dim Nt(2) As Long
        Dim HP(5) As Double ' hP cua cac ng?y trong th?ng n?m
        Try
            ds_Table.Tables("TAM_ConfigLeave").Clear()
        Catch ex As Exception

        End Try
        ' The company's whole leave configuration is loaded once and filtered for each person
        ' through dv, so the loop makes no configuration query per person.
        sqlStr = "Select TAM_ConfigLeave.* From TAM_ConfigLeave Where Id_Company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigLeave", False)
        Dim Wh As String
        ' The filter text from _Wh() and from empType() is joined and placed after WhNoResig in
        ' the person query.
        Wh = _Wh()
        Wh &= empType()
        Try
            ds_Table.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        Dim R As DataRow
        sqlStr = "Select PNT_Person.Personid  ,  TAP_DataTime.Move_Annal_D , TAP_DataTime.Move_Annal_H, TAP_DataTime.Move_Annal_M  , " & _
                 "TAP_DataTime.New_Annal_D , TAP_DataTime.New_Annal_H , TAP_DataTime.New_Annal_M , TAP_DataTime.LeaveLevel ,TAP_DataTime.HperUser ,PNT_Person.TypeProcessSalary" & LoginTime.sqlForm & _
                 " INNER JOIN   TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & WhNoResig & "  " & Wh
        da_Table.GetDataset(ds_Table, sqlStr, "Navigation", False)

        ' dv stays bound to TAM_ConfigLeave, and only its RowFilter changes inside the loop.
        Dim dv As New DataView(ds_Table.Tables("TAM_ConfigLeave"))
        Dim Val1 As Integer
        Dim L As Integer
        Dim HsHannam As Double
        Dim D_New, D_Old As Integer
        Dim H_New, H_Old As Integer
        Dim M_New, M_Old As Integer
        For Each R In ds_Table.Tables("Navigation").Rows
            ' All values are reset for each person, so a person with no config row and no summary
            ' row gets 0 and not the previous person's figures.
            Val1 = 0
            L = 0
            D_New = 0
            H_New = 0
            M_New = 0
            D_Old = 0
            H_Old = 0
            M_Old = 0
            ' HsHannam multiplies days in the minute total: HP_M for people whose
            ' TypeProcessSalary is "M", and HP_D for everyone else.
            If R("TypeProcessSalary") = "M" Then
                HsHannam = LoginTime.HP_M
            Else
                HsHannam = LoginTime.HP_D
            End If
            ' Val on the LeaveLevel text turns an empty or null level into 0, so such people match
            ' Leave_Level=0.
            dv.RowFilter = "Leave_Level=" & Val(R("LeaveLevel") & "") & " and ID_Leave=3"
            If dv.Count > 0 Then
                ' Converts the configured allowance to minutes: days times HsHannam, plus hours
                ' times 60, plus minutes. With LeaveD 2, LeaveH 3, LeaveM 15 and HsHannam 480,
                ' Val1 = 960 + 180 + 15 = 1155. Each partial sum is rounded to Integer when it is
                ' assigned.
                Val1 = Val(dv(0)("LeaveD") & "") * HsHannam
                Val1 = Val1 + Val(dv(0)("LeaveH") & "") * 60
                Val1 = Val1 + Val(dv(0)("LeaveM") & "")
            End If
            ' These TAP_DataTime values are used when no summary row exists for the chosen year.
            D_New = Val(R("New_Annal_D") & "")
            H_New = Val(R("New_Annal_H") & "")
            M_New = Val(R("New_Annal_M") & "")
            D_Old = Val(R("Move_Annal_D") & "")
            H_Old = Val(R("Move_Annal_H") & "")
            M_Old = Val(R("Move_Annal_M") & "")
            Try
                ' Same first-run guard as above; clearing also makes Rows(0) below belong to this
                ' person only.
                ds_Table.Tables("P").Clear()
            Catch ex As Exception

            End Try
            ' The year comes from CalendarCombo2, so only the TAP_TmpSummer row for that year is
            ' considered.
            sqlStr = "Select  New_Annal_D , New_Annal_H ,  New_Annal_M , Move_Annal_D, Move_Annal_H, Move_Annal_M  ,L3D,L3H,L3M  from TAP_TmpSummer Where Personid=" & R("Personid") & " and Y_Summer=" & CalendarCombo2.Value.Year
            da_Table.GetDataset(ds_Table, sqlStr, "P", False)
            ' A summary row takes precedence: all six day, hour and minute values come from it,
            ' and Val1 is recomputed from L3D, L3H and L3M with the same formula. This replaces
            ' the configuration total even when one matched.
            If ds_Table.Tables("P").Rows.Count > 0 Then
                D_New = Val(ds_Table.Tables("P").Rows(0)("New_Annal_D") & "")
                H_New = Val(ds_Table.Tables("P").Rows(0)("New_Annal_H") & "")
                M_New = Val(ds_Table.Tables("P").Rows(0)("New_Annal_M") & "")

                D_Old = Val(ds_Table.Tables("P").Rows(0)("Move_Annal_D") & "")
                H_Old = Val(ds_Table.Tables("P").Rows(0)("Move_Annal_H") & "")
                M_Old = Val(ds_Table.Tables("P").Rows(0)("Move_Annal_M") & "")

                Val1 = Val(ds_Table.Tables("P").Rows(0)("L3D") & "") * HsHannam
                Val1 = Val1 + Val(ds_Table.Tables("P").Rows(0)("L3H") & "") * 60
                Val1 = Val1 + Val(ds_Table.Tables("P").Rows(0)("L3M") & "")

            End If
            ' Each person is inserted in a separate transaction. A failed insert is rolled back,
            ' the connection is closed and the error is passed to the caller, which stops the report.
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' The ten placeholders are filled in the order @P1 to @P10. S gets L, which is 0
                ' on every row, and B gets Val1.
                cmdsqlStr = " insert into  TMP_ReportAgility (Com,PersonID,S,B,New_Annal_D , New_Annal_H ,  New_Annal_M , Move_Annal_D, Move_Annal_H, Move_Annal_M) values(?,?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                Call cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                ' PersonID is passed straight from the Navigation row, without the Val conversion
                ' used for the other numbers.
                cExecute.sqlParameter_Value("@P2", "NM", R("Personid"))
                cExecute.sqlParameter_Value("@P3", "I", L)
                cExecute.sqlParameter_Value("@P4", "I", Val1)
                cExecute.sqlParameter_Value("@P5", "I", D_New)
                cExecute.sqlParameter_Value("@P6", "I", H_New)
                cExecute.sqlParameter_Value("@P7", "I", M_New)

                cExecute.sqlParameter_Value("@P8", "I", D_Old)
                cExecute.sqlParameter_Value("@P9", "I", H_Old)
                cExecute.sqlParameter_Value("@P10", "I", M_Old)
                Call cExecute.Transaction()
                Call cExecute.ExecuteNonQuery()
                Call cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                Throw
            End Try
            ' The connection is closed after every person saved; Rollback above closes it itself.
            cExecute.Close()
        Next

    End Sub
End Class
