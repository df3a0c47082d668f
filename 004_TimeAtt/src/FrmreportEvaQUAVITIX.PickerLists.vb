' Loads lookup lists from the database into the shared DataSet ds and binds each list to a picker
' control on the report form. Each method runs one SELECT through da.GetDataset into a named table
' of ds, then binds one or more combos to that table. When strmal is "SG", the two position-style
' pickers are filled from COM_Company instead of their own tables.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports Janus.Windows.GridEX
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D.Matrix
Imports Janus.Windows.GridEX.EditControls
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Janus.Windows.CalendarCombo
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing


Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    Public WithEvents cry1 As AxCrystal.AxCrystalReport

    Private Sub getmev()
        Dim strsqlrecode As String
        strsqlrecode = "select distinct mev_code  from EVP_MainEvolution order by mev_code"
        Try
            ' The table may not exist yet on the first load, so a failed Clear is ignored; on a
            ' reload it empties the old rows first.
            ds.Tables("N").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, strsqlrecode, "N", False)
        ' Both combos bind to the same table "N", so they offer the same list of codes.
        MultiColumnCombo1.SetDataBinding(ds, "N")
        MultiColumnCombo2.SetDataBinding(ds, "N")
    End Sub

    Private Sub getpnmcmb1()
        Dim strsql As String
        ' With strmal "SG", this picker lists companies rather than Pnm_cmb2 rows.
        If strmal = "SG" Then
            strsql = "select * from COM_Company"
        Else
            strsql = "select * from Pnm_cmb2 "
        End If

        Try
            ds.Tables("Ncmb12").Clear()
        Catch ex As Exception

        End Try

        da.GetDataset(ds, strsql, "Ncmb12", False)
        MultiColumnCombo3.SetDataBinding(ds, "Ncmb12")

    End Sub

    Private Sub getpo()
        Dim strsql As String
        ' Same "SG" switch as above, here replacing the Pnm_Position list.
        If strmal = "SG" Then
            strsql = "select * from COM_Company"
        Else
            strsql = "select * from Pnm_Position "
        End If

        Try
            ds.Tables("Ncmb1").Clear()
        Catch ex As Exception

        End Try

        da.GetDataset(ds, strsql, "Ncmb1", False)
        mccPosition.SetDataBinding(ds, "Ncmb1")
    End Sub

    Private Sub year()
        Dim i As Integer
        ' The query goes through the shared ModulClass.sqlStr, so each call overwrites whatever
        ' query text it held before.
        ModulClass.sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "

        da.GetDataset(ds, ModulClass.sqlStr, "year1", False)

        cmbYear.SetDataBinding(ds, "year1")
    End Sub

    Private Sub mon()
        Dim i As Integer
        ' The sort is on month name text, descending, rather than on mon_id.
        ModulClass.sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "

        da.GetDataset(ds, ModulClass.sqlStr, "mon", False)

        ccmMonth.SetDataBinding(ds, "mon")
    End Sub


End Class
