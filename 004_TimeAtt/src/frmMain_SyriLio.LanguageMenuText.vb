' Sets the display text of the main window's menu and command-bar entries when the program
' language is English, then sets the window title whatever the language. The English branch first
' loads the form's label set through M_Declared.LoginTime.LoadLabel. Most entries then get their
' text from Ck_Label, which is asked for a numbered label under the form's Name. The remaining
' entries take fixed English literals or named text fields from ModulBut.Report_Name,
' ModulClass.TMsg2 and ModulClass.TMsg. The method reads shared state from ModulClass.Lang and
' M_Declared.LoginTime and returns nothing. The one order the code needs is that LoadLabel runs
' before the first Ck_Label call.
Imports System.Runtime.InteropServices
Imports System.IO
Imports TMS
Imports Microsoft.Win32
Imports System.Management

Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relabels the main window menus for English, then sets the window title. Only the English
    ''' branch changes menu text. For any other Lang value the entries keep the text they already
    ''' had. Nothing here resets them, so calling this again after Lang leaves "E" keeps the English
    ''' texts in place.
    ''' </summary>
    Public Sub LoadLang()

        ' This is an exact match on "E". The title assignment after End If runs whatever the
        ' language.
        If ModulClass.Lang = "E" Then
            ' Runs once before the Ck_Label lookups below, so keep it ahead of them.
            M_Declared.LoginTime.LoadLabel("frmMain")

            'HRM_System
            CommandBarButtonItem1.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 1)
            ' Each button is tied to a fixed label index, not to its position in this list. The
            ' indices mostly follow line order, but several places break that order. To give a
            ' button different text, change its index rather than moving lines.
            CommandBarButtonItem18.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 2)
            ' Labels 1 to 5 fill this first group in line order, while the button numbers jump (1,
            ' 18, 28, 69, 30). Only the index passed to Ck_Label decides which text a button gets,
            ' never the number in its control name.
            CommandBarButtonItem28.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 3)
            ' No lookup here is guarded. If any Ck_Label call throws, the assignments after it and
            ' the title line at the end do not run, so the menus are left with a mix of old and
            ' new texts.
            CommandBarButtonItem69.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 4)
            ' Every lookup passes Me.Name as the form key, but the label set was loaded with the
            ' literal "frmMain". The two keys agree only while the form's Name property is
            ' "frmMain".
            CommandBarButtonItem30.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 5)


            'System_Employee
            CommandBarButtonItem2.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 6)
            ' Labels 6 to 35 are each read once, in line order, across this group and the short
            ' run after the blank line. A button added here would need an index that is not
            ' already read elsewhere in the method.
            CommandBarButtonItem3.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 7)
            CommandBarButtonItem4.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 8)
            CommandBarButtonItem5.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 9)
            CommandBarButtonItem6.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 10)
            CommandBarButtonItem7.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 11)
            CommandBarButtonItem9.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 12)
            CommandBarButtonItem13.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 13)
            CommandBarButtonItem14.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 14)
            CommandBarButtonItem15.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 15)
            CommandBarButtonItem17.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 16)
            CommandBarButtonItem8.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 17)
            CommandBarButtonItem192.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 18)
            CommandBarButtonItem172.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 19)
            CommandBarButtonItem10.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 20)
            CommandBarButtonItem11.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 21)
            CommandBarButtonItem12.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 22)
            CommandBarButtonItem99.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 23)
            CommandBarButtonItem163.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 24)
            CommandBarButtonItem137.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 25) 'ตรวจสอบลำดับพนักงานในแผนก
            CommandBarButtonItem19.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 26) 'ตั้งค่าเสาร์-อาทิตย์
            CommandBarButtonItem20.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 27) 'ปรับปรุงบันทึกเวลาก่อนการคำนวณ
            CommandBarButtonItem21.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 28) 'ประจำเดือน
            CommandBarButtonItem149.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 29) 'ประจำวัน
            CommandBarButtonItem23.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 30) 'ประมวลผลบันทึกเวลารายวัน

            ' The blank line does not reset the count. Labels 31 to 35 carry on from 30 above, and
            ' 35 is the last index read before Raw_Data starts at 36.
            CommandBarButtonItem24.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 31)
            CommandBarButtonItem171.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 32)
            CommandBarButtonItem26.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 33)
            CommandBarButtonItem27.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 34)
            CommandBarButtonItem215.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 35)


            'Raw_Data
            CommandBarButtonItem37.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 36)
            ' Raw_Data takes labels 36 to 39, and Time_Elite begins at 40 with nothing skipped in
            ' between.
            CommandBarButtonItem58.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 37)
            CommandBarButtonItem96.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 38)
            CommandBarButtonItem173.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 39)

            'Time_Elite
            CommandBarButtonItem40.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 40)
            ' Labels 40 to 49 follow line order with control numbers unrelated to the index. For
            ' example, CommandBarButtonItem22 reads label 46 and CommandBarButtonItem104 reads 49.
            CommandBarButtonItem73.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 41)
            CommandBarButtonItem54.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 42)
            CommandBarButtonItem84.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 43)
            CommandBarButtonItem64.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 44)
            CommandBarButtonItem51.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 45)
            CommandBarButtonItem22.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 46)
            CommandBarButtonItem75.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 47)
            CommandBarButtonItem77.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 48)
            CommandBarButtonItem104.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 49)

            'Hours_sta
            CommandBarButtonItem134.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 50)
            ' Labels 50 to 54 run in order up to CommandBarButtonItem38, after which the sequence
            ' leaves its order for the button below.
            CommandBarButtonItem42.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 51)
            CommandBarButtonItem180.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 52)
            CommandBarButtonItem187.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 53)
            CommandBarButtonItem38.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 54)
            ' Index 62 is out of sequence here. The lines after it go back to 55 through 61, so
            ' label 62 belongs to this button and not to the next group.
            CommandBarButtonItem39.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 62)

            ' The run restarts at 55 and ends at 61, filling the gap before 62. With 62 placed
            ' earlier, each index from 50 to 62 is read exactly once across these lines.
            CommandBarButtonItem71.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 55)
            CommandBarButtonItem101.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 56)
            CommandBarButtonItem114.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 57)
            CommandBarButtonItem118.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 58)
            CommandBarButtonItem119.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 59)
            CommandBarButtonItem139.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 60)
            CommandBarButtonItem169.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 61)

            'Absent
            CommandBarButtonItem59.Text = "Absent report (All)"
            ' Labels 63 and 64 are never read in this method. This entry and the one above take
            ' fixed English text, and the next line resumes at 65. The captions of these two
            ' entries can only be changed here.
            CommandBarButtonItem191.Text = "Absent report"
            CommandBarButtonItem60.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 65)
            CommandBarButtonItem153.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 66)
            CommandBarButtonItem205.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 67)

            'Employee_Data
            CommandBarButtonItem61.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 68)
            ' Labels 68 to 93 run over this group with no gap and no repeat. Its last entry,
            ' CommandBarButtonItem204, reads 93, so OverTime starts at 94.
            CommandBarButtonItem63.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 69)
            CommandBarButtonItem66.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 70)
            CommandBarButtonItem110.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 71) 'Config_Repost_Power
            CommandBarButtonItem123.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 72)
            CommandBarButtonItem164.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 73) 'รายงานวันขาด-ลา
            CommandBarButtonItem165.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 74)
            CommandBarButtonItem148.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 75) 'ตรวจสอบข้อมูลสิทธิ์ในการใช้
            CommandBarButtonItem41.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 76)
            CommandBarButtonItem62.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 77)
            CommandBarButtonItem93.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 78)
            CommandBarButtonItem68.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 79)
            CommandBarButtonItem79.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 80)
            CommandBarButtonItem102.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 81)
            CommandBarButtonItem106.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 82)
            CommandBarButtonItem127.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 83)
            CommandBarButtonItem141.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 84)
            CommandBarButtonItem57.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 85)
            CommandBarButtonItem16.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 86)
            CommandBarButtonItem105.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 87)
            CommandBarButtonItem154.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 88)
            CommandBarButtonItem200.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 89)
            CommandBarButtonItem159.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 90)
            CommandBarButtonItem160.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 91)
            CommandBarButtonItem161.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 92)
            CommandBarButtonItem204.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 93)

            'OverTime
            CommandBarButtonItem121.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 94) 'รายงานบันทึกเวลาทำงาน สำหรับลา,OT
            ' OverTime takes labels 94 to 101 in line order. Help then continues directly at 102,
            ' leaving no index between the two groups unread.
            CommandBarButtonItem74.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 95)
            CommandBarButtonItem140.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 96)
            CommandBarButtonItem162.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 97)
            CommandBarButtonItem132.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 98)
            CommandBarButtonItem144.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 99)
            CommandBarButtonItem145.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 100)
            CommandBarButtonItem133.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 101)

            'Help
            CommandBarButtonItem78.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 102)
            ' Help reads 102 to 105, and the next group picks up at 106.
            CommandBarButtonItem83.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 103)
            CommandBarButtonItem196.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 104)
            CommandBarButtonItem203.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 105)

            'จัดเวร
            CommandBarButtonItem55.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 106)
            ' Labels 106 to 109 go to these four entries in order.
            CommandBarButtonItem166.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 107)
            CommandBarButtonItem56.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 108)
            CommandBarButtonItem167.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 109)


            'วันหยุดพิเศษ
            CommandBarButtonItem90.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 110)
            ' Labels 110 to 113 go to this group, and the unheaded run below continues at 114.
            CommandBarButtonItem152.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 111)
            CommandBarButtonItem100.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 112)
            CommandBarButtonItem128.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 113)


            ' These five entries sit under no group heading but still take the next labels, 114 to
            ' 118. CommandBarButtonItem65 after them takes 119, and Super Visor starts at 120.
            CommandBarButtonItem85.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 114)
            CommandBarButtonItem86.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 115)
            CommandBarButtonItem80.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 116)
            CommandBarButtonItem81.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 117)
            CommandBarButtonItem82.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 118)

            CommandBarButtonItem65.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 119)
            'Super Visor
            CommandBarButtonItem52.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 120)
            ' Super Visor reads 120 and 121, and Double Link begins at 122.
            CommandBarButtonItem53.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 121)

            'Double Link
            CommandBarButtonItem95.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 122)
            ' Indices 124 and 123 are swapped between this line and the next. Label 124 is read
            ' again for CommandBarButtonItem201 in the Schedule group, so changing it renames both
            ' buttons.
            CommandBarButtonItem125.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 124)
            CommandBarButtonItem129.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 123)
            ' After the swapped pair the run resumes at 125 and ends at 128. The next index, 129,
            ' is the one the Leave group leaves unread.
            CommandBarButtonItem76.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 125)
            CommandBarButtonItem67.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 126)
            CommandBarButtonItem108.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 127)
            CommandBarButtonItem109.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 128)

            'Leave
            CommandBarButtonItem107.Text = "Leave report detail "
            ' Label 129 is skipped. CommandBarButtonItem107 above gets a fixed text instead,
            ' including its trailing space.
            CommandBarButtonItem135.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 130)
            ' Leave resumes at 130 and stops at 132, so Attendance_Allowance begins at 133.
            CommandBarButtonItem136.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 131)
            CommandBarButtonItem146.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 132)

            'Attendance_Allowance
            CommandBarButtonItem43.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 133)
            ' Labels 133 to 141 go to these nine buttons in line order, whatever their control
            ' numbers.
            CommandBarButtonItem44.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 134)
            CommandBarButtonItem131.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 135)
            CommandBarButtonItem45.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 136)
            CommandBarButtonItem46.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 137)
            CommandBarButtonItem47.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 138)
            CommandBarButtonItem48.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 139)
            CommandBarButtonItem49.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 140)
            CommandBarButtonItem50.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 141)

            'Schedule
            CommandBarButtonItem88.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 142)
            ' Schedule reads 142 to 145 before the repeated 124. The count then picks up at 146,
            ' because neither the repeat nor the literal that follows it uses a new index.
            CommandBarButtonItem70.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 143)
            CommandBarButtonItem72.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 144)
            CommandBarButtonItem87.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 145)
            ' Reuses label 124, the same index as CommandBarButtonItem125. The two buttons show
            ' the same text unless one is given its own index.
            CommandBarButtonItem201.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 124)
            ' This literal sits inside a label-driven group. A change to the stored labels leaves
            ' this entry's text as written here.
            CommandBarButtonItem89.Text = "Master Public Holiday"
            CommandBarButtonItem91.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 146)

            ' Indices 148 and 147 appear in swapped order. Each button keeps its own index, so
            ' reordering these two lines changes nothing.
            CommandBarButtonItem103.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 148)
            CommandBarButtonItem142.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 147)

            ' The run continues at 149 and 150 after the swapped pair, so Export To Excel starts
            ' at 151.
            CommandBarButtonItem120.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 149)
            CommandBarButtonItem124.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 150)

            'Export To Excel
            CommandBarButtonItem130.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 151)
            ' Export To Excel takes labels 151 to 153 in order.
            CommandBarButtonItem138.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 152)
            CommandBarButtonItem111.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 153)

            'USM
            CommandBarButtonItem194.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 154)
            ' Labels 154 to 169 run in order over the USM entries, across the blank-line breaks,
            ' with none repeated.
            CommandBarButtonItem195.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 155)
            CommandBarButtonItem31.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 156)
            CommandBarButtonItem32.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 157)
            CommandBarButtonItem168.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 158)
            CommandBarButtonItem181.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 159)

            CommandBarButtonItem147.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 160)
            CommandBarButtonItem33.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 161)
            CommandBarButtonItem155.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 162)

            CommandBarButtonItem156.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 163)
            CommandBarButtonItem126.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 164)

            CommandBarButtonItem190.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 165)
            CommandBarButtonItem219.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 166)
            CommandBarButtonItem220.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 167)

            CommandBarButtonItem217.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 168)
            CommandBarButtonItem97.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 169)

            'Raw data Report For ALLDay
            CommandBarButtonItem223.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 170)

            'Accumulate
            CommandBarButtonItem218.Text = ModulBut.Report_Name.รายงานแต้มสะสม

            ' Numbering resumes at 171 straight after 170 because CommandBarButtonItem218 above
            ' takes its text from ModulBut.Report_Name, not from the label table.
            CommandBarButtonItem197.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 171)
            CommandBarButtonItem198.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 172)

            'Holiday
            CommandBarButtonItem221.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 173)
            ' Holiday takes 173 and 174, and Report_ref_Area then carries on at 175.
            CommandBarButtonItem222.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 174)


            'Report_ref_Area
            CommandBarButtonItem229.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 175)

            ' Labels 176 to 178 continue without a new heading, and Report_uset begins at 179.
            CommandBarButtonItem25.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 176)
            CommandBarButtonItem213.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 177)
            CommandBarButtonItem214.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 178)
            'Report_uset
            CommandBarButtonItem228.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 179)
            CommandBarButtonItem234.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 180)
            CommandBarButtonItem232.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 181)
            ' Index 182 is skipped. This entry has fixed English text, and label 182 is not read
            ' in this method.
            CommandBarButtonItem226.Text = "Absent report  early check-out Report "
            ' The sequence resumes at 183, straight after the unread 182, and runs to 185.
            CommandBarButtonItem224.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 183)
            CommandBarButtonItem225.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 184)
            CommandBarButtonItem231.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 185)
            'Register_Data
            CommandBarButtonItem236.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 186)
            ' Register_Data and the two short runs after it read 186 to 191, the highest index
            ' used anywhere in this method. A new label-driven entry would need a number above 191
            ' or one of the indices this method does not read: 63, 64, 129 and 182.
            CommandBarButtonItem237.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 187)

            CommandBarButtonItem235.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 188)

            CommandBarButtonItem188.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 189)
            CommandBarButtonItem189.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 190)
            CommandBarButtonItem230.Text = M_Declared.LoginTime.Ck_Label(Me.Name, 191)

            ' These two take their text from ModulBut.Report_Name fields, the same source as
            ' CommandBarButtonItem218. They do not depend on the label set loaded at the top.
            CommandBarButtonItem238.Text = ModulBut.Report_Name.รายงานค่ากะแยกตามพนักงานและกะงาน
            CommandBarButtonItem258.Text = ModulBut.Report_Name.รายงานตรวจสอบสิทธ์การงางาน

            'Graphs
            CommandBarButtonItem117.Text = "Statistical Graphs"
            ' From here to the end of the branch, entries use fixed English strings or message
            ' fields instead of the label table. Changing the stored labels does not affect them,
            ' and their text can only be changed in this code.
            CommandBarButtonItem262.Text = "Seach Employee Record form All Database"
            'Change_Database
            CommandBarButtonItem391.Text = "Obmevik Company"
            'Late Early Out Ballance_Time

            CommandBarButtonItem289.Text = "Late Statistics"
            ' Each statistics entry has its own literal. The "sort by maximum" captions differ
            ' from their partners only by that suffix, so a wording change meant for both must be
            ' made on both lines.
            CommandBarButtonItem296.Text = "Late Statistics (sort by maximum)"
            CommandBarButtonItem290.Text = "Early out Statistics"
            CommandBarButtonItem297.Text = "Early out Statistics (sort by maximum)"
            CommandBarButtonItem311.Text = "Late/Early out statistics (Summary of the day)"
            CommandBarButtonItem291.Text = "Overtime Statistics (Total Summary)"
            CommandBarButtonItem310.Text = "Overtime Statistics (sort by working day)"
            CommandBarButtonItem309.Text = "Overtime Statistics by employee"
            CommandBarButtonItem242.Text = "Absent Statistics"
            ' TMAbsent1 is set the same way as the command-bar buttons. Its literal keeps a
            ' trailing space, which becomes part of the shown caption.
            TMAbsent1.Text = "Absent Statistics by employee "
            CommandBarButtonItem292.Text = "Take leave Statistics"

            'Approval_WebHRM
            ToolStripMenuItem1.Text = "Approval Raw data web e-HR"
            ' These approval entries end with the same trailing wording, but each line holds its
            ' own copy. Renaming that wording means editing every line.
            CommandBarButtonItem251.Text = "Approval Leave web e-HR"
            CommandBarButtonItem267.Text = "Approval Overtime web e-HR"
            CommandBarButtonItem332.Text = "Approval Overtime (Specific) web e-HR"

            CommandBarButtonItem233.Text = "Export summary CyberTimeAttendance (txt)"
            'Adjust in-out
            CommandBarButtonItem116.Text = "Time in-out adjustment"
            ' CommandBarButtonItem373 below also keeps a trailing space in its literal, as several
            ' other literals in this branch do. Compare captions with that space in mind.
            CommandBarButtonItem265.Text = "Day off adjustment report"
            CommandBarButtonItem313.Text = "Food allowance report (Summary by month)"
            CommandBarButtonItem409.Text = "Not paid wage on a public holiday report"
            CommandBarButtonItem264.Text = "Comparison overtime request with time in-out"
            CommandBarButtonItem373.Text = "Comparison leave record with time in-out "
            CommandBarButtonItem372.Text = "Leave/Overtime/add time approval (Pending on web)"

            CommandBarButtonItem301.Text = "Evaluation processing on web"
            CommandBarButtonItem254.Text = "Setting Approval leave web e-HR "
            CommandBarButtonItem280.Text = "Import Leave (Text File)"
            CommandBarButtonItem300.Text = "Setting Approval Time in-out adjustment"
            CommandBarButtonItem388.Text = "Setting Shift by Date"
            ' These texts come from ModulClass.TMsg2 fields rather than from the label table or a
            ' literal.
            CommandBarButtonItem122.Text = ModulClass.TMsg2.กำหนด_โอที่_ไม่เกิน_ใน_1_งวด
            CommandBarButtonItem263.Text = ModulClass.TMsg2.รับโอทีต่องวดเข้าระบบจากTextFile_โอทีตกเบิก
            CommandBarButtonItem252.Text = ModulClass.TMsg2.การกำหนดกลุ่มการอนุมัติโอที_Web

            ' This literal ends with a space that shows in the caption. The four employee-type
            ' entries below differ only by the trailing number, 10 to 13.
            CommandBarButtonItem343.Text = "Raw Data Report All day (type 2) "
            CommandBarButtonItem170.Text = "Time recorder in-out Report (another site device)"
            CommandBarButtonItem312.Text = "Absent without time in & out report"
            CommandBarButtonItem318.Text = "Total of employee in day report (holiday remark)"
            CommandBarButtonItem255.Text = "Report by employee type10"
            CommandBarButtonItem294.Text = "Report by employee type11"
            CommandBarButtonItem341.Text = "Report by employee type12"
            CommandBarButtonItem376.Text = "Report by employee type13"


            CommandBarButtonItem368.Text = "Total of employee report (by bus route)"

            'Demo
            CommandBarButtonItem355.Text = "Working hour & Overtime summary report"
            ' CommandBarButtonItem377 below gets exactly the same text as CommandBarButtonItem355
            ' above, so the captions alone cannot tell the two entries apart.
            CommandBarButtonItem261.Text = "Working hour report (Only Saturday)"
            CommandBarButtonItem377.Text = "Working hour & Overtime summary report"
            ' CommandBarButtonItem276 and CommandBarButtonItem256 further down receive the same
            ' literal. Editing one line does not change the other.
            CommandBarButtonItem276.Text = "Working day summary report (config by users)"
            CommandBarButtonItem286.Text = "Overtime report (Table view)"
            CommandBarButtonItem378.Text = "Total of employee report (sort by overtime Range)"
            CommandBarButtonItem287.Text = "Summary TimeAttendance by month (only allowance)"

            CommandBarButtonItem327.Text = "Overtime request status report (web e-HR)"
            CommandBarButtonItem319.Text = "Overtime request report (sort by bus route)"
            ' CommandBarButtonItem319_1 differs from CommandBarButtonItem319 only by its suffix,
            ' and the two receive different captions.
            CommandBarButtonItem319_1.Text = "Overtime request report (by time / bus route)"
            ' Both export entries receive identical text. A caption change meant for only one of
            ' them must be made on its own line.
            MenuExportExcel_Cattalor_byPerson.Text = "Export excel employees to work"
            MenuExportExcel_Cattalor_byMaker.Text = "Export excel employees to work"
            CommandBarButtonItem390.Text = "Shift swop report"
            'Demo
            CommandBarButtonItem330.Text = "Leave request status report (web e-HR)"
            CommandBarButtonItem392.Text = "Overtime compensate to leave report"

            CommandBarButtonItem342.Text = "Leave summary report (sort by type)"
            CommandBarButtonItem329.Text = "Leave balance report (compensate from overtime)"
            CommandBarButtonItem256.Text = "Working day summary report (config by users)"
            CommandBarButtonItem281.Text = "ManHour Report"

            ' Only the Text property is set on any control in this method. Visibility and enabled
            ' state are left as they were.
            CommandBarButtonItem253.Text = "Compact Database"
            CommandBarButtonItem420.Text = "Authorized early out"
            CommandBarButtonItem248.Text = "Help Company Setting"

            CommandBarButtonItem250.Text = "Setting ISO Number"
            CommandBarButtonItem315.Text = "Do not re-process the passed date"
            CommandBarButtonItem339.Text = "Forward Overtime and Public Holidays accumulated"
            ToolStripMenuItem40.Text = "Import get Shift(Special)"

            ' Menu_2014_1, Mposition2 and the other differently named entries are assigned the
            ' same way as the command-bar buttons. Each one needs only a writable Text property.
            Menu_2014_1.Text = "Raw data report (web)"
            ToolStripMenuItem19.Text = "Authenticate Leave the balance"
            ToolStripMenuItem25.Text = "Report Remaining balance left"
            Mposition2.Text = "Schedule by Position"
            ' Takes its text from ModulBut.Report_Name, like the other report-name entries above,
            ' not from the label table.
            ToolStripMenuItem50.Text = ModulBut.Report_Name.ขอใช้_ไม่ใช้วันหยุดประจำปี
            ' After the report-name field above, the remaining assignments are fixed English
            ' literals up to the end of the branch.
            ToolStripMenuItem42.Text = "Receive Public Holidays data accumulated into the system"
            CommandBarButtonItem151.Text = "Annual Leave Calculates for Salary"
            MTImportOTLeave.Text = "Import Leave Accumulated"
            ' This is the last assignment inside the English branch. Anything added after it but
            ' before End If also runs only when Lang is "E".
            MenuCheckin.Text = "Report Check In/Out (Web)"

        End If

        ' This is set outside the If, so the title always comes from ModulClass.TMsg.ระบบเวลา for
        ' every language, English included.
        Me.Text = ModulClass.TMsg.ระบบเวลา

    End Sub


End Class
