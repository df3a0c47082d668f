' Declares the child controls and private state fields of a Windows Forms form. The class is
' Partial, so the compiler merges these members with the class's other partial declarations into
' one frmConfigShift. Every control field is Friend WithEvents: code in the same assembly can read
' it, and any handler bound with a Handles clause follows whatever object is assigned to the
' field. The declarations create no objects, so each field stays Nothing, False or an unset string
' until other code assigns it, and anything that reads a field depends on that assignment having
' run first. Many controls come in named families (M/D, A/B, numbered series), and some families
' mix text boxes with Janus MaskEdit controls.
Imports TimeAtt.Utility
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Janus.Windows.GridEX
Imports System.Resources
Imports System.Runtime.InteropServices
Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for components that are not controls; in the usual designer pattern, components
    ''' built against it are disposed together with the form. Like every field here it starts as
    ''' Nothing, so any disposal code that reaches it before it is assigned sees Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A standard file dialog. ShowDialog returns a DialogResult, and FileName is only meaningful
    ''' after the user confirms with OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' One of four image lists. A ToolBarButton's ImageIndex refers into whichever ImageList is
    ''' assigned to its toolbar, so reordering images in that list changes which icon each button
    ''' shows.
    ''' </summary>
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' The toolbar is a Tiger.ToolBar, but its buttons are standard ToolBarButton objects. Code
    ''' that identifies a pressed button by comparing it to one of these fields works only if that
    ''' same instance is the one placed in the toolbar.
    ''' </summary>
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    ''' <summary>
    ''' Thirteen buttons are numbered 1 to 13 here and ToolBarButton14 is declared further down. The
    ''' numbers do not set the on-screen order, which follows the order of the toolbar's Buttons
    ''' collection.
    ''' </summary>
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    ''' <summary>
    ''' Janus GridEX grid. Because the field is WithEvents, assigning a different GridEX instance to
    ''' it moves every Handles-bound grid handler onto the new instance.
    ''' </summary>
    Friend WithEvents gexShift As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shift and food values come as M and D pairs (txtShiftM/txtShiftD, txtFoodM/txtFoodD).
    ''' TextBox.Text returns an empty string rather than Nothing when the box is blank, so numeric
    ''' reads of these boxes must deal with blank text.
    ''' </summary>
    Friend WithEvents txtShiftM As System.Windows.Forms.TextBox
    Friend WithEvents txtFoodM As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Checked is a plain Boolean unless ThreeState is on; a three-state box also has an
    ''' Indeterminate CheckState that Checked reports as True.
    ''' </summary>
    Friend WithEvents ckbLate_N As System.Windows.Forms.CheckBox
    Friend WithEvents ckbBeforce_N As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtShiftD As System.Windows.Forms.TextBox
    Friend WithEvents txtFoodD As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ckbBeforceOT As System.Windows.Forms.CheckBox
    Friend WithEvents ckbLateOT As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Shift_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' rdb_1 and rdb_2 are mutually exclusive only when AutoCheck is on and both sit in the same
    ''' parent container. Moving one into another group box lets both be checked at once.
    ''' </summary>
    Friend WithEvents rdb_1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt_Shift_Code As System.Windows.Forms.TextBox
    Friend WithEvents rdb_2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_TimeOverOT As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Timespecial As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Start/end masked editors come in S and E pairs numbered 3 to 8, giving six pairs, declared
    ''' from 8E down to 3S. A loop that builds these names must stay within 3 to 8 and use the S or
    ''' E suffix exactly.
    ''' </summary>
    Friend WithEvents msk_Time8E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time8S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time7E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time7S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time6E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time6S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time5E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time5S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time4E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time4S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time3E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time3S As Janus.Windows.GridEX.EditControls.MaskEdit
    ''' <summary>
    ''' The override and special boxes follow a prefix and suffix scheme: txtM_ and txtD_ prefixes
    ''' combined with D, H and HD suffixes, with Shift, Food and Special stems. txtD_ has both Shift
    ''' and Food boxes for every suffix, while txtM_ has only OverShiftH, OverFoodD and OverShiftD.
    ''' </summary>
    Friend WithEvents txtM_OverShiftH As System.Windows.Forms.TextBox
    Friend WithEvents txtM_OverFoodD As System.Windows.Forms.TextBox
    Friend WithEvents txtM_OverShiftD As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents txtD_OverFoodHD As System.Windows.Forms.TextBox
    Friend WithEvents txtD_OverShiftHD As System.Windows.Forms.TextBox
    Friend WithEvents txtD_OverFoodH As System.Windows.Forms.TextBox
    Friend WithEvents txtD_OverShiftH As System.Windows.Forms.TextBox
    Friend WithEvents txtD_OverFoodD As System.Windows.Forms.TextBox
    Friend WithEvents txtD_OverShiftD As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents txtM_SpecialHD As System.Windows.Forms.TextBox
    Friend WithEvents txtM_SpecialH As System.Windows.Forms.TextBox
    Friend WithEvents txtM_SpecialD As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents txtD_SpecialHD As System.Windows.Forms.TextBox
    Friend WithEvents txtD_SpecialH As System.Windows.Forms.TextBox
    Friend WithEvents txtD_SpecialD As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Masked time editors for one group of settings. They are Janus MaskEdit controls, not
    ''' TextBoxes, so code that treats them as text must use the MaskEdit type or a common base type
    ''' rather than cast to TextBox.
    ''' </summary>
    Friend WithEvents msk_TimeOut As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Total_Break As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_TimebreakE As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_TimebreakS As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Sine_Late As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_TimeIn As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_SinceIn As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txt_Time_to_Shift As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ckb_LateTimeBreak As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_BeforeTimeBreak As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gbCHR As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' This group mixes masked time editors (mskTime_countHour, mskTotalTimeF, mskTimeF,
    ''' mskTimeFin) with the check box ckbTimeFIN declared below; ckbTimeFOut at the Button1 area is
    ''' a separate check box.
    ''' </summary>
    Friend WithEvents mskTime_countHour As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mskTotalTimeF As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mskTimeF As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents mskTimeFin As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ckbTimeFIN As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A legacy Menu-based ContextMenu, not a ContextMenuStrip; it is attached through a control's
    ''' ContextMenu property, not ContextMenuStrip.
    ''' </summary>
    Friend WithEvents CM2 As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Four OT text boxes, declared in the order 2, 1, 4, 3; declaration order has no effect on
    ''' layout, tab order or name lookups.
    ''' </summary>
    Friend WithEvents txt_OT2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_OT1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_OT4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_OT3 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so TXTMAB2 and txtMAB2 would name the same
    ''' field. Any new member whose name differs from an existing one only by case clashes with it.
    ''' </summary>
    Friend WithEvents txtMAB As System.Windows.Forms.TextBox
    Friend WithEvents txtMAB1 As System.Windows.Forms.TextBox
    Friend WithEvents TXTMAB2 As System.Windows.Forms.TextBox
    Friend WithEvents ckbA As System.Windows.Forms.CheckBox
    Friend WithEvents ckbB As System.Windows.Forms.CheckBox
    Friend WithEvents ckPayholidayShift_Food As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The prirovexM names, and the prirovexD names that follow, use two digits: the first runs 1 to 3 and
    ''' the second 1 to 8, giving 24 boxes in each set. No name such as prirovexM19 or prirovexM20 exists.
    ''' Controls.Find returns an empty array for a missing name rather than throwing, so a lookup
    ''' built from two counters must keep the second counter within 1 to 8 or it silently finds
    ''' nothing.
    ''' </summary>
    Friend WithEvents prirovexM38 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM37 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM36 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM35 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM34 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM33 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM32 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM31 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM28 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM27 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM26 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM25 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM24 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM23 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM22 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM21 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM18 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM17 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM16 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM15 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM14 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM13 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM12 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexM11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The D set of the two-digit text boxes parallels the M set above. Both are declared in
    ''' descending order, which affects neither the Name property nor lookups by name.
    ''' </summary>
    Friend WithEvents prirovexD38 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD37 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD36 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD35 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD34 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD33 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD32 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD31 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD28 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD27 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD26 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD25 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD24 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD23 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD22 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD21 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD18 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD17 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD16 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD15 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD14 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD13 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD12 As System.Windows.Forms.TextBox
    Friend WithEvents prirovexD11 As System.Windows.Forms.TextBox
    Friend WithEvents bttPRIROVEX As System.Windows.Forms.Button
    ''' <summary>
    ''' A single ToolTip component serves any number of controls; each control gets its text through
    ''' SetToolTip, and passing Nothing or an empty string removes that control's tip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Msk_totalTime is a different field from the msk_-prefixed editors above only because its
    ''' stem differs; case alone would not make it distinct.
    ''' </summary>
    Friend WithEvents Msk_totalTime As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' ckCalOTAutoShift and CK_LimilOTLow here have A and B counterparts in the later group
    ''' (ckCalOTAutoShiftA/B, CK_LimilOTLowA/B), so a setting may exist in three places that are
    ''' read separately.
    ''' </summary>
    Friend WithEvents ckCalOTAutoShift As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' txtCkMoveLate and txtckMoveBeforce pair with txtCkMoveLate2 and txtckMoveBeforce2 below; as
    ''' with every field here, each name must be spelled exactly as declared, apart from case.
    ''' </summary>
    Friend WithEvents txtCkMoveLate As System.Windows.Forms.TextBox
    Friend WithEvents txtckMoveBeforce As System.Windows.Forms.TextBox
    Friend WithEvents ckShiftFood_Leave As System.Windows.Forms.CheckBox
    Friend WithEvents ckHreal As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ckbTimeFOut As System.Windows.Forms.CheckBox
    Friend WithEvents ToolBarButton14 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Six boxes s1 to s6, declared in the order 3, 2, 1, 6, 5, 4.
    ''' </summary>
    Friend WithEvents s3 As System.Windows.Forms.TextBox
    Friend WithEvents s2 As System.Windows.Forms.TextBox
    Friend WithEvents s1 As System.Windows.Forms.TextBox
    Friend WithEvents s6 As System.Windows.Forms.TextBox
    Friend WithEvents s5 As System.Windows.Forms.TextBox
    Friend WithEvents s4 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' SH_1 and SH_2 are text boxes, so their values reach code as strings.
    ''' </summary>
    Friend WithEvents SH_2 As System.Windows.Forms.TextBox
    Friend WithEvents SH_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCkMoveLate2 As System.Windows.Forms.TextBox
    Friend WithEvents txtckMoveBeforce2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Despite its CK prefix this field is a TextBox, so it holds text, not a checked state; the
    ''' same holds for CK_LimilOTLowA and CK_LimilOTLowB.
    ''' </summary>
    Friend WithEvents CK_LimilOTLow As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' TShiftRam is the text box and Tram is a Label; only the text box accepts user input.
    ''' </summary>
    Friend WithEvents TShiftRam As System.Windows.Forms.TextBox
    Friend WithEvents Tram As System.Windows.Forms.Label
    Friend WithEvents CountShift As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents LateCutShift As System.Windows.Forms.TextBox
    Friend WithEvents CanNotRequestOT As System.Windows.Forms.CheckBox
    Friend WithEvents cksplitShift As System.Windows.Forms.CheckBox
    Friend WithEvents ckShiftkiTo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The LamtanOT series mixes types: 1, 2, 4 and 5 are MaskEdit controls, while 3, 6, 7 and 8
    ''' are TextBoxes. A loop over LamtanOT1 to LamtanOT8 must check or cast each control's type
    ''' rather than assume one type for all eight.
    ''' </summary>
    Friend WithEvents LamtanOT5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents LamtanOT4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents LamtanOT2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents LamtanOT1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents LamtanOT6 As System.Windows.Forms.TextBox
    Friend WithEvents LamtanOT3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents LamtanOT8 As System.Windows.Forms.TextBox
    Friend WithEvents LamtanOT7 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' FoodMMthD and FoodMMthM repeat the D and M suffix pairing used by the food and shift boxes
    ''' earlier.
    ''' </summary>
    Friend WithEvents FoodMMthD As System.Windows.Forms.TextBox
    Friend WithEvents FoodMMthM As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' LateDelinew1 to LateDelinew3 and LateDelinewBD1 to LateDelinewBD2 form two series; the BD
    ''' series has two members and the plain series three.
    ''' </summary>
    Friend WithEvents LateDelinewBD2 As System.Windows.Forms.TextBox
    Friend WithEvents LateDelinewBD1 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents LateDelinew2 As System.Windows.Forms.TextBox
    Friend WithEvents LateDelinew1 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents LateDelinew3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' In the Compart series only Compart1 is a MaskEdit; Compart2 to Compart6 are TextBoxes.
    ''' </summary>
    Friend WithEvents Compart6 As System.Windows.Forms.TextBox
    Friend WithEvents Compart4 As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Compart5 As System.Windows.Forms.TextBox
    Friend WithEvents Compart3 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Compart1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Compart2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Splitter resizes the control docked immediately before it in the z-order, so the dock
    ''' order of Panel1, Splitter1 and Panel2 decides which panel the splitter drags.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents StartBreak As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CKnotPayOT and CkLateOT are check boxes, while BreakOT, despite the shared OT ending, is a
    ''' TextBox.
    ''' </summary>
    Friend WithEvents CKnotPayOT As System.Windows.Forms.CheckBox
    Friend WithEvents CkLateOT As System.Windows.Forms.CheckBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents BreakOT As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    ''' <summary>
    ''' Janus MultiColumnCombo; like the grid, it is WithEvents, so replacing the instance moves its
    ''' Handles-bound handlers to the new object.
    ''' </summary>
    Friend WithEvents mccDayorNight As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents ME2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents ME1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The ark series has sixteen members of mixed type: ark3, 4, 5, 7, 8, 9, 12, 13 and 14 are
    ''' MaskEdit controls, and ark1, 2, 6, 10, 11, 15 and 16 are TextBoxes. Code that addresses them
    ''' by number must branch on the type.
    ''' </summary>
    Friend WithEvents ark11 As System.Windows.Forms.TextBox
    Friend WithEvents ark10 As System.Windows.Forms.TextBox
    Friend WithEvents ark6 As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents ark3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents ark1 As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents ark2 As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents CK_ViCountShift As System.Windows.Forms.CheckBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents ark5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents ark4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents ark14 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents ark13 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents ark12 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents ark16 As System.Windows.Forms.TextBox
    Friend WithEvents ark15 As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents ark9 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents ark8 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents ark7 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The A and B settings run in parallel: CK_LimilOTLowA/B, ckCalOTAutoShiftA/B and LimitOTA/B,
    ''' one of each kind per letter.
    ''' </summary>
    Friend WithEvents CK_LimilOTLowB As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents ckCalOTAutoShiftB As System.Windows.Forms.CheckBox
    Friend WithEvents ckCalOTAutoShiftA As System.Windows.Forms.CheckBox
    Friend WithEvents CK_LimilOTLowA As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents LimitOTB As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents LimitOTA As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    ''' <summary>
    ''' Two numbered text box series: TSN1 to TSN6 and TFN1 to TFN10, all TextBoxes, declared out of
    ''' numeric order.
    ''' </summary>
    Friend WithEvents TFN4 As System.Windows.Forms.TextBox
    Friend WithEvents TSN3 As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents TFN2 As System.Windows.Forms.TextBox
    Friend WithEvents TSN1 As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents TSN6 As System.Windows.Forms.TextBox
    Friend WithEvents TSN4 As System.Windows.Forms.TextBox
    Friend WithEvents TSN2 As System.Windows.Forms.TextBox
    Friend WithEvents TFN6 As System.Windows.Forms.TextBox
    Friend WithEvents TSN5 As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents TFN5 As System.Windows.Forms.TextBox
    Friend WithEvents TFN3 As System.Windows.Forms.TextBox
    Friend WithEvents TFN1 As System.Windows.Forms.TextBox
    Friend WithEvents TFN8 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents TFN7 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents TFN10 As System.Windows.Forms.TextBox
    Friend WithEvents TFN9 As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents txtPrineno As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Bcar1 and Bcar2 are text boxes; the Mcar series below uses MaskEdit for all six members
    ''' instead.
    ''' </summary>
    Friend WithEvents Bcar2 As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Bcar1 As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    ''' <summary>
    ''' Auto_1 and Auto_2 are both MaskEdit controls.
    ''' </summary>
    Friend WithEvents Auto_2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Auto_1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Mcar1 to Mcar6 are all MaskEdit controls.
    ''' </summary>
    Friend WithEvents Mcar6 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Mcar5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Mcar4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Mcar3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Mcar2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Mcar1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtS names use two digits: the first is 1 or 2 and the second runs 1 to 3, giving six boxes
    ''' (TxtS11 to TxtS23). TxtSF1 to TxtSF4 form a separate single-digit series, so a name such as
    ''' TxtS14 or TxtSF5 matches no field.
    ''' </summary>
    Friend WithEvents TxtS12 As System.Windows.Forms.TextBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents TxtS11 As System.Windows.Forms.TextBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents TxtS23 As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents TxtS22 As System.Windows.Forms.TextBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents TxtS21 As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents TxtS13 As System.Windows.Forms.TextBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents TxtSF4 As System.Windows.Forms.TextBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents TxtSF3 As System.Windows.Forms.TextBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents TxtSF1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtV1 and txtV2 are MaskEdit controls, while txtV3 and txtV4 are TextBoxes, despite sharing
    ''' the txt prefix.
    ''' </summary>
    Friend WithEvents txtV2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtV1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents txtV4 As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents txtV3 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label

