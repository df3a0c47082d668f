''' <summary>
''' Loads the case-process number from the first TAM_ckCom row into a public field, inserting 1 when
''' the table is empty and using 1 on any error.
''' </summary>
Public Class C_DorbeLio

    ''' <summary>
    ''' Stays 0 until Load_TypeCaseProcess runs.
    ''' </summary>
    Public C_DorbeLioCaseProcess As Integer

    Public Enum TypeCaseProcess
        Standard_1 = 1
        Selmedor_2 = 2
        LanvaVia_3 = 3
        telberen_4 = 4
        ralveza_5 = 5
        ixnevex_ประเทศไทย_จำกัด_6 = 6
    End Enum

    Public Sub Load_TypeCaseProcess()
        Dim myData As Mydata
        Dim dsTmp As New DataSet
        myData = New Mydata(adoConn, "", "")
        Try
            sqlStr = "SELECT  ckCom  FROM TAM_ckCom "
            myData.GetDataset(dsTmp, sqlStr, "TAM_ckCom", False)

            If dsTmp.Tables("TAM_ckCom").Rows.Count > 0 Then
                ' CInt throws on a null or non-numeric value, which the Catch turns into 1.
                C_DorbeLioCaseProcess = CInt(dsTmp.Tables("TAM_ckCom").Rows(0).Item("ckCom"))
            Else
                cExecute = New connExecute("")
                cmdsqlStr = " INSERT INTO TAM_ckCom(ckCom) VALUES(1)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                Call cExecute.ExecuteNonQuery()

                C_DorbeLioCaseProcess = 1
            End If
        Catch ex As Exception
            C_DorbeLioCaseProcess = 1
        End Try
    End Sub

End Class
