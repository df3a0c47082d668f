' Prepares per-run state for daily time processing and answers lookups against it. The constructor
' sets message language, loads the company shift class, food/shift-case rules and shift-day codes
' into the shared ds_Table dataset, opens a uniquely named temporary text file unless told not to,
' and for process type 28 loads cut-time configuration. ckCase and ckShiftTimeDay read the cached
' tables through DataView filters, so they depend on loadShiftClass and LoadShiftTimeDay having
' run first. _Close releases the writer and file the constructor opened and closes three
' save/delete executors. With Option Compare Text, string comparisons here such as Lang = "T"
' ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text
Partial Public Class C_ProcessTimeDayNew

    Public tmp_PersonOnly As String = ""

    ''' <summary>
    ''' Filled from index 1 by loadShiftClass, one FoodShiftCase row per index; row 0 and column 4
    ''' are not written there, and a 51st row would throw.
    ''' </summary>
    Dim TimeChkFoodShift(50, 4) As String

    ''' <summary>
    ''' Shared by every loader below; each one clears its own named table before refilling so
    ''' repeated calls replace rows instead of appending them.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")

    Dim ds_ck As New DataSet
    Dim da_ck As New Mydata(ModulClass.adoConn, "", "")

    ''' <summary>
    ''' Indexes 1 to 21 receive leave names in TAM_Leave; other slots are not touched there.
    ''' </summary>
    Public L_Leave(30) As String
    Public ErrTxt As New System.Text.StringBuilder
    Public cktmpds_Table1 As New DataSet
    Public ckds_ck1 As New DataSet

    Public Shift_2_ckot As Boolean = False

    Dim _Shift_1_ckot As Boolean = False

    Private ckotAutobyEmp(2) As Boolean

    Dim CkOTNormal_Hospital As String = " "
    Dim CkOTOTSpecial_Hospital As String = " "

    Dim CkShiftClass As Integer = 0
    Dim IDClass As Integer = 0
    Private NamecodeFood1_6 As String = ""
    Dim cl As Boolean = False
    Dim RLA_ADM_Use As Integer = 0

    Dim CostOT(6) As Integer

    Private ds_SKI As New DataSet

    Private ck_case As Integer = 0

    Private TmpTimeCytatraFood(2) As Date

    Public TMsg As New Msg

    Private ckLeaveAnnualNotkey As Boolean = False
    Public GUID_File As String = ""
    Private Max_ShiftCodeLen As Integer = 3

    Public noTempFile As Boolean = False
    Private GalveVexS(8) As Integer
    Private GalveVexE(8) As Integer
    Private GalveVexH(8) As Integer

    Private Car_1 As String = ""
    Private Car_1Rate As Double = 0

    Private Car_2 As String = ""
    Private Car_2Rate As Double = 0
    Private Car_3 As String = ""
    Private Car_3Rate As Double = 0
    Private Work_request_S1 As String = ""
    Private Work_request_S2 As String = ""
    Private Work_S1 As String = ""
    Private Work_S2 As String = ""
    Dim companyMakeTime As Integer = 0
    Private NumTypeLeaveFull As Boolean = False
    Private NumTypeLeaveA As Boolean = False
    Private NumTypeLeaveB As Boolean = False
    Private Rank_ As Double = 0
    Private Rank_OT As Double = 0
    Private rnd As New Random
    Private ds_ As New DataSet


    Private TotalOT(6) As Double
    ''' <summary>
    ''' Order matters: message language is set first, then shift class and shift-day tables are
    ''' loaded, so lookups work as soon as the object exists.
    ''' </summary>
    Public Sub New(Optional ByVal xNoTempFile As Boolean = False)
        noTempFile = xNoTempFile


        TMsgE = New Msg

        TMsgE.C_TorE()
        If M_web.IsWorkplaze = True Then
        Else
            If (LoginTime.TypeProcess = EmName_VB.P113_Food_51 Or LoginTime.Lang = "E") Then
                TMsg.C_TorE()
            End If
        End If


        M_Evenlog.Even_Log("loadShiftClass", 0)
        Call loadShiftClass()
        M_Evenlog.Even_Log("LoadShiftTimeDay", 0)
        Call LoadShiftTimeDay()

        If noTempFile = False Then
            ' The upper-cased GUID gives each run its own file in the directory returned by
            ' clr_TmpFileTmpFile_Process; FileShare.ReadWrite lets others open it while it is
            ' being written.
            GUID_File = "" & System.Guid.NewGuid.ToString.ToUpper & ""
            GUID_File = clr_TmpFileTmpFile_Process() & "\" & GUID_File & ".txt"
            file1 = New FileStream(GUID_File, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            W1 = New StreamWriter(file1)
        End If
        ' Process type 14 replaces both half-day missed-swipe messages with the same text.
        If LoginTime.TypeProcess = 14 Then
            TMsg.ครึ่งหลังไม่ได้รูดบัตร = "ยังไม่ได้บันทึกใบลา"
            TMsg.ครึ่งแรกไม่ได้รูดบัตร = "ยังไม่ได้บันทึกใบลา"
        End If
        If (LoginTime.TypeProcess = 28) Then
            Dim ds_Local As New DataSet
            Dim da_Local As New Mydata(ModulClass.adoConn, "", "")
            Try
                ds_Local.Tables("TAM_ObnedorCutTime").Clear()
                FileSystem.Reset()
            Catch ex As Exception

            End Try

            sqlStr = "select * from  TAM_ObnedorCutTime  Where Id_Company= " & LoginTime.ID_Company
            da_Local.GetDataset(ds_Table, sqlStr, "TAM_ObnedorCutTime", False)
            Try
                ' Cut_config is a comma-separated list; if no company row exists, Rows(0) throws,
                ' CUTTime keeps its previous value and Dai_Sp falls back to 0.
                CUTTime = Split(ds_Table.Tables("TAM_ObnedorCutTime").Rows(0)("Cut_config") & "", ",")
                Dai_Sp = ds_Table.Tables("TAM_ObnedorCutTime").Rows(0)("SP_ConFig")
            Catch ex As Exception
                Dai_Sp = 0
            End Try
            Try
                ds_Table.Tables("TAM_Obnedor_Sp123").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "select * from TAM_Obnedor_Sp123 Where IDCompany= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_Obnedor_Sp123", False)
        End If


        M_Evenlog.Even_Log("NamecodeFood1_6", 0)

        ' Joins food codes 1 to 6 with commas, e.g. codes A, B, empty, D, E, F give "A,B,,D,E,F".
        NamecodeFood1_6 = LoginTime.CodeFood(1) & "," & LoginTime.CodeFood(2) & "," & LoginTime.CodeFood(3) & "," & LoginTime.CodeFood(4) & "," & LoginTime.CodeFood(5) & "," & LoginTime.CodeFood(6)

    End Sub

    ''' <summary>
    ''' Clearing a table that does not exist yet throws on the first call, which is why each Clear
    ''' is wrapped and its error ignored.
    ''' </summary>
    Public Sub loadShiftClass()

        Try
            ds_Table.Tables("ShiftClass").Clear()
        Catch ex As Exception

        End Try

        Try
            sqlStr = "Select  ShiftClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "ShiftClass", False)

            ' With no setup row, CkShiftClass keeps its earlier value, 0 on a fresh object.
            If ds_Table.Tables("ShiftClass").Rows.Count > 0 Then
                CkShiftClass = ds_Table.Tables("ShiftClass").Rows(0)("ShiftClass")
            End If

        Catch ex As Exception

        End Try

        M_Evenlog.Even_Log("TAM_FoodShiftCase", 0)

        ' The sort order decides which array index each rule lands at: type 14 orders by
        ' FoodShiftType, all others by FunctionCase.
        If LoginTime.TypeProcess = 14 Then
            sqlStr = "select * from TAM_FoodShiftCase where CustomerCase=" & LoginTime.TypeProcess & " order by   FoodShiftType"
        Else
            sqlStr = "select * from TAM_FoodShiftCase where CustomerCase=" & LoginTime.TypeProcess & " order by   FunctionCase"
        End If
        Try
            ds_Table.Tables("FoodShiftCase").Clear()
        Catch ex As Exception

        End Try

        da_Table.GetDataset(ds_Table, sqlStr, "FoodShiftCase", False)
        ' Data row i - 1 is stored at array index i, so three rows fill indexes 1 to 3.
        For i As Integer = 1 To ds_Table.Tables("FoodShiftCase").Rows.Count
            TimeChkFoodShift(i, 0) = ds_Table.Tables("FoodShiftCase").Rows(i - 1)("nMinute")

            TimeChkFoodShift(i, 1) = ds_Table.Tables("FoodShiftCase").Rows(i - 1)("FunctionCase")

            TimeChkFoodShift(i, 2) = ds_Table.Tables("FoodShiftCase").Rows(i - 1)("FoodShiftType")

            TimeChkFoodShift(i, 3) = ds_Table.Tables("FoodShiftCase").Rows(i - 1)("CaseDetail")
        Next
    End Sub

    Public Sub LoadShiftTimeDay()

        Try
            ds_Table.Tables("ShiftTimeDay").Clear()
        Catch ex As Exception

        End Try

        Try
            ' Type 28 uses only the company's shifts with ShiftCase = 1; other types use the whole
            ' TAM_ShiftTimeDay table. A failed query is ignored and leaves the table absent.
            If (LoginTime.TypeProcess = 28) Then
                sqlStr = "Select id_Shift ,Shift_Code ,ShiftCase  From TAM_Shift Where  ShiftCase=1 and id_Company = " & LoginTime.ID_Company
            Else
                sqlStr = "Select  *  FROM   TAM_ShiftTimeDay "
            End If
            da_Table.GetDataset(ds_Table, sqlStr, "ShiftTimeDay", False)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns nMinute of the first rule whose FunctionCase matches, e.g. a match holding 30
    ''' returns 30; with no match the initial False converts to 0.
    ''' </summary>
    Public Function ckCase(ByVal FunctionCase As String) As Double
        ckCase = False
        Dim dv1 As New DataView(ds_Table.Tables("FoodShiftCase"))
        dv1.RowFilter = "FunctionCase='" & FunctionCase & "'"
        If dv1.Count > 0 Then
            ckCase = dv1(0)("nMinute")
        End If

        Return ckCase
    End Function

    ''' <summary>
    ''' True when any cached shift-day row has this Shift_Code. For type 29 and an employee flagged
    ''' ck3G2S, it also copies Money_ of the first match into Special2; Val turns an empty value
    ''' into 0, and any error, such as the type 28 selection lacking Money_, is ignored.
    ''' </summary>
    Public Function ckShiftTimeDay(ByVal ShiftCode As String) As Boolean

        Dim dv1 As New DataView(ds_Table.Tables("ShiftTimeDay"))

        dv1.RowFilter = "Shift_Code='" & ShiftCode & "'"

        If dv1.Count > 0 Then
            ckShiftTimeDay = True

            If LoginTime.TypeProcess = 29 Then
                Try
                    If drEmp("ck3G2S") = True Then
                        Process_in_Day.Special2 = Val(dv1(0)("Money_") & "")
                    End If
                Catch ex As Exception

                End Try


            End If


        Else
            ckShiftTimeDay = False
        End If
        Return ckShiftTimeDay

    End Function


    ''' <summary>
    ''' Refills TAM_ConfigSP for the current company only; callers read it from ds_Table afterwards.
    ''' </summary>
    Public Sub loaddataSP()

        Try
            ds_Table.Tables("TAM_ConfigSP").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "select *  from TAM_ConfigSP where  ID_company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigSP", False)

    End Sub


    ''' <summary>
    ''' The writer and file exist only when the constructor opened them, so both are closed only in
    ''' that case; the writer is closed first so buffered text reaches the file.
    ''' </summary>
    Public Sub _Close()
        If noTempFile = False Then


            W1.Close()
            file1.Close()
        End If

        ' For Food_51 the constructor may have switched TMsg's language, so a fresh Msg replaces
        ' it.
        If LoginTime.TypeProcess = EmName_VB.P113_Food_51 Then
            TMsg = New Msg
        End If

        ' Each executor is closed in its own Try so one failure does not stop the others from
        ' closing.
        Try
            cExeSaveDB.Close()
        Catch ex As Exception

        End Try
        Try
            cExeDeleteDB.Close()
        Catch ex As Exception

        End Try


        Try
            cExeSaveProject.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds leave names for IDs 1 to 21: Thai when Lang is "T" or "t", otherwise English; an ID
    ''' with no row leaves its slot as an empty string.
    ''' </summary>
    Public Sub TAM_Leave()

        Try
            ds_Table.Tables("TAM_Leave").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  TAM_Leave.*  FROM TAM_Leave  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Leave", False)
        For I As Integer = 1 To 21
            L_Leave(I) = ""
            If ds_Table.Tables("TAM_Leave").Rows.Count > 0 Then
                dra = ds_Table.Tables("TAM_Leave").Select("ID_Leave= " & I)
                If dra.Length = 0 Then
                Else
                    If LoginTime.Lang = "T" Then
                        L_Leave(I) = dra(0)("Leave_NameT") & ""
                    Else
                        L_Leave(I) = dra(0)("Leave_NameE") & ""
                    End If
                End If
            End If
        Next

    End Sub



End Class
