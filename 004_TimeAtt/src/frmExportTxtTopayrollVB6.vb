' Exports a company's time-sheet totals for a chosen year, month and period, either as a
' comma-separated text file or as an XML data set with its schema. The caller sets case_ before
' the form loads. A value of 1 runs the text export at once on load and again on Save. Any other
' value sets up the XML export, with "c:" as the default target. Both exports run the same person,
' company and time-sheet query into the shared ds_Table. That data set also holds the month list
' bound to the month picker, and the diligence table that CalDili refills for each exported row.
Imports System.IO

Public Class frmExportTxtTopayrollVB6
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public case_ As Integer
    ''' <summary>
    ''' Only switches captions when Lang is "E"; otherwise the designer captions stay.
    ''' </summary>
    Sub TorE()

        If Lang = "E" Then
            Button1.Text = "Save"
            Button2.Text = "Close"
            GroupBox2.Text = "Select Month/Period"
            Label11.Text = TMsg.ปี
            Label10.Text = TMsg.เดือน
            Label12.Text = TMsg.งวด
            Label1.Text = "Path"
        End If

    End Sub

    ''' <summary>
    ''' Writes one comma-separated line per time-sheet row to the path in TextBox1, then opens the
    ''' file in Notepad; a blank month or period returns before any file is touched.
    ''' </summary>
    Sub EX1()
        Dim myr1 As DataRow
        Dim Fname, L1, L2 As String
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If
        Fname = TextBox1.Text
        Dim IOFileObject As System.IO.FileStream
        ' FileMode.Create replaces any existing file, and it happens before the query runs, so a
        ' failing query leaves an empty file behind.
        IOFileObject = New System.IO.FileStream(Fname, FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim Mystreamwriter As StreamWriter
        ' Encoding.Default writes text in the system's ANSI code page.
        Mystreamwriter = New StreamWriter(IOFileObject, System.Text.Encoding.Default)
        Try
            ' Rows are limited to the logged-in company; the period text goes through Val, so "2"
            ' and "2 " both filter on 2.
            sqlStr = " SELECT  TAP_TimeSheet.*, PNM_Initial.InitialT, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, COM_Company.Company_Code, PNT_Person.TypeProcessSalary FROM   PNT_Person INNER JOIN   PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN    COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company   INNER Join TAP_TimeSheet ON  PNT_Person.PersonID =  TAP_TimeSheet.PersonID  Where       TAP_TimeSheet.TSYear='" & ccmYear.Value.Year & "'  and   TAP_TimeSheet.TSMonth='" & mccMonth.Value & "'  and  TAP_TimeSheet.TSPeriod='" & Val(ccmPeriod.Text) & "' and   COM_Company.ID_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
            For Each myr1 In ds_Table.Tables("PNT_Person").Rows
                ' Column order is fixed and positional: code, month, period, worked, late, early,
                ' absent, leave, shift, food, four OT groups, LeaveI fields, diligence. Each Val(x
                ' & "") turns DBNull into "" and then 0, so a null LateM writes 0.
                L2 = ""
                L2 = myr1("PersonCode")
                L2 = L2 & "," & Val(myr1("TSMonth") & "")
                L2 = L2 & "," & Val(myr1("TSPeriod") & "")
                L2 = L2 & "," & Val(myr1("WorkD") & "")
                L2 = L2 & "," & Val(myr1("WorkH") & "")
                L2 = L2 & "," & Val(myr1("WorkM") & "")

                L2 = L2 & "," & Val(myr1("LateH") & "")
                L2 = L2 & "," & Val(myr1("LateM") & "")
                L2 = L2 & "," & Val(myr1("LateB") & "")

                L2 = L2 & "," & Val(myr1("EarlyH") & "")
                L2 = L2 & "," & Val(myr1("EarlyM") & "")
                L2 = L2 & "," & Val(myr1("EarlyB") & "")

                L2 = L2 & "," & Val(myr1("AbsentD") & "")
                L2 = L2 & "," & Val(myr1("AbsentH") & "")
                L2 = L2 & "," & Val(myr1("AbsentM") & "")
                L2 = L2 & "," & Val(myr1("AbsentB") & "")

                L2 = L2 & "," & Val(myr1("LeaveDD") & "")
                L2 = L2 & "," & Val(myr1("LeaveDH") & "")
                L2 = L2 & "," & Val(myr1("LeaveDM") & "")

                ' The + additions are evaluated before the &, so the sum is written as one number:
                ' ShiftN 2, ShiftOT 1 and ShiftOVOT 0 give ",3".
                L2 = L2 & "," & Val(myr1("ShiftN") & "") + Val(myr1("ShiftOT") & "") + Val(myr1("ShiftOVOT") & "")
                ' Food total also adds Special1 into the same column.
                L2 = L2 & "," & Val(myr1("FoodN") & "") + Val(myr1("FoodOT") & "") + Val(myr1("FoodOVOT") & "") + Val(myr1("Special1") & "")
                L2 = L2 & "," & Val(myr1("OT1N_H") & "")
                L2 = L2 & "," & Val(myr1("OT1N_M") & "")
                L2 = L2 & "," & Val(myr1("OT1N_B") & "")

                L2 = L2 & "," & Val(myr1("OT2N_H") & "")
                L2 = L2 & "," & Val(myr1("OT2N_M") & "")
                L2 = L2 & "," & Val(myr1("OT2N_B") & "")

                L2 = L2 & "," & Val(myr1("OT3N_H") & "")
                L2 = L2 & "," & Val(myr1("OT3N_M") & "")
                L2 = L2 & "," & Val(myr1("OT3N_B") & "")

                L2 = L2 & "," & Val(myr1("OT5N_H") & "")
                L2 = L2 & "," & Val(myr1("OT5N_M") & "")
                L2 = L2 & "," & Val(myr1("OT5N_B") & "")

                L2 = L2 & "," & Val(myr1("LeaveID") & "")
                L2 = L2 & "," & Val(myr1("LeaveIH") & "")
                L2 = L2 & "," & Val(myr1("LeaveIM") & "")

                ' Runs a separate diligence query for every exported row.
                L2 = L2 & "," & CalDili(myr1("Personid"))

                Mystreamwriter.WriteLine(L2)
            Next
        Finally
            ' The writer is closed before the underlying stream. An exception still propagates
            ' after closing, so Notepad opens only after a complete write.
            Mystreamwriter.Close()
            IOFileObject.Close()
        End Try
        System.Diagnostics.Process.Start("notepad.exe", Fname)
    End Sub
    ''' <summary>
    ''' Writes the whole ds_Table, including the month list table loaded on form load, not just the
    ''' time-sheet rows.
    ''' </summary>
    Sub EX2()
        Dim myr1 As DataRow
        Dim Fname, L1, L2 As String
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If

        sqlStr = " SELECT  TAP_TimeSheet.*, PNM_Initial.InitialT, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, COM_Company.Company_Code, PNT_Person.TypeProcessSalary FROM   PNT_Person INNER JOIN   PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN    COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company   INNER Join TAP_TimeSheet ON  PNT_Person.PersonID =  TAP_TimeSheet.PersonID  Where       TAP_TimeSheet.TSYear='" & ccmYear.Value.Year & "'  and   TAP_TimeSheet.TSMonth='" & mccMonth.Value & "'  and  TAP_TimeSheet.TSPeriod='" & Val(ccmPeriod.Text) & "' and   COM_Company.ID_Company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        ' The file name is appended directly to TextBox1, so the text needs a trailing separator;
        ' the default "c:" yields "c:TAP_TimeSheet.xml", which Windows resolves against the
        ' current directory on drive C.
        ds_Table.WriteXml(TextBox1.Text & "TAP_TimeSheet.xml")
        ds_Table.WriteXmlSchema(TextBox1.Text & "TAP_TimeSheetSchema.xml")
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If case_ = 1 Then
            Call EX1()
        Else
            Call EX2()
        End If
    End Sub
    ''' <summary>
    ''' Returns B_Diligent from the first TAP_Diligent row matching the person and the selected
    ''' year, month and period, or 0 when there is none.
    ''' </summary>
    Public Function CalDili(ByVal Personid As Double) As Double
        Try
            ' Clearing drops the previous person's rows so Rows(0) belongs to this person; on the
            ' first call the table does not exist yet, and the exception is swallowed.
            Me.ds_Table.Tables("TAP_EmpDiligent").Clear()

            Reset()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  TAP_Diligent.B_Diligent   FROM  TAP_Diligent    Where   TAP_Diligent.personid =" & Personid & " and    TAP_Diligent.Diligent_Month =" & mccMonth.Value & "  and  TAP_Diligent.Diligent_Year  =" & ccmYear.Value.Year & "   and TAP_Diligent.Diligent_Period =" & Val(ccmPeriod.Text)
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_EmpDiligent", False)
        If ds_Table.Tables("TAP_EmpDiligent").Rows.Count > 0 Then
            Return Val(Me.ds_Table.Tables("TAP_EmpDiligent").Rows(0).Item("B_Diligent") & "")
        Else
            Return 0

        End If
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The year is set and the month list bound before EX1 can run, so the query has values to
    ''' filter on.
    ''' </summary>
    Private Sub frmExportTextTopayrollAlnono_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call TorE()
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        If case_ = 1 Then
            Call EX1()
        Else
            Me.Text = "Export Time"
            TextBox1.Text = "c:"
            Label2.Visible = True
            Label3.Visible = True
        End If
    End Sub
End Class
