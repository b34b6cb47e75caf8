SET ANSI_NULLS ON
SET QUOTED_IDENTIFIER ON
CREATE TABLE [dbo].[JK_Session](
[JK_Session_ID] [int] IDENTITY(1,1) NOT NULL,
[JK_Session_KEY] [nvarchar](100) NOT NULL,
[JK_Session_User] [nvarchar](50) NOT NULL,
[JK_Session_Pass] [nvarchar](50) NOT NULL,
[JK_Session_Baza] [nvarchar](128) NOT NULL,
CONSTRAINT [PK_JK_Session] PRIMARY KEY CLUSTERED ([JK_Session_ID] ASC) ON [PRIMARY]
) ON [PRIMARY]
