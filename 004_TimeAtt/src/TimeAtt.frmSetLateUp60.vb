''' <summary>
''' Loads the logged-in company's shifts into a grid for editing, then writes the grid's changes
''' back through the same data object when the form exits.
''' </summary>
Public Class frmSetLateUp60

  Dim ds_Navigation As New DataSet
  Dim da_Navigation As New Mydata(adoConn, "", "")

  Private Sub frmSetLateUp60_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    'gexShift
    ds_Navigation.Clear()
    FileSystem.Reset()

    sqlStr = "SELECT   *  FROM TAM_Shift" & _
             " Where ID_Company=" & LoginTime.ID_Company & _
             " Order by Shift_Code"

    da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)

    gexShift.SetDataBinding(ds_Navigation, "Navigation")

  End Sub

  Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
    ' Commits the grid's pending edit into ds_Navigation first, so the Update below saves it too.
    gexShift.UpdateData()
    da_Navigation.Update(ds_Navigation, "Navigation")
    Me.Close()
  End Sub


End Class
