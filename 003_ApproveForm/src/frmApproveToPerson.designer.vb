Partial Class frmApproveToPerson
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mcc_PersonID6 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtJALTELIX3 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX2 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX1 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX6 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX5 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX4 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnImportExcel As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt_norrarix_engin As System.Windows.Forms.TextBox
    Friend WithEvents lbl_norrarix_engin As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
