' Runs the bonus calculation for the chosen year, month and period, shows the result grid, filters
' employees by group range or code, and passes the results to the payroll transfer form. Button1
' needs a month and a period, calls _Cal, then binds gexPerson to DsTmp's "Data" table and prunes
' empty company columns. Changing the month or period reloads options through Load_DataOption. WH_
' builds the SQL filter fragment.
Imports Janus.Windows.GridEX
Imports System.Data
Imports System.Data.SqlClient


Partial Public Class frmBenefitBrilanix
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        If mccMonth.Text.Trim = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text.Trim = "" Then
            Exit Sub
        End If
        xgp1.Visible = True
        xgp2.Visible = True
        Refresh()
        ' xgp1 and xgp2 stay visible only while _Cal runs; Refresh paints them first, since the
        ' call is synchronous.
        _Cal()

        xgp1.Visible = False
        xgp2.Visible = False
        gexPerson.DataBindings.Clear()
        gexPerson.SetDataBinding(DsTmp, "Data")
        Dim r As DataRow
        For Each r In ds_Table.Tables("COM_Company").Rows
            ' A company column whose grid count is zero is hidden and dropped from DsTmp, except
            ' for the login company. The empty Catch skips columns that are already absent.
            If gexPerson.GetTotal(gexPerson.RootTable.Columns(r("Company_Code") & ""), AggregateFunction.Count) <= 0 Then
                If M_Declared.LoginTime.ID_Company <> r("ID_Company") Then
                    gexPerson.Tables(0).Columns(r("Company_Code") & "").Visible = False
                    Try
                        DsTmp.Tables("Data").Columns.Remove(r("Company_Code") & "")
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' The same pruning for each company's "_M" column.
            If gexPerson.GetTotal(gexPerson.RootTable.Columns(r("Company_Code") & "_M"), AggregateFunction.Count) <= 0 Then
                If M_Declared.LoginTime.ID_Company <> r("ID_Company") Then
                    gexPerson.Tables(0).Columns(r("Company_Code") & "_M").Visible = False
                    Try
                        DsTmp.Tables("Data").Columns.Remove(r("Company_Code") & "_M")
                    Catch ex As Exception
                    End Try
                End If
            End If
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New frmSetGroupDiligent
        f.ShowDialog()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Returns an empty string or a fragment starting with " and ", so callers can append it to a
    ''' WHERE clause. With group 3 and range 5 to 9 it gives " and (PNT_Person.Cmb3ID between 5 and
    ''' 9) ". Val turns a blank or non-numeric bound into 0.
    ''' </summary>
    Function WH_() As String
        Dim STRQuery As String = ""

        If rdb_All.Checked = True Then
            STRQuery = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                Return ""
            End If
            If mcc_SelectGroup.Value > 0 Then
                STRQuery = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If

        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so that an employee code cannot end the SQL literal early.
            STRQuery = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If

        Return STRQuery
    End Function


    ''' <summary>
    ''' Choosing a group also selects the group-range option. Both range boxes are cleared and
    ''' rebound to ds_Table's "CM&lt;n&gt;" table for the chosen group n.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True

        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value & "")
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value & "")
        End If
    End Sub

    Private Sub ccmPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Using disposes the transfer form even when a blank month or period exits early.
        Using f As New FrmSenTopayroll
        If mccMonth.Text = "" Then
            Exit Sub
        End If

        If ccmPeriod.Text = "" Then
            Exit Sub
        End If
        ' Copy is needed because a DataTable can belong to only one DataSet, so adding DsTmp's own
        ' table would fail.
        f.ds_Table.Tables.Add(DsTmp.Tables("Data").Copy)

        f.Y_ = ccmYear.Value
        f.M_ = mccMonth.Text
        f.P_ = ccmPeriod.Text
        f.Case_ = 18
        f.ShowDialog()
        End Using


    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub
End Class
