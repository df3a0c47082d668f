' Fills the form's lookup combos: each method runs a query through da.GetDataset into the shared
' dataset ds under its own table name, then binds a combo to that table. getmev and getpnmcmb1
' clear their table's earlier rows first; year and mon do not.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Drawing.Printing

Imports System.Data.OleDb

Imports Janus.Windows.GridEX

Imports Janus.Windows.CalendarCombo

Imports Microsoft.Office.Interop

Imports GotXtraCC.XtraProgressBarLabelStyle

Partial Public Class FrmreportEvaINK
    Inherits System.Windows.Forms.Form


    Private Sub getmev()

        Dim strsql As String
        strsql = "select distinct mev_code  from EVP_MainEvolution order by mev_code"

        Try

            ' On the first call table "N" does not exist yet, so this throws and the empty Catch
            ' lets loading go on.
            ds.Tables("N").Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, strsql, "N", False)

        MultiColumnCombo1.SetDataBinding(ds, "N")
        ' Both combos are bound to the same "N" table.
        MultiColumnCombo2.SetDataBinding(ds, "N")

    End Sub

    Private Sub getpnmcmb1()

        Dim strsql As String
        ' When strmal is "SG", company rows replace PNM_Cmb1, under the same table name "Ncmb1".
        If strmal = "SG" Then
            strsql = "select * from COM_Company"
        Else
            strsql = "select * from PNM_Cmb1"
        End If
        Try

            ds.Tables("Ncmb1").Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, strsql, "Ncmb1", False)



        Me.MultiColumnCombo3.SetDataBinding(ds, "Ncmb1")

    End Sub

    Private Sub year()
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "

        ' "year1" is not cleared before filling.
        da.GetDataset(ds, sqlStr, "year1", False)

        Me.cmbYear.SetDataBinding(ds, "year1")

    End Sub

    Private Sub mon()
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "

        da.GetDataset(ds, sqlStr, "mon", False)

        Me.ccmMonth.SetDataBinding(ds, "mon")

    End Sub

End Class
