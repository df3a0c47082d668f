Imports System.Windows.Forms

<Collection("db")>
Public Class DataLayerTests
    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    Private Shared Function Count(ByVal code As String) As Integer
        Return CInt(SqlServerFixture.Scalar("select count(*) from Item where Code = '" & code & "'"))
    End Function

    <Fact>
    Public Sub Question_marks_take_the_parameters_in_the_order_they_were_added()
        Dim c As New connExecute("")
        c.sqlStr = "insert into Item (Note, Code, Amount) values ('what?', ?, ?)"
        c.cmdConnection()
        c.sqlParameter_Value("@p2", "NV", "BIND1")
        c.sqlParameter_Value("@p1", "NM", 12.5D)
        c.ExecuteNonQuery()

        c.sqlStr = "insert into Item (Code, Amount) values (?, ?)"
        c.cmdConnection()
        c.sqlParameter("NV;NM")
        c.parameter("@p1", "BIND2")
        c.parameter("@p2", "")
        c.ExecuteNonQuery()
        c.Close()

        Assert.Equal("what?", SqlServerFixture.Scalar("select Note from Item where Code = 'BIND1'"))
        Assert.Equal(12.5D, CDec(SqlServerFixture.Scalar("select Amount from Item where Code = 'BIND1'")))
        Assert.Equal(DBNull.Value, SqlServerFixture.Scalar("select Amount from Item where Code = 'BIND2'"))
    End Sub

    <Fact>
    Public Sub Rollback_undoes_what_the_transaction_wrote_and_commit_keeps_it()
        For Each keep As Boolean In {False, True}
            Dim code As String = If(keep, "TRC", "TRR")
            Dim c As New connExecute("")
            c.BeginTransaction()
            c.sqlStr = "insert into Item (Code) values (?)"
            c.cmdConnection()
            c.Transaction()
            c.sqlParameter_Value("@p1", "NV", code)
            c.ExecuteNonQuery()
            If keep Then c.Commit() Else c.Rollback()
            Assert.Equal(If(keep, 1, 0), Count(code))
        Next

        Dim da As New Mydata(1, "", "")
        Dim ds As New DataSet
        da.GetDataset(ds, "select * from Item where Code = 'TRU'", "Item")
        ds.Tables("Item").Rows.Add(Nothing, "TRU")
        Assert.False(da.BeginTransactionUpdate(ds, "Item"))
        da.TransactionRollback()
        Assert.Equal(0, Count("TRU"))
        Assert.Equal(DataRowState.Added, ds.Tables("Item").Rows(0).RowState)
    End Sub

    <Fact>
    Public Sub Update_writes_added_changed_and_deleted_rows_back()
        SqlServerFixture.Run("insert into Item (Code, Note) values ('UPD1', 'old')", "insert into Item (Code) values ('UPD2')")
        Dim da As New Mydata(1, "", "")
        Dim ds As New DataSet
        da.GetDataset(ds, "select * from Item where Code like 'UPD%' order by Code", "Item")
        Dim t As DataTable = ds.Tables("Item")
        t.Rows(0)("Note") = "new"
        t.Rows(1).Delete()
        t.Rows.Add(Nothing, "UPD3", 7D)

        Assert.False(da.Update(ds, "Item"))
        Assert.Equal("new", SqlServerFixture.Scalar("select Note from Item where Code = 'UPD1'"))
        Assert.Equal(0, Count("UPD2"))
        Assert.Equal(7D, CDec(SqlServerFixture.Scalar("select Amount from Item where Code = 'UPD3'")))
        Assert.Null(t.GetChanges())

        ' A row the database refuses (Code is not null) makes Update report the failure.
        t.Columns("Code").AllowDBNull = True
        t.Rows.Add(Nothing, Nothing)
        Assert.True(da.Update(ds, "Item"))
    End Sub

    <Fact>
    Public Sub Navigation_moves_the_forms_position_over_the_loaded_rows()
        SqlServerFixture.Run("insert into Item (Code) values ('NAV1')", "insert into Item (Code) values ('NAV2')", "insert into Item (Code) values ('NAV3')")
        Dim da As New Mydata(1, "", "")
        Dim ds As New DataSet
        da.GetDataset(ds, "select * from Item where Code like 'NAV%' order by Code", "Navigation", False)
        Using frm As New Form
            da.DS_MoveLast(frm, ds, "Navigation")
            Assert.Equal("NAV3", da.DS_GetColum(frm, ds, "Code", "Navigation"))
            da.DS_MoveNext(frm, ds, "Navigation")
            Assert.Equal("NAV3", da.DS_GetColum(frm, ds, "Code", "Navigation"))
            da.DS_MovePervious(frm, ds, "Navigation")
            Assert.Equal("NAV2", da.DS_GetColum(frm, ds, "Code", "Navigation"))
            da.DS_MoveFirst(frm, ds, "Navigation")
            Assert.Equal("NAV1", da.DS_GetColum(frm, ds, "Code", "Navigation"))

            Dim found As Boolean
            da.FindNavigation(frm, "NAV2", "Code", "Navigation", ds, found)
            Assert.True(found)
            Assert.Equal("NAV2", da.DS_GetColum(frm, ds, "Code", "Navigation"))
            da.FindNavigation(frm, "NOPE", "Code", "Navigation", ds, found)
            Assert.False(found)
            Assert.Equal("NAV2", da.DS_GetColum(frm, ds, "Code", "Navigation"))
        End Using
    End Sub

    <Fact>
    Public Sub PasswordPolicy_checks_length_and_special_characters_from_the_settings()
        ' The settings row asks for 6 characters with 1 that is not a letter, digit or underscore.
        Assert.True(PasswordPolicy.IsStrongPassword("abc!23"))
        Assert.False(PasswordPolicy.IsStrongPassword("abc_23"))
        Assert.False(PasswordPolicy.IsStrongPassword(" ab!2 "))
        ' A saved policy is the one the next check uses.
        Dim policy As New PasswordPolicy With {.PasswordStrongChar = 8}
        PasswordPolicy.Save(policy)
        Try
            Assert.False(PasswordPolicy.IsStrongPassword("abc!23"))
        Finally
            policy.PasswordStrongChar = 6
            PasswordPolicy.Save(policy)
        End Try
    End Sub
End Class
