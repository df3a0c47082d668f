' Loads one company's time-attendance settings into shared state before day processing.
' TAM_SETUPCompany reads the company's TAM_SETUPCompany row into drCompanySetup and a fresh
' Companysetup, turning "h:mm" fields into minutes. It then fills OT rates, defaults for missing
' flags, and the shift, holiday and process-type lookup tables held in ds_Table and ds_ck. It
' throws when the company has no setup row, so every later step can rely on drCompanySetup. For
' the P209_FenviVik process type it calls LoadTmp_ConfigGalveVex, which fills the GalveVex minute
' arrays.
Option Compare Text
Imports System.Data.SqlClient
Imports TimeAtt.DS_Report
Partial Public Class C_ProcessTimeDayNew

    Public Sub TAM_SETUPCompany()
        Dim _supportingSplit() As String
        Try
            ' Each Clear in this file sits in an empty Try because on the first call the named
            ' table does not exist yet, and Tables(name) then gives Nothing. FileSystem.Reset
            ' closes any files opened through the VB FileOpen functions.
            ds_Table.Tables("TAM_SETUPCompany").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' A new Company_setup on each call means fields that a branch below does not set go back
        ' to their defaults instead of keeping values from an earlier load.
        Companysetup = New Company_setup
        sqlStr = "SELECT  TAM_SETUPCompany.*  " _
            & "FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "

        ' Only row 0 of the result is used.
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)

        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            drCompanySetup = ds_Table.Tables("TAM_SETUPCompany").Rows.Item(0)
            ' HP_D and HP_M are stored as "h:mm". For example "8:30" gives 8*60+30 = 510 minutes.
            ' A value with no colon has no element 1, so the index throws and nothing here catches
            ' it.
            _supportingSplit = Split(drCompanySetup("HP_D"), ":")
            Companysetup.HP_D = Val(_supportingSplit(0)) * 60 + Val(_supportingSplit(1))
            _supportingSplit = Split(drCompanySetup("HP_M"), ":")
            Companysetup.HP_M = Val(_supportingSplit(0)) * 60 + Val(_supportingSplit(1))
            ' Appending "" turns DBNull into an empty string, which Val reads as 0.
            Companysetup.Dayper_Month = Val(drCompanySetup("DperMonth") & "")
            Try
                ' A missing column or a DBNull value fails the Boolean conversion, so the flag
                ' falls back to False.
                Companysetup.ckLeaveDIV2 = drCompanySetup("ckLeaveDIV2")
            Catch ex As Exception
                Companysetup.ckLeaveDIV2 = False
            End Try
            Try
                ' The empty If only probes the value: comparing DBNull with True throws, and the
                ' Catch then stores False in the row, so later code reading this column gets a
                ' Boolean.
                If drCompanySetup("CkHD_Special1") = True Then
                End If
            Catch ex As Exception
                drCompanySetup("CkHD_Special1") = False
            End Try
            Try
                If drCompanySetup("CkH_Special1") = True Then
                End If
            Catch ex As Exception
                drCompanySetup("CkH_Special1") = False
            End Try
            Try
                ' Both totals share one Try, so if SumLeave1 fails, SumLeaveOther is not assigned
                ' and keeps its default.
                Companysetup.Date_Leave1 = drCompanySetup("SumLeave1")
                Companysetup.Date_Leave2_21 = drCompanySetup("SumLeaveOther")
            Catch ex As Exception
            End Try
            Dim da As Mydata
            Dim ds As DataSet
            ds = New DataSet
            ' A separate local adapter and DataSet are used, so this query leaves ds_Table and
            ' ds_ck untouched.
            da = New Mydata(adoConn, "", "")
            ds.Clear()
            FileSystem.Reset()
            sqlStr = " SELECT OT1,OT2,OT3,OT4,OT5 FROM   PR_Configcompany  Where ID_Company=" & LoginTime.ID_Company
            da.GetDataset(ds, sqlStr, "Company", False)
            ' When PR_Configcompany has a row, its OT1 to OT5 fill Companysetup.OT(1) to OT(5),
            ' with blanks read as 0. Without a row, the rates come from LoginTime.
            If ds.Tables("Company").Rows.Count > 0 Then

                Companysetup.OT( _
                1) = Val(ds.Tables("Company").Rows(0)("OT1") & "")
                Companysetup.OT( _
                2) = Val(ds.Tables("Company").Rows(0)("OT2") & "")
                Companysetup.OT( _
                3) = Val(ds.Tables("Company").Rows(0)("OT3") & "")
                Companysetup.OT( _
                4) = Val(ds.Tables("Company").Rows(0)("OT4") & "")
                Companysetup.OT( _
                5) = Val(ds.Tables("Company").Rows(0)("OT5") & "")
            Else
                Companysetup.OT( _
                1) = LoginTime.OT1
                Companysetup.OT( _
                2) = LoginTime.OT2
                Companysetup.OT( _
                3) = LoginTime.OT3
                Companysetup.OT( _
                4) = LoginTime.OT4
                Companysetup.OT( _
                5) = LoginTime.OT5
            End If


        Else
            ' With no setup row, processing stops here and none of the lookups below are loaded.
            Throw New Exception(TMsg.ไม่มีการตั้งค่าบริษัท)

        End If
        Try
            ' The flag is kept outside Companysetup. It is False when the column is missing or
            ' DBNull.
            CkTimeLeave = drCompanySetup("CkTimeLeave")
        Catch ex As Exception
            CkTimeLeave = False
        End Try


        Try
            If drCompanySetup("CK_Late_Leave") Then
            End If
        Catch ex As Exception
            drCompanySetup("CK_Late_Leave") = False
        End Try


        Try
            ' Setting it to False first means a missing column or a DBNull value leaves the flag
            ' off.
            Ck_processTranferCompany = False
            If drCompanySetup("Ck_processTranferCompany") = True Then Ck_processTranferCompany = True
        Catch ex As Exception

        End Try

        ' Only these process types load TAM_ConfigBonusBrilanix rows for LeaveType '00', in Ord order.
        If LoginTime.TypeProcess = 138 Or LoginTime.TypeProcess = EmName_VB.P166_Welbezo Or LoginTime.TypeProcess = 213 Then
            Try
                ds_ck.Tables("TAM_ConfigBonusBrilanix").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "select * from TAM_ConfigBonusBrilanix where  LeaveType  = '00'  Order By Ord "
            da_ck.GetDataset(ds_ck, sqlStr, "TAM_ConfigBonusBrilanix", False)
        End If
        

        Try
            If drCompanySetup("ck_Hosptial") Then
            End If
        Catch ex As Exception
            drCompanySetup("ck_Hosptial") = False
        End Try
        Try
            If drCompanySetup("Ck_TimeIn_outNot_Show") Then
            End If
        Catch ex As Exception
            drCompanySetup("Ck_TimeIn_outNot_Show") = False
        End Try

        ' The GalveVex configuration is loaded only for this one process type.
        If LoginTime.TypeProcess = EmName_VB.P209_FenviVik Then
            LoadTmp_ConfigGalveVex()
        End If

        Try
            ds_Table.Tables("ShiftB_Company").Clear()
        Catch ex As Exception
        End Try
        ' The company's own shift classes go into ShiftB_Company, and the rows with ID_Company 0
        ' go into ShiftB as a separate table.
        sqlStr = " Select * From TAM_ShiftClass   Where  ID_Company =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "ShiftB_Company", False)
        Try
            ds_Table.Tables("ShiftB").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " Select * From TAM_ShiftClass   Where    ID_Company = 0 "
        da_Table.GetDataset(ds_Table, sqlStr, "ShiftB", False)
        Try
            ds_Table.Tables("TAP_TmpSpecial").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT *    from TAP_TmpSpecial    Where   PersonID = -1 "
        ' Only TAP_TmpSpecial rows whose PersonID is -1 are loaded.
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TmpSpecial", False)

        Try
            ds_ck.Tables("CompanyHoliday_Com").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT TAM_Holiday.* FROM TAM_Holiday Where   ID_Company=" & LoginTime.ID_Company
        ' For process type 240, the company's holidays come through their plate, and holidays on
        ' the plate named 'VCH' are left out.
        If LoginTime.TypeProcess = 240 Then
            sqlStr = "SELECT TAM_Holiday.*  FROM   TAM_PlateHoliday" _
                    & " INNER JOIN TAM_Holiday ON TAM_PlateHoliday.ID_PlateHoliday = TAM_Holiday.ID_PlateHoliday " _
                    & " Where TAM_PlateHoliday.NamePlateHoliday <> 'VCH'  and  TAM_Holiday.ID_Company=" & LoginTime.ID_Company
        End If
        da_ck.GetDataset(ds_ck, sqlStr, "CompanyHoliday_Com", False)

        Try
            ds_ck.Tables("CompanyHoliday").Clear()
        Catch ex As Exception
        End Try
        ' CompanyHoliday holds only TAM_Holiday rows whose ID_Company is -1, separate from the
        ' company's own list in CompanyHoliday_Com.
        sqlStr = "SELECT TAM_Holiday.* FROM TAM_Holiday Where   ID_Company = -1 "
        da_ck.GetDataset(ds_ck, sqlStr, "CompanyHoliday", False)

        If LoginTime.TypeProcess = 291 Then
            ' SF_travel must contain at least three comma-separated parts, each empty or
            ' "start-end". For "a-b,,c-d", only SelvilinT1 and SelvilinT3 are set. Fewer than three parts
            ' throws.
            Dim _str3() As String = Split(drCompanySetup("SF_travel") & "", ",")
            Dim _str2() As String
            If Trim(_str3(0) & "") <> "" Then
                ' A non-empty part with no "-" leaves _str2 with one element, so reading _str2(1)
                ' throws. The start and end are stored as the raw strings.
                _str2 = Split(Trim(_str3(0) & ""), "-")
                Companysetup.SelvilinT1_S = _str2(0)
                Companysetup.SelvilinT1_E = _str2(1)
            End If
            If Trim(_str3(1) & "") <> "" Then
                _str2 = Split(Trim(_str3(1) & ""), "-")
                Companysetup.SelvilinT2_S = _str2(0)
                Companysetup.SelvilinT2_E = _str2(1)
            End If
            If Trim(_str3(2) & "") <> "" Then
                _str2 = Split(Trim(_str3(2) & ""), "-")
                Companysetup.SelvilinT3_S = _str2(0)
                Companysetup.SelvilinT3_E = _str2(1)
            End If
            Try
                ds_ck.Tables("PNM_Level").Clear()
            Catch ex As Exception
            End Try
            ' PNM_Level is loaded whole, with no company filter.
            sqlStr = "SELECT  * FROM PNM_Level "
            da_ck.GetDataset(ds_ck, sqlStr, "PNM_Level", False)

        End If

        If LoginTime.TypeProcess = 333 Then

            Try
                ds_Table.Tables("TAM_LateCuttoABS").Clear()
            Catch ex As Exception
            End Try

            ' Rows are ordered by S_, so code that walks this table sees the ranges in ascending
            ' order of that column.
            sqlStr = "select * from TAM_LateCuttoABS  Where ID_Company=" & LoginTime.ID_Company & " order by S_"
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_LateCuttoABS", False)

        End If

        ' Type 222 loads both the late and early cut tables. Type 353 loads the late cut table,
        ' employee types, and the company's holidays on the 'PT' plate. Type 365 parses SF_travel.
        ' Type 371 loads position detail. Every other type loads nothing here.
        Select Case LoginTime.TypeProcess
            Case 222
                Try
                    ds_Table.Tables("TAM_LateCuttoABS").Clear()
                Catch ex As Exception
                End Try

                sqlStr = "select * from TAM_LateCuttoABS  Where ID_Company=" & LoginTime.ID_Company & " order by S_"
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_LateCuttoABS", False)

                Try
                    ds_Table.Tables("TAM_EarlyCuttoABS").Clear()
                Catch ex As Exception
                End Try

                sqlStr = "select * from TAM_EarlyCuttoABS  Where ID_Company=" & LoginTime.ID_Company & " order by S_"
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_EarlyCuttoABS", False)
            Case 353
                Try
                    ds_Table.Tables("TAM_LateCuttoABS").Clear()
                Catch ex As Exception
                End Try

                sqlStr = "select * from TAM_LateCuttoABS  Where ID_Company=" & LoginTime.ID_Company & " order by S_"
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_LateCuttoABS", False)
                Try
                    ds_Table.Tables("PNM_EmpType").Clear()
                Catch ex As Exception
                End Try

                sqlStr = " SELECT  * From PNM_EmpType Order by EmpTypeCode "
                da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)

                Try
                    ds_Table.Tables("PT").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "SELECT  TAM_Holiday.Holiday_Date, TAM_Holiday.Holiday_Note  FROM   TAM_Holiday INNER JOIN " _
                    & "   TAM_PlateHoliday ON TAM_Holiday.ID_PlateHoliday = TAM_PlateHoliday.ID_PlateHoliday " _
                    & "where TAM_PlateHoliday.NamePlateHoliday='PT' and TAM_Holiday.ID_Company = " & LoginTime.ID_Company & " "
                da_Table.GetDataset(ds_Table, sqlStr, "PT", False)

            Case 365
                Try
                    ' Type 365 uses "/" as the separator. For example "a/b/c" gives T1_S=a, T1_E=b
                    ' and T2_S=c. With fewer than three parts the index throws, and all three
                    ' values are reset to "0", "" and "0", even those already assigned.
                    Dim str3() As String = Split(drCompanySetup("SF_travel") & "", "/")
                    Companysetup.SelvilinT1_S = str3(0)
                    Companysetup.SelvilinT1_E = str3(1)
                    Companysetup.SelvilinT2_S = str3(2)
                Catch ex As Exception
                    Companysetup.SelvilinT1_S = "0"
                    Companysetup.SelvilinT1_E = ""
                    Companysetup.SelvilinT2_S = "0"
                End Try

            Case 371
                Try
                    ds_Table.Tables("TAM_HPositiondetial").Clear()
                Catch ex As Exception
                End Try
                sqlStr = " SELECT      PNM_Cmb2.Cmb2ID , PNM_Position.PositionID ,TAM_HPositiondetial.*  "
                sqlStr = sqlStr & "       FROM            TAM_HPosition INNER JOIN     TAM_HPositiondetial ON TAM_HPosition.ID = TAM_HPositiondetial.ID INNER JOIN  " _
                            & " PNM_Cmb2 ON TAM_HPosition.CM2 = PNM_Cmb2.Cmb2ID INNER JOIN    " _
                            & "  PNM_Position ON TAM_HPosition.PositionID = PNM_Position.PositionID "
                ' Rows are ordered by Cmb2 name, then position name, then AgeS, so each group's
                ' detail rows come out in ascending AgeS.
                sqlStr = sqlStr & "    Where ID_Company=" & LoginTime.ID_Company & "  Order by PNM_Cmb2.Cmb2NameT, PNM_Position.PositionNameT, TAM_HPositiondetial.AgeS  "
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_HPositiondetial", False)
            Case Else
        End Select
       
        Try
            ds_ck.Tables("Max_ShiftCodeLen").Clear()
        Catch ex As Exception
        End Try
        ' This reads the declared length of TAM_TimeDay.shiftcode from SQL Server's
        ' INFORMATION_SCHEMA. If no row is returned, Rows(0) throws and the length falls back to
        ' 3.
        sqlStr = " select c.CHARACTER_MAXIMUM_LENGTH as MaxL  from  INFORMATION_SCHEMA.columns c where TABLE_NAME='TAM_TimeDay' and COLUMN_NAME='shiftcode'"
        da_ck.GetDataset(ds_ck, sqlStr, "Max_ShiftCodeLen", False)
        Try
            Max_ShiftCodeLen = Val(ds_ck.Tables("Max_ShiftCodeLen").Rows(0)("MaxL") & "")
        Catch ex As Exception
            Max_ShiftCodeLen = 3

        End Try

    End Sub
    ''' <summary>
    ''' Reads only the first row of Tmp_ConfigGalveVex: a shift name plus eight slots of three times
    ''' each, stored in minutes.
    ''' </summary>
    Public Sub LoadTmp_ConfigGalveVex()

        Try
            ds_ck.Tables("Tmp_ConfigGalveVex").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "select * from Tmp_ConfigGalveVex "
        da_ck.GetDataset(ds_ck, sqlStr, "Tmp_ConfigGalveVex", False)
        Try
            ' If the table has no rows, GalveVexShift keeps whatever value it had before.
            GalveVexShift = ds_ck.Tables("Tmp_ConfigGalveVex").Rows(0)("Shift_Name") & ""
        Catch ex As Exception
        End Try

        For i = 1 To 8
            Try

                ' The column names are "L1" followed by i, so L11 to L18. Each holds three "h:mm"
                ' values separated by commas, for example "8:00,17:00,1:00", which gives S=480,
                ' E=1020 and H=60.
                Dim _str() As String = Split(ds_ck.Tables("Tmp_ConfigGalveVex").Rows(0)("L1" & i) & "", ",")
                Dim sh() As String = _str(0).Split(":")
                GalveVexS(i) = Val(sh(0) & "") * 60 + Val(sh(1) & "")
                sh = _str(1).Split(":")
                GalveVexE(i) = Val(sh(0) & "") * 60 + Val(sh(1) & "")
                sh = _str(2).Split(":")
                GalveVexH(i) = Val(sh(0) & "") * 60 + Val(sh(1) & "")

            Catch ex As Exception
                ' A missing row, a DBNull value or any malformed part sets all three values of
                ' that slot to 0. The other slots are still parsed.
                GalveVexS(i) = 0
                GalveVexE(i) = 0
                GalveVexH(i) = 0
            End Try
        Next

    End Sub
End Class
