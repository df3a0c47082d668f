' Prepares the report form's filter controls and turns user selections into SQL and Crystal
' Reports formula text. Several subs place the period and date group boxes and reset their
' controls to today, month 1 or period 1. SaveCaseRunReport and LoadCaseRunReport keep the
' TmpSelect table of ds_ as an XML schema and data pair under the startup folder. The helpers
' return SQL fragments, leave-sum formulas or shift times for the caller to use. Group_ and
' _GGroup_AEC copy the _Group, _SGroup and _NGroup arrays into the named formula fields of the
' late-bound report object passed in.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Janus.Windows.GridEX
Imports Janus.Windows.CalendarCombo
Imports System.Data
Imports Janus.Windows.GridEX.EditControls
Imports System.Windows.Forms
Imports TimeAtt.clsUtility
Imports ClosedXML.Excel

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form


    Public Sub GroupYearPeriod()
        ' Fixed position 240,168, the same spot GroupDay1ccb uses for GroupBox2.
        Me.GroupBox4.Left = 240
        Me.GroupBox4.Top = 168
        Me.ccmYear.Value = Now
        Me.mccMonth.Value = 1
    End Sub
    Public Sub GroupYearPeriod2()
        Me.ccmYear1.Value = Now
        Me.mccMonth1.Value = 1
        Me.ccmPeriod1.Text = 1
        Me.ccmYear1.Visible = True
        Me.mccMonth1.Visible = True
        Me.ccmPeriod1.Visible = True
        Me.Label8.Visible = True
      
        Me.Label5.Visible = True
        Me.Label4.Visible = True
    End Sub
    Public Sub GroupDay()

        Me.GroupBox2.Left = 240
        ' Stacks GroupBox2 3 pixels below the bottom of GroupBox3, so it moves with that box's
        ' size.
        Me.GroupBox2.Top = Me.GroupBox3.Top + Me.GroupBox3.Height + 3
        Me.ccb1.Value = Now
        Me.ccb2.Value = Now
    End Sub

    Public Sub GroupDay1ccb()
        Me.GroupBox2.Left = 240
        Me.GroupBox2.Top = 168
        Me.ccb1.Value = Now
        Me.ccb2.Value = Now
        ' Hiding ccb2 leaves a single date, though it is still set to today.
        Me.ccb2.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Public Sub SaveCaseRunReport(ByVal FileName As String)

        Try
            ' MkDir throws when the folder already exists, and that error is swallowed, so
            ' repeated saves still work.
            MkDir(Application.StartupPath + "\TmpSelectReport")
        Catch ex As Exception
        End Try
        Dim ds_T As New DataSet
        ' The table is copied because a DataTable can belong to only one DataSet at a time.
        ds_T.Tables.Add(ds_.Tables("TmpSelect").Copy)
        ' The schema goes to "<FileName>S.xml" and the rows to "<FileName>T.xml", and
        ' LoadCaseRunReport expects the same pair of names.
        ds_T.WriteXmlSchema(Application.StartupPath + "\TmpSelectReport\" & FileName & "S.xml")
        ds_T.WriteXml(Application.StartupPath + "\TmpSelectReport\" & FileName & "T.xml")

    End Sub
    Public Sub LoadCaseRunReport(ByVal FileName As String)
        sqlStr = "SELECT   PNT_Person.personid as Tname FROM   PNT_Person Where PNT_Person.personid=0"
        da_Table.GetDataset(ds_Table, sqlStr, "DataLoadX", False)

        ' Drop-downs 1 and 2 are unbound first and then rebound to DataLoadX.
        gexLoanDetail.DropDowns(1).DataBindings.Clear()
        gexLoanDetail.DropDowns(1).SetDataBinding(ds_Table, "DataLoadX")


        gexLoanDetail.DropDowns(2).DataBindings.Clear()
        gexLoanDetail.DropDowns(2).SetDataBinding(ds_Table, "DataLoadX")

        Try
            ' The schema is read before the data so the columns take their saved types; a missing
            ' file or read error is ignored.
            ds_.ReadXmlSchema(Application.StartupPath + "\TmpSelectReport\" & FileName & "S.xml")

            ds_.ReadXml(Application.StartupPath + "\TmpSelectReport\" & FileName & "T.xml")
        Catch ex As Exception

        End Try

    End Sub


    Public Function ConMan(ByVal C As String) As String
        Dim CC() As String
        CC = Split(C, "+")
        Dim i As Integer
        Dim s As String = ""
        ' For "D1+I2" the result is "if {TAP_ALLLEAVE.TypeOT}='N' then {LeaveD1} + {LeaveI2} else
        ' 0", with the full field names. Matching is case-sensitive, and segments with any other
        ' first letter are dropped.
        For i = 0 To CC.Length - 1
            ' An empty segment, as from an empty C or a trailing "+", matches neither prefix.
            If CC(i).StartsWith("D", StringComparison.Ordinal) Then
                If s = "" Then
                    ' Mid from position 2 keeps everything after the letter, so "D12" becomes
                    ' LeaveD12.
                    s = " {TAP_ALLLEAVE.LeaveD" & Mid(CC(i), 2, CC(i).Length) & "} "
                Else
                    s = s & " + {TAP_ALLLEAVE.LeaveD" & Mid(CC(i), 2, CC(i).Length) & "} "
                End If
            End If
            If CC(i).StartsWith("I", StringComparison.Ordinal) Then
                If s = "" Then
                    s = " {TAP_ALLLEAVE.LeaveI" & Mid(CC(i), 2, CC(i).Length) & "} "
                Else
                    s = s & " + {TAP_ALLLEAVE.LeaveI" & Mid(CC(i), 2, CC(i).Length) & "} "
                End If
            End If
        Next

        ' With no matching segments the formula is the constant 0 rather than an empty expression.
        If s = "" Then
            s = "0"
        Else
            s = "   if {TAP_ALLLEAVE.TypeOT}='N' then   " & s & "   else  0  "
        End If

        Return s
    End Function


    Public Function GET_TimeShift(ByVal st As String) As String
        Dim c As String = ""
        Try
            ' On the first call "Sh" doesn't exist yet and Tables returns Nothing; the Try absorbs
            ' that error.
            ds_Table.Tables("Sh").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT     TimeIn, TimeOut " & _
                   "    FROM TAM_Shift " & _
                   " where  Shift_Code='" & Replace(st, "'", "''") & "' and ID_Company =" & LoginTime.ID_Company
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "Sh", False)

        If ds_Table.Tables("Sh").Rows.Count > 0 Then
            ' Only the first matching row is used, giving "TimeIn-TimeOut". No match returns an
            ' empty string.
            c = ds_Table.Tables("Sh").Rows(0)("TimeIn") & "-" & ds_Table.Tables("Sh").Rows(0)("TimeOut")
        End If
        Return c
    End Function

    Public Function CkShift(ByVal a As Array, ByVal i As Integer) As Boolean
        Dim tr As Boolean = True
        Dim fl As Boolean = False
        Dim s As Boolean = True
        Dim j As Integer
        ' Returns False if a(i) equals any of a(1)..a(i-1); a(0) is not compared. For i below 2
        ' the loop doesn't run and the result is True. Example: a(1)="A", a(3)="A", i=3 gives
        ' False.
        For j = 2 To i

            If a(i) <> a(j - 1) Then
                s = s And tr
            Else
                s = s And fl
            End If
        Next
        Return s
    End Function


    

    Public Function empType() As String


        Dim s1 As String = ""
        Dim rs As DataRow
        ' Only rows whose CK is True take part. IDs 1 and 3 give " and (  PNT_Person.EmpTypeID= 1
        ' or PNT_Person.EmpTypeID= 3) ".
        For Each rs In ds_.Tables("PNM_EmpType").Rows
            If rs.Item("CK") = True Then
                If s1 = "" Then
                    s1 = " PNT_Person.EmpTypeID= " & rs.Item("EmpTypeID")
                Else
                    s1 = s1 & " or PNT_Person.EmpTypeID= " & rs.Item("EmpTypeID")
                End If
            End If
        Next
        ' With nothing checked the result is empty, so the caller's WHERE is left unfiltered by
        ' type.
        If s1 <> "" Then
            s1 = " and ( " & s1 & ") "
        End If

        Return s1
    End Function

    Public Sub Group_(ByVal fr As Object)
        ' fr is late-bound, so a report without one of these formula names fails only at run time.
        fr._ReportFile.DataDefinition.FormulaFields("_Group1").Text = _Group(1)
        fr._ReportFile.DataDefinition.FormulaFields("_Group2").Text = _Group(2)
        fr._ReportFile.DataDefinition.FormulaFields("_Group3").Text = _Group(3)


        fr._ReportFile.DataDefinition.FormulaFields("_SGroup2").Text = _SGroup(2)
        fr._ReportFile.DataDefinition.FormulaFields("_SGroup3").Text = _SGroup(3)

        fr._ReportFile.DataDefinition.FormulaFields("_NGroup1").Text = _NGroup(1)
        fr._ReportFile.DataDefinition.FormulaFields("_NGroup2").Text = _NGroup(2)
        fr._ReportFile.DataDefinition.FormulaFields("_NGroup3").Text = _NGroup(3)

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New FrmGroupReport

        f.ShowDialog()
        ' Runs only after the modal dialog returns.
        Me.LoadTableMaster.TAM_GroupReport(Me.ds_Table, Me.da_Table)
    End Sub

    Public Sub _GGroup_AEC(ByVal fr As Object)
        ' RadioButton2 chooses CompanyE over Company_Name for the company caption.
        If RadioButton2.Checked Then
            fr._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.CompanyE & "'"
        Else
            fr._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        End If

        ' The "'' & " prefix makes each group formula a string concatenation, so the result is
        ' text.
        fr._ReportFile.DataDefinition.FormulaFields("_Group1").Text = "'' & " & _Group(1) & ""
        ' An empty _Group(2) makes levels 2 and 3 repeat level 1. An empty _Group(3) makes level 3
        ' repeat level 2.
        If _Group(2) = "" Then
            fr._ReportFile.DataDefinition.FormulaFields("_Group2").Text = "'' & " & _Group(1) & ""
            fr._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "'' & " & _Group(1) & ""

        Else
            fr._ReportFile.DataDefinition.FormulaFields("_Group2").Text = "'' & " & _Group(2) & ""
            If _Group(3) = "" Then
                fr._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "'' & " & _Group(2) & ""
            Else
                fr._ReportFile.DataDefinition.FormulaFields("_Group3").Text = "'' & " & _Group(3) & ""
            End If

        End If

        fr._ReportFile.DataDefinition.FormulaFields("_SGroup2").Text = "" & _SGroup(2) & ""
        fr._ReportFile.DataDefinition.FormulaFields("_SGroup3").Text = "" & _SGroup(3) & ""

        fr._ReportFile.DataDefinition.FormulaFields("_NGroup1").Text = "" & _NGroup(1) & ""
        fr._ReportFile.DataDefinition.FormulaFields("_NGroup2").Text = "" & _NGroup(2) & ""
        fr._ReportFile.DataDefinition.FormulaFields("_NGroup3").Text = "" & _NGroup(3) & ""

        ' _TorE is quoted as a string literal, while NEmp below is inserted without quotes.
        fr._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" & _TorE & "'"

        fr._ReportFile.DataDefinition.FormulaFields("NEmp").Text = "" & NEmp & ""

    End Sub
End Class
