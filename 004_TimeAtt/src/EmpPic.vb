Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' The person's photo from PNT_Person.PersonPic, for the forms that show it beside a person.
''' </summary>
Module ModulEmpPic

    ''' <summary>
    ''' Returns the stored picture of person ID, or the default picture EmpIm when the person has
    ''' none or it cannot be read.
    ''' </summary>
    Public Function EmpPic(ByVal ID As String) As Image
        Try
            Dim da As New Mydata(adoConn, "", "")
            Dim dt As DataTable = da.GetDataTable("SELECT PersonPic FROM PNT_Person Where PersonID=@p1", "pic", New SqlParameter() {New SqlParameter("@p1", CLng(Val(ID & "")))})
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)("PersonPic")) Then Return EmpIm
            Dim b() As Byte = dt.Rows(0)("PersonPic")
            Using ms As New MemoryStream(b)
                Return New Bitmap(Image.FromStream(ms))
            End Using
        Catch ex As Exception
            Return EmpIm
        End Try
    End Function

End Module
