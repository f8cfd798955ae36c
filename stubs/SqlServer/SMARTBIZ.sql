-- Stand-in for Microsoft SQL Server written for this project: seed of the SMARTBIZ database, the
-- SmartBizSQL accounting database the client socket reads. Run once, when SMARTBIZ.db is missing.
-- Batches are separated by GO lines and run as T-SQL through the stand-in's translator.

-- Supplier groups, terms, suppliers (AcCard; Type C cards are customers, which the sync skips)
-- and payees: read by SyncSupplier.
CREATE TABLE [dbo].[AcCardGroup] (
    [Code] [nvarchar](20) NOT NULL PRIMARY KEY,
    [Description] [nvarchar](100) NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[AcTerm] (
    [Code] [nvarchar](20) NOT NULL PRIMARY KEY,
    [Description] [nvarchar](100) NULL,
    [Days] [int] NOT NULL DEFAULT ((0)),
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[AcCard] (
    [Code] [nvarchar](20) NOT NULL PRIMARY KEY,
    [Name] [nvarchar](100) NULL,
    [Cfg] [nvarchar](10) NULL,
    [SupplierTermID] [nvarchar](20) NULL,
    [Currency] [nvarchar](10) NULL,
    [CardGroup] [nvarchar](20) NULL,
    [Address1] [nvarchar](100) NULL,
    [Address2] [nvarchar](100) NULL,
    [Address3] [nvarchar](100) NULL,
    [Address4] [nvarchar](100) NULL,
    [Tel1] [nvarchar](30) NULL,
    [Tel2] [nvarchar](30) NULL,
    [Fax] [nvarchar](30) NULL,
    [PostCode] [nvarchar](10) NULL,
    [Contact1] [nvarchar](50) NULL,
    [Contact2] [nvarchar](50) NULL,
    [Email] [nvarchar](100) NULL,
    [Homepage] [nvarchar](100) NULL,
    [Active] [nvarchar](1) NULL,
    [CreditLimit] [money] NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL,
    [Type] [nvarchar](1) NOT NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[AcPayee] (
    [Code] [nvarchar](20) NOT NULL PRIMARY KEY,
    [Name] [nvarchar](100) NULL,
    [Address1] [nvarchar](100) NULL,
    [Address2] [nvarchar](100) NULL,
    [Address3] [nvarchar](100) NULL,
    [Address4] [nvarchar](100) NULL,
    [PostCode] [nvarchar](10) NULL,
    [Tel1] [nvarchar](30) NULL,
    [Tel2] [nvarchar](30) NULL,
    [HandPhone] [nvarchar](30) NULL,
    [Fax] [nvarchar](30) NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL
) ON [PRIMARY]

-- Payment vouchers (AcSPM) and their lines (AcSPD): read by SyncPaymentVoucher, which copies the
-- I.B.G and T.T. ones.
CREATE TABLE [dbo].[AcSPM] (
    [DocumentNo] [nvarchar](20) NOT NULL PRIMARY KEY,
    [Counter] [nvarchar](10) NULL,
    [Type] [nvarchar](1) NOT NULL,
    [CardID] [nvarchar](20) NULL,
    [PayeeID] [nvarchar](20) NULL,
    [DocumentDate] [datetime] NULL,
    [PayType] [nvarchar](10) NULL,
    [Remark] [nvarchar](200) NULL,
    [PaidAmount] [money] NULL,
    [AppliedAmount] [money] NULL,
    [ExchangeRate] [float] NULL,
    [IsPosted] [bit] NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[AcSPD] (
    [DocumentNo] [nvarchar](20) NOT NULL,
    [ItemNo] [int] NOT NULL,
    [Counter] [nvarchar](10) NULL,
    [MatchDocument] [nvarchar](20) NULL,
    [MatchDate] [datetime] NULL,
    [AppliedAmount] [decimal](18, 2) NULL,
    [Account] [nvarchar](20) NULL,
    [Department] [nvarchar](20) NULL,
    [Notes] [nvarchar](200) NULL,
    [fLocalGSTAmt] [decimal](18, 2) NULL,
    [IsGstTaxExc] [nvarchar](1) NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL,
    CONSTRAINT [PK_AcSPD] PRIMARY KEY CLUSTERED ([DocumentNo] ASC, [ItemNo] ASC)
) ON [PRIMARY]

-- Single-row tables: the download counter, the upload counter (an i-Bank AcLocationID) and the
-- SmartBizSQL version that SmartSQLClient reads.
CREATE TABLE [dbo].[acutildual] (
    [Counter] [nvarchar](10) NOT NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[SysSetting] (
    [UpCounter] [nvarchar](10) NOT NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[SysParam] (
    [ParamDataBaseValue] [nvarchar](20) NOT NULL,
    [BuildNumber] [nvarchar](10) NOT NULL,
    [iCenterClientSocketCompatibleVersion] [nvarchar](30) NULL,
    [IsIntegrateToICenter] [nvarchar](1) NOT NULL DEFAULT (N'N')
) ON [PRIMARY]
GO

INSERT INTO [dbo].[acutildual] ([Counter]) VALUES (N'01')
INSERT INTO [dbo].[SysSetting] ([UpCounter]) VALUES (N'01')
INSERT INTO [dbo].[SysParam] ([ParamDataBaseValue], [BuildNumber], [iCenterClientSocketCompatibleVersion], [IsIntegrateToICenter])
VALUES (N'2012.3', N'00', N'2015.1 Build 0003', N'N')

INSERT INTO [dbo].[AcCardGroup] ([Code], [Description], [CreateBy], [CreateDate], [EditBy], [EditDate]) VALUES
    (N'LOCAL', N'Local Suppliers', N'ADMIN', '2024-01-02 09:00:00', N'ADMIN', '2024-01-02 09:00:00'),
    (N'OVERSEA', N'Overseas Suppliers', N'ADMIN', '2024-01-02 09:05:00', N'ADMIN', '2024-03-15 14:20:00')

INSERT INTO [dbo].[AcTerm] ([Code], [Description], [Days], [CreateBy], [CreateDate], [EditBy], [EditDate]) VALUES
    (N'CASH', N'Cash', 0, N'ADMIN', '2024-01-02 09:10:00', N'ADMIN', '2024-01-02 09:10:00'),
    (N'C30', N'30 Days', 30, N'ADMIN', '2024-01-02 09:11:00', N'ADMIN', '2024-01-02 09:11:00'),
    (N'C60', N'60 Days', 60, N'ADMIN', '2024-01-02 09:12:00', N'ADMIN', '2024-02-01 10:00:00')

INSERT INTO [dbo].[AcCard] ([Code], [Name], [Cfg], [SupplierTermID], [Currency], [CardGroup], [Address1], [Address2], [Address3], [Address4], [Tel1], [Tel2], [Fax], [PostCode], [Contact1], [Contact2], [Email], [Homepage], [Active], [CreditLimit], [CreateBy], [CreateDate], [EditBy], [EditDate], [Type]) VALUES
    (N'S0001', N'Alpha Trading Sdn Bhd', N'SUP', N'C30', N'MYR', N'LOCAL', N'12 Jalan Perdana', N'Taman Maju', N'Kuala Lumpur', N'', N'03-21234567', N'', N'03-21234568', N'50450', N'Mr. Lim', N'', N'sales@alpha.example', N'www.alpha.example', N'Y', 50000.00, N'ADMIN', '2024-01-05 10:00:00', N'ADMIN', '2024-01-05 10:00:00', N'S'),
    (N'S0002', N'Beta Supplies Enterprise', N'SUP', N'C60', N'MYR', N'LOCAL', N'8 Lorong Industri 3', N'Kawasan Perindustrian', N'Shah Alam', N'Selangor', N'03-55112233', N'03-55112234', NULL, N'40000', N'Ms. Tan', N'Mr. Raj', N'account@beta.example', NULL, N'Y', 20000.00, N'ADMIN', '2024-01-06 11:30:00', N'ADMIN', '2024-04-10 16:45:00', N'S'),
    (N'S0003', N'Delta Overseas Ltd', N'SUP', N'CASH', N'USD', N'OVERSEA', N'88 Harbour Road', N'Wan Chai', N'Hong Kong', N'', N'+852-21110000', N'', N'', N'', N'Mr. Chan', N'', N'', N'', N'N', NULL, N'ADMIN', '2024-02-01 09:00:00', N'ADMIN', '2024-02-01 09:00:00', N'S'),
    (N'C0001', N'Gamma Retail Customer', N'CUS', N'C30', N'MYR', N'LOCAL', N'3 Jalan Bunga', N'', N'Petaling Jaya', N'', N'03-77001122', N'', N'', N'46000', N'Mdm. Siti', N'', N'', N'', N'Y', 5000.00, N'ADMIN', '2024-01-07 12:00:00', N'ADMIN', '2024-01-07 12:00:00', N'C')

INSERT INTO [dbo].[AcPayee] ([Code], [Name], [Address1], [Address2], [Address3], [Address4], [PostCode], [Tel1], [Tel2], [HandPhone], [Fax], [CreateBy], [CreateDate], [EditBy], [EditDate]) VALUES
    (N'P0001', N'Utility Power Berhad', N'129 Jalan Bangsar', N'', N'Kuala Lumpur', N'', N'59200', N'1-300-88-5454', N'', N'012-3456789', N'', N'ADMIN', '2024-01-08 09:00:00', N'ADMIN', '2024-01-08 09:00:00'),
    (N'P0002', N'Landlord Holdings Sdn Bhd', N'5 Jalan Ampang', N'', N'Kuala Lumpur', N'', N'50450', N'03-21610000', N'', N'019-8765432', N'03-21610001', N'ADMIN', '2024-01-08 09:30:00', N'ADMIN', '2024-05-02 08:15:00')

INSERT INTO [dbo].[AcSPM] ([DocumentNo], [Counter], [Type], [CardID], [PayeeID], [DocumentDate], [PayType], [Remark], [PaidAmount], [AppliedAmount], [ExchangeRate], [IsPosted], [CreateBy], [CreateDate], [EditBy], [EditDate]) VALUES
    (N'PV240001', N'01', N'S', N'S0001', NULL, '2024-06-03 00:00:00', N'I.B.G', N'Payment for May invoices', 1500.00, 1500.00, 1.0, 1, N'ADMIN', '2024-06-03 10:15:00', N'ADMIN', '2024-06-03 10:15:00'),
    (N'PV240002', N'01', N'O', NULL, N'P0001', '2024-06-05 00:00:00', N'T.T.', N'Electricity May 2024', 320.50, 320.50, 1.0, 1, N'ADMIN', '2024-06-05 11:00:00', N'ADMIN', '2024-06-05 11:00:00'),
    (N'PV240003', N'01', N'S', N'S0002', NULL, '2024-06-07 00:00:00', N'CHEQUE', N'Cheque payment, not for i-Bank', 780.00, 780.00, 1.0, 0, N'ADMIN', '2024-06-07 09:45:00', N'ADMIN', '2024-06-07 09:45:00'),
    (N'PV240004', N'01', N'S', N'S0002', NULL, '2024-06-10 00:00:00', N'T.T.', N'Payment for April invoice', 2450.75, 2450.75, 1.0, 0, N'ADMIN', '2024-06-10 15:30:00', N'ADMIN', '2024-06-11 09:00:00')

INSERT INTO [dbo].[AcSPD] ([DocumentNo], [ItemNo], [Counter], [MatchDocument], [MatchDate], [AppliedAmount], [Account], [Department], [Notes], [fLocalGSTAmt], [IsGstTaxExc], [CreateBy], [CreateDate], [EditBy], [EditDate]) VALUES
    (N'PV240001', 1, N'01', N'INV-A1001', '2024-05-06 00:00:00', 1000.00, N'4000', N'', N'', 0, N'N', N'ADMIN', '2024-06-03 10:15:00', N'ADMIN', '2024-06-03 10:15:00'),
    (N'PV240001', 2, N'01', N'INV-A1002', '2024-05-20 00:00:00', 500.00, N'4000', N'', N'', 0, N'N', N'ADMIN', '2024-06-03 10:15:00', N'ADMIN', '2024-06-03 10:15:00'),
    (N'PV240002', 1, N'01', NULL, NULL, 320.50, N'6100', N'ADM', N'Electricity', 18.14, N'Y', N'ADMIN', '2024-06-05 11:00:00', N'ADMIN', '2024-06-05 11:00:00'),
    (N'PV240003', 1, N'01', N'INV-B2001', '2024-05-15 00:00:00', 780.00, N'4000', N'', N'', 0, N'N', N'ADMIN', '2024-06-07 09:45:00', N'ADMIN', '2024-06-07 09:45:00'),
    (N'PV240004', 1, N'01', N'INV-B1990', '2024-04-22 00:00:00', 2450.75, N'4000', N'', N'', 0, N'N', N'ADMIN', '2024-06-10 15:30:00', N'ADMIN', '2024-06-11 09:00:00')
GO
