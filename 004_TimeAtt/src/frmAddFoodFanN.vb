' Lists, adds and deletes one person's food entries in a temporary table. LoadData refills the
' cached table with that person's rows, newest first, and the grid is bound to that table on load.
' The add and delete buttons each run one statement in a transaction through connExecute, then
' call LoadData so the grid shows the change. IDEmp must hold a number before the form loads.
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmAddFoodFanN
    Dim ds_Table As DataSet
    Private da_Table As Mydata
    Private da_TableTmp As Mydata
    Public IDEmp, NameEmp, IDcard As String
    Public TDateTime As DateTime
    Public ckA As Boolean
    Public tmpTable As String
    Sub New()

        ds_Table = New DataSet
        da_Table = New Mydata(adoConn, "", "")
        da_TableTmp = New Mydata(adoConn, "", "")
        tmpTable = "tmpFandT_Food"
        InitializeComponent()
    End Sub

    Sub LoadData()
        Dim da_Load As New Mydata(adoConn, "", "")
        Dim dv As New DataView
        Dim I As Integer
        Dim _Check() As DateTime = New DateTime(2) {}

        Try
            ' On the first call the table is not in the dataset yet, so this throws and the empty
            ' catch skips the clear and Reset.
            ds_Table.Tables(tmpTable).Clear()

            Reset()

        Catch ex As Exception

        End Try

        ' Parsing with the invariant culture keeps the number written into the SQL text in one
        ' form, so " 0123 " becomes 123; a non-numeric IDEmp throws here.
        Dim personId As Decimal = Decimal.Parse(IDEmp.Trim(), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture)
        sqlStr = "select * from " & tmpTable & " Where  PersonID =" & personId.ToString(Globalization.CultureInfo.InvariantCulture) & " Order by Date_ Desc "
        da_Table.GetDataset(ds_Table, sqlStr, tmpTable, False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmAddFoodFanN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadData()
        gexTimeCard.SetDataBinding(ds_Table, tmpTable)
        ccbDateTime.Value = Now
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            ' With no rows there is no date to match, so nothing is deleted; the grid is reloaded
            ' whatever the answer.
            If ds_Table.Tables(tmpTable).Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The entry is picked by PersonID plus the date_ value that DS_GetColum reads from
                ' the bound table.
                cmdsqlStr = "Delete " & tmpTable & "  Where PersonID =? and date_= '" & ConvertDateTimeSS(CDate(da_Table.DS_GetColum(Me, ds_Table, "date_", tmpTable))) & "'"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.sqlParameter_Value("@P1", "NM", IDEmp)
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If
        End If
        Call LoadData()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim Str() As String
        Try
            Str = mskTimeF.Text.Split(":"c)
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            cmdsqlStr = "Insert into " & tmpTable & "(PersonID,Date_,Food_,Note_)  values(?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@P1", "NM", IDEmp)
            ' For example, "08:30" splits into "08" and "30" and joins the chosen day at 08:30:00;
            ' a missing or non-numeric part throws into the catch.
            cExecute.sqlParameter_Value("@P2", "D", New DateTime(ccbDateTime.Value.Year, ccbDateTime.Value.Month, ccbDateTime.Value.Day, CInt(Str(0)), CInt(Str(1)), 0))
            ' Val reads leading digits and gives 0 for text with none, so "12abc" stores 12.
            cExecute.sqlParameter_Value("@P3", "F", Val(TextBox1.Text))
            ' The note records the user and the moment the entry was saved.
            cExecute.sqlParameter_Value("@P4", "NV", LoginTime.L_User & "-" & Format(Now, "dd/MM/yy HH:mm"))
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

        ' Reloading also runs after a failed insert.
        Call LoadData()
    End Sub


End Class
