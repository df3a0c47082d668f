-- TimeAtt: the tables the program reads and writes but does not create itself, and the rows a new
-- database needs before anyone can log in.
--
-- Run on an empty database; the program then adds the rest itself: DB_UpdateDB.UP_DB (started by
-- frmUpdateDataBase's "Update" button, which CkAlert.ckLase_Update offers from the main window
-- while TAM_ConfigProgramTime.Last_Update is below 471) creates its tables and views and adds its
-- columns with ALTER TABLE. Those columns are left out here so that its steps add them. Tables a
-- form creates for itself when opened (TAP_SETFood, ADM_WordReport, ...) are also left to that
-- form; TAM_ConfigKIM is here because the command-line jobs (CYDELOR, MIC_LEAVE) read it before
-- any form is opened. TAP_OT_Old_Period and TAP_DataChie are here with the columns UP_DB creates
-- them with, because on a new database its steps that change their columns run before the steps
-- that create them.
--
-- Seed: company 1, user "admin" with password "admin" (plain in ADM_User.Pwd, which the login
-- dialog compares while Pwd2 is empty), TAM_SETUPCompany, PR_Configcompany and TAM_ConfigProgramTime
-- rows for the company, empty pnm_ckcom and TN_Icom rows, and the evaluation months and years (EVM_Month,
-- EVM_Year). No licence key or registration code is stored.

CREATE TABLE [dbo].[ADM_ckCompany] (
	[ID_User] [numeric](18, 0) NOT NULL,
	[ID_Company] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_ADM_ckCompany] PRIMARY KEY CLUSTERED ([ID_User], [ID_Company])
)
GO

