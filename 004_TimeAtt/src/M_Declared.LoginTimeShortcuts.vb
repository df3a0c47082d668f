''' <summary>
''' The login values some forms read without the LoginTime prefix; each one reads and writes the
''' LoginTime member of the same name.
''' </summary>
Partial Module M_Declared
    Public Property L_Wh As String
        Get
            Return LoginTime.L_Wh
        End Get
        Set(ByVal value As String)
            LoginTime.L_Wh = value
        End Set
    End Property
    Public Property L_Wh_NoResig As String
        Get
            Return LoginTime.L_Wh_NoResig
        End Get
        Set(ByVal value As String)
            LoginTime.L_Wh_NoResig = value
        End Set
    End Property
    Public Property sqlForm As String
        Get
            Return LoginTime.sqlForm
        End Get
        Set(ByVal value As String)
            LoginTime.sqlForm = value
        End Set
    End Property
    Public Property sqlPersonName As String
        Get
            Return LoginTime.sqlPersonName
        End Get
        Set(ByVal value As String)
            LoginTime.sqlPersonName = value
        End Set
    End Property
    Public Property sqlDistinctCm1 As String
        Get
            Return LoginTime.sqlDistinctCm1
        End Get
        Set(ByVal value As String)
            LoginTime.sqlDistinctCm1 = value
        End Set
    End Property
    Public Property sqlDistinctCm2 As String
        Get
            Return LoginTime.sqlDistinctCm2
        End Get
        Set(ByVal value As String)
            LoginTime.sqlDistinctCm2 = value
        End Set
    End Property
    Public Property sqlDistinctCm3 As String
        Get
            Return LoginTime.sqlDistinctCm3
        End Get
        Set(ByVal value As String)
            LoginTime.sqlDistinctCm3 = value
        End Set
    End Property
    Public Property sqlDistinctCm4 As String
        Get
            Return LoginTime.sqlDistinctCm4
        End Get
        Set(ByVal value As String)
            LoginTime.sqlDistinctCm4 = value
        End Set
    End Property
    Public Property sqlDistinctCm5 As String
        Get
            Return LoginTime.sqlDistinctCm5
        End Get
        Set(ByVal value As String)
            LoginTime.sqlDistinctCm5 = value
        End Set
    End Property
    Public Property sqlDistinctCm6 As String
        Get
            Return LoginTime.sqlDistinctCm6
        End Get
        Set(ByVal value As String)
            LoginTime.sqlDistinctCm6 = value
        End Set
    End Property
    Public Property L_Cmb1 As String
        Get
            Return LoginTime.L_Cmb1
        End Get
        Set(ByVal value As String)
            LoginTime.L_Cmb1 = value
        End Set
    End Property
    Public Property L_Cmb2 As String
        Get
            Return LoginTime.L_Cmb2
        End Get
        Set(ByVal value As String)
            LoginTime.L_Cmb2 = value
        End Set
    End Property
    Public Property L_Cmb3 As String
        Get
            Return LoginTime.L_Cmb3
        End Get
        Set(ByVal value As String)
            LoginTime.L_Cmb3 = value
        End Set
    End Property
    Public Property ID_Company As Integer
        Get
            Return LoginTime.ID_Company
        End Get
        Set(ByVal value As Integer)
            LoginTime.ID_Company = value
        End Set
    End Property
    Public Property HP_D As Integer
        Get
            Return LoginTime.HP_D
        End Get
        Set(ByVal value As Integer)
            LoginTime.HP_D = value
        End Set
    End Property
    Public Property HP_M As Integer
        Get
            Return LoginTime.HP_M
        End Get
        Set(ByVal value As Integer)
            LoginTime.HP_M = value
        End Set
    End Property
End Module
