''' <summary>
''' Shows one person's leave balance for leave types 1 to 21 in the gexTime grid, with every amount
''' held in minutes and HP minutes counted as one day. On load, LoadLang sets English captions when
''' needed and LoadData does the rest. LoadData reads the company setup, resets drI/drD from the
''' yearly history through Cal_Leave, adds daily totals through AllLeave1 and AllLeave, then builds
''' and binds a table. PersonID, LeaveLevel, Lsummer, LOT and ck3G2S are read during load, so
''' callers must set them before showing the form.
''' </summary>
Public Class frmTotalLeave
    Public LeaveLevel As String
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Public PersonID As Integer

    ''' <summary>
    ''' Minutes per leave type, indexed 1 to 21, with index 0 unused: drI is leave taken without pay
    ''' cut and drD is leave taken with pay cut. Cal_Leave writes only 1 to 20, so entry 21 holds
    ''' only what AllLeave adds to it.
    ''' </summary>
    Dim drI(21) As Integer
    Dim drD(21) As Integer

    ''' <summary>
    ''' Minutes in one leave day. LoadData fills it when it is 0, and DayText divides by it.
    ''' </summary>
    Public HP As Integer
    Public L1 As String


    Public Lsummer As Double
    Public LOT As String
    Public Year_Leave4 As String
    Public dr1 As DataRow

    Public TypeProcessSalary As String = ""
    Public NameYear As String = ""
    Public ck3G2S As Boolean
    Public YearSummmer As String

    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            ' Labels 1 to 6 caption grid columns 1 to 6; labels 7 and 8 caption the two buttons.
            gexTime.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 1)
            gexTime.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 2)
            gexTime.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexTime.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 4)
            gexTime.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 5)
            gexTime.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Me.Name, 6)


            Button1.Text = LoginTime.Ck_Label(Me.Name, 7)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 8)

        End If

    End Sub
    Private Sub frmTotalLeave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()

        LoadData()

    End Sub
    ''' <summary>
    ''' Entitlement for leave type 21, in minutes. LOT in "h:mm" form gives h*60+mm, so "2:30" gives
    ''' 150. Any other LOT is read as days times HP, so "3" with HP 480 gives 1440. OT minutes since
    ''' T are then added. A parse error in LOT leaves the base at 0.
    ''' </summary>
    Public Function Cal_L21(ByVal T As Date) As Integer

        Dim ds0 As New DataSet
        Dim da0 As New Mydata(adoConn, "", "")
        Cal_L21 = 0

        Dim sT() As String
        Try
            If InStr(LOT, ":") > 0 Then
                sT = Split(LOT, ":")
                Cal_L21 = (Val(sT(0)) * 60 + Val(sT(1)))
            Else
                Cal_L21 = Cal_L21 + ((Val(LOT & "")) * HP)
            End If
        Catch ex As Exception

        End Try

        Try
            ds0.Tables("L21").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT SUM(OTH1) AS O1,SUM(OTH2) AS O2,SUM(OTH3) AS O3,SUM(OTH4) AS O4,SUM(OTH5) AS O5,SUM(OTH6) AS O6 " & _
                " FROM TAM_TimeDay Where Type_OT=1 and  WorkDay>='" & ConvertDate(T) & "' and  PersonID = " & Val(PersonID)
        da0.GetDataset(ds0, sqlStr, "L21", False)
        ' A SUM over no matching rows still returns one row of nulls. The & "" turns DBNull into
        ' "", and Val makes that 0.
        If ds0.Tables("L21").Rows.Count > 0 Then

            Try
                ds0.Tables("N").Clear()
            Catch ex As Exception

            End Try
            Dim OT1 As Boolean = False
            sqlStr = "SELECT   ShowStartLeave,Year_SumHistory  ,CKSumOT_LeaveOT FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da0.GetDataset(ds0, sqlStr, "N", False)
            If ds0.Tables("N").Rows.Count > 0 Then
                ' OT columns are weighted only when LoginTime.Type_LeaveOT is 1 and the company
                ' flag CKSumOT_LeaveOT is true. A flag that fails to convert leaves OT1 False,
                ' which selects the plain sum.
                If LoginTime.Type_LeaveOT = 1 Then
                    Try
                        OT1 = ds0.Tables("N").Rows(0)("CKSumOT_LeaveOT")
                    Catch ex As Exception

                    End Try

                End If
            End If

            If OT1 = True Then
                ' Each of O1 to O5 is multiplied by its LoginTime rate, so O1 = 120 with OT1 "1.5"
                ' adds 180. O6 is added unweighted, and the Double result is rounded into the
                ' Integer.
                Cal_L21 = Cal_L21 + (Val(ds0.Tables("L21").Rows(0)("O1") & "")) * Val(LoginTime.OT1)
                Cal_L21 = Cal_L21 + ((Val(ds0.Tables("L21").Rows(0)("O2") & ""))) * Val(LoginTime.OT2)
                Cal_L21 = Cal_L21 + ((Val(ds0.Tables("L21").Rows(0)("O3") & ""))) * Val(LoginTime.OT3)
                Cal_L21 = Cal_L21 + ((Val(ds0.Tables("L21").Rows(0)("O4") & ""))) * Val(LoginTime.OT4)
                Cal_L21 = Cal_L21 + ((Val(ds0.Tables("L21").Rows(0)("O5") & ""))) * Val(LoginTime.OT5)
                Cal_L21 = Cal_L21 + Val(ds0.Tables("L21").Rows(0)("O6") & "")
            Else
                Cal_L21 = Cal_L21 + Val(ds0.Tables("L21").Rows(0)("O1") & "") + Val(ds0.Tables("L21").Rows(0)("O2") & "") + Val(ds0.Tables("L21").Rows(0)("O3") & "") + Val(ds0.Tables("L21").Rows(0)("O4") & "") + Val(ds0.Tables("L21").Rows(0)("O5") & "") + Val(ds0.Tables("L21").Rows(0)("O6") & "")


            End If

        End If


    End Function
    ''' <summary>
    ''' Loads the TAP_LeaveHistory row for year Y, doubling quotes in Y. Only the first row is used.
    ''' If no row is found, types 1 to 20 are zeroed, so each LoadData starts from a clean base.
    ''' </summary>
    Public Sub Cal_Leave(ByVal Y As String)

        sqlStr = "SELECT TAP_LeaveHistory.* FROM TAP_LeaveHistory Where Year_='" & Replace(Y & "", "'", "''") & "' and  TAP_LeaveHistory.PersonID = " & Val(PersonID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "TAP_LeaveHistory", False)
        If ds_DataLoad.Tables("TAP_LeaveHistory").Rows.Count > 0 Then
            Dim dr As DataRow
            dr = ds_DataLoad.Tables("TAP_LeaveHistory").Rows(0)
            For I As Integer = 1 To 20
                ' Columns LeaveI1..LeaveI20 and LeaveD1..LeaveD20 must exist. Nulls become 0.
                drI(I) = Val(dr("LeaveI" & I) & "")
                drD(I) = Val(dr("LeaveD" & I) & "")
            Next
        Else
            For I As Integer = 1 To 20
                drI(I) = 0
                drD(I) = 0
            Next
        End If


    End Sub

    ''' <summary>
    ''' Adds, for leave types 2 to 21, the TAM_TimeDay sums since T. It runs one query per type, and
    ''' each query reuses the "Leave_Process" table.
    ''' </summary>
    Public Sub AllLeave(ByVal T As Date)

        Dim dr As DataRow
        For I As Integer = 2 To 21
            Try
                ' The table is cleared so that Rows(0) is this query's result and not a previous
                ' type's. On the first pass the table may not exist yet, and the Try absorbs that.
                ds_DataLoad.Tables("Leave_Process").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT sum(LeaveI" & I & ") as L" & I & ",sum(LeaveD" & I & ") as D" & I & "  FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(T) & "' and  PersonID = " & Val(PersonID)
            da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave_Process", False)

            If ds_DataLoad.Tables("Leave_Process").Rows.Count > 0 Then
                dr = ds_DataLoad.Tables("Leave_Process").Rows(0)
                drI(I) = drI(I) + Val(dr("L" & I) & "")
                drD(I) = drD(I) + Val(dr("D" & I) & "")
            End If

            ' Only for type 21, when LoginTime.TypeProcess is 257 and ck3G2S is set,
            ' Beforce_TimeOut_Cut minutes since T are added to drI(21). Any error skips that
            ' addition.
            If LoginTime.TypeProcess = 257 And I = 21 Then ''หักลา 3Gจ่าย2Sพิเศษ
                Try
                    If ck3G2S = True Then
                        Try
                            ds_DataLoad.Tables("ck21").Clear()
                        Catch ex As Exception

                        End Try
                        sqlStr = "SELECT sum(Beforce_TimeOut_Cut) as BF  FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(T) & "' and  PersonID = " & Val(PersonID)
                        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "ck21", False)

                        If ds_DataLoad.Tables("ck21").Rows.Count > 0 Then
                            drI(I) = Val(drI(I) & "") + Val(ds_DataLoad.Tables("ck21").Rows(0)("BF") & "")
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same accumulation as AllLeave but for leave type 1 only. It takes its own start date, which
    ''' LoadData passes as SumLeave1.
    ''' </summary>
    Public Sub AllLeave1(ByVal T As Date)
        Dim dr As DataRow
        Try
            ds_DataLoad.Tables("Leave_Process").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT sum(LeaveI1) as L1,sum(LeaveD1) as D1  FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(T) & "' and  PersonID = " & Val(PersonID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Leave_Process", False)
        If ds_DataLoad.Tables("Leave_Process").Rows.Count > 0 Then
            dr = ds_DataLoad.Tables("Leave_Process").Rows(0)
            drI(1) = drI(1) + Val(dr("L1") & "")
            drD(1) = drD(1) + Val(dr("D1") & "")
        End If

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the grid through frmPrintGrex as a modal dialog, headed by the form caption and the
    ''' current time.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Fprint As New frmPrintGrex
        Fprint.HStr_ = Me.Text & "    Print: " & Now()
        Fprint.Ojb = gexTime
        Fprint.ShowDialog()

    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow

    End Sub



    ''' <summary>
    ''' One row per leave type 1-21 for PersonID: entitlement, taken, remaining, taken with pay cut
    ''' (LeaveD) and without (LeaveI), shown as days and h:mm of HP minutes. Taken leave is the
    ''' history of the company's Year_SumHistory plus the days from the company's count start
    ''' (SumLeave1 for annual leave, SumleaveOther for the rest). Entitlement is Lsummer for annual
    ''' leave, Cal_L21 for leave type 21 and the TAM_ConfigLeave row of LeaveLevel for the others.
    ''' </summary>
    Sub LoadData()
        ' The default day length depends on the salary type: "M" takes HP_M and anything else
        ' takes HP_D.
        If HP = 0 Then HP = If(TypeProcessSalary = "M", LoginTime.HP_M, LoginTime.HP_D)
        ' Both start dates default to today when the setup row is missing or a date fails to
        ' convert. A failure on SumleaveOther still keeps an already converted SumLeave1 in T1.
        Dim T1 As Date = Now.Date, T2 As Date = Now.Date, Y As String = ""
        sqlStr = "SELECT SumLeave1, SumleaveOther, Year_SumHistory FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Setup", False)
        If ds_DataLoad.Tables("Setup").Rows.Count > 0 Then
            Try
                T1 = CDate(ds_DataLoad.Tables("Setup").Rows(0)("SumLeave1"))
                T2 = CDate(ds_DataLoad.Tables("Setup").Rows(0)("SumleaveOther"))
            Catch ex As Exception
            End Try
            Y = ds_DataLoad.Tables("Setup").Rows(0)("Year_SumHistory") & ""
        End If
        ' Order matters. Cal_Leave overwrites entries 1 to 20, and the two accumulators then add
        ' on top of it. Calling them first would have their totals wiped.
        Cal_Leave(Y)
        AllLeave1(T1)
        AllLeave(T2)
        ' An empty or non-numeric LeaveLevel becomes level 0.
        sqlStr = "SELECT * FROM TAM_ConfigLeave Where Leave_Level =" & Val(LeaveLevel & "") & " and ID_Company=" & LoginTime.ID_Company
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "Config", False)
        Dim tb As New DataTable("TotalLeave")
        tb.Columns.Add("ID_Leave", GetType(Integer))
        For Each c As String In New String() {"LeaveName", "Leave_", "Used", "Remain", "LeaveD", "LeaveI"}
            tb.Columns.Add(c, GetType(String))
        Next
        For i As Integer = 1 To 21
            Dim Total As Long
            If i = 1 Then
                ' Lsummer is taken as minutes and rounded to a whole number.
                Total = CLng(Lsummer)
            ElseIf i = 21 Then
                ' Type 21 entitlement counts OT from the same start date as the other non-annual
                ' types.
                Total = Cal_L21(T2)
            Else
                Total = 0
                ' A config row gives days, hours and minutes. LeaveD 2, LeaveH 3 and LeaveM 15
                ' with HP 480 gives 960+180+15 = 1155. A missing row means no entitlement.
                Dim dv As New DataView(ds_DataLoad.Tables("Config"), "ID_Leave=" & i, "", DataViewRowState.CurrentRows)
                If dv.Count > 0 Then Total = Val(dv(0)("LeaveD") & "") * HP + Val(dv(0)("LeaveH") & "") * 60 + Val(dv(0)("LeaveM") & "")
            End If
            ' Used is both kinds of leave taken. Remain can go below zero, and DayText shows it
            ' with a minus sign.
            Dim Used As Long = drI(i) + drD(i)
            tb.Rows.Add(i, LoginTime.Leave(i), DayText(Total), DayText(Used), DayText(Total - Used), DayText(drD(i)), DayText(drI(i)))
        Next
        gexTime.SetDataBinding(tb, "")
    End Sub

    ''' <summary>Minutes as "days วัน h:m" with HP minutes to the day; negative values keep the sign.</summary>
    Private Function DayText(ByVal kk As Long) As String
        ' Example with HP 480 and kk = -1155: 1155\480 = 2 days, and 1155 Mod 480 = 195, which
        ' gives 3:15. The result is "-2", the day word, then "3:15". Minutes are not zero-padded,
        ' so 65 minutes shows as 1:5.
        Dim s As String = If(kk < 0, "-", "")
        kk = Math.Abs(kk)
        Return s & (kk \ HP) & " " & TMsg.วัน & " " & ((kk Mod HP) \ 60) & ":" & ((kk Mod HP) Mod 60)
    End Function
End Class
