' Sets up the leave-summary form when it opens. FrmSummer_Load first applies English captions
' through LoadLang, fills the month lookup, sets the stop date and the highlight rule, and seeds
' and reloads the navigation data. It then gathers the entry text boxes into lists with AddGB
' before ShowData and the other loaders run. A long chain of LoginTime.TypeProcess and CkCompart
' checks then shows, hides, relabels and rebinds grid columns, buttons and tab pages, and later
' checks can override earlier ones. NewData reads numbers back out of the lists that AddGB built,
' so AddGB has to have run before it is called.
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the designer's text boxes into ArrayLists so other code can reach them by position.
    ''' AGS gets the twelve D1 cut boxes, AGE the twelve D2 boxes, T_1 to T_10, T_111 and T_112
    ''' twelve boxes each, and ML the controls M1 to M12. Nothing is cleared first, so each further
    ''' call appends another twelve entries to every list; positions 0 to 11, which NewData uses,
    ''' still point at the first set.
    ''' </summary>
    Sub AddGB()
        ' A box's position in AGS and AGE is the number in its name minus one, so txt_CutOT5_D1
        ' sits at AGS(4) and txt_CutOT5_D2 at AGE(4).
        AGS.Add(txt_CutOT1_D1)
        AGS.Add(txt_CutOT2_D1)
        AGS.Add(txt_CutOT3_D1)
        AGS.Add(txt_CutOT4_D1)
        AGS.Add(txt_CutOT5_D1)
        AGS.Add(txt_CutOT6_D1)
        AGS.Add(txt_CutOT7_D1)
        AGS.Add(txt_CutOT8_D1)
        AGS.Add(txt_CutOT9_D1)
        AGS.Add(txt_CutOT10_D1)
        AGS.Add(txt_CutOT11_D1)
        AGS.Add(txt_CutOT12_D1)

        AGE.Add(txt_CutOT1_D2)
        AGE.Add(txt_CutOT2_D2)
        AGE.Add(txt_CutOT3_D2)
        AGE.Add(txt_CutOT4_D2)
        AGE.Add(txt_CutOT5_D2)
        AGE.Add(txt_CutOT6_D2)
        AGE.Add(txt_CutOT7_D2)
        AGE.Add(txt_CutOT8_D2)
        AGE.Add(txt_CutOT9_D2)
        AGE.Add(txt_CutOT10_D2)
        AGE.Add(txt_CutOT11_D2)
        AGE.Add(txt_CutOT12_D2)

        ' Each T_ list holds one box per row, with the row number first in the name and the list
        ' number after it: Txt_31 is row 3 of T_1 and sits at T_1(2).
        T_1.Add(Txt_11)
        T_1.Add(Txt_21)
        T_1.Add(Txt_31)
        T_1.Add(Txt_41)
        T_1.Add(Txt_51)
        T_1.Add(Txt_61)
        T_1.Add(Txt_71)
        T_1.Add(Txt_81)
        T_1.Add(Txt_91)
        T_1.Add(Txt_101)
        ' Rows 11 and 12 switch to the Txt_11_<list> and Txt_12_<list> naming, so T_1(10) is
        ' Txt_11_1 and T_1(11) is Txt_12_1; Txt_111 belongs to T_111 instead.
        T_1.Add(Txt_11_1)
        T_1.Add(Txt_12_1)


        T_2.Add(Txt_12)
        T_2.Add(Txt_22)
        T_2.Add(Txt_32)
        T_2.Add(Txt_42)
        T_2.Add(Txt_52)
        T_2.Add(Txt_62)
        T_2.Add(Txt_72)
        T_2.Add(Txt_82)
        T_2.Add(Txt_92)
        T_2.Add(Txt_102)
        T_2.Add(Txt_11_2)
        T_2.Add(Txt_12_2)


        T_3.Add(Txt_13)
        T_3.Add(Txt_23)
        T_3.Add(Txt_33)
        T_3.Add(Txt_43)
        T_3.Add(Txt_53)
        T_3.Add(Txt_63)
        T_3.Add(Txt_73)
        T_3.Add(Txt_83)
        T_3.Add(Txt_93)
        T_3.Add(Txt_103)
        T_3.Add(Txt_11_3)
        T_3.Add(Txt_12_3)


        T_4.Add(Txt_14)
        T_4.Add(Txt_24)
        T_4.Add(Txt_34)
        T_4.Add(Txt_44)
        T_4.Add(Txt_54)
        T_4.Add(Txt_64)
        T_4.Add(Txt_74)
        T_4.Add(Txt_84)
        T_4.Add(Txt_94)
        T_4.Add(Txt_104)
        T_4.Add(Txt_11_4)
        T_4.Add(Txt_12_4)


        T_5.Add(Txt_15)
        T_5.Add(Txt_25)
        T_5.Add(Txt_35)
        T_5.Add(Txt_45)
        T_5.Add(Txt_55)
        T_5.Add(Txt_65)
        T_5.Add(Txt_75)
        T_5.Add(Txt_85)
        T_5.Add(Txt_95)
        T_5.Add(Txt_105)
        T_5.Add(Txt_11_5)
        T_5.Add(Txt_12_5)


        T_6.Add(Txt_16)
        T_6.Add(Txt_26)
        T_6.Add(Txt_36)
        T_6.Add(Txt_46)
        T_6.Add(Txt_56)
        T_6.Add(Txt_66)
        T_6.Add(Txt_76)
        T_6.Add(Txt_86)
        T_6.Add(Txt_96)
        T_6.Add(Txt_106)
        T_6.Add(Txt_11_6)
        T_6.Add(Txt_12_6)


        T_7.Add(Txt_17)
        T_7.Add(Txt_27)
        T_7.Add(Txt_37)
        T_7.Add(Txt_47)
        T_7.Add(Txt_57)
        T_7.Add(Txt_67)
        T_7.Add(Txt_77)
        T_7.Add(Txt_87)
        T_7.Add(Txt_97)
        T_7.Add(Txt_107)
        T_7.Add(Txt_11_7)
        T_7.Add(Txt_12_7)


        T_8.Add(Txt_18)
        T_8.Add(Txt_28)
        T_8.Add(Txt_38)
        T_8.Add(Txt_48)
        T_8.Add(Txt_58)
        T_8.Add(Txt_68)
        T_8.Add(Txt_78)
        T_8.Add(Txt_88)
        T_8.Add(Txt_98)
        T_8.Add(Txt_108)
        T_8.Add(Txt_11_8)
        T_8.Add(Txt_12_8)


        T_9.Add(Txt_19)
        T_9.Add(Txt_29)
        T_9.Add(Txt_39)
        T_9.Add(Txt_49)
        T_9.Add(Txt_59)
        T_9.Add(Txt_69)
        T_9.Add(Txt_79)
        T_9.Add(Txt_89)
        T_9.Add(Txt_99)
        T_9.Add(Txt_109)
        T_9.Add(Txt_11_9)
        T_9.Add(Txt_12_9)


        ' From the tenth list on, the row and list numbers run together in the names: Txt_110 is
        ' row 1 of T_10 and Txt_1010 is row 10.
        T_10.Add(Txt_110)
        T_10.Add(Txt_210)
        T_10.Add(Txt_310)
        T_10.Add(Txt_410)
        T_10.Add(Txt_510)
        T_10.Add(Txt_610)
        T_10.Add(Txt_710)
        T_10.Add(Txt_810)
        T_10.Add(Txt_910)
        T_10.Add(Txt_1010)
        T_10.Add(Txt_11_10)
        T_10.Add(Txt_12_10)

        ' The eleventh and twelfth lists are named T_111 and T_112, not T_11 and T_12; NewData
        ' puts them at positions 10 and 11 of its array.
        T_111.Add(Txt_111)
        T_111.Add(Txt_211)
        T_111.Add(Txt_311)
        T_111.Add(Txt_411)
        T_111.Add(Txt_511)
        T_111.Add(Txt_611)
        T_111.Add(Txt_711)
        T_111.Add(Txt_811)
        T_111.Add(Txt_911)
        T_111.Add(Txt_1011)
        T_111.Add(Txt_11_11)
        T_111.Add(Txt_12_11)

        T_112.Add(Txt_112)
        T_112.Add(Txt_212)
        T_112.Add(Txt_312)
        T_112.Add(Txt_412)
        T_112.Add(Txt_512)
        T_112.Add(Txt_612)
        T_112.Add(Txt_712)
        T_112.Add(Txt_812)
        T_112.Add(Txt_912)
        T_112.Add(Txt_1012)
        T_112.Add(Txt_11_12)
        T_112.Add(Txt_12_12)


        ' ML takes M1 to M12 in order; it is separate from the string array Me.M that
        ' FrmSummer_Load fills with month abbreviations.
        ML.Add(M1)
        ML.Add(M2)
        ML.Add(M3)
        ML.Add(M4)
        ML.Add(M5)
        ML.Add(M6)
        ML.Add(M7)
        ML.Add(M8)
        ML.Add(M9)
        ML.Add(M10)
        ML.Add(M11)
        ML.Add(M12)


    End Sub
    ''' <summary>
    ''' Replaces the designer captions with English text when Lang is "E". For any other value the
    ''' method changes nothing and the designer's captions stay. Captions come from
    ''' LoginTime.Ck_Label by form name and index, plus a few fixed English strings.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            ' Labels read from here up to the LoadLabel(Me.Name) call below follow this
            ' LoadLabel("G") call. The same indices 1 to 6 are read again after that reload, so
            ' keep each line on its side of that call.
            LoginTime.LoadLabel("G")
            GroupBox3.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            ' Index 3 feeds grid column 1 and column 1 of both the mccS_Emp and mccE_Emp
            ' drop-downs, so those three headers match rdb_IDEmp's text.
            gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)

            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)
            ' Loads the form's own label set. Every Ck_Label call after this line is read after
            ' this load, including indices 1 to 6, which were already read above.
            LoginTime.LoadLabel(Me.Name)
            Label40.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 2)
            ' Grid columns are addressed here by 0-based position, so Columns(3) is the fourth
            ' column; further down they are addressed by name. Reordering the columns in the
            ' designer changes which header each index receives.
            gexPerson.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 4)
            gexPerson.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexPerson.Tables(0).Columns(6).Caption = LoginTime.Ck_Label(Me.Name, 6)
            gexPerson.Tables(0).Columns(7).Caption = LoginTime.Ck_Label(Me.Name, 7)
            gexPerson.Tables(0).Columns(8).Caption = LoginTime.Ck_Label(Me.Name, 8)
            gexPerson.Tables(0).Columns(10).Caption = LoginTime.Ck_Label(Me.Name, 9)
            gexPerson.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 10)

            Button2.Text = LoginTime.Ck_Label(Me.Name, 5)
            TabControl1.TabPages(0).Text = LoginTime.Ck_Label(Me.Name, 5)
            TabControl1.TabPages(1).Text = LoginTime.Ck_Label(Me.Name, 11)
            GroupBox13.Text = LoginTime.Ck_Label(Me.Name, 12)

            RDStart.Text = LoginTime.Ck_Label(Me.Name, 13)
            RadioButton2.Text = LoginTime.Ck_Label(Me.Name, 14)

            Label59.Text = LoginTime.Ck_Label(Me.Name, 15)
            Label30.Text = LoginTime.Ck_Label(Me.Name, 16)

            ' Index 19 is written to the nine labels Label50 to Label58, giving them one shared
            ' caption.
            Label50.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label51.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label52.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label53.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label54.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label55.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label56.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label57.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label58.Text = LoginTime.Ck_Label(Me.Name, 19)

            Label5.Text = LoginTime.Ck_Label(Me.Name, 17)
            Label20.Text = LoginTime.Ck_Label(Me.Name, 18)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 20)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 21)

            gexPerson.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 21)

            gexPerson.Tables(0).Columns(9).Caption = LoginTime.Ck_Label(Me.Name, 22)
            ' The month drop-down header comes from TMsg, not from the label table.
            mccMonth.DropDownList.Columns(0).Caption = TMsg.เดือน
            ' From here on the captions are fixed English strings, not looked up through Ck_Label.
            Label61.Text = "Total Leave year(for Implement haft year)"
            Label60.Text = "You get check or validation data beforce tranfer the annual leave employee but the system can tranfer once time  so you can process a meny time"
            ' Label60 grows by 10 pixels on each call to this method to fit the long text above;
            ' FrmSummer_Load calls the method once.
            Label60.Height += 10
            ' These columns are found by key, so gexPerson's first table must contain columns
            ' under exactly these names or the lookup fails.
            gexPerson.Tables(0).Columns("Column4").Caption = "New Annual"
            gexPerson.Tables(0).Columns("Old_Annal_D").Caption = "Pervious year(Day)"
            gexPerson.Tables(0).Columns("Old_Annal_H").Caption = "Pervious year(Hour)"
            gexPerson.Tables(0).Columns("Old_Annal_M").Caption = "Pervious year(Minute)"

            gexPerson.Tables(0).Columns("User_Annal_D").Caption = "Used Pervious year(Day)"
            gexPerson.Tables(0).Columns("User_Annal_H").Caption = "Used Pervious year(Hour)"
            gexPerson.Tables(0).Columns("User_Annal_M").Caption = "Used Pervious year(Minute)"
            StatusBarPanel3.Text = "*Right Click (Table) Show menu   "
            Label62.Text = "Start"
            Label72.Text = "Start"
            Label67.Text = "Start"

        End If

    End Sub
    ''' <summary>
    ''' Highlights grid rows whose Year_Annal equals the year of ccMStop at the moment of the call.
    ''' FrmSummer_Load sets ccMStop to Now first, so rows for the current year turn pink. The year
    ''' is evaluated once here, so changing ccMStop later leaves the highlight on the old year until
    ''' this method runs again.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        ' In the TypeProcess 172 with CkCompart 3 mode nothing is done and any existing conditions
        ' stay; FrmSummer_Load also hides Year_Annal and ccMStop in that mode. VB's And evaluates
        ' both comparisons.
        If LoginTime.TypeProcess = 172 And CkCompart = 3 Then
        Else
            ' Clearing first stops repeated calls from stacking one pink condition per call.
            gexPerson.RootTable.FormatConditions.Clear()
            Dim fc As New Janus.Windows.GridEX.GridEXFormatCondition( _
                gexPerson.RootTable.Columns("Year_Annal"), Janus.Windows.GridEX.ConditionOperator.Equal, ccMStop.Value.Year)
            fc.FormatStyle.BackColor = Color.Pink
            gexPerson.RootTable.FormatConditions.Add(fc)
        End If
    End Sub

    ''' <summary>
    ''' Runs when the form loads. ccMStop is given its value before AddConditionalFormatting reads
    ''' it, and AddGB fills the box lists before ShowData, Load_DataSelect, setOptinClick and
    ''' loadShiftClass run. The TypeProcess blocks then run top to bottom, and a later block can
    ''' undo visibility set by an earlier one; for example, Button4 is hidden for every type except
    ''' 72 and shown again for P128_Apex when CkEditMoney() is True.
    ''' </summary>
    Private Sub FrmSummer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Thai status text is set first; LoadLang, called next, overwrites StatusBarPanel3 with
        ' the English hint when Lang is "E".
        StatusBarPanel3.Text = "คลิ๊กเม้าขวาที่ตาราง Export Excel"
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        LoadLang()

        ckcomboEmp = False
        ' Me.M gets twelve month abbreviations, starting with January at index 0: Thai ones when
        ' LoginTime.Lang is "T" and English ones for any other value. This test reads
        ' M_Declared.LoginTime.Lang, while LoadLang tests Lang.
        If M_Declared.LoginTime.Lang = "T" Then
            Dim M() As String = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", _
                                 "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
            Me.M = M
        Else
            Dim M() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", _
                                 "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            Me.M = M
        End If
        ' Fills the TAM_Month table in ds_Table; the month drop-down and the grid's first
        ' drop-down both bind to that one table.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        CType(gexPerson.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_Month")
        ' Set here because AddConditionalFormatting, called next, reads ccMStop.Value.Year.
        ccMStop.Value = Now()
        AddConditionalFormatting()
        LoadNavigation()
        ' When the Navigation table comes back empty, Add_CutTimeData is called and navigation is
        ' reloaded once. If the table is still empty, no further attempt is made.
        If ds_Navigation.Tables("Navigation").Rows.Count <= 0 Then
            Add_CutTimeData()
            LoadNavigation()
        End If
        ' Fills the text-box lists before ShowData and the following loaders run.
        AddGB()
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
        ShowData()
        Load_DataSelect()
        setOptinClick()
        loadShiftClass()

        ' Every type other than P18_BELMETEC starts with TextBox1, Label8, Button3, Column10 and
        ' Column11 hidden; later blocks show some of them again for particular types.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P18_BELMETEC Then
            TextBox1.Visible = False
            Label8.Visible = False
            Button3.Visible = False
            gexPerson.Tables(0).Columns("Column11").Visible = False
            gexPerson.Tables(0).Columns("Column10").Visible = False
        End If

        ' Removing all three tab pages and adding them back fixes their order. Type 25 gets all
        ' three pages here, and every other type gets pages 1 and 2; TabPage3 is added for other
        ' types only in the blocks below.
        TabControl1.Controls.Remove(TabPage1)
        TabControl1.Controls.Remove(TabPage2)
        TabControl1.Controls.Remove(TabPage3)
        If M_Declared.LoginTime.TypeProcess = 25 Then
            TextBox1.Visible = False
            Label8.Visible = False
            Button3.Visible = True
            gexPerson.Tables(0).Columns("Column11").Visible = True
            gexPerson.Tables(0).Columns("Column7").Visible = False
            TabControl1.Controls.Add(TabPage1)
            TabControl1.Controls.Add(TabPage2)
            TabControl1.Controls.Add(TabPage3)
        Else
            TabControl1.Controls.Add(TabPage1)
            TabControl1.Controls.Add(TabPage2)

        End If
        If LoginTime.TypeProcess = EmName_VB.P62_Financial Then
            Label19.Visible = True
        End If
        ' Button4 is hidden for every type except 72; the P128_Apex block below can show it again
        ' with a different caption.
        If LoginTime.TypeProcess <> 72 Then
            Button4.Visible = False
        End If
        ' Type 48 removes TabPage2 again right after it was added above.
        If LoginTime.TypeProcess = 48 Then
            TabControl1.Controls.Remove(TabPage2)
            gexPerson.Tables(0).Columns("Column7").Visible = False
            gexPerson.Tables(0).Columns("Column4").Caption = "สิทธิ์ประจำปี"
        End If
        ' VB's And evaluates CkEditMoney() here even when the type is not P82_Telnenex.
        If CkEditMoney() And LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then
            TextBox1.Visible = False
            Label8.Visible = False
            Button3.Visible = True
            gexPerson.Tables(0).Columns("Column11").Visible = True
            gexPerson.Tables(0).Columns("Column7").Visible = False
            TabControl1.Controls.Add(TabPage3)

            Label13.Visible = False
            txt_MFood.Visible = False
            Label12.Visible = False
            Label15.Visible = False
            txt_DFood.Visible = False
            Label14.Visible = False
        End If
        ' For P128_Apex, TmpData1, TmpData2, Memo_ and Column10 are shown either way.
        ' CkEditMoney() decides whether Button3, Column11, TabPage3 and the CSV import button also
        ' appear or Column11 stays hidden.
        If LoginTime.TypeProcess = EmName_VB.P128_Apex Then
            gexPerson.Tables(0).Columns("TmpData1").Visible = True
            gexPerson.Tables(0).Columns("TmpData2").Visible = True
            If CkEditMoney() Then
                Button3.Visible = True
                gexPerson.Tables(0).Columns("Column10").Visible = True
                gexPerson.Tables(0).Columns("Column11").Visible = True
                gexPerson.Tables(0).Columns("Memo_").Visible = True
                TabControl1.Controls.Add(TabPage3)

                Label13.Visible = False
                txt_MFood.Visible = False
                Label12.Visible = False
                Label15.Visible = False
                txt_DFood.Visible = False
                Label14.Visible = False


                Button4.Visible = True
                Button4.Text = "Import CSV วันคืนพักร้อน(รหัส,วัน,ชม,นาที)"

            Else
                Button3.Visible = False
                gexPerson.Tables(0).Columns("Memo_").Visible = True
                gexPerson.Tables(0).Columns("Column10").Visible = True
                gexPerson.Tables(0).Columns("Column11").Visible = False
            End If
            Button5.Visible = True
        End If
        ' The combo column headers come from LoginTime.L_Cmb1 to L_Cmb6 for every type.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = M_Declared.LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = M_Declared.LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = M_Declared.LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = M_Declared.LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = M_Declared.LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = M_Declared.LoginTime.L_Cmb6

        If LoginTime.TypeProcess = 41 Then
            gexPerson.Tables(0).Columns("Memo_").Visible = True
        End If
        ' Type 26 with CkCompart 1 recaptions the buttons and Label40 in Thai. It also rebinds
        ' Column6 and Column7 to the MoveSummer and UserSumer fields, so in this mode those
        ' columns show those fields.
        If LoginTime.TypeProcess = 26 Then
            If CkCompart = 1 Then
                Label60.Visible = False
                Button1.Text = "คำนวณต่อเดือน"
                Button2.Text = "โอนยอดต่อเดือน"
                Label61.Visible = False
                TextBox2.Visible = False
                gexPerson.Tables(0).Columns("Column9").Visible = False
                Label40.Text = "เลือกเดือนที่คิด"
                gexPerson.Tables(0).Columns("Column4").Caption = "สิทธิ์เดือนปัจจุบัน"
                gexPerson.Tables(0).Columns("Column5").Caption = "วัน-ชม:นาที"
                gexPerson.Tables(0).Columns("Column6").Caption = "สะสม"
                gexPerson.Tables(0).Columns("Column6").DataMember = "MoveSummer"
                gexPerson.Tables(0).Columns("Column7").Caption = "สะสม[วัน-ชม:นาที]"
                gexPerson.Tables(0).Columns("Column7").DataMember = "UserSumer"
                ' In this mode ccMStop shows the day, the abbreviated month and a four-digit year.
                ccMStop.CustomFormat = "dd/MMM/yyyy"

            End If
        End If

        ' Type 91 with CkCompart 2 hides the stop-date, calculate and transfer controls and puts
        ' GroupBox2 where GroupBox3 was, using GroupBox3's left and top.
        If LoginTime.TypeProcess = 91 Then
            If CkCompart = 2 Then
                Label40.Visible = False
                ccMStop.Visible = False
                Label61.Visible = False
                TextBox2.Visible = False
                Button1.Visible = False
                Button2.Visible = False

                GroupBox2.Left = GroupBox3.Left
                GroupBox2.Visible = True
                ' Label60 is placed from GroupBox2's top as it stands here, before the lines below
                ' move GroupBox2. Swapping these lines changes where the label ends up.
                Label60.Top = GroupBox2.Top + GroupBox2.Height + 10

                GroupBox3.Visible = False
                GroupBox2.Top = GroupBox3.Top
                gexPerson.Tables(0).Columns("Column7").Caption = "ระหว่างวันที่"
                gexPerson.Tables(0).Columns("Column7").DataMember = "TotalMoveSummer"
                gexPerson.Tables(0).Columns("Column3").Caption = "หมายเหตุ"
                gexPerson.Tables(0).Columns("Column3").DataMember = "Memo_"
                gexPerson.Tables(0).Columns("Old_Annal_D").Visible = False
                gexPerson.Tables(0).Columns("Old_Annal_H").Visible = False
                gexPerson.Tables(0).Columns("Old_Annal_M").Visible = False

                gexPerson.Tables(0).Columns("User_Annal_D").Visible = False
                gexPerson.Tables(0).Columns("User_Annal_M").Visible = False
                gexPerson.Tables(0).Columns("User_Annal_H").Visible = False
                gexPerson.Tables(0).Columns("Y_").Visible = True

                ' The month options are loaded before both date pickers are set to today.
                Load_DataOptionMonth()
                ccb_S1.Value = Now()
                ccb_S2.Value = Now()
                GroupBox13.Visible = False
                TabPage2.Text = ""
            End If
        End If

        ' Same condition as the skip in AddConditionalFormatting. This mode hides Year_Annal and
        ' ccMStop and shows CCmMonth and ccmYear in GroupBox4 at (3, 177) instead, both set to
        ' today.
        If LoginTime.TypeProcess = 172 And CkCompart = 3 Then
            Button1.Text = "คำนวนประจำเดือน"
            Button2.Text = "โอนสิทธิ์ประจำเดือน"
            TextBox2.Visible = False
            Label61.Visible = False
            gexPerson.Tables(0).Columns("Column7").Caption = "วันที่ผ่านทดลองงาน"
            gexPerson.Tables(0).Columns("Column7").DataMember = "TotalMoveSummer"
            gexPerson.Tables(0).Columns("Column7").Width = 150
            gexPerson.Tables(0).Columns("Column3").Caption = "หมายเหตุ"
            gexPerson.Tables(0).Columns("Column3").DataMember = "Memo_"
            gexPerson.Tables(0).Columns("Column3").Width = 250
            gexPerson.Tables(0).Columns("Column4").Visible = False
            gexPerson.Tables(0).Columns("Old_Annal_D").Visible = False
            gexPerson.Tables(0).Columns("Old_Annal_H").Visible = False
            gexPerson.Tables(0).Columns("Old_Annal_M").Visible = False

            gexPerson.Tables(0).Columns("User_Annal_D").Visible = False
            gexPerson.Tables(0).Columns("User_Annal_M").Visible = False
            gexPerson.Tables(0).Columns("User_Annal_H").Visible = False
            gexPerson.Tables(0).Columns("Y_").Visible = False
            gexPerson.Tables(0).Columns("Column6").Visible = False
            gexPerson.Tables(0).Columns("Column9").Visible = False

            gexPerson.Tables(0).Columns("Year_Annal").Visible = False
            ' Column4 was hidden a few lines up, but its caption is still changed here, and
            ' Column5 gets the same caption.
            gexPerson.Tables(0).Columns("Column4").Caption = "สิทธิ์เดือนล่าสุด"
            gexPerson.Tables(0).Columns("Column5").Caption = "สิทธิ์เดือนล่าสุด"
            GroupBox13.Visible = False
            TabPage2.Text = ""

            GroupBox4.Visible = True
            GroupBox4.Left = 3
            GroupBox4.Top = 177
            Label40.Visible = False
            ccMStop.Visible = False
            CCmMonth.Value = Now()
            ccmYear.Value = Now()

        End If
        ' Type 215 only adds the New_Annal_AVG column.
        If LoginTime.TypeProcess = 215 Then
            gexPerson.Tables(0).Columns("New_Annal_AVG").Visible = True
        End If
        ' P233_New_work_Out hides the food fields and shows GroupBox5. CkEditMoney() then decides
        ' between showing Button3, Column11 and TabPage3 or keeping Button3 and Column11 hidden;
        ' Memo_ is shown either way.
        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Label13.Visible = False
            txt_MFood.Visible = False
            Label12.Visible = False
            Label15.Visible = False
            txt_DFood.Visible = False
            Label14.Visible = False
            GroupBox5.Visible = True

            If CkEditMoney() Then
                Button3.Visible = True
                gexPerson.Tables(0).Columns("Column11").Visible = True
                gexPerson.Tables(0).Columns("Memo_").Visible = True


                TabControl1.Controls.Add(TabPage3)
            Else
                Button3.Visible = False
                gexPerson.Tables(0).Columns("Memo_").Visible = True
                gexPerson.Tables(0).Columns("Column11").Visible = False

            End If

        End If

        ' When this LoginTime flag is set, every type not listed in the cases below gets TabPage3,
        ' hides GroupBox5 and the food fields, and shows the editing columns when CkEditMoney() is
        ' True.
        If LoginTime.Oper_Function_2565_09_21 Then
            Select Case LoginTime.TypeProcess
                Case EmName_VB.P18_BELMETEC
                ' Types 25, P82_Telnenex, P128_Apex and P233_New_work_Out handle TabPage3 and the
                ' editing controls in their own blocks above. These types, together with 91, 235,
                ' 236 and 108, are left as they are, and so is P18_BELMETEC through the empty case
                ' above.
                Case EmName_VB.P82_Telnenex, 25, EmName_VB.P128_Apex, EmName_VB.P233_New_work_Out, 91, 235, 236, 108
                ' No type that reaches this branch has had TabPage3 added earlier in this method,
                ' so it is added only here.
                Case Else
                    TabControl1.Controls.Add(TabPage3)
                    GroupBox5.Visible = False

                    Label13.Visible = False
                    txt_MFood.Visible = False
                    Label12.Visible = False
                    Label15.Visible = False
                    txt_DFood.Visible = False
                    Label14.Visible = False
                    If CkEditMoney() Then
                        Button3.Visible = True
                        gexPerson.Tables(0).Columns("Column10").Visible = True
                        gexPerson.Tables(0).Columns("Column11").Visible = True
                        gexPerson.Tables(0).Columns("Memo_").Visible = True
                    End If
            End Select

        End If
    End Sub


    ''' <summary>
    ''' Entitlement entered for month M (1 to 12) in service band B (1 to 12): T_1 to T_10, T_111
    ''' and T_112 hold the boxes of months 1 to 12, one per band, as AddGB and SaveEdit lay them out.
    ''' </summary>
    Function NewData(ByVal M As Integer, ByVal B As Integer) As Double
        ' The lists are indexed from 0, so M and B are each shifted down by one: NewData(3, 11)
        ' reads T_3(10), which is Txt_11_3. An M outside 1 to 12 raises an index error on this
        ' array. A B past the list's count raises one on the ArrayList, which includes any call
        ' made before AddGB has filled the lists.
        Dim Months() As ArrayList = {T_1, T_2, T_3, T_4, T_5, T_6, T_7, T_8, T_9, T_10, T_111, T_112}
        ' Text is read late-bound from the ArrayList item, and & "" turns a Nothing text into an
        ' empty string. Val returns 0 for an empty box and reads only the leading number, so "2.5
        ' days" gives 2.5.
        Return Val(Months(M - 1)(B - 1).Text & "")
    End Function
End Class
