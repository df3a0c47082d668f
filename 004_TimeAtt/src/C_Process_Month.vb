' Loads one company's rounding settings from the TAM_CutTime table and uses them to round numeric
' amounts. TAM_CutTime must run before the rounding functions, because it fills the shared split
' arrays that Cut_SP and Cut_OT read. Cut_OT fails with a null reference if CutOTP was never
' filled. Each setting is stored as a comma-separated list of numbers, which is split into strings
' and read back with Val. Option Compare Text makes string comparisons in this file ignore case.
Option Compare Text
Imports System.Data
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Partial Public Class C_Process_Month
    Private sqlStr, cmdsqlStr As String
    Private cExecute As connExecute
    Public TmpPersonID As Integer
    Private LoadTableMaster As New ConnLoadTableMaster
    Private ds_Table As New DataSet
    ''' <summary>
    ''' TAM_CutTime uses this to fill ds_Table, and the TAM_CutTime table inside it is cleared and
    ''' refilled on each call.
    ''' </summary>
    Private da_Table As New Mydata(adoConn, "", "")
    Public drEmp As DataRow
    Public DateM(4), DateD(4) As Date
    Public tmpYear, tmpPeriod, tmpMoth As String
    Public _PeriodID As _Period
    Public WorkOut As Date
    Public drCutTime As DataRow
    Public drCompanySetup As DataRow
    Public Companysetup As Company_setup

    ''' <summary>
    ''' These jagged arrays are filled at indices 1 to 8, or 1 to 12 for CutOTP, and TAM_CutTime
    ''' never fills slot 0. Each filled slot holds the split strings of one comma-separated setting.
    ''' </summary>
    Dim CutLateP(8)(), CutOTP(12)(), CutBeforceP(8)(), CutLateM(8)(), CutBeforceM(8)() As String
    Dim Ess_(3), XStr(2) As String
    Public ckProcessOTNoDay As Boolean

    Public TSummer, TOther As Date
    Public ck_processAllIncombyDateOT As Boolean

#Region "************************Velvevex/Cut LeaveSick Decimal**********************"
    Private ck_SumBreak As Boolean
    Public ck_SumAllLeave As Boolean
    Dim da_SyriLio_CT As New Mydata(adoConn, "SyriLio_CT", "")
#End Region

    Private Tmp_OT1, Tmp_OT2, Tmp_OT3, Tmp_OT4, Tmp_OT5, _OTHistory As Double
    Public DateSumLateperYear As Date

    Public SumInout As Integer
    Private ObmevikEmp_N, ObmevikEmp_P As String
    Private Elsavex_OT, Elsavex_Work As Double
    Private ConfigTalmevioLate As Integer = 0

    Dim rangLateS(5), rangLateE(5), rangLateB(5) As Double
    Dim ckObmevikSalalyPeiod As Boolean
    Dim CP_Late, CP_Beforce As String
    Dim tmpcigma As New C_Dalbeza

