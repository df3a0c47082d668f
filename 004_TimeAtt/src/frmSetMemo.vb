''' <summary>
''' The memo groups (TAM_memoName) the memo screen files its notes under.
''' </summary>
Public Class frmSetMemo
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "Group Data"
        TableName = "TAM_memoName"
        OrderBy = "SaveMemoID"
        Hidden.Add("SaveMemoID")
        Captions.Add("NameMemo", "Group Data")
    End Sub
End Class
