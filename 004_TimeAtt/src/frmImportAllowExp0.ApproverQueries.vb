' Builds, for one person, a SQL query that finds the approval group for overtime or for leave that
' covers that person, along with the e-mail addresses of the group's approvers. Each method first
' reads the company's ApproveOtGroup setting into the shared field xiCmb. That value decides how
' the person is linked to an approval group. The finished text is left in the shared field sqlChk
' for the caller to run. The setting lookup uses sqlStr, ds_tmp and da_tmp, which both methods
' share with the rest of the form.
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.FileIO

Imports TimeAtt.Company
Imports System.Data.DataTable
Imports System.Data.SqlClient

Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports System.Drawing.Printing

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

#Region "--- Check Approve Group ---"
    ''' <summary>
    ''' Holds the approval query built by the latest call to either method; each call overwrites it,
    ''' and nothing here executes it.
    ''' </summary>
    Dim sqlChk As String
    ''' <summary>
    ''' Text of the company's ApproveOtGroup setting; when the setting row is missing or cannot be
    ''' read, it keeps the value from an earlier call.
    ''' </summary>
    Dim xiCmb As String
    ''' <summary>
    ''' Builds the overtime approval query for xPersonID into sqlChk.
    ''' </summary>
    Public Sub CkPersonApproveot_(ByVal xPersonID As Integer)
        sqlStr = "select ApproveOtGroup from TAM_SETUPCompany  where ID_Company = " & LoginTime.ID_Company & " "
        Try
            ' Clearing old rows stops a previous lookup from being read as row 0; the Catch
            ' swallows the error raised when ds_tmp has no such table yet.
            ds_tmp.Tables("GetDrPerson").Clear()
        Catch ex As Exception
        End Try
        da_tmp.GetDataset(ds_tmp, sqlStr, "GetDrPerson", False)
        If ds_tmp.Tables("GetDrPerson").Rows.Count > 0 Then
            Try
                ' Concatenating with empty strings turns the cell into text so that Val can parse
                ' it below.
                xiCmb = "" & ds_tmp.Tables("GetDrPerson").Rows(0)("ApproveOtGroup") & ""
            Catch ex As Exception
            End Try

        End If
        '----TAM_ApproveGroup----
        sqlChk = "Select TAM_ApproveGroup.*, TAM_ApproveGroup.personid1 as id,pnt_persondetail2.email as email2,pnt_persondetail3.email as email3,pnt_persondetail4.email as email4,pnt_persondetail5.email as email5,pnt_persondetail6.email as email6  FROM PNT_Person "

        ' The value 7 links the person straight to the approval group through their own person ID;
        ' for example, "7" and "07" both give Val 7.
        If Val(xiCmb) = 7 Then
            sqlChk = sqlChk & " left outer join TAM_ApproveCmb on PNT_Person.personid = TAM_ApproveCmb.cmbid left outer join TAM_ApproveGroup on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid "
        Else
            ' Any other value names a numbered combo table: with xiCmb "3", the person's Cmb3ID is
            ' joined to PNM_Cmb3, and that row's ID is matched to TAM_ApproveCmb.cmbid.
            sqlChk = sqlChk & String.Format(" left outer join PNM_Cmb{0} ON PNT_Person.Cmb{0}ID = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveCmb.cmbid ", xiCmb)
            sqlChk = sqlChk & " left outer join TAM_ApproveGroup on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid "
        End If

        ' Six aliases of pnt_persondetail look up each approver slot, personid1 to personid6,
        ' separately; only slots 2 to 6 have their e-mail selected, while slot 1 is returned as
        ' id. The company check in the where clause keeps other companies' groups out.
        sqlChk = sqlChk & " left outer join pnt_persondetail as pnt_persondetail1 on TAM_ApproveGroup.personid1 = pnt_persondetail1.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail2 on TAM_ApproveGroup.personid2 = pnt_persondetail2.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail3 on TAM_ApproveGroup.personid3 = pnt_persondetail3.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail4 on TAM_ApproveGroup.personid4 = pnt_persondetail4.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail5 on TAM_ApproveGroup.personid5 = pnt_persondetail5.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail6 on TAM_ApproveGroup.personid6 = pnt_persondetail6.personid  " _
            & "where TAM_ApproveGroup.companyid = PNT_Person.CompanyID and PNT_Person.personid = " & xPersonID

    End Sub
    ''' <summary>
    ''' Follows the same steps as CkPersonApproveot_ but against the leave approval tables; it also
    ''' reads the ApproveOtGroup setting to choose the link.
    ''' </summary>
    Public Sub CkPersonApproveLeave_(ByVal xPersonID As Integer)
        sqlStr = "select ApproveOtGroup from TAM_SETUPCompany  where ID_Company = " & LoginTime.ID_Company & " "
        Try
            ds_tmp.Tables("GetDrPerson").Clear()
        Catch ex As Exception
        End Try
        da_tmp.GetDataset(ds_tmp, sqlStr, "GetDrPerson", False)
        If ds_tmp.Tables("GetDrPerson").Rows.Count > 0 Then
            Try
                xiCmb = "" & ds_tmp.Tables("GetDrPerson").Rows(0)("ApproveOtGroup") & ""
            Catch ex As Exception
            End Try
        End If

        '---'TAM_ApproveLeaveGroup--'
        sqlChk = "Select TAM_ApproveLeaveGroup.*, TAM_ApproveLeaveGroup.personid1 as id,pnt_persondetail2.email as email2,pnt_persondetail3.email as email3,pnt_persondetail4.email as email4,pnt_persondetail5.email as email5,pnt_persondetail6.email as email6 FROM PNT_Person "
        ' As above, 7 means a direct link by person ID, here through TAM_ApproveLeaveCmb.
        If Val(xiCmb) = 7 Then
            sqlChk = sqlChk & " left outer join TAM_ApproveLeaveCmb on PNT_Person.personid = TAM_ApproveLeaveCmb.cmbid left outer join TAM_ApproveLeaveGroup on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid "
        Else
            sqlChk = sqlChk & String.Format(" left outer join PNM_Cmb{0} ON PNT_Person.Cmb{0}ID = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveLeaveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveLeaveCmb.cmbid ", xiCmb)
            sqlChk = sqlChk & " left outer join TAM_ApproveLeaveGroup on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid "
        End If

        ' The first detail join here has no alias, so its columns go by pnt_persondetail rather
        ' than pnt_persondetail1.
        sqlChk = sqlChk & " left outer join pnt_persondetail on TAM_ApproveLeaveGroup.personid1 = pnt_persondetail.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail2 on TAM_ApproveLeaveGroup.personid2 = pnt_persondetail2.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail3 on TAM_ApproveLeaveGroup.personid3 = pnt_persondetail3.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail4 on TAM_ApproveLeaveGroup.personid4 = pnt_persondetail4.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail5 on TAM_ApproveLeaveGroup.personid5 = pnt_persondetail5.personid  " _
            & "left outer join pnt_persondetail as pnt_persondetail6 on TAM_ApproveLeaveGroup.personid6 = pnt_persondetail6.personid  " _
            & "where TAM_ApproveLeaveGroup.companyid = PNT_Person.CompanyID and PNT_Person.personid = " & xPersonID

    End Sub
#End Region

End Class
