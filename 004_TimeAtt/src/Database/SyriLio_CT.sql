-- Tables the program reads from the SyriLio_CT database (the training records), with the columns it uses.
-- frmVelnoLiaAdd lists and saves the training times there.
CREATE TABLE [dbo].[TAP_TimeReport] (
	[Date_] [datetime] NOT NULL,
	[TimeS] [nvarchar](10) NOT NULL,
	[TimeE] [nvarchar](10) NULL,
	[Note_] [nvarchar](250) NULL,
	CONSTRAINT [PK_TAP_TimeReport] PRIMARY KEY CLUSTERED ([Date_], [TimeS])
)
GO
