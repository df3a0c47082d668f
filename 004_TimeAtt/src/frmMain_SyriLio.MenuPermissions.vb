' Shows or hides the main form's command-bar buttons and menu items according to the logged-in
' user's permissions. The single method reads three values from LoginTime: a feature flag, a
' menu-mode value and a process type. For each control it calls LoginTime.Ck_MENU_VADE or
' LoginTime.Ck_Report_V with a code string and "V", and assigns the result to that control's
' Visible property. The assignments do not depend on one another, except where the same control is
' assigned more than once; there the last assignment executed decides. Nothing is reset
' beforehand, so any control the method does not reach keeps the visibility it already had.
Option Strict Off
Option Explicit On
Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form
#Region " Show Menu"
    ''' <summary>
    ''' Takes no arguments and returns nothing. All of its input is the LoginTime state read at call
    ''' time, so it should run only after that state holds the current user's login data. Calling it
    ''' again recomputes every control it reaches. Controls are never shown or hidden as a group
    ''' first, so a repeat call after the user changes only touches the controls that the branches
    ''' below actually assign.
    ''' </summary>
    Public Sub ShowMenu()
        ' When the flag is True, CommandBarButtonItem332 is shown; when it is False, the control
        ' is left as it was rather than hidden. If Type_OpenMenu is also 1, the permission block
        ' below assigns CommandBarButtonItem332 again from menu code "1543" and overrides this
        ' result. The flag therefore decides this button's visibility only when Type_OpenMenu is
        ' not 1.
        If LoginTime.Oper_Function_2565_09_21 = True Then
            Me.CommandBarButtonItem332.Visible = True
        End If
        ' Only the value 1 turns on permission-based visibility. For any other Type_OpenMenu value
        ' the method ends after the flag check, and every control in the block keeps its previous
        ' visibility. Example: Type_OpenMenu = 0 with the flag True shows CommandBarButtonItem332
        ' and changes nothing else.
        If LoginTime.Type_OpenMenu = 1 Then
            '101. Quản lý đối tượng
            Me.CommandBarButtonItem2.Visible = LoginTime.Ck_MENU_VADE("101", "V") 'ĐT trong đơn vị
            Me.CommandBarButtonItem262.Visible = LoginTime.Ck_MENU_VADE("1010", "V") '1010. Chi tiết đối tượng
            Me.CommandBarButtonItem3.Visible = LoginTime.Ck_MENU_VADE("102", "V")
            Me.CommandBarButtonItem219.Visible = LoginTime.Ck_MENU_VADE("103", "V")
            Me.CommandBarButtonItem220.Visible = LoginTime.Ck_MENU_VADE("104", "V") 'Tăng ca/làm thêm trong ngày(2021.11.10)
            Me.CommandBarButtonItem254.Visible = LoginTime.Ck_MENU_VADE("1040", "V") 'Tăng ca do trưởng phòng nhập(2022.04.21)
            Me.CommandBarButtonItem300.Visible = LoginTime.Ck_MENU_VADE("1041", "V") 'Nghỉ chế độ
            ' The menu codes in this run rise by one per line, but the control numbers do not
            ' follow them. A control's name therefore says nothing about its code. To change one
            ' button's permission, edit the code string on that button's own line.
            Me.CommandBarButtonItem4.Visible = LoginTime.Ck_MENU_VADE("105", "V")
            Me.CommandBarButtonItem5.Visible = LoginTime.Ck_MENU_VADE("106", "V")
            Me.CommandBarButtonItem10.Visible = LoginTime.Ck_MENU_VADE("107", "V")
            Me.CommandBarButtonItem11.Visible = LoginTime.Ck_MENU_VADE("108", "V")
            Me.CommandBarButtonItem12.Visible = LoginTime.Ck_MENU_VADE("109", "V")
            Me.CommandBarButtonItem99.Visible = LoginTime.Ck_MENU_VADE("110", "V")
            Me.CommandBarButtonItem163.Visible = LoginTime.Ck_MENU_VADE("111", "V")
            ' Menu code "112" is checked again later for CommandBarButtonItem263, so granting or
            ' withholding it affects both buttons.
            Me.CommandBarButtonItem137.Visible = LoginTime.Ck_MENU_VADE("112", "V")
            Me.CommandBarButtonItem6.Visible = LoginTime.Ck_MENU_VADE("113", "V")
            Me.CommandBarButtonItem13.Visible = LoginTime.Ck_MENU_VADE("114", "V")
            Me.CommandBarButtonItem14.Visible = LoginTime.Ck_MENU_VADE("115", "V")
            Me.CommandBarButtonItem15.Visible = LoginTime.Ck_MENU_VADE("116", "V")
            Me.CommandBarButtonItem17.Visible = LoginTime.Ck_MENU_VADE("117", "V")
            Me.CommandBarButtonItem8.Visible = LoginTime.Ck_MENU_VADE("118", "V")
            Me.CommandBarButtonItem192.Visible = LoginTime.Ck_MENU_VADE("119", "V")
            Me.CommandBarButtonItem172.Visible = LoginTime.Ck_MENU_VADE("120", "V")
            Me.CommandBarButtonItem7.Visible = LoginTime.Ck_MENU_VADE("121", "V")
            Me.CommandBarButtonItem18.Visible = LoginTime.Ck_MENU_VADE("122", "V")
            Me.CommandBarButtonItem19.Visible = LoginTime.Ck_MENU_VADE("123", "V")
            Me.CommandBarButtonItem20.Visible = LoginTime.Ck_MENU_VADE("124", "V")
            Me.CommandBarButtonItem21.Visible = LoginTime.Ck_MENU_VADE("125", "V")
            Me.CommandBarButtonItem149.Visible = LoginTime.Ck_MENU_VADE("126", "V")
            Me.CommandBarButtonItem23.Visible = LoginTime.Ck_MENU_VADE("127", "V")
            Me.CommandBarButtonItem24.Visible = LoginTime.Ck_MENU_VADE("128", "V")
            Me.CommandBarButtonItem171.Visible = LoginTime.Ck_MENU_VADE("129", "V")
            Me.CommandBarButtonItem26.Visible = LoginTime.Ck_MENU_VADE("130", "V")
            Me.CommandBarButtonItem27.Visible = LoginTime.Ck_MENU_VADE("131", "V")
            Me.CommandBarButtonItem215.Visible = LoginTime.Ck_MENU_VADE("132", "V")
            Me.CommandBarButtonItem69.Visible = LoginTime.Ck_MENU_VADE("133", "V")
            Me.CommandBarButtonItem70.Visible = LoginTime.Ck_MENU_VADE("134", "V")
            Me.CommandBarButtonItem72.Visible = LoginTime.Ck_MENU_VADE("135", "V")
            Me.CommandBarButtonItem87.Visible = LoginTime.Ck_MENU_VADE("136", "V")
            Me.CommandBarButtonItem89.Visible = LoginTime.Ck_MENU_VADE("137", "V")
            Me.CommandBarButtonItem201.Visible = LoginTime.Ck_MENU_VADE("138", "V")
            Me.CommandBarButtonItem91.Visible = LoginTime.Ck_MENU_VADE("139", "V")
            Me.CommandBarButtonItem142.Visible = LoginTime.Ck_MENU_VADE("140", "V")
            Me.CommandBarButtonItem230.Visible = LoginTime.Ck_MENU_VADE("141", "V")
            Me.CommandBarButtonItem92.Visible = LoginTime.Ck_MENU_VADE("142", "V")
            Me.CommandBarButtonItem103.Visible = LoginTime.Ck_MENU_VADE("143", "V")
            Me.CommandBarButtonItem113.Visible = LoginTime.Ck_MENU_VADE("144", "V")
            Me.CommandBarButtonItem116.Visible = LoginTime.Ck_MENU_VADE("145", "V")
            Me.CommandBarButtonItem120.Visible = LoginTime.Ck_MENU_VADE("146", "V")
            Me.CommandBarButtonItem124.Visible = LoginTime.Ck_MENU_VADE("147", "V")
            Me.CommandBarButtonItem130.Visible = LoginTime.Ck_MENU_VADE("148", "V")
            Me.CommandBarButtonItem138.Visible = LoginTime.Ck_MENU_VADE("149", "V")
            ' Menu code "150" is reused for CommandBarButtonItem394 in the process-type branch
            ' below, so that button follows the same permission as this one whenever that branch
            ' runs.
            Me.CommandBarButtonItem150.Visible = LoginTime.Ck_MENU_VADE("150", "V")
            Me.CommandBarButtonItem151.Visible = LoginTime.Ck_MENU_VADE("151", "V")
            Me.CommandBarButtonItem157.Visible = LoginTime.Ck_MENU_VADE("152", "V")
            ' CommandBarButtonItem111 is hidden every time this block runs, whatever the user's
            ' permissions. The surrounding menu codes go from "152" to "154", and no menu check
            ' anywhere in the method uses "153".
            Me.CommandBarButtonItem111.Visible = False
            Me.CommandBarButtonItem194.Visible = LoginTime.Ck_MENU_VADE("154", "V")
            Me.CommandBarButtonItem195.Visible = LoginTime.Ck_MENU_VADE("155", "V")
            Me.CommandBarButtonItem31.Visible = LoginTime.Ck_MENU_VADE("156", "V")
            Me.CommandBarButtonItem32.Visible = LoginTime.Ck_MENU_VADE("157", "V")
            Me.CommandBarButtonItem168.Visible = LoginTime.Ck_MENU_VADE("158", "V")
            ' CommandBarButtonItem202 is assigned again near the end of the method with the same
            ' code "159". That later call runs last, so its result is the value the button keeps.
            Me.CommandBarButtonItem202.Visible = LoginTime.Ck_MENU_VADE("159", "V")
            Me.CommandBarButtonItem212.Visible = LoginTime.Ck_MENU_VADE("160", "V")
            ' No menu check in the method uses "161"; the menu series resumes here at "162".
            Me.CommandBarButtonItem181.Visible = LoginTime.Ck_MENU_VADE("162", "V")
            Me.CommandBarButtonItem147.Visible = LoginTime.Ck_MENU_VADE("163", "V")
            Me.CommandBarButtonItem155.Visible = LoginTime.Ck_MENU_VADE("164", "V")
            Me.CommandBarButtonItem156.Visible = LoginTime.Ck_MENU_VADE("165", "V")
            Me.CommandBarButtonItem126.Visible = LoginTime.Ck_MENU_VADE("166", "V")
            Me.CommandBarButtonItem190.Visible = LoginTime.Ck_MENU_VADE("167", "V")
            Me.CommandBarButtonItem211.Visible = LoginTime.Ck_MENU_VADE("168", "V")
            Me.CommandBarButtonItem98.Visible = LoginTime.Ck_MENU_VADE("169", "V")
            Me.CommandBarButtonItem122.Visible = LoginTime.Ck_MENU_VADE("170", "V")
            ' Menu codes "171" and "173" are not checked in this run. They appear much later, for
            ' CommandBarButtonItem356 and CommandBarButtonItem33, so the order of the lines does
            ' not match the numeric order of the codes.
            Me.CommandBarButtonItem217.Visible = LoginTime.Ck_MENU_VADE("172", "V")
            ' A four-digit code sits among the three-digit ones here. Its position in the list has
            ' no effect, because each line is evaluated on its own.
            Me.CommandBarButtonItem117.Visible = LoginTime.Ck_MENU_VADE("1550", "V")
            Me.CommandBarButtonItem248.Visible = LoginTime.Ck_MENU_VADE("175", "V") 'nhập chấm công OPD
            Me.CommandBarButtonItem253.Visible = LoginTime.Ck_MENU_VADE("176", "V") 'Tổng hợp tăng ca 
            Me.CommandBarButtonItem250.Visible = LoginTime.Ck_MENU_VADE("177", "V") 'Nhập chấm công ngoài dành riêng phòng 21
            Me.CommandBarButtonItem315.Visible = LoginTime.Ck_MENU_VADE("178", "V") 'Nhận code và chấm công tay
            ' CommandBarButtonItem394 gets a value only when TypeProcess equals this enum member.
            ' For every other process type it keeps whatever visibility it had before this method
            ' ran.
            If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                Me.CommandBarButtonItem394.Visible = LoginTime.Ck_MENU_VADE("150", "V") 'Nhập và cấp quyền
            End If

            '991. Quản lý BC
            Me.CommandBarButtonItem37.Visible = LoginTime.Ck_Report_V("099", "V") 'Báo cáo chấm công chi tiết theo ngày - trong đơn vị
            ' The report codes then rise by one per line from "101". "1020" is inserted on its own
            ' line without shifting the codes that follow it.
            Me.CommandBarButtonItem38.Visible = LoginTime.Ck_Report_V("101", "V")
            Me.CommandBarButtonItem39.Visible = LoginTime.Ck_Report_V("102", "V")
            Me.CommandBarButtonItem343.Visible = LoginTime.Ck_Report_V("1020", "V")  '1020. Chấm công HD và định biên
            Me.CommandBarButtonItem71.Visible = LoginTime.Ck_Report_V("103", "V")    '--Bang cham cong ca ngay
            Me.CommandBarButtonItem101.Visible = LoginTime.Ck_Report_V("104", "V")   '--Bang cham cong theo thoi gian chi tiet
            Me.CommandBarButtonItem114.Visible = LoginTime.Ck_Report_V("105", "V")
            Me.CommandBarButtonItem118.Visible = LoginTime.Ck_Report_V("106", "V")   '-- Tong hop cham cong theo ca-ngay (4D chi tiet)
            Me.CommandBarButtonItem119.Visible = LoginTime.Ck_Report_V("107", "V")   '-- Tong hop cham cong theo thoi gian
            Me.CommandBarButtonItem139.Visible = LoginTime.Ck_Report_V("108", "V")   '-- Tong hop cham cong theo thang
            Me.CommandBarButtonItem169.Visible = LoginTime.Ck_Report_V("109", "V")   '-Tong hop cham cong ngay Lam them
            Me.CommandBarButtonItem170.Visible = LoginTime.Ck_Report_V("110", "V")   '--Bang cham cong ca ngay
            Me.CommandBarButtonItem232.Visible = LoginTime.Ck_Report_V("111", "V")
            Me.CommandBarButtonItem58.Visible = LoginTime.Ck_Report_V("112", "V")    '-- Bảng Chấm công thời gian (chi tiết theo nhân viên (Dùng chung_Mẫu nhà nước))
            Me.CommandBarButtonItem59.Visible = LoginTime.Ck_Report_V("113", "V")    '---Bang Cham cong theo thoi gian (thang)
            Me.CommandBarButtonItem191.Visible = LoginTime.Ck_Report_V("114", "V") 'bao cao ot
            Me.CommandBarButtonItem226.Visible = LoginTime.Ck_Report_V("115", "V")  'bao cao ot chi tiet OPD
            Me.CommandBarButtonItem60.Visible = LoginTime.Ck_Report_V("116", "V")
            Me.CommandBarButtonItem153.Visible = LoginTime.Ck_Report_V("117", "V")
            Me.CommandBarButtonItem205.Visible = LoginTime.Ck_Report_V("118", "V")
            Me.CommandBarButtonItem61.Visible = LoginTime.Ck_Report_V("119", "V")    '---Bang Cham cong theo thang (Mẫu nhà nước)
            Me.CommandBarButtonItem63.Visible = LoginTime.Ck_Report_V("120", "V")
            Me.CommandBarButtonItem66.Visible = LoginTime.Ck_Report_V("121", "V")
            Me.CommandBarButtonItem110.Visible = LoginTime.Ck_Report_V("122", "V")
            Me.CommandBarButtonItem123.Visible = LoginTime.Ck_Report_V("123", "V")
            Me.CommandBarButtonItem164.Visible = LoginTime.Ck_Report_V("124", "V") 'Bang cham cong theo san luong(Cong)
            Me.CommandBarButtonItem165.Visible = LoginTime.Ck_Report_V("125", "V")  'Bang cham cong theo san luong(Ngay)
            Me.CommandBarButtonItem199.Visible = LoginTime.Ck_Report_V("126", "V") '--Báo cáo chấm công chi tiết theo ngày mẫu mới

            'Bảng tổng hợp chấm công và lương sản phẩm
            Me.CommandBarButtonItem148.Visible = LoginTime.Ck_Report_V("127", "V")
            Me.CommandBarButtonItem224.Visible = LoginTime.Ck_Report_V("128", "V") 'Bảng lương ban Kinh doanh
            Me.CommandBarButtonItem225.Visible = LoginTime.Ck_Report_V("129", "V") 'Bảng lương phụ trách bán hàng
            Me.CommandBarButtonItem231.Visible = LoginTime.Ck_Report_V("130", "V")
            Me.CommandBarButtonItem236.Visible = LoginTime.Ck_Report_V("131", "V") 'Chi tiết điện thoại và thuốc - 2019.12.31
            Me.CommandBarButtonItem237.Visible = LoginTime.Ck_Report_V("132", "V") 'Tổng hợp ca làm việc ban xuat nhap
            Me.CommandBarButtonItem96.Visible = LoginTime.Ck_Report_V("133", "V")
            Me.CommandBarButtonItem97.Visible = LoginTime.Ck_Report_V("134", "V")
            Me.CommandBarButtonItem223.Visible = LoginTime.Ck_Report_V("135", "V") 'Báo cáo tăng ca gửi kế toán

            Me.CommandBarButtonItem173.Visible = LoginTime.Ck_Report_V("136", "V")
            'Them bao cao 2015.08.26
            Me.CommandBarButtonItem174.Visible = LoginTime.Ck_Report_V("137", "V")
            Me.CommandBarButtonItem175.Visible = LoginTime.Ck_Report_V("138", "V")

            ' The codes here are consecutive, but the controls are not in numeric order. For
            ' example, "144" goes to CommandBarButtonItem178, while "145" goes to
            ' CommandBarButtonItem176 and "146" to CommandBarButtonItem177.
            Me.CommandBarButtonItem182.Visible = LoginTime.Ck_Report_V("139", "V")
            Me.CommandBarButtonItem183.Visible = LoginTime.Ck_Report_V("140", "V")
            Me.CommandBarButtonItem184.Visible = LoginTime.Ck_Report_V("141", "V")
            Me.CommandBarButtonItem185.Visible = LoginTime.Ck_Report_V("142", "V")
            Me.CommandBarButtonItem186.Visible = LoginTime.Ck_Report_V("143", "V")
            Me.CommandBarButtonItem178.Visible = LoginTime.Ck_Report_V("144", "V")
            Me.CommandBarButtonItem176.Visible = LoginTime.Ck_Report_V("145", "V")
            Me.CommandBarButtonItem177.Visible = LoginTime.Ck_Report_V("146", "V")
            Me.CommandBarButtonItem179.Visible = LoginTime.Ck_Report_V("147", "V")

            Me.CommandBarButtonItem40.Visible = LoginTime.Ck_Report_V("148", "V")
            Me.CommandBarButtonItem41.Visible = LoginTime.Ck_Report_V("149", "V")
            ' This passes "150" to the report check, not to the menu check that gates
            ' CommandBarButtonItem150 and CommandBarButtonItem394. The two results are obtained
            ' independently.
            Me.CommandBarButtonItem62.Visible = LoginTime.Ck_Report_V("150", "V")
            Me.CommandBarButtonItem93.Visible = LoginTime.Ck_Report_V("151", "V")
            '--update 2016.01.01
            Me.CommandBarButtonItem68.Visible = LoginTime.Ck_Report_V("152", "V")
            '--
            Me.CommandBarButtonItem79.Visible = LoginTime.Ck_Report_V("153", "V")
            Me.CommandBarButtonItem102.Visible = LoginTime.Ck_Report_V("154", "V")

            Me.CommandBarButtonItem106.Visible = LoginTime.Ck_Report_V("155", "V")
            Me.CommandBarButtonItem127.Visible = LoginTime.Ck_Report_V("156", "V")
            Me.CommandBarButtonItem141.Visible = LoginTime.Ck_Report_V("157", "V")
            Me.CommandBarButtonItem57.Visible = LoginTime.Ck_Report_V("158", "V")
            Me.CommandBarButtonItem16.Visible = LoginTime.Ck_Report_V("159", "V")
            '--2021.12.09--
            Me.CommandBarButtonItem105.Visible = LoginTime.Ck_Report_V("160", "V")  'Bảng chấm công chi tiết xe ôm
            'Bang cham cong theo mua dinh, mua dai 
            Me.CommandBarButtonItem159.Visible = LoginTime.Ck_Report_V("161", "V")
            Me.CommandBarButtonItem160.Visible = LoginTime.Ck_Report_V("162", "V")
            Me.CommandBarButtonItem161.Visible = LoginTime.Ck_Report_V("163", "V")
            Me.CommandBarButtonItem204.Visible = LoginTime.Ck_Report_V("164", "V") 'BC Bien Van Phu Kiem ngay luong va tham niem
            Me.CommandBarButtonItem158.Visible = LoginTime.Ck_Report_V("165", "V")
            Me.CommandBarButtonItem154.Visible = LoginTime.Ck_Report_V("166", "V")
            Me.CommandBarButtonItem200.Visible = LoginTime.Ck_Report_V("167", "V")
            Me.CommandBarButtonItem238.Visible = LoginTime.Ck_Report_V("168", "V") 'Bang cham cong theo doi
            Me.CommandBarButtonItem73.Visible = LoginTime.Ck_Report_V("169", "V")
            Me.CommandBarButtonItem121.Visible = LoginTime.Ck_Report_V("170", "V")
            Me.CommandBarButtonItem74.Visible = LoginTime.Ck_Report_V("171", "V")
            Me.CommandBarButtonItem140.Visible = LoginTime.Ck_Report_V("172", "V")
            Me.CommandBarButtonItem162.Visible = LoginTime.Ck_Report_V("173", "V")
            '--Update 2015.08.26
            Me.CommandBarButtonItem206.Visible = LoginTime.Ck_Report_V("174", "V")
            Me.CommandBarButtonItem207.Visible = LoginTime.Ck_Report_V("175", "V")
            Me.CommandBarButtonItem208.Visible = LoginTime.Ck_Report_V("176", "V")
            Me.CommandBarButtonItem209.Visible = LoginTime.Ck_Report_V("177", "V")
            Me.CommandBarButtonItem210.Visible = LoginTime.Ck_Report_V("178", "V")
            Me.CommandBarButtonItem132.Visible = LoginTime.Ck_Report_V("179", "V")
            Me.CommandBarButtonItem144.Visible = LoginTime.Ck_Report_V("180", "V")
            Me.CommandBarButtonItem145.Visible = LoginTime.Ck_Report_V("181", "V")
            Me.CommandBarButtonItem133.Visible = LoginTime.Ck_Report_V("182", "V")
            '--08.08.2015
            Me.CommandBarButtonItem78.Visible = LoginTime.Ck_Report_V("183", "V")
            Me.CommandBarButtonItem83.Visible = LoginTime.Ck_Report_V("184", "V")
            '00.
            Me.CommandBarButtonItem196.Visible = LoginTime.Ck_Report_V("185", "V")
            Me.CommandBarButtonItem197.Visible = LoginTime.Ck_Report_V("186", "V")
            Me.CommandBarButtonItem198.Visible = LoginTime.Ck_Report_V("187", "V")
            '---
            Me.CommandBarButtonItem221.Visible = LoginTime.Ck_Report_V("188", "V")
            Me.CommandBarButtonItem222.Visible = LoginTime.Ck_Report_V("189", "V")
            Me.CommandBarButtonItem229.Visible = LoginTime.Ck_Report_V("190", "V")
            '--2016.12.01
            Me.CommandBarButtonItem54.Visible = LoginTime.Ck_Report_V("191", "V")
            Me.CommandBarButtonItem55.Visible = LoginTime.Ck_Report_V("192", "V")
            Me.CommandBarButtonItem166.Visible = LoginTime.Ck_Report_V("193", "V")
            Me.CommandBarButtonItem56.Visible = LoginTime.Ck_Report_V("194", "V")
            Me.CommandBarButtonItem167.Visible = LoginTime.Ck_Report_V("195", "V")
            Me.CommandBarButtonItem90.Visible = LoginTime.Ck_Report_V("196", "V")
            '2016.12.01
            Me.CommandBarButtonItem152.Visible = LoginTime.Ck_Report_V("197", "V")
            '2012.10.15
            Me.CommandBarButtonItem100.Visible = LoginTime.Ck_Report_V("198", "V")
            Me.CommandBarButtonItem128.Visible = LoginTime.Ck_Report_V("199", "V")
            Me.CommandBarButtonItem84.Visible = LoginTime.Ck_Report_V("200", "V")
            Me.CommandBarButtonItem85.Visible = LoginTime.Ck_Report_V("201", "V")
            '-- 2016.12.01
            Me.CommandBarButtonItem86.Visible = LoginTime.Ck_Report_V("202", "V")
            'gio phep sem
            Me.CommandBarButtonItem64.Visible = LoginTime.Ck_Report_V("203", "V")
            'In the ngay cong
            Me.CommandBarButtonItem80.Visible = LoginTime.Ck_Report_V("204", "V")
            Me.CommandBarButtonItem81.Visible = LoginTime.Ck_Report_V("205", "V")
            'In bang cham cong meca
            Me.CommandBarButtonItem82.Visible = LoginTime.Ck_Report_V("206", "V")
            'Thong ke cham cong theo nhan vien
            Me.CommandBarButtonItem65.Visible = LoginTime.Ck_Report_V("207", "V")
            'Bao cao tong hop phep nam theo tung phong
            Me.CommandBarButtonItem52.Visible = LoginTime.Ck_Report_V("208", "V")
            Me.CommandBarButtonItem53.Visible = LoginTime.Ck_Report_V("209", "V")
            'bao cao cong nhan lam them chi tiet
            Me.CommandBarButtonItem51.Visible = LoginTime.Ck_Report_V("210", "V")
            'don nghi khong phep
            Me.CommandBarButtonItem129.Visible = LoginTime.Ck_Report_V("211", "V")
            'Bao cao + bang luong cong nhan
            Me.CommandBarButtonItem22.Visible = LoginTime.Ck_Report_V("212", "V")
            Me.CommandBarButtonItem25.Visible = LoginTime.Ck_Report_V("213", "V")
            '130. Báo cáo chấm công và tính lương cho cá nhân ko lên bảng công
            Me.CommandBarButtonItem213.Visible = LoginTime.Ck_Report_V("214", "V")
            Me.CommandBarButtonItem214.Visible = LoginTime.Ck_Report_V("215", "V")
            'BC Di muon ve som
            Me.CommandBarButtonItem228.Visible = LoginTime.Ck_Report_V("216", "V")
            'BC Van Phong Tri kiem
            Me.CommandBarButtonItem234.Visible = LoginTime.Ck_Report_V("217", "V") '--2018.02.14

            ' The consecutive report series carries on across the comment-separated groups. Codes
            ' keep increasing by one per line regardless of which group a line sits in.
            Me.CommandBarButtonItem75.Visible = LoginTime.Ck_Report_V("218", "V")
            Me.CommandBarButtonItem76.Visible = LoginTime.Ck_Report_V("219", "V")
            Me.CommandBarButtonItem67.Visible = LoginTime.Ck_Report_V("220", "V")
            '---2016.12.01
            Me.CommandBarButtonItem108.Visible = LoginTime.Ck_Report_V("221", "V")
            Me.CommandBarButtonItem109.Visible = LoginTime.Ck_Report_V("222", "V")
            Me.CommandBarButtonItem107.Visible = LoginTime.Ck_Report_V("223", "V")
            '---
            Me.CommandBarButtonItem235.Visible = LoginTime.Ck_Report_V("224", "V")
            Me.CommandBarButtonItem77.Visible = LoginTime.Ck_Report_V("225", "V")
            'bao cao chi toc 2014.10
            Me.CommandBarButtonItem104.Visible = LoginTime.Ck_Report_V("226", "V")
            '2015.06.13
            Me.CommandBarButtonItem134.Visible = LoginTime.Ck_Report_V("227", "V")
            Me.CommandBarButtonItem135.Visible = LoginTime.Ck_Report_V("228", "V")
            Me.CommandBarButtonItem136.Visible = LoginTime.Ck_Report_V("229", "V")
            Me.CommandBarButtonItem146.Visible = LoginTime.Ck_Report_V("230", "V")
            Me.CommandBarButtonItem42.Visible = LoginTime.Ck_Report_V("231", "V")
            Me.CommandBarButtonItem43.Visible = LoginTime.Ck_Report_V("232", "V")
            Me.CommandBarButtonItem44.Visible = LoginTime.Ck_Report_V("233", "V")
            Me.CommandBarButtonItem131.Visible = LoginTime.Ck_Report_V("234", "V")
            Me.CommandBarButtonItem45.Visible = LoginTime.Ck_Report_V("235", "V")
            Me.CommandBarButtonItem46.Visible = LoginTime.Ck_Report_V("236", "V")
            Me.CommandBarButtonItem47.Visible = LoginTime.Ck_Report_V("237", "V")
            Me.CommandBarButtonItem48.Visible = LoginTime.Ck_Report_V("238", "V")
            Me.CommandBarButtonItem49.Visible = LoginTime.Ck_Report_V("239", "V")
            Me.CommandBarButtonItem50.Visible = LoginTime.Ck_Report_V("240", "V")
            '95. Phu luc mau 01B QD1055(bang tham nien theo tung go)
            Me.CommandBarButtonItem88.Visible = LoginTime.Ck_Report_V("241", "V")
            'In bang chi tiet chua thiet lap tang ca(2019.04.14)
            Me.CommandBarButtonItem180.Visible = LoginTime.Ck_Report_V("242", "V")
            '---2016.12.01
            Me.CommandBarButtonItem187.Visible = LoginTime.Ck_Report_V("243", "V")
            ' This group resumes the consecutive series at "243". The series ends at "247", whose
            ' button is assigned again further down.
            Me.CommandBarButtonItem188.Visible = LoginTime.Ck_Report_V("244", "V")
            Me.CommandBarButtonItem189.Visible = LoginTime.Ck_Report_V("245", "V")
            Me.CommandBarButtonItem218.Visible = LoginTime.Ck_Report_V("246", "V")
            ' CommandBarButtonItem313 is assigned again later from report code "400", and that
            ' assignment runs after this one. Within this method, "247" therefore has no lasting
            ' effect on the button's visibility.
            Me.CommandBarButtonItem313.Visible = LoginTime.Ck_Report_V("247", "V")
            ' CommandBarButtonItem265 is assigned twice in this block: here from "2450" and later
            ' from "2465". The later one wins, so a user granted "2450" but not "2465" ends up
            ' with the button hidden. Report code "2450" is also checked again below for
            ' CommandBarButtonItem216.
            Me.CommandBarButtonItem265.Visible = LoginTime.Ck_Report_V("2450", "V")
            '--2021.06.17----
            Me.CommandBarButtonItem94.Visible = LoginTime.Ck_Report_V("2260", "V")
            ' From here most codes have four digits and are listed out of numeric order; for
            ' instance, "1990" and "2100" sit next to each other. To find a permission, search for
            ' its code string rather than relying on its position.
            Me.CommandBarButtonItem115.Visible = LoginTime.Ck_Report_V("1990", "V")
            Me.CommandBarButtonItem125.Visible = LoginTime.Ck_Report_V("2100", "V")

            ' Report codes "1890" and "1891" sit beside "1902", while "1901" is checked in a later
            ' group for CommandBarButtonItem276.
            Me.CommandBarButtonItem203.Visible = LoginTime.Ck_Report_V("1890", "V") 'Bang thanh toan luong nghi che do
            Me.CommandBarButtonItem377.Visible = LoginTime.Ck_Report_V("1891", "V") 'Bao cao Bien Van- Bao Tri
            Me.CommandBarButtonItem378.Visible = LoginTime.Ck_Report_V("1902", "V") 'Bao cao cham cong chi tiet theo doi
            '---2021.09.08
            Me.CommandBarButtonItem216.Visible = LoginTime.Ck_Report_V("2450", "V")
            Me.CommandBarButtonItem241.Visible = LoginTime.Ck_Report_V("2460", "V")
            Me.CommandBarButtonItem245.Visible = LoginTime.Ck_Report_V("2461", "V")
            Me.CommandBarButtonItem246.Visible = LoginTime.Ck_Report_V("2462", "V")
            Me.CommandBarButtonItem247.Visible = LoginTime.Ck_Report_V("2463", "V")
            ' Codes "2240" to "2243" are spread over several groups, gating
            ' CommandBarButtonItem256, 281, 298 and 337. Reviewing that range means checking all
            ' four places.
            Me.CommandBarButtonItem256.Visible = LoginTime.Ck_Report_V("2240", "V")
            Me.CommandBarButtonItem257.Visible = LoginTime.Ck_Report_V("2464", "V")
            Me.CommandBarButtonItem258.Visible = LoginTime.Ck_Report_V("2170", "V")
            ' Codes "1680" to "1683" are likewise split: "1680" and "1681" here, "1682" for
            ' CommandBarButtonItem285 and "1683" for CommandBarButtonItem333 later.
            Me.CommandBarButtonItem260.Visible = LoginTime.Ck_Report_V("1680", "V")
            Me.CommandBarButtonItem261.Visible = LoginTime.Ck_Report_V("1681", "V")
            Me.CommandBarButtonItem255.Visible = LoginTime.Ck_Report_V("1570", "V")

            '--2021.11.10--
            Me.CommandBarButtonItem265.Visible = LoginTime.Ck_Report_V("2465", "V")
            ' CommandBarButtonItem265 was assigned just above from "2465". That is its final
            ' assignment in the method, so its visibility follows "2465" only.
            Me.CommandBarButtonItem268.Visible = LoginTime.Ck_Report_V("1996", "V")

            '2022.03.24
            Me.CommandBarButtonItem274.Visible = LoginTime.Ck_Report_V("300", "V")
            ' Codes "300" to "311" are assigned across this group and the ones that follow. "303"
            ' and "304" appear only in a later group, for CommandBarButtonItem316 and
            ' CommandBarButtonItem317.
            Me.CommandBarButtonItem275.Visible = LoginTime.Ck_Report_V("301", "V")
            Me.CommandBarButtonItem276.Visible = LoginTime.Ck_Report_V("1901", "V")
            Me.CommandBarButtonItem279.Visible = LoginTime.Ck_Report_V("302", "V")
            Me.CommandBarButtonItem281.Visible = LoginTime.Ck_Report_V("2241", "V")
            Me.CommandBarButtonItem282.Visible = LoginTime.Ck_Report_V("3020", "V")
            Me.CommandBarButtonItem285.Visible = LoginTime.Ck_Report_V("1682", "V")
            Me.CommandBarButtonItem286.Visible = LoginTime.Ck_Report_V("1995", "V")
            Me.CommandBarButtonItem287.Visible = LoginTime.Ck_Report_V("1991", "V")
            Me.CommandBarButtonItem298.Visible = LoginTime.Ck_Report_V("2242", "V")

            '2022.03.30
            Me.CommandBarButtonItem302.Visible = LoginTime.Ck_Report_V("305", "V")
            Me.CommandBarButtonItem303.Visible = LoginTime.Ck_Report_V("306", "V")
            Me.CommandBarButtonItem304.Visible = LoginTime.Ck_Report_V("307", "V")
            ' Here the code order breaks: "311" goes to CommandBarButtonItem305, and "308" to
            ' "310" go to the three buttons after it.
            Me.CommandBarButtonItem305.Visible = LoginTime.Ck_Report_V("311", "V")
            Me.CommandBarButtonItem306.Visible = LoginTime.Ck_Report_V("308", "V")
            Me.CommandBarButtonItem307.Visible = LoginTime.Ck_Report_V("309", "V")
            Me.CommandBarButtonItem308.Visible = LoginTime.Ck_Report_V("310", "V")

            '2022.10.28
            Me.CommandBarButtonItem313.Visible = LoginTime.Ck_Report_V("400", "V")
            ' CommandBarButtonItem313 was just assigned from "400", which replaces the earlier
            ' "247" result. Example: a user holding "247" but not "400" ends up with that button
            ' hidden.
            Me.CommandBarButtonItem316.Visible = LoginTime.Ck_Report_V("303", "V")
            Me.CommandBarButtonItem317.Visible = LoginTime.Ck_Report_V("304", "V")

            '2023.02.28
            Me.CommandBarButtonItem318.Visible = LoginTime.Ck_Report_V("1341", "V")

            '2022.10.24
            Me.CommandBarButtonItem319.Visible = LoginTime.Ck_Report_V("2021", "V")
            ' Both controls are gated by the same report code, "2021", so granting or withholding
            ' it affects both together.
            Me.CommandBarButtonItem319_1.Visible = LoginTime.Ck_Report_V("2021", "V")

            '2023.01.31
            Me.CommandBarButtonItem320.Visible = LoginTime.Ck_Report_V("1350", "V")
            ' Report codes "1350" to "1357" are split between this group and the next few. "1351"
            ' and "1352" go to CommandBarButtonItem325 and CommandBarButtonItem326 below, not to
            ' the buttons whose numbers fall between them.
            Me.CommandBarButtonItem321.Visible = LoginTime.Ck_Report_V("1353", "V")
            Me.CommandBarButtonItem322.Visible = LoginTime.Ck_Report_V("1354", "V")
            Me.CommandBarButtonItem323.Visible = LoginTime.Ck_Report_V("1355", "V")
            Me.CommandBarButtonItem324.Visible = LoginTime.Ck_Report_V("1356", "V")

            '2023.02.01
            Me.CommandBarButtonItem325.Visible = LoginTime.Ck_Report_V("1351", "V")
            Me.CommandBarButtonItem326.Visible = LoginTime.Ck_Report_V("1352", "V")

            '2023.02.03
            Me.CommandBarButtonItem327.Visible = LoginTime.Ck_Report_V("1993", "V")
            ' Codes "1990" to "1996" are scattered across the method: "1992" to "1994" here,
            ' "1990" and "1991" for CommandBarButtonItem115 and 287, and "1995" and "1996" for
            ' CommandBarButtonItem286 and 268.
            Me.CommandBarButtonItem329.Visible = LoginTime.Ck_Report_V("1994", "V")
            Me.CommandBarButtonItem331.Visible = LoginTime.Ck_Report_V("1992", "V")


            '2023.03.03
            Me.CommandBarButtonItem333.Visible = LoginTime.Ck_Report_V("1683", "V")

            '2023.04.18
            Me.CommandBarButtonItem336.Visible = LoginTime.Ck_Report_V("1357", "V")

            '2023.05.09
            Me.CommandBarButtonItem337.Visible = LoginTime.Ck_Report_V("2243", "V")

            '2023.06.21
            Me.CommandBarButtonItem340.Visible = LoginTime.Ck_Report_V("2020", "V")

            '2023.12.17
            Me.CommandBarButtonItem342.Visible = LoginTime.Ck_Report_V("2171", "V")

            '2023.12.19
            Me.CommandBarButtonItem264.Visible = LoginTime.Ck_MENU_VADE("1320", "V")

            '2024.02.05
            Me.CommandBarButtonItem373.Visible = LoginTime.Ck_MENU_VADE("1321", "V")

            '2024.02.16
            Me.CommandBarButtonItem372.Visible = LoginTime.Ck_MENU_VADE("1322", "V")

            '2024.02.19
            Me.CommandBarButtonItem301.Visible = LoginTime.Ck_MENU_VADE("1323", "V")

            '2023.12.26
            Me.CommandBarButtonItem263.Visible = LoginTime.Ck_MENU_VADE("112", "V")
            ' These lines return to the menu check after the long run of report checks.
            ' CommandBarButtonItem263 just above uses menu code "112", the same code as
            ' CommandBarButtonItem137 in the first group.
            Me.CommandBarButtonItem252.Visible = LoginTime.Ck_MENU_VADE("1120", "V")
            Me.CommandBarButtonItem380.Visible = LoginTime.Ck_MENU_VADE("1121", "V")

            Me.CommandBarButtonItem249.Visible = LoginTime.Ck_MENU_VADE("1701", "V")

            '2024.03.28
            Me.CommandBarButtonItem356.Visible = LoginTime.Ck_MENU_VADE("171", "V")

            '2024.06.08
            Me.ToolStripMenuItem1.Visible = LoginTime.Ck_MENU_VADE("1540", "V")
            ' ToolStripMenuItem1, just above, and these buttons form the "154x" menu series. The
            ' ToolStripMenuItem control takes the same kind of Visible assignment as the
            ' command-bar buttons.
            Me.CommandBarButtonItem251.Visible = LoginTime.Ck_MENU_VADE("1541", "V")
            Me.CommandBarButtonItem267.Visible = LoginTime.Ck_MENU_VADE("1542", "V")
            ' This overrides the feature-flag result set at the top of the method. When
            ' Type_OpenMenu is 1, CommandBarButtonItem332 is visible only if menu code "1543"
            ' grants it, even when the flag is True.
            Me.CommandBarButtonItem332.Visible = LoginTime.Ck_MENU_VADE("1543", "V")


            Me.CommandBarButtonItem233.Visible = LoginTime.Ck_MENU_VADE("1544", "V")

            ' A menu check and a report check sit side by side here. Each control is gated by
            ' whichever of the two methods its own line calls, whatever its neighbours use.
            Me.CommandBarButtonItem391.Visible = LoginTime.Ck_MENU_VADE("1211", "V")
            Me.CommandBarButtonItem409.Visible = LoginTime.Ck_Report_V("4001", "V")

            '2024.09.27
            Me.Mposition2.Visible = LoginTime.Ck_Report_V("2111", "V")


            ' The "157x" report codes continue from "1570", which was checked earlier for
            ' CommandBarButtonItem255.
            Me.CommandBarButtonItem294.Visible = LoginTime.Ck_Report_V("1571", "V")
            Me.CommandBarButtonItem341.Visible = LoginTime.Ck_Report_V("1572", "V")
            Me.CommandBarButtonItem376.Visible = LoginTime.Ck_Report_V("1573", "V")
            Me.CommandBarButtonItem368.Visible = LoginTime.Ck_Report_V("1574", "V")

            ' Menu code "173" belongs to the menu series whose first group stopped at "172" and
            ' skipped it.
            Me.CommandBarButtonItem33.Visible = LoginTime.Ck_MENU_VADE("173", "V")
            ' This is the second assignment to CommandBarButtonItem202, with the same menu code
            ' "159" as in the first group. As the later call, its result is the one the button
            ' keeps.
            Me.CommandBarButtonItem202.Visible = LoginTime.Ck_MENU_VADE("159", "V")
            ' The last lines mix ToolStripMenuItem and command-bar controls on report codes "4002"
            ' and "2172" to "2174". The nearby codes "2170" and "2171" gate
            ' CommandBarButtonItem258 and CommandBarButtonItem342 earlier in the method.
            Me.ToolStripMenuItem50.Visible = LoginTime.Ck_Report_V("4002", "V")
            Me.ToolStripMenuItem19.Visible = LoginTime.Ck_Report_V("2174", "V")
            Me.ToolStripMenuItem25.Visible = LoginTime.Ck_Report_V("2173", "V")
            ' This is the last assignment in the block. After it the method returns, and any
            ' control not named in this method keeps its earlier visibility.
            Me.CommandBarButtonItem392.Visible = LoginTime.Ck_Report_V("2172", "V")
        End If
    End Sub
#End Region
End Class
