' Declares the fields and enums of a form class: a long run of menu items, a thread reference,
' three private strings and three enums that give names to Integer case codes. Every menu field is
' Friend WithEvents, so any code in the same assembly can reach it, and any Handles clause on it
' follows the field whenever a new item is assigned. Every menu field except TAMASAT1 holds
' Nothing until something assigns it. TAMASAT1 is created with the form instance because it is
' declared As New.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each of these fields holds Nothing until it is assigned. Reading or setting a property such
    ''' as Visible or Enabled through one that is still Nothing throws NullReferenceException.
    ''' Because the fields are WithEvents, assigning a new item moves any Handles-bound handlers to
    ''' the new object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents CommandBarButtonItem145 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem133 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem78 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem83 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem196 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem203 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem377 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem433 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem229 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem351 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem268 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem276 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem286 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem378 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem389 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem402 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem404 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem435 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem55 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem166 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem56 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem167 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem152 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem393 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem338 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem287 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem115 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem128 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem328 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem331 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem345 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem463 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem464 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem85 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem86 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem340 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem327 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem319 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem81 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The ToolStripMenuItem numbers jump around in declaration order: 28, then 29 after
    ''' MTWorkcenter4, then 30 to 37 further down. Neither the numbers nor the order can be used to
    ''' enumerate these items or to infer their neighbours; refer to each field by its full name.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MTWorkcenter4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Audit1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Audit2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Audit3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMZenberix3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMZenberix4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saingo1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Audit4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MJ1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MJ2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TMZenberix6 is declared before TMZenberix5, and TMZenberix1 to TMZenberix4 sit earlier
    ''' still. The suffix number says nothing about position in the menu. Only the owning collection
    ''' decides that, so neither the name nor this order can be used to find an item's place on
    ''' screen.
    ''' </summary>
    Friend WithEvents TMZenberix6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMZenberix5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sysWebTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportExcel_CP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EvvivoActing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MMOT1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' CommandBarButtonItem319_1 is a field of its own, with no link to CommandBarButtonItem319.
    ''' Changing one item's Text, Visible or Enabled leaves the other as it was, and each needs its
    ''' own handler wiring.
    ''' </summary>
    Friend WithEvents CommandBarButtonItem319_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Audit5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mposition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem42 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem43 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem44 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem45 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem46 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem47 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem48 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem49 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_P1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_P2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Import1_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_P3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CostProjectName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_CenRaldavan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuShowShiftWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHolidaysetyes_no As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MJ3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MJ4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MJ5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OBTEREL1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shown for TypeProcess 197; no menu holds it and no code handles it.
    ''' </summary>
    Friend WithEvents TAMASAT1 As New System.Windows.Forms.ToolStripMenuItem With {.Name = "TAMASAT1", .Text = "TAMASAT1", .Visible = False}
    ''' <summary>
    ''' From here on the declarations are plain again. Unlike TAMASAT1, OBTEREL2 and the fields
    ''' after it have no initializer, so they stay Nothing until assigned.
    ''' </summary>
    Friend WithEvents OBTEREL2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OBTEREL3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Norrabex_Food1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Norrabex_Food2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MProcess3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem51 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Norrabex_Food3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeTimeToNewComapnyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeTimeinoutShow As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' NTM1, NTM2 and NTM3 are independent items, as are the other short-named series such as MJ1
    ''' to MJ5, OBTEREL1 to OBTEREL3 and Norrabex_Food1 to Norrabex_Food3. Hiding or disabling one
    ''' does not affect the others unless they are nested under it in a drop-down.
    ''' </summary>
    Friend WithEvents NTM1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NTM2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NTM3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCheckin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OblaliaDel As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The series starts with NumCAR, which has no digit, then runs NumCAR2 to NumCAR9, nine fields
    ''' in all. A loop that builds names as "NumCAR" &amp; i for i from 1 to 9 would fail to find
    ''' the first item, because no field is named NumCAR1.
    ''' </summary>
    Friend WithEvents NumCAR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumCAR2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumCAR3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumCAR4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumCAR5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumCAR6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumCAR7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumCAR8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumCAR9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCalSummerByMonth As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnu_security, mnu_security1 and mnu_security2 are three separate items. The one without a
    ''' suffix is not an alias of mnu_security1, so showing or hiding it does not change the
    ''' numbered two.
    ''' </summary>
    Friend WithEvents mnu_security As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_security1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_security2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem52 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCh1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem53 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExportExcel_Cattalor_byPerson As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExportExcel_Cattalor_byMaker As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Holding the Thread in a field rather than a local variable keeps the reference after the
    ''' method that sets it returns, so later code in the class can reach the same thread object. It
    ''' is Private and starts as Nothing.
    ''' </summary>
    Private CheckTimeFromManchine As System.Threading.Thread
    ''' <summary>
    ''' Dim at class level makes this field Private to frmMain_SyriLio. Code outside the class
    ''' cannot read or set it except through members declared in the class itself. Each new instance
    ''' of the form starts with this field set to Nothing, not an empty string.
    ''' </summary>
    Dim PersonCode_Sys As String
    ''' <summary>
    ''' Pass_Sys and HttpProcess_OnwebSys follow the same rules as PersonCode_Sys. While one is
    ''' still Nothing, VB's = "" comparison treats it as equal to an empty string. Calling a String
    ''' method on it directly, such as .Trim or .Length, throws NullReferenceException instead.
    ''' </summary>
    Dim Pass_Sys As String
    Dim HttpProcess_OnwebSys As String

    ''' <summary>
    ''' With no As clause, the members are Integer values. They run from -1 down to -21 with no gaps
    ''' or repeats, 21 members in all, so each case can appear once in a Select Case. Any other
    ''' Integer can still be converted to ProcessReport without error, but it then equals none of
    ''' the members.
    ''' </summary>
    Enum ProcessReport
        ' The numbers the installations store for these cases are not in the sources. Each member
        ' holds a value that no setting takes, so its branch stays off until the real number is
        ' written here.
        NordeRo = -1
        STS_WorkArea = -2
        P_GoodHouse = -3
        HOC_Vi = -4
        Set_Alvavik = -5
        Set_Com = -6
        Set_BRARENO = -7
        iQ = -8
        ''' <summary>
        ''' Worked example: CInt(ProcessReport.Nada) is -9, and ProcessReport.Nada.ToString()
        ''' returns "Nada". CType(-22, ProcessReport).ToString() returns "-22", because no member
        ''' holds that value.
        ''' </summary>
        Nada = -9
        Diligent = -10
        Heart = -11
        ELE_3 = -12
        Yuth = -13
        Oki = -14
        SelnoVia_TextFile = -15
        BWA_3 = -16
        kiT = -17
        VelnoRio_SP = -18
        QuavoRo = -19
        Accord = -20
        zenritro = -21
    End Enum
    ''' <summary>
    ''' The members are Integer and not contiguous: 20, -102, -103, -104 and 198. Converting a
    ''' stored 197 to Type_process succeeds but matches no member.
    ''' [Enum].IsDefined(GetType(Type_process), 197) returns False, while the same call with 198
    ''' returns True.
    ''' </summary>
    Enum Type_process
        ' Evtelor is 20 (the day process's Hreal_Evtelor and TAM_ConFigEvteLorBonus) and DorraVel 198
        ' (SaveEditData_DorraVel). The other numbers are not in the sources: those members hold a
        ' value that no setting takes, so their branches stay off until the real number is written here.
        Evtelor = 20
        ''' <summary>
        ''' The three negative members sit one apart below -100. They cannot collide with each
        ''' other, with Evtelor (20) or with DorraVel (198), so a test on any one of them is decided
        ''' by plain equality.
        ''' </summary>
        PROGRE = -102
        FOOD = -103
        PELTETIX = -104
        DorraVel = 198
    End Enum
    ''' <summary>
    ''' frmWelnovioOTLeave.case_: 1 opens it as the leave-form check (ToolStripMenuItem29).
    ''' </summary>
    Enum WelnoVioOT
        ''' <summary>
        ''' With type_OT as the only member, a WelnoVioOT variable that was never set holds 0, the
        ''' default for an enum. That value matches no member, so a check against type_OT is False
        ''' until 1 is assigned.
        ''' </summary>
        type_OT = 1
    End Enum
End Class
