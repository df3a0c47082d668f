' Loads per-company settings from the database into the shared LoginTime object and works out
' which date-literal format the database server accepts. Each loader writes a SQL string into
' sqlStr with the company or leave ID concatenated in. It fills a fresh DataSet through Mydata on
' adoConn and copies the first row's columns into LoginTime fields, so callers read results from
' LoginTime rather than from return values. A missing row mostly leaves earlier LoginTime values
' in place, while per-column Try blocks supply defaults for null or absent columns. Load_Com and
' Load_LeaveName read LoginTime.TypeProcess, and Load_LeaveName also reads LoginTime.Lang, so
' those must be set before they run.
Imports Utility
Imports System.Globalization


Module M_Declared
    Public LoginTime As New Login_C
    Public ckLogin As Boolean
    Public CIEn As New System.Globalization.CultureInfo("en-US")
    Public CITH As New System.Globalization.CultureInfo("th-TH")
    ''' <summary>
    ''' Bounds are upper indexes, so this holds 21 by 5 strings, indexed 0 to 20 and 0 to 4.
    ''' </summary>
    Public TimeChkFoodShift(20, 4) As String
    Public CkCountUser_ As CkCountUser
    Public RegionThread As System.Globalization.CultureInfo
    Public FormatR As String
    Public Function GetDateFormat() As String
        Dim CS As System.Globalization.CultureInfo
        Dim D_CheckV As Date
        Dim MayDataset As New DataSet
        Dim MayConnt As New Mydata(adoConn, "", "")
        Dim DFo As String
        Dim MyTestDate As New DataSet
        CS = New System.Globalization.CultureInfo("en-US")
        ' Day 30 can never be read as a month, so a server that takes the middle part of the
        ' literal as the day cannot convert it.
        D_CheckV = New Date(Now.Year, 12, 30)
        Try
            ' The literal is always built with en-US digits in yyyy-MM-dd. If the server converts
            ' it, the query runs and that format is chosen. If the query raises an exception, the
            ' catch picks dd-MM-yyyy instead.
            sqlStr = "select getdate() where getdate() >= '" & D_CheckV.ToString("yyyy-MM-dd", CS) & "'"
            MayConnt.GetDataset(MyTestDate, sqlStr, "table1", False)
            DFo = "yyyy-MM-dd"
        Catch ex As Exception
            DFo = "dd-MM-yyyy"
        End Try
        Return DFo
    End Function

    Sub Load_Com(ByVal IDCompany As Integer)
        Dim Ds_Com_ As New DataSet
        Dim Dr As DataRow
        Dim TypePhone() As String
        Dim MyConnt As New Mydata(adoConn, "", "")

        Try
            Ds_Com_.Tables("TAM_SETUPCompany").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  TAM_SETUPCompany.*  FROM TAM_SETUPCompany Where ID_Company=" & IDCompany & "  "

        MyConnt.GetDataset(Ds_Com_, sqlStr, "TAM_SETUPCompany", False)

        If Ds_Com_.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            Dr = Ds_Com_.Tables("TAM_SETUPCompany").Rows(0)
            LoginTime.Name_Special1 = Dr("Name_Special1") & ""
            LoginTime.Name_Special2 = Dr("Name_Special2") & ""
            LoginTime.Name_Special3 = Dr("Name_Special3") & ""

            ' HP_D and HP_M hold "hours:minutes" and are turned into minutes, e.g. "08:30" gives
            ' 8*60+30 = 510. An empty HP_D gives 0 and an HP_D without a colon counts as hours
            ' only. An HP_M value without a colon has no second part and throws here, outside
            ' any Try.
            TypePhone = Split(Dr("HP_D") & ":", ":")
            ' Appending ":" before splitting guarantees a second element. For example, "8" becomes
            ' "8:" and gives 8*60+0 = 480.
            LoginTime.HP_D = CInt(Val(TypePhone(0)) * 60 + Val(TypePhone(1)))

            TypePhone = Split(Dr("HP_M"), ":")
            LoginTime.HP_M = CInt(Val(TypePhone(0)) * 60 + Val(TypePhone(1)))
            ' Val of a null column joined with "" is Val(""), which gives 0.
            LoginTime.D_PM = Val(Dr("DperMonth") & "")
        End If

        Try
            ' When no company row was found, Dr is still Nothing, this access throws, and
            ' Number_Machine falls back to an empty string.
            LoginTime.Number_Machine = Trim(Dr("Company_Machine") & "")
            ' TypeProcess 340 always overrides the stored machine value with "-".
            If LoginTime.TypeProcess = 340 Then
                LoginTime.Number_Machine = "-"
            End If
        Catch ex As Exception
            LoginTime.Number_Machine = ""
        End Try

        Try
            ' Val turns a null column into 0. A missing column throws and leaves the previous
            ' ApproveGrop untouched.
            LoginTime.ApproveGrop = Val(Dr("ApproveOtGroup") & "")
        Catch ex As Exception
        End Try

        Try
            LoginTime.Url_Mobile = Dr("Url_Mobile") & ""
        Catch ex As Exception
            LoginTime.Url_Mobile = ""
        End Try

        ' A null or missing ckLORBETOR_Summer cannot become a Boolean and falls back to False.
        Try
            LoginTime.ckLORBETOR_Summer = Dr("ckLORBETOR_Summer")
        Catch ex As Exception
            LoginTime.ckLORBETOR_Summer = False
        End Try

    End Sub

    Sub LoadOT(ByVal IDCompany As Integer)
        Dim DsOTName As New DataSet
        Dim MyConnt As New Mydata(adoConn, "", "")

        DsOTName.Clear()
        FileSystem.Reset()

        ' OT1 to OT5 are read from PR_Configcompany, not from TAM_SETUPCompany.
        sqlStr = " SELECT OT1,OT2,OT3,OT4,OT5 FROM   PR_Configcompany  Where ID_Company=" & IDCompany

        MyConnt.GetDataset(DsOTName, sqlStr, "Company", False)

        If DsOTName.Tables("Company").Rows.Count > 0 Then
            LoginTime.OT1 = DsOTName.Tables("Company").Rows(0)("OT1") & ""
            LoginTime.OT2 = DsOTName.Tables("Company").Rows(0)("OT2") & ""
            LoginTime.OT3 = DsOTName.Tables("Company").Rows(0)("OT3") & ""
            LoginTime.OT4 = DsOTName.Tables("Company").Rows(0)("OT4") & ""
            LoginTime.OT5 = DsOTName.Tables("Company").Rows(0)("OT5") & ""
            ' Lang_ is called only when a row was found, and only after all five OT names are in
            ' place.
            LoginTime.Lang_()
        End If
    End Sub


    Sub Load_LeaveName()
        Dim DsLeave As New DataSet
        Dim MyConnt As New Mydata(adoConn, "", "")


        ' Slot 21 is not covered by the loop below, so its pay flag is set to True up front.
        LoginTime.CkpayLeave(21) = True
        ' Leave IDs 1 to 20 are fetched one query at a time. An ID with no row keeps whatever the
        ' LoginTime arrays held before.
        For i As Integer = 1 To 20
            Try
                ' The table is cleared before each fill so that Rows(0) belongs to the current ID.
                ' On the first pass the table does not exist yet, and the exception is swallowed.
                DsLeave.Tables("TAM_Leave").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT TAM_Leave.*  FROM TAM_Leave Where ID_Leave=" & i

            MyConnt.GetDataset(DsLeave, sqlStr, "TAM_Leave", False)

            If DsLeave.Tables("TAM_Leave").Rows.Count > 0 Then
                ' Leave holds the name in the display language ("T" selects the Thai column),
                ' while LeaveE always keeps the English name.
                If LoginTime.Lang = "T" Then
                    LoginTime.Leave(i) = DsLeave.Tables("TAM_Leave").Rows(0)("Leave_NameT") & ""
                Else
                    LoginTime.Leave(i) = DsLeave.Tables("TAM_Leave").Rows(0)("Leave_NameE") & ""
                End If
                LoginTime.LeaveE(i) = DsLeave.Tables("TAM_Leave").Rows(0)("Leave_NameE") & ""
                Try
                    LoginTime.CLeave(i) = DsLeave.Tables("TAM_Leave").Rows(0)("LCode") & ""
                Catch ex As Exception
                    LoginTime.CLeave(i) = ""
                End Try

                Try
                    LoginTime.LeaveMini(i) = DsLeave.Tables("TAM_Leave").Rows(0)("ccName") & ""
                Catch ex As Exception
                    LoginTime.LeaveMini(i) = ""
                End Try

                Try
                    ' A null ck_LeavePay cannot be cast to Boolean, so the leave counts as paid by
                    ' default.
                    LoginTime.CkpayLeave(i) = DsLeave.Tables("TAM_Leave").Rows(0)("ck_LeavePay")
                Catch ex As Exception
                    LoginTime.CkpayLeave(i) = True
                End Try

                Try
                    LoginTime.CkNopayLeave(i) = DsLeave.Tables("TAM_Leave").Rows(0)("CkLeaveNopay")
                Catch ex As Exception
                    LoginTime.CkNopayLeave(i) = False
                End Try

                Try
                    ' On any failure, including a null MsgAlert, LeaveMsg is set to False.
                    LoginTime.LeaveMsg(i) = DsLeave.Tables("TAM_Leave").Rows(0)("MsgAlert")
                Catch ex As Exception
                    LoginTime.LeaveMsg(i) = False
                End Try

            End If
        Next

        ' Slot 21 gets a fixed label when TypeProcess is 20. Otherwise it starts as TMsg.ลาแทนโอที
        ' and is replaced by the ID 21 row's name if that row exists. CLeave, LeaveMini,
        ' CkNopayLeave and LeaveMsg are never set for slot 21.
        If LoginTime.TypeProcess <> 20 Then
            LoginTime.Leave(21) = TMsg.ลาแทนโอที
            Try
                DsLeave.Tables("TAM_Leave").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT TAM_Leave.*  FROM TAM_Leave Where ID_Leave=21"
            MyConnt.GetDataset(DsLeave, sqlStr, "TAM_Leave", False)
            If DsLeave.Tables("TAM_Leave").Rows.Count > 0 Then
                If LoginTime.Lang = "T" Then
                    LoginTime.Leave(21) = DsLeave.Tables("TAM_Leave").Rows(0)("Leave_NameT") & ""
                Else
                    LoginTime.Leave(21) = DsLeave.Tables("TAM_Leave").Rows(0)("Leave_NameE") & ""
                End If
                LoginTime.LeaveE(21) = DsLeave.Tables("TAM_Leave").Rows(0)("Leave_NameE") & ""
            End If
        Else
            LoginTime.Leave(21) = "ลาสะสมวันหยุด"
        End If

        ' Applied last, so TypeProcess 138 blanks slot 21 whichever branch filled it.
        If LoginTime.TypeProcess = 138 Then
            LoginTime.Leave(21) = ""
        End If

    End Sub
    Sub Load_Hospital(ByVal ID_Company As Integer)
        Dim DsLeave As New DataSet
        Dim MyConnt As New Mydata(adoConn, "", "")
        Dim DrLeave As DataRow
        Try
            DsLeave.Tables("TAM_ConfigHospital").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Food slots use indexes 1 to 6. Any exception inside this block resets all six slots of
        ' every array, including ones already copied, because the catch clears everything.
        Try
            sqlStr = "SELECT TAM_ConfigHospital.*  FROM TAM_ConfigHospital Where ID_Company=" & ID_Company

            MyConnt.GetDataset(DsLeave, sqlStr, "TAM_ConfigHospital", False)

            If DsLeave.Tables("TAM_ConfigHospital").Rows.Count > 0 Then
                DrLeave = DsLeave.Tables("TAM_ConfigHospital").Rows(0)

                LoginTime.CodeFood(1) = DrLeave("CodeFood1") & ""
                LoginTime.CodeFood(2) = DrLeave("CodeFood2") & ""
                LoginTime.CodeFood(3) = DrLeave("CodeFood3") & ""
                LoginTime.CodeFood(4) = DrLeave("CodeFood4") & ""
                LoginTime.CodeFood(5) = DrLeave("CodeFood5") & ""
                LoginTime.CodeFood(6) = DrLeave("CodeFood6") & ""

                LoginTime.NameFood(1) = DrLeave("NameFood1") & ""
                LoginTime.NameFood(2) = DrLeave("NameFood2") & ""
                LoginTime.NameFood(3) = DrLeave("NameFood3") & ""
                LoginTime.NameFood(4) = DrLeave("NameFood4") & ""
                LoginTime.NameFood(5) = DrLeave("NameFood5") & ""
                LoginTime.NameFood(6) = DrLeave("NameFood6") & ""

                ' A null Ck_CoutdaySp column cannot become a Boolean. It throws into the catch
                ' below, which wipes the code and name values just read.
                LoginTime.ck_CountFood(1) = DrLeave("Ck_CoutdaySp1")
                LoginTime.ck_CountFood(2) = DrLeave("Ck_CoutdaySp2")
                LoginTime.ck_CountFood(3) = DrLeave("Ck_CoutdaySp3")
                LoginTime.ck_CountFood(4) = DrLeave("Ck_CoutdaySp4")
                LoginTime.ck_CountFood(5) = DrLeave("Ck_CoutdaySp5")
                LoginTime.ck_CountFood(6) = DrLeave("Ck_CoutdaySp6")
            Else
                LoginTime.CodeFood(1) = ""
                LoginTime.CodeFood(2) = ""
                LoginTime.CodeFood(3) = ""
                LoginTime.CodeFood(4) = ""
                LoginTime.CodeFood(5) = ""
                LoginTime.CodeFood(6) = ""

                LoginTime.NameFood(1) = ""
                LoginTime.NameFood(2) = ""
                LoginTime.NameFood(3) = ""
                LoginTime.NameFood(4) = ""
                LoginTime.NameFood(5) = ""
                LoginTime.NameFood(6) = ""

                LoginTime.ck_CountFood(1) = False
                LoginTime.ck_CountFood(2) = False
                LoginTime.ck_CountFood(3) = False
                LoginTime.ck_CountFood(4) = False
                LoginTime.ck_CountFood(5) = False
                LoginTime.ck_CountFood(6) = False
            End If
        Catch ex As Exception
            LoginTime.CodeFood(1) = ""
            LoginTime.CodeFood(2) = ""
            LoginTime.CodeFood(3) = ""
            LoginTime.CodeFood(4) = ""
            LoginTime.CodeFood(5) = ""
            LoginTime.CodeFood(6) = ""

            LoginTime.NameFood(1) = ""
            LoginTime.NameFood(2) = ""
            LoginTime.NameFood(3) = ""
            LoginTime.NameFood(4) = ""
            LoginTime.NameFood(5) = ""
            LoginTime.NameFood(6) = ""

            LoginTime.ck_CountFood(1) = False
            LoginTime.ck_CountFood(2) = False
            LoginTime.ck_CountFood(3) = False
            LoginTime.ck_CountFood(4) = False
            LoginTime.ck_CountFood(5) = False
            LoginTime.ck_CountFood(6) = False
        End Try

    End Sub

End Module
