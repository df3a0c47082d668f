Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

    Public Sub LoadNavigation()
        ds_Navigation.Clear()
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & " Order by Diligent_Name"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
        GridEX1.SetDataBinding(ds_Navigation, "Navigation")
    End Sub

    Public Sub CkloadData()
        ' Ask for the selected ID only when the list has rows; an empty list passes "" instead.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            LoadData("")
        End If
    End Sub
    Public Sub LoadData(ByVal ID As String)
        ds_DataLoad.Clear()
        ' Val turns "" or non-numeric text into 0, so the query still runs, with ID_Diligent=0.
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        ' Without rows there is nothing at the binding position to index.
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
            ConVText_Shift(ds_DataLoad.Tables("DataLoad").Rows(BindingContext(ds_DataLoad, "DataLoad").Position))
        End If
        ' Keeps the ID as passed, so it is "" when the list was empty.
        tmpID = ID
    End Sub
End Class
