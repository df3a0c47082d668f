' Moves one kind of computed allowance or payment into payroll for a chosen target year, month and
' period. On load the form localizes its captions, binds both month pickers and fills the source
' year, month and period from Y_, M_ and P_. It then builds the income and deduction check lists
' and adjusts the title and extra controls according to the shared Case_ value. Button1 checks the
' target fields, runs the transfer routine for Case_ and logs the source and target periods
' together with every ticked income and deduction. loaddata must run before Button1, because the
' logging loops read the "Incom" and "Dec" tables that loaddata creates.
Partial Public Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes captions only when Lang is exactly "E", so any other value keeps the designer text.
    ''' Switching the name column's DataMember to InComeNameE makes both grids show English names,
    ''' which relies on the PR_ConfigIncome rows carrying that column.
    ''' </summary>
    Sub torE()
        If Lang = "E" Then
            Me.Text = "Transfer allowances to record income"
            Label6.Text = "Year"
            Label7.Text = "Month"
            Label2.Text = "Period"
            Button1.Text = "Transfer"
            btnexit.Text = "Close"
            Label1.Text = "Current period"
            Label3.Text = "Transfer to period"
            mccMonth1.DropDownList.Columns(0).Caption = "Year"
            gexIncom.Tables(0).Columns(1).Caption = "Income"
            gexDec.Tables(0).Columns(1).Caption = "Deduction"
            gexIncom.Tables(0).Columns(1).DataMember = "InComeNameE"
            gexDec.Tables(0).Columns(1).DataMember = "InComeNameE"
            Button2.Text = "Save Setting Income/Deduction"

            ckTypeAdd.Text = "Add enhance for the data originaly"
            ckTypeClr.Text = "Instead of the data originally"
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters here. torE runs first so the Case_ branches below can append to
    ''' the localized title. TAM_Month must be in ds_Table before both month combos bind to it.
    ''' loaddata runs before the Select so that Case 100 can bind its combos to the already created
    ''' "Incom" table.
    ''' </summary>
    Private Sub FrmSenTopayroll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call torE()
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        mccMonth1.SetDataBinding(ds_Table, "TAM_Month")
        ccmYear.Value = Y_
        ccmYear1.Value = Y_
        mccMonth.Text = M_
        ccmPeriod.Text = P_
        loaddata()
        ' Case_ chooses the window title and any extra setup. Values with no branch here, such as
        ' 1, 2 or 4, keep the title set by torE or the designer.
        Select Case Case_
            Case 3  'ส่งจ่ายค่าแรงลาบไม่เป็นศูนย์
                ' For Case 3 under this process type, CFU picks which grid stays visible: 1 hides
                ' the deduction grid and any other value hides the income grid.
                If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                    If CFU = 1 Then
                        gexDec.Visible = False
                    Else
                        gexIncom.Visible = False
                    End If
                End If
            Case 8  'ส่งจ่ายเบี้ยเลี้ยงความสามารถติด 
                Me.Text = Me.Text & "  เงินพิเศษ "

            Case 12  'ค่านะ  txt     
                ' In cases 12 to 15, an empty Mtxt appends a fixed suffix to the current title,
                ' while a non-empty Mtxt replaces the whole title.
                If Mtxt = "" Then
                    Me.Text = Me.Text & "  " & TMsg.เบี้ยขยัน
                Else
                    Me.Text = Mtxt
                End If
            Case 13  'ค่านะ  txt     
                If Mtxt = "" Then
                    Me.Text = Me.Text & "   ค่าซักผ้า"
                Else
                    Me.Text = Mtxt
                End If
            Case 14  'ค่านะ  txt     
                If Mtxt = "" Then
                    Me.Text = Me.Text & "   ค่าเบี้ยขยันวันหยุด"
                Else
                    Me.Text = Mtxt
                End If

            Case 15  'ค่านะ  txt     
                If Mtxt = "" Then
                    Me.Text = Me.Text & "   ค่าวิชาชีพ "
                Else
                    Me.Text = Mtxt
                End If

            Case 16  'โอกาสส่งจ่าย   18
                ' Cases 16 and 17 always take Mtxt as the title, so an empty Mtxt leaves the
                ' window with a blank caption.
                Me.Text = Mtxt

            Case 17  'โอกาสส่งจ่าย   19
                Me.Text = Mtxt


            Case 18  'โอกาสส่งจ่าย   
                Me.Text = "โบนัส ธนาอาหาร"
            Case 19  'โอกาสส่งจ่าย   
                Me.Text = "ค่ากะ/สัปดาห์"
            Case 20  'โอกาสส่งจ่าย   
                Me.Text = "ค่าครองชีพ"
            Case 21  'โอกาสส่งจ่าย   
                Me.Text = "ค่าทักษะ"

            Case 22
                Me.Text = "เงินทำงานวันอาทิตย์"
            Case 23
                Me.Text = "เงินบวกเพิ่มพิเศษ จากการได้เบี้ยขยัน"
            Case 24  'GALRAVIO 
                Me.Text = "เงินค่าตำแหน่ง"

            Case 30  'ค่าครองชีพ ปัจจุบัน ก.ค 51
                Me.Text = "เงินค่าครองชีพ"
            Case 27  'Elvonix ค่าเบี้ยขยันประจำปี 
                Me.Text = "ค่าเบี้ยขยันประจำปี"
            Case 100
                Me.Text = "เงินโอที สำหรับกลุ่ม งวดพิเศษ"
                ' Appends the five OT values from LoginTime to their labels, so each row shows
                ' which rate the combo beside it maps to an income item.
                Label4.Text &= " " & LoginTime.OT1
                Label5.Text &= " " & LoginTime.OT2
                Label8.Text &= " " & LoginTime.OT3
                Label9.Text &= " " & LoginTime.OT4
                Label10.Text &= " " & LoginTime.OT5

                ' All five OT combos share the "Incom" table, so any income item can be picked for
                ' any OT rate.
                mccE_Cm1.SetDataBinding(ds_Table, "Incom")
                mccE_Cm2.SetDataBinding(ds_Table, "Incom")
                mccE_Cm3.SetDataBinding(ds_Table, "Incom")
                mccE_Cm4.SetDataBinding(ds_Table, "Incom")
                mccE_Cm5.SetDataBinding(ds_Table, "Incom")
                ' The clear fails when the table does not exist yet on the first load; the failure
                ' is ignored and GetDataset then creates and fills the table.
                Try
                    ds_Table.Tables("TAM_SETPayMent").Rows.Clear()
                Catch ex As Exception

                End Try

                ' Collects the distinct special-period values for people in the logged-in company,
                ' and these become the choices for the target period.
                sqlStr = " SELECT DISTINCT TAP_DataTime.Period_Spical as P FROM  TAP_DataTime INNER JOIN  PNT_Person ON TAP_DataTime.PersonID = PNT_Person.PersonID Where   CompanyID = " & LoginTime.ID_Company
                da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETPayMent", False)
                ccmPeriod1.Items.Clear()
                If ds_Table.Tables("TAM_SETPayMent").Rows.Count > 0 Then
                    For Each R As DataRow In ds_Table.Tables("TAM_SETPayMent").Rows
                        ' Concatenating "" turns DBNull into an empty string, so null and blank
                        ' periods are both skipped rather than added as empty items.
                        If R.Item("P") & "" <> "" Then
                            ccmPeriod1.Items.Add(R.Item("P") & "")
                        End If
                    Next
                End If

                ' Runs only after the combos are bound, so the saved values read from the file can
                ' match items in the list.
                LoadDatatxt() '  load  ค่าจาก    Tmp1.txt  
            Case 101 'ค่าอาหาร
                Me.Text = "เงินค่าอาหารกลางวัน"

            Case 102
                Me.Text = "เงิน ค่า service คิดปกส"

            Case 103 'ค่าเป้าหมายการทำงาน
                Me.Text = "ค่าเป้าหมายการทำงาน"

            Case 104 'เงินคืนพักร้อน
                Me.Text = "เงินคืนพักร้อนคงเหลือ"
            Case 105 'ค่าครองชีพ
                Me.Text = "เงินค่าครองชีพ"
            Case 106 'เบี้ยขยันรายป
                Me.Text = "เงินเบี้ยขยันรายปี"

            Case 107 'เงินเบี้ยขยัน
                Me.Text = "เงินเบี้ยขยัน"
            Case 108 'ค่าประสิทธิภาพ
                Me.Text = "ค่าประสิทธิภาพ"
            Case 109 'เงินค่าอาหาร
                Me.Text = "เงินค่าอาหาร"
            Case 110 'เงิน ค่า Service
                Me.Text = "เงินค่า Service"
                ' Case 110 offers the fixed target periods 11 to 14 on top of whatever the
                ' designer already put in the list.
                ccmPeriod1.Items.Add("11")
                ccmPeriod1.Items.Add("12")
                ccmPeriod1.Items.Add("13")
                ccmPeriod1.Items.Add("14")
            Case 111 'เงินสวัสดิการ
                Me.Text = "เงินสวัสดิการ"
            Case 112 'ค่าฝีมือ
                Me.Text = "ค่าฝีมือ"
            Case 113 'เงินจูงใจไม่ลาป่วย  ประจำเดือน
                Me.Text = "สวัสดิการเงินจูงใจไม่ลาป่วย ประจำเดือน"
            Case 114 'เงินจูงใจไม่ลาป่วย  ประจำปี
                Me.Text = "สวัสดิการเงินจูงใจไม่ลาป่วย  ประจำปี"
            Case 115 'เงิน  คืนพักร้อน
                Me.Text = "เงินคืนพักร้อนประจำเดือน"

            Case 116  'Profit Sharing 
                Me.Text = "Profit Sharing"

        End Select
    End Sub
    ''' <summary>
    ''' Reads the first five lines of TmpFileTime\tmp1.txt under the application folder, in order,
    ''' into the five OT income combos. If the file has fewer lines, ReadLine returns Nothing for
    ''' the remaining combos. A missing file or any read error is ignored, which leaves the combos
    ''' as they were.
    ''' </summary>
    Sub LoadDatatxt()
        Try
            Dim fs As New System.IO.FileStream(Application.startUppath & "\TmpFileTime\tmp1.txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(fs)
            Dim BinString(40) As String
            mccE_Cm1.Value = sr.ReadLine
            mccE_Cm2.Value = sr.ReadLine
            mccE_Cm3.Value = sr.ReadLine
            mccE_Cm4.Value = sr.ReadLine
            mccE_Cm5.Value = sr.ReadLine


            sr.Close()
            fs.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the income list (IncomeType 'A') and the deduction list (IncomeType 'E') from
    ''' PR_ConfigIncome and binds them to gexIncom and gexDec. Each list carries a ck column that
    ''' marks ticked rows. The saved selection for this company and Case_ is read from
    ''' Tmp_CaseSentTopayroll, where In_wh and De_Wh hold ID lists that are pasted into an IN
    ''' clause.
    ''' </summary>
    Sub loaddata()
        Dim BgencButtomSt() As String
        Dim tb1 As New DataTable
        Dim tb2 As New DataTable
        ' Adding the table throws if a table with that name is already in ds_Table, as on a
        ' repeated call; the catch ignores this, so the existing table is reused. The ck column is
        ' declared Boolean before any query fills the table.
        Try
            tb1.TableName = "Incom"
            tb1.Columns.Add(New DataColumn("ck", GetType(Boolean)))
            ds_Table.Tables.Add(tb1)
        Catch ex As Exception

        End Try
        ' Index 1 holds the saved income IDs and index 2 the saved deduction IDs, and index 0 is
        ' never used. Both start empty, so when no setting is stored every item is listed
        ' unticked.
        ReDim BgencButtomSt(2)
        BgencButtomSt(2) = ""

        BgencButtomSt(1) = "" 'อัพเดท เงินได้ในตั้ง  กับค่าแรง
        Try
            Try
                ds_Table.Tables("Tmp_CaseSentTopayroll").Clear()
                Reset()
            Catch ex As Exception

            End Try

            sqlStr = "select * From Tmp_CaseSentTopayroll Where ID_Compay = " & LoginTime.ID_Company & " and Case_ =" & Case_
            da_Table.GetDataset(ds_Table, sqlStr, "Tmp_CaseSentTopayroll", False)
            If ds_Table.Tables("Tmp_CaseSentTopayroll").Rows.Count > 0 Then
                ' Only the first matching row is used, and concatenating "" turns DBNull into an
                ' empty string.
                BgencButtomSt(1) = ds_Table.Tables("Tmp_CaseSentTopayroll").Rows(0).Item("In_wh") & ""
                BgencButtomSt(2) = ds_Table.Tables("Tmp_CaseSentTopayroll").Rows(0).Item("De_Wh") & ""
            End If
        Catch ex As Exception

        End Try
        Try
            tb2.TableName = "Dec"
            tb2.Columns.Add(New DataColumn("ck", GetType(Boolean)))
            ds_Table.Tables.Add(tb2)
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("Incom").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT *, 0 as ck FROM  PR_ConfigIncome Where IncomeType='A' and IncomeShow=1 and IncomecodeFix='1' and Id_Company= " & LoginTime.ID_Company
        ' When any selection is saved, only the saved items are listed and all of them come back
        ' ticked. For example, In_wh "5,9" lists incomes 5 and 9 with ck 1. If only deductions
        ' were saved, ConfigIncomeID=0 limits the income list to ID 0 instead of showing every
        ' income. With nothing saved, every visible fixed-code income is returned with ck 0.
        If BgencButtomSt(1) <> "" Or BgencButtomSt(2) <> "" Then
            sqlStr = "SELECT *, 1 as ck FROM  PR_ConfigIncome Where IncomeType='A' and IncomeShow=1 and IncomecodeFix='1' and Id_Company= " & LoginTime.ID_Company
            If BgencButtomSt(1) = "" Then
                sqlStr &= "  and   ConfigIncomeID=0  "
            Else
                sqlStr &= "  and   ConfigIncomeID in (" & BgencButtomSt(1) & ")"
            End If
        End If

        da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
        gexIncom.SetDataBinding(ds_Table, "Incom")

        Try
            ds_Table.Tables("Dec").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Follows the same rules as the income list, but uses De_Wh for the deduction IDs.
        sqlStr = "SELECT *, 0 as ck  FROM  PR_ConfigIncome Where IncomeType='E' and IncomeShow=1 and IncomecodeFix='1' and Id_Company= " & LoginTime.ID_Company
        If BgencButtomSt(1) <> "" Or BgencButtomSt(2) <> "" Then
            sqlStr = "SELECT *, 1 as ck  FROM  PR_ConfigIncome Where IncomeType='E' and IncomeShow=1 and IncomecodeFix='1' and Id_Company= " & LoginTime.ID_Company
            If BgencButtomSt(2) = "" Then
                sqlStr &= "  and   ConfigIncomeID=0  "
            Else
                sqlStr &= "  and   ConfigIncomeID in (" & BgencButtomSt(2) & ")"
            End If
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "Dec", False)
        gexDec.SetDataBinding(ds_Table, "Dec")
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the target year, month and period are checked, because the source fields are filled at
    ''' load. Each branch runs the routine for Case_ and sets New_DaTA as the start of the log text.
    ''' Cases 100 and 101 call Savetxt after their transfer.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ccmYear1.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
            Exit Sub
        End If
        If mccMonth1.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If ccmPeriod1.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If

        ' A Case_ value with no branch, such as 29, runs no transfer but still reaches the logging
        ' below with the current New_DaTA.
        Select Case Case_
            Case 1
                FDiligent() '1
                New_DaTA = "FDiligent"

            Case 2
                FCamera()  '2
                New_DaTA = "FCamera"
            Case 3     'Serviceเลย
                Fservice() '3
                New_DaTA = "Fservice"
            Case 4     'ค่าทำงานวันหยุด 4
                FSUM() '4
                New_DaTA = "FSUM"
            Case 11     'เบี้ยขยัน Employment  
                FDiligent()
                New_DaTA = "FDiligent"
            Case 5     'เบี้ยขยัน 
                Chi()
                New_DaTA = "chi"
            Case 6     'ค่าทำงานวันหยุด 4
                summer_()
                New_DaTA = "summer_"

            Case 7     'เงินตกเบิก
                _BackPay()
                New_DaTA = "ส่งรายการเงินตกเบิก"

            Case 8    'เบี้ยเลี้ยงความสามารถติด
                _BenifitJALTELIX()
                New_DaTA = "ส่งรายการเงินพิเศษ 1"
            Case 9    'โบนัส 
                _BonusSelrozo()
                New_DaTA = "_BonusSelrozo"
            Case 10    'เบี้ยขยัน
                _BenifitSelrozo()
                New_DaTA = "BenifitSelrozo"
            Case 12    'เบี้ยขยัน
                _DiligentEvtelor()
                New_DaTA = "เบี้ยขยัน Evtelor"
            Case 13     'ค่าซักผ้า ElnoZo Sp1
                FDiligent()
                New_DaTA = "ค่าซักผ้า  ElnoZo_Sp1 "
            Case 14    'ค่าเบี้ยขยันวันหยุด ElnoZo Sp2
                FDiligent()
                New_DaTA = "เบี้ยขยันวันหยุด ElnoZo_Sp2"
            Case 15     'ค่าเบี้ยขยันวันหยุด ElnoZo Sp3
                FDiligent()
                New_DaTA = "เบี้ยขยันวันหยุด ElnoZo_Sp3"
            Case 16     'ค่าเบี้ยขยันวันหยุด ElnoZo Sp4
                FDiligent()
                New_DaTA = "เบี้ยขยันวันหยุด ElnoZo_Sp4"
            Case 17     'ค่าอาหาร Zenvolor
                FDiligent()
                New_DaTA = "ค่าอาหาร Zenvolor"
            Case 18     'โบนัส
                New_DaTA = "โบนัส บริษัทตัวอย่าง"
                _BonusTana()
            Case 19    '  ค่ากะ
                New_DaTA = "ค่ากะ/สัปดาห์"
                _ShiftCan()
            Case 20  'ค่าครองชีพ
                New_DaTA = "ค่าครองชีพ"
                _Shift_Sp1()
            Case 21  ' ค่ากะ
                New_DaTA = "ค่ากะ"
                _Shift_Sp2()

            Case 22  'เงินวันอาทิตย์
                New_DaTA = "เงินวันอาทิตย์"
                Solnedex()
            Case 23  'เงิน เบี้ยขยัน
                New_DaTA = "เงินบวกเพิ่ม จากการได้รับเบี้ยขยัน"
                FDiligent()
            Case 24  'เงิน ค่าตำแหน่ง
                New_DaTA = "GALRAVIO เงินค่าตำแหน่ง"
                GALRAVIO()
            Case 25    'เงินพิเศษ งวดส่งเดือน 
                Sus()
                New_DaTA = "เงินพิเศษทำโอที ครบ/สัปดาห์"
            Case 26  'เงินพิเศษ งวดส่งเดือน ทำงานวันหยุด
                Velvatra() 'เงินพิเศษ ค่าทำงานวันหยุด
                New_DaTA = "เงินพิเศษ ค่าทำงานวันหยุด"
            Case 27  'เบี้ยขยานประจำปี
                Elvonix()
                New_DaTA = "ค่าเบี้ยขยันประจำปี"

            Case 28  'เงินทักษะ
                New_DaTA = "เงินค่าทักษะ"
                Solnedex()
            Case 30  'เงินค่าครองชีพ
                New_DaTA = "เงินค่าครองชีพ"
                TorteRix()

            Case 100
                พฤษา() 'b1
                Savetxt()
                New_DaTA = "โอนเงินโอที พิเศษ"
            Case 101
                _GarriVex() 'b2
                Savetxt()
                New_DaTA = "โอนเงินค่าอาหารกลางวัน"
            Case 102     'Serviceเลย
                Fservice() '3
                New_DaTA = "Fservice"

            Case 103     'เงิน เป้าหมาย ค่าของเป้าหมาย การทำงาน
                New_DaTA = "ค่าเป้าหมายการทำงาน"
                _Galravan()
            Case 104     'เบี้ยเลี้ยง  คืนพักร้อนเป็นเงิน
                summer_tranfer()
                New_DaTA = "เงินคืนพ้กร้อนคงเหลือ"

            Case 105     'ค่าครองชีพ
                New_DaTA = "ค่าครองชีพ"
                _GalravanExpenses()

            Case 106     'เงิน เบี้ยขยัน รายปี
                New_DaTA = "เงินเบี้ยขยันรายปี"
                _GalravanDiligemt()

            Case 107    'เบี้ยขยาน
                New_DaTA = "เงินเบี้ยขยัน"
                _GarraVikDiligemt()
            Case 108    'ค่าประสิทธิภาพ
                New_DaTA = "ค่าประสิทธิภาพ"
                _Alvitia()

            Case 109    'ค่าอาหาร
                New_DaTA = "เงินค่าอาหาร"
                _GarraVikDiligemt()
            Case 110
                New_DaTA = "เงินค่า Service"
                _BrilanixServiceNew()

                ' Cases 110 to 116 write their own log entry first and then reset New_DaTA to "",
                ' so the final entry below lists only the ticked items. Case 110 logs year and
                ' month only, cases 111 to 113 add the period, and cases 114 to 116 log the year
                ' alone.
                Old_DaTA = "" & ccmYear1.Value.Year & "/" & mccMonth1.Text
                New_DaTA = ""
                UpdateLogfile("โอนค่าเงิน Service", Old_DaTA, New_DaTA, "")
            Case 111    'เงินสวัสดิการ
                New_DaTA = "เงินสวัสดิการ"
                _Fenberel()
                Old_DaTA = "" & "" & ccmYear1.Value.Year & "/" & mccMonth1.Text & "/" & ccmPeriod1.Text
                New_DaTA = ""
                UpdateLogfile("เงินสวัสดิการ", Old_DaTA, New_DaTA, "")
            Case 112    'ค่าฝีมือ
                New_DaTA = "เงินค่าฝีมือ"
                _112()
                Old_DaTA = "" & "" & ccmYear1.Value.Year & "/" & mccMonth1.Text & "/" & ccmPeriod1.Text
                New_DaTA = ""
                UpdateLogfile("เงินค่าฝีมือ", Old_DaTA, New_DaTA, "")
            Case 113  'เงินจูงใจการไม่ลาป่วย ประจำเดือน
                New_DaTA = "สวัสดิการเงินจูงใจไม่ลาป่วย ประจำเดือน"
                _113()
                Old_DaTA = "" & "" & ccmYear1.Value.Year & "/" & mccMonth1.Text & "/" & ccmPeriod1.Text
                New_DaTA = ""
                UpdateLogfile("เงินจูงใจไม่ลาป่วย", Old_DaTA, New_DaTA, "")
            Case 114  'เงินจูงใจการไม่ลาป่วย  ประจำปี
                New_DaTA = "สวัสดิการเงินจูงใจไม่ลาป่วย  ประจำปี"
                _114()
                Old_DaTA = "" & ccmYear1.Value.Year
                New_DaTA = ""
                UpdateLogfile("เงินจูงใจไม่ลาป่วย ประจำปี", Old_DaTA, New_DaTA, "")
            Case 115  'เงิน  คืนพักร้อน
                New_DaTA = "เงินคืนพักร้อนประจำเดือน"
                _115()
                Old_DaTA = "" & ccmYear1.Value.Year
                New_DaTA = ""
                UpdateLogfile("เงินคืนพักร้อนประจำเดือน", Old_DaTA, New_DaTA, "")
            Case 116
                New_DaTA = "Profit Sharing"
                _116()
                Old_DaTA = "" & ccmYear1.Value.Year
                New_DaTA = ""
                UpdateLogfile("Profit Sharing", Old_DaTA, New_DaTA, "")
        End Select
        ' Appends the Thai name of each ticked income and deduction in brackets. For example, with
        ' incomes A and B ticked, " [A] [B]" is added after the text set by the branch.
        For Each R As DataRow In ds_Table.Tables("Incom").Rows
            If R("ck") = True Then
                New_DaTA &= " [" & R("InComeNameT") & "]"
            End If
        Next
        For Each R As DataRow In ds_Table.Tables("Dec").Rows
            If R("ck") = True Then
                New_DaTA &= " [" & R("InComeNameT") & "]"
            End If
        Next
        ' Records the transfer as source-->target. For example, year Y, month 3, period 1 moved to
        ' year Y, month 4, period 2 gives "Y/3 /1-->Y/4 /2".
        Old_DaTA = "" & ccmYear.Text & "/" & mccMonth.Text & " /" & ccmPeriod.Text & "-->" & ccmYear1.Text & "/" & mccMonth1.Text & " /" & ccmPeriod1.Text
        UpdateLogfile("โอนรายการได้", Old_DaTA, New_DaTA, "")
    End Sub

End Class
