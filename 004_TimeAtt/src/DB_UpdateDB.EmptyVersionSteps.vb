Partial Public Class DB_UpdateDB

#Region " Version steps whose statements are not in the sources "
    ' UP_DB, Up2006 and Newup run these steps in order, but no file holds their statements. Each
    ' applies nothing; like a step that fails on a database that already has it, it lets the steps
    ' after it run.

    Sub Oct2006()
    End Sub
    Sub update7()
    End Sub
    Sub update8()
    End Sub
    Sub update9()
    End Sub
    Sub UpDate2008_05()
    End Sub
    Sub Update2010_3()
    End Sub
    Sub Update2010_4()
    End Sub
    Sub Update2010_5()
    End Sub
    Sub Update2010_6()
    End Sub
    Sub Update2011_2()
    End Sub
    Sub Update2011_3()
    End Sub
    Sub Update2011_5()
    End Sub
    Sub Update2017_4()
    End Sub
    Sub Update2017_5()
    End Sub
    Sub Update2017_7()
    End Sub
    Sub Update2017_12()
    End Sub
    Sub Update2018_1()
    End Sub
    Sub Update2018_2()
    End Sub
    Sub Update2018_3()
    End Sub
    Sub Update2018_4()
    End Sub
    Sub Update2018_5()
    End Sub
    Sub Update2018_9()
    End Sub
    Sub Update2019_1()
    End Sub
    Sub Update2019_2()
    End Sub
#End Region
End Class