#Region "Load form"


    ''' <summary>
    ''' Private String with no initializer, so it is Nothing, not an empty string, until first
    ''' assigned; a comparison that treats Nothing and "" alike behaves differently from one that
    ''' does not.
    ''' </summary>
    Private CkAED As String
    ''' <summary>
    ''' Both flags are declared in one statement and start as False. Nothing in the declaration
    ''' stops both from being True at once; any exclusivity between them depends on the code that
    ''' sets them.
    ''' </summary>
    Private ckEdit, ckAdd As Boolean
    ''' <summary>
    ''' A TreeNode reference that starts as Nothing; reading its members before assignment raises a
    ''' NullReferenceException.
    ''' </summary>
    Private GNode As System.Windows.Forms.TreeNode

    ''' <summary>
    ''' Starts as Nothing; like CkAED, it is distinct from an empty string until code assigns it.
    ''' </summary>
    Private tmpID As String
#End Region


#Region "Change Node in TreeNode"


    ''' <summary>
    ''' A Public field, so code outside the assembly can read or replace this frmtoolsconfig
    ''' reference. It is not WithEvents, so no Handles-bound handlers follow it when it changes.
    ''' </summary>
    Public FRTool As frmtoolsconfig
    ''' <summary>
    ''' Typed as Object, so any value fits and member calls on it rely on late binding or an
    ''' explicit cast. It starts as Nothing.
    ''' </summary>
    Private TmpObiect As Object



#End Region
End Class
