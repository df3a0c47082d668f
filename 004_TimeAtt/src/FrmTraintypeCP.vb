''' <summary>
''' The grade limits of the CP evaluation by department (EVM_Cmb1CP): the points for grades E, G+,
''' G, P and I in each of the three rounds and the names of the fixed and unfixed parts, on the
''' columns the evaluation import adds before it opens this screen.
''' </summary>
Public Class FrmTraintypeCP
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ตั้งค่าเกรดการประเมิน"
        TableName = "EVM_Cmb1CP"
        OrderBy = "Cmb1code"
        Captions.Add("Cmb1code", "รหัส")
        Captions.Add("cmb1nameT", "ชื่อ")
        Captions.Add("cmb1nameE", "Name")
        Hidden.Add("Cmb1ID")
    End Sub
End Class
