''' <summary>
''' Lets the user pick a shift code by clicking. On load it reads the current company's shifts from
''' TAM_Shift through Mydata, creates one radio button per shift inside XP1, and wires each button
''' to RCK, which copies the clicked button's text into the owner form's tmpShift. Fr_ has no
''' declared type, so its members are resolved at run time, and the code uses it both when a button
''' is clicked and when the form closes. Closing clears the owner's Ck_S flag.
''' </summary>
Public Class ShowShiftAll
    Public Fr_
    Sub TorE()
        If Lang = "E" Then
            Me.Text = "Select Shift"
        End If
    End Sub
    Private Sub ShowShiftAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TorE()
        Me.Cursor = Cursors.Hand
        Dim mydataB As Mydata
        Dim row As DataRow
        Dim Dset As DataSet = New DataSet
        mydataB = New Mydata(adoConn, "", "")
        Try
            'ลบข้อมูล
            Dset.Tables("TAM_Shift").Clear()
            FileSystem.Reset()

        Catch ex As Exception

        End Try
        sqlStr = "SELECT  TAM_Shift.* " _
                & "FROM TAM_Shift Where ID_Company=" & LoginTime.ID_Company & " Order by Shift_Code"

        mydataB.GetDataset(Dset, sqlStr, "TAM_Shift", False)
        Dim X = 0, co = 0
        ' Buttons fill columns of ten rows, 20 pixels apart from top 16; after the tenth button
        ' the left edge moves 60 to the right. With 12 shifts, rows 1 to 10 sit at left 24 and
        ' rows 11 and 12 at left 84, so the form becomes 184 wide.
        Dim l = 24
        Dim W = 16
        For Each row In Dset.Tables("TAM_Shift").Rows
            Dim R As New RadioButton
            R.Text = row("Shift_Code") & ""
            R.Name = "A" & X
            R.Height = 25
            R.Width = 56
            R.Top = W
            R.Left = l
            R.BackColor = Color.Transparent
            R.FlatStyle = FlatStyle.System
            XP1.Controls.Add(R)
            AddHandler R.Click, AddressOf RCK
            co = co + 1
            If co = 10 Then
                W = 16
                l = l + 60
                co = 0
            Else
                W = W + 20
            End If
            X = X + 1
        Next
        Me.Width = l + 100

        ' The SP buttons appear only when Type_CaseProgram is 1. SP1 to SP6 take their captions
        ' from CodeFood, SP7 keeps its designer caption, and all seven report to RCK just like the
        ' shift buttons.
        If LoginTime.Type_CaseProgram <> 1 Then
            SP7.Visible = False
            SP6.Visible = False
            SP5.Visible = False
            SP4.Visible = False
            SP3.Visible = False
            SP2.Visible = False
            SP1.Visible = False
        Else
            SP1.Text = LoginTime.CodeFood(1)
            SP2.Text = LoginTime.CodeFood(2)
            SP3.Text = LoginTime.CodeFood(3)
            SP4.Text = LoginTime.CodeFood(4)
            SP5.Text = LoginTime.CodeFood(5)
            SP6.Text = LoginTime.CodeFood(6)
            AddHandler SP1.Click, AddressOf RCK
            AddHandler SP2.Click, AddressOf RCK
            AddHandler SP3.Click, AddressOf RCK
            AddHandler SP4.Click, AddressOf RCK
            AddHandler SP5.Click, AddressOf RCK
            AddHandler SP6.Click, AddressOf RCK
            AddHandler SP7.Click, AddressOf RCK
        End If
    End Sub
    Private Sub ShowShiftAll_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Me.Fr_.Ck_S = False
    End Sub
    Private Sub RCK(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Fr_.tmpShift = sender.text
    End Sub

    Private Sub XP1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles XP1.Paint

    End Sub

    Private Sub SP7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP7.CheckedChanged

    End Sub
End Class
