' Lets the user review and save the column layout of a caller's GridEX. ShowGex copies each
' captioned column of Gx into the in-memory table "Show", the load handler binds that table to
' gex, and Save writes the table to a per-form text file. The caller must set Gx, and should set
' Fromname, before the form loads, because the file name is built from Fromname.
Imports TimeAtt.ModulClass
Imports Janus.Windows.GridEX

Public Class frmShowGridAfDay

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Holds the single "Show" table that ShowGex fills, the load handler binds and Button2_Click
    ''' writes out.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Public Gx As GridEX
    Sub Lang_()
        If LoginTime.Lang = "E" Then
            '---- Set Language
            Me.Text = "Preview Config"
            Button1.Text = "Close"
            Button2.Text = "Save"
            gex.Tables(0).Columns("P_Name").Caption = "Name"
            gex.Tables(0).Columns("C_Name").Caption = "Column"


        End If
    End Sub
    Sub ShowGex()
        Dim r As DataRow
        Dim dt As New DataTable
        Dim i As Integer
        dt.TableName = "Show"
        dt.Columns.Add(New DataColumn("ID", GetType(Integer)))
        dt.Columns.Add(New DataColumn("P_Name", GetType(String)))
        dt.Columns.Add(New DataColumn("Visible", GetType(Boolean)))
        dt.Columns.Add(New DataColumn("C_Name", GetType(String)))
        dt.Columns.Add(New DataColumn("F_Name", GetType(String)))
        ' The table is added on every call, so ShowGex must run only once per form instance, or
        ' adding a second table named "Show" throws.
        ds_Table.Tables.Add(dt)

        Try
            ds_Table.Tables("Show").Clear()

            FileSystem.Reset()

        Catch ex As Exception

        End Try
        For i = 0 To Gx.Tables(0).Columns.Count - 1
            ' Columns with an empty caption are skipped, but ID keeps the grid's column index, so
            ' the IDs can have gaps.
            If Gx.Tables(0).Columns(i).Caption <> "" Then
                r = ds_Table.Tables("Show").NewRow

                r("ID") = i

                r("Visible") = Gx.Tables(0).Columns(i).Visible
                r("P_Name") = Gx.Tables(0).Columns(i).Caption
                r("C_Name") = Gx.Tables(0).Columns(i).Key

                ' Numeric formats have their commas swapped for "|" because commas separate the
                ' fields in the saved line; "#,##0.00" becomes "#|##0.00".
                If InStr(Gx.Tables(0).Columns(i).FormatString, "#") > 0 Then
                    r("F_Name") = Gx.Tables(0).Columns(i).FormatString.Replace(",", "|")
                Else
                    r("F_Name") = Gx.Tables(0).Columns(i).FormatString
                End If

                ds_Table.Tables("Show").Rows.Add(r)
            End If
        Next

    End Sub

    Private Sub frmShowGridAfDay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ShowGex()
        Lang_()


        gex.SetDataBinding(ds_Table, "Show")


    End Sub
    Public Fromname As String
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim r As DataRow

        ' Commits pending cell edits, such as an unticked Visible box, into ds_Table before its
        ' rows are written.
        gex.UpdateData()



        Try
            If System.IO.File.Exists(Application.StartupPath & "\TmpFileTime\GX" & Fromname & ".txt") Then
                System.IO.File.Delete(Application.StartupPath & "\TmpFileTime\GX" & Fromname & ".txt")
            End If
        Catch ex As Exception

        End Try

        Dim fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\GX" & Fromname & ".txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim w As New System.IO.StreamWriter(fs)

        For Each r In ds_Table.Tables("Show").Rows

            If r("Visible") = True Then
                ' Each line is "key, flag,format"; for example, a visible column keyed NName with
                ' no format gives "NName, 1,".
                w.WriteLine(r("C_Name") & ", 1," & r("F_Name"))

            Else
                w.WriteLine(r("C_Name") & ", 0," & r("F_Name"))
            End If
        Next
        w.Close()
        fs.Close()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
