' Sets up the evaluation report form on load by reading the TN_Icom table and, for each icom value
' found, adjusting which controls show, how the company picker is bound and which columns
' EVP_MainEvolution gets. When LoginTime.TypeProcess is 143 it first shows three radio buttons and
' replaces nulls in set_one, set_two and set_three of EVM_SetEvolution with 0. Every icom check
' reuses the shared dataset table "icom" and the shared strmal field, so a later match overwrites
' an earlier one. The closing unfiltered query then sets strmal to the first returned row's icom
' whenever TN_Icom has any row. Each schema or data change sits in its own empty Try, so one
' failure never stops the rest of the load.
Imports System.Data.SqlClient
Partial Public Class FrmreportEvaINK
    Inherits System.Windows.Forms.Form

    Private Sub FrmreportEvaINK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        getgrade()
        If (LoginTime.TypeProcess = 143) Then
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton3.Visible = True

            getpnmcmb1()
            Try
                ' Each column is updated in a separate Try, so an error on one still lets the
                ' other two run; the error itself is discarded.
                cmdsqlStr = " update EVM_SetEvolution set set_one = 0    where set_one is null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                cmdsqlStr = " update EVM_SetEvolution set set_two = 0    where set_two is null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                cmdsqlStr = " update EVM_SetEvolution set set_three = 0    where set_three is null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        End If

        ' On the first query the dataset has no "icom" table, so Clear throws and is caught; on
        ' later queries it empties the rows left by the previous check, so the count below
        ' reflects this query only.
        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'mal'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            strmal = "Y"
        End If


        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'quavitix'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        ' If both a mal row and a quavitix row exist, strmal ends as "quavitix" because this check
        ' runs second.
        If ds.Tables("icom").Rows.Count > 0 Then
            strmal = "quavitix"
        End If

        ' These run after the mal and quavitix checks, so strmal here is empty, "Y" or "quavitix".
        mon()
        year()


        ' getmev runs before the SG, NC, akorat, INK and Yong checks, so any strmal value those
        ' branches set is not yet in place.
        getmev()

        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'SG'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            strmal = "SG"
            Button1.Visible = True
            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True

            Label5.Visible = True
            Label5.Text = "บริษัทผู้ถูกประเมิน"
            ' MultiColumnCombo3 is rebound to company columns before getpnmcmb1 reloads it; when
            ' TypeProcess is 143, getpnmcmb1 has then run twice in this load.
            MultiColumnCombo3.DataMember = "ID_Company"
            MultiColumnCombo3.DisplayMember = "Company_NameT"
            MultiColumnCombo3.DropDownList.ValueMember = "ID_Company"
            MultiColumnCombo3.DropDownList.DisplayMember = "Company_NameT"
            MultiColumnCombo3.DropDownList.Columns(0).DataMember = "Company_NameT"
            getpnmcmb1()

        End If


        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'NC'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            strmal = "NC"
            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True

            Button11.Enabled = True

        End If

        ' This is true only when the NC row was just found, since no earlier branch assigns "NC".
        If strmal = "NC" Then

            Try
                ' The first load adds the column; on later loads SQL Server rejects adding a
                ' column that already exists, and the empty Catch swallows that, so the statement
                ' can safely repeat.
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalNC    Numeric (18, 2)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add BonusdelNC   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try

        End If


        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'akorat'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ' akorat swaps the company picker and date range for month, year and number inputs,
            ' then adds its four columns the same add-or-ignore way.
            strmal = "akorat"
            Button1.Visible = True


            MultiColumnCombo3.Visible = False
            Label1.Visible = False
            ccb1.Visible = False
            ccb2.Visible = False


            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True

            Try
                ' The closing block adds these same four columns whenever TN_Icom has any row, so
                ' at most one of the two attempts succeeds and the other is swallowed.
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck1   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add GradeAck   varchar(50)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add Grader1  varchar(50)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If


        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'INK'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        If ds.Tables("icom").Rows.Count > 0 Then
            ccb1.Enabled = True
            ccb2.Enabled = True
            ccb1.Visible = True
            ccb2.Visible = True
            ' The range defaults to the whole current calendar year: for a current year Y, ccb1 is
            ' 1 January Y and ccb2 is 31 December Y.
            ccb1.Value = New Date(Today.Year, 1, 1)
            ccb2.Value = New Date(Today.Year, 12, 31)
            strmal = "INK"
        End If

        sqlStr = "SELECT * FROM TN_Icom  WHERE icom = 'Yong'"
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        da.GetDataset(ds, sqlStr, "icom", False)
        ' Yong is checked after INK, so if both rows exist the date pickers INK enabled and filled
        ' are hidden again here.
        If ds.Tables("icom").Rows.Count > 0 Then
            strmal = "Yong"
            Button1.Visible = True


            MultiColumnCombo3.Visible = False
            Label1.Visible = False
            ccb1.Visible = False
            ccb2.Visible = False


            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True

            ' Only the Yong branch gives Label2 this fixed caption and shows CheckBox1.
            Label2.Text = "คำนวน KPIที่โอนเข้าไปเพื่อตัดเกรด"

            CheckBox1.Visible = True

            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck1   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' numeric(18,2) stores two decimal places and up to sixteen integer digits, so a
                ' value such as 87.456 is kept as 87.46.
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add yongpoints1   numeric(18,2)NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add yongpoints2   numeric(18,2)NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add yongpoints3   numeric(18,2)NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If

        ' With no WHERE clause this returns every icom row, and the result drives the common
        ' layout below.
        sqlStr = "SELECT * FROM TN_Icom "
        Try
            ds.Tables("icom").Clear()
        Catch ex As Exception
        End Try

        Try


        da.GetDataset(ds, sqlStr, "icom", False)
        ' On an empty table Rows(0) throws and is caught, leaving strmal as the last matching
        ' branch set it. Otherwise strmal becomes the first returned row's icom, whatever any
        ' branch assigned; with rows "INK" then "NC" it ends as "INK" even though the NC branch
        ' ran.
        strmal = CStr(ds.Tables("icom").Rows(0).Item("icom"))

        Catch ex As Exception

        End Try
        ' Any row at all applies this common layout. Because it runs last, it hides
        ' CheckBox2, and MultiColumnCombo3 unless an SG row keeps the picker the SG branch bound.
        If ds.Tables("icom").Rows.Count > 0 Then
            Button1.Visible = True
            If ds.Tables("icom").Select("icom = 'SG'").Length = 0 Then MultiColumnCombo3.Visible = False
            CheckBox2.Visible = False
            Label13.Visible = True
            Label14.Visible = True
            Label4.Visible = True
            ccmMonth.Visible = True
            cmbYear.Visible = True
            Txtno.Visible = True

            ' Same add-or-ignore pattern as the branches above: each load tries all four columns,
            ' and any that already exist fail quietly.
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add FinalPointAck1   float  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add GradeAck   varchar(50)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution Add Grader1  varchar(50)  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If

    End Sub


End Class
