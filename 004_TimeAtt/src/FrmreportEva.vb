' Loads lookup lists into one shared DataSet and binds each to a combo on the form: a company list
' or a PNM_Cmb1 list, chosen by strmal, plus year and month lists. Each loader fills a named table
' through da and then binds the combo to that table.
Imports System.Data.SqlClient
Partial Public Class FrmreportEva
    Inherits System.Windows.Forms.Form

    Dim ds As New DataSet
    Dim da As New Mydata(adoConn, "", "")
    Dim strmal As String
    Dim getmaster As New GetMasterData
    Dim comchk As String = ""

    Friend WithEvents ccmMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents cmbYear As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents MultiColumnCombo3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo

    'حقول ابحث
    Private Sub getpnmcmb1()

        Dim snmcmb As String

        ' Only "SG" selects COM_Company; any other value, including an unset strmal, loads
        ' PNM_Cmb1.
        If strmal = "SG" Then
            snmcmb = "select * from COM_Company"
        Else
            snmcmb = "select * from PNM_Cmb1"
        End If

        Try
            ' Clearing first stops a reload from adding rows on top of old ones. The empty catch
            ' covers the first call, before Ncmb1 exists.
            ds.Tables("Ncmb1").Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, snmcmb, "Ncmb1", False)
        MultiColumnCombo3.SetDataBinding(ds, "Ncmb1")

    End Sub 'الشركة

    Private Sub year()
        ' Sorted descending on the name column, so the order follows text comparison of yea_nameT.
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "
        da.GetDataset(ds, sqlStr, "year1", False)
        cmbYear.SetDataBinding(ds, "year1")

    End Sub

    Private Sub mon()
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "
        da.GetDataset(ds, sqlStr, "mon", False)
        ccmMonth.SetDataBinding(ds, "mon")

    End Sub

End Class
