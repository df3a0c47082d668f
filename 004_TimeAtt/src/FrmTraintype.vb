' Edits how evaluation scores are split between dep_point, dep_point3 and dep_point6 in
' EVM_SetEvolution, for the three-month scheme (Month3_ = 1) and the six-month scheme (Month6_ =
' 1). On load the form adds the three weight columns, then GetData fills the shared DataSet and
' binds it to the grid. Each committed grid edit runs UpdateData, which checks every row and
' writes its weights to all table rows of that row's scheme, then reloads the grid. Button1
' separately runs a fixed remap of course type IDs and names. The methods share the sql field, ds,
' da and the cExecute executor.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Public Class FrmTraintype

    ''' <summary>
    ''' Adapter that GetData uses to fill ds and UpdateData uses to push ds changes back.
    ''' </summary>
    Dim da As New Mydata(adoConn, "", "")
    Dim dac As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
    Dim ds1 As New DataSet
    Dim dscombo As New DataSet
    ''' <summary>
    ''' Distinct values give one grid row per scheme and weight combination among rows flagged for three-month
    ''' or six-month evaluation.
    ''' </summary>
    Dim sql As String = "select distinct Month3_,dep_point,dep_point6,dep_point3   from EVM_SetEvolution where Month6_ = 1 or Month3_ = 1 "
    Dim GetMasterData As New GetMasterData

    Private Sub GetData()

        ' The shared sql field is reset here because UpdateData and Button1 leave UPDATE text in
        ' it; without this line GetData would rerun the last update.
        sql = "select distinct Month3_,dep_point,dep_point6,dep_point3   from EVM_SetEvolution where Month6_ = 1 or Month3_ = 1 "
        Try
            ' Reset drops both tables and schema so the refill starts empty; if it fails, the
            ' error is ignored.
            ds.Reset()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, sql, "EVM_SetEvolution", False)

        GridEX1.DataSource = ds.Tables("EVM_SetEvolution")
    End Sub

    ''' <summary>
    ''' Returns at the first row that fails a check, such as weights of 50 + 30 + 30 = 110. Rows
    ''' before it are already committed, rows after it are not saved, and the grid is not reloaded.
    ''' </summary>
    Private Sub UpdateData()
        Dim dr13 As DataRow
        For Each dr13 In ds.Tables("EVM_SetEvolution").Rows

            Try
                Dim Sum As Double
                ' If any weight is DBNull, the addition throws; the Catch shows the message and
                ' the loop moves on to the next row.
                Sum = dr13("dep_point") + dr13("dep_point3") + dr13("dep_point6")
                If Sum <> 100 Then
                    MsgBox("ค่าอัตรารวมต้อง = 100!!!กรุณาตรวจสอบ")
                    Exit Sub
                End If

                ' A new executor for each row, so each row's update runs in its own transaction,
                ' committed after it executes.
                cExecute = New connExecute("")
                ' Month3_ 1 is the three-month scheme, so its six-month weight must be 0.
                If Val(dr13("Month3_") & "") = 1 Then
                    ' For example, 60/40/0 passes, while 50/30/20 is rejected for the three-month
                    ' scheme.
                    If dr13("dep_point6") <> 0 Then
                        MsgBox("สำหรับการประเมิน 3 เดือน ช่วงประเมินทุกๆ6เดือนต้อง = 0 เท่านั้น!!!กรุณาตรวจสอบ")
                        Exit Sub
                    End If


                    ' Targets every Month3_ row, not only the edited one, because the grid shows
                    ' one distinct row per scheme.
                    sql = "Update  EVM_SetEvolution set dep_point = " & dr13("dep_point") & "  , dep_point3 = " & dr13("dep_point3") & " , dep_point6 = " & dr13("dep_point6") & "  where Month3_ = 1 "
                Else
                    ' Any row whose Month3_ is not 1 is saved to the six-month rows, with only the
                    ' total-of-100 check applied.
                    sql = "Update  EVM_SetEvolution set dep_point = " & dr13("dep_point") & "  , dep_point3 = " & dr13("dep_point3") & " , dep_point6 = " & dr13("dep_point6") & "  where Month6_ = 1 "
                End If

                cExecute.sqlStr = sql
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next

        Try
            ' Any error from Update is ignored; the reload that follows shows what the database
            ' actually holds.
            da.Update(ds, "EVM_SetEvolution")
        Catch ex As Exception

        End Try
        GetData()

    End Sub
    ''' <summary>
    ''' Each ALTER sits in its own Try, so if a column already exists, that error is swallowed and
    ''' the next column is still tried. The columns must exist before GetData selects them.
    ''' </summary>
    Private Sub FrmTraintype_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            cmdsqlStr = " ALTER TABLE  EVM_SetEvolution  Add dep_point   Numeric (18, 2)  NULL"
            ' Uses whatever cExecute instance already exists, unlike UpdateData, which creates a
            ' new one.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            cmdsqlStr = " ALTER TABLE  EVM_SetEvolution  Add dep_point3   Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            cmdsqlStr = " ALTER TABLE  EVM_SetEvolution  Add dep_point6   Numeric (18, 2)  NULL"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        GetData()

    End Sub

    Private Sub GridEX1_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.RecordAdded

    End Sub

    ''' <summary>
    ''' Every committed row edit starts a full check-and-save pass over all grid rows.
    ''' </summary>
    Private Sub GridEX1_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.RecordUpdated
        UpdateData()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ds, ds1 As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        Dim sql As String = "select EVM_SetEvolution from EVM_SetEvolution"
        Try
            ds.Clear()
            ds1.Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, sql, "Check", False)
        ' A row whose Type_CourseID matches the grid's first cell, or a first cell of 1, ends the
        ' handler without saving.
        Dim dr() As DataRow = ds.Tables("Check").Select("Type_CourseID='" & GridEX1.GetValue(0) & "'")

        If dr.Length > 0 Or GridEX1.GetValue(0) = 1 Then
            Exit Sub
        Else
            GridEX1.UpdateData()
            Me.BindingContext(ds, "EVM_SetEvolution").EndCurrentEdit()

            UpdateData()
        End If


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter

    End Sub

    ''' <summary>
    ''' Remaps course types in a fixed order and has no Try, so a failing statement stops the
    ''' remaining ones and raises out of the handler.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        cExecute = New connExecute("")

        sql = "Update  EVM_SetEvolution set Type_CourseID = 1 where Type_CourseID = 5 "
        cExecute.sqlStr = sql
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()


        ' 3→2 must run before 4→3; in the reverse order, rows just moved from 4 to 3 would then
        ' move on to 2.
        sql = "Update  TN_Patern__Course set Type_CourseID = 2 where Type_CourseID = 3 "
        cExecute.sqlStr = sql
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()

        sql = "Update  TN_Patern__Course set Type_CourseID = 3 where Type_CourseID = 4 "
        cExecute.sqlStr = sql
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()

        ' Types 1 to 3 are renamed in place, and the delete below then removes every type above 3.
        sql = "Update  TN_Type_Course set Type_CourseNameT = 'ภายใน' ,   Type_CourseNameE = 'In-house'   where Type_CourseID = 1 "
        cExecute.sqlStr = sql
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()

        sql = "Update  TN_Type_Course set Type_CourseNameT = 'ภายนอก' ,   Type_CourseNameE = 'Public'   where Type_CourseID = 2 "
        cExecute.sqlStr = sql
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()

        sql = "Update  TN_Type_Course set Type_CourseNameT = 'หน้างาน' ,   Type_CourseNameE = 'OJT'   where Type_CourseID = 3 "
        cExecute.sqlStr = sql
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()

        sql = "delete  from  TN_Type_Course    where Type_CourseID > 3 "
        cExecute.sqlStr = sql
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()

        ' The completion message is reached only if every statement above ran without raising.
        MsgBox("แก้ไขเรียบร้อย")
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
