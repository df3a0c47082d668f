''' <summary>
''' Holds program-wide settings and the current user's menu and report permissions, and answers
''' per-code lookups from them. Menu_ByUser builds a fresh DataSet whose ckMenu table lists every
''' menu of one program, with the user's flags where a grant row exists and zeros otherwise.
''' Report_ByUser adds a ckReport table to that same DataSet, so it must run after Menu_ByUser.
''' Menu_View, Report_View and the two name functions only read these tables, and calling them
''' before the matching load raises an exception because the DataSet or table is missing.
''' </summary>
Module Module_Telrovik
Public Ck_TypeProgram_Telrovik As Integer = 1
Public Ck_TypeProgram_Telrovik_Hotel As Integer = 0
Public ck_TypeWorkplaze As Integer = 0
Public Const ModifyDate As String = "2025-MAR-31"
Public Const Lase_Update As Integer = 471
Public ckLase_UpdateinDataBase As Integer

''' <summary>
''' Shared by both load routines and all lookups. It is replaced, not cleared, on each Menu_ByUser
''' call, which also drops any ckReport table loaded earlier.
''' </summary>
Public ds_TableMenu_ByUser As DataSet, da_TableMenu_ByUser As Mydata
    '===============================================================================================
    '==========================    เมนู    ==========================================================
    '===============================================================================================
    Sub Menu_ByUser(ByVal Prog As String, ByVal xUserID As String)
        ds_TableMenu_ByUser = New DataSet
        da_TableMenu_ByUser = New Mydata(ModulClass.adoConn, "", "")
        Try
            Dim daMTemp As New DataTable
            daMTemp.TableName = "ckMenu"
            ' The table and its Boolean ckoldData column exist before either query fills it, so
            ' both result sets land in one table.
            daMTemp.Columns.Add(New DataColumn("ckoldData", GetType(Boolean)))
            ds_TableMenu_ByUser.Tables.Add(daMTemp)
        Catch ex As Exception

        End Try
        Try
            ds_TableMenu_ByUser.Tables("ckMenu").Clear()
        Catch ex As Exception

        End Try
        ' First pass: menus the user has a grant row for, with ckoldData 1. Doubling the quotes
        ' keeps Prog inside its literal, and Val turns a non-numeric user ID into 0.
        ModulClass.sqlStr = "SELECT " & _
                    "ADM_ckMenu_Telrovik.ckView," & _
                    "ADM_ckMenu_Telrovik.ckAdd," & _
                    " ADM_ckMenu_Telrovik.ckEdit," & _
                    "ADM_ckMenu_Telrovik.CkDel," & _
                    "ADM_ckMenu_Telrovik.ID_ckADM_Menu," & _
                    " ADM_Menu_Telrovik.ID_Menu," & _
                    " ADM_Menu_Telrovik.Menu_Prog," & _
                    " ADM_Menu_Telrovik.Menu_Code," & _
                    " ADM_Menu_Telrovik.Menu_NameT ," & _
                    " ADM_Menu_Telrovik.Menu_NameE ," & _
                    "ADM_ckMenu_Telrovik.ckAdd as tmpckAdd," & _
                    "ADM_ckMenu_Telrovik.ckEdit as tmpckEdit," & _
                    "ADM_ckMenu_Telrovik.ckDel as tmpCkDel," & _
                    "ADM_ckMenu_Telrovik.ckView as tmpCkView," & _
                    " 1 as ckoldData " & _
                    " FROM " & _
                    " ADM_ckMenu_Telrovik INNER JOIN " & _
                    " ADM_Menu_Telrovik ON " & _
                    " ADM_ckMenu_Telrovik.ID_Menu = " & _
                    " ADM_Menu_Telrovik.ID_Menu " & _
                    "  Where (Menu_Prog = '" & Replace(Prog, "'", "''") & "') and " & _
                    " ADM_ckMenu_Telrovik.ID_User=" & Val(xUserID)
        da_TableMenu_ByUser.GetDataset(ds_TableMenu_ByUser, ModulClass.sqlStr, "ckMenu", False)

        ' Second pass: menus of the same program with no grant row for this user, added with every
        ' flag and ckoldData set to 0. Together the passes give each menu of the program a row;
        ' for example, menus A, B and C with a grant only for B yield B with its flags, plus A and
        ' C denied.
        ModulClass.sqlStr = "SELECT " & _
                   "0 as ckView," & _
                   "0 as ckAdd," & _
                   "0 as ckEdit," & _
                   "0 as CkDel," & _
                   " 0 as ID_ckADM_Menu," & _
                   " ADM_Menu_Telrovik.ID_Menu," & _
                   " ADM_Menu_Telrovik.Menu_Prog," & _
                   " ADM_Menu_Telrovik.Menu_Code," & _
                   " ADM_Menu_Telrovik.Menu_NameT ," & _
                   " ADM_Menu_Telrovik.Menu_NameE ," & _
                   "0 as tmpckAdd," & _
                   "0 as tmpckEdit," & _
                   "0 as tmpCkDel," & _
                   "0 as tmpCkView," & _
                   " 0 as ckoldData " & _
                   "  FROM " & _
                   " ADM_Menu_Telrovik " & _
                   " WHERE (Menu_Prog = '" & Replace(Prog, "'", "''") & "')" & _
                   " and  (ID_Menu NOT IN " & _
                   " (SELECT " & _
                   " ADM_ckMenu_Telrovik.ID_Menu " & _
                   " FROM " & _
                   " ADM_ckMenu_Telrovik INNER JOIN " & _
                   "  ADM_Menu_Telrovik ON " & _
                   " ADM_ckMenu_Telrovik.ID_Menu = " & _
                   " ADM_Menu_Telrovik.ID_Menu " & _
                   " WHERE (" & _
                   " (Menu_Prog = '" & Replace(Prog, "'", "''") & "') and " & _
                   " ADM_ckMenu_Telrovik.ID_User = " & Val(xUserID) & ")))"
        da_TableMenu_ByUser.GetDataset(ds_TableMenu_ByUser, ModulClass.sqlStr, "ckMenu", False)
    End Sub
    ''' <summary>
    ''' Uses the first row whose Menu_Code matches. A missing code, or a value that fails to
    ''' convert, returns False. An empty ckMenu table, meaning the program has no menus at all,
    ''' returns True.
    ''' </summary>
    Function Menu_View(ByVal CodeMenu As String) As Boolean
        If ds_TableMenu_ByUser.Tables("ckMenu").Rows.Count > 0 Then
            Dim daowner As DataRow()
            Menu_View = False
            daowner = ds_TableMenu_ByUser.Tables("ckMenu").Select("Menu_Code='" & CodeMenu & "'")
            If daowner.Length > 0 Then
                Try
                    Menu_View = daowner(0).Item("ckView")
                Catch ex As Exception

                End Try
            End If
        Else
            Menu_View = True
        End If
    End Function


    Sub Report_ByUser(ByVal Prog As String, ByVal xUserID As String)
        Try
            Dim daMTemp As New DataTable
            daMTemp.TableName = "ckReport"
            daMTemp.Columns.Add(New DataColumn("ckoldData", GetType(Boolean)))
            ' The Add throws when the table is already present from an earlier call on the same
            ' DataSet; the empty Catch lets the Clear below reuse the existing table.
            ds_TableMenu_ByUser.Tables.Add(daMTemp)
        Catch ex As Exception

        End Try
        Try
            ds_TableMenu_ByUser.Tables("ckReport").Clear()
        Catch ex As Exception

        End Try
        ' The INNER JOIN means reports with no grant row for the user are absent, and Report_View
        ' treats an absent report as denied.
        ModulClass.sqlStr = "SELECT " & _
                    "ADM_ckReport_Telrovik.View_Report ," & _
                    "ADM_Report_Telrovik.* " & _
                    " FROM " & _
                    "  ADM_Report_Telrovik INNER JOIN " & _
                    " ADM_ckReport_Telrovik ON " & _
                    " ADM_Report_Telrovik.ID_Report = " & _
                    " ADM_ckReport_Telrovik.ID_Report " & _
                    "  Where (Report_Prog = '" & Replace(Prog, "'", "''") & "') and " & _
                    " ADM_ckReport_Telrovik.ID_User=" & Val(xUserID)
        da_TableMenu_ByUser.GetDataset(ds_TableMenu_ByUser, ModulClass.sqlStr, "ckReport", False)
    End Sub
    Function Report_View(ByVal CodeMenu As String) As Boolean
        ' A user with no report rows is denied every code. Once any row exists, a code missing
        ' from it is denied.
        If ds_TableMenu_ByUser.Tables("ckReport").Rows.Count > 0 Then
            Dim daowner As DataRow()
            Report_View = False
            daowner = ds_TableMenu_ByUser.Tables("ckReport").Select("Report_Code='" & CodeMenu & "'")
            If daowner.Length > 0 Then
                Try
                    Report_View = daowner(0).Item("View_Report")
                Catch ex As Exception

                End Try
            End If
        Else
            Report_View = False
        End If
    End Function

    ''' <summary>
    ''' Returns Report_NameE of the first matching row. With no rows, no match or a failed
    ''' conversion, nothing is assigned and the function returns Nothing.
    ''' </summary>
    Function Report_NameMenu(ByVal CodeMenu As String) As String
        If ds_TableMenu_ByUser.Tables("ckReport").Rows.Count > 0 Then
            Dim daowner As DataRow()

            daowner = ds_TableMenu_ByUser.Tables("ckReport").Select("Report_Code='" & CodeMenu & "'")
            If daowner.Length > 0 Then
                Try
                    Report_NameMenu = daowner(0).Item("Report_NameE")
                Catch ex As Exception

                End Try
            End If
        End If
    End Function
    ''' <summary>
    ''' Works like Report_NameMenu but on ckMenu. Because that table also holds ungranted menus, a
    ''' name comes back even when Menu_View denies the code.
    ''' </summary>
    Function Menu_NameMenu(ByVal CodeMenu As String) As String
        If ds_TableMenu_ByUser.Tables("ckMenu").Rows.Count > 0 Then
            Dim daowner As DataRow()

            daowner = ds_TableMenu_ByUser.Tables("ckMenu").Select("Menu_Code='" & CodeMenu & "'")
            If daowner.Length > 0 Then
                Try
                    Menu_NameMenu = daowner(0).Item("Menu_NameE")
                Catch ex As Exception

                End Try
            End If
        End If
    End Function


End Module
