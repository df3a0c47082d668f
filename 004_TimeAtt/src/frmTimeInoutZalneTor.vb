''' <summary>
''' Binds the "Time" table of a given DataSet to gexTimeCard.
''' </summary>
Public Class frmTimeInoutZalneTor

    Public Overloads Sub Show(ByVal ds_Table As DataSet)
        gexTimeCard.SetDataBinding(ds_Table, "Time")
    End Sub


End Class
