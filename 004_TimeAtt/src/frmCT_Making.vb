' Edits the ct_making rows for one date, group and person in a grid and saves them back with a
' transaction. The caller must first call m_LoadData, which keeps the keys in fields and fills the
' product drop-down and the grid. Those fields are used again by later reloads, row checks and the
' save. Before saving a row, the grid event handler checks it and fills in totalweight as qty
' times the product's productweight. Saving sums totalweight and writes that sum to m_TextBox when
' m_PersonID is 0, or to m_Dr otherwise, so the caller must set the matching one.
Imports System.ComponentModel

Public Class frmCT_Making
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills ds_Table with ct_group and ct_product for the drop-down, while da_data (next line) is
    ''' used only for ct_making in ds_data.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "syrilio_ct", "")
    Dim da_data As New Mydata(adoConn, "syrilio_ct", "")
    Dim ds_data As New DataSet
    ''' <summary>
    ''' The three keys set by m_LoadData, used in each query and copied onto every row when saving.
    ''' </summary>
    Dim m_PersonID, m_GroupID, Xtype1 As Integer
    Dim m_DateMake As DateTime
    Public m_TextBox As TextBox
    Public m_Dr As DataRow
    Dim _result As Double = 0
    ''' <summary>
    ''' The last saved sum of totalweight, or 0 after a failed save or when there are no rows to
    ''' sum.
    ''' </summary>
    Public ReadOnly Property Result() As Double
        Get
            Return _result
        End Get
    End Property
    ''' <summary>
    ''' Must run before the form is used. It stores the keys, keeping only the date part of xDate,
    ''' and sets the ProductWeight caption. When m_PersonID is 0 and Xtype is not 1, 2 or 4, the
    ''' caption is left unchanged. It then loads the products before the rows, so the drop-down is
    ''' bound when the grid shows them.
    ''' </summary>
    Sub m_LoadData(ByVal xDate As DateTime, ByVal xGroupID As Integer, _
                   ByVal xLabel As String, _
                   ByVal xPersonID As Integer, ByVal Xtype As Integer)
        m_PersonID = xPersonID
        m_DateMake = xDate.Date
        m_GroupID = xGroupID
        Xtype1 = Xtype
        Me.Label1.Text = xLabel
        If m_PersonID <> 0 Then
            gexTime.RootTable.Columns("ProductWeight").Caption = "ราคา/ชิ้น"
        Else
            If Xtype = 1 Or Xtype = 2 Then
                gexTime.RootTable.Columns("ProductWeight").Caption = "น้ำหนักของสินค้าต่อหน่วย(ตัน)"
            End If
            If Xtype = 4 Then
                gexTime.RootTable.Columns("ProductWeight").Caption = "ราคา/ชิ้น"
            End If
        End If
        ccbYear.Value = m_DateMake
        Me.LoadCombo()

        Me.LoadData()
    End Sub
    Private Sub frmOTbyUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load

    End Sub
    Private Sub LoadData()
        Dim st As String
        Try
            ' Clears earlier rows so a reload does not add to them. On the first call the table
            ' does not exist yet and the error is ignored.
            ds_data.Tables("ct_making").Clear()
        Catch ex As Exception
        End Try

        st = "select * from ct_making where date_ = '" & ConvertDate(m_DateMake) & "' and "
        st &= " group_id = " & m_GroupID
        st &= " and personid = " & m_PersonID
        da_data.GetDataset(ds_data, st, "ct_making", False)

        Me.gexTime.SetDataBinding(ds_data, "ct_making")
    End Sub
    Private Sub LoadCombo()
        Try
            ds_Table.Tables("ct_group").Clear()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("ct_product").Clear()
        Catch ex As Exception
        End Try

        da_Table.GetDataset(Me.ds_Table, "select * from ct_group", "ct_group", False)

        ' Lists only the current group's products, so the row check below rejects any product from
        ' another group.
        da_Table.GetDataset(Me.ds_Table, "select * from ct_product where group_id = " & m_GroupID, "ct_product", False)
        CType(Me.gexTime.DropDowns("product"), Janus.Windows.GridEX.GridEX).SetDataBinding(Me.ds_Table, "ct_product")

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.gexTime.UpdateData = False Then
            Exit Sub
        Else
            Me.Validate()
        End If
        Dim dr1 As DataRow
        Dim dr As DataRow()
        ' Stamps the form's keys on every current row, including rows just added in the grid, so
        ' each row is saved under the same date, group and person it was loaded with.
        dr = ds_data.Tables("ct_making").Select("", "", DataViewRowState.CurrentRows)
        For Each dr1 In dr
            dr1("personid") = m_PersonID
            dr1("group_id") = m_GroupID
            dr1("date_") = m_DateMake
        Next

        ' A False return here leads to commit and AcceptChanges; any other return rolls back and
        ' reports 0 to the caller.
        If da_data.BeginTransactionUpdate(Me.ds_data, "ct_making") = False Then
            da_data.TransactionCommit()
            Me.ds_data.Tables("ct_making").AcceptChanges()
            Try
                ' If no row has a totalweight value, Compute gives DBNull and the cast throws, so
                ' the Catch sets the result to 0.
                _result = ds_data.Tables("ct_making").Compute("sum(totalweight)", "")
            Catch ex As Exception
                _result = 0
            End Try
            If m_PersonID = 0 Then
                m_TextBox.Text = _result
            Else
                m_Dr("total_money") = _result
            End If

            ' Reloads the rows from the database so the grid shows what was saved.
            Me.LoadData()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            da_data.TransactionRollback()
            _result = 0
            If m_PersonID = 0 Then
                m_TextBox.Text = "0"
            Else
                m_Dr("total_money") = 0
            End If

            MessageBox.Show("ไม่สามารถบันทึกได้ ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If
    End Sub

    ''' <summary>
    ''' Runs for both edited and new rows. Setting e.Cancel stops the row from being saved to the
    ''' grid's data.
    ''' </summary>
    Private Sub gexTime_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexTime.UpdatingRecord, gexTime.AddingRecord
        Try
            If CType(gexTime.GetValue("qty") & "", String).Trim = "" Then
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : จำนวน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Dim qty As Double

        Try
            qty = CType(gexTime.GetValue("qty") & "", String).Trim
            If qty <= 0 Then
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : จำนวน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Dim productid As String

        Try
            productid = CType(Me.gexTime.GetValue("productid") & "", String)
            If productid = "" Then
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : ชื่องาน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Dim drp As DataRow()
        ' productid is added to the filter without quotes, so it is compared as a number.
        drp = ds_Table.Tables("ct_product").Select("productid=" & productid)
        If drp.Length = 0 Then
            MessageBox.Show("ข้อมูลไม่ถูกต้อง : ชื่องาน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Exit Sub
        End If
        ' A product with no productweight, or a negative one, is rejected. The message wording
        ' depends on whether a person is set.
        If Convert.IsDBNull(drp(0)("productweight")) Then
            If m_PersonID <> 0 Then
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : ราคา = 0", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : น้ำหนักชิ้นงาน = 0", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            e.Cancel = True
            Exit Sub
        End If
        Dim productweight As Double = drp(0)("productweight")
        If productweight < 0 Then
            If m_PersonID <> 0 Then
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : ราคา ห้ามติดลบ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("ข้อมูลไม่ถูกต้อง : น้ำหนักชิ้นงาน ห้ามติดลบ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            e.Cancel = True
            Exit Sub
        End If

        ' Rounds qty to two places through a string. For example, 1.256 becomes 1.26, and with
        ' productweight 3 the total is 3.78.
        qty = qty.ToString("0.00")
        Dim total As Double = qty * productweight
        gexTime.SetValue("qty", qty)
        gexTime.SetValue("productweight", productweight)
        gexTime.SetValue("totalweight", total)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opens the product editor for this group, then reloads the drop-down so new or changed
        ' products can be picked.
        Dim frm As New frmCT_Product(m_GroupID, m_PersonID, Xtype1)
        frm.TopMost = True
        frm.ShowDialog()
        frm.Dispose()
        Me.LoadCombo()
    End Sub


End Class
