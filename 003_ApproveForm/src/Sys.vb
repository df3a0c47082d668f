''' <summary>
''' The login and connection settings the approval forms work with. The host program sets them at
''' start (adoConn, sqlcon, sycon) and after login (language, person filter, user, process case).
''' </summary>
Public Module Sys
    Public adoConn As Integer = 1
    Public sqlcon As String = ""
    Public sycon As String = ""
    Public Lang As String = "T"
    Public AppName As String = ""
    Public LoginUserID As String = ""
    Public TypeCaseProcess As TypeCaseProcess
    Public Ck_TypeProgram_Telrovik As Integer
    ''' <summary>FROM clause of the person lists; person queries put their column list before it.</summary>
    Public SqlForm As String = " From PNT_Person left outer join PNM_Initial on PNT_Person.InitialID = PNM_Initial.InitialID "
    ''' <summary>WHERE clause limiting persons to what the login may see; callers append " and ...".</summary>
    Public L_Wh As String = " Where PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 "
    Public L_Cmb1, L_Cmb2, L_Cmb3, L_Cmb4, L_Cmb5, L_Cmb6 As String
    Public L_Cmb1E, L_Cmb2E, L_Cmb3E, L_Cmb4E, L_Cmb5E, L_Cmb6E As String
    ''' <summary>"N" turns off the Add, Edit or Delete button for the open menu.</summary>
    Public MenuADD, MenuEDIT, MenuDEL As String
    ''' <summary>The statement runner and statement text the forms share while saving.</summary>
    Public cExecute As connExecute
    Public cmdsqlStr As String

    ''' <summary>
    ''' Enables the thirteen buttons of a form toolbar (Add, Edit, Delete, Save, Cancel, First, Prev,
    ''' Next, Last, Search, two spare, Close) for a state: NORMAL browses, Add and Edit edit a record,
    ''' NODATA has nothing to browse. The menu flags can only turn Add, Edit and Delete off.
    ''' </summary>
    Public Sub ToolsBarADE(ByVal tlb As ToolBar, ByVal state As mDBType)
        Dim f() As Boolean
        Select Case state
            Case mDBType.Add, mDBType.Edit
                f = {False, False, False, True, True, True, True, True, True, True, True, False, False}
            Case mDBType.NODATA
                f = {True, False, False, False, False, False, False, False, False, False, False, False, True}
            Case Else
                f = {True, True, True, False, False, True, True, True, True, True, True, False, True}
        End Select
        If MenuADD = "N" Then f(0) = False
        If MenuEDIT = "N" Then f(1) = False
        If MenuDEL = "N" Then f(2) = False
        For i As Integer = 0 To Math.Min(f.Length, tlb.Buttons.Count) - 1
            tlb.Buttons(i).Enabled = f(i)
        Next
    End Sub
End Module

''' <summary>The customer process case of the installation (TimeAtt's LoginTime.TypeProcess).</summary>
Public Enum TypeCaseProcess
    JALTELIX_30 = 30
    telrevexเอ็นจิ้น_136 = 136
End Enum
