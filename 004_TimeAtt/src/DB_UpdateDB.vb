Partial Public Class DB_UpdateDB
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_DataLoad As New DataSet
    Dim code_(5000) As String
    Dim j As Double
    Public ck As Integer
    ''' <summary>
    ''' ModulClass.cExecute; each step makes a new one, and the one it replaces is let go with its connection,
    ''' which a step that ends without Commit, Rollback or Close leaves open.
    ''' </summary>
    Private Property cExecute As connExecute
        Get
            Return ModulClass.cExecute
        End Get
        Set(ByVal value As connExecute)
            If ModulClass.cExecute IsNot Nothing AndAlso ModulClass.cExecute IsNot value Then ModulClass.cExecute.Dispose()
            ModulClass.cExecute = value
        End Set
    End Property
#Region "Update TimeAtt Ver 13"
    ''' <summary>
    ''' Runs each update step whose threshold is at or above the stored version, so the step
    ''' matching that version runs again.
    ''' </summary>
    Public Sub UP_DB()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 5 Then
            Up2006()
            InsertCase()
            Crate_Index()
        End If
        If Module_Telrovik.ckLase_UpdateinDataBase <= 5 Then Update5()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 6 Then update6()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 7 Then update7()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 8 Then update8()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 9 Then update9()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 10 Then update10()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 11 Then update11()
        ' These two run on every call, whatever version is stored.
        Newup()
        Update_()
    End Sub

#End Region

    Enum TypeSend
        ' The numbers the installations store for these cases are not in the sources. Each member
        ' holds a value that no setting takes, so its branch stays off until the real number is
        ' written here.
        ForSolar = -1
        forWK = -2
    End Enum
End Class
