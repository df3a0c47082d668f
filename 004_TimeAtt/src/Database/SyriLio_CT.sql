-- Tables the program reads from the SyriLio_CT database (the training records and the piece-rate work), with
-- the columns it uses. frmVelnoLiaAdd lists and saves the training times there; frmCT, frmCT_Making and
-- frmCT_Product keep the piece-rate groups, products and work, which the month process reads.
CREATE TABLE [dbo].[TAP_TimeReport] (
	[Date_] [datetime] NOT NULL,
	[TimeS] [nvarchar](10) NOT NULL,
	[TimeE] [nvarchar](10) NULL,
	[Note_] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAP_TimeReport] PRIMARY KEY CLUSTERED ([Date_], [TimeS])
)
GO

CREATE TABLE [dbo].[ct_group] (
	[Group_ID] [numeric](18, 0) NOT NULL,
	CONSTRAINT [PK_ct_group] PRIMARY KEY CLUSTERED ([Group_ID])
)
GO

CREATE TABLE [dbo].[CT_Product] (
	[productid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL,
	[Group_ID] [numeric](18, 0) NULL,
	[ProductWeight] [float] NULL,
	CONSTRAINT [PK_CT_Product] PRIMARY KEY CLUSTERED ([productid])
)
GO

CREATE TABLE [dbo].[ct_making] (
	[date_] [datetime] NOT NULL,
	[group_id] [numeric](18, 0) NOT NULL,
	[personid] [numeric](18, 0) NOT NULL,
	[productid] [numeric](18, 0) NOT NULL,
	[qty] [float] NULL,
	[ProductWeight] [float] NULL,
	[totalweight] [float] NULL,
	CONSTRAINT [PK_ct_making] PRIMARY KEY CLUSTERED ([date_], [group_id], [personid], [productid])
)
GO

CREATE TABLE [dbo].[CT_PersonMaking] (
	[Total_money] [numeric](18, 2) NULL,
	[PersonID] [numeric](18, 0) NOT NULL,
	[Date_] [datetime] NOT NULL,
	CONSTRAINT [PK_CT_PersonMaking] PRIMARY KEY CLUSTERED ([PersonID], [Date_])
)
GO
