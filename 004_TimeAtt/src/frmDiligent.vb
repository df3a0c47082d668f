' Declares the controls and a few state fields of a Windows Forms form. The controls include a
' toolbar, a status bar, image lists and a context menu. A tab control holds pages with gradient
' panels, group boxes, Janus grids, multi-column and calendar combos, check boxes, radio buttons,
' masked boxes and many numbered text boxes. Each control is a Friend WithEvents field, so Handles
' clauses anywhere in the partial class can bind to it and any code in the assembly can reach it.
' Each field stays Nothing until an object is assigned to it, so reading one before then throws
' NullReferenceException. The Dim fields at the end are per-instance state that every method of
' the form shares.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports Janus.Windows.GridEX.EditControls

Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Components that are not controls, such as ImageList and ContextMenu, are not disposed
    ''' through any Controls collection. A Container disposes each component added to it when the
    ''' container itself is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents turns each of these fields into a property whose setter detaches Handles-clause
    ''' handlers from the old object and attaches them to the new one. Friend lets any code in this
    ''' assembly replace a control this way. Removing WithEvents from a field stops every Handles
    ''' clause that names it from compiling.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' ImageList images are looked up by index or by key. Inserting or removing an image shifts the
    ''' index of every later image and changes the icon of anything that refers to it by ImageIndex.
    ''' </summary>
    Friend WithEvents img As System.Windows.Forms.ImageList
    ''' <summary>
    ''' An ImageList is a component, not a control, so it has no parent and appears on no tab page.
    ''' Controls reach its images only through a property such as ImageList that points to it.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Each image list keeps its own index sequence, so the same ImageIndex picks different images
    ''' depending on which list a control is linked to.
    ''' </summary>
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    ''' <summary>
    ''' This type comes from the Tiger namespace rather than from System.Windows.Forms. The Handles
    ''' clauses that can bind to this field depend on the events that type declares.
    ''' </summary>
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    ''' <summary>
    ''' A ToolBarButton raises no Click of its own. A press is reported through the ButtonClick
    ''' event of the System.Windows.Forms.ToolBar that holds it, with the pressed button in the
    ''' event arguments, so telling buttons apart means comparing that button with these fields.
    ''' </summary>
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' The number in a button's name does not set where it appears. Display order follows the order
    ''' of the toolbar's Buttons collection.
    ''' </summary>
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
    ''' <summary>
    ''' StatusBarPanel objects show nothing on their own; each appears only inside the Panels
    ''' collection of a status bar that is set to show panels.
    ''' </summary>
    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' StatusBarPanel3 is declared after panels 4 and 5. Its position on screen follows the Panels
    ''' collection, not this declaration order or its name.
    ''' </summary>
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' Docking and anchoring of the children of a Panel are measured against the panel, not the
    ''' form, so resizing the panel moves or stretches them.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Only the selected TabPage is visible. Controls on the other pages still exist and keep their
    ''' values, so code can read a text box on a hidden page and get its last contents.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage shows as a tab only after it is added to the TabPages collection of a tab control,
    ''' and its Text becomes the tab caption.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The gradient panels are containers, so controls placed on them are their children and are
    ''' hidden, moved or disabled along with them.
    ''' </summary>
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    ''' <summary>
    ''' A GroupBox is a container: disabling it disables every child, and moving it moves them,
    ''' whatever their own Enabled or Location values are.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A Janus MultiColumnCombo shows several columns in its drop-down. The value it reports and
    ''' the text it displays can come from different columns, so Value and Text are not
    ''' interchangeable.
    ''' </summary>
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' mccS_Cm1 and mccE_Cm1 are separate controls, and nothing in their declarations ties one
    ''' selection to the other. Any required order between the two values has to be checked where
    ''' they are read.
    ''' </summary>
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' The same holds for mccS_Emp and mccE_Emp: each combo keeps its own selection independently
    ''' of the other.
    ''' </summary>
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    ''' <summary>
    ''' A Label never takes focus. When its text has a mnemonic, pressing that key sends focus to
    ''' the next control in tab order.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A RadioButton with AutoCheck unchecks only the radio buttons that share its parent
    ''' container. rdb_All, rdb_IDEmp and rdb_Cm1 exclude each other only while they have the same
    ''' parent.
    ''' </summary>
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Checked changes on rdb_IDEmp raise CheckedChanged on both the newly checked and the newly
    ''' unchecked button, so a handler sees two events for one click.
    ''' </summary>
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' When a DataSource is set, the grid shows rows from that source. Rebinding replaces the
    ''' displayed rows and moves the current row, so any row index saved earlier no longer points to
    ''' the same record.
    ''' </summary>
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' GroupBox4 and GroupBox5 are containers, so the check boxes and text boxes inside them take
    ''' their Location relative to the box, not to the form.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' When a check box has ThreeState set and is Indeterminate, Checked still returns True. Code
    ''' that must tell the three states apart has to read CheckState.
    ''' </summary>
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each CheckBox keeps its own Checked value, and checking one never clears another, unlike
    ''' radio buttons that share a parent.
    ''' </summary>
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text on a TextBox is whatever the user typed. A blank or non-numeric entry makes CInt or
    ''' CDbl throw InvalidCastException when it is converted.
    ''' </summary>
    Friend WithEvents txtB9 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' gexPerson and GridEX1 are independent grids. Selecting a row in one moves no position in the
    ''' other unless both are bound to the same currency source.
    ''' </summary>
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    ''' <summary>
    ''' A Button raises Click on a mouse click, on Enter or Space while it has focus, and when it is
    ''' the form's AcceptButton and Enter is pressed elsewhere.
    ''' </summary>
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' CalendarCombo1 and CalendarCombo2 are separate date pickers with no link between them, so
    ''' the first can hold a later date than the second.
    ''' </summary>
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents CalendarCombo2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents XpGradientPanel4 As mdobler.XPCommonControls.XPGradientPanel
    ''' <summary>
    ''' A ContextMenu appears only when it is assigned to a control's ContextMenu property or when
    ''' its Show method is called.
    ''' </summary>
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' A MenuItem raises Click when chosen. Its Index is its position in the parent menu, so
    ''' inserting an item shifts the index of every later one.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' LimitOT1 to LimitOT5 are five separate fields with no array or collection over them, so code
    ''' that walks them as a series must name each one.
    ''' </summary>
    Friend WithEvents LimitOT1 As System.Windows.Forms.TextBox
    Friend WithEvents LimitOT2 As System.Windows.Forms.TextBox
    Friend WithEvents LimitOT3 As System.Windows.Forms.TextBox
    Friend WithEvents LimitOT4 As System.Windows.Forms.TextBox
    Friend WithEvents LimitOT5 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The L labels are declared in the order 1, 5, 4, 3, 2, which has no effect on where they
    ''' appear.
    ''' </summary>
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents L5 As System.Windows.Forms.Label
    Friend WithEvents L4 As System.Windows.Forms.Label
    Friend WithEvents L3 As System.Windows.Forms.Label
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields are declared out of numeric order. Field order has no effect on layout or tab
    ''' order, which follow each control's TabIndex and its place in the parent's Controls
    ''' collection.
    ''' </summary>
    Friend WithEvents D1 As System.Windows.Forms.TextBox
    Friend WithEvents D12 As System.Windows.Forms.TextBox
    Friend WithEvents D11 As System.Windows.Forms.TextBox
    Friend WithEvents D10 As System.Windows.Forms.TextBox
    Friend WithEvents D9 As System.Windows.Forms.TextBox
    Friend WithEvents D8 As System.Windows.Forms.TextBox
    Friend WithEvents D7 As System.Windows.Forms.TextBox
    Friend WithEvents D6 As System.Windows.Forms.TextBox
    Friend WithEvents D5 As System.Windows.Forms.TextBox
    Friend WithEvents D4 As System.Windows.Forms.TextBox
    Friend WithEvents D3 As System.Windows.Forms.TextBox
    Friend WithEvents D2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SELMEDOR2 is a TextBox while SELMEDOR1 is a Label, so only SELMEDOR2 accepts input despite
    ''' the shared stem.
    ''' </summary>
    Friend WithEvents SELMEDOR2 As System.Windows.Forms.TextBox
    Friend WithEvents SELMEDOR1 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' MaxLength on a TextBox limits typing only; a value assigned to Text from code is not cut to
    ''' that length.
    ''' </summary>
    Friend WithEvents txtEarly_B As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TabPage3 shows its controls only while it is the selected page. Its child controls are still
    ''' created and readable while another tab is shown.
    ''' </summary>
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel5 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The CT check boxes are declared out of numeric order. Each Checked value is independent of
    ''' the others, so reading them as a set means naming all twenty.
    ''' </summary>
    Friend WithEvents CT13 As System.Windows.Forms.CheckBox
    Friend WithEvents CT12 As System.Windows.Forms.CheckBox
    Friend WithEvents CT11 As System.Windows.Forms.CheckBox
    Friend WithEvents CT10 As System.Windows.Forms.CheckBox
    Friend WithEvents CT20 As System.Windows.Forms.CheckBox
    Friend WithEvents CT19 As System.Windows.Forms.CheckBox
    Friend WithEvents CT9 As System.Windows.Forms.CheckBox
    Friend WithEvents CT18 As System.Windows.Forms.CheckBox
    Friend WithEvents CT17 As System.Windows.Forms.CheckBox
    Friend WithEvents CT16 As System.Windows.Forms.CheckBox
    Friend WithEvents CT15 As System.Windows.Forms.CheckBox
    Friend WithEvents CT14 As System.Windows.Forms.CheckBox
    Friend WithEvents CT7 As System.Windows.Forms.CheckBox
    Friend WithEvents CT5 As System.Windows.Forms.CheckBox
    Friend WithEvents CT6 As System.Windows.Forms.CheckBox
    Friend WithEvents CT3 As System.Windows.Forms.CheckBox
    Friend WithEvents CT4 As System.Windows.Forms.CheckBox
    Friend WithEvents CT2 As System.Windows.Forms.CheckBox
    Friend WithEvents CT1 As System.Windows.Forms.CheckBox
    Friend WithEvents CT8 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Controls on TabPage4 belong to its Controls collection. A loop over another page's Controls
    ''' does not reach them.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel6 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' J4 to J1 are declared in descending order. The order of these declarations does not set
    ''' their tab order or position.
    ''' </summary>
    Friend WithEvents J4 As System.Windows.Forms.TextBox
    Friend WithEvents J3 As System.Windows.Forms.TextBox
    Friend WithEvents J2 As System.Windows.Forms.TextBox
    Friend WithEvents J1 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel7 As mdobler.XPCommonControls.XPGradientPanel
    ''' <summary>
    ''' The tl text boxes are interleaved with labels in the declarations. Which label sits beside
    ''' which box is set by Location, not by field order.
    ''' </summary>
    Friend WithEvents tl1 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents tl8 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents tl7 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents tl6 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents tl5 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents tl4 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents tl3 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tl2 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents tl11 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents tl10 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents tl9 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents tl15 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents tl14 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents tl13 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents tl12 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' Button10, Button11 and Button12 each raise their own Click, so one handler can serve all
    ''' three only by listing each in its Handles clause or by checking sender.
    ''' </summary>
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel8 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' The field name is used exactly as written. Renaming it breaks every Handles clause and every
    ''' reference that uses it.
    ''' </summary>
    Friend WithEvents CountAddTimeinout As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ManchineNopay is a plain TextBox with no mask, so any characters can be typed into it.
    ''' </summary>
    Friend WithEvents ManchineNopay As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel9 As mdobler.XPCommonControls.XPGradientPanel
    ''' <summary>
    ''' GridEX2 has its own DataSource and current row, separate from GridEX1 and gexPerson.
    ''' </summary>
    Friend WithEvents GridEX2 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    ''' <summary>
    ''' rdb5 excludes rdb_All, rdb_IDEmp and rdb_Cm1 only if it shares their parent container. With
    ''' a different parent it forms its own group, and more than one button can be checked at once.
    ''' </summary>
    Friend WithEvents rdb5 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' What Text returns depends on TextMaskFormat. By default literals are included and prompt
    ''' characters are not, so converting Text to a number can fail while the mask is only partly
    ''' filled. MaskCompleted tells whether every required position has been entered.
    ''' </summary>
    Friend WithEvents MaskAge As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' Because grpNisire is a container, setting its Visible or Enabled to False hides or disables
    ''' the masked boxes inside it together.
    ''' </summary>
    Friend WithEvents grpNisire As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The same TextMaskFormat rule applies before this value is converted to an amount.
    ''' </summary>
    Friend WithEvents MaskAddMoney As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    ''' <summary>
    ''' MenuItem3 shows only as part of a menu it has been added to, and its Shortcut key works only
    ''' while that menu is attached to a control or form.
    ''' </summary>
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    ''' <summary>
    ''' The S text boxes are declared in mixed order, from S4 through S12. Any code that treats them
    ''' as a numbered series must map each name to its number itself.
    ''' </summary>
    Friend WithEvents S4 As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents S1 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents S6 As System.Windows.Forms.TextBox
    Friend WithEvents S8 As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents S7 As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents S3 As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents S5 As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents S2 As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents S9 As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents S11 As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents S10 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents S12 As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtGarriVex1 to txtGarriVex4 hold text, not numbers, so every arithmetic use has to convert
    ''' Text first, and that conversion fails on non-numeric input.
    ''' </summary>
    Friend WithEvents txtGarriVex3 As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents txtGarriVex2 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txtGarriVex1 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents txtGarriVex4 As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    ''' <summary>
    ''' Tj1 to Tj4 follow the same rule: each Text is a String that has to be converted before any
    ''' comparison by value.
    ''' </summary>
    Friend WithEvents Tj3 As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Tj2 As System.Windows.Forms.TextBox
    Friend WithEvents Tj1 As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Tj4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CK_reduceLevel raises CheckedChanged both when the user clicks it and when code sets
    ''' Checked, so a handler cannot tell the two apart by the event alone.
    ''' </summary>
    Friend WithEvents CK_reduceLevel As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' CKMD2 and CKMD1 are check boxes, not radio buttons, so both can be checked at the same time.
    ''' </summary>
    Friend WithEvents CKMD2 As System.Windows.Forms.CheckBox
    Friend WithEvents CKMD1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' XpGradientPanel10 is a container like the other gradient panels, so its children move and
    ''' hide with it.
    ''' </summary>
    Friend WithEvents XpGradientPanel10 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    ''' <summary>
    ''' The su text boxes are declared out of order, and their numbers say nothing about their tab
    ''' order or layout.
    ''' </summary>
    Friend WithEvents su3 As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents su2 As System.Windows.Forms.TextBox
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents su1 As System.Windows.Forms.TextBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents su5 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' CkAED, tmpID and Ck_codeMenu are Nothing until assigned, and calling an instance member such
    ''' as Length on one of them then throws NullReferenceException.
    ''' </summary>
    Dim CkAED As String
    ''' <summary>
    ''' Boolean fields start False, so ckEdit, ckAdd and ckcomboEmp all read False until something
    ''' sets them.
    ''' </summary>
    Dim ckEdit As Boolean
    ''' <summary>
    ''' Nothing in these declarations keeps ckAdd and ckEdit from both being True at once, and each
    ''' keeps its value until it is assigned again.
    ''' </summary>
    Dim ckAdd As Boolean
    ''' <summary>
    ''' tmpID is a per-instance field, so each frmDiligent object holds its own value and no value
    ''' is shared between two open forms.
    ''' </summary>
    Dim tmpID As String
    ''' <summary>
    ''' A class-level Dim declares a Private field, so ckcomboEmp and the fields above it are
    ''' visible only inside frmDiligent, unlike the Friend controls.
    ''' </summary>
    Dim ckcomboEmp As Boolean


End Class
