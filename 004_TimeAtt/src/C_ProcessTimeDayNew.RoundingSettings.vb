' Reads the single TAM_CutTime row for the logged-in company and splits each comma-separated
' setting column into a string array. Each array is kept in a class-level field so other members
' of the partial class can read it. Columns for the first eight OT, late and "Beforce" slots are
' required. Later slots and optional column groups fall back to three zeros when they can't be
' read. The A/B sets load only for some process types, and loaddataSP runs last for SP mode or
' process type 215. Option Compare Text makes = and Like string comparisons in this file
' case-insensitive.
Option Compare Text
Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Jagged arrays whose outer index is the slot number; 12 gives indices 0 to 12, but only 1 to
    ''' 12 are filled below, so index 0 stays Nothing. Each inner array holds the parts of one
    ''' comma-separated column value.
    ''' </summary>
    Dim CutOTD(12)() As String
    Dim CutOT2D(12)() As String
    ''' <summary>
    ''' Declared with upper bound 8, so only slots 1 to 8 are filled for late, second late and
    ''' "Beforce" settings.
    ''' </summary>
    Dim CutLateD(8)() As String
    Dim CutLate2D(8)() As String
    Dim CutBeforceD(8)() As String
    ''' <summary>
    ''' Filled only for the process types checked further down; for any other type these keep
    ''' whatever they held before.
    ''' </summary>
    Dim CutOT_A(12)() As String
    Dim CutOT_B(12)() As String

    Public Sub TAM_CutTime()
        Try
            ' Clear and Reset share one Try with an empty Catch. On a first call the named table
            ' may not exist yet, so the lookup returns Nothing, Clear throws, the error is
            ' swallowed, and Reset is skipped as well.
            ds_Table.Tables("TAM_CutTime").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Filters by the logged-in company's ID, joined straight into the SQL text.
        sqlStr = "SELECT  TAM_CutTime.*  FROM TAM_CutTime Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_CutTime", False)
        ' Only the first returned row is used; any further rows for the same company are ignored.
        If ds_Table.Tables("TAM_CutTime").Rows.Count > 0 Then
            drCutTime = ds_Table.Tables("TAM_CutTime").Rows(0)
            ' These required columns sit outside any Try. A missing column, or a DBNull value that
            ' can't convert to String for Split, ends the method with an exception instead of a
            ' default.
            CutOTD(1) = Split(drCutTime("CutOT1_D"), ",")
            CutOTD(2) = Split(drCutTime("CutOT2_D"), ",")
            CutOTD(3) = Split(drCutTime("CutOT3_D"), ",")
            CutOTD(4) = Split(drCutTime("CutOT4_D"), ",")
            CutOTD(5) = Split(drCutTime("CutOT5_D"), ",")
            CutOTD(6) = Split(drCutTime("CutOT6_D"), ",")
            CutOTD(7) = Split(drCutTime("CutOT7_D"), ",")
            CutOTD(8) = Split(drCutTime("CutOT8_D"), ",")
            ' Slots 9 to 12 are read one at a time, so a single missing column only defaults its
            ' own slot. For example, if only CutOT12_D is absent, slots 9 to 11 keep their real
            ' values and slot 12 becomes three "0" strings.
            Try
                CutOTD(9) = Split(drCutTime("CutOT9_D"), ",")
            Catch ex As Exception
                CutOTD(9) = Split("0,0,0", ",")
            End Try
            Try
                CutOTD(10) = Split(drCutTime("CutOT10_D"), ",")
            Catch ex As Exception
                CutOTD(10) = Split("0,0,0", ",")
            End Try
            Try
                CutOTD(11) = Split(drCutTime("CutOT11_D"), ",")
            Catch ex As Exception
                CutOTD(11) = Split("0,0,0", ",")
            End Try
            Try
                CutOTD(12) = Split(drCutTime("CutOT12_D"), ",")
            Catch ex As Exception
                CutOTD(12) = Split("0,0,0", ",")
            End Try
            ' Late and "Beforce" slots 1 to 8 are required in the same way as the first eight OT
            ' slots.
            CutLateD(1) = Split(drCutTime("CutLate1_D"), ",")
            CutLateD(2) = Split(drCutTime("CutLate2_D"), ",")
            CutLateD(3) = Split(drCutTime("CutLate3_D"), ",")
            CutLateD(4) = Split(drCutTime("CutLate4_D"), ",")
            CutLateD(5) = Split(drCutTime("CutLate5_D"), ",")
            CutLateD(6) = Split(drCutTime("CutLate6_D"), ",")
            CutLateD(7) = Split(drCutTime("CutLate7_D"), ",")
            CutLateD(8) = Split(drCutTime("CutLate8_D"), ",")
            CutBeforceD(1) = Split(drCutTime("CutBeforce1_D"), ",")
            CutBeforceD(2) = Split(drCutTime("CutBeforce2_D"), ",")
            CutBeforceD(3) = Split(drCutTime("CutBeforce3_D"), ",")
            CutBeforceD(4) = Split(drCutTime("CutBeforce4_D"), ",")
            CutBeforceD(5) = Split(drCutTime("CutBeforce5_D"), ",")
            CutBeforceD(6) = Split(drCutTime("CutBeforce6_D"), ",")
            CutBeforceD(7) = Split(drCutTime("CutBeforce7_D"), ",")
            CutBeforceD(8) = Split(drCutTime("CutBeforce8_D"), ",")
            ' The eight second-late columns share one Try. If any of them fails, all eight are
            ' overwritten with zeros, including slots already read successfully. For example, if
            ' CutLate28_D is missing, slots 1 to 7 lose their loaded values.
            Try
                CutLate2D(1) = Split(drCutTime("CutLate21_D"), ",")
                CutLate2D(2) = Split(drCutTime("CutLate22_D"), ",")
                CutLate2D(3) = Split(drCutTime("CutLate23_D"), ",")
                CutLate2D(4) = Split(drCutTime("CutLate24_D"), ",")
                CutLate2D(5) = Split(drCutTime("CutLate25_D"), ",")
                CutLate2D(6) = Split(drCutTime("CutLate26_D"), ",")
                CutLate2D(7) = Split(drCutTime("CutLate27_D"), ",")
                CutLate2D(8) = Split(drCutTime("CutLate28_D"), ",")
            Catch ex As Exception
                CutLate2D(1) = Split("0,0,0", ",")
                CutLate2D(2) = Split("0,0,0", ",")
                CutLate2D(3) = Split("0,0,0", ",")
                CutLate2D(4) = Split("0,0,0", ",")
                CutLate2D(5) = Split("0,0,0", ",")
                CutLate2D(6) = Split("0,0,0", ",")
                CutLate2D(7) = Split("0,0,0", ",")
                CutLate2D(8) = Split("0,0,0", ",")
            End Try
            ' Same all-or-nothing fallback for the twelve second-OT columns: one unreadable Cut2OT
            ' column resets every slot to "0,0,0".
            Try
                CutOT2D(1) = Split(drCutTime("Cut2OT1_D"), ",")
                CutOT2D(2) = Split(drCutTime("Cut2OT2_D"), ",")
                CutOT2D(3) = Split(drCutTime("Cut2OT3_D"), ",")
                CutOT2D(4) = Split(drCutTime("Cut2OT4_D"), ",")
                CutOT2D(5) = Split(drCutTime("Cut2OT5_D"), ",")
                CutOT2D(6) = Split(drCutTime("Cut2OT6_D"), ",")
                CutOT2D(7) = Split(drCutTime("Cut2OT7_D"), ",")
                CutOT2D(8) = Split(drCutTime("Cut2OT8_D"), ",")
                CutOT2D(9) = Split(drCutTime("Cut2OT9_D"), ",")
                CutOT2D(10) = Split(drCutTime("Cut2OT10_D"), ",")
                CutOT2D(11) = Split(drCutTime("Cut2OT11_D"), ",")
                CutOT2D(12) = Split(drCutTime("Cut2OT12_D"), ",")
            Catch ex As Exception
                CutOT2D(1) = Split("0,0,0", ",")
                CutOT2D(2) = Split("0,0,0", ",")
                CutOT2D(3) = Split("0,0,0", ",")
                CutOT2D(4) = Split("0,0,0", ",")
                CutOT2D(5) = Split("0,0,0", ",")
                CutOT2D(6) = Split("0,0,0", ",")
                CutOT2D(7) = Split("0,0,0", ",")
                CutOT2D(8) = Split("0,0,0", ",")
                CutOT2D(9) = Split("0,0,0", ",")
                CutOT2D(10) = Split("0,0,0", ",")
                CutOT2D(11) = Split("0,0,0", ",")
                CutOT2D(12) = Split("0,0,0", ",")
            End Try
            ' SB1 to SB4 each have an empty Catch and no default. If a column can't be read, the
            ' field keeps whatever value it held before this call.
            Try
                SB1 = Split(drCutTime("SB1"), ",")
            Catch ex As Exception
            End Try
            Try
                SB2 = Split(drCutTime("SB2"), ",")
            Catch ex As Exception
            End Try
            Try
                SB3 = Split(drCutTime("SB3"), ",")
            Catch ex As Exception
            End Try
            Try
                SB4 = Split(drCutTime("SB4"), ",")
            Catch ex As Exception
            End Try
            ' The A/B OT sets are loaded only for these process types. Each set uses the same
            ' all-or-nothing zero fallback across its twelve slots.
            If LoginTime.TypeProcess = 121 Or LoginTime.TypeProcess = 28 Or LoginTime.TypeProcess = EmName_VB.P128_Apex Or LoginTime.TypeProcess = 51 Or LoginTime.TypeProcess = 286 Then
                Try
                    CutOT_A(1) = Split(drCutTime("CutOT_A1"), ",")
                    CutOT_A(2) = Split(drCutTime("CutOT_A2"), ",")
                    CutOT_A(3) = Split(drCutTime("CutOT_A3"), ",")
                    CutOT_A(4) = Split(drCutTime("CutOT_A4"), ",")
                    CutOT_A(5) = Split(drCutTime("CutOT_A5"), ",")
                    CutOT_A(6) = Split(drCutTime("CutOT_A6"), ",")
                    CutOT_A(7) = Split(drCutTime("CutOT_A7"), ",")
                    CutOT_A(8) = Split(drCutTime("CutOT_A8"), ",")
                    CutOT_A(9) = Split(drCutTime("CutOT_A9"), ",")
                    CutOT_A(10) = Split(drCutTime("CutOT_A10"), ",")
                    CutOT_A(11) = Split(drCutTime("CutOT_A11"), ",")
                    CutOT_A(12) = Split(drCutTime("CutOT_A12"), ",")
                Catch ex As Exception
                    CutOT_A(1) = Split("0,0,0", ",")
                    CutOT_A(2) = Split("0,0,0", ",")
                    CutOT_A(3) = Split("0,0,0", ",")
                    CutOT_A(4) = Split("0,0,0", ",")
                    CutOT_A(5) = Split("0,0,0", ",")
                    CutOT_A(6) = Split("0,0,0", ",")
                    CutOT_A(7) = Split("0,0,0", ",")
                    CutOT_A(8) = Split("0,0,0", ",")
                    CutOT_A(9) = Split("0,0,0", ",")
                    CutOT_A(10) = Split("0,0,0", ",")
                    CutOT_A(11) = Split("0,0,0", ",")
                    CutOT_A(12) = Split("0,0,0", ",")
                End Try
                ' Set B has its own Try, so a failure in set A does not reset set B, and a failure
                ' in set B does not reset set A.
                Try
                    CutOT_B(1) = Split(drCutTime("CutOT_B1"), ",")
                    CutOT_B(2) = Split(drCutTime("CutOT_B2"), ",")
                    CutOT_B(3) = Split(drCutTime("CutOT_B3"), ",")
                    CutOT_B(4) = Split(drCutTime("CutOT_B4"), ",")
                    CutOT_B(5) = Split(drCutTime("CutOT_B5"), ",")
                    CutOT_B(6) = Split(drCutTime("CutOT_B6"), ",")
                    CutOT_B(7) = Split(drCutTime("CutOT_B7"), ",")
                    CutOT_B(8) = Split(drCutTime("CutOT_B8"), ",")
                    CutOT_B(9) = Split(drCutTime("CutOT_B9"), ",")
                    CutOT_B(10) = Split(drCutTime("CutOT_B10"), ",")
                    CutOT_B(11) = Split(drCutTime("CutOT_B11"), ",")
                    CutOT_B(12) = Split(drCutTime("CutOT_B12"), ",")
                Catch ex As Exception
                    CutOT_B(1) = Split("0,0,0", ",")
                    CutOT_B(2) = Split("0,0,0", ",")
                    CutOT_B(3) = Split("0,0,0", ",")
                    CutOT_B(4) = Split("0,0,0", ",")
                    CutOT_B(5) = Split("0,0,0", ",")
                    CutOT_B(6) = Split("0,0,0", ",")
                    CutOT_B(7) = Split("0,0,0", ",")
                    CutOT_B(8) = Split("0,0,0", ",")
                    CutOT_B(9) = Split("0,0,0", ",")
                    CutOT_B(10) = Split("0,0,0", ",")
                    CutOT_B(11) = Split("0,0,0", ",")
                    CutOT_B(12) = Split("0,0,0", ",")
                End Try
            End If
        Else
            ' With no settings row for the company, the method stops here. Every array keeps its
            ' earlier contents, and loaddataSP is not reached.
            Throw New Exception(TMsg.ไม่มีการตั้งค่าบริษัท_เรื่องการปัดเศษ)
        End If
        ' This runs only after a settings row has loaded. It triggers for SP mode (Type_SP = 1) or
        ' for process type 215.
        If LoginTime.Type_SP = 1 Or (LoginTime.TypeProcess = 215) Then
            loaddataSP()

        End If
    End Sub

End Class
