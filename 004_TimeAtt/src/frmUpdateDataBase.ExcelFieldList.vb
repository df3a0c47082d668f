' Builds the list of database columns that can be picked for Excel output and writes it, batch by
' batch, into ADM_ExcelTAM. UpDateExcel fills the shared string array code_ with comma-separated
' records and hands each batch to InsertInot with a count. Each record holds a group code, a type
' tag, a column expression, a Thai caption, a join clause, two 0/1 flags and an English caption.
' Early batches take their slots through add_J and the shared counter j, which is reset to 0
' before each such batch. Later batches write fixed indexes and pass a literal count. One row
' whose expression contains commas is inserted with direct SQL instead.
Imports TimeAtt.clsGenaral
Imports TimeAtt.ModulClass
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient

Imports System.Security.Principal
Imports System.DirectoryServices
Imports System.Data.Common
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports FileHelpers
Imports WMI = System.Management

Partial Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The eight fields of every record match, position by position, the columns named in the
    ''' direct INSERT further down: Code_L, Type_Columns, Columns_Excel, Columns_T, Join_Table, TA,
    ''' PN and Columns_E. The type tags used are NV, DT, I, B and F. The person-record groups (codes
    ''' 0 to 16) set TA and PN both to 1. The time-system groups 101 to 105 set TA to 1 and PN to 0.
    ''' Records are built here by plain concatenation, so a comma inside any field would push every
    ''' later field one place along.
    ''' </summary>
    Sub UpDateExcel()

        ' The value j holds after an add_J batch is passed to InsertInot as that batch's count, so
        ' j is zeroed before the batch starts.
        j = 0
        ' i_Temp becomes the first field of each record and changes only between groups. A record
        ' therefore takes whatever group code was assigned last above it.
        Dim i_Temp As Integer
        i_Temp = 0
        ' Rows with "-" as the column expression and an empty join field are section headings: the
        ' caption carries the dashes and no database column is named. Groups 0, 10, 11, 12, 14,
        ' 15, 16 and 101 to 105 open with such a row; groups 1 to 9 do not.
        code_(add_J()) = i_Temp & ",NV,-,----- ตารางประวัติพนักงาน ----,,1,1,Table for employee records"
        ' Columns read straight off PNT_Person leave the join field empty. Every join clause
        ' written in this method chains back to PNT_Person, directly or through PNT_PersonDetail,
        ' PNT_Education, PNT_Child or one of the time tables.
        code_(add_J()) = i_Temp & ",NV,PNT_Person.PersonCode,รหัสพนักงาน,,1,1,Employee code"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.PersonCardID,รหัสบัตรรูด,,1,1,Code of zipping card"
        code_(add_J()) = i_Temp & ",NV,PNM_Initial.InitialT,คำนำหน้า (ไทย),,1,1,Prior name(in Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Initial.InitialE,คำนำหน้า (อังกฤษ),,1,1,Prior name(in English)"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.FnameT,ชื่อ(ไทย),,1,1,Name (in Thai)"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.LnameT,นามสกุล(ไทย),,1,1,Surname (in Thai)"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.FnameE,ชื่อ(อังกฤษ),,1,1,Name(in English)"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.LnameE,นามสกุล(อังกฤษ),,1,1,Surname(in English)"

        ' Groups 1 to 6 share one pattern: code, Thai name and English name from PNM_Cmb1 to
        ' PNM_Cmb6, with each group number equal to its table's digit.
        i_Temp = 1
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb1.Cmb1Code,(รหัส),,1,1, (Code)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb1.Cmb1NameT,(ไทย),,1,1,(Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb1.Cmb1NameE,(อังกฤษ),,1,1,(English)"
        i_Temp = 2
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb2.Cmb2Code,(รหัส),,1,1, (Code)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb2.Cmb2NameT,(ไทย),,1,1,(Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb2.Cmb2NameE,(อังกฤษ),,1,1,(English)"
        i_Temp = 3
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb3.Cmb3Code,(รหัส),,1,1, (Code)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb3.Cmb3NameT,(ไทย),,1,1,(Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb3.Cmb3NameE,(อังกฤษ),,1,1,(English)"
        i_Temp = 4
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb4.Cmb4Code,(รหัส),,1,1, (Code)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb4.Cmb4NameT,(ไทย),,1,1,(Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb4.Cmb4NameE,(อังกฤษ),,1,1,(English)"
        i_Temp = 5
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb5.Cmb5Code,(รหัส),,1,1, (Code)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb5.Cmb5NameT,(ไทย),,1,1,(Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb5.Cmb5NameE,(อังกฤษ),,1,1,(English)"
        i_Temp = 6
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb6.Cmb6Code,(รหัส),,1,1, (Code)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb6.Cmb6NameT,(ไทย),,1,1,(Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Cmb6.Cmb6NameE,(อังกฤษ),,1,1,(English)"


        ' Group 7 holds the position columns and also the employee-type and contract-type columns,
        ' which carry their own join clause in the fifth field.
        i_Temp = 7
        code_(add_J()) = i_Temp & ",NV,PNM_Position.PositionCode,รหัสตำแหน่ง (ไทย),,1,1,Position Code(in Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Position.PositionNameT,ตำแหน่ง (ไทย),,1,1,Position(in Thai)"
        code_(add_J()) = i_Temp & ",NV,PNM_Position.PositionNameE,ตำแหน่ง (อังกฤษ),,1,1,Position(in English)"

        ' INNER JOIN here keeps only persons whose EmpTypeID finds a PNM_EmpType row. The contract
        ' row below uses LEFT OUTER JOIN, so persons without a matching ContractID stay in with an
        ' empty contract name.
        code_(add_J()) = i_Temp & ",NV,PNM_EmpType.EmpTypeNameT,ประเภทพนักงาน,INNER Join PNM_EmpType ON  PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID,1,1,Employee Type"
        code_(add_J()) = i_Temp & ",NV,PNM_Contract.ContractT,ประเภทสัญญาจ้าง, LEFT OUTER JOIN PNM_Contract ON PNT_Person.ContractID = PNM_Contract.ContractID,1,1,Employment Contract Type"

        ' One batch carries groups 0 to 7 together, since every record states its own group code.
        ' The count is whatever j reached while add_J handed out slots.
        Call InsertInot(CInt(j), 1)
        ' Zeroed again so the next add_J batch is counted on its own.
        j = 0
        ' Salary is sent as its own one-record batch. Group code 8 is written literally rather
        ' than through i_Temp, which still holds 7 here and is overwritten before its next use.
        code_(add_J()) = "8,NV,PNT_Person.Salary,เงินเดือน,,1,1,Salary"
        Call InsertInot(CInt(j), 1)
        j = 0

        ' Group 9 mixes date columns tagged DT with NV text and number columns. All of its rows
        ' read PNT_Person except the hospital and level lookups, which bring their own joins.
        i_Temp = 9
        code_(add_J()) = i_Temp & ",DT,PNT_Person.ContractBegin,วันเริ่มสัญญา,,1,1,Contract Start Date"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.ContractExpire,วันสิ้นสุดสัญญาจ้าง,,1,1,Contract End Date"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.BirthDate,วันเกิด,,1,1,Date of Birth"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.StartDate,วันเริ่มงาน,,1,1,Start Date"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.PassDate,วันบรรจุ,,1,1,Hire Date"

        code_(add_J()) = i_Temp & ",NV,PNT_Person.numProof,จำนวนวันทดลองงาน,,1,1,Number of probation date"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.EndDate,วันที่ออก,,1,1,Resigned Date"

        ' Length of service calls the function date1 with StartDate and getdate(). When adoConn is
        ' 1 the call is written as dbo.date1; otherwise it is unqualified. The argument separator
        ' is written as "|" because a comma would end the Columns_Excel field of this
        ' comma-separated record. The child-age row in group 16 makes the same choice.
        If adoConn = 1 Then
            code_(add_J()) = i_Temp & ",NV,dbo.date1(PNT_Person.StartDate|getdate()),อายุงาน,,1,1,Years of service"
        Else
            code_(add_J()) = i_Temp & ",NV,date1(PNT_Person.StartDate|getdate()),อายุงาน,,1,1,Years of service"
        End If


        code_(add_J()) = i_Temp & ",NV,PNT_Person.TaxID,เลขที่ผู้เสียภาษี,,1,1,Tax ID Card Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.SSFID,เลขที่บัตรประกันสังคม,,1,1,Social Security ID Card Numder"
        ' The hospital lookup is a LEFT OUTER JOIN, so persons whose HospitalID matches no
        ' PNM_Hospital row still appear with an empty hospital name.
        code_(add_J()) = i_Temp & ",NV,PNM_Hospital.HospitalNameT,โรงพยาบาลปกส.,LEFT OUTER JOIN PNM_Hospital ON PNT_Person.HospitalID = PNM_Hospital.HospitalID,1,1,Social Security hospital"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.IdentityID,เลขที่บัตรประชาชน,,1,1,ID Card Number"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.IdentityExpire,วันที่หมดอายุบัตร,,1,1,Expire Date"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.PFID,เลขที่สมาชิกกองทุน,,1,1,Fund Member Number"
        code_(add_J()) = i_Temp & ",NV,PNM_Sex.SexT,เพศ,,1,1,Sex"
        ' The level lookup is an INNER JOIN, so choosing this column keeps only persons whose
        ' LevelID matches a PNM_Level row. The join text begins with a space, as several others
        ' here do.
        code_(add_J()) = i_Temp & ",NV,PNM_Level.LevelT,ระดับพนักงาน, INNER Join PNM_Level ON PNT_Person.LevelID = PNM_Level.LevelID,1,1,Employee Level"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.ChkNation,สถานะคนต่างชาติ,,1,1,Foreigner Status"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.PassportID,เลขที่ passport,,1,1,Passport Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.PassportPlace,สถานที่ทำ passport,,1,1,Passport Issue place"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.PassportStart,วันที่ออกบัตร  passport,,1,1,Passport Issue date"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.PassportExpire,หมดอายุ  passport,,1,1,Passport Expire Date"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.PassportMemo,หมายเหตุ  passport,,1,1,Passport Remark"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.VisaID,เลขที่วีซ่า,,1,1,Visa Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.VisaPlace,สถานที่ทำวีซ่า,,1,1,Visa Issue place"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.VisaStart,วันที่วีซ่า,,1,1,Visa Issue date"
        code_(add_J()) = i_Temp & ",DT,PNT_Person.VisaExpire,หมดอายุวีซ่า,,1,1,Visa Expire Date"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.VisaMemo,หมายเหตุวีซ่า,,1,1,Visa Remark"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.AwworkID,เลขที่ใบอนุญาติทำงาน,,1,1,Work Permit"


        ' Groups 10 and 11 each join PNM_District, PNM_Amphur, PNM_Province and PNM_Nationality,
        ' once per address. Each join therefore gets its own alias (CurrentDistric versus
        ' CardDistric, and so on). With bare table names, selecting columns from both addresses at
        ' once would make the names ambiguous.
        i_Temp = 10
        code_(add_J()) = i_Temp & ",NV,-,----- ที่อยู่ปัจจุบัน ----,,1,1,Current Address"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CurrentAddress,ที่อยู่ปัจจุบัน,,1,1,Current Address"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CurrentBuilding,อาคาร,,1,1,Building"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CurrentSoi,ซอย,,1,1,Street"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CurrentRoad,ถนน,,1,1,Road"
        ' The alias is part of the stored text on both sides: the column expression
        ' CurrentDistric.DistrictT and the clause "PNM_District CurrentDistric" must spell it
        ' identically for the column to resolve.
        code_(add_J()) = i_Temp & ",NV,CurrentDistric.DistrictT,ตำบล,LEFT OUTER JOIN PNM_District CurrentDistric ON PNT_Person.CurrentDistric = CurrentDistric.DistrictID,1,1,Sub District"
        code_(add_J()) = i_Temp & ",NV,CurrentAmphur.AmphurT,อำเภอ, LEFT OUTER JOIN  PNM_Amphur CurrentAmphur ON PNT_Person.CurrentAmphur = CurrentAmphur.AmphurID,1,1,District"
        code_(add_J()) = i_Temp & ",NV,CurrentProvince.ProveNameT,จังหวัด, LEFT OUTER JOIN  PNM_Province CurrentProvince ON  PNT_Person.CurrentProvince = CurrentProvince.ProvID,1,1,Province"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CurrentPostID,รหัสไปรษณ๊ย์,,1,1,Postcode"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CurrentTel,เบอร์โทร,,1,1,Telephone Number"
        code_(add_J()) = i_Temp & ",NV,CurrentNation.NationalityNameT,ประเทศ,LEFT OUTER JOIN   PNM_Nationality CurrentNation ON PNT_Person.CurrentNation =  CurrentNation.NationalityID,1,1,Country"


        i_Temp = 11
        ' The ID-card address repeats the current-address layout with Card-prefixed PNT_Person
        ' columns and Card-prefixed aliases. This keeps the two groups free to be joined into the
        ' same query.
        code_(add_J()) = i_Temp & ",NV,-,----- ที่อยู่ตามบัตรประชาชน ----,,1,1,ID Card Address"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CardAddress,เลขที่,,1,1,Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CardBuilding,อาคาร,,1,1,Building"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CardSoi,ซอย,,1,1,Street"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CardRoad,ถนน,,1,1,Road"
        code_(add_J()) = i_Temp & ",NV,CardDistric.DistrictT,ตำบล, LEFT OUTER JOIN  PNM_District CardDistric ON  PNT_Person.CardDistric = CardDistric.DistrictID,1,1,Sub District"
        code_(add_J()) = i_Temp & ",NV,CardAmphur.AmphurT,อำเภอ, LEFT OUTER JOIN PNM_Amphur  CardAmphur  ON  PNT_Person.CardAmphur = CardAmphur.AmphurID,1,1,District"
        code_(add_J()) = i_Temp & ",NV,CardProvince.ProveNameT,จังหวัด, LEFT OUTER JOIN PNM_Province CardProvince ON  PNT_Person.CardProvince =  CardProvince.ProvID,1,1,Province"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CardPostID,รหัสไปรษณีย์,,1,1,Postcode"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.CardTel,เบอร์โทร,,1,1,Telephone Number"
        code_(add_J()) = i_Temp & ",NV,CardNation.NationalityNameT,ประเทศ, LEFT OUTER JOIN  PNM_Nationality CardNation ON  PNT_Person.CardNation =  CardNation.NationalityID,1,1,Country"

        i_Temp = 12
        code_(add_J()) = i_Temp & ",NV,-,----- ข้อมูลครอบครัว ----,,1,1,Family Information"
        ' The spouse's title reuses PNM_Initial under the alias PNM_Initial_1, keeping it apart
        ' from the person's own PNM_Initial columns in group 0. Spouse, father and mother
        ' occupations likewise alias PNM_Occupation three different ways.
        code_(add_J()) = i_Temp & ",NV,PNM_Initial_1.InitialT,คำนำหน้าคู่สมรส, LEFT OUTER JOIN PNM_Initial AS PNM_Initial_1 ON  PNT_Person.MateInitial = PNM_Initial_1.InitialID,1,1,Title Spouse"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateFname,ชื่อคู่สมรส,,1,1,Spouse Name"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateLname,นามสกุลคู่สมรส,,1,1,Spouse Surname"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateAddress,ที่อยู่ คู่สมรส,,1,1,Spouse Address"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateAge,อายุ,,1,1,Age"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.numChild,จำนวนบุตร,,1,1,Number of children"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.numSon,จำนวนบุตรชาย,,1,1,Male"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.numDaughter,จำนวนลูกสาว,,1,1,Female"
        ' MateAlive, FatherAlive, MotherAlive and WedStatus are typed NV. Their Thai and English
        ' captions state the meaning of the value 1 themselves, since the record has no separate
        ' field for value descriptions.
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateAlive,1 = คุ่สมรสถึงแก่กรรม,,1,1,Spouse died"
        code_(add_J()) = i_Temp & ",NV,MateOccupation.OccupationT,อาชีพ, LEFT OUTER JOIN  PNM_Occupation MateOccupation ON  PNT_Person.MateOccupation =MateOccupation.OccupationID,1,1,Occupation"
        code_(add_J()) = i_Temp & ",NV,MatePosition.PositionNameT,ตำแหน่ง, LEFT OUTER JOIN  PNM_Position MatePosition ON  PNT_Person.MatePosition =MatePosition.PositionID,1,1,Position"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateTel,เบอร์โทร,,1,1,Telephone Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateSSF,เลขที่บัตรประกันสังคม,,1,1,Social Security ID Card Numder"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateTax,เลขที่ผู้เสียภาษี,,1,1,Tax ID Card Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MateIdentity,เลขที่บัตรประชาชน,,1,1,ID Card Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.FatherName,ชื่อบิดา,,1,1,Father Name"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.FatherAddress,ที่อยู่,,1,1,Address"
        code_(add_J()) = i_Temp & ",NV,FatherOccupation.OccupationT,อาชีพ, LEFT OUTER JOIN  PNM_Occupation  FatherOccupation ON  PNT_Person.FatherOccupation =  FatherOccupation.OccupationID,1,1,Occupation"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.FatherTel,เบอร์โทร,,1,1,Telephone Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.FatherAge,อายุ,,1,1,Age"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.FatherAlive,1 = บิดาถึงแก่กรรม,,1,1,Father died"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MotherName,ชื่อมารดา,,1,1,Mather Name"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.FatherIden,เลขที่บัตรประชาชนบิดา,,1,1,ID Card Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MotherAddress,ที่อยู่,,1,1,Address"
        code_(add_J()) = i_Temp & ",NV,MotherOccupation.OccupationT,อาชีพ, LEFT OUTER JOIN  PNM_Occupation MotherOccupation ON PNT_Person.MotherOccupation = MotherOccupation.OccupationID,1,1,Occupation"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MotherTel,เบอร์โทร,,1,1,Telephone Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MotherAge,อายุ,,1,1,Age"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MotherAlive,1 = มารดาถึงแก่กรรม,,1,1,Mather died"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.WedStatus,1 = บิดา มารดาแยกกันอยู่,,1,1,Separate"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.MotherIden,เลขที่บัตรประชาชนมารดา,,1,1,ID Card Number"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.PosSon,เป็นลูกคนที่..,,1,1,Children number.."


        ' Flushes group 12 before the direct insert. j is zeroed again only at the start of group
        ' 14, and nothing in between reads or changes it.
        Call InsertInot(CInt(j), 1)
        cExecute = New connExecute("")
        ' The calls run in this order: BeginTransaction, setting sqlStr, cmdConnection,
        ' Transaction, ExecuteNonQuery, Commit. No Try block surrounds them. If ExecuteNonQuery
        ' throws, the exception leaves UpDateExcel before Commit and before any later batch is
        ' written.
        cExecute.BeginTransaction()
        cmdsqlStr = " INSERT INTO ADM_ExcelTAM( Code_L, Type_Columns, Columns_Excel, Columns_T,  Join_Table, TA ,PN ,Columns_E ) VALUES( 0,'I','DATEDIFF(yy, BirthDate, GETDATE())','อายุ','',1,1,'Age' )"

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        ' Group 14 goes back to add_J for its first rows, which read PNT_Person or a lookup table
        ' joined to it.
        i_Temp = 14
        j = 0
        code_(add_J()) = i_Temp & ",NV,-,----- ข้อมูลส่วนตัว----,,1,1,Personal Information"
        code_(add_J()) = i_Temp & ",NV,PNM_Bureaucrat.BureT,สถานะข้าราชการ, LEFT OUTER JOIN  PNM_Bureaucrat  ON  PNT_Person.BureID =  PNM_Bureaucrat.BureID,1,1,Bureaucrat status"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.BureExpire,วันครบเกษีรณ ,,1,1,Retirement Date"
        ' ChkDeletePerson is tagged B, while ResignStatus and TypeProcessSalary are NV. Their
        ' captions spell out the stored codes (1 and 0, D and M) because the record has no
        ' separate field for them.
        code_(add_J()) = i_Temp & ",B,PNT_Person.ChkDeletePerson,1=พนักงานปกติ 0 = ถูกลบจากระบบ ,,1,1,1=Employee Normal 0 = Deleted from System"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.ResignStatus,1 = พนักงานที่ยังอยู่ 0=พนักงานลาออกแล้ว ,,1,1,1 = Employee Normal 0=Resigned Employee"
        code_(add_J()) = i_Temp & ",NV,PNT_Person.TypeProcessSalary,ประเภทการคิดค่าจ้าง(D=รายวัน  M=รายเดือน) ,,1,1,Wage Calculation Type(D=Daily M=Monthly)"

        ' This is the last use of add_J and j. From here on, each batch writes code_ at fixed
        ' indexes 1 to N and passes N literally, so the count is kept equal to the highest index
        ' written. Nothing in this method clears code_, so slots above the count still hold older
        ' text. For example, after group 15 fills 1 to 10, slots 11 and 12 still hold group 14's
        ' Webpage and military-status rows.
        Call InsertInot(CInt(j), 1)
        Dim tableJoin As String
        ' tableJoin is one string reassigned per group. Each record copies its current value at
        ' the moment of concatenation, so later reassignments leave already-built records
        ' unchanged. This INNER JOIN keeps only persons that have a PNT_PersonDetail row.
        tableJoin = " INNER JOIN PNT_PersonDetail ON  PNT_Person.PersonID =  PNT_PersonDetail.PersonID "

        code_(1) = i_Temp & ",NV,PNT_PersonDetail.NickName,ชื่อเล่น," & tableJoin & ",1,1,Nickname"
        code_(2) = i_Temp & ",NV,PNT_PersonDetail.BirthPlace,สถานที่เกิด," & tableJoin & ",1,1,Place of Birth"

        ' Weight and height are typed I, unlike the NV text columns around them.
        code_(3) = i_Temp & ",I,PNT_PersonDetail.Weigh,น้ำหนัก," & tableJoin & ",1,1,Weight"
        code_(4) = i_Temp & ",I,PNT_PersonDetail.High,ส่วนสูง," & tableJoin & ",1,1,Height"

        ' Lookups hanging off PNT_PersonDetail need two joins in one field. The lookup join comes
        ' first, then " - ", then the PNT_PersonDetail join held in tableJoin. A comma between
        ' them would split the record.
        code_(5) = i_Temp & ",NV,PersonDetailCitizen.CitizenNameT,เชื้อชาติ,  LEFT OUTER JOIN  PNM_Citizen PersonDetailCitizen ON PNT_PersonDetail.CitizenID = PersonDetailCitizen.CitizenID - " & tableJoin & ",1,1,Race"
        code_(6) = i_Temp & ",NV,PersonDetailNationality.NationalityNameT,สัญชาติ, LEFT OUTER JOIN PNM_Nationality PersonDetailNationality ON  PNT_PersonDetail.NationalityID = PersonDetailNationality.NationalityID  - " & tableJoin & ",1,1,Nationality"
        code_(7) = i_Temp & ",NV,PersonDetailReligion.ReligionNameT,ศาสนา, LEFT OUTER JOIN  PNM_Religion PersonDetailReligion ON  PNT_PersonDetail.ReligionID = PersonDetailReligion.ReligionID - " & tableJoin & ",1,1,Religion"
        code_(8) = i_Temp & ",NV,PersonDetailBlood.BloodType,เลือด,  LEFT OUTER JOIN  PNM_Blood PersonDetailBlood ON  PNT_PersonDetail.BloodID = PersonDetailBlood.BloodID - " & tableJoin & ",1,1,Blood"
        code_(9) = i_Temp & ",NV,PNT_PersonDetail.Tel,เบอร์โทรติดต่อ," & tableJoin & ",1,1,Telephone Number"
        code_(10) = i_Temp & ",NV,PNT_PersonDetail.Email,Email," & tableJoin & ",1,1,e-mail address"
        code_(11) = i_Temp & ",NV,PNT_PersonDetail.Webpage,Webpage," & tableJoin & ",1,1,Website"
        code_(12) = i_Temp & ",NV,PersonDetailMilitary.MilitaryStatusT,สถานภาพทหาร,  LEFT OUTER JOIN   PNM_Military PersonDetailMilitary ON  PNT_PersonDetail.MilitaryID = PersonDetailMilitary.MilitaryID - " & tableJoin & ",1,1,Military status"
        code_(13) = i_Temp & ",NV,PNT_PersonDetail.Memo,หมายเหตุ," & tableJoin & ",1,1,Remark"

        code_(14) = i_Temp & ",NV,PNT_PersonDetail.Hobbies,งานอดิเรก," & tableJoin & ",1,1,Hobby"
        code_(15) = i_Temp & ",NV,PNT_PersonDetail.Sport,กีฬา," & tableJoin & ",1,1,Sports"

        code_(16) = i_Temp & ",NV,PNT_PersonDetail.TypingT,ความสามารถพิมพ์ดีดไทย คำ/นาที," & tableJoin & ",1,1,Typing thai(W/M)"
        code_(17) = i_Temp & ",NV,PNT_PersonDetail.TypingE,ความสามารถพิมพ์ดีดอังกฤษ คำ/นาที," & tableJoin & ",1,1,Typing english(W/M)"
        ' chkCar and chkCarLicence are tagged B, while the motorcycle flags further down, also 1/0
        ' by their captions, are tagged NV. Each tag is written into the record exactly as given.
        code_(18) = i_Temp & ",B,PNT_PersonDetail.chkCar,1=มีรถยนต์," & tableJoin & ",1,1,1=own car"
        code_(19) = i_Temp & ",B,PNT_PersonDetail.chkCarLicence,1=มีใบอนุญาติขับรถ," & tableJoin & ",1,1,1=Driving license"
        code_(20) = i_Temp & ",NV,PNT_PersonDetail.CarLicenceID,เลขที่ใบอนุญาติ," & tableJoin & ",1,1,Driving license Number"
        code_(21) = i_Temp & ",NV,PNT_PersonDetail.chkMotor,1=มีรถจักรยานยนต์," & tableJoin & ",1,1,own motorcycle"
        code_(22) = i_Temp & ",NV,PNT_PersonDetail.chkMotorLicence,1=มีใบอนุญาติขับจักรยานยนต์," & tableJoin & ",1,1,1=Motorcycle license"
        code_(23) = i_Temp & ",NV,PNT_PersonDetail.MotorLicence,เลขที่," & tableJoin & ",1,1,Motorcycle license Number"
        code_(24) = i_Temp & ",NV,PersonDetailMarital.MaritalT,สถานะครอบครัว,  LEFT OUTER JOIN  PNM_Marital PersonDetailMarital ON PNT_PersonDetail.MaritalID = PersonDetailMarital.MaritalID - " & tableJoin & ",1,1,Family status"
        code_(25) = i_Temp & ",NV,PNT_PersonDetail.InsureID,เลขที่ประกันชีวิต," & tableJoin & ",1,1,Insurance Number"
        code_(26) = i_Temp & ",DT,PNT_PersonDetail.InsureExpire,วันหมดอายุเลขที่ประกันชีวิต," & tableJoin & ",1,1,Insurance Expiration Date"

        ' The count 26 equals the last index filled for group 14's detail rows.
        Call InsertInot(26, 1)
        i_Temp = 15
        code_(1) = i_Temp & ",NV,-,----- ข้อมูลการศึกษา----,,1,1,Education Information"
        ' This first education row embeds the plain PNT_Education join. tableJoin is then set with
        ' a leading " - " so it can follow a lookup join on the next four rows. The last four rows
        ' write the plain join out again instead of using tableJoin, which would carry that
        ' leading " - " with it.
        code_(2) = i_Temp & ",I,PNT_Education.EducateLevel,ระดับการศึกษา,LEFT OUTER JOIN  PNT_Education ON  PNT_Person.PersonID =  PNT_Education.PersonID,1,1,Education Level"
        tableJoin = " - LEFT OUTER JOIN  PNT_Education ON  PNT_Person.PersonID =  PNT_Education.PersonID "
        ' Degree, major, country and institute come from PNM_Degree, PNM_Major, PNM_Nationality
        ' and PNM_Institute. Each is aliased with an Education prefix so that a query can also
        ' hold other joins to PNM_Nationality.
        code_(3) = i_Temp & ",NV,EducationDegree.DegreeT,วุฒิการศึกษา,LEFT OUTER JOIN   PNM_Degree EducationDegree ON  PNT_Education.DegreeID =  EducationDegree.DegreeID " & tableJoin & ",1,1,Educational Qualification"

        code_(4) = i_Temp & ",NV,EducationMajor.MajorT,สาขา,LEFT OUTER JOIN  PNM_Major  EducationMajor ON  PNT_Education.MajorID =  EducationMajor.MajorID  " & tableJoin & " ,1,1,Field"
        code_(5) = i_Temp & ",NV,EducationNationality.NationalityNameT,ประเทศ, LEFT OUTER JOIN PNM_Nationality EducationNationality ON  PNT_Education.NationalityID = EducationNationality.NationalityID " & tableJoin & ",1,1,Country"

        code_(6) = i_Temp & ",NV,EducationInstitute.InstituteNameT,สถาบัน, LEFT OUTER JOIN  PNM_Institute EducationInstitute ON PNT_Education.InstituteID = EducationInstitute.InstituteID " & tableJoin & ",1,1,Institution"
        code_(7) = i_Temp & ",NV,PNT_Education.YearIN,ปีเข้า,LEFT OUTER JOIN  PNT_Education ON  PNT_Person.PersonID =  PNT_Education.PersonID,1,1,from year"
        code_(8) = i_Temp & ",NV,PNT_Education.YearOut,ปีออก,LEFT OUTER JOIN  PNT_Education ON  PNT_Person.PersonID =  PNT_Education.PersonID,1,1,to year"
        code_(9) = i_Temp & ",NV,PNT_Education.EducateGrade,เกรด,LEFT OUTER JOIN  PNT_Education ON  PNT_Person.PersonID =  PNT_Education.PersonID,1,1,GPA"
        code_(10) = i_Temp & ",NV,PNT_Education.EducateComment,หมายเหตุ,LEFT OUTER JOIN  PNT_Education ON  PNT_Person.PersonID =  PNT_Education.PersonID,1,1,Remark"
        ' The count 10 covers the heading plus nine education columns.
        Call InsertInot(10, 1)

        ' Groups 101 to 105 cover the time-attendance tables and set PN to 0 in every record.
        ' TAP_DataTime is an INNER JOIN, so choosing any of these columns keeps only persons with
        ' a TAP_DataTime row.
        i_Temp = 101
        tableJoin = "  INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID "
        code_(1) = i_Temp & ",NV,-,----- ข้อมูลระบบเวลา----,,1,0,Time system Data"
        ' The check and deduction switches are tagged B, the leave-entitlement parts are I, and
        ' OT_PayBH and Special1 to Special3 are F. ShiftS_OTB2 is the group's only NV column.
        code_(2) = i_Temp & ",B,TAP_DataTime.CkTimeIn,เช็คเข้า," & tableJoin & ",1,0,Check-in"
        code_(3) = i_Temp & ",B,TAP_DataTime.CkTimeOut,เช็คออก," & tableJoin & ",1,0,Check-out"
        code_(4) = i_Temp & ",B,TAP_DataTime.CkLate,เช็คสาย," & tableJoin & ",1,0,Check lateness"
        code_(5) = i_Temp & ",B,TAP_DataTime.CkBeforce,เช็คออกก่อน," & tableJoin & ",1,0,Early check-out"
        code_(6) = i_Temp & ",B,TAP_DataTime.CkPayLate,หักเงินสาย(บาท)," & tableJoin & ",1,0,Deduct pay for lateness(baht)"
        code_(7) = i_Temp & ",B,TAP_DataTime.DecLateB,หักสายเป้นนาที่ละ - บาท," & tableJoin & ",1,0,Deduct for lateness per minute-baht"
        code_(8) = i_Temp & ",B,TAP_DataTime.CkPayBeforce,หักเงินออกก่อน," & tableJoin & ",1,0,Deduct pay for early check-out"
        code_(9) = i_Temp & ",B,TAP_DataTime.DecBeforceB,หักออกก่อนเป็นนาที - บาท," & tableJoin & ",1,0,Deduct for early check-out per minute-baht"
        code_(10) = i_Temp & ",B,TAP_DataTime.CkPayShift,ได้ค่ากะ," & tableJoin & ",1,0,Received shift payment"
        code_(11) = i_Temp & ",B,TAP_DataTime.CkPayFood,ได้ค่าอาหาร," & tableJoin & ",1,0,Received food allowances"
        code_(12) = i_Temp & ",B,TAP_DataTime.CkPayOT,คิดโอที," & tableJoin & ",1,0,Calculate OT"
        code_(13) = i_Temp & ",B,TAP_DataTime.CK_OTPayB,เช็คจ่ายโอที ต่อชั่วโมง," & tableJoin & ",1,0,Cheack Pay OT/Hour"
        code_(14) = i_Temp & ",I,TAP_DataTime.Old_Annal_D,สิทธิ์ จน.พักร้อน(วัน) เก่า," & tableJoin & ",1,0,Rights for statutory holidays(day)old"
        code_(15) = i_Temp & ",I,TAP_DataTime.Old_Annal_H,สิทธิ์ จน.พักร้อน(ชม.) เก่า," & tableJoin & ",1,0,Rights for statutory holidays(hour)old"
        code_(16) = i_Temp & ",I,TAP_DataTime.Old_Annal_M,สิทธิ์ จน.พักร้อน(นาที) เก่า," & tableJoin & ",1,0,Rights for statutory holidays(minute)old"
        code_(17) = i_Temp & ",I,TAP_DataTime.New_Annal_D,สิทธิ์ จน.พักร้อน(วัน) ปัจจุบัน," & tableJoin & ",1,0,Rights for statutory holidays(day)current "
        code_(18) = i_Temp & ",F,TAP_DataTime.OT_PayBH,โอที่ต่อชั่วโมง," & tableJoin & ",1,0,OT/Hour"
        code_(19) = i_Temp & ",I,TAP_DataTime.New_Annal_H,สิทธิ์ จน.พักร้อน(ชม.) ปัจจุบัน," & tableJoin & ",1,0,Rights for statutory holidays(hour)current"
        code_(20) = i_Temp & ",I,TAP_DataTime.New_Annal_M,สิทธิ์ จน.พักร้อน(เดือน) ปัจจุบัน," & tableJoin & ",1,0,Rights for statutory holidays(minute)current"
        code_(21) = i_Temp & ",I,TAP_DataTime.Move_Annal_D,จน.พักร้อน(วัน) เก่า," & tableJoin & ",1,0,Statutory holiday No.(day)old"
        code_(22) = i_Temp & ",I,TAP_DataTime.Move_Annal_H,จน.พักร้อน(ชม.) เก่า," & tableJoin & ",1,0,Statutory holiday No.(hour)old"
        code_(23) = i_Temp & ",I,TAP_DataTime.Move_Annal_M,จน.พักร้อน(นาที) เก่า," & tableJoin & ",1,0,Statutory holiday No.(minute)old"
        code_(24) = i_Temp & ",I,TAP_DataTime.User_Annal_D,จน.พักร้อน(วัน) ใหม่," & tableJoin & ",1,0,Statutory holiday No.(day)current"
        code_(25) = i_Temp & ",I,TAP_DataTime.User_Annal_H,จน.พักร้อน(ชม.) ใหม่," & tableJoin & ",1,0,Statutory holidays(hour)current"
        code_(26) = i_Temp & ",I,TAP_DataTime.User_Annal_M,จน.พักร้อน(นาที) ใหม่," & tableJoin & ",1,0,Statutory holidays(minute)current"
        code_(27) = i_Temp & ",F,TAP_DataTime.Special1,เงินพิเศษ 1," & tableJoin & ",1,0,Special allowances 1"
        code_(28) = i_Temp & ",F,TAP_DataTime.Special2,เงินพิเศษ 2," & tableJoin & ",1,0,Special allowances 2"
        code_(29) = i_Temp & ",F,TAP_DataTime.Special3,เงินพิเศษ 3," & tableJoin & ",1,0,Special allowances 3"
        code_(30) = i_Temp & ",I,TAP_DataTime.S_OTB,โอทีเหมาตามกะ(เวร)เครื่องหมาย +," & tableJoin & ",1,0,OT (+)"
        code_(31) = i_Temp & ",I,TAP_DataTime.S_OTB2,โอทีเหมาตามกะ(เวรพิเศษ)เครื่องหมาย + ," & tableJoin & ",1,0,OT Special (+)"
        code_(32) = i_Temp & ",NV,TAP_DataTime.ShiftS_OTB2,ชื่อกะ(เวรพิเศษ)เครื่องหมาย + ," & tableJoin & ",1,0,Name OT Special (+)"

        code_(33) = i_Temp & ",I,TAP_DataTime.Money_Food1,สัญลักษณ์ 1," & tableJoin & ",1,0,Special 1"
        code_(34) = i_Temp & ",I,TAP_DataTime.Money_Food2,สัญลักษณ์ 2," & tableJoin & ",1,0,Special 2"
        code_(35) = i_Temp & ",I,TAP_DataTime.Money_Food3,สัญลักษณ์ 3," & tableJoin & ",1,0,Special 3"
        code_(36) = i_Temp & ",I,TAP_DataTime.Money_Food4,สัญลักษณ์ 4," & tableJoin & ",1,0,Special 4"
        code_(37) = i_Temp & ",I,TAP_DataTime.Money_Food5,สัญลักษณ์ 5," & tableJoin & ",1,0,Special 5"
        code_(38) = i_Temp & ",I,TAP_DataTime.Money_Food6,สัญลักษณ์ 6," & tableJoin & ",1,0,Special 6"

        code_(39) = i_Temp & ",I,TAP_DataTime.Money_Food1NotINout,สัญลักษณ์ 1 ไม่รูดบัตร," & tableJoin & ",1,0,Special 1 Noinout "
        code_(40) = i_Temp & ",I,TAP_DataTime.Money_Food2NotINout,สัญลักษณ์ 2 ไม่รูดบัตร," & tableJoin & ",1,0,Special 2 Noinout"
        code_(41) = i_Temp & ",I,TAP_DataTime.Money_Food3NotINout,สัญลักษณ์ 3 ไม่รูดบัตร," & tableJoin & ",1,0,Special 3 Noinout"
        code_(42) = i_Temp & ",I,TAP_DataTime.Money_Food4NotINout,สัญลักษณ์ 4 ไม่รูดบัตร," & tableJoin & ",1,0,Special 4 Noinout"
        code_(43) = i_Temp & ",I,TAP_DataTime.Money_Food5NotINout,สัญลักษณ์ 5 ไม่รูดบัตร," & tableJoin & ",1,0,Special 5 Noinout"
        code_(44) = i_Temp & ",I,TAP_DataTime.Money_Food6NotINout,สัญลักษณ์ 6 ไม่รูดบัตร," & tableJoin & ",1,0,Special 6 Noinout"

        ' The count 44 matches the last Money_Food...NotINout row.
        Call InsertInot(44, 1)

        i_Temp = 102
        ' Group 102 exposes raw card punches from TimeInOut. The INNER JOIN keeps only persons
        ' with at least one punch row.
        tableJoin = "   INNER JOIN TimeInOut ON PNT_Person.PersonID = TimeInOut.PersonID "
        code_(1) = i_Temp & ",NV,-,----- ข้อมูลเวลาดิบ----,,1,0,Raw Time data"
        code_(2) = i_Temp & ",DT,TimeInOut.DateI,วันที่ (เวลาดิบ)," & tableJoin & ",1,0,Date(Raw Time)"
        code_(3) = i_Temp & ",NV,TimeInOut.DateInOut,วันที่เวลา (เวลาดิบ)," & tableJoin & ",1,0,DateTime(Raw Time)"
        ' The punch type comes from TAM_StatusInout under the alias StatusInoutT. Its lookup join
        ' comes first, then " - " and the TimeInOut join, following the same pairing as the
        ' person-detail lookups.
        code_(4) = i_Temp & ",NV, StatusInoutT.DetailT,ชนิดการรูดบัตร, LEFT OUTER JOIN TAM_StatusInout StatusInoutT ON TimeInOut.ID_SInOut = StatusInoutT.ID_SInout - " & tableJoin & ",1,0,Type of Zipping Card"
        code_(5) = i_Temp & ",NV,TimeInOut.MachineNo,เครื่อง," & tableJoin & ",1,0,machine"
        code_(6) = i_Temp & ",NV,TimeInOut.AddMemo,ขอ้มุลเพิ่มเติม," & tableJoin & ",1,0,Additional data"
        code_(7) = i_Temp & ",B,TimeInOut.StatusDel,สถาณะการลบ," & tableJoin & ",1,0,Delete status"

        Call InsertInot(7, 1) ' ข้อมูลเวลาดิบ


        i_Temp = 103
        tableJoin = "  INNER JOIN TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID "
        code_(1) = i_Temp & ",NV,-,----- ข้อมูลเวลาหลังการประมวลผลวันทำงาน----,,1,0,Data time after working hour processing"
        code_(2) = i_Temp & ",DT,TAM_TimeDay.WorkDay,วันที่," & tableJoin & ",1,0,Date"
        code_(3) = i_Temp & ",I,TAM_TimeDay.No_ofShift,กะที่," & tableJoin & ",1,0,Shift No."
        code_(4) = i_Temp & ",NV,TAM_TimeDay.ShiftCode,กะงาน," & tableJoin & ",1,0,Shiftwork"
        code_(5) = i_Temp & ",DT,TAM_TimeDay.TimeIN,เวลาเข้า," & tableJoin & ",1,0,Check-in"
        code_(6) = i_Temp & ",DT,TAM_TimeDay.TimeOut_Break,เวลาออกพัก," & tableJoin & ",1,0,out for breaktime"
        code_(7) = i_Temp & ",DT,TAM_TimeDay.TimeIn_Break,เวลาเข้าพัก," & tableJoin & ",1,0,in from breaktime"
        code_(8) = i_Temp & ",DT,TAM_TimeDay.TimeOut,เวลาออก," & tableJoin & ",1,0,Check-out"
        code_(9) = i_Temp & ",I,TAM_TimeDay.Late_TimeIn,สาย," & tableJoin & ",1,0,lateness"
        code_(10) = i_Temp & ",I,TAM_TimeDay.Late_TimeIn_Break,สายพัก," & tableJoin & ",1,0,lateness breaktime"
        code_(11) = i_Temp & ",I,TAM_TimeDay.Beforce_TimeOut_Break,ออกก่อนพัก," & tableJoin & ",1,0,early check-out breaktime"
        code_(12) = i_Temp & ",I,TAM_TimeDay.Beforce_TimeOut,ออกก่อน," & tableJoin & ",1,0,early check-out"
        code_(13) = i_Temp & ",I,TAM_TimeDay.Late_TimeIn_Cut,สายปัดเศษ," & tableJoin & ",1,0,Round up lateness"
        code_(14) = i_Temp & ",I,TAM_TimeDay.Beforce_TimeOut_Cut,ออกก่อนปัดเศษ," & tableJoin & ",1,0,Round up early check-out"
        code_(15) = i_Temp & ",I,TAM_TimeDay.C_Late,ครั้งสาย," & tableJoin & ",1,0,No.lateness"
        code_(16) = i_Temp & ",I,TAM_TimeDay.C_Beforce,ครั้งออกก่อน," & tableJoin & ",1,0,No.early check-out"

        ' The four ckNo_ flags are B and mark punches that did not happen for entry, break start,
        ' break end and exit.
        code_(17) = i_Temp & ",B,TAM_TimeDay.ckNo_TimeIn,ไม่ได้รุดเข้า," & tableJoin & ",1,0,Not zipping in"
        code_(18) = i_Temp & ",B,TAM_TimeDay.ckNo_TimeBreakS,ไม่ได้รูดเข้าพัก," & tableJoin & ",1,0,Not zipping in from braaktime"
        code_(19) = i_Temp & ",B,TAM_TimeDay.ckNo_TimeBreakE,ไม่ได้รูดออกพัก," & tableJoin & ",1,0,Not zipping out for breaktime"
        code_(20) = i_Temp & ",B,TAM_TimeDay.ckNo_TimeOut,ไม่ได้รูดออก," & tableJoin & ",1,0,Not zipping out"

        code_(21) = i_Temp & ",NV,TAM_TimeDay.TypeOT,ชนิด โอที," & tableJoin & ",1,0,Type of OT"

        ' OTH1 to OTH6 and OTHB are followed by parallel blocks for before-time (OTHA), after-time
        ' (OTHB1 to OTHBB) and after-finish (OTHH) overtime, each with six numbered parts and a
        ' baht total.
        code_(22) = i_Temp & ",I,TAM_TimeDay.OTH1,โอที 1," & tableJoin & ",1,0,OT 1"
        code_(23) = i_Temp & ",I,TAM_TimeDay.OTH2,โอที 2," & tableJoin & ",1,0,OT 2"
        code_(24) = i_Temp & ",I,TAM_TimeDay.OTH3,โอที 3," & tableJoin & ",1,0,OT 3"
        code_(25) = i_Temp & ",I,TAM_TimeDay.OTH4,โอที 4," & tableJoin & ",1,0,OT 4"
        code_(26) = i_Temp & ",I,TAM_TimeDay.OTH5,โอที 5," & tableJoin & ",1,0,OT 5"
        code_(27) = i_Temp & ",I,TAM_TimeDay.OTH6,โอที 6," & tableJoin & ",1,0,OT 6"
        code_(28) = i_Temp & ",I,TAM_TimeDay.OTHB,โอที บาท," & tableJoin & ",1,0,OT baht"

        ' A heading row can sit inside a batch: this "-" row splits the OT columns without
        ' changing the group code, so it stays in group 103.
        code_(29) = i_Temp & ",NV,-,----โอที แบ่งตาวช่วงเวลา-----,,1,0,OT classified by part-time"

        code_(30) = i_Temp & ",I,TAM_TimeDay.OTH6B,โอที 6 บาท," & tableJoin & ",1,0,OT 6 baht"


        code_(31) = i_Temp & ",I,TAM_TimeDay.OTHA1,โอที ก่อนเวลา 1," & tableJoin & ",1,0,OT before time 1"
        code_(32) = i_Temp & ",I,TAM_TimeDay.OTHA2,โอที ก่อนเวลา 2," & tableJoin & ",1,0,OT before time 2"
        code_(33) = i_Temp & ",I,TAM_TimeDay.OTHA3,โอที ก่อนเวลา 3," & tableJoin & ",1,0,OT before time 3"
        code_(34) = i_Temp & ",I,TAM_TimeDay.OTHA4,โอที ก่อนเวลา 4," & tableJoin & ",1,0,OT before time 4"
        code_(35) = i_Temp & ",I,TAM_TimeDay.OTHA5,โอที ก่อนเวลา 5," & tableJoin & ",1,0,OT before time 5"
        code_(36) = i_Temp & ",I,TAM_TimeDay.OTHA6,โอที ก่อนเวลา 6," & tableJoin & ",1,0,OT before time 6"
        code_(37) = i_Temp & ",I,TAM_TimeDay.OTHAB,โอที ก่อนเวลา บาท," & tableJoin & ",1,0,OT before time baht"

        code_(38) = i_Temp & ",I,TAM_TimeDay.OTHB1,โอที หลังเวลา 1," & tableJoin & ",1,0,OT after time 1"
        code_(39) = i_Temp & ",I,TAM_TimeDay.OTHB2,โอที หลังเวลา 2," & tableJoin & ",1,0,OT after time 2"
        code_(40) = i_Temp & ",I,TAM_TimeDay.OTHB3,โอที หลังเวลา 3," & tableJoin & ",1,0,OT after time 3"
        code_(41) = i_Temp & ",I,TAM_TimeDay.OTHB4,โอที หลังเวลา 4," & tableJoin & ",1,0,OT after time 4"
        code_(42) = i_Temp & ",I,TAM_TimeDay.OTHB5,โอที หลังเวลา 5," & tableJoin & ",1,0,OT after time 5"
        code_(43) = i_Temp & ",I,TAM_TimeDay.OTHB6,โอที หลังเวลา 6," & tableJoin & ",1,0,OT after time 6"
        code_(44) = i_Temp & ",I,TAM_TimeDay.OTHBB,โอที หลังเวลา บาท," & tableJoin & ",1,0,OT after time baht"

        code_(45) = i_Temp & ",I,TAM_TimeDay.OTHH1,โอที หลังเวลา เลิกงาน 1," & tableJoin & ",1,0,OT after finsh working 1"
        code_(46) = i_Temp & ",B,TAM_TimeDay.CKRequestOT,มีการขอโอที," & tableJoin & ",1,0,Will be OT asking"
        code_(47) = i_Temp & ",B,TAM_TimeDay.Ck_Day_Dec,เช็คนับหักวันทำงาน," & tableJoin & ",1,0,Count deduct working day checking"


        ' OTHH2 to OTHHB continue the after-finish block after two unrelated flags. Their slots
        ' follow write order, not their position among the OT columns.
        code_(48) = i_Temp & ",I,TAM_TimeDay.OTHH2,โอที หลังเวลา เลิกงาน 2," & tableJoin & ",1,0,OT after finsh working 2"

        code_(49) = i_Temp & ",I,TAM_TimeDay.OTHH3,โอที หลังเวลา เลิกงาน 3," & tableJoin & ",1,0,OT after finsh working 3"
        code_(50) = i_Temp & ",I,TAM_TimeDay.OTHH4,โอที หลังเวลา เลิกงาน 4," & tableJoin & ",1,0,OT after finsh working 4"
        code_(51) = i_Temp & ",I,TAM_TimeDay.OTHH5,โอที หลังเวลา เลิกงาน 5," & tableJoin & ",1,0,OT after finsh working 5"
        code_(52) = i_Temp & ",I,TAM_TimeDay.OTHH6,โอที หลังเวลา เลิกงาน 6," & tableJoin & ",1,0,OT after finsh working 6"
        code_(53) = i_Temp & ",I,TAM_TimeDay.OTHHB,โอที หลังเวลา เลิกงาน บาท," & tableJoin & ",1,0,OT after finsh working baht"

        ' The 20 paid-leave (LeaveI) and 20 unpaid-leave (LeaveD) columns follow their numbers.
        ' LeaveIn sits at index 54 + n and LeaveDn at 74 + n; for example, LeaveI1 is at 55 and
        ' LeaveD20 at 94.
        code_(54) = i_Temp & ",NV,-,----ลา 20 รายการ-----,,1,0,leave 20 items"
        code_(55) = i_Temp & ",I,TAM_TimeDay.LeaveI1,ลาไม่หักเงิน 1," & tableJoin & ",1,0,Leave with pay 1"
        code_(56) = i_Temp & ",I,TAM_TimeDay.LeaveI2,ลาไม่หักเงิน 2," & tableJoin & ",1,0,Leave with pay 2"

        code_(57) = i_Temp & ",I,TAM_TimeDay.LeaveI3,ลาไม่หักเงิน 3," & tableJoin & ",1,0,Leave with pay 3"
        code_(58) = i_Temp & ",I,TAM_TimeDay.LeaveI4,ลาไม่หักเงิน 4," & tableJoin & ",1,0,Leave with pay 4"
        code_(59) = i_Temp & ",I,TAM_TimeDay.LeaveI5,ลาไม่หักเงิน 5," & tableJoin & ",1,0,Leave with pay 5"
        code_(60) = i_Temp & ",I,TAM_TimeDay.LeaveI6,ลาไม่หักเงิน 6," & tableJoin & ",1,0,Leave with pay 6"
        code_(61) = i_Temp & ",I,TAM_TimeDay.LeaveI7,ลาไม่หักเงิน 7," & tableJoin & ",1,0,Leave with pay 7"
        code_(62) = i_Temp & ",I,TAM_TimeDay.LeaveI8,ลาไม่หักเงิน 8," & tableJoin & ",1,0,Leave with pay 8"
        code_(63) = i_Temp & ",I,TAM_TimeDay.LeaveI9,ลาไม่หักเงิน 9," & tableJoin & ",1,0,Leave with pay 9"
        code_(64) = i_Temp & ",I,TAM_TimeDay.LeaveI10,ลาไม่หักเงิน 10," & tableJoin & ",1,0,Leave with pay 10"

        code_(65) = i_Temp & ",I,TAM_TimeDay.LeaveI11,ลาไม่หักเงิน 11," & tableJoin & ",1,0,Leave with pay 11"
        code_(66) = i_Temp & ",I,TAM_TimeDay.LeaveI12,ลาไม่หักเงิน 12," & tableJoin & ",1,0,Leave with pay 12"
        code_(67) = i_Temp & ",I,TAM_TimeDay.LeaveI13,ลาไม่หักเงิน 13," & tableJoin & ",1,0,Leave with pay 13"
        code_(68) = i_Temp & ",I,TAM_TimeDay.LeaveI14,ลาไม่หักเงิน 14," & tableJoin & ",1,0,Leave with pay 14"
        code_(69) = i_Temp & ",I,TAM_TimeDay.LeaveI15,ลาไม่หักเงิน 15," & tableJoin & ",1,0,Leave with pay 15"
        code_(70) = i_Temp & ",I,TAM_TimeDay.LeaveI16,ลาไม่หักเงิน 16," & tableJoin & ",1,0,Leave with pay 16"
        code_(71) = i_Temp & ",I,TAM_TimeDay.LeaveI17,ลาไม่หักเงิน 17," & tableJoin & ",1,0,Leave with pay 17"
        code_(72) = i_Temp & ",I,TAM_TimeDay.LeaveI18,ลาไม่หักเงิน 18," & tableJoin & ",1,0,Leave with pay 18"
        code_(73) = i_Temp & ",I,TAM_TimeDay.LeaveI19,ลาไม่หักเงิน 19," & tableJoin & ",1,0,Leave with pay 19"
        code_(74) = i_Temp & ",I,TAM_TimeDay.LeaveI20,ลาไม่หักเงิน 20," & tableJoin & ",1,0,Leave with pay 20"

        code_(75) = i_Temp & ",I,TAM_TimeDay.LeaveD1,ลาหักเงิน 1," & tableJoin & ",1,0,Leave without pay 1"
        code_(76) = i_Temp & ",I,TAM_TimeDay.LeaveD2,ลาหักเงิน 2," & tableJoin & ",1,0,Leave without pay 2"
        code_(77) = i_Temp & ",I,TAM_TimeDay.LeaveD3,ลาหักเงิน 3," & tableJoin & ",1,0,Leave without pay 3"
        code_(78) = i_Temp & ",I,TAM_TimeDay.LeaveD4,ลาหักเงิน 4," & tableJoin & ",1,0,Leave without pay 4"
        code_(79) = i_Temp & ",I,TAM_TimeDay.LeaveD5,ลาหักเงิน 5," & tableJoin & ",1,0,Leave without pay 5"
        code_(80) = i_Temp & ",I,TAM_TimeDay.LeaveD6,ลาหักเงิน 6," & tableJoin & ",1,0,Leave without pay 6"
        code_(81) = i_Temp & ",I,TAM_TimeDay.LeaveD7,ลาหักเงิน 7," & tableJoin & ",1,0,Leave without pay 7"
        code_(82) = i_Temp & ",I,TAM_TimeDay.LeaveD8,ลาหักเงิน 8," & tableJoin & ",1,0,Leave without pay 8"
        code_(83) = i_Temp & ",I,TAM_TimeDay.LeaveD9,ลาหักเงิน 9," & tableJoin & ",1,0,Leave without pay 9"
        code_(84) = i_Temp & ",I,TAM_TimeDay.LeaveD10,ลาหักเงิน 10," & tableJoin & ",1,0,Leave without pay 10"
        code_(85) = i_Temp & ",I,TAM_TimeDay.LeaveD11,ลาหักเงิน 11," & tableJoin & ",1,0,Leave without pay 11"
        code_(86) = i_Temp & ",I,TAM_TimeDay.LeaveD12,ลาหักเงิน 12," & tableJoin & ",1,0,Leave without pay 12"
        code_(87) = i_Temp & ",I,TAM_TimeDay.LeaveD13,ลาหักเงิน 13," & tableJoin & ",1,0,Leave without pay 13"
        code_(88) = i_Temp & ",I,TAM_TimeDay.LeaveD14,ลาหักเงิน 14," & tableJoin & ",1,0,Leave without pay 14"
        code_(89) = i_Temp & ",I,TAM_TimeDay.LeaveD15,ลาหักเงิน 15," & tableJoin & ",1,0,Leave without pay 15"
        code_(90) = i_Temp & ",I,TAM_TimeDay.LeaveD16,ลาหักเงิน 16," & tableJoin & ",1,0,Leave without pay 16"
        code_(91) = i_Temp & ",I,TAM_TimeDay.LeaveD17,ลาหักเงิน 17," & tableJoin & ",1,0,Leave without pay 17"
        code_(92) = i_Temp & ",I,TAM_TimeDay.LeaveD18,ลาหักเงิน 18," & tableJoin & ",1,0,Leave without pay 18"
        code_(93) = i_Temp & ",I,TAM_TimeDay.LeaveD19,ลาหักเงิน 19," & tableJoin & ",1,0,Leave without pay 19"
        code_(94) = i_Temp & ",I,TAM_TimeDay.LeaveD20,ลาหักเงิน 20," & tableJoin & ",1,0,Leave without pay 20"


        ' Leave totals are I; ETLeaveD and ETLeaveI hold leave text and are NV.
        code_(95) = i_Temp & ",I,TAM_TimeDay.TLeaveD,รวมลาหักเงิน," & tableJoin & ",1,0,Total leave without pay"
        code_(96) = i_Temp & ",I,TAM_TimeDay.TLeaveI,รวมลาไม่หักเงิน," & tableJoin & ",1,0,Total Leave with pay"
        code_(97) = i_Temp & ",NV,TAM_TimeDay.ETLeaveD,ข้อความลากหัก," & tableJoin & ",1,0,Message leave without pay"
        code_(98) = i_Temp & ",NV,TAM_TimeDay.ETLeaveI,ข้อความลาไม่หัก," & tableJoin & ",1,0,Message leave with pay"

        code_(99) = i_Temp & ",I,TAM_TimeDay.Day_Food,ค่าอาหาร," & tableJoin & ",1,0,Food allowances"
        code_(100) = i_Temp & ",I,TAM_TimeDay.Day_Wages,ค่ากะ," & tableJoin & ",1,0,Shift payment"
        code_(101) = i_Temp & ",I,TAM_TimeDay.Day_FoodOT,ค่าอาหารโอที," & tableJoin & ",1,0,OT food allowances"
        code_(102) = i_Temp & ",I,TAM_TimeDay.Day_WagesOT,ค่ากะโอที," & tableJoin & ",1,0,OT Shift payment"
        code_(103) = i_Temp & ",I,TAM_TimeDay.Day_Food_OverOT,ค่าอาหารเกินโอที," & tableJoin & ",1,0,Food allowances exceeds OT"
        code_(104) = i_Temp & ",I,TAM_TimeDay.Day_Wages_OverOT,ค่ากะเกินโอที," & tableJoin & ",1,0,Shift payment exceeds OT"

        code_(105) = i_Temp & ",I,TAM_TimeDay.Day_Special,เงินพิเศษ," & tableJoin & ",1,0,Special allowances"
        code_(106) = i_Temp & ",I,TAM_TimeDay.Special1,เงินเพิเศษ ," & tableJoin & ",1,0,Special allowances"
        code_(107) = i_Temp & ",I,TAM_TimeDay.Special2,เงินเพิเศษ 1," & tableJoin & ",1,0,Special allowances 1"
        code_(108) = i_Temp & ",I,TAM_TimeDay.Special3,เงินเพิเศษ 2," & tableJoin & ",1,0,Special allowances 2"
        code_(109) = i_Temp & ",I,TAM_TimeDay.Special4,เงินเพิเศษ 3," & tableJoin & ",1,0,Special allowances 3"

        code_(110) = i_Temp & ",NV,TAM_TimeDay.Day_Memo,หมายเหตุ," & tableJoin & ",1,0,Remark"
        ' C_DayInc and C_DayAbs each appear twice, as I (_D suffix) and NV (_S suffix), under the
        ' same caption. Only the column expression tells the pairs apart.
        code_(111) = i_Temp & ",I,TAM_TimeDay.C_DayH_D,ชัวโมงการทำงานต่อวัน," & tableJoin & ",1,0,No. of working hours / day"
        code_(112) = i_Temp & ",I,TAM_TimeDay.C_DayInc_D,นับวันทำงาน," & tableJoin & ",1,0,Count for working days"
        code_(113) = i_Temp & ",NV,TAM_TimeDay.C_DayInc_S,นับวันทำงาน," & tableJoin & ",1,0,Count for working days"
        code_(114) = i_Temp & ",I,TAM_TimeDay.C_DayAbs_D,ขาดงาน," & tableJoin & ",1,0,Unauthorised leave"
        code_(115) = i_Temp & ",NV,TAM_TimeDay.C_DayAbs_S,ขาดงาน," & tableJoin & ",1,0,Unauthorised leave"

        ' This is the largest batch, so code_ must accept index 115.
        Call InsertInot(115, 1) ' ข้อมูลเวลา หลังการทำงาน


        i_Temp = 104
        tableJoin = "   INNER JOIN TAP_TimeSheet ON PNT_Person.PersonID = TAP_TimeSheet.PersonID "
        code_(1) = i_Temp & ",NV,-,----- ข้อมูลเวลาส่งระบบเงินเดือน----,,1,0,Data time to payroll system"

        code_(2) = i_Temp & ",I,TAP_TimeSheet.TYMP,ปีเดือนวัน," & tableJoin & ",1,0,year/month/day"
        code_(3) = i_Temp & ",NV,TAP_TimeSheet.TSYear,ปี," & tableJoin & ",1,0,Year"
        code_(4) = i_Temp & ",NV,TAP_TimeSheet.TSMonth,เดือน," & tableJoin & ",1,0,Month"
        code_(5) = i_Temp & ",NV,TAP_TimeSheet.StatusType,สถานะ," & tableJoin & ",1,0,Status"
        code_(6) = i_Temp & ",DT,TAP_TimeSheet.TSPeriod,วัน," & tableJoin & ",1,0,Day"
        code_(7) = i_Temp & ",DT,TAP_TimeSheet.SDate,วันเริ่มงวด," & tableJoin & ",1,0,Date of period starting"
        code_(8) = i_Temp & ",DT,TAP_TimeSheet.TDate,วันสิ้นสุดงวด," & tableJoin & ",1,0,Date of period ending"
        code_(9) = i_Temp & ",I,TAP_TimeSheet.WorkD,วันทำงาน," & tableJoin & ",1,0,Working days"
        code_(10) = i_Temp & ",I,TAP_TimeSheet.WorkH,ชั่วโมง," & tableJoin & ",1,0,Hour"
        code_(11) = i_Temp & ",I,TAP_TimeSheet.WorkM,นาที," & tableJoin & ",1,0,Minute"
        code_(12) = i_Temp & ",I,TAP_TimeSheet.WorkB,เงิน," & tableJoin & ",1,0,Money"

        ' Holiday, absence and leave figures follow the same day, hour, minute and baht split as
        ' the working-time block above them.
        code_(13) = i_Temp & ",I,TAP_TimeSheet.WorkHoliday,วันหยุดปกติ," & tableJoin & ",1,0,Regular holiday"
        code_(14) = i_Temp & ",I,TAP_TimeSheet.HolidayPay,วันหยุดประเพณีจ่าย," & tableJoin & ",1,0,Payment tradition holiday"
        code_(15) = i_Temp & ",I,TAP_TimeSheet.HolidayNoPay,วันหยุดประเพณีไม่จ่าย," & tableJoin & ",1,0,No payment tradition holiday"
        code_(16) = i_Temp & ",I,TAP_TimeSheet.AbsentD,ขาดงานวัน," & tableJoin & ",1,0,unauthorised leave day"
        code_(17) = i_Temp & ",I,TAP_TimeSheet.AbsentH,ชั่วโมง," & tableJoin & ",1,0,Hour"
        code_(18) = i_Temp & ",I,TAP_TimeSheet.AbsentM,นาที," & tableJoin & ",1,0,Minute"
        code_(19) = i_Temp & ",I,TAP_TimeSheet.AbsentB,เงิน," & tableJoin & ",1,0,Money"
        code_(20) = i_Temp & ",I,TAP_TimeSheet.WorkDec,นับวันหัก เข้า/ออกกลางงวด," & tableJoin & ",1,0,Count deduct day in/out half period"
        code_(21) = i_Temp & ",I,TAP_TimeSheet.LeaveDD,ลาหักเงินวัน," & tableJoin & ",1,0,Leave without pay day"
        code_(22) = i_Temp & ",I,TAP_TimeSheet.LeaveDH,ชั่วโมง," & tableJoin & ",1,0,Hour"
        code_(23) = i_Temp & ",I,TAP_TimeSheet.LeaveDM,นาที," & tableJoin & ",1,0,Minute"
        code_(24) = i_Temp & ",I,TAP_TimeSheet.LeaveDB,บาท," & tableJoin & ",1,0,Baht"

        code_(25) = i_Temp & ",I,TAP_TimeSheet.LeaveID,ลาไม่หักวัน," & tableJoin & ",1,0,Leave with pay day"
        code_(26) = i_Temp & ",I,TAP_TimeSheet.LeaveIH,ช่วโมง," & tableJoin & ",1,0,Hour"
        code_(27) = i_Temp & ",I,TAP_TimeSheet.LeaveIM,นาที," & tableJoin & ",1,0,Minute"
        code_(28) = i_Temp & ",I,TAP_TimeSheet.LeaveIB,บาท," & tableJoin & ",1,0,Baht"
        code_(29) = i_Temp & ",I,TAP_TimeSheet.LateH,สายชั่วโมง," & tableJoin & ",1,0,Late Hour"
        code_(30) = i_Temp & ",I,TAP_TimeSheet.LateM,สายนาที," & tableJoin & ",1,0,Late Minute"
        code_(31) = i_Temp & ",I,TAP_TimeSheet.LateB,สายบาท," & tableJoin & ",1,0,Late Baht"
        code_(32) = i_Temp & ",I,TAP_TimeSheet.EarlyH,ออกก่อนชั่วโมง," & tableJoin & ",1,0,Early out Hour"
        code_(33) = i_Temp & ",I,TAP_TimeSheet.EarlyM,สายนาที," & tableJoin & ",1,0,Early out Minute"
        code_(34) = i_Temp & ",I,TAP_TimeSheet.EarlyB,สายบาท," & tableJoin & ",1,0,Early out Baht"
        ' The OT hours and minutes come in H/M pairs in a fixed pattern. OTkN_H is at index 33 +
        ' 2k, OTkWH_H at 45 + 2k and OTkH_H at 57 + 2k, each followed by its _M partner; for
        ' example, OT3WH_H is at 51 and OT3WH_M at 52.
        code_(35) = i_Temp & ",I,TAP_TimeSheet.OT1N_H,โอทีวันปกติ 1(ชม)," & tableJoin & ",1,0,OT normal day 1(Hr)"
        code_(36) = i_Temp & ",I,TAP_TimeSheet.OT1N_M,โอทีวันปกติ 1(น.)," & tableJoin & ",1,0,OT normal day 1(Mi)"

        code_(37) = i_Temp & ",I,TAP_TimeSheet.OT2N_H,โอทีวันปกติ 2(ชม)," & tableJoin & ",1,0,OT normal day 2(Hr)"
        code_(38) = i_Temp & ",I,TAP_TimeSheet.OT2N_M,โอทีวันปกติ 2(น.)," & tableJoin & ",1,0,OT normal day 2(Mi)"

        code_(39) = i_Temp & ",I,TAP_TimeSheet.OT3N_H,โอทีวันปกติ 3(ชม)," & tableJoin & ",1,0,OT normal day 3(Hr)"
        code_(40) = i_Temp & ",I,TAP_TimeSheet.OT3N_M,โอทีวันปกติ 3(น.)," & tableJoin & ",1,0,OT normal day 3(Mi)"

        code_(41) = i_Temp & ",I,TAP_TimeSheet.OT4N_H,โอทีวันปกติ 4(ชม)," & tableJoin & ",1,0,OT normal day 4(Hr)"
        code_(42) = i_Temp & ",I,TAP_TimeSheet.OT4N_M,โอทีวันปกติ 4(น.)," & tableJoin & ",1,0,OT normal day 4(Mi)"

        code_(43) = i_Temp & ",I,TAP_TimeSheet.OT5N_H,โอทีวันปกติ 5(ชม)," & tableJoin & ",1,0,OT normal day 5(Hr)"
        code_(44) = i_Temp & ",I,TAP_TimeSheet.OT5N_M,โอทีวันปกติ 5(น.)," & tableJoin & ",1,0,OT normal day 5(Mi)"

        code_(45) = i_Temp & ",I,TAP_TimeSheet.OT6N_H,โอที ปกติ 6(ชม)," & tableJoin & ",1,0,Regular OT 6(Hr)"
        code_(46) = i_Temp & ",I,TAP_TimeSheet.OT6N_M,โอที ปกติ 6(น.)," & tableJoin & ",1,0,Regular OT 6(Mi)"

        code_(47) = i_Temp & ",I,TAP_TimeSheet.OT1WH_H,โอทีวันหยุดปกติ 1(ชม)," & tableJoin & ",1,0,OT regular holiday 1(Hr)"
        code_(48) = i_Temp & ",I,TAP_TimeSheet.OT1WH_M,โอทีวันหยุดปกติ 1(น.)," & tableJoin & ",1,0,OT regular holiday 1(Mi)"

        code_(49) = i_Temp & ",I,TAP_TimeSheet.OT2WH_H,โอทีวันหยุดปกติ 2(ชม)," & tableJoin & ",1,0,OT regular holiday 2(Hr)"
        code_(50) = i_Temp & ",I,TAP_TimeSheet.OT2WH_M,โอทีวันหยุดปกติ 2(น.)," & tableJoin & ",1,0,OT regular holiday 2(Mi)"

        code_(51) = i_Temp & ",I,TAP_TimeSheet.OT3WH_H,โอทีวันหยุดปกติ 3(ชม)," & tableJoin & ",1,0,OT regular holiday 3(Hr)"
        code_(52) = i_Temp & ",I,TAP_TimeSheet.OT3WH_M,โอทีวันหยุดปกติ 3(น.)," & tableJoin & ",1,0,OT regular holiday 3(Mi)"

        code_(53) = i_Temp & ",I,TAP_TimeSheet.OT4WH_H,โอทีวันหยุดปกติ 4(ชม)," & tableJoin & ",1,0,OT regular holiday 4(Hr)"
        code_(54) = i_Temp & ",I,TAP_TimeSheet.OT4WH_M,โอทีวันหยุดปกติ 4(น.)," & tableJoin & ",1,0,OT regular holiday 4(Mi)"

        code_(55) = i_Temp & ",I,TAP_TimeSheet.OT5WH_H,โอทีวันหยุดปกติ 5(ชม)," & tableJoin & ",1,0,OT regular holiday 5(Hr)"
        code_(56) = i_Temp & ",I,TAP_TimeSheet.OT5WH_M,โอทีวันหยุดปกติ 5(น.)," & tableJoin & ",1,0,OT regular holiday 5(Mi)"

        code_(57) = i_Temp & ",I,TAP_TimeSheet.OT6WH_H,โอทีวันหยุดปกติ 6(ชม)," & tableJoin & ",1,0,OT regular holiday 6(Hr)"
        code_(58) = i_Temp & ",I,TAP_TimeSheet.OT6WH_M,โอทีวันหยุดปกติ 6(น.)," & tableJoin & ",1,0,OT regular holiday 6(Mi)"

        code_(59) = i_Temp & ",I,TAP_TimeSheet.OT1H_H,โอทีวันหยุดประเพณี 1(ชม)," & tableJoin & ",1,0,OT tradition holiday 1(Hr)"
        code_(60) = i_Temp & ",I,TAP_TimeSheet.OT1H_M,โอทีวันหยุดประเพณี 1(น.)," & tableJoin & ",1,0,OT tradition holiday 1(Mi)"

        code_(61) = i_Temp & ",I,TAP_TimeSheet.OT2H_H,โอทีวันหยุดประเพณี 2(ชม)," & tableJoin & ",1,0,OT tradition holiday 2(Hr)"
        code_(62) = i_Temp & ",I,TAP_TimeSheet.OT2H_M,โอทีวันหยุดประเพณี 2(น.)," & tableJoin & ",1,0,OT tradition holiday 2(Mi)"

        code_(63) = i_Temp & ",I,TAP_TimeSheet.OT3H_H,โอทีวันหยุดประเพณี 3(ชม)," & tableJoin & ",1,0,OT tradition holiday 3(Hr)"
        code_(64) = i_Temp & ",I,TAP_TimeSheet.OT3H_M,โอทีวันหยุดประเพณี 3(น.)," & tableJoin & ",1,0,OT tradition holiday 3(Mi)"

        code_(65) = i_Temp & ",I,TAP_TimeSheet.OT4H_H,โอทีวันหยุดประเพณี 4(ชม)," & tableJoin & ",1,0,OT tradition holiday 4(Hr)"
        code_(66) = i_Temp & ",I,TAP_TimeSheet.OT4H_M,โอทีวันหยุดประเพณี 4(น.)," & tableJoin & ",1,0,OT tradition holiday 4(Mi)"

        code_(67) = i_Temp & ",I,TAP_TimeSheet.OT5H_H,โอทีวันหยุดประเพณี 5(ชม)," & tableJoin & ",1,0,OT tradition holiday 5(Hr)"
        code_(68) = i_Temp & ",I,TAP_TimeSheet.OT5H_M,โอทีวันหยุดประเพณี 5(น.)," & tableJoin & ",1,0,OT tradition holiday 5(Mi)"

        code_(69) = i_Temp & ",I,TAP_TimeSheet.OT6H_H,โอทีวันหยุดประเพณี 6(ชม)," & tableJoin & ",1,0,OT tradition holiday 6(Hr)"
        code_(70) = i_Temp & ",I,TAP_TimeSheet.OT6H_M,โอทีวันหยุดประเพณี 6(น.)," & tableJoin & ",1,0,OT tradition holiday 6(Mi)"

        ' OT6N_B, the OT baht figure, follows the 36 H/M slots ending at index 70.
        code_(71) = i_Temp & ",I,TAP_TimeSheet.OT6N_B,โอที บาท," & tableJoin & ",1,0,OT baht"

        ' Shift and food amounts come for normal time, OT and over-OT, followed by Special1 to
        ' Special4; the count 81 below ends with Special4.
        code_(72) = i_Temp & ",I,TAP_TimeSheet.ShiftN,ค่ากะ," & tableJoin & ",1,0,Shift payment"
        code_(73) = i_Temp & ",I,TAP_TimeSheet.FoodN,ค่าอาหาร," & tableJoin & ",1,0,Food allowances"
        code_(74) = i_Temp & ",I,TAP_TimeSheet.ShiftOT,ค่ากะโอที," & tableJoin & ",1,0,OT Shift payment"
        code_(75) = i_Temp & ",I,TAP_TimeSheet.FoodOT,ค่าอาหารโอที," & tableJoin & ",1,0,OT food allowances"
        code_(76) = i_Temp & ",I,TAP_TimeSheet.ShiftOVOT,ค่ากะเกินโอที," & tableJoin & ",1,0,Shift payment exceeds OT"
        code_(77) = i_Temp & ",I,TAP_TimeSheet.FoodOVOT,ค่าอาหารเกินโอที," & tableJoin & ",1,0,Food allowances exceeds OT"
        code_(78) = i_Temp & ",I,TAP_TimeSheet.Special1,เงินพิเศษ," & tableJoin & ",1,0,Special allowances"
        code_(79) = i_Temp & ",I,TAP_TimeSheet.Special2,เงินพิเศษ 1," & tableJoin & ",1,0,Special allowances 1"
        code_(80) = i_Temp & ",I,TAP_TimeSheet.Special3,เงินพิเศษ 2," & tableJoin & ",1,0,Special allowances 2"
        code_(81) = i_Temp & ",I,TAP_TimeSheet.Special4,เงินพิเศษ 3," & tableJoin & ",1,0,Special allowances 3"

        Call InsertInot(81, 1)

        ' Group 105 reads leave forms from TAP_LeaveForm through an INNER JOIN, so only persons
        ' with at least one leave form qualify.
        i_Temp = 105
        tableJoin = "   INNER JOIN TAP_LeaveForm ON PNT_Person.PersonID = TAP_LeaveForm.PersonID "
        code_(1) = i_Temp & ",NV,-,----- ข้อมูลใบลา----,,1,0,Leave asking data"
        code_(2) = i_Temp & ",NV,TAP_LeaveForm.Document_No,เลขที่เอกสาร," & tableJoin & ",1,0,No. of document"
        ' The leave name comes from TAM_Leave under the alias LeaveF through an INNER JOIN, then "
        ' - " and tableJoin. Forms whose ID_Leave finds no TAM_Leave row drop out when this column
        ' is used.
        code_(3) = i_Temp & ",NV,LeaveF.Leave_NameT,ลา, INNER JOIN TAM_Leave LeaveF ON  TAP_LeaveForm.ID_Leave = LeaveF.ID_Leave - " & tableJoin & ",1,0,Leave"
        code_(4) = i_Temp & ",DT,TAP_LeaveForm.Data_Save,วันที่บันทึกใบลา," & tableJoin & ",1,0,Date of leave record"
        code_(5) = i_Temp & ",NV,TAP_LeaveForm.Leave_Memo,หมายเหตุการลา," & tableJoin & ",1,0,Leave reason"
        code_(6) = i_Temp & ",NV,TAP_LeaveForm.Leave_type,ชนิดการลา," & tableJoin & ",1,0,Type of leave"
        code_(7) = i_Temp & ",DT,TAP_LeaveForm.Leave_DateS,วันที่เริ่มลา," & tableJoin & ",1,0,Starting date of leave"
        code_(8) = i_Temp & ",DT,TAP_LeaveForm.Leave_DateE,ถึงวันที่ลา," & tableJoin & ",1,0,Ending date of leave"
        code_(9) = i_Temp & ",NV,TAP_LeaveForm.Leave_DateTotal,รวมจำนวนวันลา," & tableJoin & ",1,0,Total leave no."
        code_(10) = i_Temp & ",NV,TAP_LeaveForm.Leave_TimeS,เวลาเริ่มลา," & tableJoin & ",1,0,Starting time"
        code_(11) = i_Temp & ",NV,TAP_LeaveForm.Leave_TimeE,ถึงเวลา," & tableJoin & ",1,0,To"
        code_(12) = i_Temp & ",NV,TAP_LeaveForm.Leave_TimeTotal,รวมเวลา," & tableJoin & ",1,0,Total time"
        ' Type_Money, Approve and StatusDel are B flags on the leave form; the caption of
        ' Type_Money gives 1 as deduct payment.
        code_(13) = i_Temp & ",B,TAP_LeaveForm.Type_Money,1 หักเงิน," & tableJoin & ",1,0,Deduct payment "
        code_(14) = i_Temp & ",B,TAP_LeaveForm.Approve,การอนุมัติ," & tableJoin & ",1,0,Approve"

        code_(15) = i_Temp & ",B,TAP_LeaveForm.StatusDel,สถาณะการลบใบลา," & tableJoin & ",1,0,Status Delete Leave asking"

        Call InsertInot(15, 1)

        ' Group 16 goes back to TA and PN both 1 and does not use tableJoin, which still holds the
        ' leave-form join. Each row spells out its INNER JOIN to PNT_Child, so choosing a child
        ' column keeps only persons who have child rows.
        i_Temp = 16
        code_(1) = i_Temp & ",NV,-,----- ข้อมูลบุตร----,,1,1,Children data"
        code_(2) = i_Temp & ",NV,PNT_Child.ChildLevel,ลำดับ, INNER  JOIN PNT_Child ON  PNT_Person.PersonID = PNT_Child.PersonID,1,1,Number"
        code_(3) = i_Temp & ",NV,PNT_Child.ChildName,ชื่อ-สกุล, INNER  JOIN PNT_Child ON  PNT_Person.PersonID = PNT_Child.PersonID,1,1,Name-Surname"
        code_(4) = i_Temp & ",NV,PNT_Child.ChildComment,หมายเหตุ, INNER  JOIN PNT_Child ON  PNT_Person.PersonID = PNT_Child.PersonID,1,1,Remark"
        code_(5) = i_Temp & ",DT,PNT_Child.ChildBirth,วันเกิด, INNER  JOIN PNT_Child ON  PNT_Person.PersonID = PNT_Child.PersonID,1,1,Date of Birth"
        ' The sex lookup writes two joins one after the other without the " - " separator:
        ' PNT_Child first, then PNM_Sex aliased as Chinesex. This is the reverse order of the " -
        ' " pairs used for other lookups.
        code_(6) = i_Temp & ",NV,Chinesex.SexT,เพศ,INNER  JOIN PNT_Child ON  PNT_Person.PersonID = PNT_Child.PersonID INNER JOIN  PNM_Sex Chinesex ON  PNT_Child.SexID = Chinesex.SexID ,1,1,sex"
        ' Child age uses the same adoConn switch and "|" separator as the length-of-service row.
        ' The two forms differ in the dbo. prefix and in the spacing of the join text.
        If adoConn = 1 Then
            code_(7) = i_Temp & ",NV,dbo.date1(PNT_Child.ChildBirth|getdate()),อายุ,   INNER  JOIN PNT_Child ON  PNT_Person.PersonID = PNT_Child.PersonID   ,1,1,Age"
        Else
            code_(7) = i_Temp & ",NV,date1(PNT_Child.ChildBirth|getdate()),อายุ, INNER  JOIN PNT_Child ON  PNT_Person.PersonID = PNT_Child.PersonID,1,1,Age"
        End If

        ' Final batch; the count 7 equals the last index written for group 16.
        Call InsertInot(7, 1)

    End Sub

End Class
