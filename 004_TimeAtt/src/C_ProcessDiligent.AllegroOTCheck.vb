Option Compare Text

Imports System.Data.OleDb
Imports ProgressBar_Wait.C_ProcessBar
Imports System.Data.SqlClient

Partial Public Class C_ProcessDiligent
    ''' <summary>
    ''' Returns True if at least one normal workday in TDate(1)..TDate(2) has too little overtime
    ''' and no excusing leave. Those day numbers are appended to TmpStr.
    ''' </summary>
    Public Function ck_OTallegro(ByVal OT_minute As Integer) As Boolean

        ck_OTallegro = False
        Try
            ' The table may not exist before the first query. Without clearing it, rows from an
            ' earlier call would be counted again.
            ds_Table.Tables("OT").Clear()
        Catch ex As Exception
        End Try

        Dim StrWhere As String
        StrWhere = "  and " & _
                " TypeOT = 'N' " & _
                " and    (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')" & _
                "      and (OTH1 + OTH2 + OTH3 + OTH4 + OTH5 + OTH6) < " & CStr(OT_minute)


        sqlStr = "SELECT   * , (OTH1 + OTH2 + OTH3 + OTH4 + OTH5 + OTH6)  as TotalOT    From TAM_TimeDay Where Personid=" & TmpPersonID & StrWhere

        da_Table.GetDataset(ds_Table, sqlStr, "OT", False)
        Dim Tmpstr1 As String
        Dim BlnLeave As Boolean

        Tmpstr1 = ""

        If ds_Table.Tables("OT").Rows.Count > 0 Then
            For Each drOT As DataRow In ds_Table.Tables("OT").Rows
                BlnLeave = False
                For iLeave As Integer = 1 To 20
                    ' Only leave types whose ck_L flag is False excuse the day.
                    If drDiligent("ck_L" & iLeave) = False Then
                        If Val(drOT("LeaveI" & iLeave)) + Val(drOT("LeaveD" & iLeave)) > 0 Then
                            BlnLeave = True
                            Exit For
                        End If
                    End If
                Next
                If BlnLeave = False Then
                    If Tmpstr1 = "" Then
                        ' Only the day of month is kept, giving something like "03,17". A range
                        ' spanning two months can therefore repeat numbers.
                        Tmpstr1 = Format(drOT("WorkDay"), "dd")
                    Else
                        Tmpstr1 = Tmpstr1 & "," & Format(drOT("WorkDay"), "dd")
                    End If

                End If

            Next
        End If

        If Tmpstr1 <> "" Then
            ck_OTallegro = True
            TmpStr = TmpStr & ",ไม่มีโอที วันที่ " & Tmpstr1
        End If

    End Function

End Class