CREATE TABLE [dbo].[ADM_ckMenu] (
	[ID_Menu] [numeric](18, 0) NULL,
	[ID_User] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[ADM_ckMenu_Telrovik] (
	[ckView] [bit] NULL,
	[ckAdd] [bit] NULL,
	[ckEdit] [bit] NULL,
	[CkDel] [bit] NULL,
	[ID_ckADM_Menu] [numeric](18, 0) NULL,
	[ID_Menu] [numeric](18, 0) NULL,
	[ID_User] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[ADM_CkProgram] (
	[ProCode] [nvarchar](250) NULL,
	[UserID] [nvarchar](50) NULL
)
GO

CREATE TABLE [dbo].[ADM_ckReport] (
	[View_Report] [nvarchar](250) NULL,
	[ID_Report] [numeric](18, 0) NULL,
	[ID_User] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[ADM_ckReport_Telrovik] (
	[View_Report] [nvarchar](250) NULL,
	[ID_Report] [numeric](18, 0) NULL,
	[ID_User] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[ADM_ExcelTAM] (
	[ID_Excel] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Code_L] [int] NULL,
	[Type_Columns] [nvarchar](5) NULL,
	[Columns_Excel] [nvarchar](50) NULL,
	[Columns_T] [nvarchar](50) NULL,
	[Columns_E] [nvarchar](50) NULL,
	[Join_Table] [nvarchar](250) NULL,
	[TA] [bit] NULL,
	[PN] [bit] NULL,
	[PR] [bit] NULL,
	CONSTRAINT [PK_ADM_ExcelTAM] PRIMARY KEY CLUSTERED ([ID_Excel])
)
GO

CREATE TABLE [dbo].[ADM_GroupSys] (
	[ID_Group_SYS] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[ADM_Menu] (
	[ID_Menu] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Menu_Prog] [nvarchar](250) NULL,
	[Menu_Code] [nvarchar](250) NULL,
	[Menu_NameT] [nvarchar](250) NULL,
	[Menu_NameE] [nvarchar](250) NULL,
	[Menu] [nvarchar](250) NULL,
	CONSTRAINT [PK_ADM_Menu] PRIMARY KEY CLUSTERED ([ID_Menu])
)
GO

CREATE TABLE [dbo].[ADM_Menu_Telrovik] (
	[ID_Menu] [numeric](18, 0) NULL,
	[Menu_Prog] [nvarchar](250) NULL,
	[Menu_Code] [nvarchar](250) NULL,
	[Menu_NameT] [nvarchar](250) NULL,
	[Menu_NameE] [nvarchar](250) NULL,
	[FormName] [nvarchar](250) NULL,
	[Ord] [int] NULL
)
GO

CREATE TABLE [dbo].[ADM_Program] (
	[ProCode] [nvarchar](250) NULL,
	[ProName] [nvarchar](250) NULL,
	[ProName_E] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[ADM_Report] (
	[ID_Report] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Report_Prog] [nvarchar](250) NULL,
	[Report_Code] [nvarchar](250) NULL,
	[Report_NameT] [nvarchar](250) NULL,
	[Report_NameE] [nvarchar](250) NULL,
	[Report] [nvarchar](250) NULL,
	CONSTRAINT [PK_ADM_Report] PRIMARY KEY CLUSTERED ([ID_Report])
)
GO

CREATE TABLE [dbo].[ADM_Report_Telrovik] (
	[ID_Report] [numeric](18, 0) NULL,
	[Report_Prog] [nvarchar](250) NULL,
	[Report_Code] [nvarchar](250) NULL,
	[Report_NameT] [nvarchar](250) NULL,
	[Report_NameE] [nvarchar](250) NULL,
	[FormName] [nvarchar](250) NULL,
	[Ord] [int] NULL
)
GO

CREATE TABLE [dbo].[ADM_tblLabel] (
	[tblName] [nvarchar](250) NULL,
	[tblLabelT] [nvarchar](250) NULL,
	[tblLabelE] [nvarchar](250) NULL,
	[Label] [nvarchar](250) NULL,
	[id] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[ADM_User] (
	[ID_User] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[UserName] [nvarchar](50) NULL,
	[CountLock] [int] NULL,
	[WH_Person] [nvarchar](250) NULL,
	[DataLoad] [float] NULL,
	[ID_Group_SYS] [numeric](18, 0) NULL,
	[Pwd] [varchar](250) NULL,
	CONSTRAINT [PK_ADM_User] PRIMARY KEY CLUSTERED ([ID_User])
)
GO

CREATE TABLE [dbo].[ADM_UserPws] (
	[Pws] [nvarchar](250) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[User2PWD] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[COM_Company] (
	[ID_Company] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Company_Code] [nvarchar](250) NULL,
	[Company_NameT] [nvarchar](250) NULL,
	[Company_NameE] [nvarchar](250) NULL,
	CONSTRAINT [PK_COM_Company] PRIMARY KEY CLUSTERED ([ID_Company])
)
GO

CREATE TABLE [dbo].[Dalnolor_ConfigAcne] (
	[CK_DEL] [int] NULL,
	[Cmb2ID] [numeric](18, 0) NULL,
	[Cmb2Code] [nvarchar](50) NULL,
	[Cmb2NameT] [nvarchar](100) NULL,
	[Month1] [float] NULL,
	[Month2] [float] NULL,
	[Month3] [float] NULL,
	[Total_] [float] NULL,
	[Avg_Count] [float] NULL,
	[Amount_Acne] [numeric](18, 2) NULL
)
GO

CREATE TABLE [dbo].[DOC_ConfigPathServer] (
	[Eva_IDCompany] [numeric](18, 0) NULL,
	[Eva_Paht] [varchar](2000) NULL,
	[IDCompany] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[DOC_DocumentNametr] (
	[DOCCode] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[DocName] [nvarchar](250) NULL,
	CONSTRAINT [PK_DOC_DocumentNametr] PRIMARY KEY CLUSTERED ([DOCCode])
)
GO

CREATE TABLE [dbo].[DRAVADEX_Cmb2] (
	[Cmb2ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb2Code] [nvarchar](50) NULL,
	[Cmb2NameT] [nvarchar](100) NULL,
	CONSTRAINT [PK_DRAVADEX_Cmb2] PRIMARY KEY CLUSTERED ([Cmb2ID])
)
GO

CREATE TABLE [dbo].[DRAVADEX_Level] (
	[LevelCode] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	CONSTRAINT [PK_DRAVADEX_Level] PRIMARY KEY CLUSTERED ([LevelCode])
)
GO

CREATE TABLE [dbo].[EVM_Cmb1CP] (
	[cmb1nameT] [nvarchar](100) NULL,
	[Cmb1ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[cmb1nameE] [nvarchar](250) NULL,
	[Cmb1code] [nvarchar](250) NULL,
	[GradeE] [numeric](18, 2) NULL,
	[GradeGplus] [numeric](18, 2) NULL,
	[GradeG] [numeric](18, 2) NULL,
	[GradeP] [numeric](18, 2) NULL,
	[Gradei] [numeric](18, 2) NULL,
	[fixname1] [varchar](250) NULL,
	[fixname2] [varchar](250) NULL,
	[fixname3] [varchar](250) NULL,
	[unfixname1] [varchar](250) NULL,
	[unfixname2] [varchar](250) NULL,
	[unfixname3] [varchar](250) NULL,
	[GradeE2] [numeric](18, 2) NULL,
	[GradeGplus2] [numeric](18, 2) NULL,
	[GradeG2] [numeric](18, 2) NULL,
	[GradeP2] [numeric](18, 2) NULL,
	[Gradei2] [numeric](18, 2) NULL,
	[GradeE3] [numeric](18, 2) NULL,
	[GradeGplus3] [numeric](18, 2) NULL,
	[GradeG3] [numeric](18, 2) NULL,
	[GradeP3] [numeric](18, 2) NULL,
	[Gradei3] [numeric](18, 2) NULL,
	CONSTRAINT [PK_EVM_Cmb1CP] PRIMARY KEY CLUSTERED ([Cmb1ID])
)
GO

CREATE TABLE [dbo].[EVM_EvolutionHeader] (
	[hev_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[hev_code] [nvarchar](250) NULL,
	[hev_name] [nvarchar](250) NULL,
	[Chk_close] [varchar](500) NULL,
	CONSTRAINT [PK_EVM_EvolutionHeader] PRIMARY KEY CLUSTERED ([hev_id])
)
GO

CREATE TABLE [dbo].[EVM_Grade] (
	[gde_id] [numeric](18, 0) NULL,
	[gde_name] [nvarchar](250) NULL,
	[set_id] [numeric](18, 2) NULL,
	[gde_startpoint] [float] NULL,
	[gde_endpoint] [float] NULL
)
GO

CREATE TABLE [dbo].[EVM_GroupDetail] (
	[id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[grd_id] [numeric](18, 0) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[set_id] [numeric](18, 2) NULL,
	[Chk_close] [varchar](500) NULL,
	[grd_no] [float] NULL,
	[Header] [nvarchar](250) NULL,
	[Chkold5] [int] NULL,
	[set_rb_bel_id] [numeric](18, 2) NULL,
	CONSTRAINT [PK_EVM_GroupDetail] PRIMARY KEY CLUSTERED ([id])
)
GO

CREATE TABLE [dbo].[EVM_GroupSetSUS] (
	[GroupsetsusID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[kpitotal] [numeric](18, 2) NULL,
	[Comtotal] [numeric](18, 2) NULL,
	[timetotal] [float] NULL,
	CONSTRAINT [PK_EVM_GroupSetSUS] PRIMARY KEY CLUSTERED ([GroupsetsusID])
)
GO

CREATE TABLE [dbo].[EVM_Month] (
	[mon_id] [numeric](18, 0) NULL,
	[mon_nameT] [nvarchar](250) NULL,
	[mon] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[EVM_PersonEvaluation] (
	[PersonID] [numeric](18, 0) NULL,
	[per2] [numeric](18) NULL,
	[per3] [numeric](18) NULL,
	[per1] [numeric](18, 2) NULL,
	[grd_id] [numeric](18, 0) NULL,
	[BlockOutPL] [bit] NULL,
	[pev_no] [float] NULL,
	[pev_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Chk_close] [varchar](500) NULL,
	[lBlockOutPL] [bit] NULL,
	[set_rb_bel_id] [numeric](18, 2) NULL,
	[Person5] [nvarchar](250) NULL,
	[Pergrd] [float] NULL,
	[newPergrd] [nvarchar](250) NULL,
	[Friend] [bit] NULL,
	[Per1per] [numeric](18, 2) NULL,
	[Per2per] [numeric](18, 2) NULL,
	[Per3per] [numeric](18, 2) NULL,
	[Per4per] [numeric](18, 2) NULL,
	CONSTRAINT [PK_EVM_PersonEvaluation] PRIMARY KEY CLUSTERED ([pev_id])
)
GO

CREATE TABLE [dbo].[EVM_SetEvolution] (
	[set_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[set_name] [nvarchar](250) NULL,
	[_SutPRIDETIX] [float] NULL,
	[set_s3] [float] NULL,
	[set_CODE] [nvarchar](250) NULL,
	[set_s5] [float] NULL,
	[set_s6] [float] NULL,
	[returnboss] [float] NULL,
	[chk_close] [varchar](500) NULL,
	[set_one] [float] NULL,
	[set_two] [float] NULL,
	[set_three] [float] NULL,
	[set_unup] [float] NULL,
	[set_open] [float] NULL,
	[set_s1] [float] NULL,
	[set_s2] [float] NULL,
	[set_s4] [float] NULL,
	[DateF] [datetime] NULL,
	[DateE] [datetime] NULL,
	[DateFSummer] [datetime] NULL,
	[DateESummer] [datetime] NULL,
	[GroupsetsusID] [numeric](18, 0) NULL,
	[satify] [float] NULL,
	[PerNutrixKPI] [nvarchar](250) NULL,
	[PerNutrix] [nvarchar](250) NULL,
	[Set_unup1] [nvarchar](250) NULL,
	[_Sut] [nvarchar](250) NULL,
	[ClosesetID] [numeric](18, 0) NULL,
	[Header] [nvarchar](250) NULL,
	[_SutCP] [float] NULL,
	[dep_point] [numeric](18, 2) NULL,
	[dep_point6] [numeric](18, 2) NULL,
	[dep_point3] [numeric](18, 2) NULL,
	[Month6_] [float] NULL,
	[Month3_] [float] NULL,
	[Type_CourseID] [numeric](18, 0) NULL,
	[everMonth] [int] NULL,
	CONSTRAINT [PK_EVM_SetEvolution] PRIMARY KEY CLUSTERED ([set_id])
)
GO

CREATE TABLE [dbo].[EVM_timeink] (
	[summerD] [float] NULL,
	[SickI] [nvarchar](250) NULL,
	[SickD] [nvarchar](250) NULL,
	[otherI] [nvarchar](250) NULL,
	[otherD] [nvarchar](250) NULL,
	[Absen] [bit] NULL,
	[summerI] [float] NULL,
	[Late1512] [float] NULL,
	[Late60] [nvarchar](250) NULL,
	[LateM60] [nvarchar](250) NULL,
	[Sick2023_Begin] [nvarchar](250) NULL,
	[Sick2023_SumLev1] [float] NULL,
	[Sick2023_BeginLev2] [nvarchar](250) NULL,
	[Late15] [nvarchar](250) NULL,
	[Late12] [nvarchar](250) NULL,
	[Late6015] [nvarchar](250) NULL,
	[Late6060] [nvarchar](250) NULL,
	[LateM6060] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[EVM_Train] (
	[trid] [numeric](18, 0) NULL,
	[trname] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[EVM_Year] (
	[yea_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[yea_nameT] [nvarchar](250) NULL,
	[year1] [float] NULL,
	[yea_nameE] [nvarchar](250) NULL,
	CONSTRAINT [PK_EVM_Year] PRIMARY KEY CLUSTERED ([yea_id])
)
GO

CREATE TABLE [dbo].[EVP_DetailEvolution] (
	[mev_id] [numeric](18, 0) NULL,
	[hes_id] [numeric](18, 0) NULL,
	[dev_pointsum] [float] NULL,
	[dev_memo] [nvarchar](250) NULL,
	[dev_tr1] [nvarchar](250) NULL,
	[dev_tr2] [nvarchar](250) NULL,
	[dev_tr3] [nvarchar](250) NULL,
	[dev_tr1seft] [nvarchar](250) NULL,
	[dev_tr2seft] [nvarchar](250) NULL,
	[dev_tr3seft] [nvarchar](250) NULL,
	[dev_point] [float] NULL
)
GO

CREATE TABLE [dbo].[EVP_Header_SetEvolution] (
	[hes_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[hev_id] [numeric](18, 0) NULL,
	[hev_target] [numeric](18, 2) NULL,
	[set_id] [numeric](18, 2) NULL,
	[chk_close] [varchar](500) NULL,
	[hes_no] [float] NULL,
	[hes_weigth] [numeric](18, 2) NULL,
	[hev_Detrail] [nvarchar](250) NULL,
	[hev_reason] [nvarchar](250) NULL,
	[hes_point] [numeric](18, 2) NULL,
	CONSTRAINT [PK_EVP_Header_SetEvolution] PRIMARY KEY CLUSTERED ([hes_id])
)
GO

CREATE TABLE [dbo].[EVP_Htime] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[mev_no] [varchar](50) NOT NULL,
	[yea_id] [numeric](18, 0) NOT NULL,
	[mon_id] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_EVP_Htime] PRIMARY KEY CLUSTERED ([PersonID], [mev_no], [yea_id], [mon_id])
)
GO

CREATE TABLE [dbo].[EVP_Leave] (
	[personid] [numeric](18, 0) NULL,
	[mev_no] [varchar](50) NULL,
	[yea_id] [numeric](18, 0) NULL,
	[mon_id] [numeric](18, 0) NULL,
	[mev_id] [numeric](18, 0) NULL,
	[lea_late] [nvarchar](250) NULL,
	[lea_absentee] [nvarchar](250) NULL,
	[lea_sick] [nvarchar](250) NULL,
	[lea_errand] [nvarchar](250) NULL,
	[lea_orther] [nvarchar](250) NULL,
	[lea_summer] [float] NULL,
	[Lea_5] [nvarchar](250) NULL,
	[Lea_6] [nvarchar](250) NULL,
	[Lea_7] [nvarchar](250) NULL,
	[Lea_8] [nvarchar](250) NULL,
	[Lea_9] [nvarchar](250) NULL,
	[Lea_10] [nvarchar](250) NULL,
	[Lea_11] [nvarchar](250) NULL,
	[Lea_12] [nvarchar](250) NULL,
	[Lea_13] [nvarchar](250) NULL,
	[Lea_14] [nvarchar](250) NULL,
	[Lea_15] [nvarchar](250) NULL,
	[Lea_16] [nvarchar](250) NULL,
	[Lea_17] [nvarchar](250) NULL,
	[Lea_18] [nvarchar](250) NULL,
	[Lea_19] [nvarchar](250) NULL,
	[Lea_20] [nvarchar](250) NULL,
	[Lea_21] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[EVP_MainEvolution] (
	[mev_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[mev_evl] [numeric](18, 2) NULL,
	[Personid] [numeric](18, 0) NULL,
	[mev_code] [nvarchar](50) NULL,
	[Finalpoint] [float] NULL,
	[Set_id] [numeric](18, 2) NULL,
	[yea_id] [numeric](18, 0) NULL,
	[mev_no] [varchar](50) NULL,
	[mon_id] [numeric](18, 0) NULL,
	[Grade_Name] [nvarchar](250) NULL,
	[gde_id] [numeric](18, 0) NULL,
	[FinalpointP1] [float] NULL,
	[Grade_Namep1] [nvarchar](250) NULL,
	[Finalpointp2] [float] NULL,
	[Grade_Namep2] [nvarchar](250) NULL,
	[Finalpointp3] [float] NULL,
	[Grade_Namep3] [nvarchar](250) NULL,
	[yongpoints1] [numeric](18, 2) NULL,
	[FinalPointACK] [float] NULL,
	[GradeAck] [varchar](50) NULL,
	[KingPoint1] [float] NULL,
	[KingPoint2] [float] NULL,
	[Bonuspoint] [float] NULL,
	[Roundink1] [float] NULL,
	[FinalPointINK] [float] NULL,
	[Grade_nameink] [nvarchar](250) NULL,
	[Late1512] [float] NULL,
	[chkLeave1512] [int] NULL,
	[Latecount] [float] NULL,
	[chkLeavemore1560] [int] NULL,
	[LateCount1560] [float] NULL,
	[Latecountup60] [float] NULL,
	[chkLatemore60] [int] NULL,
	[Latecountdamage] [float] NULL,
	[SackCountover] [float] NULL,
	[SackCountoverdamage] [float] NULL,
	[SackCount] [float] NULL,
	[SackCountdamage] [float] NULL,
	[othercountover] [float] NULL,
	[othercountoverdamage] [float] NULL,
	[othercount] [float] NULL,
	[othercountdamage] [float] NULL,
	[summercountover] [float] NULL,
	[SummerAll] [float] NULL,
	[summercount] [float] NULL,
	[absenCount] [float] NULL,
	[absenCountover] [float] NULL,
	[TimeDEINK] [float] NULL,
	[R1INK] [float] NULL,
	[FinalPointACK1] [float] NULL,
	[GradeINK] [varchar](50) NULL,
	[mev_totalpoint] [numeric](18, 2) NULL,
	[finalpointself] [float] NULL,
	[sendtoper] [float] NULL,
	[sendtoper1] [bit] NULL,
	[sendtoper4] [float] NULL,
	[per1HRProve] [float] NULL,
	[UserAcepttoAll] [bit] NULL,
	[HRProve] [bit] NULL,
	[HRReason] [nvarchar](250) NULL,
	[FinalNC] [numeric](18, 2) NULL,
	[BonusdelNC] [float] NULL,
	[beforekatapart1] [float] NULL,
	[beforekatapart2] [float] NULL,
	[beforekatapart3] [float] NULL,
	[beforekatapart4] [float] NULL,
	[beforekatapart5] [float] NULL,
	[beforekatapart6] [float] NULL,
	[mev_BTotal] [numeric](18, 2) NULL,
	[mev_remark] [varchar](500) NULL,
	[Kpimemo] [nvarchar](250) NULL,
	[Competencymemo] [nvarchar](250) NULL,
	[Nexttimememo] [nvarchar](250) NULL,
	[Strengthsmemo] [nvarchar](250) NULL,
	[per1] [numeric](18, 2) NULL,
	[lBlockOutPL] [bit] NULL,
	[Grader1] [varchar](50) NULL,
	[yongpoints2] [numeric](18, 2) NULL,
	[yongpoints3] [numeric](18, 2) NULL,
	[SETink1] [nvarchar](250) NULL,
	[SETink2] [nvarchar](250) NULL,
	[SETink3] [nvarchar](250) NULL,
	[fn_point1] [float] NULL,
	[fn_point2] [float] NULL,
	[fn_point3] [float] NULL,
	[mev_sumpoint] [numeric](18, 2) NULL,
	[mev_ceoapprove] [bit] NULL,
	[mev_managerapprove] [bit] NULL,
	[mev_ceoremark] [varchar](500) NULL,
	[s1point] [float] NULL,
	[s1pointfull] [float] NULL,
	[Memo_] [varchar](250) NULL,
	[Kpinu] [nvarchar](250) NULL,
	[compenu] [nvarchar](250) NULL,
	[Evavst1T] [nvarchar](250) NULL,
	[Evavst2T] [nvarchar](250) NULL,
	[Evavst3T] [nvarchar](250) NULL,
	[Evavst4T] [nvarchar](250) NULL,
	[Evavst5T] [nvarchar](250) NULL,
	[mev_remarkself] [varchar](1000) NULL,
	[Kpimemoself] [nvarchar](250) NULL,
	[Competencymemoself] [nvarchar](250) NULL,
	[Nexttimememoself] [nvarchar](250) NULL,
	[Strengthsmemoself] [nvarchar](250) NULL,
	[Baseuppoint] [float] NULL,
	[FinalBonus] [numeric](18, 2) NULL,
	[finalGradeBonus] [varchar](200) NULL,
	[FinalBaseup] [numeric](18, 2) NULL,
	[finalGradeBaseup] [varchar](200) NULL,
	[memotmf] [varchar](250) NULL,
	[Pergrd] [float] NULL,
	[chkLeave] [int] NULL,
	[GradenameNewINK] [nvarchar](250) NULL,
	[LogPHL_Oldbefore] [varchar](2500) NULL,
	[sendtoper2] [bit] NULL,
	[sendtoper3] [bit] NULL,
	[TMF1] [numeric](18, 2) NULL,
	[TMF2] [numeric](18, 2) NULL,
	[TMF3] [numeric](18, 2) NULL,
	[tmf4] [numeric](18, 2) NULL,
	[pertmf4] [numeric](18, 2) NULL,
	[finalpointCP] [numeric](18, 2) NULL,
	[levelCP] [numeric](18, 2) NULL,
	[GradeCP] [varchar](250) NULL,
	[set_4pig] [float] NULL,
	[mev_startdate] [datetime] NULL,
	[mev_enddate] [datetime] NULL,
	[mev_ceostatus] [bit] NULL,
	[ID_Company] [numeric](18, 0) NULL,
	[DDatesave] [datetime] NULL,
	[DatePointrbse] [datetime] NULL,
	CONSTRAINT [PK_EVP_MainEvolution] PRIMARY KEY CLUSTERED ([mev_id])
)
GO

CREATE TABLE [dbo].[EVP_MainEvolutionBySeft] (
	[mev_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[yea_id] [numeric](18, 0) NULL,
	[mev_no] [varchar](50) NULL,
	[mon_id] [numeric](18, 0) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[set_id] [numeric](18, 2) NULL,
	[mev_evl] [numeric](18, 2) NULL,
	[EVL] [nvarchar](250) NULL,
	[EVL1] [nvarchar](250) NULL,
	[mev_sumpoint] [numeric](18, 2) NULL,
	[hes_weigth] [numeric](18, 2) NULL,
	[hes_point] [numeric](18, 2) NULL,
	[mev_code] [nvarchar](50) NULL,
	[ID_Company] [numeric](18, 0) NULL,
	[mev_ceoapprove] [bit] NULL,
	[mev_managerapprove] [bit] NULL,
	[headname] [nvarchar](250) NULL,
	[hev_Target] [numeric](18, 2) NULL,
	[Mev_remark] [varchar](500) NULL,
	[Tarmemo] [nvarchar](500) NULL,
	[Ckmemo] [nvarchar](500) NULL,
	[ex5] [nvarchar](250) NULL,
	[ve4] [nvarchar](250) NULL,
	[me3] [nvarchar](250) NULL,
	[be2] [nvarchar](250) NULL,
	[un1] [nvarchar](250) NULL,
	CONSTRAINT [PK_EVP_MainEvolutionBySeft] PRIMARY KEY CLUSTERED ([mev_id])
)
GO

CREATE TABLE [dbo].[EVP_MainEvolutionBySeftSUS4] (
	[mev_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[mev_no] [varchar](50) NULL,
	[yea_id] [numeric](18, 0) NULL,
	[mon_id] [numeric](18, 0) NULL,
	[mev_evl] [numeric](18, 2) NULL,
	[set_id] [numeric](18, 2) NULL,
	[hes_point] [numeric](18, 2) NULL,
	[mev_code] [nvarchar](50) NULL,
	[personid] [numeric](18, 0) NULL,
	CONSTRAINT [PK_EVP_MainEvolutionBySeftSUS4] PRIMARY KEY CLUSTERED ([mev_id])
)
GO

CREATE TABLE [dbo].[EVP_PRIDETIX3Y] (
	[PRIDETIX3Y_id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Personid] [numeric](18, 0) NULL,
	[yea_id] [numeric](18, 0) NULL,
	[grade_name] [nvarchar](250) NULL,
	CONSTRAINT [PK_EVP_PRIDETIX3Y] PRIMARY KEY CLUSTERED ([PRIDETIX3Y_id])
)
GO

CREATE TABLE [dbo].[EVP_TIME_INKSummerall] (
	[Personid] [numeric](18, 0) NULL,
	[SummerAll] [float] NULL
)
GO

CREATE TABLE [dbo].[EVP_TIMEPIGEON] (
	[TimePigeonPointFull] [float] NULL,
	[TimePigeonPoint] [float] NULL,
	[PersonID] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_EVP_TIMEPIGEON] PRIMARY KEY CLUSTERED ([PersonID])
)
GO

CREATE TABLE [dbo].[EVP_TIMEPIGEON_CP] (
	[PersonID] [numeric](18, 0) NULL,
	[CP_Behave] [float] NULL,
	[CP_Other] [float] NULL,
	[CP_Late] [float] NULL,
	[CP_Absent] [float] NULL,
	[CP_Sick] [float] NULL,
	[TimePigeonPointFull] [float] NULL,
	[TimePigeonPoint] [float] NULL,
	[Savae_Date] [datetime] NULL
)
GO

CREATE TABLE [dbo].[GRP_Config_IncombyJob] (
	[AmountMoney] [numeric](18, 2) NULL,
	[TypePay] [float] NULL,
	[JobID] [numeric](18, 0) NULL,
	[IncomeAuto] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[grp_job] (
	[jobid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[MachineCode] [nvarchar](50) NULL,
	[remark] [varchar](250) NULL,
	[man] [float] NULL,
	[startdate] [datetime] NULL,
	[enddate] [datetime] NULL,
	[budget] [float] NULL,
	[JobCostName_1] [nvarchar](250) NULL,
	[JobCostName_2] [nvarchar](250) NULL,
	[JobCostName_3] [nvarchar](250) NULL,
	[JobCostName_4] [nvarchar](250) NULL,
	[JobCostName_5] [nvarchar](250) NULL,
	[JobCostName_6] [nvarchar](250) NULL,
	[JobCost_1] [numeric](18, 2) NULL,
	[JobCost_2] [numeric](18, 2) NULL,
	[JobCost_3] [numeric](18, 2) NULL,
	[JobCost_4] [numeric](18, 2) NULL,
	[JobCost_5] [numeric](18, 2) NULL,
	[JobCost_6] [numeric](18, 2) NULL,
	[CancelDate] [datetime] NULL,
	[Email] [nvarchar](250) NULL,
	[Ck_status] [nvarchar](250) NULL,
	[SocialRateMoney_bydep] [numeric](18, 2) NULL,
	[RateMoney_bydepPer12] [numeric](18, 2) NULL,
	CONSTRAINT [PK_grp_job] PRIMARY KEY CLUSTERED ([jobid])
)
GO

CREATE TABLE [dbo].[GRP_JobPerson] (
	[PersonID] [numeric](18, 0) NULL,
	[JobID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[GRP_JobPosition] (
	[jobid] [numeric](18, 0) NULL,
	[positionID] [numeric](18, 0) NULL,
	[qua] [float] NULL,
	[wage] [numeric](18, 2) NULL,
	[salary2] [numeric](18, 2) NULL
)
GO

CREATE TABLE [dbo].[GRP_JobWork] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[Year] [int] NOT NULL,
	[Month] [int] NOT NULL,
	[Period] [int] NOT NULL,
	[JobID] [numeric](18, 0) NOT NULL,
	[CompanyID] [numeric](18, 0) NULL,
	[Cmb6ID] [numeric](18, 0) NULL,
	[DEL1] [nvarchar](250) NULL,
	[DEL2] [nvarchar](250) NULL,
	[DEL3] [nvarchar](250) NULL,
	[DEL4] [nvarchar](250) NULL,
	[DEL5] [nvarchar](250) NULL,
	[DEL6] [nvarchar](250) NULL,
	[Total_percen] [numeric](18, 2) NULL,
	[ADD1] [nvarchar](250) NULL,
	[ADD2] [nvarchar](250) NULL,
	[ADD3] [nvarchar](250) NULL,
	[ADD4] [nvarchar](250) NULL,
	[ADD5] [nvarchar](250) NULL,
	[POINT1] [float] NULL,
	[POINT2] [float] NULL,
	[POINT3] [float] NULL,
	[POINT4] [float] NULL,
	[POINT5] [float] NULL,
	[POINT6] [float] NULL,
	CONSTRAINT [PK_GRP_JobWork] PRIMARY KEY CLUSTERED ([PersonID], [Year], [Month], [Period], [JobID])
)
GO

CREATE TABLE [dbo].[GRP_Point] (
	[jobid] [numeric](18, 0) NULL,
	[Point_Code] [nvarchar](50) NULL,
	[Point_Pay] [float] NULL,
	[Point_Note] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[GRP_ShiftHcount] (
	[jobid] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[PNM_Amphur] (
	[AmphurID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[AmphurT] [nvarchar](250) NULL,
	[AmphurE] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Amphur] PRIMARY KEY CLUSTERED ([AmphurID])
)
GO

CREATE TABLE [dbo].[PNM_BehaveDetail] (
	[BehaveDetailID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[BehaveDetailT] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_BehaveDetail] PRIMARY KEY CLUSTERED ([BehaveDetailID])
)
GO

CREATE TABLE [dbo].[PNM_BehaveNote] (
	[BehaveNoteID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[BehaveNoteNameT] [nvarchar](250) NULL,
	[RoyalCk] [bit] NULL,
	CONSTRAINT [PK_PNM_BehaveNote] PRIMARY KEY CLUSTERED ([BehaveNoteID])
)
GO

CREATE TABLE [dbo].[PNM_BehaveType] (
	[BehaveTypeID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[BehaveNameT] [nvarchar](250) NULL,
	[BehaveNameE] [nvarchar](250) NULL,
	[Code_] [int] NULL,
	CONSTRAINT [PK_PNM_BehaveType] PRIMARY KEY CLUSTERED ([BehaveTypeID])
)
GO

CREATE TABLE [dbo].[pnm_ckcom] (
	[ckCom] [nvarchar](50) NULL,
	[ckcomFingerScanner] [nvarchar](50) NULL,
	[IClockServerIP] [nvarchar](500) NULL
)
GO

CREATE TABLE [dbo].[PNM_Cmb1] (
	[Cmb1ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb1NameT] [nvarchar](100) NULL,
	[Cmb1NameE] [nvarchar](250) NULL,
	[Cmb1Code] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Cmb1] PRIMARY KEY CLUSTERED ([Cmb1ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb10] (
	[cmb10ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb10Code] [nvarchar](50) NULL,
	[Cmb10NameT] [nvarchar](250) NULL,
	[Cmb10NameE] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Cmb10] PRIMARY KEY CLUSTERED ([cmb10ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb2] (
	[Cmb2ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb2NameT] [nvarchar](100) NULL,
	[Cmb2NameE] [nvarchar](250) NULL,
	[Cmb2Code] [nvarchar](50) NULL,
	[ManchineNoforWorkCenter] [varchar](250) NULL,
	CONSTRAINT [PK_PNM_Cmb2] PRIMARY KEY CLUSTERED ([Cmb2ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb3] (
	[Cmb3ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb3NameT] [nvarchar](100) NULL,
	[Cmb3NameE] [nvarchar](250) NULL,
	[Cmb3Code] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Cmb3] PRIMARY KEY CLUSTERED ([Cmb3ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb4] (
	[Cmb4ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[ThaiSetComDaily] [float] NULL,
	[ThaiSetComFood] [float] NULL,
	[Cmb4NameT] [nvarchar](100) NULL,
	[Cmb4NameE] [nvarchar](250) NULL,
	[Cmb4Code] [nvarchar](250) NULL,
	[CMB] [float] NULL,
	CONSTRAINT [PK_PNM_Cmb4] PRIMARY KEY CLUSTERED ([Cmb4ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb5] (
	[Cmb5ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb5NameT] [nvarchar](100) NULL,
	[Cmb5NameE] [nvarchar](250) NULL,
	[Cmb5Code] [nvarchar](50) NULL,
	[sysR] [nvarchar](250) NULL,
	[sysR1] [float] NULL,
	[sysR2] [float] NULL,
	[sysR3] [float] NULL,
	[sysR4] [float] NULL,
	[sysR5] [float] NULL,
	[sysR6] [float] NULL,
	CONSTRAINT [PK_PNM_Cmb5] PRIMARY KEY CLUSTERED ([Cmb5ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb6] (
	[cmb6ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb6NameT] [nvarchar](100) NULL,
	[Cmb6NameE] [nvarchar](250) NULL,
	[Cmb6Code] [nvarchar](50) NULL,
	CONSTRAINT [PK_PNM_Cmb6] PRIMARY KEY CLUSTERED ([cmb6ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb7] (
	[Cmb7ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb7Code] [nvarchar](50) NULL,
	[Cmb7NameT] [nvarchar](250) NULL,
	[Cmb7NameE] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Cmb7] PRIMARY KEY CLUSTERED ([Cmb7ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb8] (
	[Cmb8ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb8Code] [nvarchar](50) NULL,
	[Cmb8NameT] [nvarchar](250) NULL,
	[Cmb8NameE] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Cmb8] PRIMARY KEY CLUSTERED ([Cmb8ID])
)
GO

CREATE TABLE [dbo].[PNM_Cmb9] (
	[Cmb9ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Cmb9Code] [nvarchar](50) NULL,
	[Cmb9NameT] [nvarchar](250) NULL,
	[Cmb9NameE] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Cmb9] PRIMARY KEY CLUSTERED ([Cmb9ID])
)
GO

CREATE TABLE [dbo].[PNM_Degree] (
	[DegreeID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[DegreeT] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Degree] PRIMARY KEY CLUSTERED ([DegreeID])
)
GO

CREATE TABLE [dbo].[PNM_District] (
	[DistrictID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[DistrictT] [nvarchar](250) NULL,
	[DistrictE] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_District] PRIMARY KEY CLUSTERED ([DistrictID])
)
GO

CREATE TABLE [dbo].[PNM_EmpType] (
	[EmpTypeID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[RateClass] [float] NULL,
	[EmpTypeCode] [nvarchar](50) NULL,
	[EmpTypeNameE] [nvarchar](250) NULL,
	[EmpTypeNameT] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_EmpType] PRIMARY KEY CLUSTERED ([EmpTypeID])
)
GO

CREATE TABLE [dbo].[PNM_Initial] (
	[InitialID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[InitialT] [nvarchar](50) NULL,
	[InitialE] [nvarchar](250) NULL,
	[Initial] [nvarchar](250) NULL,
	[InitialCode] [nvarchar](50) NULL,
	CONSTRAINT [PK_PNM_Initial] PRIMARY KEY CLUSTERED ([InitialID])
)
GO

CREATE TABLE [dbo].[PNM_JG] (
	[JGID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[JG] [nvarchar](50) NULL,
	CONSTRAINT [PK_PNM_JG] PRIMARY KEY CLUSTERED ([JGID])
)
GO

CREATE TABLE [dbo].[PNM_Level] (
	[LevelID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[LevelT] [nvarchar](250) NULL,
	[LevelE] [nvarchar](250) NULL,
	[LevelCode] [nvarchar](50) NULL,
	[LevelNameT] [nvarchar](250) NULL,
	[LevelNameE] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Level] PRIMARY KEY CLUSTERED ([LevelID])
)
GO

CREATE TABLE [dbo].[PNM_Major] (
	[MajorID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[MajorT] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Major] PRIMARY KEY CLUSTERED ([MajorID])
)
GO

CREATE TABLE [dbo].[PNM_Nationality] (
	[NationalityID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[NationalityNameT] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Nationality] PRIMARY KEY CLUSTERED ([NationalityID])
)
GO

CREATE TABLE [dbo].[PNM_Position] (
	[PositionID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[PositionNameT] [nvarchar](50) NULL,
	[PositionNameE] [nvarchar](250) NULL,
	[PositionCode] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Position] PRIMARY KEY CLUSTERED ([PositionID])
)
GO

CREATE TABLE [dbo].[PNM_Province] (
	[ProvID] [numeric](18, 0) NULL,
	[ProveNameT] [nvarchar](250) NULL,
	[ProveNameE] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[PNM_ResignType] (
	[ResignTypeID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	CONSTRAINT [PK_PNM_ResignType] PRIMARY KEY CLUSTERED ([ResignTypeID])
)
GO

CREATE TABLE [dbo].[PNM_Sex] (
	[SexID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[SexT] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNM_Sex] PRIMARY KEY CLUSTERED ([SexID])
)
GO

CREATE TABLE [dbo].[PNT_Behave] (
	[PersonID] [numeric](18, 0) NULL,
	[BehaveDate] [datetime] NULL,
	[BehaveTypeID] [numeric](18, 0) NULL,
	[BehaveSaveDate] [datetime] NULL,
	[BehaveComment] [nvarchar](250) NULL,
	[BehaveNoteID] [numeric](18, 0) NULL,
	[BehaveDetailID] [numeric](18, 0) NULL,
	[Behave_100Percent] [nvarchar](50) NULL
)
GO

CREATE TABLE [dbo].[PNT_Bus] (
	[BusID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[BusCode] [nvarchar](250) NULL,
	[distance] [nvarchar](250) NULL,
	CONSTRAINT [PK_PNT_Bus] PRIMARY KEY CLUSTERED ([BusID])
)
GO

CREATE TABLE [dbo].[PNT_BusStop] (
	[StationID] [numeric](18, 0) NULL,
	[BusStop] [nvarchar](250) NULL,
	[Station] [nvarchar](50) NULL,
	[BusID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[PNT_ChangeSalary] (
	[PersonID] [numeric](18, 0) NULL,
	[ChangeDate] [datetime] NULL,
	[OldSalary] [numeric](18, 2) NULL,
	[NewSalary] [numeric](18, 2) NULL,
	[SalaryStatus] [numeric](18, 2) NULL,
	[TypeProcessOld] [nvarchar](250) NULL,
	[TypeProcessNEW] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[PNT_Education] (
	[DegreeID] [numeric](18, 0) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[EducateLevel] [float] NULL,
	[MajorID] [numeric](18, 0) NULL,
	[YearIN] [float] NULL,
	[NV] [nvarchar](250) NULL,
	[EducateID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[PNT_EmpToBus] (
	[BusID] [numeric](18, 0) NULL,
	[StationID] [numeric](18, 0) NULL,
	[PersonID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[PNT_ObmevikDtoM] (
	[DateObmevik] [datetime] NULL,
	[PersonID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[PNT_Person] (
	[PersonID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[PersonCode] [nvarchar](50) NULL,
	[FnameT] [nvarchar](100) NULL,
	[LnameT] [nvarchar](100) NULL,
	[Cmb2ID] [numeric](18, 0) NULL,
	[Cmb1ID] [numeric](18, 0) NULL,
	[PositionID] [numeric](18, 0) NULL,
	[InitialID] [numeric](18, 0) NULL,
	[Cmb3ID] [numeric](18, 0) NULL,
	[Cmb4ID] [numeric](18, 0) NULL,
	[ResignStatus] [int] NULL,
	[chkDeletePerson] [int] NULL,
	[CompanyID] [numeric](18, 0) NULL,
	[PersonCardID] [nvarchar](100) NULL,
	[Salary] [float] NULL,
	[TypeProcessSalary] [nvarchar](250) NULL,
	[FnameE] [nvarchar](250) NULL,
	[LnameE] [nvarchar](250) NULL,
	[SSFID] [nvarchar](250) NULL,
	[StartDate] [datetime] NULL,
	[BirthDate] [datetime] NULL,
	[PassDate] [datetime] NULL,
	[SexID] [numeric](18, 0) NULL,
	[cmb6ID] [numeric](18, 0) NULL,
	[Cmb5ID] [numeric](18, 0) NULL,
	[CardAmphur] [nvarchar](50) NULL,
	[CardProvince] [nvarchar](50) NULL,
	[CardDistric] [nvarchar](50) NULL,
	[CurrentAmphur] [nvarchar](250) NULL,
	[CurrentDistric] [nvarchar](250) NULL,
	[CurrentProvince] [nvarchar](250) NULL,
	[commanderID] [numeric](18, 0) NULL,
	[PersonPic] [nvarchar](250) NULL,
	[Cmb7ID] [numeric](18, 0) NULL,
	[Cmb8ID] [numeric](18, 0) NULL,
	[Cmb9ID] [numeric](18, 0) NULL,
	[cmb10ID] [numeric](18, 0) NULL,
	[ImportStatus] [nvarchar](250) NULL,
	[IdentityID] [nvarchar](250) NULL,
	[EndDate] [datetime] NULL,
	[numProof] [float] NULL,
	[EmpTypeID] [numeric](18, 0) NULL,
	[LevelID] [numeric](18, 0) NULL,
	[Person] [nvarchar](50) NULL,
	[Chkold5] [int] NULL,
	[CardPostID] [nvarchar](50) NULL,
	[CurrentAddress] [nvarchar](250) NULL,
	[CurrentBuilding] [nvarchar](250) NULL,
	[CurrentSoi] [nvarchar](250) NULL,
	[CurrentRoad] [nvarchar](250) NULL,
	[CardAddress] [nvarchar](250) NULL,
	[CardBuilding] [nvarchar](50) NULL,
	[CardSoi] [nvarchar](50) NULL,
	[CardRoad] [nvarchar](50) NULL,
	CONSTRAINT [PK_PNT_Person] PRIMARY KEY CLUSTERED ([PersonID])
)
GO

CREATE TABLE [dbo].[PNT_PersonDetail] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[Email] [nvarchar](250) NULL,
	[NationalityID] [numeric](18, 0) NULL,
	[Tel] [nvarchar](250) NULL,
	[ScoreOfEachPart] [nvarchar](50) NULL,
	CONSTRAINT [PK_PNT_PersonDetail] PRIMARY KEY CLUSTERED ([PersonID])
)
GO

CREATE TABLE [dbo].[PNT_PersonOther] (
	[PersonID] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_PNT_PersonOther] PRIMARY KEY CLUSTERED ([PersonID])
)
GO

CREATE TABLE [dbo].[PNT_Resign] (
	[Resigndate] [datetime] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[ResignStatus] [int] NULL,
	[ResignTypeID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[PNT_TmpEss] (
	[PersonID] [numeric](18, 0) NULL,
	[ckTmp] [int] NULL,
	[AddUser] [nvarchar](250) NULL,
	[AddDate] [datetime] NULL
)
GO

CREATE TABLE [dbo].[PNT_TranferPerson] (
	[TranferDate] [datetime] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[TranferHead] [float] NULL,
	[TranferFrom] [nvarchar](250) NULL,
	[TranferTo] [nvarchar](250) NULL,
	[TranferStatus] [int] NULL
)
GO

CREATE TABLE [dbo].[PR_Configcompany] (
	[OT1] [float] NULL,
	[OT2] [float] NULL,
	[OT3] [float] NULL,
	[OT4] [float] NULL,
	[OT5] [float] NULL,
	[ID_Company] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[PR_ConfigIncome] (
	[ConfigIncomeID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[IncomeAuto] [nvarchar](250) NULL,
	[IncomeCode] [nvarchar](250) NULL,
	[ID_Company] [numeric](18, 0) NULL,
	[IncomeOT] [float] NULL,
	[IncomeShow] [float] NULL,
	[IncomeCodeFix] [nvarchar](250) NULL,
	[IncomeType] [nvarchar](250) NULL,
	[IncomeFix] [float] NULL,
	[IncomeNameT] [nvarchar](250) NULL,
	[IncomeNameE] [nvarchar](250) NULL,
	[IncomeID] [numeric](18, 0) NULL,
	CONSTRAINT [PK_PR_ConfigIncome] PRIMARY KEY CLUSTERED ([ConfigIncomeID])
)
GO

CREATE TABLE [dbo].[PR_ConfigRound] (
	[ID_Company] [numeric](18, 0) NOT NULL,
	[RoundType] [nvarchar](250) NOT NULL,
	CONSTRAINT [PK_PR_ConfigRound] PRIMARY KEY CLUSTERED ([ID_Company], [RoundType])
)
GO

CREATE TABLE [dbo].[PR_ConfigSetPeriod] (
	[ID_Company] [numeric](18, 0) NOT NULL,
	[SetPeriodYear] [nvarchar](250) NOT NULL,
	[SetPeriodMonth] [nvarchar](250) NOT NULL,
	[SetPeriodPeriod] [nvarchar](250) NOT NULL,
	CONSTRAINT [PK_PR_ConfigSetPeriod] PRIMARY KEY CLUSTERED ([ID_Company], [SetPeriodYear], [SetPeriodMonth], [SetPeriodPeriod])
)
GO

CREATE TABLE [dbo].[PRT_AMount] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[AmountYear] [int] NOT NULL,
	[AmountMonth] [int] NOT NULL,
	[AmountPeriod] [int] NOT NULL,
	[IncomeAuto] [nvarchar](250) NOT NULL,
	[Amountmoney] [numeric](18, 2) NULL,
	[BackPay] [float] NULL,
	CONSTRAINT [PK_PRT_AMount] PRIMARY KEY CLUSTERED ([PersonID], [AmountYear], [AmountMonth], [AmountPeriod], [IncomeAuto])
)
GO

CREATE TABLE [dbo].[PRT_AmountFix] (
	[AmountMoney] [numeric](18, 2) NULL,
	[IncomeAuto] [nvarchar](250) NOT NULL,
	[PersonID] [numeric](18, 0) NOT NULL,
	[PeriodTotal] [numeric](18, 2) NULL,
	CONSTRAINT [PK_PRT_AmountFix] PRIMARY KEY CLUSTERED ([PersonID], [IncomeAuto])
)
GO

CREATE TABLE [dbo].[PRT_DataPay] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[Period] [int] NULL,
	[HourMProcess] [float] NULL,
	[MonthProcessOT] [float] NULL,
	[HourMProcessOT] [float] NULL,
	[Period1] [bit] NULL,
	[Period2] [bit] NULL,
	[Period3] [bit] NULL,
	[Period4] [bit] NULL,
	[Period5] [bit] NULL,
	[PeriodSP] [bit] NULL,
	CONSTRAINT [PK_PRT_DataPay] PRIMARY KEY CLUSTERED ([PersonID])
)
GO

CREATE TABLE [dbo].[PRT_Payment] (
	[PersonID] [numeric](18, 0) NULL,
	[payYear] [nvarchar](250) NULL,
	[PayMonth] [nvarchar](250) NULL,
	[PayPeriod] [nvarchar](250) NULL,
	[IncomeAuto] [nvarchar](250) NULL,
	[Amount] [numeric](18, 2) NULL,
	[Salary] [float] NULL,
	[ChkTax] [int] NULL,
	[ChkSSF] [int] NULL,
	[ChkPF] [int] NULL,
	[Cmb1NameT] [nvarchar](100) NULL,
	[Cmb2NameT] [nvarchar](100) NULL,
	[Cmb3NameT] [nvarchar](100) NULL,
	[Cmb4NameT] [nvarchar](100) NULL,
	[Cmb5NameT] [nvarchar](100) NULL,
	[Cmb6NameT] [nvarchar](100) NULL,
	[PositionNameT] [nvarchar](50) NULL,
	[Cmb1Code] [nvarchar](250) NULL,
	[Cmb2Code] [nvarchar](50) NULL,
	[Cmb3Code] [nvarchar](250) NULL,
	[Cmb4Code] [nvarchar](250) NULL,
	[Cmb5Code] [nvarchar](50) NULL,
	[Cmb6Code] [nvarchar](50) NULL,
	[PositionCode] [nvarchar](250) NULL,
	[NoTawi50] [float] NULL,
	[Chk20] [int] NULL
)
GO

CREATE TABLE [dbo].[PRT_Payment_Temp] (
	[PersonID] [numeric](18, 0) NULL,
	[PayPeriod] [nvarchar](250) NULL,
	[PayMonth] [nvarchar](250) NULL,
	[PayYear] [nvarchar](250) NULL,
	[IncomeAuto] [nvarchar](250) NULL,
	[Amount] [numeric](18, 2) NULL,
	[Amountbefore] [numeric](18, 2) NULL,
	[EditDate] [datetime] NULL,
	[PersonEdit] [float] NULL,
	[ComName] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[PRT_TimeSheet] (
	[PersonID] [numeric](18, 0) NULL,
	[TSYear] [varchar](4) NULL,
	[TSMonth] [varchar](4) NULL,
	[TSPeriod] [varchar](4) NULL,
	[WorkD] [float] NULL,
	[WorkH] [float] NULL,
	[WorkM] [float] NULL,
	[WorkB] [float] NULL,
	[WorkHoliday] [float] NULL,
	[WorkDec] [float] NULL,
	[HoliDayNoPay] [float] NULL,
	[HoliDayPay] [float] NULL,
	[AbsentD] [float] NULL,
	[AbsentH] [float] NULL,
	[AbsentM] [float] NULL,
	[AbsentB] [float] NULL,
	[LeaveID] [numeric](18, 0) NULL,
	[LeaveIH] [float] NULL,
	[LeaveIM] [float] NULL,
	[LeaveIB] [float] NULL,
	[LeaveDD] [float] NULL,
	[LeaveDH] [float] NULL,
	[LeaveDM] [float] NULL,
	[LeaveDB] [float] NULL,
	[LateH] [float] NULL,
	[LateM] [int] NULL,
	[LateB] [float] NULL,
	[EarlyH] [float] NULL,
	[EarlyM] [float] NULL,
	[EarlyB] [float] NULL,
	[OT1H] [int] NULL,
	[OT1M] [float] NULL,
	[OT1B] [float] NULL,
	[OT2H] [int] NULL,
	[OT2M] [float] NULL,
	[OT2B] [float] NULL,
	[OT3H] [int] NULL,
	[OT3M] [float] NULL,
	[OT3B] [float] NULL,
	[OT4H] [int] NULL,
	[OT4M] [float] NULL,
	[OT4B] [float] NULL,
	[OT5H] [int] NULL,
	[OT5M] [float] NULL,
	[OT5B] [float] NULL,
	[OT6B] [float] NULL,
	[ShiftN] [float] NULL,
	[ShiftOT] [float] NULL,
	[ShiftOVOT] [float] NULL,
	[FoodN] [float] NULL,
	[FoodOT] [float] NULL,
	[FoodOVOT] [float] NULL,
	[Special1] [float] NULL,
	[Special2] [float] NULL,
	[Special3] [float] NULL,
	[Special4] [float] NULL,
	[StatusType] [int] NULL,
	[OT6H] [float] NULL,
	[OT6M] [float] NULL,
	[OT1N_H] [float] NULL,
	[OT1N_M] [float] NULL,
	[OT1N_B] [float] NULL,
	[OT2N_H] [float] NULL,
	[OT2N_M] [float] NULL,
	[OT2N_B] [float] NULL,
	[OT3N_H] [float] NULL,
	[OT3N_M] [float] NULL,
	[OT3N_B] [float] NULL,
	[OT4N_H] [float] NULL,
	[OT4N_M] [float] NULL,
	[OT4N_B] [float] NULL,
	[OT5N_H] [float] NULL,
	[OT5N_M] [float] NULL,
	[OT5N_B] [float] NULL,
	[OT6N_H] [float] NULL,
	[OT6N_M] [float] NULL,
	[OT6N_B] [float] NULL,
	[OT1WH_H] [float] NULL,
	[OT1WH_M] [nvarchar](250) NULL,
	[OT1WH_B] [nvarchar](250) NULL,
	[OT2WH_H] [float] NULL,
	[OT2WH_M] [nvarchar](250) NULL,
	[OT2WH_B] [nvarchar](250) NULL,
	[OT3WH_H] [float] NULL,
	[OT3WH_M] [nvarchar](250) NULL,
	[OT3WH_B] [nvarchar](250) NULL,
	[OT4WH_H] [float] NULL,
	[OT4WH_M] [nvarchar](250) NULL,
	[OT4WH_B] [nvarchar](250) NULL,
	[OT5WH_H] [float] NULL,
	[OT5WH_M] [nvarchar](250) NULL,
	[OT5WH_B] [nvarchar](250) NULL,
	[OT6WH_H] [float] NULL,
	[OT6WH_M] [nvarchar](250) NULL,
	[OT6WH_B] [nvarchar](250) NULL,
	[OT1H_H] [float] NULL,
	[OT1H_M] [nvarchar](250) NULL,
	[OT1H_B] [nvarchar](250) NULL,
	[OT2H_H] [float] NULL,
	[OT2H_M] [nvarchar](250) NULL,
	[OT2H_B] [nvarchar](250) NULL,
	[OT3H_H] [float] NULL,
	[OT3H_M] [nvarchar](250) NULL,
	[OT3H_B] [nvarchar](250) NULL,
	[OT4H_H] [float] NULL,
	[OT4H_M] [nvarchar](250) NULL,
	[OT4H_B] [nvarchar](250) NULL,
	[OT5H_H] [float] NULL,
	[OT5H_M] [nvarchar](250) NULL,
	[OT5H_B] [nvarchar](250) NULL,
	[OT6H_H] [float] NULL,
	[OT6H_M] [nvarchar](250) NULL,
	[OT6H_B] [nvarchar](250) NULL,
	[SDate] [datetime] NULL,
	[TDate] [nvarchar](200) NULL,
	[OTTDK_03H] [float] NULL,
	[OTTDK_03M] [nvarchar](250) NULL,
	[OTTDK_05H] [float] NULL,
	[OTTDK_05M] [nvarchar](250) NULL,
	[SDateOT] [datetime] NULL,
	[TDateOT] [datetime] NULL,
	[L1] [int] NULL,
	[L2] [int] NULL,
	[L3] [int] NULL,
	[L4] [int] NULL,
	[L5] [int] NULL,
	[L6] [int] NULL,
	[L7] [varchar](50) NULL,
	[L8] [varchar](50) NULL,
	[L9] [varchar](50) NULL,
	[L10] [varchar](50) NULL,
	[L11] [int] NULL,
	[L12] [int] NULL,
	[L13] [int] NULL,
	[L14] [int] NULL,
	[L15] [int] NULL,
	[L16] [int] NULL,
	[L17] [int] NULL,
	[L18] [int] NULL,
	[L19] [int] NULL,
	[L20] [int] NULL,
	[Start_EndDate] [varchar](20) NULL,
	[SummerLeave] [varchar](20) NULL,
	[SumABS] [varchar](20) NULL,
	[Brilanix_MLI] [varchar](20) NULL,
	[Brilanix_MLD] [varchar](20) NULL
)
GO

CREATE TABLE [dbo].[SKIM_Branch] (
	[BranchID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[BrachCode] [nvarchar](50) NULL,
	[BranchName] [nvarchar](250) NULL,
	CONSTRAINT [PK_SKIM_Branch] PRIMARY KEY CLUSTERED ([BranchID])
)
GO

CREATE TABLE [dbo].[SKIM_Position_incom] (
	[PositionID] [numeric](18, 0) NULL,
	[BranchID] [numeric](18, 0) NULL,
	[Food] [int] NULL,
	[Distance] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[SKIP_Job] (
	[JobID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[PersonID_CarIn] [numeric](18, 0) NULL,
	[BranchID] [numeric](18, 0) NULL,
	[chkStatus] [int] NULL,
	[DateEnd] [datetime] NULL,
	[DateStart] [datetime] NULL,
	[TimeStart] [nvarchar](250) NULL,
	[TimeOutBranch] [float] NULL,
	[PersonID_CarOut] [numeric](18, 0) NULL,
	[TimeEnd] [nvarchar](250) NULL,
	CONSTRAINT [PK_SKIP_Job] PRIMARY KEY CLUSTERED ([JobID])
)
GO

CREATE TABLE [dbo].[SKIP_Job_ByEmp] (
	[PersonID] [numeric](18, 0) NULL,
	[Date_] [datetime] NULL,
	[Time_Start] [nvarchar](250) NULL,
	[Memo] [varchar](600) NULL,
	[Time_End] [nvarchar](250) NULL,
	[BranchID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[SKIP_Job_Work] (
	[PersonID] [numeric](18, 0) NULL,
	[JobID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[SKIP_JobLogin] (
	[hostname] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[TAM_ApprovCmb] (
	[cmbid] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TAM_ApproveAllowanceCmb] (
	[cmbid] [numeric](18, 0) NOT NULL,
	[groupid] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_TAM_ApproveAllowanceCmb] PRIMARY KEY CLUSTERED ([cmbid], [groupid])
)
GO

CREATE TABLE [dbo].[TAM_ApproveAllowanceGroup] (
	[groupid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[companyid] [numeric](18, 0) NULL,
	[groupcode] [varchar](50) NULL,
	[personid1] [numeric](18, 0) NULL,
	[personid2] [numeric](18, 0) NULL,
	[personid3] [numeric](18, 0) NULL,
	[personid4] [numeric](18, 0) NULL,
	[personid5] [numeric](18, 0) NULL,
	[personid6] [numeric](18, 0) NULL,
	CONSTRAINT [PK_TAM_ApproveAllowanceGroup] PRIMARY KEY CLUSTERED ([groupid])
)
GO

CREATE TABLE [dbo].[TAM_ApproveTrainningCmb] (
	[cmbid] [numeric](18, 0) NOT NULL,
	[groupid] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_TAM_ApproveTrainningCmb] PRIMARY KEY CLUSTERED ([cmbid], [groupid])
)
GO

CREATE TABLE [dbo].[TAM_ApproveTrainningGroup] (
	[groupid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[companyid] [numeric](18, 0) NULL,
	[groupcode] [varchar](50) NULL,
	[personid1] [numeric](18, 0) NULL,
	[personid2] [numeric](18, 0) NULL,
	[personid3] [numeric](18, 0) NULL,
	[personid4] [numeric](18, 0) NULL,
	[personid5] [numeric](18, 0) NULL,
	[personid6] [numeric](18, 0) NULL,
	CONSTRAINT [PK_TAM_ApproveTrainningGroup] PRIMARY KEY CLUSTERED ([groupid])
)
GO

CREATE TABLE [dbo].[TAM_ApproveWelfareCmb] (
	[cmbid] [numeric](18, 0) NOT NULL,
	[groupid] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_TAM_ApproveWelfareCmb] PRIMARY KEY CLUSTERED ([cmbid], [groupid])
)
GO

CREATE TABLE [dbo].[TAM_ApproveWelfareGroup] (
	[groupid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[companyid] [numeric](18, 0) NULL,
	[groupcode] [varchar](50) NULL,
	[personid1] [numeric](18, 0) NULL,
	[personid2] [numeric](18, 0) NULL,
	[personid3] [numeric](18, 0) NULL,
	[personid4] [numeric](18, 0) NULL,
	[personid5] [numeric](18, 0) NULL,
	[personid6] [numeric](18, 0) NULL,
	CONSTRAINT [PK_TAM_ApproveWelfareGroup] PRIMARY KEY CLUSTERED ([groupid])
)
GO

CREATE TABLE [dbo].[TAM_BenifitJALTELIX] (
	[CheckCase] [nvarchar](250) NOT NULL,
	[MasterBenifitJALTELIX] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_BenifitJALTELIX] PRIMARY KEY CLUSTERED ([CheckCase])
)
GO

CREATE TABLE [dbo].[TAM_ConfigHospital] (
	[ID_Company] [numeric](18, 0) NULL,
	[Ck_CoutdaySp] [int] NULL,
	[CodeFood1] [nvarchar](50) NULL,
	[CodeFood2] [nvarchar](50) NULL,
	[CodeFood3] [nvarchar](50) NULL,
	[CodeFood4] [nvarchar](50) NULL,
	[CodeFood5] [nvarchar](50) NULL,
	[CodeFood6] [nvarchar](50) NULL,
	[NameFood1] [nvarchar](250) NULL,
	[NameFood2] [nvarchar](250) NULL,
	[NameFood3] [nvarchar](250) NULL,
	[NameFood4] [nvarchar](250) NULL,
	[NameFood5] [nvarchar](250) NULL,
	[NameFood6] [nvarchar](250) NULL,
	[Ck_CoutdaySp1] [int] NULL,
	[Ck_CoutdaySp2] [int] NULL,
	[Ck_CoutdaySp3] [int] NULL,
	[Ck_CoutdaySp4] [int] NULL,
	[Ck_CoutdaySp5] [int] NULL,
	[Ck_CoutdaySp6] [int] NULL
)
GO

CREATE TABLE [dbo].[TAM_ConfigKIM] (
	[IDcompany] [numeric](18, 0) NOT NULL,
	[Shift1] [nvarchar](250) NULL,
	[Level1] [nvarchar](250) NULL,
	[Shift2] [nvarchar](250) NULL,
	[Level2] [nvarchar](250) NULL,
	[Level3] [nvarchar](250) NULL,
	[PathFile1] [nvarchar](250) NULL,
	[PathFile2] [nvarchar](250) NULL,
	[PathImportLeave] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_ConfigKIM] PRIMARY KEY CLUSTERED ([IDcompany])
)
GO

CREATE TABLE [dbo].[TAM_ConfigLeave] (
	[ID_Company] [numeric](18, 0) NOT NULL,
	[ID_Leave] [numeric](18, 0) NOT NULL,
	[Leave_Level] [int] NOT NULL,
	[Ck_onlyLeave] [int] NULL,
	[LeaveLevel] [float] NULL,
	[LeaveD] [varchar](10) NULL,
	[LeaveH] [float] NULL,
	[LeaveM] [nvarchar](250) NULL,
	[HperUser] [varchar](5) NULL,
	[TypeProcessSalary] [nvarchar](250) NULL,
	[PersonCode] [nvarchar](50) NULL,
	[OldSummer] [nvarchar](50) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[UserSumer] [nvarchar](50) NULL,
	[MoveSummer] [nvarchar](50) NULL,
	[Old_Annal_D] [float] NULL,
	[Old_Annal_H] [float] NULL,
	[Old_Annal_M] [float] NULL,
	[Dec_] [nvarchar](250) NULL,
	[LAll] [nvarchar](250) NULL,
	[Year_Annal] [varchar](5) NULL,
	[NewSummer] [float] NULL,
	[New_Annal_D] [int] NULL,
	[New_Annal_H] [int] NULL,
	[New_Annal_M] [int] NULL,
	[Move_Annal_D] [int] NULL,
	[Move_Annal_H] [int] NULL,
	[Move_Annal_M] [int] NULL,
	[New_Annal_AVG] [float] NULL,
	[Y_] [int] NULL,
	[CutL1] [varchar](10) NULL,
	[StartDate] [datetime] NULL,
	CONSTRAINT [PK_TAM_ConfigLeave] PRIMARY KEY CLUSTERED ([ID_Company], [ID_Leave], [Leave_Level])
)
GO

CREATE TABLE [dbo].[TAM_ConfigProcessAuto] (
	[CountDay] [float] NULL
)
GO

CREATE TABLE [dbo].[TAM_ConfigProgramTime] (
	[Type_Process] [float] NULL,
	[KeyCode] [nvarchar](250) NULL,
	[RegisterLockKey] [varchar](100) NULL,
	[ShowAllCompany] [bit] NULL,
	[PasswordExpire] [bit] NULL,
	[PasswordExpireDay] [tinyint] NULL,
	[PasswordStrong] [bit] NULL,
	[PasswordStrongChar] [tinyint] NULL,
	[PasswordStrongSpecialChar] [tinyint] NULL,
	[PasswordLock] [bit] NULL,
	[PasswordLockTime] [tinyint] NULL,
	[AdminCanDeleteApproveOT] [bit] NULL,
	[AdminCanDeleteApproveInOut] [bit] NULL,
	[AdminCanEditApproveOT] [bit] NULL,
	[PasswordGenerateBy] [int] NULL,
	[AdminCanAddOtForEmployee] [bit] NULL,
	[AdminCanAddLeaveForEmployee] [bit] NULL,
	[TrainingCareerPath] [bit] NULL,
	[PasswordNotDuplicate] [bit] NULL,
	[Ck_EWH] [bit] NULL,
	[Ck_ShowHreal] [bit] NULL,
	[Ck_ShowTypeLeave21OT] [bit] NULL,
	[Ck_ShowLeaveNo4CaseHotel] [bit] NULL,
	[Ck_ShowType_SP] [bit] NULL
)
GO

CREATE TABLE [dbo].[TAM_ConfigSummer] (
	[ID_Company] [numeric](18, 0) NULL,
	[sum1] [nvarchar](100) NULL,
	[sum2] [nvarchar](100) NULL,
	[sum3] [nvarchar](100) NULL,
	[sum4] [nvarchar](100) NULL,
	[sum5] [nvarchar](100) NULL,
	[sum6] [nvarchar](100) NULL,
	[sum7] [nvarchar](100) NULL,
	[sum8] [nvarchar](100) NULL,
	[sum9] [nvarchar](100) NULL,
	[ckTypeDay] [bit] NULL
)
GO

CREATE TABLE [dbo].[TAM_CutTime] (
	[ID_CutTime] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[CutOT] [nvarchar](250) NULL,
	[_D] [nvarchar](250) NULL,
	[CutOT_A] [nvarchar](250) NULL,
	[CutOT_B] [nvarchar](250) NULL,
	[Ck_FirstLate] [bit] NULL,
	[ckOverLateTime] [bit] NULL,
	[OverLateTime] [float] NULL,
	[CkLate_To_Abs] [int] NULL,
	[Late_absHour] [float] NULL,
	[ck_NoCountLate] [bit] NULL,
	[ck_CutLateD] [bit] NULL,
	[CutLate1_D] [nvarchar](50) NULL,
	[CutLate2_D] [nvarchar](50) NULL,
	[CutLate3_D] [nvarchar](50) NULL,
	[CutLate4_D] [nvarchar](50) NULL,
	[CutLate5_D] [nvarchar](50) NULL,
	[CutLate6_D] [nvarchar](50) NULL,
	[CutLate7_D] [nvarchar](50) NULL,
	[CutLate8_D] [nvarchar](50) NULL,
	[Ck_CutLateP] [bit] NULL,
	[CutLate1_P] [nvarchar](50) NULL,
	[CutLate2_P] [nvarchar](50) NULL,
	[CutLate3_P] [nvarchar](50) NULL,
	[CutLate4_P] [nvarchar](50) NULL,
	[CutLate5_P] [nvarchar](50) NULL,
	[CutLate6_P] [nvarchar](50) NULL,
	[CutLate7_P] [nvarchar](50) NULL,
	[CutLate8_P] [nvarchar](50) NULL,
	[CkCountLate_P] [bit] NULL,
	[Cklate_TimeorMoney] [bit] NULL,
	[CountLate1_P] [nvarchar](50) NULL,
	[CountLate2_P] [nvarchar](50) NULL,
	[CountLate3_P] [nvarchar](50) NULL,
	[CountLate4_P] [nvarchar](50) NULL,
	[CountLate5_P] [nvarchar](50) NULL,
	[CountLate6_P] [nvarchar](50) NULL,
	[CountLate7_P] [nvarchar](50) NULL,
	[CountLate8_P] [nvarchar](50) NULL,
	[CkLateToPayroll] [bit] NULL,
	[ck_CutLate] [bit] NULL,
	[ck_CutBeforce] [bit] NULL,
	[ckOverBeforce] [bit] NULL,
	[OverBeforce] [float] NULL,
	[ckBeforce_To_Abs] [int] NULL,
	[Beforce_AbsHour] [float] NULL,
	[ck_NoCountBeforce] [bit] NULL,
	[ck_CutBeforceD] [bit] NULL,
	[CutBeforce1_D] [nvarchar](50) NULL,
	[CutBeforce2_D] [nvarchar](50) NULL,
	[CutBeforce3_D] [nvarchar](50) NULL,
	[CutBeforce4_D] [nvarchar](50) NULL,
	[CutBeforce5_D] [nvarchar](50) NULL,
	[CutBeforce6_D] [nvarchar](50) NULL,
	[CutBeforce7_D] [nvarchar](50) NULL,
	[CutBeforce8_D] [nvarchar](50) NULL,
	[Ck_CutBeforceP] [bit] NULL,
	[CutBeforce1_P] [nvarchar](50) NULL,
	[CutBeforce2_P] [nvarchar](50) NULL,
	[CutBeforce3_P] [nvarchar](50) NULL,
	[CutBeforce4_P] [nvarchar](50) NULL,
	[CutBeforce5_P] [nvarchar](50) NULL,
	[CutBeforce6_P] [nvarchar](50) NULL,
	[CutBeforce7_P] [nvarchar](50) NULL,
	[CutBeforce8_P] [nvarchar](50) NULL,
	[ckCountBeforceP] [int] NULL,
	[ckBeforce_TimeorMoney] [bit] NULL,
	[CountBeforce1_P] [nvarchar](50) NULL,
	[CountBeforce2_P] [nvarchar](50) NULL,
	[CountBeforce3_P] [nvarchar](50) NULL,
	[CountBeforce4_P] [nvarchar](50) NULL,
	[CountBeforce5_P] [nvarchar](50) NULL,
	[CountBeforce6_P] [nvarchar](50) NULL,
	[CountBeforce7_P] [nvarchar](50) NULL,
	[CountBeforce8_P] [nvarchar](50) NULL,
	[Ck_CutOT] [bit] NULL,
	[Ck_CutAllTimeOT] [bit] NULL,
	[CutOT1_D] [nvarchar](50) NULL,
	[CutOT2_D] [nvarchar](50) NULL,
	[CutOT3_D] [nvarchar](50) NULL,
	[CutOT4_D] [nvarchar](50) NULL,
	[CutOT5_D] [nvarchar](50) NULL,
	[CutOT6_D] [nvarchar](50) NULL,
	[CutOT7_D] [nvarchar](50) NULL,
	[CutOT8_D] [nvarchar](50) NULL,
	[CkBeforceToPayroll] [bit] NULL,
	[ck_ProcessOTAll] [bit] NULL,
	[CutOT9_D] [nvarchar](50) NULL,
	[CutOT10_D] [nvarchar](50) NULL,
	[CutOT11_D] [nvarchar](50) NULL,
	[CutOT12_D] [nvarchar](50) NULL,
	[CutOT1_P] [nvarchar](50) NULL,
	[CutOT2_P] [nvarchar](50) NULL,
	[CutOT3_P] [nvarchar](50) NULL,
	[CutOT4_P] [nvarchar](50) NULL,
	[CutOT5_P] [nvarchar](50) NULL,
	[CutOT6_P] [nvarchar](50) NULL,
	[CutOT7_P] [nvarchar](50) NULL,
	[CutOT8_P] [nvarchar](50) NULL,
	[CutOT9_P] [nvarchar](50) NULL,
	[CutOT10_P] [nvarchar](50) NULL,
	[CutOT11_P] [nvarchar](50) NULL,
	[CutOT12_P] [nvarchar](50) NULL,
	[CutLate21_D] [nvarchar](50) NULL,
	[CutLate22_D] [nvarchar](50) NULL,
	[CutLate23_D] [nvarchar](50) NULL,
	[CutLate24_D] [nvarchar](50) NULL,
	[CutLate25_D] [nvarchar](50) NULL,
	[CutLate26_D] [nvarchar](50) NULL,
	[CutLate27_D] [nvarchar](50) NULL,
	[CutLate28_D] [nvarchar](50) NULL,
	[Cut2OT1_D] [nvarchar](50) NULL,
	[Cut2OT2_D] [nvarchar](50) NULL,
	[Cut2OT3_D] [nvarchar](50) NULL,
	[Cut2OT4_D] [nvarchar](50) NULL,
	[Cut2OT5_D] [nvarchar](50) NULL,
	[Cut2OT6_D] [nvarchar](50) NULL,
	[Cut2OT7_D] [nvarchar](50) NULL,
	[Cut2OT8_D] [nvarchar](50) NULL,
	[Cut2OT9_D] [nvarchar](50) NULL,
	[Cut2OT10_D] [nvarchar](50) NULL,
	[Cut2OT11_D] [nvarchar](50) NULL,
	[Cut2OT12_D] [nvarchar](50) NULL,
	[CutOT_A1] [nvarchar](50) NULL,
	[CutOT_A2] [nvarchar](50) NULL,
	[CutOT_A3] [nvarchar](50) NULL,
	[CutOT_A4] [nvarchar](50) NULL,
	[CutOT_A5] [nvarchar](50) NULL,
	[CutOT_A6] [nvarchar](50) NULL,
	[CutOT_A7] [nvarchar](50) NULL,
	[CutOT_A8] [nvarchar](50) NULL,
	[CutOT_A9] [nvarchar](50) NULL,
	[CutOT_A10] [nvarchar](50) NULL,
	[CutOT_A11] [nvarchar](50) NULL,
	[CutOT_A12] [nvarchar](50) NULL,
	[CutOT_B1] [nvarchar](50) NULL,
	[CutOT_B2] [nvarchar](50) NULL,
	[CutOT_B3] [nvarchar](50) NULL,
	[CutOT_B4] [nvarchar](50) NULL,
	[CutOT_B5] [nvarchar](50) NULL,
	[CutOT_B6] [nvarchar](50) NULL,
	[CutOT_B7] [nvarchar](50) NULL,
	[CutOT_B8] [nvarchar](50) NULL,
	[CutOT_B9] [nvarchar](50) NULL,
	[CutOT_B10] [nvarchar](50) NULL,
	[CutOT_B11] [nvarchar](50) NULL,
	[CutOT_B12] [nvarchar](50) NULL,
	[ID_Company] [numeric](18, 0) NULL,
	[_P] [nvarchar](250) NULL,
	[CutLate2] [nvarchar](250) NULL,
	[Cut2OT] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_CutTime] PRIMARY KEY CLUSTERED ([ID_CutTime])
)
GO

CREATE TABLE [dbo].[TAM_GroupReport] (
	[ID_Company] [numeric](18, 0) NOT NULL,
	[Group1] [nvarchar](250) NOT NULL,
	[Group2] [nvarchar](250) NOT NULL,
	[Group3] [nvarchar](250) NULL,
	[P_Name] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_GroupReport] PRIMARY KEY CLUSTERED ([ID_Company], [Group1], [Group2])
)
GO

CREATE TABLE [dbo].[TAM_Holiday] (
	[Holiday_Note] [nvarchar](250) NULL,
	[ID_PlateHoliday] [numeric](18, 0) NOT NULL,
	[ID_Company] [numeric](18, 0) NOT NULL,
	[Holiday_Date] [datetime] NOT NULL,
	[typeHoliday] [float] NULL,
	CONSTRAINT [PK_TAM_Holiday] PRIMARY KEY CLUSTERED ([ID_Company], [ID_PlateHoliday], [Holiday_Date])
)
GO

CREATE TABLE [dbo].[TAM_JobOT] (
	[ID_JobOT] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[approvepersonid1] [numeric](18, 0) NULL,
	[approvepersonid2] [numeric](18, 0) NULL,
	[id_Company] [numeric](18, 0) NULL,
	[Job_Name] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_JobOT] PRIMARY KEY CLUSTERED ([ID_JobOT])
)
GO

CREATE TABLE [dbo].[TAM_Leave] (
	[ID_Leave] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[ckLeaveAll] [int] NULL,
	[Leave_NameT] [nvarchar](250) NULL,
	[Leave_NameE] [nvarchar](250) NULL,
	[Leave_Code] [nvarchar](250) NULL,
	[ckShowLeavType] [int] NULL,
	[ccName] [nvarchar](250) NULL,
	[CkLeaveNopay] [bit] NULL,
	CONSTRAINT [PK_TAM_Leave] PRIMARY KEY CLUSTERED ([ID_Leave])
)
GO

CREATE TABLE [dbo].[TAM_Machine] (
	[ID_Machine] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[MachinePic] [image] NULL,
	[Name_Machine] [nvarchar](250) NULL,
	[S_IDCard] [nvarchar](50) NULL,
	[E_IDCard] [nvarchar](50) NULL,
	[S_Date] [int] NULL,
	[E_Date] [int] NULL,
	[S_Month] [int] NULL,
	[E_Month] [int] NULL,
	[S_Year] [int] NULL,
	[E_Year] [int] NULL,
	[S_Hour] [float] NULL,
	[E_Hour] [float] NULL,
	[S_Minute] [float] NULL,
	[E_Minute] [float] NULL,
	[S_MavhineNo] [nvarchar](50) NULL,
	[E_MavhineNo] [nvarchar](50) NULL,
	[S_AddMemo] [nvarchar](250) NULL,
	[E_AddMemo] [nvarchar](250) NULL,
	[Path_File] [nvarchar](250) NULL,
	[MachineMeno] [nvarchar](500) NULL,
	CONSTRAINT [PK_TAM_Machine] PRIMARY KEY CLUSTERED ([ID_Machine])
)
GO

CREATE TABLE [dbo].[TAM_Melrorel_SETOT] (
	[CM1] [nvarchar](250) NOT NULL,
	[CM2] [nvarchar](250) NOT NULL,
	[CM3] [nvarchar](100) NOT NULL,
	[CM4] [nvarchar](100) NOT NULL,
	[PositionID] [numeric](18, 0) NOT NULL,
	[OTRate] [numeric](18, 2) NULL,
	[CM5] [nvarchar](100) NULL,
	[Cmb1ID] [numeric](18, 0) NULL,
	[Cmb2ID] [numeric](18, 0) NULL,
	[Cmb3ID] [numeric](18, 0) NULL,
	[Cmb4ID] [numeric](18, 0) NULL,
	CONSTRAINT [PK_TAM_Melrorel_SETOT] PRIMARY KEY CLUSTERED ([CM1], [CM2], [CM3], [CM4], [PositionID])
)
GO

CREATE TABLE [dbo].[TAM_PlateHoliday] (
	[ID_PlateHoliday] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[NamePlateHoliday] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_PlateHoliday] PRIMARY KEY CLUSTERED ([ID_PlateHoliday])
)
GO

CREATE TABLE [dbo].[TAM_PrinenoSP2] (
	[ID_Company] [numeric](18, 0) NULL,
	[A] [nvarchar](250) NULL,
	[B] [float] NULL,
	[C] [float] NULL
)
GO

CREATE TABLE [dbo].[TAM_SetDiligent] (
	[ID_Company] [numeric](18, 0) NULL,
	[Diligent_Name] [nvarchar](250) NULL,
	[ID_Diligent] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Diligent_Type] [varchar](2) NULL,
	[Diligent_B1] [float] NULL,
	[Diligent_B2] [float] NULL,
	[Diligent_B3] [float] NULL,
	[Diligent_B4] [float] NULL,
	[Diligent_B5] [float] NULL,
	[Diligent_B6] [float] NULL,
	[Diligent_B7] [float] NULL,
	[Diligent_B8] [float] NULL,
	[Diligent_B9] [float] NULL,
	[Diligent_B10] [float] NULL,
	[Diligent_B11] [float] NULL,
	[Diligent_B12] [float] NULL,
	[ck_L1] [bit] NULL,
	[ck_L2] [bit] NULL,
	[ck_L3] [bit] NULL,
	[ck_L4] [bit] NULL,
	[ck_L5] [bit] NULL,
	[ck_L6] [bit] NULL,
	[ck_L7] [bit] NULL,
	[ck_L8] [bit] NULL,
	[ck_L9] [bit] NULL,
	[ck_L10] [bit] NULL,
	[ck_L11] [bit] NULL,
	[ck_L12] [bit] NULL,
	[ck_L13] [bit] NULL,
	[ck_L14] [bit] NULL,
	[ck_L15] [bit] NULL,
	[ck_L16] [bit] NULL,
	[ck_L17] [bit] NULL,
	[ck_L18] [bit] NULL,
	[ck_L19] [bit] NULL,
	[ck_L20] [bit] NULL,
	[ck_Absent] [bit] NULL,
	[Ck_Early] [bit] NULL,
	[Ck_Earlybreak] [bit] NULL,
	[Ck_Late] [bit] NULL,
	[Ck_Latebreak] [bit] NULL,
	[ck_NoIN] [bit] NULL,
	[Ck_NoInBreak] [bit] NULL,
	[CK_NoOT] [bit] NULL,
	[Ck_NoOut] [bit] NULL,
	[Ck_NoOutBreak] [bit] NULL,
	[Ck_Earlytotalminute] [bit] NULL,
	[Ck_EarlyBreakTotalMinute] [bit] NULL,
	[Ck_LatetotalMinute] [bit] NULL,
	[Ck_LateBreaktotalMinute] [bit] NULL,
	[Absent_B] [float] NULL,
	[NoIN_B] [float] NULL,
	[NoInBreak_B] [float] NULL,
	[NoOut_B] [float] NULL,
	[NoOutBreak_B] [float] NULL,
	[NoOT_B] [float] NULL,
	[Late_B] [float] NULL,
	[Latebreak_B] [float] NULL,
	[Early_B] [float] NULL,
	[Earlybreak_B] [float] NULL,
	[LatetotalMinute_B] [numeric](18, 2) NULL,
	[LateBreaktotalMinute_B] [numeric](18, 2) NULL,
	[Earlytotalminute_B] [numeric](18, 2) NULL,
	[EarlyBreakTotalMinute_B] [numeric](18, 2) NULL,
	[L1_B] [float] NULL,
	[L2_B] [float] NULL,
	[L3_B] [float] NULL,
	[L4_B] [float] NULL,
	[L5_B] [float] NULL,
	[L6_B] [float] NULL,
	[L7_B] [float] NULL,
	[L8_B] [float] NULL,
	[L9_B] [float] NULL,
	[L10_B] [float] NULL,
	[L11_B] [float] NULL,
	[L12_B] [float] NULL,
	[L13_B] [float] NULL,
	[L14_B] [float] NULL,
	[L15_B] [float] NULL,
	[L16_B] [float] NULL,
	[L17_B] [float] NULL,
	[L18_B] [float] NULL,
	[L19_B] [float] NULL,
	[L20_B] [float] NULL,
	[LimitOT1] [float] NULL,
	[LimitOT2] [float] NULL,
	[LimitOT3] [float] NULL,
	[LimitOT4] [float] NULL,
	[LimitOT5] [float] NULL,
	[Diligent_B21] [float] NULL,
	[Diligent_B22] [float] NULL,
	[Diligent_B23] [float] NULL,
	[Diligent_B24] [float] NULL,
	[Diligent_B25] [float] NULL,
	[Diligent_B26] [float] NULL,
	[Diligent_B27] [float] NULL,
	[Diligent_B28] [float] NULL,
	[Diligent_B29] [float] NULL,
	[Diligent_B210] [float] NULL,
	[Diligent_B211] [float] NULL,
	[Diligent_B212] [float] NULL,
	[CountAddTimeinout] [float] NULL,
	[ManchineNopay] [float] NULL,
	[LimitOT] [nvarchar](250) NULL,
	[L] [float] NULL,
	[_B] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_SetDiligent] PRIMARY KEY CLUSTERED ([ID_Diligent])
)
GO

CREATE TABLE [dbo].[TAM_SETPayMent] (
	[ID_Company] [numeric](18, 0) NOT NULL,
	[Pay_Year] [int] NOT NULL,
	[Pay_Month] [tinyint] NOT NULL,
	[Pay_Period] [int] NOT NULL,
	[Start_Date_D] [datetime] NULL,
	[End_Date_D] [datetime] NULL,
	[Start_OTDate_D] [datetime] NULL,
	[End_OTDate_D] [datetime] NULL,
	[Start_Date_M] [datetime] NULL,
	[End_Date_M] [datetime] NULL,
	[Start_OTDate_M] [datetime] NULL,
	[End_OTDate_M] [datetime] NULL,
	CONSTRAINT [PK_TAM_SETPayMent] PRIMARY KEY CLUSTERED ([ID_Company], [Pay_Year], [Pay_Month], [Pay_Period])
)
GO

CREATE TABLE [dbo].[TAM_SETUPCompany] (
	[ID_SetUpCompany] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[ID_Company] [numeric](18, 0) NULL,
	[SumLeave1] [datetime] NULL,
	[Year_SumHistory] [float] NULL,
	[SumleaveOther] [datetime] NULL,
	[SpPRIROVEXOverOT1] [float] NULL,
	[Sp1_ALNONO] [float] NULL,
	[HP_D] [varchar](10) NULL,
	[HP_M] [varchar](10) NULL,
	[DperMonth] [float] NULL,
	[LockOTinHour] [float] NULL,
	[BaseOTSpecial1] [bit] NULL,
	[BaseOTSpecial2] [bit] NULL,
	[BaseOTSpecial3] [bit] NULL,
	[ckBaseOTOutSpecial1] [bit] NULL,
	[ckBaseOTOutSpecial2] [bit] NULL,
	[ckBaseOTOutSpecial3] [bit] NULL,
	[NotPayleaveHD1] [bit] NULL,
	[NotPayleaveHD2] [bit] NULL,
	[NotPayleaveHD3] [bit] NULL,
	[CkMinute] [int] NULL,
	[Ckp1] [int] NULL,
	[ckP2] [int] NULL,
	[CkHR_AlertWelfare] [int] NULL,
	[CkHR_AlertAllowance] [int] NULL,
	[CkHR_AlertTrainning] [int] NULL,
	[Name_Special1] [nvarchar](250) NULL,
	[Name_Special2] [nvarchar](250) NULL,
	[Name_Special3] [nvarchar](250) NULL,
	[CkH_Special1] [bit] NULL,
	[CkHD_Special1] [bit] NULL,
	[ck_Hosptial] [bit] NULL,
	[ckLeaveDIV2] [bit] NULL,
	[CKSumLateBeforcePeriod] [varchar](1) NULL,
	[CK_NoteLeave] [bit] NULL,
	CONSTRAINT [PK_TAM_SETUPCompany] PRIMARY KEY CLUSTERED ([ID_SetUpCompany])
)
GO

CREATE TABLE [dbo].[TAM_Shift] (
	[ID_Shift] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Shift_Code] [varchar](50) NULL,
	[TimeIn] [nvarchar](5) NULL,
	[TimeOut] [nvarchar](5) NULL,
	[ID_Company] [numeric](18, 0) NULL,
	[Shift_Name] [nvarchar](250) NULL,
	[LateDelinew1] [float] NULL,
	[LateDelinew2] [float] NULL,
	[LateDelinew3] [float] NULL,
	[LateDelinewBD1] [float] NULL,
	[LateDelinewBD2] [float] NULL,
	[LateDelinewBD3] [float] NULL,
	[LateDelinewBM1] [float] NULL,
	[LateDelinewBM2] [float] NULL,
	[LateDelinewBM3] [float] NULL,
	[CK_ViCountShift] [bit] NULL,
	[ShiftCase] [float] NULL,
	[Shift_Type] [bit] NULL,
	[SinceIn] [nvarchar](5) NULL,
	[SinceLate] [nvarchar](5) NULL,
	[TimeBreak_S] [nvarchar](5) NULL,
	[Ck_BeforceTimebreak] [bit] NULL,
	[TimeBreak_E] [nvarchar](5) NULL,
	[Ck_LateTimeBreak] [bit] NULL,
	[Total_break] [nvarchar](5) NULL,
	[Time_to_Shift] [float] NULL,
	[OT_1] [nvarchar](500) NULL,
	[OT_2] [nvarchar](500) NULL,
	[OT_3] [nvarchar](500) NULL,
	[OT_4] [nvarchar](500) NULL,
	[OT_5] [nvarchar](500) NULL,
	[OT_6] [nvarchar](500) NULL,
	[OT_7] [nvarchar](500) NULL,
	[OT_8] [nvarchar](500) NULL,
	[CkLate_N] [bit] NULL,
	[CkBeforce_N] [bit] NULL,
	[N_FoodD] [float] NULL,
	[N_FoodM] [float] NULL,
	[N_ShiftD] [float] NULL,
	[N_ShiftM] [float] NULL,
	[ckLate_OT] [bit] NULL,
	[ckBeforce_OT] [bit] NULL,
	[OT_FoodD] [nvarchar](100) NULL,
	[OT_FoodM] [nvarchar](100) NULL,
	[OT_ShiftD] [nvarchar](100) NULL,
	[OT_ShiftM] [nvarchar](100) NULL,
	[OverOT_Time] [float] NULL,
	[OverTime_FoodD] [nvarchar](100) NULL,
	[OverTime_FoodM] [nvarchar](100) NULL,
	[OverTime_ShiftD] [nvarchar](100) NULL,
	[OverTime_ShiftM] [nvarchar](100) NULL,
	[Special_Minute] [float] NULL,
	[OverTimeSpecialD] [nvarchar](100) NULL,
	[OverTimeSpecialM] [nvarchar](100) NULL,
	[CkMoveLate] [int] NULL,
	[CkMoveBeforce] [int] NULL,
	[SH_1] [float] NULL,
	[SH_2] [float] NULL,
	[CK_LimilOTLow] [int] NULL,
	[LateCutShift] [float] NULL,
	[CanNotRequestOT] [bit] NULL,
	[LamtanOT] [nvarchar](100) NULL,
	[Shift] [nchar](5) NULL,
	[ToTalH] [numeric](18, 2) NULL,
	CONSTRAINT [PK_TAM_Shift] PRIMARY KEY CLUSTERED ([ID_Shift])
)
GO

CREATE TABLE [dbo].[TAM_Shift_LanleNex] (
	[ID_company] [numeric](18, 0) NULL,
	[CMID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TAM_Shifttemplate] (
	[ID_Shifttemplate] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Shifttemplate_Name] [nvarchar](250) NULL,
	[Id_Company] [numeric](18, 0) NULL,
	[PersonPic] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_Shifttemplate] PRIMARY KEY CLUSTERED ([ID_Shifttemplate])
)
GO

CREATE TABLE [dbo].[TAM_ShifttemplateDetail] (
	[ID_Shifttemplate] [numeric](18, 0) NOT NULL,
	[Work_Year] [int] NOT NULL,
	[work_Month] [int] NOT NULL,
	[CKH] [bit] NULL,
	[DS] [nvarchar](250) NULL,
	[Person] [nvarchar](50) NULL,
	[DB] [nvarchar](250) NULL,
	[DS1] [varchar](11) NULL,
	[DS2] [varchar](11) NULL,
	[DS3] [varchar](11) NULL,
	[DS4] [varchar](11) NULL,
	[DS5] [varchar](11) NULL,
	[DS6] [varchar](11) NULL,
	[DS7] [varchar](11) NULL,
	[DS8] [varchar](11) NULL,
	[DS9] [varchar](11) NULL,
	[DS10] [varchar](11) NULL,
	[DS11] [varchar](11) NULL,
	[DS12] [varchar](11) NULL,
	[DS13] [varchar](11) NULL,
	[DS14] [varchar](11) NULL,
	[DS15] [varchar](11) NULL,
	[DS16] [varchar](11) NULL,
	[DS17] [varchar](11) NULL,
	[DS18] [varchar](11) NULL,
	[DS19] [varchar](11) NULL,
	[DS20] [varchar](11) NULL,
	[DS21] [varchar](11) NULL,
	[DS22] [varchar](11) NULL,
	[DS23] [varchar](11) NULL,
	[DS24] [varchar](11) NULL,
	[DS25] [varchar](11) NULL,
	[DS26] [varchar](11) NULL,
	[DS27] [varchar](11) NULL,
	[DS28] [varchar](11) NULL,
	[DS29] [varchar](11) NULL,
	[DS30] [varchar](11) NULL,
	[DS31] [varchar](11) NULL,
	[DB1] [varchar](11) NULL,
	[DB2] [varchar](11) NULL,
	[DB3] [varchar](11) NULL,
	[DB4] [varchar](11) NULL,
	[DB5] [varchar](11) NULL,
	[DB6] [varchar](11) NULL,
	[DB7] [varchar](11) NULL,
	[DB8] [varchar](11) NULL,
	[DB9] [varchar](11) NULL,
	[DB10] [varchar](11) NULL,
	[DB11] [varchar](11) NULL,
	[DB12] [varchar](11) NULL,
	[DB13] [varchar](11) NULL,
	[DB14] [varchar](11) NULL,
	[DB15] [varchar](11) NULL,
	[DB16] [varchar](11) NULL,
	[DB17] [varchar](11) NULL,
	[DB18] [varchar](11) NULL,
	[DB19] [varchar](11) NULL,
	[DB20] [varchar](11) NULL,
	[DB21] [varchar](11) NULL,
	[DB22] [varchar](11) NULL,
	[DB23] [varchar](11) NULL,
	[DB24] [varchar](11) NULL,
	[DB25] [varchar](11) NULL,
	[DB26] [varchar](11) NULL,
	[DB27] [varchar](11) NULL,
	[DB28] [varchar](11) NULL,
	[DB29] [varchar](11) NULL,
	[DB30] [varchar](11) NULL,
	[DB31] [varchar](11) NULL,
	[CKH1] [bit] NULL,
	[CKH2] [bit] NULL,
	[CKH3] [bit] NULL,
	[CKH4] [bit] NULL,
	[CKH5] [bit] NULL,
	[CKH6] [bit] NULL,
	[CKH7] [bit] NULL,
	[CKH8] [bit] NULL,
	[CKH9] [bit] NULL,
	[CKH10] [bit] NULL,
	[CKH11] [bit] NULL,
	[CKH12] [bit] NULL,
	[CKH13] [bit] NULL,
	[CKH14] [bit] NULL,
	[CKH15] [bit] NULL,
	[CKH16] [bit] NULL,
	[CKH17] [bit] NULL,
	[CKH18] [bit] NULL,
	[CKH19] [bit] NULL,
	[CKH20] [bit] NULL,
	[CKH21] [bit] NULL,
	[CKH22] [bit] NULL,
	[CKH23] [bit] NULL,
	[CKH24] [bit] NULL,
	[CKH25] [bit] NULL,
	[CKH26] [bit] NULL,
	[CKH27] [bit] NULL,
	[CKH28] [bit] NULL,
	[CKH29] [bit] NULL,
	[CKH30] [bit] NULL,
	[CKH31] [bit] NULL,
	CONSTRAINT [PK_TAM_ShifttemplateDetail] PRIMARY KEY CLUSTERED ([ID_Shifttemplate], [Work_Year], [work_Month])
)
GO

CREATE TABLE [dbo].[TAM_StatusInout] (
	[ID_SInout] [int] IDENTITY (1, 1) NOT NULL,
	[ckPayShift] [bit] NULL,
	[DetailT] [nvarchar](250) NULL,
	[CkpayDiligent] [int] NULL,
	[DetailE] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_StatusInout] PRIMARY KEY CLUSTERED ([ID_SInout])
)
GO

CREATE TABLE [dbo].[TAM_ThaiHUSue] (
	[CT1] [bit] NULL,
	[CT2] [bit] NULL,
	[CT3] [bit] NULL,
	[CT4] [bit] NULL,
	[CT5] [bit] NULL,
	[CT6] [bit] NULL,
	[CT7] [bit] NULL,
	[CT8] [bit] NULL,
	[CT9] [bit] NULL,
	[CT10] [bit] NULL,
	[CT11] [bit] NULL,
	[CT12] [bit] NULL,
	[CT13] [bit] NULL,
	[CT14] [bit] NULL,
	[CT15] [bit] NULL,
	[CT16] [bit] NULL,
	[CT17] [bit] NULL,
	[CT18] [bit] NULL,
	[CT19] [bit] NULL,
	[CT20] [bit] NULL,
	[id_company] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TAM_TimeDay] (
	[ID_TimeDay] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[LeaveI1] [float] NULL,
	[LeaveD1] [float] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[WorkDay] [datetime] NULL,
	[Special4] [float] NULL,
	[TypeOT] [nvarchar](20) NULL,
	[ShiftInDay_TimeOut] [datetime] NULL,
	[Beforce_TimeOut_Break] [int] NULL,
	[OTHB1] [float] NULL,
	[OTHB2] [float] NULL,
	[OTHB3] [float] NULL,
	[OTHB4] [float] NULL,
	[OTHB5] [float] NULL,
	[OTHB6] [float] NULL,
	[TimeIN] [datetime] NULL,
	[TimeOut] [datetime] NULL,
	[ShiftCode] [nvarchar](20) NULL,
	[LeaveI3] [float] NULL,
	[LeaveD3] [float] NULL,
	[C_Late] [float] NULL,
	[late_timein_cut] [int] NULL,
	[Late_TimeIn] [int] NULL,
	[C_DayAbs_D] [float] NULL,
	[ckNo_TimeIn] [int] NULL,
	[ckNo_TimeOut] [int] NULL,
	[OTH1] [int] NULL,
	[OTH2] [int] NULL,
	[OTH3] [int] NULL,
	[OTH4] [int] NULL,
	[OTH5] [int] NULL,
	[C_DayInc_D] [float] NULL,
	[Beforce_TimeOut] [int] NULL,
	[TLeaveI] [float] NULL,
	[No_ofShift] [varchar](1) NULL,
	[W] [float] NULL,
	[De] [float] NULL,
	[OT] [float] NULL,
	[LeaveI4] [float] NULL,
	[LeaveD4] [float] NULL,
	[Beforce_TimeOut_Cut] [int] NULL,
	[LeaveI] [float] NULL,
	[LeaveD] [varchar](10) NULL,
	[TLeaveD] [float] NULL,
	[OTH6] [int] NULL,
	[Special1] [float] NULL,
	[Type_OT] [float] NULL,
	[fn] [nvarchar](250) NULL,
	[TimeIn_Break] [datetime] NULL,
	[TimeOut_Break] [datetime] NULL,
	[Diligent_B9] [float] NULL,
	[Diligent_B8] [float] NULL,
	[LeaveI2] [float] NULL,
	[LeaveD2] [float] NULL,
	[Special2] [float] NULL,
	[Special3] [float] NULL,
	[OTHB] [float] NULL,
	[Day_Food] [float] NULL,
	[Day_Wages] [float] NULL,
	[Day_FoodOT] [float] NULL,
	[Day_Food_OverOT] [float] NULL,
	[DateS] [datetime] NULL,
	[LateBeforce] [nvarchar](250) NULL,
	[Leave] [bit] NULL,
	[TAM_TimeDay_Pritara] [float] NULL,
	[Late_TimeIn_Break] [int] NULL,
	[ckNo_TimeBreakS] [int] NULL,
	[ckNo_TimeBreakE] [int] NULL,
	[OTH6B] [float] NULL,
	[OTHA1] [float] NULL,
	[OTHA2] [float] NULL,
	[OTHA3] [float] NULL,
	[OTHA4] [float] NULL,
	[OTHA5] [float] NULL,
	[OTHA6] [float] NULL,
	[OTHAB] [float] NULL,
	[OTHBB] [float] NULL,
	[OTHH1] [float] NULL,
	[OTHH2] [float] NULL,
	[OTHH3] [float] NULL,
	[OTHH4] [float] NULL,
	[OTHH5] [float] NULL,
	[OTHH6] [float] NULL,
	[OTHHB] [float] NULL,
	[LeaveI5] [float] NULL,
	[LeaveI6] [float] NULL,
	[LeaveI7] [float] NULL,
	[LeaveI8] [float] NULL,
	[LeaveI9] [float] NULL,
	[LeaveI10] [float] NULL,
	[LeaveI11] [float] NULL,
	[LeaveI12] [float] NULL,
	[LeaveI13] [float] NULL,
	[LeaveI14] [float] NULL,
	[LeaveI15] [float] NULL,
	[LeaveI16] [float] NULL,
	[LeaveI17] [float] NULL,
	[LeaveI18] [float] NULL,
	[LeaveI19] [float] NULL,
	[LeaveI20] [float] NULL,
	[LeaveD5] [float] NULL,
	[LeaveD6] [float] NULL,
	[LeaveD7] [float] NULL,
	[LeaveD8] [float] NULL,
	[LeaveD9] [float] NULL,
	[LeaveD10] [float] NULL,
	[LeaveD11] [float] NULL,
	[LeaveD12] [float] NULL,
	[LeaveD13] [float] NULL,
	[LeaveD14] [float] NULL,
	[LeaveD15] [float] NULL,
	[LeaveD16] [float] NULL,
	[LeaveD17] [float] NULL,
	[LeaveD18] [float] NULL,
	[LeaveD19] [float] NULL,
	[LeaveD20] [float] NULL,
	[ETLeaveD] [nvarchar](250) NULL,
	[ETLeaveI] [nvarchar](250) NULL,
	[Day_WagesOT] [float] NULL,
	[Day_Wages_OverOT] [float] NULL,
	[Day_Special] [float] NULL,
	[Day_Memo] [nvarchar](250) NULL,
	[C_DayH_D] [float] NULL,
	[C_DayInc_S] [nvarchar](50) NULL,
	[C_DayAbs_S] [nvarchar](50) NULL,
	[Ck_Day_Dec] [int] NULL,
	[C_Beforce] [float] NULL,
	[ID_JobOT] [numeric](18, 0) NULL,
	[CKRequestOT] [int] NULL,
	[ckMoveOTTDK] [int] NULL,
	[NoPayDiligentI] [float] NULL,
	[NoPayDiligentO] [float] NULL,
	[Ck_EditRecord] [int] NULL,
	[TimeInsID] [numeric](18, 0) NULL,
	[TimeoutsID] [numeric](18, 0) NULL,
	[TimeBInsID] [numeric](18, 0) NULL,
	[TimeBoutsID] [numeric](18, 0) NULL,
	[Leave_Type] [float] NULL,
	[Day_MemoE] [nvarchar](250) NULL,
	[FnameT] [nvarchar](100) NULL,
	[LnameT] [nvarchar](100) NULL,
	[Code] [nvarchar](250) NULL,
	[NameT] [nvarchar](250) NULL,
	[weekday] [float] NULL,
	[id_Leave] [numeric](18, 0) NULL,
	[tmp_] [nvarchar](250) NULL,
	[DW] [float] NULL,
	[name] [nvarchar](50) NULL,
	[_tmp] [nvarchar](250) NULL,
	[OTB] [bit] NULL,
	[ShiftInDay_TimeIN] [datetime] NULL,
	[Unfinish_Work] [nvarchar](250) NULL,
	[Unfinish_Work_US] [nvarchar](250) NULL,
	[GetTimeLate] [nvarchar](250) NULL,
	[AbsD] [nvarchar](250) NULL,
	[NName] [nvarchar](100) NULL,
	[S_OTH1] [nvarchar](250) NULL,
	[S_OTH2] [nvarchar](250) NULL,
	[S_OTH3] [nvarchar](250) NULL,
	[S_OTH4] [nvarchar](250) NULL,
	[S_OTH5] [nvarchar](250) NULL,
	[S_OTH6] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_TimeDay] PRIMARY KEY CLUSTERED ([ID_TimeDay])
)
GO

CREATE TABLE [dbo].[TAM_Travel_Generali] (
	[ID_Company] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TAM_VeldaDorSue] (
	[id_Company] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TAM_Work] (
	[id_work] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[CKH] [bit] NULL,
	[DS] [nvarchar](250) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[work_Month] [int] NULL,
	[Work_Year] [int] NULL,
	[DS1] [varchar](11) NULL,
	[DS2] [varchar](11) NULL,
	[DS3] [varchar](11) NULL,
	[DS4] [varchar](11) NULL,
	[DS5] [varchar](11) NULL,
	[DS6] [varchar](11) NULL,
	[DS7] [varchar](11) NULL,
	[DS8] [varchar](11) NULL,
	[DS9] [varchar](11) NULL,
	[DS10] [varchar](11) NULL,
	[DS11] [varchar](11) NULL,
	[DS12] [varchar](11) NULL,
	[DS13] [varchar](11) NULL,
	[DS14] [varchar](11) NULL,
	[DS15] [varchar](11) NULL,
	[DS16] [varchar](11) NULL,
	[DS17] [varchar](11) NULL,
	[DS18] [varchar](11) NULL,
	[DS19] [varchar](11) NULL,
	[DS20] [varchar](11) NULL,
	[DS21] [varchar](11) NULL,
	[DS22] [varchar](11) NULL,
	[DS23] [varchar](11) NULL,
	[DS24] [varchar](11) NULL,
	[DS25] [varchar](11) NULL,
	[DS26] [varchar](11) NULL,
	[DS27] [varchar](11) NULL,
	[DS28] [varchar](11) NULL,
	[DS29] [varchar](11) NULL,
	[DS30] [varchar](11) NULL,
	[DS31] [varchar](11) NULL,
	[DB1] [varchar](11) NULL,
	[DB2] [varchar](11) NULL,
	[DB3] [varchar](11) NULL,
	[DB4] [varchar](11) NULL,
	[DB5] [varchar](11) NULL,
	[DB6] [varchar](11) NULL,
	[DB7] [varchar](11) NULL,
	[DB8] [varchar](11) NULL,
	[DB9] [varchar](11) NULL,
	[DB10] [varchar](11) NULL,
	[DB11] [varchar](11) NULL,
	[DB12] [varchar](11) NULL,
	[DB13] [varchar](11) NULL,
	[DB14] [varchar](11) NULL,
	[DB15] [varchar](11) NULL,
	[DB16] [varchar](11) NULL,
	[DB17] [varchar](11) NULL,
	[DB18] [varchar](11) NULL,
	[DB19] [varchar](11) NULL,
	[DB20] [varchar](11) NULL,
	[DB21] [varchar](11) NULL,
	[DB22] [varchar](11) NULL,
	[DB23] [varchar](11) NULL,
	[DB24] [varchar](11) NULL,
	[DB25] [varchar](11) NULL,
	[DB26] [varchar](11) NULL,
	[DB27] [varchar](11) NULL,
	[DB28] [varchar](11) NULL,
	[DB29] [varchar](11) NULL,
	[DB30] [varchar](11) NULL,
	[DB31] [varchar](11) NULL,
	[CKH1] [bit] NULL,
	[CKH2] [bit] NULL,
	[CKH3] [bit] NULL,
	[CKH4] [bit] NULL,
	[CKH5] [bit] NULL,
	[CKH6] [bit] NULL,
	[CKH7] [bit] NULL,
	[CKH8] [bit] NULL,
	[CKH9] [bit] NULL,
	[CKH10] [bit] NULL,
	[CKH11] [bit] NULL,
	[CKH12] [bit] NULL,
	[CKH13] [bit] NULL,
	[CKH14] [bit] NULL,
	[CKH15] [bit] NULL,
	[CKH16] [bit] NULL,
	[CKH17] [bit] NULL,
	[CKH18] [bit] NULL,
	[CKH19] [bit] NULL,
	[CKH20] [bit] NULL,
	[CKH21] [bit] NULL,
	[CKH22] [bit] NULL,
	[CKH23] [bit] NULL,
	[CKH24] [bit] NULL,
	[CKH25] [bit] NULL,
	[CKH26] [bit] NULL,
	[CKH27] [bit] NULL,
	[CKH28] [bit] NULL,
	[CKH29] [bit] NULL,
	[CKH30] [bit] NULL,
	[CKH31] [bit] NULL,
	[CKOTDS1] [bit] NULL,
	[CKOTDS2] [bit] NULL,
	[CKOTDS3] [bit] NULL,
	[CKOTDS4] [bit] NULL,
	[CKOTDS5] [bit] NULL,
	[CKOTDS6] [bit] NULL,
	[CKOTDS7] [bit] NULL,
	[CKOTDS8] [bit] NULL,
	[CKOTDS9] [bit] NULL,
	[CKOTDS10] [bit] NULL,
	[CKOTDS11] [bit] NULL,
	[CKOTDS12] [bit] NULL,
	[CKOTDS13] [bit] NULL,
	[CKOTDS14] [bit] NULL,
	[CKOTDS15] [bit] NULL,
	[CKOTDS16] [bit] NULL,
	[CKOTDS17] [bit] NULL,
	[CKOTDS18] [bit] NULL,
	[CKOTDS19] [bit] NULL,
	[CKOTDS20] [bit] NULL,
	[CKOTDS21] [bit] NULL,
	[CKOTDS22] [bit] NULL,
	[CKOTDS23] [bit] NULL,
	[CKOTDS24] [bit] NULL,
	[CKOTDS25] [bit] NULL,
	[CKOTDS26] [bit] NULL,
	[CKOTDS27] [bit] NULL,
	[CKOTDS28] [bit] NULL,
	[CKOTDS29] [bit] NULL,
	[CKOTDS30] [bit] NULL,
	[CKOTDS31] [bit] NULL,
	[CKOTDB1] [bit] NULL,
	[CKOTDB2] [bit] NULL,
	[CKOTDB3] [bit] NULL,
	[CKOTDB4] [bit] NULL,
	[CKOTDB5] [bit] NULL,
	[CKOTDB6] [bit] NULL,
	[CKOTDB7] [bit] NULL,
	[CKOTDB8] [bit] NULL,
	[CKOTDB9] [bit] NULL,
	[CKOTDB10] [bit] NULL,
	[CKOTDB11] [bit] NULL,
	[CKOTDB12] [bit] NULL,
	[CKOTDB13] [bit] NULL,
	[CKOTDB14] [bit] NULL,
	[CKOTDB15] [bit] NULL,
	[CKOTDB16] [bit] NULL,
	[CKOTDB17] [bit] NULL,
	[CKOTDB18] [bit] NULL,
	[CKOTDB19] [bit] NULL,
	[CKOTDB20] [bit] NULL,
	[CKOTDB21] [bit] NULL,
	[CKOTDB22] [bit] NULL,
	[CKOTDB23] [bit] NULL,
	[CKOTDB24] [bit] NULL,
	[CKOTDB25] [bit] NULL,
	[CKOTDB26] [bit] NULL,
	[CKOTDB27] [bit] NULL,
	[CKOTDB28] [bit] NULL,
	[CKOTDB29] [bit] NULL,
	[CKOTDB30] [bit] NULL,
	[CKOTDB31] [bit] NULL,
	[DB] [nvarchar](250) NULL,
	[Shift] [nchar](5) NULL,
	[DupTAM_Work] [nvarchar](250) NULL,
	[DataLoad] [float] NULL,
	CONSTRAINT [PK_TAM_Work] PRIMARY KEY CLUSTERED ([id_work])
)
GO

CREATE TABLE [dbo].[TAM_WorkCenterNoCal] (
	[workCenterNoManchne] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[TAM_ZalviTorConfig] (
	[ID_Company] [numeric](18, 0) NULL,
	[CMBID] [numeric](18, 0) NULL,
	[Code_] [int] NULL,
	[LimitRate] [float] NULL,
	[Cmb2ID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TAM_ZalviTorName] (
	[Code_] [int] IDENTITY (1, 1) NOT NULL,
	[Name] [nvarchar](50) NULL,
	CONSTRAINT [PK_TAM_ZalviTorName] PRIMARY KEY CLUSTERED ([Code_])
)
GO

CREATE TABLE [dbo].[TAP_ALNONOReport] (
	[Shift_Nigh] [float] NULL,
	[P] [int] NULL,
	[S] [float] NULL,
	[V] [float] NULL,
	[O] [float] NULL,
	[M] [int] NULL,
	[IDCompany] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TAP_BenifitJALTELIX] (
	[Y_] [int] NULL,
	[P_] [int] NULL,
	[M_] [int] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Benifit_1] [float] NULL,
	[TotalBenifitCount] [numeric](18, 2) NULL,
	[Remark] [varchar](250) NULL,
	[ChkBackPay] [int] NULL,
	[BenifitCount1] [float] NULL,
	[BenifitCount2] [float] NULL,
	[Benifit_2] [float] NULL,
	[TotalBenifit] [numeric](18, 2) NULL,
	[Companyid] [numeric](18, 0) NULL,
	[SDate] [datetime] NULL,
	[EDate] [datetime] NULL
)
GO

CREATE TABLE [dbo].[TAP_Bio_Nitto] (
	[statusdel] [bit] NULL,
	[Approve] [varchar](1) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[DateS] [datetime] NULL
)
GO

-- The bus changes of a day (frmcarsetEX, frmcarsetBeltalio); DB_UpdateDB makes the table without the stop
-- (StationID, Station) that both forms save and list.
CREATE TABLE [dbo].[TAP_BusChange] (
	[BusChangeID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[DateI] [datetime] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[BusIdOld] [numeric](18, 0) NULL,
	[BusIdNew] [numeric](18, 0) NULL,
	[StatusDel] [bit] NOT NULL,
	[DataSave] [datetime] NULL,
	[CreateBy] [numeric](18, 0) NULL,
	[DataDelete] [datetime] NULL,
	[DeleteBy] [numeric](18, 0) NULL,
	[StationID] [numeric](18, 0) NULL,
	[Station] [nvarchar](50) NULL,
	CONSTRAINT [PK_TAP_BusChange] PRIMARY KEY CLUSTERED ([BusChangeID])
)
GO

CREATE TABLE [dbo].[TAP_CalRam] (
	[Year_] [int] NULL,
	[Period_] [int] NULL,
	[Month_] [int] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Baht_] [numeric](18, 2) NULL,
	[L1] [int] NULL,
	[L2] [int] NULL,
	[L3] [int] NULL,
	[L4] [int] NULL
)
GO

CREATE TABLE [dbo].[TAP_DataChie] (
	[PersonID] [numeric](11, 0) NOT NULL,
	[Year_] [int] NOT NULL,
	[Month_] [int] NOT NULL,
	[Period_] [int] NOT NULL,
	[ABsent] [int] NULL,
	[Not_inOUT] [int] NULL,
	[Late] [int] NULL,
	[Early] [int] NULL,
	[L1] [int] NULL,
	[L2] [int] NULL,
	[L3] [int] NULL,
	[Total_Cout] [int] NULL,
	[DisCount_total] [int] NULL,
	[Money_] [float] NULL,
	[De_Money] [float] NULL,
	[Top_] [int] NULL,
	[Avg_] [float] NULL,
	[L4] [int] NULL,
	[L5] [int] NULL,
	[L6] [int] NULL,
	[Total_] [float] NULL,
	CONSTRAINT [PK_Table1_1] PRIMARY KEY CLUSTERED ([PersonID], [Year_], [Month_], [Period_])
)
GO

CREATE TABLE [dbo].[TAP_DataTime] (
	[ID_Shifttemplate] [numeric](18, 0) NULL,
	[ID_PlateHoliday] [numeric](18, 0) NULL,
	[PersonID] [numeric](18, 0) NOT NULL,
	[Move_Annal_D] [int] NULL,
	[Move_Annal_H] [int] NULL,
	[Move_Annal_M] [int] NULL,
	[PRIROVEX_LimitOTH] [nvarchar](250) NULL,
	[New_Annal_D] [int] NULL,
	[New_Annal_H] [int] NULL,
	[New_Annal_M] [int] NULL,
	[New_D] [nvarchar](250) NULL,
	[New_H] [float] NULL,
	[New_M] [nvarchar](250) NULL,
	[ID_Diligent] [numeric](18, 0) NULL,
	[New_] [nvarchar](250) NULL,
	[CameraGrade] [nvarchar](250) NULL,
	[OT_PayBH] [float] NULL,
	[OT6perHD] [float] NULL,
	[LeaveLevel] [float] NULL,
	[S_Money] [numeric](18, 2) NULL,
	[GroBol_D1] [float] NULL,
	[GroBol_D2] [float] NULL,
	[User_Annal_M] [float] NULL,
	[User_Annal_H] [float] NULL,
	[New_Annal_AVG] [float] NULL,
	[Rrp_Note] [nvarchar](250) NULL,
	[Money_Food] [numeric](18, 2) NULL,
	[NotINout] [float] NULL,
	[TotalOT_Leave21] [numeric](18, 2) NULL,
	[DecLateB] [float] NULL,
	[DecBeforceB] [nvarchar](250) NULL,
	[Shift_D] [float] NULL,
	[ckShift_Vichaiyut_Order] [int] NULL,
	[RatOT6_SP] [nvarchar](250) NULL,
	[ShiftRatOT6_SP] [nvarchar](250) NULL,
	[Old_Annal_D] [float] NULL,
	[Old_Annal_H] [float] NULL,
	[Old_Annal_M] [float] NULL,
	[User_Annal_D] [float] NULL,
	[Shift_HD] [nvarchar](250) NULL,
	[dd] [float] NULL,
	[MMM] [nvarchar](250) NULL,
	[yy] [nvarchar](250) NULL,
	[LimitOT1] [float] NULL,
	[LimitOT2] [float] NULL,
	[LimitOT3] [float] NULL,
	[LimitOT4] [float] NULL,
	[LimitOT5] [float] NULL,
	[ckShift_Melrorel_Order] [int] NULL,
	[B_MoneyShiftFix] [numeric](18, 2) NULL,
	[RatOT6_SP1] [float] NULL,
	[RatOT6_SP2] [float] NULL,
	[RatOT6_SP3] [float] NULL,
	[CkTimeIn] [bit] NOT NULL DEFAULT (0),
	[CkTimeOut] [bit] NOT NULL DEFAULT (0),
	[ckExportEmptoAS400isuzu] [int] NULL,
	[CkLate] [bit] NOT NULL DEFAULT (0),
	[CkBeforce] [bit] NOT NULL DEFAULT (0),
	[CkPayLate] [bit] NOT NULL DEFAULT (0),
	[CkPayBeforce] [bit] NOT NULL DEFAULT (0),
	[CkPayShift] [bit] NOT NULL DEFAULT (0),
	[CkPayFood] [bit] NOT NULL DEFAULT (0),
	[CkPayOT] [bit] NOT NULL DEFAULT (0),
	[Ck_OTPayB] [bit] NOT NULL DEFAULT (0),
	[S_OT] [bit] NOT NULL DEFAULT (0),
	[Money_Food1] [int] NULL,
	[Money_Food2] [int] NULL,
	[Money_Food3] [int] NULL,
	[Money_Food4] [int] NULL,
	[Money_Food5] [int] NULL,
	[Money_Food6] [int] NULL,
	[Special1] [float] NULL,
	[Special2] [float] NULL,
	[Special3] [float] NULL,
	[S_OTB] [int] NULL,
	[B_MoneyShiftpersent] [float] NULL,
	[OT_Break] [float] NULL,
	[S_Shift1] [nvarchar](250) NULL,
	[S_Shift2] [nvarchar](250) NULL,
	[Shift_Code1] [nvarchar](250) NULL,
	[Shift_Code2] [nvarchar](250) NULL,
	[Shift_Code3] [nvarchar](250) NULL,
	[Shift_Code4] [nvarchar](250) NULL,
	[Shift_Code5] [nvarchar](250) NULL,
	[Shift_Code6] [nvarchar](250) NULL,
	[B_MoneyShiftFix3] [nvarchar](6) NULL,
	[ShiftperDayRalmerex3] [nvarchar](50) NULL,
	[B_OTPerHourCompare] [float] NULL,
	[B_PerHourNormal] [float] NULL,
	[B_PerHourSpecial] [float] NULL,
	[CKDeliNewH] [bit] NOT NULL DEFAULT (0),
	[CKDeliNewHD] [bit] NOT NULL DEFAULT (0),
	[CkNoMoney_Food] [bit] NOT NULL DEFAULT (0),
	[CutOTAgility] [bit] NOT NULL DEFAULT (0),
	[ckNOSOTpShift] [bit] NOT NULL DEFAULT (0),
	[ckNoShift_B] [bit] NOT NULL DEFAULT (0),
	[Ck_CutOT] [bit] NOT NULL DEFAULT (0),
	[Shift_PerHourSpecial] [nvarchar](250) NULL,
	[Shift_Code7] [nvarchar](250) NULL,
	[Shift_Code8] [nvarchar](250) NULL,
	[Shift_Code9] [nvarchar](250) NULL,
	[Shift_B1] [float] NULL,
	[Shift_B2] [float] NULL,
	[Shift_B3] [float] NULL,
	[Shift_B4] [float] NULL,
	[Shift_B5] [float] NULL,
	[Shift_B6] [float] NULL,
	[Shift_B7] [float] NULL,
	[Shift_B8] [float] NULL,
	[Shift_B9] [float] NULL,
	[ck_PerHour] [bit] NOT NULL DEFAULT (0),
	[Ck_OTPerHourCompare] [bit] NOT NULL DEFAULT (0),
	CONSTRAINT [PK_TAP_DataTime] PRIMARY KEY CLUSTERED ([PersonID])
)
GO

CREATE TABLE [dbo].[TAP_Diligent] (
	[ID_Diligent] [numeric](18, 0) NOT NULL,
	[B_Diligent] [float] NULL,
	[Diligent_Year] [int] NOT NULL,
	[Diligent_Period] [int] NOT NULL,
	[Diligent_Month] [int] NOT NULL,
	[PersonID] [numeric](18, 0) NOT NULL,
	[B_Level] [float] NULL,
	[Note1] [nvarchar](250) NULL,
	[Note2] [nvarchar](250) NULL,
	[ID_DiligentCal] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[L] [float] NULL,
	[LB] [float] NULL,
	[C1] [float] NULL,
	CONSTRAINT [PK_TAP_Diligent] PRIMARY KEY CLUSTERED ([PersonID], [Diligent_Year], [Diligent_Month], [Diligent_Period])
)
GO

-- Defined as in frmUpdateDataBase's own Update2021_07, which nothing calls (UP_DB runs DB_UpdateDB's copy,
-- which lacks this table).
CREATE TABLE [dbo].[TAP_IncomeSpecial_FENVEBEX] (
	[ID_Income] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[DateS] [datetime] NULL,
	[PersonID] [numeric](18, 0) NOT NULL,
	[Code_] [int] NOT NULL,
	[Income] [numeric](18, 2) NOT NULL,
	[Remark] [nvarchar](250) NULL,
	[Approve] [varchar](1) NULL,
	[Data_Save] [datetime] NULL,
	[CreateBy] [numeric](18, 0) NULL,
	[StatusDel] [bit] NULL,
	[User_Delete] [varchar](150) NULL,
	[User_ApproveHR] [varchar](150) NULL,
	[User_Approve1] [varchar](150) NULL,
	[User_Approve2] [varchar](150) NULL,
	[User_Approve3] [varchar](150) NULL,
	[User_Approve4] [varchar](150) NULL,
	[User_Approve5] [varchar](150) NULL,
	[User_Approve6] [varchar](150) NULL,
	[User_ApproveHRMemo] [varchar](250) NULL,
	[User_Approve1Memo] [varchar](250) NULL,
	[User_Approve2Memo] [varchar](250) NULL,
	[User_Approve3Memo] [varchar](250) NULL,
	[User_Approve4Memo] [varchar](250) NULL,
	[User_Approve5Memo] [varchar](250) NULL,
	[User_Approve6Memo] [varchar](250) NULL,
	CONSTRAINT [PK_TAP_IncomeSpecial_FENVEBEX] PRIMARY KEY CLUSTERED ([ID_Income])
)
GO

CREATE TABLE [dbo].[TAP_Label] (
	[Frm_] [nvarchar](50) NOT NULL,
	[Code_] [int] NOT NULL,
	[Text_Thai] [nvarchar](250) NULL,
	[Text_Eng] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAP_Label] PRIMARY KEY CLUSTERED ([Frm_], [Code_])
)
GO

CREATE TABLE [dbo].[TAP_LeaveForm] (
	[ID_LeaveForm] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[DateSave_P] [datetime] NULL,
	[ID_Leave] [numeric](18, 0) NULL,
	[Leave_type] [float] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[StatusDel] [bit] NULL,
	[Approve] [varchar](1) NULL,
	[Leave_DateS] [datetime] NULL,
	[Leave_DateE] [datetime] NULL,
	[Leave_TimeS] [nvarchar](250) NULL,
	[Leave_DateTotal] [float] NULL,
	[Leave_TimeE] [nvarchar](250) NULL,
	[Leave_TimeTotal] [nvarchar](250) NULL,
	[Type_Money] [bit] NULL,
	[Leave_Memo] [nvarchar](250) NULL,
	[Document_No] [nvarchar](250) NULL,
	[Data_Save] [datetime] NULL,
	[User_Approve] [varchar](150) NULL,
	[Doc_Sick] [bit] NULL,
	[doc_sick_filename] [nvarchar](250) NULL,
	[Meno_AppHR] [varchar](250) NULL,
	[Meno_AppHR1] [nvarchar](250) NULL,
	[A] [nvarchar](250) NULL,
	[HR_approvedate] [datetime] NULL,
	[approve_date] [datetime] NULL,
	[HR_MEMO] [varchar](250) NULL,
	[Approve_MeMO] [nvarchar](250) NULL,
	[ImportHRIQ] [nvarchar](250) NULL,
	[dw] [float] NULL,
	CONSTRAINT [PK_TAP_LeaveForm] PRIMARY KEY CLUSTERED ([ID_LeaveForm])
)
GO

CREATE TABLE [dbo].[TAP_LeaveHistory] (
	[ID_LeaveHistory] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[PersonID] [numeric](18, 0) NULL,
	[LeaveI1] [float] NULL,
	[LeaveD1] [float] NULL,
	[Year_] [int] NULL,
	[C_Late] [float] NULL,
	[LATE_TimeIN] [int] NULL,
	[LeaveI2] [float] NULL,
	[LeaveI3] [float] NULL,
	[LeaveI4] [float] NULL,
	[LeaveI5] [float] NULL,
	[LeaveI6] [float] NULL,
	[LeaveI7] [float] NULL,
	[LeaveI8] [float] NULL,
	[LeaveI9] [float] NULL,
	[LeaveI10] [float] NULL,
	[LeaveI11] [float] NULL,
	[LeaveI12] [float] NULL,
	[LeaveI13] [float] NULL,
	[LeaveI14] [float] NULL,
	[LeaveI15] [float] NULL,
	[LeaveI16] [float] NULL,
	[LeaveI17] [float] NULL,
	[LeaveI18] [float] NULL,
	[LeaveI19] [float] NULL,
	[LeaveI20] [float] NULL,
	[LeaveD2] [float] NULL,
	[LeaveD3] [float] NULL,
	[LeaveD4] [float] NULL,
	[LeaveD5] [float] NULL,
	[LeaveD6] [float] NULL,
	[LeaveD7] [float] NULL,
	[LeaveD8] [float] NULL,
	[LeaveD9] [float] NULL,
	[LeaveD10] [float] NULL,
	[LeaveD11] [float] NULL,
	[LeaveD12] [float] NULL,
	[LeaveD13] [float] NULL,
	[LeaveD14] [float] NULL,
	[LeaveD15] [float] NULL,
	[LeaveD16] [float] NULL,
	[LeaveD17] [float] NULL,
	[LeaveD18] [float] NULL,
	[LeaveD19] [float] NULL,
	[LeaveD20] [float] NULL,
	[Beforce_TimeOUT] [int] NULL,
	[C_Beforce] [float] NULL,
	[C_DayABS_D] [float] NULL,
	[Late_Alert] [int] NULL,
	CONSTRAINT [PK_TAP_LeaveHistory] PRIMARY KEY CLUSTERED ([ID_LeaveHistory])
)
GO

CREATE TABLE [dbo].[TAP_Logfile] (
	[LUP] [datetime] NULL,
	[IdCompany] [numeric](18, 0) NULL,
	[PersonCode] [nvarchar](50) NULL,
	[EditType] [nvarchar](250) NULL,
	[OldValue] [nvarchar](250) NULL,
	[NewValue] [nvarchar](250) NULL,
	[UserName] [nvarchar](250) NULL
)
GO

-- UP_DB creates TAP_MainService (the service-pay run's month row) without Total_Dec, which frmCalService
-- writes after each run and reads back; here with UP_DB's columns and Total_Dec.
CREATE TABLE [dbo].[TAP_MainService] (
	[MY_Service] [nvarchar](5) NOT NULL,
	[MM_Service] [nvarchar](5) NOT NULL,
	[PersonCount] [nvarchar](5) NULL,
	[MoneyAll] [nvarchar](50) NULL,
	[MoneyEmp] [nvarchar](50) NULL,
	[M_Note] [nvarchar](50) NULL,
	[ID_Company] [numeric](18, 0) NULL,
	[Day_base] [numeric](18, 0) NULL,
	[Total_Dec] [numeric](18, 2) NULL,
	CONSTRAINT [PK_TAP_MainService] PRIMARY KEY CLUSTERED ([MY_Service], [MM_Service])
)
GO

CREATE TABLE [dbo].[TAP_ObmevikHoliday] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[DateObmevik] [datetime] NOT NULL,
	[DateToObmevik] [datetime] NULL,
	[Note_] [nvarchar](250) NULL,
	[NewShift] [varchar](5) NULL,
	CONSTRAINT [PK_TAP_ObmevikHoliday] PRIMARY KEY CLUSTERED ([PersonID], [DateObmevik])
)
GO

CREATE TABLE [dbo].[TAP_ObmevikShift] (
	[ID_ObmevikShift] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Date_ObmevikShift] [datetime] NULL,
	[Old_Shift] [varchar](6) NULL,
	[New_Shift] [varchar](6) NULL,
	[Memo_Shift] [varchar](200) NULL,
	[Status_Del] [bit] NULL,
	CONSTRAINT [PK_TAP_ObmevikShift] PRIMARY KEY CLUSTERED ([ID_ObmevikShift])
)
GO

-- BackPay and BackPayRemark: the back pay frmBackPayJALTELIX saves and lists (frmOT_old and frmImportOTold
-- write BackPay 0); WorkDayHM to compensatedHM: the work, late, early, leave and compensation times or days
-- frmOT_old saves with every carried-over period ("hh:mm" or days as typed; the month run reads them for
-- TypeProcess 65). No UP_DB step adds them.
CREATE TABLE [dbo].[TAP_OT_Old_Period] (
	[OT_OldPeriod] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[personID] [numeric](18, 0) NULL,
	[Y_] [nvarchar](50) NULL,
	[M_] [nvarchar](50) NULL,
	[Period_] [nvarchar](50) NULL,
	[OT1] [nvarchar](6) NULL,
	[OT2] [nvarchar](6) NULL,
	[OT3] [nvarchar](6) NULL,
	[OT4] [nvarchar](6) NULL,
	[OT5] [nvarchar](6) NULL,
	[OT6] [nvarchar](6) NULL,
	[Note_] [nvarchar](250) NULL,
	[BackPay] [float] NULL,
	[BackPayRemark] [nvarchar](250) NULL,
	[WorkDayHM] [nvarchar](6) NULL,
	[LateP] [nvarchar](6) NULL,
	[BeforceP] [nvarchar](6) NULL,
	[LeaveD] [nvarchar](50) NULL,
	[LeaveHM] [nvarchar](6) NULL,
	[compensatedD] [nvarchar](50) NULL,
	[compensatedHM] [nvarchar](6) NULL,
	CONSTRAINT [PK_TAP_OT_Old_Period] PRIMARY KEY CLUSTERED ([OT_OldPeriod])
)
GO

CREATE TABLE [dbo].[TAP_OTAuto] (
	[PersonID] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_TAP_OTAuto] PRIMARY KEY CLUSTERED ([PersonID])
)
GO

CREATE TABLE [dbo].[TAP_OTNormal] (
	[ID_OTNormal] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[DateSave_P] [datetime] NULL,
	[OT_TimeS] [varchar](5) NULL,
	[OT_TimeE] [varchar](5) NULL,
	[OT_TotalTime] [varchar](5) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[OT_Date] [datetime] NULL,
	[TypeOT] [nvarchar](20) NULL,
	[Approve] [varchar](1) NULL,
	[StatusDel] [bit] NULL,
	[ID_JobOT] [numeric](18, 0) NULL,
	[managerid] [numeric](18, 0) NULL,
	[TypeOTBreak] [float] NULL,
	[OT_Money] [float] NULL,
	[User_Approve] [varchar](150) NULL,
	[Type_OT] [float] NULL,
	[CreatePersonID] [numeric](18, 0) NULL,
	[CkOT] [int] NULL,
	[Cmb2Id] [numeric](18, 0) NULL,
	[HRAppDate] [datetime] NULL,
	CONSTRAINT [PK_TAP_OTNormal] PRIMARY KEY CLUSTERED ([ID_OTNormal])
)
GO

CREATE TABLE [dbo].[TAP_OTSpecial] (
	[ID_OTSpecial] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[PersonID] [numeric](18, 0) NULL,
	[StatusDel] [bit] NULL,
	[Date_OTSpecial] [datetime] NULL,
	[OT1] [float] NULL,
	[OT2] [float] NULL,
	[OT3] [float] NULL,
	[OT4] [float] NULL,
	[OT5] [float] NULL,
	[OT6] [float] NULL,
	[OT_Shift] [nvarchar](250) NULL,
	[OT_Food] [nvarchar](250) NULL,
	[OT_Special] [nvarchar](250) NULL,
	[UserObmevik] [varchar](100) NULL,
	[Timein] [nvarchar](5) NULL,
	[Timeout] [nvarchar](5) NULL,
	[A] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAP_OTSpecial] PRIMARY KEY CLUSTERED ([ID_OTSpecial])
)
GO

CREATE TABLE [dbo].[TAP_Person_NotPayHoliday] (
	[PersonID] [numeric](18, 0) NULL,
	[Date_NotPayHoliday] [datetime] NULL
)
GO

CREATE TABLE [dbo].[TAP_Position_Dalbeza] (
	[ID_Company] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_TAP_Position_Dalbeza] PRIMARY KEY CLUSTERED ([ID_Company])
)
GO

CREATE TABLE [dbo].[TAP_PRIROVEX_MoveOT_Holiday] (
	[PersonID] [numeric](18, 0) NULL,
	[DateNoOT] [datetime] NULL,
	[DateHoliday] [datetime] NULL,
	[Note_] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[TAP_Shift_LanleNex] (
	[Money_] [float] NULL,
	[Y] [int] NULL,
	[P] [int] NULL,
	[M] [int] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Note_] [nvarchar](250) NULL,
	[CM] [varchar](50) NULL
)
GO

CREATE TABLE [dbo].[TAP_Signature] (
	[PersonID] [numeric](18, 0) NULL,
	[Pic_] [float] NULL
)
GO

CREATE TABLE [dbo].[TAP_SpareCard] (
	[StatusDel] [bit] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Spare_DateS] [datetime] NULL,
	[Spare_DateE] [datetime] NULL,
	[PersonCardID] [nvarchar](100) NULL,
	[Spare_Memo] [nvarchar](250) NULL,
	[UserChange] [varchar](100) NULL
)
GO

CREATE TABLE [dbo].[TAP_specialday] (
	[PersonID] [numeric](18, 0) NULL,
	[Special_Date] [datetime] NULL,
	[Special_F1] [float] NULL,
	[Special_F2] [float] NULL,
	[Special_F3] [float] NULL,
	[S_1] [nvarchar](250) NULL,
	[S_2] [nvarchar](250) NULL,
	[S_3] [nvarchar](250) NULL,
	[S_4] [nvarchar](250) NULL,
	[S_5] [nvarchar](250) NULL,
	[S_6] [nvarchar](250) NULL,
	[Id_Special] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TAP_SUMMER] (
	[PersonID] [numeric](18, 0) NULL,
	[Age_P] [float] NULL,
	[Day_P] [int] NULL,
	[Month_P] [int] NULL,
	[NewSummer] [float] NULL,
	[OldSummer] [nvarchar](50) NULL,
	[UserSumer] [nvarchar](50) NULL,
	[MoveSummer] [nvarchar](50) NULL,
	[TotalMoveSummer] [nvarchar](50) NULL,
	[TTotalMoveSummer] [nvarchar](50) NULL,
	[New_Annal_AVG] [float] NULL,
	[CkMoveSummer] [bit] NULL
)
GO

CREATE TABLE [dbo].[TAP_TDKCAMERA] (
	[CarGrade] [nvarchar](250) NOT NULL,
	[Money] [int] NULL,
	CONSTRAINT [PK_TAP_TDKCAMERA] PRIMARY KEY CLUSTERED ([CarGrade])
)
GO

CREATE TABLE [dbo].[TAP_TDKCAMERAProcess] (
	[PersonID] [numeric](18, 0) NULL,
	[Year_] [int] NULL,
	[Month_] [int] NULL,
	[Period_] [int] NULL,
	[DayProcess] [float] NULL,
	[CameraGrade] [nvarchar](250) NULL,
	[Money] [int] NULL
)
GO

CREATE TABLE [dbo].[TAP_TimeInOut] (
	[ID_Card] [varchar](20) NOT NULL,
	[DateInOut] [datetime] NOT NULL,
	[ID_SInOut] [int] NULL,
	[StatusDel] [bit] NULL,
	[DateI] [datetime] NULL,
	[UserChange] [varchar](100) NULL,
	[MachineNo] [varchar](10) NULL,
	[AddMemo] [varchar](200) NULL,
	CONSTRAINT [PK_TAP_TimeInOut] PRIMARY KEY CLUSTERED ([ID_Card], [DateInOut])
)
GO

-- The punches whose card is neither an employee's card nor a spare card (the unknown-card report, rptNoCard).
CREATE VIEW [dbo].[rptCardNotPerson] AS
SELECT TAP_TimeInOut.* FROM TAP_TimeInOut
WHERE TAP_TimeInOut.ID_Card NOT IN (SELECT PersonCardID FROM PNT_Person WHERE PersonCardID IS NOT NULL)
	AND TAP_TimeInOut.ID_Card NOT IN (SELECT PersonCardID FROM TAP_SpareCard WHERE PersonCardID IS NOT NULL)
GO

-- DateInOut and DateI as every writer stores them (frmAddTimePerson2, frmAfterProcessDay, frmImportTime):
-- encrypted text, cast as varbinary(4000); frmImportTime's import decrypts DateInOut to compare.
CREATE TABLE [dbo].[TAP_TimeINOut_spa] (
	[ID_Card] [varchar](20) NULL,
	[DateInOut] [varbinary](4000) NULL,
	[ID_SInOut] [int] NULL,
	[MachineNo] [varchar](10) NULL,
	[AddMemo] [varchar](200) NULL,
	[StatusDel] [bit] NULL,
	[UserChange] [varchar](100) NULL,
	[DateI] [varbinary](4000) NULL,
	[ID_TimeInOut] [numeric](18, 0) NULL
)
GO

-- frmImportTime's staging of the punches it then encrypts into TAP_TimeINOut_spa: the text it bulk-copies
-- ("dd/MM/yyyy HH:mm:00", as the other writers encrypt it), compared with the decrypted DateInOut.
CREATE TABLE [dbo].[TAP_TimeINOutTmp_spa] (
	[ID_Card] [varchar](20) NULL,
	[DateInOut] [nvarchar](100) NULL,
	[MachineNo] [varchar](10) NULL,
	[AddMemo] [varchar](200) NULL,
	[DateI] [nvarchar](100) NULL
)
GO

CREATE TABLE [dbo].[TAP_TimeMachine] (
	[personID] [numeric](18, 0) NULL,
	[MachineNo] [varchar](10) NULL,
	[TimeTotal] [float] NULL,
	[WorkDate] [datetime] NULL
)
GO

CREATE TABLE [dbo].[TAP_TimeReport] (
	[Date_] [datetime] NOT NULL,
	[TimeS] [nvarchar](10) NOT NULL,
	[TimeE] [nvarchar](10) NULL,
	[Note_] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAP_TimeReport] PRIMARY KEY CLUSTERED ([Date_], [TimeS])
)
GO

CREATE TABLE [dbo].[TAP_TimeReportPerson] (
	[Date_] [datetime] NOT NULL,
	[PersonCode] [nvarchar](50) NOT NULL,
	[Note_] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAP_TimeReportPerson] PRIMARY KEY CLUSTERED ([Date_], [PersonCode])
)
GO

CREATE TABLE [dbo].[TAP_TimeSheet] (
	[Tmp1] [int] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[TSYear] [varchar](4) NULL,
	[TSMonth] [varchar](4) NULL,
	[TSPeriod] [varchar](4) NULL,
	[StatusType] [varchar](1) NULL,
	[Tmp2] [int] NULL,
	[Tmp3] [float] NULL,
	[Tmp4] [float] NULL,
	[Tmp5] [float] NULL,
	[Tmp6] [float] NULL,
	[Tmp7] [float] NULL,
	[Tmp8] [float] NULL,
	[pelvitia_OT] [float] NULL,
	[pelvitia_Total] [numeric](18, 2) NULL,
	[pelvitia_SumNew] [float] NULL,
	[pelvitia_Ues] [float] NULL,
	[pelvitia_TotalperMonth] [int] NULL,
	[pelvitia_SDate] [datetime] NULL,
	[pelvitia_TotalOldMonth] [int] NULL,
	[OT1N_H] [float] NULL,
	[OT1N_M] [float] NULL,
	[OT2N_H] [float] NULL,
	[OT2N_M] [float] NULL,
	[OT3N_H] [float] NULL,
	[OT3N_M] [float] NULL,
	[OT4N_H] [float] NULL,
	[OT4N_M] [float] NULL,
	[OT5N_H] [float] NULL,
	[OT5N_M] [float] NULL,
	[OT6N_H] [float] NULL,
	[OT6N_M] [float] NULL,
	[L] [float] NULL,
	[OT] [float] NULL,
	[NH] [float] NULL,
	[NM] [nvarchar](250) NULL,
	[B] [float] NULL,
	[WorkB] [float] NULL,
	[LateB] [float] NULL,
	[EarlyB] [float] NULL,
	[TYMP] [nvarchar](250) NULL,
	[OT6N_B] [float] NULL,
	[Tmp] [float] NULL,
	[Tmp_Audit1] [float] NULL,
	[Tmp_Audit2] [float] NULL,
	[Tmp_Audit3] [float] NULL,
	[Tmp_Audit4] [float] NULL,
	[Tmp_Audit5] [float] NULL,
	[WorkD] [float] NULL,
	[WorkH] [float] NULL,
	[WorkM] [float] NULL,
	[Tmp_Audit] [nvarchar](250) NULL,
	[OT1N_B] [float] NULL,
	[OT2N_B] [float] NULL,
	[OT3N_B] [float] NULL,
	[OT4N_B] [float] NULL,
	[OT5N_B] [float] NULL,
	[OT1wh_H] [float] NULL,
	[OT1h_H] [float] NULL,
	[OT1WH_M] [nvarchar](250) NULL,
	[OT1H_M] [nvarchar](250) NULL,
	[OT1WH_B] [nvarchar](250) NULL,
	[OT1H_B] [nvarchar](250) NULL,
	[OT2wh_H] [float] NULL,
	[OT2h_H] [float] NULL,
	[OT2WH_M] [nvarchar](250) NULL,
	[OT2H_M] [nvarchar](250) NULL,
	[OT2WH_B] [nvarchar](250) NULL,
	[OT2H_B] [nvarchar](250) NULL,
	[OT3wh_H] [float] NULL,
	[OT3h_H] [float] NULL,
	[OT3WH_M] [nvarchar](250) NULL,
	[OT3H_M] [nvarchar](250) NULL,
	[OT3WH_B] [nvarchar](250) NULL,
	[OT3H_B] [nvarchar](250) NULL,
	[OT4wh_H] [float] NULL,
	[OT4h_H] [float] NULL,
	[OT4WH_M] [nvarchar](250) NULL,
	[OT4H_M] [nvarchar](250) NULL,
	[OT4WH_B] [nvarchar](250) NULL,
	[OT4H_B] [nvarchar](250) NULL,
	[OT5wh_H] [float] NULL,
	[OT5h_H] [float] NULL,
	[OT5WH_M] [nvarchar](250) NULL,
	[OT5H_M] [nvarchar](250) NULL,
	[OT5WH_B] [nvarchar](250) NULL,
	[OT5H_B] [nvarchar](250) NULL,
	[OT6wh_H] [float] NULL,
	[OT6h_H] [float] NULL,
	[OT6WH_M] [nvarchar](250) NULL,
	[OT6H_M] [nvarchar](250) NULL,
	[OT6WH_B] [nvarchar](250) NULL,
	[OT6H_B] [nvarchar](250) NULL,
	[WorkHoliday] [float] NULL,
	[WorkDec] [float] NULL,
	[HoliDayNoPay] [float] NULL,
	[HoliDayPay] [float] NULL,
	[AbsentD] [float] NULL,
	[AbsentH] [float] NULL,
	[AbsentM] [float] NULL,
	[AbsentB] [float] NULL,
	[LeaveID] [numeric](18, 0) NULL,
	[LeaveIH] [float] NULL,
	[LeaveIM] [float] NULL,
	[LeaveIB] [float] NULL,
	[LeaveDD] [float] NULL,
	[LeaveDH] [float] NULL,
	[LeaveDM] [float] NULL,
	[LeaveDB] [float] NULL,
	[LateH] [float] NULL,
	[LateM] [int] NULL,
	[EarlyH] [float] NULL,
	[EarlyM] [float] NULL,
	[ShiftN] [float] NULL,
	[ShiftOT] [float] NULL,
	[ShiftOVOT] [float] NULL,
	[FoodN] [float] NULL,
	[FoodOT] [float] NULL,
	[FoodOVOT] [float] NULL,
	[Special1] [float] NULL,
	[Special2] [float] NULL,
	[Special3] [float] NULL,
	[Special4] [float] NULL,
	[SDate] [datetime] NULL,
	[TDate] [datetime] NULL,
	[OTTDK_03H] [float] NULL,
	[OTTDK_03M] [nvarchar](250) NULL,
	[OTTDK_05H] [float] NULL,
	[OTTDK_05M] [nvarchar](250) NULL,
	[L1] [int] NULL,
	[L2] [int] NULL,
	[L3] [int] NULL,
	[L4] [int] NULL,
	[L5] [int] NULL,
	[L6] [int] NULL,
	[L7] [varchar](50) NULL,
	[L8] [varchar](50) NULL,
	[L9] [varchar](50) NULL,
	[L10] [varchar](50) NULL,
	[L11] [int] NULL,
	[L12] [int] NULL,
	[L13] [int] NULL,
	[L14] [int] NULL,
	[L15] [int] NULL,
	[L16] [int] NULL,
	[L17] [int] NULL,
	[L18] [int] NULL,
	[L19] [int] NULL,
	[L20] [int] NULL
)
GO

CREATE TABLE [dbo].[TAP_TimeSheet_STI] (
	[TYear] [int] NULL,
	[TMonth] [int] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Approve2] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[TAP_TimSheet_LogWork] (
	[TotalH] [numeric](18, 2) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Y_] [int] NULL,
	[M_] [int] NULL,
	[P_] [int] NULL
)
GO

CREATE TABLE [dbo].[TAP_tmpMetLeave] (
	[IDCard] [nvarchar](50) NULL,
	[Cm] [varchar](50) NULL,
	[Name_] [nvarchar](200) NULL
)
GO

CREATE TABLE [dbo].[TAP_tmpReportLanleNex] (
	[Com_] [float] NULL,
	[Cm_] [nvarchar](250) NULL,
	[Total_lost] [numeric](18, 2) NULL,
	[Emp_MonthE] [float] NULL,
	[Emp_MonthS] [float] NULL,
	[EmpAVG] [nvarchar](250) NULL,
	[Total_Day] [numeric](18, 2) NULL,
	[per_cen] [nvarchar](250) NULL
)
GO

-- UP_DB creates TAP_TmpSpecial (frmAfterProcessDay's edits of a processed day, which the day process puts
-- back) with the OT and special columns only; frmAfterProcessDay's save also writes the pay, food, late,
-- early and OT-B columns. Here with UP_DB's columns and those; UP_DB adds the rest and rekeys it by shift.
CREATE TABLE [dbo].[TAP_TmpSpecial] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[Date_OTSpecial] [datetime] NOT NULL,
	[OT1] [float] NULL,
	[OT2] [float] NULL,
	[OT3] [float] NULL,
	[OT4] [float] NULL,
	[OT5] [float] NULL,
	[OT6] [float] NULL,
	[Special1] [float] NULL,
	[Special2] [float] NULL,
	[Special3] [float] NULL,
	[Special4] [float] NULL,
	[UserObmevik] [varchar](100) NULL,
	[CK_ShiftOrder2] [varchar](1) NULL,
	[Day_Wages] [float] NULL,
	[Day_WagesOT] [float] NULL,
	[Day_Wages_OverOT] [float] NULL,
	[Day_Food] [float] NULL,
	[Day_FoodOT] [float] NULL,
	[Day_Food_OverOT] [float] NULL,
	[Day_Special] [float] NULL,
	[Late_TimeIn] [int] NULL,
	[Beforce_TimeOut] [int] NULL,
	[OTH6B] [float] NULL,
	[OTHB] [float] NULL,
	[Beforce_TimeOut_Break] [int] NULL,
	[Late_TimeIn_Break] [int] NULL,
	CONSTRAINT [PK_TAP_TmpSpecial] PRIMARY KEY CLUSTERED ([PersonID], [Date_OTSpecial])
)
GO

CREATE TABLE [dbo].[TAP_TmpSummer] (
	[L3D] [float] NULL,
	[L3H] [float] NULL,
	[L3M] [float] NULL,
	[Y_Summer] [nvarchar](250) NULL,
	[Personid] [numeric](18, 0) NULL,
	[New_Annal_D] [int] NULL,
	[New_Annal_H] [int] NULL,
	[New_Annal_M] [int] NULL,
	[Move_Annal_D] [int] NULL,
	[Move_Annal_H] [int] NULL,
	[Move_Annal_M] [int] NULL,
	[TypeProcessSalary] [nvarchar](250) NULL,
	[NewSummer] [float] NULL,
	[TTotalMoveSummer] [nvarchar](50) NULL,
	[OldSummer] [nvarchar](50) NULL
)
GO

CREATE TABLE [dbo].[TAP_TmpSummerGarvator] (
	[Date_] [datetime] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[oldSummer] [nvarchar](50) NULL
)
GO

-- The work owed or carried over (frm_Mission1, frmUnfinish); DB_UpdateDB makes it without NoLate, which
-- both forms save.
CREATE TABLE [dbo].[TAP_Unfinish_Work] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[Date_] [datetime] NOT NULL,
	[Shift_] [nvarchar](1) NOT NULL,
	[Note_] [nvarchar](150) NULL,
	[Time_] [nvarchar](10) NULL,
	[Type_] [bit] NULL,
	[NoLate] [bit] NULL,
	CONSTRAINT [PK_TAP_Unfinish_Work] PRIMARY KEY CLUSTERED ([PersonID], [Date_], [Shift_])
)
GO

CREATE TABLE [dbo].[TAP_Unfinish_WorkTRDate] (
	[ID_Company] [numeric](18, 0) NULL,
	[Date_S] [datetime] NULL,
	[TrDate] [datetime] NULL,
	[Date_Count] [datetime] NULL
)
GO

-- Defined as in frmUpdateDataBase's own Update2015_1, which nothing calls (UP_DB runs DB_UpdateDB's copy,
-- which lacks this table).
CREATE TABLE [dbo].[TMP_ApecSummer] (
	[PersonID] [numeric](18, 0) NOT NULL,
	[Y] [int] NOT NULL,
	[D1] [float] NULL,
	[D2] [float] NULL,
	[D3] [float] NULL,
	CONSTRAINT [PK_TMP_ApecSummer] PRIMARY KEY CLUSTERED ([PersonID], [Y])
)
GO

CREATE TABLE [dbo].[Tmp_CutOTTranfer] (
	[PersonID] [numeric](18, 0) NULL,
	[Year_] [int] NULL,
	[tmpDay] [nvarchar](50) NULL,
	[Old_hour] [nvarchar](50) NULL,
	[Used] [nvarchar](250) NULL,
	[Avg_] [nvarchar](250) NULL,
	[userUpdate_] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[TMP_Doc_MailMerge] (
	[ComName] [nvarchar](250) NULL,
	[PersonCode] [nvarchar](50) NULL,
	[N1] [nvarchar](50) NULL,
	[N11] [varchar](250) NULL,
	[N2] [nvarchar](50) NULL,
	[N4] [varchar](250) NULL,
	[N5] [varchar](250) NULL,
	[N6] [nvarchar](50) NULL,
	[N9] [varchar](250) NULL,
	[N7] [nvarchar](50) NULL,
	[N8] [varchar](250) NULL,
	[N10] [varchar](250) NULL,
	[N3] [nvarchar](50) NULL,
	[N20] [nvarchar](250) NULL,
	[N21] [nvarchar](250) NULL,
	[N12] [varchar](250) NULL,
	[N13] [varchar](250) NULL,
	[N14] [varchar](250) NULL,
	[N15] [varchar](250) NULL,
	[N16] [varchar](250) NULL,
	[N17] [varchar](250) NULL,
	[N18] [nvarchar](250) NULL,
	[N19] [nvarchar](250) NULL,
	[N22] [nvarchar](250) NULL,
	[N23] [nvarchar](250) NULL,
	[N24] [nvarchar](250) NULL,
	[N25] [nvarchar](250) NULL,
	[N26] [nvarchar](250) NULL,
	[N27] [nvarchar](250) NULL,
	[N28] [nvarchar](250) NULL,
	[N29] [nvarchar](250) NULL,
	[N30] [nvarchar](250) NULL,
	[N31] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[Tmp_Evvivo] (
	[Period_] [int] NULL,
	[Year_] [int] NULL,
	[Month_] [int] NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Money_] [float] NULL,
	[De_Money] [float] NULL,
	[Total_] [float] NULL,
	[Leave_I] [nvarchar](250) NULL,
	[Leave_D] [nvarchar](250) NULL,
	[Note_] [nvarchar](250) NULL,
	[DayDEC] [float] NULL,
	[Absent] [float] NULL
)
GO

CREATE TABLE [dbo].[tmp_FoodBeltalioCo] (
	[Time_] [datetime] NULL,
	[FoodName] [nvarchar](50) NULL,
	[Food1] [varchar](50) NULL,
	[Food2] [varchar](50) NULL,
	[Food3] [varchar](50) NULL,
	[Type] [nvarchar](3) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Work_] [datetime] NULL
)
GO

CREATE TABLE [dbo].[tmp_FoodBeltalioGo] (
	[CM5] [nvarchar](100) NULL,
	[F1] [int] NULL,
	[F2] [int] NULL,
	[F3] [int] NULL,
	[Date_] [datetime] NULL,
	[PersonID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TMP_PayrollWorkplaze] (
	[WP_NumSend] [float] NULL,
	[RPT_ID] [numeric](18, 0) NULL,
	[WP_Status] [nvarchar](250) NULL,
	[WP_Year] [nvarchar](250) NULL,
	[WP_Period] [nvarchar](250) NULL,
	[OpenErorStatus] [int] NULL,
	[WP_Company] [float] NULL,
	[Send_Date] [datetime] NULL,
	[RPT_PathAttach] [nvarchar](250) NULL,
	[WP_Month] [nvarchar](250) NULL,
	[WP_UserSend] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[Tmp_PositionHolidayEvvivo] (
	[PositionMoney] [numeric](18, 2) NULL,
	[PositionID] [numeric](18, 0) NULL,
	[ID_Company] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[Tmp_ReportELLEDOR] (
	[TYear] [int] NULL,
	[TMonth] [int] NULL,
	[CMID] [numeric](18, 0) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[Type_] [bit] NULL,
	[NameProject] [nvarchar](250) NULL,
	[ProjectCode] [nvarchar](50) NULL,
	[D] [float] NULL,
	[M] [int] NULL,
	[H] [float] NULL
)
GO

CREATE TABLE [dbo].[TMP_RptWorkplaze] (
	[RPT_StatusSend] [float] NULL,
	[rpt_code] [nvarchar](250) NULL,
	[RPT_ID] [numeric](18, 0) NULL,
	[RPT_PathAttach] [nvarchar](250) NULL,
	[RPT_Spath] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[tmp_sysReport] (
	[Note_] [nvarchar](250) NULL,
	[Y_] [int] NULL,
	[M_] [int] NULL,
	[P_] [int] NULL,
	[Personid] [numeric](18, 0) NULL,
	[AMount] [numeric](18, 2) NULL,
	[OH1] [nvarchar](250) NULL,
	[OM1] [nvarchar](250) NULL,
	[OH2] [nvarchar](250) NULL,
	[OM2] [nvarchar](250) NULL,
	[OH3] [nvarchar](250) NULL,
	[OM3] [nvarchar](250) NULL,
	[OH4] [nvarchar](250) NULL,
	[OM4] [nvarchar](250) NULL,
	[OH5] [nvarchar](250) NULL,
	[OM5] [nvarchar](250) NULL
)
GO

CREATE TABLE [dbo].[TN_Icom] (
	[icom] [nvarchar](50) NULL,
	[idpersonevalast] [numeric](18, 0) NULL,
	[Hos2] [varchar](1500) NULL,
	[Hos3] [varchar](1500) NULL,
	[Hos4] [varchar](1500) NULL,
	[Hos5] [varchar](1500) NULL,
	[Hos11] [numeric](18, 2) NULL,
	[Hos21] [numeric](18, 2) NULL,
	[Hos31] [numeric](18, 2) NULL,
	[Hos41] [numeric](18, 2) NULL,
	[Hos51] [numeric](18, 2) NULL,
	[Hos1] [varchar](1000) NULL,
	[per1per] [numeric](18, 2) NULL,
	[per2per] [numeric](18, 2) NULL,
	[per3per] [numeric](18, 2) NULL,
	[per4per] [numeric](18, 2) NULL
)
GO

CREATE TABLE [dbo].[TN_Patern__Course] (
	[Type_CourseID] [numeric](18, 0) NULL
)
GO

CREATE TABLE [dbo].[TN_Type_Course] (
	[Type_CourseID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Type_CourseNameT] [nvarchar](250) NULL,
	[Type_CourseNameE] [nvarchar](250) NULL,
	CONSTRAINT [PK_TN_Type_Course] PRIMARY KEY CLUSTERED ([Type_CourseID])
)
GO

-- The canteen scans frmCal_FoodBrilanix counts and frmViewTime lists (TimeInout the scan's date and time).
CREATE TABLE [dbo].[V_Food] (
	[PersonCardID] [nvarchar](100) NULL,
	[TimeInout] [datetime] NULL,
	[machname] [nvarchar](250) NULL,
	[SN] [nvarchar](200) NULL
)
GO

CREATE TABLE [dbo].[V_LUNCH_SCHEDULE] (
	[COMPANY_CD] [float] NULL,
	[LUNCH_SCH_DT] [datetime] NULL
)
GO
-- Seed rows. The ID columns are IDENTITY, so on an empty database the company and the user are 1.
INSERT INTO [COM_Company] ([Company_Code], [Company_NameT], [Company_NameE]) VALUES ('001', N'บริษัท', N'Company')
GO
-- HP_D and HP_M (working hours a day of daily and of monthly staff) must be "hh:mm": Load_Com
-- splits them on ":" outside any Try when the user logs in. SumLeave1 and SumleaveOther are the days the
-- annual and the other leave are counted from (frmConfigLeaveTime), read as dates: the year's first day.
-- CKSumLateBeforcePeriod 'N': the month run counts lateness in the period's part before a salary change
-- (frmConfigCompany's default, "ก่อนปรับ"); it compares the value outside any Try.
INSERT INTO [TAM_SETUPCompany] ([ID_Company], [HP_D], [HP_M], [DperMonth], [SumLeave1], [SumleaveOther], [CKSumLateBeforcePeriod]) VALUES (1, '08:00', '08:00', 30, DATEADD(year, DATEDIFF(year, 0, GETDATE()), 0), DATEADD(year, DATEDIFF(year, 0, GETDATE()), 0), 'N')
GO
-- The company's OT rates (frmConfigCompany's defaults), which the day process files each OT under.
INSERT INTO [PR_Configcompany] ([OT1], [OT2], [OT3], [OT4], [OT5], [ID_Company]) VALUES (1, 1, 1, 1, 1, 1)
GO
INSERT INTO [ADM_User] ([UserName], [Pwd], [WH_Person]) VALUES ('admin', 'admin', '')
GO
INSERT INTO [ADM_ckCompany] ([ID_User], [ID_Company]) VALUES (1, 1)
GO
-- No KeyCode, KeyCodeUser or RegisterLockKey: the database is unregistered, as after a new install.
INSERT INTO [TAM_ConfigProgramTime] ([Type_Process]) VALUES (0)
GO
INSERT INTO [pnm_ckcom] ([ckCom], [ckcomFingerScanner], [IClockServerIP]) VALUES ('', '', '')
GO
INSERT INTO [TN_Icom] ([icom]) VALUES ('')
GO
-- The months and years the evaluation screens are chosen by (frmImportAllowExp0 and the evaluation reports list
-- EVM_Month and EVM_Year; nothing in the program adds months). Years as frmImportAllowExp0's block for one
-- customer inserts them: yea_nameT the Buddhist year, yea_nameE the year AD, yea_id given by the table.
INSERT INTO [EVM_Month] ([mon_id], [mon_nameT]) VALUES (1, N'มกราคม'), (2, N'กุมภาพันธ์'), (3, N'มีนาคม'), (4, N'เมษายน'), (5, N'พฤษภาคม'), (6, N'มิถุนายน'), (7, N'กรกฎาคม'), (8, N'สิงหาคม'), (9, N'กันยายน'), (10, N'ตุลาคม'), (11, N'พฤศจิกายน'), (12, N'ธันวาคม')
GO
INSERT INTO [EVM_Year] ([yea_nameT], [yea_nameE]) VALUES ('2558', '2015'), ('2559', '2016'), ('2560', '2017'), ('2561', '2018'), ('2562', '2019'), ('2563', '2020'), ('2564', '2021'), ('2565', '2022'), ('2566', '2023'), ('2567', '2024'), ('2568', '2025'), ('2569', '2026'), ('2570', '2027'), ('2571', '2028'), ('2572', '2029'), ('2573', '2030'), ('2574', '2031'), ('2575', '2032'), ('2576', '2033'), ('2577', '2034'), ('2578', '2035')
GO
-- The holiday format the annual holidays are kept under (frmConfigHoliday lists the formats to choose from).
INSERT INTO [TAM_PlateHoliday] ([NamePlateHoliday]) VALUES (N'วันหยุดประจำปี')
GO
-- S_OTH1 to S_OTH6 are display columns the day-check forms add to their own results (frmShowDatabyday,
-- frmAfterProcessDay, frmCkDataProcessDay); TAM_TimeDay holds only OTH1 to OTH6.
ALTER TABLE [dbo].[TAM_TimeDay] DROP COLUMN [S_OTH1], [S_OTH2], [S_OTH3], [S_OTH4], [S_OTH5], [S_OTH6]
GO
-- TAM_TmpSETElnozo: the discipline settings of the report setup (frmsetElnozo, FrmReport); DB_UpdateDB
-- makes it only for TypeProcess 23, while the menu item shows wherever report 178 is allowed.
CREATE TABLE [dbo].[TAM_TmpSETElnozo] (
	[IDCompany] [numeric](18, 0) NOT NULL ,
	[V1] [numeric](18, 0) NULL ,
	[V2] [numeric](18, 0) NULL ,
	CONSTRAINT [PK_TAM_TmpSETElnozo] PRIMARY KEY CLUSTERED ([IDCompany])
)
GO

-- Approval groups (frmApproveToPerson writes approvers 1 to 6; the OT group keeps the engine e-mail,
-- the leave group the approve pattern and Sunday case); DB_UpdateDB's own CREATE then finds them made.
CREATE TABLE [dbo].[TAM_ApproveGroup] (
	[groupid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[groupcode] [varchar](50) NOT NULL,
	[personid1] [numeric](18, 0) NOT NULL,
	[personid2] [numeric](18, 0) NULL,
	[personid3] [numeric](18, 0) NULL,
	[remark] [varchar](250) NULL,
	[companyid] [numeric](18, 0) NOT NULL,
	[personid4] [numeric](18, 0) NULL,
	[personid5] [numeric](18, 0) NULL,
	[personid6] [numeric](18, 0) NULL,
	[Email_NorrarixEngine] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAM_ApproveGroup] PRIMARY KEY CLUSTERED ([groupid]),
	CONSTRAINT [IX_TAM_ApproveGroup] UNIQUE NONCLUSTERED ([groupcode], [companyid])
)
GO

CREATE TABLE [dbo].[TAM_ApproveLeaveGroup] (
	[groupid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[groupcode] [varchar](50) NOT NULL,
	[personid1] [numeric](18, 0) NOT NULL,
	[personid2] [numeric](18, 0) NULL,
	[personid3] [numeric](18, 0) NULL,
	[remark] [varchar](250) NULL,
	[companyid] [numeric](18, 0) NOT NULL,
	[personid4] [numeric](18, 0) NULL,
	[personid5] [numeric](18, 0) NULL,
	[personid6] [numeric](18, 0) NULL,
	[pmkapprovepattern] [varchar](50) NULL,
	[JALTELIXApprovePattern] [varchar](50) NULL,
	[JALTELIXApproveCaseLeaveSunday] [int] NULL,
	CONSTRAINT [PK_TAM_ApproveLeaveGroup] PRIMARY KEY CLUSTERED ([groupid]),
	CONSTRAINT [IX_TAM_ApproveLeaveGroup] UNIQUE NONCLUSTERED ([groupcode], [companyid])
)
GO

CREATE TABLE [dbo].[TAM_ApproveTimeInoutGroup] (
	[groupid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[groupcode] [varchar](50) NOT NULL,
	[personid1] [numeric](18, 0) NOT NULL,
	[personid2] [numeric](18, 0) NULL,
	[personid3] [numeric](18, 0) NULL,
	[remark] [varchar](250) NULL,
	[companyid] [numeric](18, 0) NOT NULL,
	[personid4] [numeric](18, 0) NULL,
	[personid5] [numeric](18, 0) NULL,
	[personid6] [numeric](18, 0) NULL,
	CONSTRAINT [PK_TAM_ApproveTimeInoutGroup] PRIMARY KEY CLUSTERED ([groupid]),
	CONSTRAINT [IX_TAM_ApproveTimeInoutGroup] UNIQUE NONCLUSTERED ([groupcode], [companyid])
)
GO

-- The contract dates frmTmpEmp shows and binds for each person.
ALTER TABLE [dbo].[PNT_Person] ADD [ContractBegin] [datetime] NULL, [ContractExpire] [datetime] NULL
GO

-- The jobs of a day frmJobDRAVOFEN saves (DB_UpdateDB makes the table without the company, document and
-- time of each job, which the form saves and lists).
CREATE TABLE [dbo].[TAP_Job_DRAVOFEN] (
	[PersonId] [numeric](18, 0) NOT NULL,
	[Date_] [date] NOT NULL,
	[Job1_Code] [numeric](18, 0) NULL,
	[Job1_RatesJob] [float] NULL,
	[Job1_Percent] [float] NULL,
	[Job1_BathJob] [float] NULL,
	[Job1_OT] [varchar](6) NULL,
	[Job1_RatesOT] [float] NULL,
	[Job1_BathOT] [float] NULL,
	[Job2_Code] [numeric](18, 0) NULL,
	[Job2_RatesJob] [float] NULL,
	[Job2_Percent] [float] NULL,
	[Job2_BathJob] [float] NULL,
	[Job2_OT] [varchar](6) NULL,
	[Job2_RatesOT] [float] NULL,
	[Job2_BathOT] [float] NULL,
	[Job3_Code] [numeric](18, 0) NULL,
	[Job3_RatesJob] [float] NULL,
	[Job3_Percent] [float] NULL,
	[Job3_BathJob] [float] NULL,
	[Job3_OT] [varchar](6) NULL,
	[Job3_RatesOT] [float] NULL,
	[Job3_BathOT] [float] NULL,
	[Company_1] [nvarchar](250) NULL,
	[Company_2] [nvarchar](250) NULL,
	[Company_3] [nvarchar](250) NULL,
	[Doc_1] [nvarchar](250) NULL,
	[Doc_2] [nvarchar](250) NULL,
	[Doc_3] [nvarchar](250) NULL,
	[Time_1] [nvarchar](50) NULL,
	[Time_2] [nvarchar](50) NULL,
	[Time_3] [nvarchar](50) NULL,
	CONSTRAINT [PK_TAP_Job_TAK] PRIMARY KEY CLUSTERED ([PersonId], [Date_])
)
GO

-- The OT rates by position frmSetup_Cyretix keeps (DB_UpdateDB makes it only for the ForSolar setup).
CREATE TABLE [dbo].[TAP_Position_Cyretix] (
	[PositionID] [numeric](18, 0) NOT NULL,
	[ID_Company] [numeric](18, 0) NOT NULL,
	[N_Hour] [nvarchar](10) NULL,
	[H_Hour] [nvarchar](10) NULL,
	[O11] [nvarchar](10) NULL,
	[O12] [nvarchar](10) NULL,
	[O13] [nvarchar](10) NULL,
	[O21] [nvarchar](10) NULL,
	[O22] [nvarchar](10) NULL,
	[O23] [nvarchar](10) NULL,
	[O31] [nvarchar](10) NULL,
	[O32] [nvarchar](10) NULL,
	[O33] [nvarchar](10) NULL,
	[O41] [nvarchar](10) NULL,
	[O42] [nvarchar](10) NULL,
	[O43] [nvarchar](10) NULL,
	[O51] [nvarchar](10) NULL,
	[O52] [nvarchar](10) NULL,
	[O53] [nvarchar](10) NULL,
	CONSTRAINT [PK_TAP_Position_Cyretix] PRIMARY KEY CLUSTERED ([PositionID], [ID_Company])
)
GO

-- The service money by month and its settings FrmCalServiceBrilanix keeps per company (DB_UpdateDB makes
-- both only for TypeProcess 21, and without the company and the settings the form saves).
CREATE TABLE [dbo].[TAM_BrilanixService] (
	[Month_] [int] NOT NULL,
	[Id_company] [numeric](18, 0) NOT NULL,
	[Service_MoneyM] [float] NULL,
	[Service_MoneyD] [float] NULL,
	CONSTRAINT [PK_TAM_BrilanixService] PRIMARY KEY CLUSTERED ([Month_], [Id_company])
)
GO

CREATE TABLE [dbo].[TAM_BrilanixServiceConfig] (
	[ID_] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Config_M] [nvarchar](250) NULL,
	[Config_D] [nvarchar](250) NULL,
	[LeaveAB_Notel_Normal] [float] NULL,
	[LeaveAB_Tel_Normal] [float] NULL,
	[LeaveSick_Tel] [float] NULL,
	[LeaveSick_noTel] [float] NULL,
	[LeaveBisiness] [float] NULL,
	[CO] [nvarchar](50) NULL,
	[CX] [nvarchar](50) NULL,
	[FA] [nvarchar](50) NULL,
	[ST] [nvarchar](50) NULL,
	[SN] [nvarchar](50) NULL,
	[SD] [nvarchar](50) NULL,
	[mCO] [nvarchar](50) NULL,
	[mCX] [nvarchar](50) NULL,
	[mFA] [nvarchar](50) NULL,
	[mST] [nvarchar](50) NULL,
	[mSN] [nvarchar](50) NULL,
	[mSD] [nvarchar](50) NULL,
	[dCO] [nvarchar](50) NULL,
	[dCX] [nvarchar](50) NULL,
	[dFA] [nvarchar](50) NULL,
	[dST] [nvarchar](50) NULL,
	[dSN] [nvarchar](50) NULL,
	[dSD] [nvarchar](50) NULL,
	[Id_company] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_TAM_BrilanixServiceConfig] PRIMARY KEY CLUSTERED ([ID_])
)
GO

-- Length of service from @d1 to @d2 as years/months/days, the text frmTmpEmp shows and frmCalSummerValleno
-- splits on '/'.
CREATE FUNCTION [dbo].[date1] (@d1 datetime, @d2 datetime)
RETURNS nvarchar(30)
AS
BEGIN
	DECLARE @m int
	SET @m = DATEDIFF(month, @d1, @d2)
	IF DAY(@d2) < DAY(@d1) SET @m = @m - 1
	RETURN CAST(@m / 12 AS nvarchar(10)) + '/' + CAST(@m % 12 AS nvarchar(10)) + '/' + CAST(DATEDIFF(day, DATEADD(month, @m, @d1), @d2) AS nvarchar(10))
END
GO

-- The job notes frmJobDRAVOFEN offers (made by frmUpdateDataBase's update, not by DB_UpdateDB).
CREATE TABLE [dbo].[TAM_NoteDRAVOFEN] (
	[NOTE_] [nvarchar](100) NOT NULL,
	CONSTRAINT [PK_TAM_NoteDRAVOFEN] PRIMARY KEY CLUSTERED ([NOTE_])
)
GO

-- The company's time-rounding settings (frmConfigCutTime edits this row; the day process and the rounding
-- report read it): every tier "from,to,rounded" is 0,0,0 and every switch off, so nothing is rounded until it is set.
INSERT INTO TAM_CutTime (Ck_FirstLate, ckOverLateTime, OverLateTime, CkLate_To_Abs, Late_absHour, ck_NoCountLate, ck_CutLateD, CutLate1_D, CutLate2_D, CutLate3_D, CutLate4_D, CutLate5_D, CutLate6_D, CutLate7_D, CutLate8_D, Ck_CutLateP, CutLate1_P, CutLate2_P, CutLate3_P, CutLate4_P, CutLate5_P, CutLate6_P, CutLate7_P, CutLate8_P, CkCountLate_P, Cklate_TimeorMoney, CountLate1_P, CountLate2_P, CountLate3_P, CountLate4_P, CountLate5_P, CountLate6_P, CountLate7_P, CountLate8_P, CkLateToPayroll, ck_CutLate, ck_CutBeforce, ckOverBeforce, OverBeforce, ckBeforce_To_Abs, Beforce_AbsHour, ck_NoCountBeforce, ck_CutBeforceD, CutBeforce1_D, CutBeforce2_D, CutBeforce3_D, CutBeforce4_D, CutBeforce5_D, CutBeforce6_D, CutBeforce7_D, CutBeforce8_D, Ck_CutBeforceP, CutBeforce1_P, CutBeforce2_P, CutBeforce3_P, CutBeforce4_P, CutBeforce5_P, CutBeforce6_P, CutBeforce7_P, CutBeforce8_P, ckCountBeforceP, ckBeforce_TimeorMoney, CountBeforce1_P, CountBeforce2_P, CountBeforce3_P, CountBeforce4_P, CountBeforce5_P, CountBeforce6_P, CountBeforce7_P, CountBeforce8_P, Ck_CutOT, Ck_CutAllTimeOT, CutOT1_D, CutOT2_D, CutOT3_D, CutOT4_D, CutOT5_D, CutOT6_D, CutOT7_D, CutOT8_D, CkBeforceToPayroll, ck_ProcessOTAll, CutOT9_D, CutOT10_D, CutOT11_D, CutOT12_D, CutOT1_P, CutOT2_P, CutOT3_P, CutOT4_P, CutOT5_P, CutOT6_P, CutOT7_P, CutOT8_P, CutOT9_P, CutOT10_P, CutOT11_P, CutOT12_P, CutLate21_D, CutLate22_D, CutLate23_D, CutLate24_D, CutLate25_D, CutLate26_D, CutLate27_D, CutLate28_D, Cut2OT1_D, Cut2OT2_D, Cut2OT3_D, Cut2OT4_D, Cut2OT5_D, Cut2OT6_D, Cut2OT7_D, Cut2OT8_D, Cut2OT9_D, Cut2OT10_D, Cut2OT11_D, Cut2OT12_D, CutOT_A1, CutOT_A2, CutOT_A3, CutOT_A4, CutOT_A5, CutOT_A6, CutOT_A7, CutOT_A8, CutOT_A9, CutOT_A10, CutOT_A11, CutOT_A12, CutOT_B1, CutOT_B2, CutOT_B3, CutOT_B4, CutOT_B5, CutOT_B6, CutOT_B7, CutOT_B8, CutOT_B9, CutOT_B10, CutOT_B11, CutOT_B12, ID_Company)
VALUES (0, 0, 0, 0, 0, 0, 0, '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', 0, '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', 0, 0, '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', 0, 0, 0, 0, 0, 0, 0, 0, 0, '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', 0, '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', 0, 0, '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', 0, 0, '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', 0, 0, '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', '0,0,0', 1)
GO

-- The company's report grouping (FrmGroupReport edits it; FrmReport sorts and groups every report by the
-- row it shows first): by the first organisation level (1 = PNM_Cmb1), no second or third level.
-- FrmReport.AddGroup makes such rows only for the other editions.
INSERT INTO [TAM_GroupReport] ([ID_Company], [Group1], [Group2], [Group3]) VALUES (1, '1', '', '')
GO

-- The kinds of punch (TAP_TimeInOut.ID_SInOut): 1 as the import of the time recorders writes every punch, 2 as
-- a user adds one (frmAddTimePerson); the day process and the raw-data reports read punches joined to them.
-- Neither cancels the meal money (ckPayShift) or the diligence allowance (CkpayDiligent).
INSERT INTO [TAM_StatusInout] ([ckPayShift], [DetailT], [CkpayDiligent], [DetailE]) VALUES (0, N'เครื่องบันทึกเวลา', 0, N'Time recorder')
GO
INSERT INTO [TAM_StatusInout] ([ckPayShift], [DetailT], [CkpayDiligent], [DetailE]) VALUES (0, N'เพิ่มเวลา', 0, N'Added by a user')
GO
-- 3 a forgotten card, which a user enters for a person (frmWorkOutside offers the kinds other than 1 and 2)
-- and the diligence allowance counts against the person (CkpayDiligent; the month run's ck_Noinout).
INSERT INTO [TAM_StatusInout] ([ckPayShift], [DetailT], [CkpayDiligent], [DetailE]) VALUES (0, N'ลืมบัตร', 1, N'Forgot card')
GO

-- The rows FrmReport's preparation steps write for this computer (Com) and the reports read: one per
-- person, N1 to N31, S1 to S3 and NNote as the step fills them.
CREATE TABLE [dbo].[Tmp_Report] (
	[Com] [nvarchar](250) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[N1] [nvarchar](250) NULL,
	[N2] [nvarchar](250) NULL,
	[N3] [nvarchar](250) NULL,
	[N4] [nvarchar](250) NULL,
	[N5] [nvarchar](250) NULL,
	[N6] [nvarchar](250) NULL,
	[N7] [nvarchar](250) NULL,
	[N8] [nvarchar](250) NULL,
	[N9] [nvarchar](250) NULL,
	[N10] [nvarchar](250) NULL,
	[N11] [nvarchar](250) NULL,
	[N12] [nvarchar](250) NULL,
	[N13] [nvarchar](250) NULL,
	[N14] [nvarchar](250) NULL,
	[N15] [nvarchar](250) NULL,
	[N16] [nvarchar](250) NULL,
	[N17] [nvarchar](250) NULL,
	[N18] [nvarchar](250) NULL,
	[N19] [nvarchar](250) NULL,
	[N20] [nvarchar](250) NULL,
	[N21] [nvarchar](250) NULL,
	[N22] [nvarchar](250) NULL,
	[N23] [nvarchar](250) NULL,
	[N24] [nvarchar](250) NULL,
	[N25] [nvarchar](250) NULL,
	[N26] [nvarchar](250) NULL,
	[N27] [nvarchar](250) NULL,
	[N28] [nvarchar](250) NULL,
	[N29] [nvarchar](250) NULL,
	[N30] [nvarchar](250) NULL,
	[N31] [nvarchar](250) NULL,
	[S1] [nvarchar](250) NULL,
	[S2] [nvarchar](250) NULL,
	[S3] [nvarchar](250) NULL,
	[NNote] [nvarchar](250) NULL
)
GO

-- Each person's count of normal work days (S) for FrmReport's cost-centre report, per computer (Com).
CREATE TABLE [dbo].[TMP_ReportAgility] (
	[Com] [nvarchar](250) NULL,
	[PersonID] [numeric](18, 0) NULL,
	[S] [int] NULL,
	[B] [int] NULL
)
GO
