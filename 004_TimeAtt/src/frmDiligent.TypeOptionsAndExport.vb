' Handles the option controls and Excel export on the diligence form. The radio-button and
' check-box handlers change captions and show or hide group boxes, depending on
' LoginTime.TypeProcess and on which option is checked. The two export menu items copy the Person
' data into a frmExportProcess DataSet and point gexPerson at it. They switch the language with
' ckTE for the dialog, then rebind the grid to ds_Table "Person" and call ckTh to switch back.
Imports System.Web
Imports System.Web.Script.Serialization

Imports System.DirectoryServices
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports TigerLogic.Utility.ScriptToolKit.Web.HTTP

Imports Newtonsoft.Json.Linq


Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when any of rdb1 to rdb4 changes. The rdb5 branch first sets the shared tier captions
    ''' and the visibility of grpNisire and MaskAge. The TypeProcess checks that follow can override
    ''' those settings, and the later block wins. For example, with TypeProcess 343 and rdb2
    ''' checked, grpNisire ends up visible even though the earlier branch hid it.
    ''' </summary>
    Private Sub rdb5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb1.CheckedChanged, rdb2.CheckedChanged, rdb3.CheckedChanged, rdb4.CheckedChanged
        If rdb5.Checked = True Then
            If LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
                Label15.Text = "ไม่เกิน"
                Label16.Text = "เกิน"
                grpNisire.Visible = True
                MaskAge.Visible = True
            End If
        Else
            ' For P59_Mission and for types 28 and 81 the tier captions stay as they are; for
            ' other types the captions depend on whether Lang is "E".
            If LoginTime.TypeProcess = EmName_VB.P59_Mission Or LoginTime.TypeProcess = 28 Or LoginTime.TypeProcess = 81 Then
            ElseIf Lang = "E" Then
                Label15.Text = "1-12 Lv."
                Label16.Text = "13-24 Lv."
            Else
                Label15.Text = "1-12 ขั้น"
                Label16.Text = "13-24 ขั้น"
            End If
            ' Runs after the language branch, so for type 95 it replaces whatever Label16 was just
            ' given.
            If LoginTime.TypeProcess = 95 Then Label16.Text = "เงินจ่ายกรณีผิดปกติ"
            grpNisire.Visible = False
            MaskAge.Visible = False
        End If
        ' For type 141, rdb1 shows an extra label placed at Left 130 and sets the unit label to a
        ' currency word. Any other option hides that label and uses "%".
        If LoginTime.TypeProcess = 141 Then
            If rdb1.Checked = True Then
                grpNisire.Visible = True
                Label17.Visible = True
                Label17.Text = "เงินคงที่>"
                Label17.Left = 130
                Label17.AutoSize = True
                Label8.Text = "บาท"
            Else
                Label17.Visible = False
                Label8.Text = "%"
            End If
        End If
        If LoginTime.TypeProcess = 144 Then
            rdb5.Visible = True
            rdb5.Text = "อัตราตามขั้น(แรง)"
        End If
        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            grpNisire.Visible = True
        End If
        If LoginTime.TypeProcess = 277 Then
            Label15.Text = "0-11 ครั้ง"
            Label16.Text = "12-23 ครั้ง"
        End If
        If LoginTime.TypeProcess = EmName_VB.P311_TorneRel Then
            grpNisire.Visible = True
        End If
        If LoginTime.TypeProcess = 343 Then
            If rdb2.Checked = True Then
                grpNisire.Visible = True
            Else
                grpNisire.Visible = False
            End If
        End If
        If LoginTime.TypeProcess = 283 Then
            If rdb1.Checked = True Then
                grpNisire.Visible = True
            Else
                grpNisire.Visible = False
            End If
        End If
        If LoginTime.TypeProcess = 367 Then
            If rdb1.Checked = True Then
                GroupBox21.Visible = True
            Else
                GroupBox21.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports only Person rows whose B_Diligent is above zero. langSwitched records that ckTE has
    ''' run, so the catch and finally blocks rebind the grid and call ckTh only after the language
    ''' was switched.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim langSwitched As Boolean = False
        Try
            Dim frmexport As New frmExportProcess
            Dim dts As New DataView(ds_Table.Tables("Person"))
            ' ToTable copies the filtered rows into a new table. That new table can be added to
            ' the export form's DataSet while ds_Table stays unchanged.
            dts.RowFilter = "  B_Diligent > 0"
            frmexport.ds_.Tables.Add(dts.ToTable)
            gexPerson.DataSource = frmexport.ds_
            frmexport.gdxExport = gexPerson
            ckTE()
            langSwitched = True
            frmexport.Old_DaTA_ = "Export Excel"
            frmexport.New_DaTA_ = Me.Name
            ' The dialog is modal, so the rebind below runs only after the export form closes.
            frmexport.ShowDialog()
            frmexport.Dispose()
            ' Points the grid back at the form's own Person table, replacing the export DataSet it
            ' was given above.
            gexPerson.SetDataBinding(ds_Table, "Person")
        Catch ex As Exception
            If langSwitched Then gexPerson.SetDataBinding(ds_Table, "Person")
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then ckTh()
        End Try
    End Sub

    Private Sub mccMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.Click

    End Sub
    ''' <summary>
    ''' Exports every Person row. Copy is needed because a DataTable can belong to only one DataSet,
    ''' so adding the original table would throw.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim langSwitched As Boolean = False
        Try
            Dim frmexport As New frmExportProcess
            frmexport.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
            gexPerson.DataSource = frmexport.ds_
            frmexport.gdxExport = gexPerson
            ckTE()
            langSwitched = True
            frmexport.Old_DaTA_ = "Export Excel"
            frmexport.New_DaTA_ = Me.Name
            frmexport.ShowDialog()
            frmexport.Dispose()
            gexPerson.SetDataBinding(ds_Table, "Person")
        Catch ex As Exception
            If langSwitched Then gexPerson.SetDataBinding(ds_Table, "Person")
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then ckTh()
        End Try
    End Sub

    ''' <summary>
    ''' Both mode check boxes reload the option data through Load_DataOption.
    ''' </summary>
    Private Sub CKMD1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CKMD1.CheckedChanged
        Load_DataOption()

    End Sub

    Private Sub CKMD2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CKMD2.CheckedChanged
        Load_DataOption()
    End Sub

    Private Sub mcc_SelectGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.Click
    End Sub

    ''' <summary>
    ''' Only type P242_BinBin swaps the group boxes when the reduce-level box changes.
    ''' </summary>
    Private Sub CK_reduceLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CK_reduceLevel.CheckedChanged
        If LoginTime.TypeProcess = EmName_VB.P242_BinBin Then
            LoadSukichi()
        End If
    End Sub
    ''' <summary>
    ''' When checked, GroupBox14 is moved to GroupBox5's position, so it takes GroupBox5's place on
    ''' the form. When unchecked, GroupBox5 shows again and GroupBox14 hides.
    ''' </summary>
    Sub LoadSukichi()
        If CK_reduceLevel.Checked = True Then
            GroupBox5.Visible = False
            GroupBox14.Visible = True
            GroupBox14.Top = GroupBox5.Top
            GroupBox14.Left = GroupBox5.Left
        Else
            GroupBox5.Visible = True
            GroupBox14.Visible = False
        End If

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim frmNo_holiday As New frmNo_holiday
        ' CDbl throws if tmpID is not numeric. When tmpID is zero or negative, no dialog opens.
        If CDbl(tmpID) > 0 Then
            frmNo_holiday.ID_Diligent = CDbl(tmpID)
            frmNo_holiday.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmSetBeh modally; Button16 opens the same form.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim frmNo_holiday As New FrmSetBeh
        frmNo_holiday.ShowDialog()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim frmNo_holiday As New FrmSetBeh
        frmNo_holiday.ShowDialog()
    End Sub

    Private Sub MaskAddMoney_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)

    End Sub

End Class
