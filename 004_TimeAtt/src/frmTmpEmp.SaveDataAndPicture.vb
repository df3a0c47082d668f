' Keeps an employee's per-code money rows and the company's code configuration in the database,
' and moves the employee photo between a file, the picture box and stored bytes. saveDataEmp fills
' the form's ds_SP table "ckData" for one PersonID, adding rows for codes 4 to 10 when the
' employee has none, and LoadData_Detail then binds the grid to it. saveData adds any missing code
' rows for the logged-in company. SelectPicture sets im1 and, in edit mode ("E"), ckPic.
' SavePicture relies on both, so a picture must be selected before saving unless an edit keeps the
' stored photo.
Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Public Sub LoadData_Detail(ByVal ID As String)
        ' The employee rows are refreshed and the grid rebound only when TaM_Leave has rows.
        If ds_Table.Tables("TaM_Leave").Rows.Count > 0 Then
            saveDataEmp(ID)
            grd_Detail.SetDataBinding(ds_SP, "ckData")
        End If

        ' LoadSum15 runs only when the login's TypeProcess is exactly 177.
        If M_Declared.LoginTime.TypeProcess = 177 Then
            LoadSum15()
        End If

    End Sub

    Public Sub saveDataEmp(ByVal ID As String)

        Try
            ' On first use "ckData" does not exist yet, so Clear throws and the error is ignored.
            ds_SP.Tables("ckData").Clear()
        Catch ex As Exception

        End Try

        ' Val turns a non-numeric ID such as "" into 0, so the query then asks for PersonID=0.
        ModulClass.sqlStr = "SELECT * FROM  TAP_SPbyEmp  Where PersonID=" & Val(ID)
        da_SP.GetDataset(ds_SP, ModulClass.sqlStr, "ckData", False)

        If ds_SP.Tables("ckData").Rows.Count <= 0 AndAlso Val(ID) > 0 Then

            ' Codes 4 through 10 give seven zero-money rows, added only when the employee has none
            ' at all (with no employee shown, as LoadData("") has it, there is no one to add them for).
            For i As Integer = 4 To 10
                ' Each code gets its own connection and committed transaction, so a failure
                ' partway leaves the earlier codes' rows saved.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO  TAP_SPbyEmp(PersonID,SP_Code,SP_Money) VALUES(?,?,0)"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.Transaction()
                cExecute.sqlParameter_Value("@p1", "NM", ID)
                cExecute.sqlParameter_Value("@p2", "i", i)

                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Next

            ' The table is read again so the grid shows the seven rows just inserted.
            ModulClass.sqlStr = "SELECT * FROM  TAP_SPbyEmp  Where PersonID=" & Val(ID)
            da_SP.GetDataset(ds_SP, ModulClass.sqlStr, "ckData", False)
        Else

        End If


    End Sub

    Public Sub saveData()
        Dim ds_DataLoad As DataSet = New DataSet

        ' These locals hide the form's own ds_DataLoad and ds_SP, which stay untouched.
        Dim ds_SP As Mydata = New Mydata(adoConn, "", "")

        For i As Integer = 4 To 10

            Try
                ' Clearing between codes keeps the row count for code i from including the rows
                ' read for the previous code.
                ds_DataLoad.Tables("ckData").Clear()
            Catch ex As Exception

            End Try

            ModulClass.sqlStr = "SELECT * FROM  TAM_ConfigSP  Where SP_Code=" & i & " and  ID_Company=" & Val(M_Declared.LoginTime.ID_Company)
            ds_SP.GetDataset(ds_DataLoad, ModulClass.sqlStr, "ckData", False)

            ' A code is inserted only when the company has no row for it, so running this again
            ' adds no duplicates.
            If ds_DataLoad.Tables("ckData").Rows.Count <= 0 Then

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO  TAM_ConfigSP(SP_Code,ID_Company) VALUES(?,?)"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.Transaction()
                cExecute.sqlParameter("I;NM")
                cExecute.parameter("@p1", i)
                cExecute.parameter("@p2", M_Declared.LoginTime.ID_Company)
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            End If
        Next


    End Sub

    Public Sub SelectPicture()
        OpenFileDialog1.InitialDirectory = "C:\"
        OpenFileDialog1.Filter = "All Files|*.*|Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
        ' FilterIndex counts from 1, so 2 starts the dialog on the Bitmaps filter.
        OpenFileDialog1.FilterIndex = 2
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then 'only display picture if user clicks OK
            ' ckPic tells SavePicture to encode the new image instead of keeping the stored one.
            If CkAED = "E" Then ckPic = True
            Dim bmt As Bitmap = New Bitmap(OpenFileDialog1.FileName)
            '' The following code changes the displayed bitmap to a 100 by 100 pixel representation of the file selected
            '' If you don't specify the width and height, it just shows it at its natural size.
            im1 = New Bitmap(bmt, 100, 100)
            ' Disposing the full-size bitmap releases the file lock; im1 is a separate 100 by 100
            ' copy.
            bmt.Dispose()
            ''displays picture
            PictureBox1.Image = im1

            ''changes size mode
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage

        End If
    End Sub

    Public Function SavePicture()

        ' In edit mode with no new picture, the current bound row's PersonPic value is returned as
        ' it is. Every other case encodes im1 as JPEG bytes.
        If CkAED = "E" Then
            If ckPic = True Then
                Dim arrayPict As Byte()
                Dim ms As New System.IO.MemoryStream()
                im1.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                arrayPict = ms.ToArray
                ms.Close()
                SavePicture = arrayPict
                arrayPict = Nothing
            Else
                Dim arrayPict As Object
                arrayPict = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("PersonPic")
                SavePicture = arrayPict
            End If

        Else
            Dim arrayPict As Byte()
            Dim ms As New System.IO.MemoryStream()
            im1.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            arrayPict = ms.ToArray
            ms.Close()
            SavePicture = arrayPict
            arrayPict = Nothing
        End If

    End Function

    Public Sub ShowPicture()
        Try
            Dim arrayPict As Byte()
            ' A missing or unreadable PersonPic throws, and the catch shows the default EmpIm
            ' instead.
            arrayPict = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position)("PersonPic")
            Dim ms As New System.IO.MemoryStream(arrayPict)
            Using img As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                ' The image is copied into a new Bitmap so the picture box does not depend on the
                ' stream or img after they are disposed.
                PictureBox1.Image = New Bitmap(img)
            End Using
            ms.Close()
            arrayPict = Nothing
        Catch ex As Exception
            PictureBox1.Image = EmpIm
        End Try


    End Sub

End Class
