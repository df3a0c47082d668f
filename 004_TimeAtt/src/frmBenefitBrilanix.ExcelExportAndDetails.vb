' Adds two actions to the benefit form's person grid: exporting its visible columns to a separate
' export dialog, and opening detail windows when a link cell is clicked. The export copies the
' "Data" table from DsTmp and rebuilds a matching grid layout from only the visible columns. The
' link handler reuses the shared detail forms held in frmCkBrilanix_ and frmCkpayment_, creating
' them again when they are missing or disposed. Before loading, it passes them a filter clause, a
' date range and a person code.
Imports System.Data.SqlClient
Imports Janus.Windows.UI.Dock
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Imports Microsoft.Office.Interop

Partial Public Class frmBenefitBrilanix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the detail form's caption as first read, so each click appends its label to the base
    ''' title instead of to the title left by the previous click.
    ''' </summary>
    Private frmCkBrilanixTitle As String

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim f As New frmShowExcelandSave()
        f.ck = 2
        ' The table is copied because a DataTable can belong to only one DataSet; the name
        ' "Export" is the one the dialog's dataset receives.
        Dim dtTmp As DataTable = DsTmp.Tables("Data").Copy
        dtTmp.TableName = "Export"
        f.ds_table.Tables.Add(dtTmp)
        ' A fresh root table means only columns added below appear; hidden gexPerson columns are
        ' skipped, and each added column is keyed and bound by its DataMember.
        f.gdxExport.RootTable = New GridEXTable
        For i As Integer = 0 To gexPerson.Tables(0).Columns.Count - 1
            If gexPerson.Tables(0).Columns.Item(i).Visible = True Then
                f.gdxExport.Tables(0).Columns.Add(gexPerson.Tables(0).Columns.Item(i).DataMember)
                f.gdxExport.Tables(0).Columns.Item(gexPerson.Tables(0).Columns.Item(i).DataMember).Caption = gexPerson.Tables(0).Columns.Item(i).Caption
                f.gdxExport.Tables(0).Columns.Item(gexPerson.Tables(0).Columns.Item(i).DataMember).DataMember = gexPerson.Tables(0).Columns.Item(i).DataMember
                f.gdxExport.Tables(0).Columns.Item(gexPerson.Tables(0).Columns.Item(i).DataMember).Visible = gexPerson.Tables(0).Columns.Item(i).Visible
            End If
        Next
        f.ShowDialog()
    End Sub

    Private Sub gexPerson_LinkClicked(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexPerson.LinkClicked
        ' The detail form is kept across clicks and is created again only when it was never made
        ' or has been closed and disposed.
        If (frmCkBrilanix_ Is Nothing OrElse frmCkBrilanix_.IsDisposed) Then
            frmCkBrilanix_ = New TimeAtt.frmCkBrilanix()
        End If
        If frmCkBrilanixTitle Is Nothing Then frmCkBrilanixTitle = frmCkBrilanix_.Text
        If (frmCkpayment_ Is Nothing OrElse frmCkpayment_.IsDisposed) Then
            frmCkpayment_ = New TimeAtt.frmCheckPaymentcompany()
        End If
        ' Leave and lateness keys only set Text and Wh and then fall through to the shared loading
        ' below. Personcode and Behave open their own windows and exit. A key matching no case
        ' reaches the loading with the Text and Wh left from the previous click.
        Dim key As String = e.Column.Key
        Select Case key
            Case "Late"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " สาย "
                frmCkBrilanix_.Wh = " and (C_Late=1  or Late_TimeIn_Break >=6   or Beforce_TimeOut_Break >0 or Beforce_TimeOut >0 or   Late_TimeIn_Break >=6  ) "
            Case "ABS"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " ขาดงาน "
                frmCkBrilanix_.Wh = " and (C_DayAbs_D > 0  or  LeaveI4 > 0 or LeaveD4 > 0 or LeaveI5 > 0 or LeaveD5 > 0 ) "
            Case "Stop"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " พักงาน "
                frmCkBrilanix_.Wh = " and (LeaveI12 > 0 or LeaveD12 > 0 ) "
            Case "W/O"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " ลากิจ "
                frmCkBrilanix_.Wh = " and (LeaveI6 > 0 or LeaveD6 > 0 ) "
            Case "Mill"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " ลาคลอด "
                frmCkBrilanix_.Wh = " and (LeaveI7 > 0 or LeaveD7 > 0 ) "
            Case "OFF"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " ลา หยุด ปกติ  + เปลี่ยน วัน oFF "
                frmCkBrilanix_.Wh = " and (LeaveI9 > 0 or LeaveD9 > 0 or LeaveI11 > 0 or LeaveD11 > 0 ) "
            Case "Vac"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " พักร้อน "
                frmCkBrilanix_.Wh = " and (LeaveI1 > 0 or LeaveD1 > 0 ) "
            Case "Sick"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " ลาป่วย "
                frmCkBrilanix_.Wh = " and (LeaveI2 > 0 or LeaveD2 > 0 or LeaveI3 > 0 or LeaveD3 > 0 ) "
            Case "Extra"

                frmCkBrilanix_.Text = frmCkBrilanixTitle & " ลาป่วย Extra "
                frmCkBrilanix_.Wh = " and (LeaveI8 > 0 or LeaveD8 > 0 or LeaveI14 > 0 or LeaveD14 > 0 ) "
            Case "Personcode"
                frmCkpayment_.personCode = gexPerson.GetValue("Personcode")
                frmCkpayment_.Y = ccmYear.Value.Year
                frmCkpayment_.LoadP()
                frmCkpayment_.TopMost = True
                frmCkpayment_.Show()
                Exit Sub
            Case "Behave"
                ' The behaviour form is modal and is disposed as soon as it closes, unlike the
                ' shared forms above.
                Dim newForm As New frmCkBrilanixBeheave
                newForm.personCode = gexPerson.GetValue("Personcode")
                newForm.LoadP()
                newForm.ShowDialog()
                newForm.Dispose()
                Exit Sub
        End Select

        ' Dates and person come from the current gexPerson row and are set before LoadP so that
        ' the load can use them.
        frmCkBrilanix_.ccbStart.Value = gexPerson.GetValue("Date_1")
        frmCkBrilanix_.ccbEnd.Value = gexPerson.GetValue("Date_2")
        frmCkBrilanix_.Wh = frmCkBrilanix_.Wh
        frmCkBrilanix_.personCode = gexPerson.GetValue("Personcode")
        frmCkBrilanix_.LoadP()
        ' TopMost with a non-modal Show keeps the detail window in front while the benefit form
        ' stays usable.
        frmCkBrilanix_.TopMost = True
        frmCkBrilanix_.Show()
    End Sub
End Class
