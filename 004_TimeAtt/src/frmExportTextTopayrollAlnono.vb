' Exports one month and period of time-sheet figures for the logged-in company to comma-separated
' text files. Button1 runs a joined query into the shared dataset and writes one line per person
' to the file named in TextBox1, then opens that file in Notepad. It then writes Special1 to
' Special4 and Diligen.txt into the same folder. On load the month list is filled into the same
' dataset and bound to the month selector, and Button1 needs a month to be chosen.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data
Imports System.Text

Public Class frmExportTextTopayrollAlnono
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' One dataset is shared by all queries on the form. It holds the month list, the time-sheet
    ''' rows and the diligent rows as separate named tables.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dr As DataRow
        ' These checks run before any stream is opened, so a missing month or period creates no
        ' file at all.
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If
        Dim filename As String = TextBox1.Text
        ' FileMode.Create overwrites an existing file with the same name.
        Dim fs As New FileStream(filename, FileMode.Create, FileAccess.Write, FileShare.Read)


        ' Encoding.Default writes the text in the system's ANSI code page, not UTF-8.
        Dim sW As New StreamWriter(fs, System.Text.Encoding.Default)

        ' The year comes from the date's Year part. The period goes through Val, so "2" and "2 xx"
        ' both give 2.
        sqlStr = " SELECT  TAP_TimeSheet.*, PNM_Initial.InitialT, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, COM_Company.Company_Code, PNT_Person.TypeProcessSalary FROM   PNT_Person INNER JOIN   PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID INNER JOIN    COM_Company ON PNT_Person.CompanyID = COM_Company.ID_Company   INNER Join TAP_TimeSheet ON  PNT_Person.PersonID =  TAP_TimeSheet.PersonID  Where       TAP_TimeSheet.TSYear='" & ccmYear.Value.Year & "'  and   TAP_TimeSheet.TSMonth='" & mccMonth.Value & "'  and  TAP_TimeSheet.TSPeriod='" & Val(ccmPeriod.Text) & "' and   COM_Company.ID_Company= " & M_Declared.LoginTime.ID_Company

        ' The joined time-sheet rows are stored in a table named "PNT_Person", which later code
        ' reads by that name.
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        For Each dr In ds_Table.Tables("PNT_Person").Rows
            Dim strText As String = ""
            ' The column order here is fixed. Each numeric field uses Val(x & ""), which turns
            ' DBNull into "" and then into 0, so a null LateM is written as 0.
            strText = dr("PersonCode")
            strText &= "," & Val(dr("TSMonth") & "")
            strText &= "," & Val(dr("TSPeriod") & "")

            strText &= "," & Val(dr("WorkD") & "")
            strText &= "," & Val(dr("WorkH") & "")
            strText &= "," & Val(dr("WorkM") & "")

            strText &= "," & Val(dr("LateH") & "")
            strText &= "," & Val(dr("LateM") & "")
            strText &= "," & Val(dr("LateB") & "")

            strText &= "," & Val(dr("EarlyH") & "")
            strText &= "," & Val(dr("EarlyM") & "")
            strText &= "," & Val(dr("EarlyB") & "")

            strText &= "," & Val(dr("AbsentD") & "")
            strText &= "," & Val(dr("AbsentH") & "")
            strText &= "," & Val(dr("AbsentM") & "")
            strText &= "," & Val(dr("AbsentB") & "")

            strText &= "," & Val(dr("LeaveDD") & "")
            strText &= "," & Val(dr("LeaveDH") & "")
            strText &= "," & Val(dr("LeaveDM") & "")

            strText &= "," & Val(dr("ShiftN") & "")
            strText &= "," & Val(dr("FoodN") & "")

            strText &= "," & Val(dr("OT1N_H") & "")
            strText &= "," & Val(dr("OT1N_M") & "")
            strText &= "," & Val(dr("OT1N_B") & "")

            strText &= "," & Val(dr("OT2N_H") & "")
            strText &= "," & Val(dr("OT2N_M") & "")
            strText &= "," & Val(dr("OT2N_B") & "")

            strText &= "," & Val(dr("OT3N_H") & "")
            strText &= "," & Val(dr("OT3N_M") & "")
            strText &= "," & Val(dr("OT3N_B") & "")

            strText &= "," & Val(dr("OT4N_H") & "")
            strText &= "," & Val(dr("OT4N_M") & "")
            strText &= "," & Val(dr("OT4N_B") & "")

            strText &= "," & Val(dr("OT5N_H") & "")
            strText &= "," & Val(dr("OT5N_M") & "")
            strText &= "," & Val(dr("OT5N_B") & "")

            strText &= "," & Val(dr("WorkB") & "")
            strText &= "," & Val(dr("LeaveDB") & "")

            strText &= "," & Val(dr("LeaveID") & "")
            strText &= "," & Val(dr("LeaveIH") & "")
            strText &= "," & Val(dr("LeaveIM") & "")
            strText &= "," & Val(dr("HolidayPay") & "")

            ' Four constant zeros keep the later name and company columns at fixed positions.
            strText &= "," & "0"
            strText &= "," & "0"
            strText &= "," & "0"
            strText &= "," & "0"

            ' The text columns are written as stored, without Val, so a null value prints as an
            ' empty field.
            strText &= "," & dr("InitialT") & ""
            strText &= "," & dr("FnameT") & ""
            strText &= "," & dr("LnameT") & ""
            strText &= "," & dr("Company_Code") & ""
            sW.WriteLine(strText)
        Next dr

        sW.Close()
        fs.Close()
        ' Notepad is started only after the writer and stream are closed, so the file content is
        ' already flushed.
        Process.Start("notepad.exe", filename)

        '******************************************Special****************************

        Try


            ' The extra files go into the directory of the main export file.
            Dim fiInfo1 As New System.IO.FileInfo(TextBox1.Text)

            Dim numberk As Integer = 1
            Dim w_main_path As String
            ' numberk runs from 1 to 4. This writes Special1.Txt to Special4.Txt, each from column
            ' Special1 to Special4 of the same rows, and each ends with a "*" line.
            Do While numberk <= 4
                w_main_path = fiInfo1.DirectoryName & "\Special" & numberk & ".Txt"
                fs = New IO.FileStream(w_main_path, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
                Dim sW1 As New StreamWriter(fs, System.Text.Encoding.Default)
                For Each dr In ds_Table.Tables("PNT_Person").Rows
                    Dim strText As String = ""
                    strText = dr("PersonCode")
                    ' The special value is concatenated without Val, so a null value gives an
                    ' empty field after the comma.
                    strText &= "," & dr("Special" & numberk)
                    sW1.WriteLine(strText)
                Next dr
                sW1.WriteLine("*")
                sW1.Close()
                fs.Close()
                numberk = numberk + 1
            Loop

        Catch er As Exception
            ' Any error is shown in a message box, and execution still goes on to the diligent
            ' export below.
            fs.Close()
            MsgBox(er.Message)

        End Try

        Try
            ' Clearing removes rows left from an earlier click so they do not pile up. On the
            ' first click the table does not exist yet, and the empty Catch absorbs that error.
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Only rows with B_Diligent greater than 0 are selected. Month, year and period are
        ' compared here as unquoted numbers.
        sqlStr = " SELECT  TAP_Diligent.*,  PNT_Person.PersonCode  FROM  PNT_Person INNER JOIN TAP_Diligent ON  PNT_Person.PersonID = TAP_Diligent.PersonID   Where   TAP_Diligent.B_Diligent   >0 and    TAP_Diligent.Diligent_Month =" & mccMonth.Value & "  and  TAP_Diligent.Diligent_Year  =" & ccmYear.Value.Year & "   and TAP_Diligent.Diligent_Period =" & Val(ccmPeriod.Text) & "  and   PNT_Person.CompanyID = " & M_Declared.LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_EmpDiligent", False)

        Dim fiInfo As New System.IO.FileInfo(TextBox1.Text)


        ' Diligen.txt is written into the same folder and uses the same "*" end marker as the
        ' Special files.
        Dim fs1 As New IO.FileStream(fiInfo.DirectoryName & "\Diligen.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim sW2 As New StreamWriter(fs1, System.Text.Encoding.Default)
        For Each dr In ds_Table.Tables("TAP_EmpDiligent").Rows
            Dim strText As String = ""
            strText = dr("PersonCode")
            strText &= "," & dr("B_Diligent")
            sW2.WriteLine(strText)
        Next dr
        sW2.WriteLine("*")
        sW2.Close()
        fs1.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmExportTextTopayrollAlnono_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The year defaults to the current date.
        ccmYear.Value = Now
        ' The month table has to be filled before binding, because SetDataBinding refers to the
        ' "TAM_Month" table in ds_Table.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
    End Sub
End Class
