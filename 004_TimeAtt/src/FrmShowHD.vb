''' <summary>
''' Shows the current year's holidays in the gexTree grid, taken either from a holiday plan or from
''' one employee's own list. On load, TorE switches the captions to English when Lang is "E", then
''' LHD fills the HDEmp table in ds_Table, and the grid is bound to it. The caller must set
''' ID_PlateHoliday or IDEmp before the form loads.
''' </summary>
Public Class FrmShowHD
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public ID_PlateHoliday As Integer
    Public IDEmp As Double

    Public Sub TorE()

        If Lang = "E" Then
            Me.Text = "Holidays for the year"
            Me.gexTree.Tables(0).Columns(0).Caption = "Date"
            Me.gexTree.Tables(0).Columns(1).Caption = "Note"
        End If


    End Sub

    Public Sub LHD()
        ' A plan ID above zero reads that plan's holidays for the logged-in company. Zero or below
        ' reads the employee's own list by IDEmp, newest first.
        If ID_PlateHoliday > 0 Then
            Try
                ' On the first load HDEmp does not exist yet, so this call fails and the empty
                ' Catch ignores it.
                ds_Table.Tables("HDEmp").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT Holiday_Date,Holiday_Note FROM TAM_Holiday Where year(Holiday_Date)=" & Now.Year & _
                     "   and   ID_PlateHoliday =" & ID_PlateHoliday & _
                     "  and  ID_Company=" & LoginTime.ID_Company & _
                     "   "
            da_Table.GetDataset(ds_Table, sqlStr, "HDEmp", False)
        Else
            Try
                ds_Table.Tables("HDEmp").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT  DateH_ as Holiday_Date,Note_ as Holiday_Note  " & _
                     "FROM  TAP_HolidayYear_Emp Where year(DateH_)=" & Now.Year & _
                     "   and  personID =" & IDEmp & _
                     " Order By DateH_ Desc "
            da_Table.GetDataset(ds_Table, sqlStr, "HDEmp", False)
        End If

    End Sub

    Private Sub FrmShowHD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TorE()
        LHD()
        ' Binding has to come after LHD, because the first fill is what creates the HDEmp table.
        gexTree.SetDataBinding(ds_Table, "HDEmp")
    End Sub

    Private Sub FrmShowHD_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

End Class
