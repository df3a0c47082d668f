' Two event handlers on the evaluation report form. One checks that month, year and Txtno are
' filled before running ExportExcelCMB2. The other switches buttons and combos when CheckBox2
' toggles, calling getpnmcmb1 when it is checked.
Imports System.Drawing.Color
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX.GridEXColumn
Imports Janus.Windows.GridEX
Imports TigerMenu
Partial Public Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Fields are checked in order: month, year, then Txtno. The first empty one shows a
        ' message, takes focus and stops the export.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        Else
            If cmbYear.Text = "" Then
                MsgBox("กรุณาเลือกข้อมูล!!!")
                cmbYear.Focus()
                Exit Sub
        Else
            If Txtno.Text = "" Then
                MsgBox("กรุณาเลือกข้อมูล!!!")
                Txtno.Focus()
                Exit Sub
            End If

            End If
        End If

        Call ExportExcelCMB2()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Button1.Enabled = False


            Button3.Enabled = False
            Label6.Visible = False
            mccPosition.Visible = False
            CheckBox1.Checked = False

            Button4.Enabled = True

            getpnmcmb1()

            CheckBox3.Checked = False

        Else
            ' Unchecking disables only Button1 and hides controls, so Button3 and Button4 keep
            ' whatever state they had.
            Button1.Enabled = False
            Label6.Visible = False
            mccPosition.Visible = False
            Label5.Visible = False
            MultiColumnCombo3.Visible = False
        End If
    End Sub


End Class
