' Declares the fields of a Windows Forms form: the designer-created controls and a few private
' state fields. The controls include a tab control with tab pages, group boxes, and grids of text
' boxes numbered 1 to 8 with P1–P3 or D1–D3 suffixes, plus paired radio buttons and check boxes.
' The state fields hold three DataSet and Mydata pairs, a ConnLoadTableMaster, add and edit flags,
' a TreeNode and an identifier string. None of them is initialised here, so each reference field
' is Nothing until some code assigns it, and that assignment must happen before any member of the
' field is used.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Resources
Partial Public Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents like every control here, so any handler bound with a Handles clause
    ''' follows the field: assigning a new instance detaches handlers from the old object and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' ImageList2, ImgView, ImageList3 and ImageList1 are separate lists, so an image index is only
    ''' meaningful against the list the consuming control is set to.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' TextBox2 and TextBox1 expose their contents as String through Text, so any numeric use of
    ''' what the user typed needs an explicit conversion that can fail on blank or non-numeric
    ''' input.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckBox4, CheckBox3, CheckBox1 and CheckBox2 are independent toggles; unlike radio buttons,
    ''' checking one does not clear another.
    ''' </summary>
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TabPage4, TabPage1 and TabPage3 only show their contents when added to a TabControl's
    ''' TabPages collection, such as TabControl1's.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' GroupBox5, GroupBox4, GroupBox3, GroupBox2, GroupBox8 and GroupBox9 act as parent
    ''' containers, and radio buttons placed inside the same one are made mutually exclusive by
    ''' Windows Forms when AutoCheck is on.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Labels only display text and raise no input events that affect data unless a handler is
    ''' attached.
    ''' </summary>
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Twenty-four text boxes named txtCutLate1 to 8 with suffixes _P1, _P2 and _P3, declared here
    ''' from 8 down to 1 per suffix; the declaration order has no effect on tab order or layout,
    ''' which come from TabIndex and position.
    ''' </summary>
    Friend WithEvents txtCutLate8_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate8_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate8_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_P1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' rdb_ck_CutLateP2 and rdb_ck_CutLateP form a pair; if they share a parent container, checking
    ''' one clears the other, so code reading them can treat Checked on one as the choice between
    ''' two options.
    ''' </summary>
    Friend WithEvents rdb_ck_CutLateP2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_ck_CutLateP As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' Twenty-four text boxes named txtCountLate1 to 8 with suffixes _P1 to _P3, laid out the same
    ''' way as the txtCutLate grid; matching number and suffix lets code address corresponding boxes
    ''' in both grids by the same index and suffix.
    ''' </summary>
    Friend WithEvents txtCountLate8_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate7_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate6_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate5_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate4_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate3_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate2_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate1_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate8_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate7_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate6_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate5_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate4_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate3_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate2_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate1_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate8_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate7_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate6_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate5_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate4_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate3_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate2_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCountLate1_P1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' rdbLate_TimeorMoney2 and rdbLate_TimeorMoney are a two-way choice in the same way as the
    ''' other radio pairs when they share a container.
    ''' </summary>
    Friend WithEvents rdbLate_TimeorMoney2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLate_TimeorMoney As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ckbCountLateP is a single check box, so its state is a plain Boolean through Checked,
    ''' independent of the radio pairs.
    ''' </summary>
    Friend WithEvents ckbCountLateP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Twenty-four text boxes named txtCutLate1 to 8 with suffixes _D1, _D2 and _D3; the _D names
    ''' do not clash with the _P grid declared earlier, so both sets coexist as distinct fields.
    ''' </summary>
    Friend WithEvents txtCutLate8_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_D3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' rdb_ck_CutLateD2 and rdb_ck_CutLateD pair up like rdb_ck_CutLateP2 and rdb_ck_CutLateP but
    ''' as separate controls, so their checked state is independent of the _P pair unless they share
    ''' a container.
    ''' </summary>
    Friend WithEvents rdb_ck_CutLateD2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_ck_CutLateD As System.Windows.Forms.RadioButton
    Friend WithEvents txtCutLate8_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate8_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_D1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdb_ckLate_To_Abs As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ckb_ckFirstLate and ckb_ck_NoCountLate are independent check boxes, so both can be checked
    ''' at the same time.
    ''' </summary>
    Friend WithEvents ckb_ckFirstLate As System.Windows.Forms.CheckBox
    Friend WithEvents rdb_ckLate_To_Abs2 As System.Windows.Forms.RadioButton
    Friend WithEvents ckb_ck_NoCountLate As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' txt_Late_absHour holds its value as text; reading it as a number requires conversion, and an
    ''' empty box yields an empty string rather than zero.
    ''' </summary>
    Friend WithEvents txt_Late_absHour As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' txt_OverLateTime sits next to ckb_ckOverLateTime; the check box state and the text box
    ''' content are separate properties, so code must read both to know whether the value applies.
    ''' </summary>
    Friend WithEvents txt_OverLateTime As System.Windows.Forms.TextBox
    Friend WithEvents ckb_ckOverLateTime As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    ''' <summary>
    ''' Twenty-four text boxes named txt_CutBeforce1 to 8 with suffixes _P1 to _P3; the spelling
    ''' Beforce is part of the field names and must be used exactly as written when referring to
    ''' them.
    ''' </summary>
    Friend WithEvents txt_CutBeforce8_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce7_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce6_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce5_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce4_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce3_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce2_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce1_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce8_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce7_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce6_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce5_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce4_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce3_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce2_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce1_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce8_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce7_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce6_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce5_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce4_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce3_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce2_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutBeforce1_P1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' rdbCk_CutBeforceP2 and rdbCk_CutBeforceP are another two-way radio choice, independent of
    ''' the late-time radio pairs unless they share a container.
    ''' </summary>
    Friend WithEvents rdbCk_CutBeforceP2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCk_CutBeforceP As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    ''' <summary>
    ''' The txt_Countbeforce fields use a lowercase b, unlike txt_CutBeforce; VB identifiers are
    ''' case-insensitive, so the difference does not create separate names, but the rest of the
    ''' spelling must match.
    ''' </summary>
    Friend WithEvents txt_Countbeforce8_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce7_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce6_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce5_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce4_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce3_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce2_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce1_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce8_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce7_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce6_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce5_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce4_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce3_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Countbeforce2_P2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' ds_Navigation, ds_Table and ds_DataLoad are each paired by name with a Mydata field below;
    ''' as DataSet fields they start as Nothing, so reading Tables on one before it is created
    ''' throws a NullReferenceException.
    ''' </summary>
    Private ds_Navigation As DataSet
    ''' <summary>
    ''' da_Navigation, da_Table and da_DataLoad are of type Mydata, and nothing here creates them;
    ''' each must be assigned before any member is called.
    ''' </summary>
    Private da_Navigation As Mydata
    ''' <summary>
    ''' LoadTableMaster is typed ConnLoadTableMaster and starts as Nothing like the other reference
    ''' fields.
    ''' </summary>
    Private LoadTableMaster As ConnLoadTableMaster
    Private ds_Table As DataSet
    Private da_Table As Mydata
    Private ds_DataLoad As DataSet
    Private da_DataLoad As Mydata
    ''' <summary>
    ''' CkAED is a String that starts as Nothing, which differs from an empty string in comparisons
    ''' such as String.IsNullOrEmpty or Equals calls on the instance.
    ''' </summary>
    Private CkAED As String
    ''' <summary>
    ''' ckEdit and ckAdd are Booleans that start as False, so until something sets them the form
    ''' reports neither an add nor an edit in progress; nothing here prevents both from being True
    ''' at once.
    ''' </summary>
    Private ckEdit As Boolean
    Private ckAdd As Boolean
    ''' <summary>
    ''' GNode holds a TreeNode reference and starts as Nothing, so any use of its Text, Tag or Nodes
    ''' requires a prior assignment.
    ''' </summary>
    Private GNode As TreeNode
    ''' <summary>
    ''' tmpID is a String that starts as Nothing rather than an empty string.
    ''' </summary>
    Private tmpID As String

    ''' <summary>
    ''' FRTool is a Public field, so any code holding the form can read or replace it; it stays
    ''' Nothing until assigned and is not tied to this form's lifetime by anything declared here.
    ''' </summary>
    Public FRTool As frmtoolsconfig

End Class
