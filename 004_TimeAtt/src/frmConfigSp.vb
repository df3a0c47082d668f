''' <summary>
''' Shows the current company's TAM_ConfigSP rows in an editable grid, backed by the dataset table
''' named "TaM_Leave". On load it sets English captions when needed and loads the rows. If no rows
''' exist, saveData inserts a default row for each SP_Code from 4 to 10, and loaddata runs again.
''' Edits are written back through the same adapter when Enter is pressed in the grid and when the
''' form is closed. A role check can make columns 0 to 9 read-only.
''' </summary>
Public Class frmConfigSp
   ''' <summary>
   ''' One dataset holds both the "TaM_Leave" rows and the "TypeSP" table that feeds the grid's
   ''' first drop-down.
   ''' </summary>
   Dim ds_Table As New DataSet
   Dim da_Table As New Mydata(adoConn)
   Dim da_TableTmp As New Mydata(adoConn)
   Dim LoadTableMaster As New ConnLoadTableMaster()
   Public Sub LoadLang()
      ' Captions change only for the English setting. Each of columns 1 to 9 takes the Ck_Label
      ' entry with the same index.
      If Lang = "E" Then
         LoginTime.LoadLabel(Me.Name)
         Me.Button3.Text = "Close"
         Me.Text = "Setting special allowances"
         Me.grd_Detail.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 1)
         Me.grd_Detail.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 2)
         Me.grd_Detail.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)
         Me.grd_Detail.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 4)
         Me.grd_Detail.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 5)
         Me.grd_Detail.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Me.Name, 6)
         Me.grd_Detail.Tables(0).Columns(7).Caption = LoginTime.Ck_Label(Me.Name, 7)
         Me.grd_Detail.Tables(0).Columns(8).Caption = LoginTime.Ck_Label(Me.Name, 8)
         Me.grd_Detail.Tables(0).Columns(9).Caption = LoginTime.Ck_Label(Me.Name, 9)
      End If
   End Sub


   Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
      ' UpdateData moves the grid's pending edit into the bound table first, so the adapter's
      ' Update writes it before the form closes.
      grd_Detail.UpdateData()
      da_Table.Update(ds_Table, "TaM_Leave")
      Me.Close()
   End Sub

   Public Sub loaddata()
      Try
         ' On the first load the table does not exist yet, so Clear fails and the exception is
         ' swallowed.
         ds_Table.Tables("TaM_Leave").Clear()
         FileSystem.Reset()
      Catch ex As Exception
      End Try
      sqlStr = "select *  from TAM_ConfigSP where  ID_company= " & LoginTime.ID_Company
      da_Table.GetDataset(ds_Table, sqlStr, "TaM_Leave")
      grd_Detail.SetDataBinding(ds_Table, "TaM_Leave")
      ' An empty result leads to seeding and a second load. The recursion stops once the inserted
      ' rows are read back.
      If ds_Table.Tables("TaM_Leave").Rows.Count <= 0 Then
         saveData()
         loaddata()
      End If
   End Sub

   Public Sub saveData()

      Dim ds_ckData As New DataSet
      Dim da_ckData As New Mydata(adoConn)
      ' Checks SP_Code 4 to 10 one at a time and inserts only the codes that are missing, so
      ' existing rows are left unchanged. Each new row gets zero in all five flag columns.
      For i As Integer = 4 To 10

         Try
            ds_ckData.Tables("ckData").Clear()
         Catch ex As Exception

         End Try
         sqlStr = "SELECT * FROM  TAM_ConfigSP  Where SP_Code=" & i & " and  ID_Company=" & Val(LoginTime.ID_Company)
         da_ckData.GetDataset(ds_ckData, sqlStr, "ckData")
         If ds_ckData.Tables("ckData").Rows.Count <= 0 Then
            cExecute = New connExecute
            cExecute.BeginTransaction()
            ' The ? markers are positional, so @p1 fills SP_Code and @p2 fills ID_Company in the
            ' order they are added. Each insert commits in its own transaction.
            cmdsqlStr = " INSERT INTO  TAM_ConfigSP(SP_Code,ID_Company,SP_CkH, SP_CkHD, SP_CkHDOT, SP_Late_Beforce, SP_Leave) VALUES(?,?,0,0,0,0,0) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter("I;NM")
            cExecute.parameter("@p1", i)
            cExecute.parameter("@p2", LoginTime.ID_Company)
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
         End If

      Next
   End Sub

   Private Sub grd_Detail_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd_Detail.KeyUp


      ' Enter saves the same way as closing does. It then allows new rows at both the grid and
      ' root-table level, reloads and moves to the first row.
      If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
         grd_Detail.UpdateData()
         da_Table.Update(ds_Table, "TaM_Leave")
         grd_Detail.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
         grd_Detail.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
         loaddata()
         grd_Detail.MoveFirst()
      End If
   End Sub

   Private Sub frmConfigSp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      LoadLang()
      loaddata()
      LoadTableMaster.TypeSP(ds_Table)
      ' The drop-down is bound only after loaddata and TypeSP have both filled ds_Table.
      grd_Detail.DropDowns(0).SetDataBinding(ds_Table, "TypeSP")
      '-----------------Check ROLE Menu-------------------
      If LoginTime.Type_OpenMenu = 1 Then
         ' When menu roles apply and Ck_MENU_VADE returns False for "167" with "E", columns 0 to 9
         ' are set to no-edit.
         If LoginTime.Ck_MENU_VADE("167", "E") = False Then
            For i As Integer = 0 To 9
               Me.grd_Detail.Tables(0).Columns(i).EditType = Janus.Windows.GridEX.EditType.NoEdit
            Next
         End If
      End If
      '---------------------------------------------------
   End Sub
End Class
