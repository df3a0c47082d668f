' Collects filter choices for daily time records and turns them into a SQL condition fragment,
' which it leaves in the public field CaseWh. On load the form sets its captions, fills ds_ with
' the TAM_ReportCase table and binds that table to the gexTableL grid. When Button2 is clicked,
' each filled numeric or time field adds one clause and the clauses are joined with OR. LeaveStr
' then appends a separate AND group built from the grid rows whose ck column is 1. Whenever the
' fragment is not empty it begins with " and ", so it has to be appended after a condition that
' already exists.
Option Strict Off
Option Explicit On
Public Class frmCaseShowDay
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds the TAM_ReportCase table. Load fills it and binds it to the grid, and LeaveStr reads
    ''' it back, so the check marks the user sets in the grid are the values LeaveStr filters on.
    ''' </summary>
    Dim ds_ As New DataSet
    Dim da_ As Mydata = New Mydata(adoConn, "", "")

    ''' <summary>
    ''' The form's result. Only Button2_Click assigns it. It becomes an empty string when no field
    ''' is filled and no grid row is checked.
    ''' </summary>
    Public CaseWh As String
    ''' <summary>
    ''' Sets captions only when Lang is "E". Otherwise the designer texts stay. LoadLabel must run
    ''' before the Ck_Label lookups. The numbers select caption entries, and several labels share
    ''' one entry.
    ''' </summary>
    Public Sub LoadLang()
        ' Any exception is swallowed. If one lookup fails, that label and every caption set after
        ' it keep their previous text.
        Try
            If Lang = "E" Then
                LoginTime.LoadLabel(Me.Name)
                Me.Text = LoginTime.Ck_Label(Me.Name, 1)

                Label1.Text = LoginTime.Ck_Label(Me.Name, 4)
                Label6.Text = LoginTime.Ck_Label(Me.Name, 2)
                gexTableL.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 3)
                Label28.Text = LoginTime.Ck_Label(Me.Name, 5)
                Label31.Text = LoginTime.Ck_Label(Me.Name, 6)
                Label9.Text = LoginTime.Ck_Label(Me.Name, 7)
                Label3.Text = LoginTime.Ck_Label(Me.Name, 9)

                Label4.Text = LoginTime.Ck_Label(Me.Name, 9)

                Label7.Text = LoginTime.Ck_Label(Me.Name, 10)
                Label11.Text = LoginTime.Ck_Label(Me.Name, 10)
                Label14.Text = LoginTime.Ck_Label(Me.Name, 10)
                Label17.Text = LoginTime.Ck_Label(Me.Name, 10)
                Label20.Text = LoginTime.Ck_Label(Me.Name, 10)
                Label23.Text = LoginTime.Ck_Label(Me.Name, 10)
                Label26.Text = LoginTime.Ck_Label(Me.Name, 10)
                Label29.Text = LoginTime.Ck_Label(Me.Name, 10)

                Button2.Text = LoginTime.Ck_Label(Me.Name, 11)
                Button1.Text = LoginTime.Ck_Label(Me.Name, 12)

                Label2.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label5.Text = LoginTime.Ck_Label(Me.Name, 8)

                Label8.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label12.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label15.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label18.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label21.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label24.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label27.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label30.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label25.Text = "OT 6"
                Label32.Text = TMsg.สายพักตั้งแต่
                Label22.Text = LoginTime.Ck_Label(Me.Name, 8)
                Label13.Text = LoginTime.Ck_Label(Me.Name, 8)

                Label19.Text = LoginTime.Ck_Label(Me.Name, 9)
                Label10.Text = LoginTime.Ck_Label(Me.Name, 9)
                Label16.Text = TMsg.ออกก่อนพัก
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim StrWh As String
        ' Val returns 0 for blank or non-numeric text, so a value of zero or less counts as "not
        ' set". A positive second field gives a BETWEEN range. Otherwise the first value is
        ' matched exactly. For example, Late1=5 and Late2 blank give Late_TimeIn = 5.
        If Val(Late1.Text) > 0 Then
            If Val(Late2.Text) > 0 Then
                StrWh = StrWh & "  (  TAM_TimeDay.Late_TimeIn  between  " & Val(Late1.Text) & "  and   " & Val(Late2.Text) & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay.Late_TimeIn = " & Val(Late1.Text) & " )  "
            End If
        End If
        If Val(LateB1.Text) > 0 Then
            ' Each later block adds " or " only when a clause already exists, so the first clause
            ' has no leading separator. A record that matches any single filter qualifies.
            If StrWh <> "" Then StrWh = StrWh & " or "
            If Val(LateB2.Text) > 0 Then
                StrWh = StrWh & "  (  TAM_TimeDay.Late_TimeIn_Break  between  " & Val(LateB1.Text) & "  and   " & Val(LateB2.Text) & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay.Late_TimeIn_Break = " & Val(LateB1.Text) & " )  "
            End If
        End If
        '---------------------------------------------------
        If Val(Beforce1.Text) > 0 Then
            If StrWh <> "" Then StrWh = StrWh & " or "
            If Val(Beforce2.Text) > 0 Then
                StrWh = StrWh & "  (  TAM_TimeDay.Beforce_TimeOut  between  " & Val(Beforce1.Text) & "  and   " & Val(Beforce2.Text) & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay.Beforce_TimeOut = " & Val(Beforce1.Text) & " )  "
            End If
        End If
        If Val(BeforceB1.Text) > 0 Then
            If StrWh <> "" Then StrWh = StrWh & " or "
            If Val(BeforceB2.Text) > 0 Then
                StrWh = StrWh & "  (  TAM_TimeDay.Beforce_TimeOut_Break  between  " & Val(BeforceB1.Text) & "  and   " & Val(BeforceB2.Text) & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay.Beforce_TimeOut_Break = " & Val(BeforceB1.Text) & " )  "
            End If
        End If
        '------------------------------------------------------------------
        If Shift.Text <> "" Then
            If StrWh <> "" Then StrWh = StrWh & " or "
            ' The shift text is trimmed and its single quotes are doubled so it stays inside the
            ' SQL string literal. The emptiness test uses the untrimmed text.
            StrWh = StrWh & "  ( ShiftCode ='" & Shift.Text.Trim.Replace("'", "''") & "')"
        End If
        '------------------------------------------------
        If OT1S.Text.Trim <> ":" Then
            Dim AS_01() As String = Split(OT1S.Text.Trim, ":")
            ' Converts "hh:mm" to minutes, so "02:15" gives 2*60+15 = 135, which is compared
            ' against the OTH1 column. A blank end field switches the clause to equality.
            Dim AS_02 As Double = (Val(AS_01(0) & "") * 60) + Val(AS_01(1) & "")

            If StrWh <> "" Then StrWh = StrWh & " or "
            If OT1E.Text.Trim <> ":" Then
                Dim AE_01() As String = Split(OT1E.Text.Trim, ":")
                Dim AE_02 As Double = (Val(AE_01(0) & "") * 60) + Val(AE_01(1) & "")
                StrWh = StrWh & "  (  TAM_TimeDay. OTH1  between  " & AS_02 & "  and   " & AE_02 & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay. OTH1 = " & AS_02 & " )  "
            End If
        End If
        ' OTH2 through OTH6 repeat the OTH1 block. Each block is independent, so any combination
        ' of them can be filled.
        If OT2S.Text.Trim <> ":" Then
            Dim AS_01() As String = Split(OT2S.Text.Trim, ":")
            Dim AS_02 As Double = (Val(AS_01(0) & "") * 60) + Val(AS_01(1) & "")

            If StrWh <> "" Then StrWh = StrWh & " or "
            If OT2E.Text.Trim <> ":" Then
                Dim AE_01() As String = Split(OT2E.Text.Trim, ":")
                Dim AE_02 As Double = (Val(AE_01(0) & "") * 60) + Val(AE_01(1) & "")
                StrWh = StrWh & "  (  TAM_TimeDay. OTH2  between  " & AS_02 & "  and   " & AE_02 & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay. OTH2 = " & AS_02 & " )  "
            End If
        End If
        If OT3S.Text.Trim <> ":" Then
            Dim AS_01() As String = Split(OT3S.Text.Trim, ":")
            Dim AS_02 As Double = (Val(AS_01(0) & "") * 60) + Val(AS_01(1) & "")

            If StrWh <> "" Then StrWh = StrWh & " or "
            If OT3E.Text.Trim <> ":" Then
                Dim AE_01() As String = Split(OT3E.Text.Trim, ":")
                Dim AE_02 As Double = (Val(AE_01(0) & "") * 60) + Val(AE_01(1) & "")
                StrWh = StrWh & "  (  TAM_TimeDay. OTH3  between  " & AS_02 & "  and   " & AE_02 & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay. OTH3 = " & AS_02 & " )  "
            End If
        End If
        If OT4S.Text.Trim <> ":" Then
            Dim AS_01() As String = Split(OT4S.Text.Trim, ":")
            Dim AS_02 As Double = (Val(AS_01(0) & "") * 60) + Val(AS_01(1) & "")

            If StrWh <> "" Then StrWh = StrWh & " or "
            If OT4E.Text.Trim <> ":" Then
                Dim AE_01() As String = Split(OT4E.Text.Trim, ":")
                Dim AE_02 As Double = (Val(AE_01(0) & "") * 60) + Val(AE_01(1) & "")
                StrWh = StrWh & "  (  TAM_TimeDay. OTH4  between  " & AS_02 & "  and   " & AE_02 & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay. OTH4 = " & AS_02 & " )  "
            End If
        End If
        If OT5S.Text.Trim <> ":" Then
            Dim AS_01() As String = Split(OT5S.Text.Trim, ":")
            Dim AS_02 As Double = (Val(AS_01(0) & "") * 60) + Val(AS_01(1) & "")

            If StrWh <> "" Then StrWh = StrWh & " or "
            If OT5E.Text.Trim <> ":" Then
                Dim AE_01() As String = Split(OT5E.Text.Trim, ":")
                Dim AE_02 As Double = (Val(AE_01(0) & "") * 60) + Val(AE_01(1) & "")
                StrWh = StrWh & "  (  TAM_TimeDay. OTH5  between  " & AS_02 & "  and   " & AE_02 & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay. OTH5 = " & AS_02 & " )  "
            End If
        End If
        If OT6S.Text.Trim <> ":" Then
            Dim AS_01() As String = Split(OT6S.Text.Trim, ":")
            Dim AS_02 As Double = (Val(AS_01(0) & "") * 60) + Val(AS_01(1) & "")

            If StrWh <> "" Then StrWh = StrWh & " or "
            If OT6E.Text.Trim <> ":" Then
                Dim AE_01() As String = Split(OT6E.Text.Trim, ":")
                Dim AE_02 As Double = (Val(AE_01(0) & "") * 60) + Val(AE_01(1) & "")
                StrWh = StrWh & "  (  TAM_TimeDay. OTH6  between  " & AS_02 & "  and   " & AE_02 & ")  "
            Else
                StrWh = StrWh & "  (  TAM_TimeDay. OTH6 = " & AS_02 & " )  "
            End If
        End If
        '-------------------------------------------------------
        If TimeOut1.Text.Trim <> ":" Then
            Dim AS_01() As String = Split(TimeOut1.Text.Trim, ":")
            If StrWh <> "" Then StrWh = StrWh & " or "
            If TimeOut2.Text.Trim <> ":" Then
                Dim AE_01() As String = Split(TimeOut2.Text.Trim, ":")
                ' The ODBC escape functions HOUR and MINUTE build the same hour*100+minute number
                ' from the TimeOut column. A range of 17:00 to 18:30 therefore becomes BETWEEN
                ' 1700 AND 1830.
                StrWh = StrWh & "  ( ( { fn HOUR(TAM_TimeDay.TimeOut) } * 100 )+ { fn MINUTE(TAM_TimeDay.TimeOut) }   between  " & ((Val(AS_01(0)) * 100) + Val(AS_01(1))) & "  and   " & ((Val(AE_01(0)) * 100) + Val(AE_01(1))) & ")  "
            Else
                StrWh = StrWh & "  (  ({ fn HOUR(TAM_TimeDay.TimeOut) } * 100)+ { fn MINUTE(TAM_TimeDay.TimeOut) }  = " & ((Val(AS_01(0)) * 100) + Val(AS_01(1))) & " )  "
            End If
        End If
        '---------------TimeIn--------------------------------

        If TimeIn1.Text.Trim <> ":" Then
            ' Same HHMM comparison as the TimeOut block, applied to the TimeIN column.
            Dim AS_01() As String = Split(TimeIn1.Text.Trim, ":")
            If StrWh <> "" Then StrWh = StrWh & " or "
            If TimeIn2.Text.Trim <> ":" Then
                Dim AE_01() As String = Split(TimeIn2.Text.Trim, ":")
                StrWh = StrWh & "  ( ( { fn HOUR(TAM_TimeDay.TimeIN) } * 100 )+ { fn MINUTE(TAM_TimeDay.TimeIN) }   between  " & ((Val(AS_01(0)) * 100) + Val(AS_01(1))) & "  and   " & ((Val(AE_01(0)) * 100) + Val(AE_01(1))) & ")  "
            Else
                StrWh = StrWh & "  (  ({ fn HOUR(TAM_TimeDay.TimeIN) } * 100)+ { fn MINUTE(TAM_TimeDay.TimeIN) }  = " & ((Val(AS_01(0)) * 100) + Val(AS_01(1))) & " )  "
            End If
        End If

        If StrWh <> "" Then
            ' Wraps the OR group so that it is ANDed with the leave group. For example, Late1=5
            ' and Shift "A" give " and (  (Late_TimeIn = 5) or (ShiftCode='A'))" followed by
            ' LeaveStr's part.
            CaseWh = " and (  " & StrWh & ")" & LeaveStr()
        Else
            ' With no field filters, only the leave group remains, and that group may itself be an
            ' empty string.
            CaseWh = LeaveStr()
        End If
        ''-----------------------------------------------------
        Me.Close()

    End Sub

    ''' <summary>
    ''' LoadLang runs first. The five OT captions are set afterwards in every language from TMsg and
    ''' LoginTime values.
    ''' </summary>
    Private Sub frmCaseShowDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()


        L1.Text = TMsg.โอที & " " & LoginTime.OT1
        L2.Text = TMsg.โอที & " " & LoginTime.OT2
        L3.Text = TMsg.โอที & " " & LoginTime.OT3
        L4.Text = TMsg.โอที & " " & LoginTime.OT4
        L5.Text = TMsg.โอที & " " & LoginTime.OT5
        ' The binding and LeaveStr both look up the table named TAM_ReportCase, so this call has
        ' to leave a table under that name in ds_.
        LoadTableMaster.TAM_ReportCase(ds_, 0)
        Me.gexTableL.SetDataBinding(ds_, "TAM_ReportCase")

    End Sub
    ''' <summary>
    ''' Builds the AND group from the grid rows the user checked, using each row's Where column as
    ''' ready-made SQL text.
    ''' </summary>
    Function LeaveStr() As String
        Dim i As Integer
        Me.gexTableL.Update()

        Dim DA_3 As DataView
        ' A separate DataView has its own row filter, so the filter applied here does not change
        ' which rows the grid shows.
        DA_3 = New DataView(ds_.Tables("TAM_ReportCase"))
        ' Keeps only rows whose ck column equals 1.
        DA_3.RowFilter = "ck=1"
        Dim TStr As String = ""
        ' Joins the checked conditions with OR. For two checked rows holding A and B, TStr ends as
        ' "  A or B".
        For i = 0 To DA_3.Count - 1
            If TStr <> "" Then
                TStr = TStr & " or " & DA_3.Item(i).Item("Where")
            Else
                TStr = "  " & DA_3.Item(i).Item("Where")
            End If
        Next
        ' Wraps the joined conditions as " and (  A or B)  ". When no row is checked, the result
        ' stays an empty string.
        If TStr <> "" Then TStr = " and (" & TStr & ")  "
        LeaveStr = TStr
    End Function

    ''' <summary>
    ''' Closes without assigning CaseWh, so the field keeps whatever value it held before.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub xgp2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles xgp2.Paint

    End Sub
End Class
