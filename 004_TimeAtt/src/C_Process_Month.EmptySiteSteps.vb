Option Compare Text
Partial Public Class C_Process_Month

#Region " Steps whose rules are not in the sources "
    ' The monthly process calls these site steps, but no file holds their rules. Each leaves the
    ' period as the common steps computed it.

    Sub InComZalviTor()
    End Sub
    Sub ToCalz(ByVal PersonID As Integer, ByVal DateStart As Date, ByVal DateEnd As Date)
    End Sub
#End Region
End Class
