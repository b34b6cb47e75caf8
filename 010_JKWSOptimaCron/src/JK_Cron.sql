SET ANSI_NULLS ON
SET QUOTED_IDENTIFIER ON
CREATE TABLE [dbo].[JK_Cron](
[JK_Cron_ID] [int] IDENTITY(1,1) NOT NULL,
[JK_Cron_SessionID] [int] NULL,
[JK_Cron_Dzialanie] [nvarchar](100) NOT NULL,
[JK_Cron_JSON] [nvarchar](max) NULL,
[JK_Cron_Start] [datetime] NOT NULL DEFAULT (getdate()),
[JK_Cron_Koniec] [datetime] NULL,
[JK_Cron_Rezultat] [nvarchar](max) NULL,
[JK_Cron_Zakonczony] [int] NOT NULL DEFAULT ((0)),
[JK_Cron_Poprawnie] [int] NOT NULL DEFAULT ((0)),
CONSTRAINT [PK_JK_Cron] PRIMARY KEY CLUSTERED ([JK_Cron_ID] ASC) ON [PRIMARY]
) ON [PRIMARY]
