CREATE TABLE [dbo].[_zsDataVersion] (
	[ChangeId] [int] IDENTITY (1, 1) NOT NULL CONSTRAINT [PK__zsDataVersion] PRIMARY KEY,
	[ScriptPath] [nvarchar] (255) NULL,
	[ScriptFile] [nvarchar] (255) NOT NULL,
	[Note] [nvarchar] (255) NULL,
	[EmpUpdated] [nvarchar] (255) NULL,
	[SQLDeployVersion] [nvarchar] (50) NULL
)
GO
