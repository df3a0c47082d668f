Option Explicit On

Imports System.Data.SqlClient

Public Class C_Dalbeza
#Region "Declare Variables"
    Public TotalAbsent As Double
    Public TotalDec As Double
    Public tmpDay(32) As String
    Public Sp1 As Double
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(ModulClass.adoConn, "", "")
    Private SKIM_Position_incom() As DataRow
    Public Ck_Position As Boolean
#End Region
    Public Sub LoadTAP_Position_Dalbeza()
        Try
            ' On first call the table does not exist yet and Clear fails; ignoring that lets the
            ' load proceed.
            ds_Table.Tables("TAP_Position_Dalbeza").Clear()
        Catch ex As Exception

        End Try
        ' Loads only the logged-in company's rows.
        sqlStr = "SELECT   *  FROM TAP_Position_Dalbeza Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Position_Dalbeza", False)
    End Sub

    ''' <summary>
    ''' Per-position late and absence amounts of a person for D1 to D2. The rates and rules are not
    ''' in the sources: the person's position is never taken as listed (Ck_Position False), so the
    ''' monthly process keeps its own time deductions, and the totals and day marks stay empty.
    ''' </summary>
    Public Sub Cal_Dalbeza(ByVal PersonID As Double, ByVal D1 As Date, ByVal D2 As Date, ByVal PositionID As Object, ByVal StartDate As Date, ByVal HP As Integer)
        TotalAbsent = 0 : TotalDec = 0 : Sp1 = 0
        ReDim tmpDay(32)
        Ck_Position = False
    End Sub
End Class
