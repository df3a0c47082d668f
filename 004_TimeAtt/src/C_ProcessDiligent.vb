' Opens a write-only text file, named by a new uppercase GUID, in the folder returned by
' clr_TmpFileTmpFileDiligent, and holds shared working state for the diligence processing. When
' LoginTime.TypeProcess is 46, the constructor also reads the company's SumLeave1 date. Callers
' must call _Close to release the file. Option Compare Text makes string comparisons ignore case.
Option Compare Text
Partial Public Class C_ProcessDiligent
    Public TmpPersonID As Integer
    Public TmpPersonName As String
    Public TDate(2) As Date
    Public _Year(2) As Integer
    Public _Month(2) As Integer
    Public _Period(2) As Integer
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Public drEmp As DataRow
    Public drDiligent As DataRow
    Public C_Diligent As Tmp_diligernt
    Dim file1 As System.IO.FileStream
    Dim W1 As System.IO.StreamWriter
    Dim TmpStr As String
    Public ck_countLeave As Integer
    Public tmpSpElnozo As Double
    Dim ElnoZo_Sp1 As Double
    Dim ElnoZo_Sp2 As Double
    Public sp_str As String
    Dim T_ As String
    Dim drDelinew As DataRow
    Dim SumLeave_Date As Date
    Public Pay_Shutdown As Integer

    Public GUID_File As String = ""
    Dim TmpCountBang As Integer
    Dim tmp() As String, tmpLeve() As String
    Dim ibang As Integer
    Dim TmpCountBangMoney As Double
    Sub New()
        GUID_File = "" & Guid.NewGuid().ToString.ToUpper() & ""
        GUID_File = clr_TmpFileTmpFileDiligent() & "\" & GUID_File & ".txt"
        ' FileMode.Create truncates any existing file, and FileShare.ReadWrite lets other handles
        ' open it while it is being written.
        file1 = New System.IO.FileStream(GUID_File, System.IO.FileMode.Create, System.IO.FileAccess.Write, _
                                            System.IO.FileShare.ReadWrite)
        W1 = New System.IO.StreamWriter(file1)
        Try
        If LoginTime.TypeProcess = 46 Then
            Try
                ' On a new DataSet the table does not exist yet, so this throws and the error is
                ' swallowed.
                ds_Table.Tables("TAM_SETUPCompany").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "SELECT  SumLeave1,SumleaveOther FROM TAM_SETUPCompany " & _
                        "Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
            ' With no company row, SumLeave_Date keeps the default Date value.
            If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
                SumLeave_Date = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("SumLeave1")
            End If
        End If
        Catch
            ' Releases the file handle before rethrowing.
            _Close()
            Throw
        End Try
    End Sub
    Public Sub _Close()
        Try
            ' The writer is closed first so buffered text is flushed; errors are ignored, so
            ' repeated calls do no harm.
            W1.Close()
            file1.Close()
        Catch ex As Exception

        End Try

    End Sub
    Dim SUkichi(20) As Double
    Dim BririTro(15) As Double
End Class
