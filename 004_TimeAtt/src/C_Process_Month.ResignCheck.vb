' Looks up an open resignation (ResignStatus 0) for TmpPersonID in PNT_Resign, returning True and
' storing its date in WorkOut when found.
Imports Tiger

Imports System.IO.Ports
Imports System.Net.Mail


Imports System.Runtime.InteropServices

Partial Public Class C_Process_Month


    Public Function CK_Resign() As Boolean

        CK_Resign = False
        Try
            ' Clears the previous person's rows so they are not reused, and ignores the error if
            ' the table is not there yet.
            ds_Table.Tables("Resign").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = " Select  Resigndate  FROM  PNT_Resign  " & _
              " Where    PersonID=" & TmpPersonID & " and ResignStatus=0  "


        da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)

        If ds_Table.Tables("Resign").Rows.Count > 0 Then
            CK_Resign = True
            ' Only the first matching row's date is used.
            WorkOut = ds_Table.Tables("Resign").Rows(0).Item("Resigndate")
        End If

    End Function

End Class