#Region "***************Cut Time***************"
    Public Sub TAM_CutTime()
        Try
            ' Clearing first lets a repeat call replace the previously loaded row. On the first
            ' call the table does not exist yet, so the exception that raises is swallowed.
            ' FileSystem.Reset closes every file opened with the Visual Basic FileOpen function.
            ds_Table.Tables("TAM_CutTime").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' If several rows match the company id, only the first is read.
        sqlStr = "SELECT  TAM_CutTime.*  " & _
                 "FROM TAM_CutTime Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_CutTime", False)
        If ds_Table.Tables("TAM_CutTime").Rows.Count > 0 Then
            drCutTime = ds_Table.Tables("TAM_CutTime").Rows(0)
            ' CountLateN columns go to CutLateM and CutLateN columns go to CutLateP. A missing
            ' column or a null value here is not caught, so it aborts the load and the exception
            ' reaches the caller.
            CutLateM(1) = Split(drCutTime("CountLate1_P"), ",")
            CutLateM(2) = Split(drCutTime("CountLate2_P"), ",")
            CutLateM(3) = Split(drCutTime("CountLate3_P"), ",")
            CutLateM(4) = Split(drCutTime("CountLate4_P"), ",")
            CutLateM(5) = Split(drCutTime("CountLate5_P"), ",")
            CutLateM(6) = Split(drCutTime("CountLate6_P"), ",")
            CutLateM(7) = Split(drCutTime("CountLate7_P"), ",")
            CutLateM(8) = Split(drCutTime("CountLate8_P"), ",")

            CutLateP(1) = Split(drCutTime("CutLate1_P"), ",")
            CutLateP(2) = Split(drCutTime("CutLate2_P"), ",")
            CutLateP(3) = Split(drCutTime("CutLate3_P"), ",")
            CutLateP(4) = Split(drCutTime("CutLate4_P"), ",")
            CutLateP(5) = Split(drCutTime("CutLate5_P"), ",")
            CutLateP(6) = Split(drCutTime("CutLate6_P"), ",")
            CutLateP(7) = Split(drCutTime("CutLate7_P"), ",")
            CutLateP(8) = Split(drCutTime("CutLate8_P"), ",")

            ' The same pattern applies here: CutBeforceN columns fill CutBeforceP and
            ' CountBeforceN columns fill CutBeforceM.
            CutBeforceP(1) = Split(drCutTime("CutBeforce1_P"), ",")
            CutBeforceP(2) = Split(drCutTime("CutBeforce2_P"), ",")
            CutBeforceP(3) = Split(drCutTime("CutBeforce3_P"), ",")
            CutBeforceP(4) = Split(drCutTime("CutBeforce4_P"), ",")
            CutBeforceP(5) = Split(drCutTime("CutBeforce5_P"), ",")
            CutBeforceP(6) = Split(drCutTime("CutBeforce6_P"), ",")
            CutBeforceP(7) = Split(drCutTime("CutBeforce7_P"), ",")
            CutBeforceP(8) = Split(drCutTime("CutBeforce8_P"), ",")

            CutBeforceM(1) = Split(drCutTime("CountBeforce1_P"), ",")
            CutBeforceM(2) = Split(drCutTime("CountBeforce2_P"), ",")
            CutBeforceM(3) = Split(drCutTime("CountBeforce3_P"), ",")
            CutBeforceM(4) = Split(drCutTime("CountBeforce4_P"), ",")
            CutBeforceM(5) = Split(drCutTime("CountBeforce5_P"), ",")
            CutBeforceM(6) = Split(drCutTime("CountBeforce6_P"), ",")
            CutBeforceM(7) = Split(drCutTime("CountBeforce7_P"), ",")
            CutBeforceM(8) = Split(drCutTime("CountBeforce8_P"), ",")

            ' Each of the 12 OT ranges falls back to "0,0,0" when its column is missing or null.
            ' That range then matches only 0 and maps it to 0, so Cut_OT still finds an array in
            ' every slot.
            For I As Integer = 1 To 12
                Try
                    CutOTP(I) = Split(drCutTime("CutOT" & I & "_P"), ",")
                Catch ex As Exception
                    CutOTP(I) = Split("0,0,0", ",")
                End Try
            Next
        Else
            ' Without a settings row nothing is loaded and the caller gets an exception carrying
            ' the TMsg message. The rounding arrays keep whatever they held before.
            Throw New Exception(TMsg.ไม่มีการตั้งค่าบริษัท_เรื่องการปัดเศษ)
        End If

        '2012-08-28*************
        Try
            ' These optional settings never abort the load. A missing or null flag leaves
            ' ck_SumBreak False. A failed SP split leaves that sp array with its previous value,
            ' or Nothing before any successful load.
            ck_SumBreak = drCutTime("ck_SumBreakLate")
        Catch ex As Exception
            ck_SumBreak = False
        End Try
        Try
            sp1 = Split(drCutTime("SP1"), ",")
        Catch ex As Exception

        End Try
        Try
            sp2 = Split(drCutTime("SP2"), ",")
        Catch ex As Exception

        End Try
        Try
            sp3 = Split(drCutTime("SP3"), ",")
        Catch ex As Exception

        End Try
        Try
            sp4 = Split(drCutTime("SP4"), ",")
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "***************Cut Velvevex***************"
    ''' <summary>
    ''' Rounds to the nearest whole number using only the hundredths digits, with 50 and above going
    ''' up. For example, 2.49 gives B1 = 2 and B2 = 49, so the result is 2, while 2.50 gives B2 =
    ''' 50, so the result is 3.
    ''' </summary>
    Public Function Cut_SBVelvevex(ByVal caseB As Double) As Double
        Dim B1, B2 As Double
        Try
            ' CLng first rounds caseB * 100 to a whole number, so digits beyond the hundredths
            ' matter only through that rounding. If the product overflows a Long, the Catch
            ' returns the function's default value of 0.
            B1 = CLng(caseB * 100) \ 100
            B2 = CLng(caseB * 100) Mod 100
            If B2 >= 0 And B2 <= 49 Then
                Cut_SBVelvevex = B1
            Else
                Cut_SBVelvevex = B1 + 1
            End If
        Catch ex As Exception
            Cut_SBVelvevex = Cut_SBVelvevex
        End Try
    End Function
#End Region
#Region "***************Cut StandardP***************"
    ''' <summary>
    ''' Each array holds up to five triples of hundredths values in the form "from,to,result".
    ''' TAM_CutTime loads them from the SP1 to SP4 columns.
    ''' </summary>
    Dim sp1(), sp2(), sp3(), sp4() As String
    ''' <summary>
    ''' Replaces the hundredths part of caseB using the set that SP names, 1 to 4. Any other SP
    ''' leaves B2 unchanged, so the result is just caseB rounded to hundredths. For example, with
    ''' sp1 = "1,24,25,26,49,50,...", the value 2.10 splits into B1 = 2 and B2 = 10, which falls in
    ''' 1 to 24 and becomes 25.
    ''' </summary>
    Public Function Cut_SP(ByVal caseB As Double, ByVal SP As Integer) As Double
        Dim B1, B2 As Double
        Try
            B1 = CLng(caseB * 100) \ 100
            B2 = CLng(caseB * 100) Mod 100

            ' AndAlso short-circuits, so each condition reads only the set that SP names. If that
            ' set is not loaded the call falls to the Catch and returns caseB
            ' unchanged. A set whose first "from" value is 0 or blank is treated as switched off.
            If SP = 1 AndAlso Val(sp1(0) & "") > 0 Then
                ' Select Case tests the ranges in order and takes the first one that contains B2,
                ' so when ranges overlap the earlier triple wins. If no range matches, B2 keeps
                ' its value. A list shorter than 15 items throws once evaluation reaches a missing
                ' index, and that also lands in the Catch.
                Select Case B2
                    Case Val(sp1(0) & "") To Val(sp1(1) & "")
                        B2 = Val(sp1(2) & "")
                    Case Val(sp1(3) & "") To Val(sp1(4) & "")
                        B2 = Val(sp1(5) & "")
                    Case Val(sp1(6) & "") To Val(sp1(7) & "")
                        B2 = Val(sp1(8) & "")
                    Case Val(sp1(9) & "") To Val(sp1(10) & "")
                        B2 = Val(sp1(11) & "")
                    Case Val(sp1(12) & "") To Val(sp1(13) & "")
                        B2 = Val(sp1(14) & "")
                End Select
            End If
            If SP = 2 AndAlso Val(sp2(0) & "") > 0 Then
                Select Case B2
                    Case Val(sp2(0) & "") To Val(sp2(1) & "")
                        B2 = Val(sp2(2) & "")
                    Case Val(sp2(3) & "") To Val(sp2(4) & "")
                        B2 = Val(sp2(5) & "")
                    Case Val(sp2(6) & "") To Val(sp2(7) & "")
                        B2 = Val(sp2(8) & "")
                    Case Val(sp2(9) & "") To Val(sp2(10) & "")
                        B2 = Val(sp2(11) & "")
                    Case Val(sp2(12) & "") To Val(sp2(13) & "")
                        B2 = Val(sp2(14) & "")
                End Select
            End If
            If SP = 3 AndAlso Val(sp3(0) & "") > 0 Then
                Select Case B2
                    Case Val(sp3(0) & "") To Val(sp3(1) & "")
                        B2 = Val(sp3(2) & "")
                    Case Val(sp3(3) & "") To Val(sp3(4) & "")
                        B2 = Val(sp3(5) & "")
                    Case Val(sp3(6) & "") To Val(sp3(7) & "")
                        B2 = Val(sp3(8) & "")
                    Case Val(sp3(9) & "") To Val(sp3(10) & "")
                        B2 = Val(sp3(11) & "")
                    Case Val(sp3(12) & "") To Val(sp3(13) & "")
                        B2 = Val(sp3(14) & "")
                End Select
            End If
            If SP = 4 AndAlso Val(sp4(0) & "") > 0 Then
                Select Case B2
                    Case Val(sp4(0) & "") To Val(sp4(1) & "")
                        B2 = Val(sp4(2) & "")
                    Case Val(sp4(3) & "") To Val(sp4(4) & "")
                        B2 = Val(sp4(5) & "")
                    Case Val(sp4(6) & "") To Val(sp4(7) & "")
                        B2 = Val(sp4(8) & "")
                    Case Val(sp4(9) & "") To Val(sp4(10) & "")
                        B2 = Val(sp4(11) & "")
                    Case Val(sp4(12) & "") To Val(sp4(13) & "")
                        B2 = Val(sp4(14) & "")
                End Select
            End If
            ' In the example, 2 + 25 / 100 gives 2.25. A result value of 100 would carry over into
            ' the next whole number.
            Cut_SP = B1 + (B2 / 100)
        Catch ex As Exception
            Cut_SP = caseB
        End Try
    End Function
#End Region
#Region "***************Cut OT***************"
    ''' <summary>
    ''' Maps a whole-number amount through the twelve ranges loaded into CutOTP. The ranges are
    ''' tested in order, and the third value of the first range containing CaseOT is returned. For
    ''' example, with CutOTP(1) = "1,14,0" and CutOTP(2) = "15,29,15", the value 20 misses range 1,
    ''' lands in range 2 and returns 15. Val yields a Double, which is converted to Integer on
    ''' return.
    ''' </summary>
    Public Function Cut_OT(ByVal CaseOT As Integer) As Integer
        Select Case CaseOT
            Case Val(CutOTP(1)(0)) To Val(CutOTP(1)(1))
                Return Val(CutOTP(1)(2))
            Case Val(CutOTP(2)(0)) To Val(CutOTP(2)(1))
                Return Val(CutOTP(2)(2))
            Case Val(CutOTP(3)(0)) To Val(CutOTP(3)(1))
                Return Val(CutOTP(3)(2))
            Case Val(CutOTP(4)(0)) To Val(CutOTP(4)(1))
                Return Val(CutOTP(4)(2))
            Case Val(CutOTP(5)(0)) To Val(CutOTP(5)(1))
                Return Val(CutOTP(5)(2))
            Case Val(CutOTP(6)(0)) To Val(CutOTP(6)(1))
                Return Val(CutOTP(6)(2))
            Case Val(CutOTP(7)(0)) To Val(CutOTP(7)(1))
                Return Val(CutOTP(7)(2))
            Case Val(CutOTP(8)(0)) To Val(CutOTP(8)(1))
                Return Val(CutOTP(8)(2))
            Case Val(CutOTP(9)(0)) To Val(CutOTP(9)(1))
                Return Val(CutOTP(9)(2))
            Case Val(CutOTP(10)(0)) To Val(CutOTP(10)(1))
                Return Val(CutOTP(10)(2))
            Case Val(CutOTP(11)(0)) To Val(CutOTP(11)(1))
                Return Val(CutOTP(11)(2))
            Case Val(CutOTP(12)(0)) To Val(CutOTP(12)(1))
                Return Val(CutOTP(12)(2))
            ' Values that fall outside every range are returned unchanged.
            Case Else
                Return CaseOT
        End Select
    End Function
#End Region
End Class
