' Builds the result layout for the benefit form. It reloads the company list joined with each
' company's configured percentage, then defines matching columns on the gexPerson grid and on a
' new DataTable that is added to DsTmp. Fixed person and absence columns come first, then two
' columns per company in the query's order, then total, reduce, bonus and date columns. Grid
' columns reach their values through DataMember names, so each grid column pairs with a DataTable
' column of the same name. The DataTable also holds PersonID, which has no grid column.
Imports System.Data.OleDb
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports FileHelpers

Partial Public Class frmBenefitBrilanix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds columns only and creates no rows, so every DataRow later put into the "Data" table is
    ''' shaped by the names and types set here.
    ''' </summary>
    Sub CrateTable()


        ''Tao bang trung gian
        Try
            ' When ds_Table has no "COM_Company" table yet, this lookup yields Nothing and Clear
            ' throws. The empty Catch swallows that, and FileSystem.Reset below is then skipped on
            ' that call. Otherwise it empties the rows from an earlier load before the query is
            ' read into the same table.
            ds_Table.Tables("COM_Company").Clear()
            ' Closes any files this application opened through the Visual Basic FileOpen functions
            ' before the setup continues.
            FileSystem.Reset()

        Catch ex As Exception

        End Try

        ' Because of the inner join, only companies that have a row in TAM_ConfigPerCenBrilanix
        ' are returned. Order_ fixes the left-to-right order of the per-company column pairs built
        ' in the loop below, and P_Cen is carried along to become each pair's tag.
        sqlStr = " SELECT  COM_Company.* , TAM_ConfigPerCenBrilanix.P_Cen" & _
                 " FROM   COM_Company INNER JOIN  TAM_ConfigPerCenBrilanix ON COM_Company.ID_Company = TAM_ConfigPerCenBrilanix.ID_Company" & _
                 " order by TAM_ConfigPerCenBrilanix.Order_"

        ' Loads the query result into the "COM_Company" table of ds_Table, which the loop below
        ' reads row by row.
        da_Table.GetDataset(ds_Table, sqlStr, "COM_Company", False)

        ' Any exception from here on, such as a duplicate column key, stops the setup at that
        ' point and is shown in a message box. This method expects a grid and a DsTmp that have
        ' not been set up yet.
        Try

            ' Each grid column binds by DataMember to the DataTable column of the same name
            ' created further down, so a name changed in one place must change in the other too.
            gexPerson.Tables(0).Columns.Add("Company")
            gexPerson.Tables(0).Columns("Company").Caption = "Company"
            gexPerson.Tables(0).Columns("Company").DataMember = "Company"

            gexPerson.Tables(0).Columns.Add("Personcode")
            gexPerson.Tables(0).Columns("Personcode").Caption = "Code"
            gexPerson.Tables(0).Columns("Personcode").DataMember = "Personcode"
            gexPerson.Tables(0).Columns("Personcode").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("Name")
            gexPerson.Tables(0).Columns("Name").Caption = "Name"
            gexPerson.Tables(0).Columns("Name").DataMember = "Name"


            gexPerson.Tables(0).Columns.Add("DateS")
            gexPerson.Tables(0).Columns("DateS").Caption = "Join Date"
            gexPerson.Tables(0).Columns("DateS").DataMember = "DateS"
            ' Shows Join Date as a two-digit day, an abbreviated month name and a four-digit year,
            ' separated by slashes.
            gexPerson.Tables(0).Columns("DateS").FormatString = "dd/MMM/yyyy"

            gexPerson.Tables(0).Columns.Add("Salary")
            gexPerson.Tables(0).Columns("Salary").Caption = "Salary"
            gexPerson.Tables(0).Columns("Salary").DataMember = "Salary"
            ' Salary, Age and %Age are made read-only in the grid, while Company, Code, Name, Join
            ' Date and % Company keep the grid's default edit setting.
            gexPerson.Tables(0).Columns("Salary").EditType = EditType.NoEdit

            gexPerson.Tables(0).Columns.Add("Age")
            gexPerson.Tables(0).Columns("Age").Caption = "Age(Day)"
            gexPerson.Tables(0).Columns("Age").DataMember = "Age"
            gexPerson.Tables(0).Columns("Age").Width = 30
            gexPerson.Tables(0).Columns("Age").EditType = EditType.NoEdit

            ' The grid key "%Age" includes the percent sign and matches the DataTable column of
            ' that exact name.
            gexPerson.Tables(0).Columns.Add("%Age")
            gexPerson.Tables(0).Columns("%Age").Caption = "%Age"
            gexPerson.Tables(0).Columns("%Age").DataMember = "%Age"
            gexPerson.Tables(0).Columns("%Age").EditType = EditType.NoEdit

            ' The grid shows Percen here, next to %Age, although its DataTable column is only
            ' added after Bonus. Binding is by name, so the DataTable position does not decide the
            ' grid order.
            gexPerson.Tables(0).Columns.Add("Percen")
            gexPerson.Tables(0).Columns("Percen").Caption = "% Company"
            gexPerson.Tables(0).Columns("Percen").DataMember = "Percen"

            ' *********Day out***********
            gexPerson.Tables(0).Columns.Add("Late")
            ' The absence columns from Late to Behave share a narrow width of 40 and the text
            ' column type in the grid, while their DataTable columns below are typed Double.
            gexPerson.Tables(0).Columns("Late").Caption = "Late"
            gexPerson.Tables(0).Columns("Late").DataMember = "Late"
            gexPerson.Tables(0).Columns("Late").Width = 40
            gexPerson.Tables(0).Columns("Late").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("ABS")
            gexPerson.Tables(0).Columns("ABS").Caption = "ABS"
            gexPerson.Tables(0).Columns("ABS").DataMember = "ABS"
            gexPerson.Tables(0).Columns("ABS").Width = 40
            gexPerson.Tables(0).Columns("ABS").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("Stop")
            gexPerson.Tables(0).Columns("Stop").Caption = "Stop"
            gexPerson.Tables(0).Columns("Stop").DataMember = "Stop"
            gexPerson.Tables(0).Columns("Stop").Width = 40
            gexPerson.Tables(0).Columns("Stop").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("W/O")
            gexPerson.Tables(0).Columns("W/O").Caption = "W/O"
            gexPerson.Tables(0).Columns("W/O").DataMember = "W/O"
            gexPerson.Tables(0).Columns("W/O").Width = 40
            gexPerson.Tables(0).Columns("W/O").ColumnType = ColumnType.Text


            gexPerson.Tables(0).Columns.Add("Mill")
            gexPerson.Tables(0).Columns("Mill").Caption = "Mill"
            gexPerson.Tables(0).Columns("Mill").DataMember = "Mill"
            gexPerson.Tables(0).Columns("Mill").Width = 40
            gexPerson.Tables(0).Columns("Mill").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("OFF")
            gexPerson.Tables(0).Columns("OFF").Caption = "OFF"
            gexPerson.Tables(0).Columns("OFF").DataMember = "OFF"
            gexPerson.Tables(0).Columns("OFF").Width = 40
            gexPerson.Tables(0).Columns("OFF").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("Forg")
            gexPerson.Tables(0).Columns("Forg").Caption = "Forg"
            gexPerson.Tables(0).Columns("Forg").DataMember = "Forg"
            gexPerson.Tables(0).Columns("Forg").Width = 40
            gexPerson.Tables(0).Columns("Forg").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("Vac")
            gexPerson.Tables(0).Columns("Vac").Caption = "Vac"
            gexPerson.Tables(0).Columns("Vac").DataMember = "Vac"
            gexPerson.Tables(0).Columns("Vac").Width = 40
            gexPerson.Tables(0).Columns("Vac").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("Sick")
            gexPerson.Tables(0).Columns("Sick").Caption = "Sick"
            gexPerson.Tables(0).Columns("Sick").DataMember = "Sick"
            gexPerson.Tables(0).Columns("Sick").Width = 40
            gexPerson.Tables(0).Columns("Sick").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("Extra")
            gexPerson.Tables(0).Columns("Extra").Caption = "Extra"
            gexPerson.Tables(0).Columns("Extra").DataMember = "Extra"
            gexPerson.Tables(0).Columns("Extra").Width = 40
            gexPerson.Tables(0).Columns("Extra").ColumnType = ColumnType.Text

            gexPerson.Tables(0).Columns.Add("Behave")
            gexPerson.Tables(0).Columns("Behave").Caption = "Behave"
            gexPerson.Tables(0).Columns("Behave").DataMember = "Behave"
            gexPerson.Tables(0).Columns("Behave").Width = 40
            gexPerson.Tables(0).Columns("Behave").ColumnType = ColumnType.Text


            ' "Data" is the name under which this table is added to DsTmp at the end.
            Dim TmpData As DataTable = New DataTable
            TmpData.TableName = "Data"


            ' PersonID has no grid column, so it travels with each row without being displayed.
            TmpData.Columns.Add(New DataColumn("PersonID", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Personcode", GetType(String)))
            TmpData.Columns.Add(New DataColumn("Company", GetType(String)))

1:          TmpData.Columns.Add(New DataColumn("Name", GetType(String)))
            TmpData.Columns.Add(New DataColumn("DateS", GetType(Date)))
            TmpData.Columns.Add(New DataColumn("Salary", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Age", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("%Age", GetType(Double)))
            'Day out


            TmpData.Columns.Add(New DataColumn("Late", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("ABS", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Stop", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("W/O", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Mill", GetType(Double)))

            TmpData.Columns.Add(New DataColumn("OFF", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Forg", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Vac", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Sick", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Extra", GetType(Double)))
            TmpData.Columns.Add(New DataColumn("Behave", GetType(Double)))

            ' For each company row, in Order_ order, two Double columns are added to both the
            ' DataTable and the grid: one named by Company_Code and one with "_M" appended. For
            ' example, a company coded A with P_Cen 30 yields column A (width 55, summed) and
            ' column A_M (width 20, read-only, tag "30").
            For Each r4 As DataRow In ds_Table.Tables("COM_Company").Rows
                ' Company_Code is used as-is for a column name, so it must differ from every fixed
                ' name above, such as Late or Salary. It must also differ from any other code plus
                ' "_M": with codes X and X_M, the second row's first column X_M collides with the
                ' X_M already added for X.
                TmpData.Columns.Add(New DataColumn(r4("Company_Code"), GetType(Double)))
                gexPerson.Tables(0).Columns.Add(r4("Company_Code"))
                gexPerson.Tables(0).Columns(r4("Company_Code")).Caption = r4("Company_Code")
                gexPerson.Tables(0).Columns(r4("Company_Code")).DataMember = r4("Company_Code")
                gexPerson.Tables(0).Columns(r4("Company_Code")).width = 55
                ' Sum makes the grid total this company's values over the rows wherever the grid
                ' displays totals.
                gexPerson.Tables(0).Columns(r4("Company_Code")).AggregateFunction = AggregateFunction.Sum


                TmpData.Columns.Add(New DataColumn(r4("Company_Code") & "_M", GetType(Double)))


                gexPerson.Tables(0).Columns.Add(r4("Company_Code") & "_M")
                gexPerson.Tables(0).Columns(r4("Company_Code") & "_M").Caption = r4("Company_Code") & "_M"
                gexPerson.Tables(0).Columns(r4("Company_Code") & "_M").DataMember = r4("Company_Code") & "_M"
                gexPerson.Tables(0).Columns(r4("Company_Code") & "_M").EditType = EditType.NoEdit
                ' Appending an empty string turns P_Cen into text for the tag, and a null P_Cen
                ' becomes an empty tag.
                gexPerson.Tables(0).Columns(r4("Company_Code") & "_M").tag = r4("P_Cen") & ""
                gexPerson.Tables(0).Columns(r4("Company_Code") & "_M").width = 20

            Next
            ' Total2, Reduce and Bonus are added after the loop, so in the grid they always sit to
            ' the right of the last company pair.
            TmpData.Columns.Add(New DataColumn("Total2", GetType(Double)))
            gexPerson.Tables(0).Columns.Add("Total2")
            gexPerson.Tables(0).Columns("Total2").Caption = "Total"
            gexPerson.Tables(0).Columns("Total2").DataMember = "Total2"

            TmpData.Columns.Add(New DataColumn("Reduce", GetType(Double)))
            gexPerson.Tables(0).Columns.Add("Reduce")
            gexPerson.Tables(0).Columns("Reduce").Caption = "Reduce"
            gexPerson.Tables(0).Columns("Reduce").DataMember = "Reduce"


            ' Bonus is captioned "(Total-Reduce)", but no value is computed here; the column only
            ' reserves the slot.
            TmpData.Columns.Add(New DataColumn("Bonus", GetType(Double)))
            gexPerson.Tables(0).Columns.Add("Bonus")
            gexPerson.Tables(0).Columns("Bonus").Caption = "(Total-Reduce)"
            gexPerson.Tables(0).Columns("Bonus").DataMember = "Bonus"

            ' Percen's DataTable column is placed here, and the MAXCompany grid column is added
            ' before its DataTable column; only the names have to agree.
            TmpData.Columns.Add(New DataColumn("Percen", GetType(Double)))
            gexPerson.Tables(0).Columns.Add("MAXCompany")
            gexPerson.Tables(0).Columns("MAXCompany").Caption = "MAXCompany"
            gexPerson.Tables(0).Columns("MAXCompany").DataMember = "MAXCompany"

            ' MAXCompany is the only String column among the trailing columns, so it holds text
            ' rather than an amount like its neighbours.
            TmpData.Columns.Add(New DataColumn("MAXCompany", GetType(String)))


            ' Date_1 and Date_2 use the same display format as Join Date and are typed Date in the
            ' DataTable.
            gexPerson.Tables(0).Columns.Add("Date_1")
            gexPerson.Tables(0).Columns("Date_1").Caption = "Date_1"
            gexPerson.Tables(0).Columns("Date_1").DataMember = "Date_1"
            gexPerson.Tables(0).Columns("Date_1").FormatString = "dd/MMM/yyyy"

            TmpData.Columns.Add(New DataColumn("Date_1", GetType(Date)))

            gexPerson.Tables(0).Columns.Add("Date_2")
            gexPerson.Tables(0).Columns("Date_2").Caption = "Date_2"
            gexPerson.Tables(0).Columns("Date_2").DataMember = "Date_2"
            gexPerson.Tables(0).Columns("Date_2").FormatString = "dd/MMM/yyyy"

            TmpData.Columns.Add(New DataColumn("Date_2", GetType(Date)))

            ' DsTmp must already exist. Adding a second table named "Data" throws, and the Catch
            ' below reports it.
            DsTmp.Tables.Add(TmpData)

        Catch ex As Exception
            ' Columns added before the failure stay on the grid and in TmpData. If the failure
            ' comes before the last step, TmpData is never added to DsTmp.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

End Class
