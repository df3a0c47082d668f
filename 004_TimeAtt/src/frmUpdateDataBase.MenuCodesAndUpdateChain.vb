' Seeds the ADM_Menu and ADM_Report tables from the shared code_ array and runs the chain of
' database update routines. Both seeding methods read code_ entries 1 through Y, each a
' comma-separated code, program and name. For each entry they look up the matching row through
' Mydata and insert it only when none is found, each insert in its own connExecute transaction.
' Up2006 chooses the update steps from ckLase_UpdateinDataBase, so a lower stored level runs every
' later step in order.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.IO.Ports
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form
#Region "Menu"
    ''' <summary>
    ''' Expects code_ filled at indexes 1 to Y with at least three fields each; index 0 is never
    ''' read and Y of 0 does nothing. Example: "M01,PAY,Payroll" looks up Menu_Code M01 with
    ''' Menu_Prog PAY and, if absent, inserts it with Menu_NameE empty.
    ''' </summary>
    Public Sub UpMenu_Program(ByVal Y As Integer)
        Dim Ds As New DataSet
        Dim NewClass As Mydata = New Mydata(adoConn, "", "")
        For I As Integer = 1 To Y
            Dim tmp_() As String = Split(code_(I), ",")
            ' On the first pass the table is not yet in Ds, so Clear throws and the error is
            ' ignored; later passes empty it so the row count reflects only this lookup.
            Try
                Ds.Tables("ADM_Menu").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT ADM_Menu.* FROM ADM_Menu   WHERE Menu_Code = '" & tmp_(0).Replace("'", "''") & "'  and Menu_Prog  = '" & tmp_(1).Replace("'", "''") & "'  "
            NewClass.GetDataset(Ds, sqlStr, "ADM_Menu", False)
            If Ds.Tables("ADM_Menu").Rows.Count > 0 Then
            Else
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO ADM_Menu (Menu_Prog, Menu_Code ,Menu_NameT ,Menu_NameE)  VALUES('" & tmp_(1).Replace("'", "''") & "','" & tmp_(0).Replace("'", "''") & "','" & tmp_(2).Replace("'", "''") & "','')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' A failed insert is rolled back and the loop moves on to the next entry.
                    cExecute.Rollback()
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Follows the same flow as UpMenu_Program, using ADM_Report with Report_Code and Report_Prog.
    ''' </summary>
    Public Sub UpMenu_Report(ByVal Y As Integer)
        Dim Ds As New DataSet
        Dim NewClass As Mydata = New Mydata(adoConn, "", "")
        For I As Integer = 1 To Y
            Dim tmp_() As String = Split(code_(I), ",")
            Try
                Ds.Tables("ADM_Report").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT ADM_Report.* FROM ADM_Report   WHERE Report_Code = '" & tmp_(0).Replace("'", "''") & "'  and Report_Prog  = '" & tmp_(1).Replace("'", "''") & "'  "
            NewClass.GetDataset(Ds, sqlStr, "ADM_Report", False)
            If Ds.Tables("ADM_Report").Rows.Count > 0 Then
            Else
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO ADM_Report (Report_Prog, Report_Code ,Report_NameT ,Report_NameE)  VALUES('" & tmp_(1).Replace("'", "''") & "','" & tmp_(0).Replace("'", "''") & "','" & tmp_(2).Replace("'", "''") & "','')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
        Next
    End Sub

#End Region

#Region "Update 2006"
    Public Sub Up2006()
        ' Level 0 runs the 2006 routines and then passes every later check. Level 2 runs only
        ' update2, Update3 and Update4, and any level above 4 runs nothing.
        If ckLase_UpdateinDataBase = 0 Then
            Update2006()
            May2006()
            jun2006()
            sep20061()
            sep20062()
            Oct2006()
            Nov2006()
        End If
        If ckLase_UpdateinDataBase <= 1 Then
            update1()
        End If
        If ckLase_UpdateinDataBase <= 2 Then
            update2()
        End If
        If ckLase_UpdateinDataBase <= 3 Then
            Update3()
        End If
        If ckLase_UpdateinDataBase <= 4 Then
            Update4()
        End If
    End Sub
#End Region
    
End Class
