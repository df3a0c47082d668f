' Lets the user pick an image file, shrinks it to a 100 by 100 bitmap held in im1 and shown in
' PictureBox1, and stores it as JPEG bytes in the MachinePic column of the TAM_Machine row whose
' ID_Machine equals tmpID. Picking or clearing a picture while CkAED is "E" sets ckPic.
' SavePicture writes only when both of those hold, and then resets ckPic. A cleared box is written
' as DBNull instead of image bytes.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.IO
Partial Public Class frmImportTime
    Inherits System.Windows.Forms.Form

    Sub SelectPicture()
        '' ในการ Select รูป
        With OpenFileDialog1
            .InitialDirectory = "C:\"
            .Filter = "All Files|*.*|Bitmaps" & _
                "|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
            ' FilterIndex is 1-based, so 2 makes the Bitmaps entry the default filter.
            .FilterIndex = 2
        End With

        If OpenFileDialog1.ShowDialog() = _
            Windows.Forms.DialogResult.OK Then
            If CkAED = "E" Then
                ckPic = True
            End If
            Dim newImage As New Bitmap(OpenFileDialog1.FileName)
            Dim oldImage As Image = im1
            ' Every picture is stretched to exactly 100 by 100 pixels whatever its aspect ratio,
            ' so a 400 by 200 image is squashed horizontally.
            im1 = New Bitmap(newImage, 100, 100)
            newImage.Dispose()
            PictureBox1.Image = im1
            ' The old image is disposed only after PictureBox1 points at the new one, so the box
            ' never paints a disposed bitmap.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        End If
    End Sub
#Region "SavePicture"
    Function SavePicture()
        Dim data() As Byte
        Dim ms As MemoryStream
        ''' ในการ บันทัก รูป'''''''''''''''
        If CkAED = "E" And ckPic = True Then
            If PictureBox1.Image IsNot Nothing Then
                ms = New MemoryStream()
                ' Encodes im1 rather than the box's image; after SelectPicture both refer to the
                ' same bitmap.
                im1.Save(ms, ImageFormat.Jpeg)
                data = ms.ToArray()
                ms.Close()
            End If
            cExecute = New connExecute("")
            cmdsqlStr = " Update TAM_Machine set  MachinePic=?  Where  ID_Machine=" & tmpID
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            ' After the remove menu item clears the box, the column is set to DBNull.
            If PictureBox1.Image Is Nothing Then
                cExecute.sqlParameter_Value("@p1", "IM", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p1", "IM", data)
            End If

            cExecute.ExecuteNonQuery()
            data = Nothing
            ' Clearing the flag means a second save without a new pick or clear does not rewrite
            ' the column.
            ckPic = False
        End If
    End Function
#End Region
    Private Sub ลบรปToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ลบรปToolStripMenuItem.Click
        PictureBox1.Image = Nothing
        If CkAED = "E" Then
            ckPic = True
        End If
    End Sub
End Class
