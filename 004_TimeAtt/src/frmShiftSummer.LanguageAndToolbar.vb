' Partial form code that sets English captions when Lang is "E", fills the ML list with M1 to M12,
' and acts on toolbar clicks by each button's Tag. Tag 2 and Tag 5 call SetToolsBar with different
' flags and set the status panel text. Tag 4 writes the value selected in mmcSelec to the
' summerClass column for the logged-in company inside a transaction, then calls SaveEdit. Tag 13
' closes the form.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.text
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class frmShiftSummer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For any other Lang value, the designer text stays as it is. LoadLabel runs first for this
    ''' form's name, then each caption is read from Ck_Label by index 1 to 15.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            GroupBox13.Text = LoginTime.Ck_Label(Me.Name, 5)
            RDStart.Text = LoginTime.Ck_Label(Me.Name, 6)
            RadioButton2.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label59.Text = LoginTime.Ck_Label(Me.Name, 8)
            Label30.Text = LoginTime.Ck_Label(Me.Name, 9)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 10)
            Label20.Text = LoginTime.Ck_Label(Me.Name, 11)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 12)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 13)
            ' Index 13 is reused here, so Label7 and this column share one caption.
            mccMonth.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 13)

            Label3.Text = LoginTime.Ck_Label(Me.Name, 14)
            gexPerson.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 15)

        End If
    End Sub
    ''' <summary>
    ''' The order of the calls sets the indexes: ML(0) holds M1 and ML(11) holds M12. Calling this
    ''' again appends the same twelve items a second time.
    ''' </summary>
    Public Sub AddGB()
        ML.Add(M1)
        ML.Add(M2)
        ML.Add(M3)
        ML.Add(M4)
        ML.Add(M5)
        ML.Add(M6)
        ML.Add(M7)
        ML.Add(M8)
        ML.Add(M9)
        ML.Add(M10)
        ML.Add(M11)
        ML.Add(M12)
    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Tags 1, 3 and 6 to 12 match a case but do nothing.
        Select Case e.Button.Tag
            Case 1

            Case 2
                SetToolsBar(Me.tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "165")
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข

            Case 3

            Case 4
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The values are concatenated straight into the SQL text. For example, a
                    ' selected value of 3 and company 7 gives "... summerClass = 3 Where
                    ' ID_Company= 7".
                    cmdsqlStr = "Update TAM_SETUPCompany  set   summerClass = " & mmcSelec.Value _
                    & " Where  ID_Company= " & LoginTime.ID_Company

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch Ex As Exception
                    ' A failed update is rolled back and its message is shown.
                    cExecute.Rollback()
                    MessageBox.Show(Ex.Message)
                    Exit Sub
                End Try
                ' Runs only after the update committed.
                SaveEdit()

            Case 5
                ' Uses the same call as Tag 2, with only the second and fifth flags changed.
                SetToolsBar(Me.tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "165")
                StatusBarPanel2.Text = TMsg.สถานะปกติ

            Case 6

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select
    End Sub


End Class
