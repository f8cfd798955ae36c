-- Stand-in for Microsoft SQL Server written for this project: seed of the IBANK database, the
-- i-Bank server's own database. Run once, when IBANK.db is missing. Batches are separated by GO
-- lines; a batch "CREATE PROCEDURE name @a, @b AS <SQLite statements>" stores a procedure, whose
-- EXEC binds its arguments to @a, @b in order; any other batch runs as T-SQL.

-- Companies, the i-Bank system version, locations (AcLocationID is SmartBizSQL's upload counter)
-- and the i-Bank users the i-Bank server stand-in signs in.
CREATE TABLE [dbo].[AcCompany] (
    [AcCompanyID] [nvarchar](20) NOT NULL PRIMARY KEY,
    [AcCompanyName] [nvarchar](100) NOT NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[AcSystem] (
    [SystemVersion] [nvarchar](20) NOT NULL,
    [SystemBuildNumber] [nvarchar](10) NOT NULL,
    [SmartSQLClientSocketCompatibleVersion] [nvarchar](30) NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[AcLocation] (
    [AcLocationID] [nvarchar](20) NOT NULL PRIMARY KEY,
    [AcLocationDesc] [nvarchar](100) NULL,
    [AcCompanyID] [nvarchar](20) NOT NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[IBankUser] (
    [UserID] [nvarchar](50) NOT NULL PRIMARY KEY,
    [UserPassword] [nvarchar](50) NOT NULL
) ON [PRIMARY]

-- Registered client sockets, their two syncs (PaymentVoucher, Supplier) and the sync log.
CREATE TABLE [dbo].[AcClientSocketSQL] (
    [AcClientSocketSQLID] [nvarchar](20) NOT NULL PRIMARY KEY,
    [AcClientSocketSQLDesc] [nvarchar](100) NULL,
    [AcCompanyID] [nvarchar](20) NOT NULL,
    [IsAutoRun] [nvarchar](1) NOT NULL DEFAULT (N'N'),
    [AutoRunInMinute] [int] NOT NULL DEFAULT ((60)),
    [IsFreshDownloadAll] [nvarchar](1) NOT NULL DEFAULT (N'N'),
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL,
    [Stamp] [int] NOT NULL DEFAULT ((0))
) ON [PRIMARY]

CREATE TABLE [dbo].[AcClientSocketSQLSyncAs] (
    [AcClientSocketSQLID] [nvarchar](20) NOT NULL,
    [AcClientSocketSQLSyncID] [nvarchar](30) NOT NULL,
    [SyncDate] [datetime] NULL,
    [SyncAutoRunEnabled] [nvarchar](1) NOT NULL DEFAULT (N'N'),
    [SyncAutoRunInMinute] [int] NOT NULL DEFAULT ((60)),
    CONSTRAINT [PK_AcClientSocketSQLSyncAs] PRIMARY KEY CLUSTERED ([AcClientSocketSQLID] ASC, [AcClientSocketSQLSyncID] ASC)
) ON [PRIMARY]

CREATE TABLE [dbo].[AcClientSocketSQLSyncAsProcessLog] (
    [AcClientSocketSQLID] [nvarchar](20) NOT NULL,
    [AcClientSocketSQLSyncID] [nvarchar](30) NOT NULL,
    [SyncDate] [datetime] NULL,
    [SyncStartTime] [datetime] NULL,
    [SyncEndTime] [datetime] NULL,
    [SyncStatus] [nvarchar](20) NULL,
    [SyncTriggerMethod] [nvarchar](30) NULL,
    [SyncLog] [ntext] NULL,
    [CreateDate] [datetime] NULL
) ON [PRIMARY]

-- The sync targets: supplier groups, terms, suppliers and payees (both in AcSupplier, payees with
-- Type P), payment vouchers and their lines.
CREATE TABLE [dbo].[AcSupGroup] (
    [AcSupGroupID] [nvarchar](20) NOT NULL PRIMARY KEY,
    [AcSupGroupDesc] [nvarchar](100) NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[AcTerm] (
    [AcTermID] [nvarchar](20) NOT NULL PRIMARY KEY,
    [AcTermDesc] [nvarchar](100) NULL,
    [TermDays] [int] NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL
) ON [PRIMARY]

CREATE TABLE [dbo].[AcSupplier] (
    [AcCompanyID] [nvarchar](20) NOT NULL,
    [AcSupplierID] [nvarchar](20) NOT NULL,
    [AcSupplierName] [nvarchar](100) NULL,
    [AcTermID] [nvarchar](20) NULL,
    [AcCurrencyID] [nvarchar](10) NULL,
    [AcSupGroupID] [nvarchar](20) NULL,
    [AcSupUDGroupID] [nvarchar](20) NULL,
    [Address1] [nvarchar](100) NULL,
    [Address2] [nvarchar](100) NULL,
    [Address3] [nvarchar](100) NULL,
    [Address4] [nvarchar](100) NULL,
    [PostalCode] [nvarchar](10) NULL,
    [Tel1] [nvarchar](30) NULL,
    [Tel2] [nvarchar](30) NULL,
    [Fax] [nvarchar](30) NULL,
    [Contact1] [nvarchar](50) NULL,
    [Contact2] [nvarchar](50) NULL,
    [Email] [nvarchar](100) NULL,
    [Homepage] [nvarchar](100) NULL,
    [Active] [nvarchar](1) NULL,
    [Type] [nvarchar](1) NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL,
    CONSTRAINT [PK_AcSupplier] PRIMARY KEY CLUSTERED ([AcCompanyID] ASC, [AcSupplierID] ASC)
) ON [PRIMARY]

CREATE TABLE [dbo].[AcPaymentVoucherM] (
    [AcCompanyID] [nvarchar](20) NOT NULL,
    [AcPaymentVoucherMID] [nvarchar](20) NOT NULL,
    [AcSupplierID] [nvarchar](20) NULL,
    [DocumentDate] [datetime] NULL,
    [Remark] [nvarchar](200) NULL,
    [LocalPaidAmount] [money] NULL,
    [LocalAppliedAmount] [money] NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL,
    CONSTRAINT [PK_AcPaymentVoucherM] PRIMARY KEY CLUSTERED ([AcCompanyID] ASC, [AcPaymentVoucherMID] ASC)
) ON [PRIMARY]

CREATE TABLE [dbo].[AcPaymentVoucherD] (
    [AcCompanyID] [nvarchar](20) NOT NULL,
    [AcPaymentVoucherMID] [nvarchar](20) NOT NULL,
    [ItemNo] [int] NOT NULL,
    [InvoiceDocumentNumber] [nvarchar](20) NULL,
    [InvoiceDocumentDate] [datetime] NULL,
    [AppliedAmount] [money] NULL,
    [InvoiceRemark] [nvarchar](200) NULL,
    [LocalGSTAmount] [money] NULL,
    [IsGSTExclusive] [nvarchar](1) NULL,
    [CreateBy] [nvarchar](20) NULL,
    [CreateDate] [datetime] NULL,
    [EditBy] [nvarchar](20) NULL,
    [EditDate] [datetime] NULL,
    CONSTRAINT [PK_AcPaymentVoucherD] PRIMARY KEY CLUSTERED ([AcCompanyID] ASC, [AcPaymentVoucherMID] ASC, [ItemNo] ASC)
) ON [PRIMARY]
GO

INSERT INTO [dbo].[AcCompany] ([AcCompanyID], [AcCompanyName]) VALUES (N'HQ', N'Smart Demo Holdings Sdn Bhd')
INSERT INTO [dbo].[AcSystem] ([SystemVersion], [SystemBuildNumber], [SmartSQLClientSocketCompatibleVersion]) VALUES (N'2015.1', N'0000', N'2015.1 Build 0003')
INSERT INTO [dbo].[AcLocation] ([AcLocationID], [AcLocationDesc], [AcCompanyID]) VALUES (N'01', N'Head Office', N'HQ')
INSERT INTO [dbo].[IBankUser] ([UserID], [UserPassword]) VALUES (N'ADMIN', N'admin')
GO

CREATE PROCEDURE pfSycnAcSupGroup @AcSupGroupID, @AcSupGroupDesc, @CreateBy, @CreateDate, @EditBy, @EditDate
AS
UPDATE AcSupGroup SET AcSupGroupDesc = @AcSupGroupDesc, EditBy = @EditBy, EditDate = @EditDate
 WHERE AcSupGroupID = @AcSupGroupID;
INSERT INTO AcSupGroup (AcSupGroupID, AcSupGroupDesc, CreateBy, CreateDate, EditBy, EditDate)
SELECT @AcSupGroupID, @AcSupGroupDesc, @CreateBy, @CreateDate, @EditBy, @EditDate
 WHERE NOT EXISTS (SELECT 1 FROM AcSupGroup WHERE AcSupGroupID = @AcSupGroupID)
GO

CREATE PROCEDURE pfSycnAcTerm @AcTermID, @AcTermDesc, @TermDays, @CreateBy, @CreateDate, @EditBy, @EditDate
AS
UPDATE AcTerm SET AcTermDesc = @AcTermDesc, TermDays = @TermDays, EditBy = @EditBy, EditDate = @EditDate
 WHERE AcTermID = @AcTermID;
INSERT INTO AcTerm (AcTermID, AcTermDesc, TermDays, CreateBy, CreateDate, EditBy, EditDate)
SELECT @AcTermID, @AcTermDesc, @TermDays, @CreateBy, @CreateDate, @EditBy, @EditDate
 WHERE NOT EXISTS (SELECT 1 FROM AcTerm WHERE AcTermID = @AcTermID)
GO

CREATE PROCEDURE pfSycnAcSupplier @Code, @Name, @AcCompanyID, @SupplierTermID, @Currency, @CardGroup, @Address1, @Address2, @Address3, @Address4, @Tel1, @Tel2, @Fax, @PostCode, @Contact1, @Contact2, @Email, @Homepage, @Active, @CreateBy, @CreateDate, @EditBy, @EditDate, @Type
AS
UPDATE AcSupplier SET AcSupplierName = @Name, AcTermID = @SupplierTermID, AcCurrencyID = @Currency, AcSupGroupID = @CardGroup,
       Address1 = @Address1, Address2 = @Address2, Address3 = @Address3, Address4 = @Address4, PostalCode = @PostCode,
       Tel1 = @Tel1, Tel2 = @Tel2, Fax = @Fax, Contact1 = @Contact1, Contact2 = @Contact2, Email = @Email, Homepage = @Homepage,
       Active = @Active, Type = @Type, EditBy = @EditBy, EditDate = @EditDate
 WHERE AcCompanyID = @AcCompanyID AND AcSupplierID = @Code;
INSERT INTO AcSupplier (AcCompanyID, AcSupplierID, AcSupplierName, AcTermID, AcCurrencyID, AcSupGroupID, Address1, Address2, Address3, Address4, PostalCode,
       Tel1, Tel2, Fax, Contact1, Contact2, Email, Homepage, Active, Type, CreateBy, CreateDate, EditBy, EditDate)
SELECT @AcCompanyID, @Code, @Name, @SupplierTermID, @Currency, @CardGroup, @Address1, @Address2, @Address3, @Address4, @PostCode,
       @Tel1, @Tel2, @Fax, @Contact1, @Contact2, @Email, @Homepage, @Active, @Type, @CreateBy, @CreateDate, @EditBy, @EditDate
 WHERE NOT EXISTS (SELECT 1 FROM AcSupplier WHERE AcCompanyID = @AcCompanyID AND AcSupplierID = @Code)
GO

CREATE PROCEDURE pfSycnAcPayee @AcSupplierID, @AcSupplierName, @AcCompanyID, @AcTermID, @AcCurrencyID, @AcSupGroupID, @AcSupUDGroupID, @BillingAddress1, @BillingAddress2, @BillingAddress3, @BillingAddress4, @BillingPostalCode, @BillingTel1, @BillingTel2, @BillingContact1, @BillingFax1, @CreateBy, @CreateDate, @EditBy, @EditDate, @Type
AS
UPDATE AcSupplier SET AcSupplierName = @AcSupplierName, AcTermID = @AcTermID, AcCurrencyID = @AcCurrencyID, AcSupGroupID = @AcSupGroupID,
       AcSupUDGroupID = @AcSupUDGroupID, Address1 = @BillingAddress1, Address2 = @BillingAddress2, Address3 = @BillingAddress3,
       Address4 = @BillingAddress4, PostalCode = @BillingPostalCode, Tel1 = @BillingTel1, Tel2 = @BillingTel2,
       Contact1 = @BillingContact1, Fax = @BillingFax1, Type = @Type, EditBy = @EditBy, EditDate = @EditDate
 WHERE AcCompanyID = @AcCompanyID AND AcSupplierID = @AcSupplierID;
INSERT INTO AcSupplier (AcCompanyID, AcSupplierID, AcSupplierName, AcTermID, AcCurrencyID, AcSupGroupID, AcSupUDGroupID, Address1, Address2, Address3,
       Address4, PostalCode, Tel1, Tel2, Contact1, Fax, Active, Type, CreateBy, CreateDate, EditBy, EditDate)
SELECT @AcCompanyID, @AcSupplierID, @AcSupplierName, @AcTermID, @AcCurrencyID, @AcSupGroupID, @AcSupUDGroupID, @BillingAddress1, @BillingAddress2, @BillingAddress3,
       @BillingAddress4, @BillingPostalCode, @BillingTel1, @BillingTel2, @BillingContact1, @BillingFax1, 'Y', @Type, @CreateBy, @CreateDate, @EditBy, @EditDate
 WHERE NOT EXISTS (SELECT 1 FROM AcSupplier WHERE AcCompanyID = @AcCompanyID AND AcSupplierID = @AcSupplierID)
GO

CREATE PROCEDURE pfSycnAcPaymentVoucherM @AcCompanyID, @DocumentNo, @CardID, @DocumentDate, @Remark, @LocalPaidAmount, @LocalAppliedAmount, @CreateBy, @CreateDate, @EditBy, @EditDate
AS
UPDATE AcPaymentVoucherM SET AcSupplierID = @CardID, DocumentDate = @DocumentDate, Remark = @Remark, LocalPaidAmount = @LocalPaidAmount,
       LocalAppliedAmount = @LocalAppliedAmount, EditBy = @EditBy, EditDate = @EditDate
 WHERE AcCompanyID = @AcCompanyID AND AcPaymentVoucherMID = @DocumentNo;
INSERT INTO AcPaymentVoucherM (AcCompanyID, AcPaymentVoucherMID, AcSupplierID, DocumentDate, Remark, LocalPaidAmount, LocalAppliedAmount, CreateBy, CreateDate, EditBy, EditDate)
SELECT @AcCompanyID, @DocumentNo, @CardID, @DocumentDate, @Remark, @LocalPaidAmount, @LocalAppliedAmount, @CreateBy, @CreateDate, @EditBy, @EditDate
 WHERE NOT EXISTS (SELECT 1 FROM AcPaymentVoucherM WHERE AcCompanyID = @AcCompanyID AND AcPaymentVoucherMID = @DocumentNo)
GO

CREATE PROCEDURE pfSycnAcPaymentVoucherD @AcCompanyID, @AcPaymentVoucherMID, @CreateBy, @CreateDate, @EditBy, @EditDate, @InvoiceDocumentNumber, @InvoiceDocumentDate, @AppliedAmount, @ItemNo, @InvoiceRemark, @LocalGSTAmount, @IsGSTExclusive
AS
UPDATE AcPaymentVoucherD SET InvoiceDocumentNumber = @InvoiceDocumentNumber, InvoiceDocumentDate = @InvoiceDocumentDate, AppliedAmount = @AppliedAmount,
       InvoiceRemark = @InvoiceRemark, LocalGSTAmount = @LocalGSTAmount, IsGSTExclusive = @IsGSTExclusive, EditBy = @EditBy, EditDate = @EditDate
 WHERE AcCompanyID = @AcCompanyID AND AcPaymentVoucherMID = @AcPaymentVoucherMID AND ItemNo = @ItemNo;
INSERT INTO AcPaymentVoucherD (AcCompanyID, AcPaymentVoucherMID, ItemNo, InvoiceDocumentNumber, InvoiceDocumentDate, AppliedAmount, InvoiceRemark, LocalGSTAmount, IsGSTExclusive, CreateBy, CreateDate, EditBy, EditDate)
SELECT @AcCompanyID, @AcPaymentVoucherMID, @ItemNo, @InvoiceDocumentNumber, @InvoiceDocumentDate, @AppliedAmount, @InvoiceRemark, @LocalGSTAmount, @IsGSTExclusive, @CreateBy, @CreateDate, @EditBy, @EditDate
 WHERE NOT EXISTS (SELECT 1 FROM AcPaymentVoucherD WHERE AcCompanyID = @AcCompanyID AND AcPaymentVoucherMID = @AcPaymentVoucherMID AND ItemNo = @ItemNo)
GO

CREATE PROCEDURE pfGenAcClientSocketSQLSyncAs @AcClientSocketSQLID
AS
INSERT INTO AcClientSocketSQLSyncAs (AcClientSocketSQLID, AcClientSocketSQLSyncID, SyncDate, SyncAutoRunEnabled, SyncAutoRunInMinute)
SELECT @AcClientSocketSQLID, s.SyncID, NULL, 'N', 60
  FROM (SELECT 'PaymentVoucher' AS SyncID UNION ALL SELECT 'Supplier') AS s
 WHERE NOT EXISTS (SELECT 1 FROM AcClientSocketSQLSyncAs x WHERE x.AcClientSocketSQLID = @AcClientSocketSQLID AND x.AcClientSocketSQLSyncID = s.SyncID)
GO

CREATE PROCEDURE pfGetAcClientSocketSQLSyncAsSetting @AcClientSocketID, @AcClientSocketSyncID
AS
SELECT SyncAutoRunEnabled, SyncAutoRunInMinute FROM AcClientSocketSQLSyncAs
 WHERE AcClientSocketSQLID = @AcClientSocketID AND AcClientSocketSQLSyncID = @AcClientSocketSyncID
GO

CREATE PROCEDURE pfSetAcClientSocketSQLSyncAsSetting @AcClientSocketID, @AcClientSocketSyncID, @SyncAutoRunInMinute, @SyncAutoRunEnabled
AS
UPDATE AcClientSocketSQLSyncAs SET SyncAutoRunInMinute = @SyncAutoRunInMinute, SyncAutoRunEnabled = @SyncAutoRunEnabled
 WHERE AcClientSocketSQLID = @AcClientSocketID AND AcClientSocketSQLSyncID = @AcClientSocketSyncID
GO

CREATE PROCEDURE pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID, @AcClientSocketSyncID, @SyncDate, @SyncStartTime, @SyncEndTime, @SyncStatus, @SyncTriggerMethod, @SyncLog
AS
INSERT INTO AcClientSocketSQLSyncAsProcessLog (AcClientSocketSQLID, AcClientSocketSQLSyncID, SyncDate, SyncStartTime, SyncEndTime, SyncStatus, SyncTriggerMethod, SyncLog, CreateDate)
VALUES (@AcClientSocketID, @AcClientSocketSyncID, @SyncDate, @SyncStartTime, @SyncEndTime, @SyncStatus, @SyncTriggerMethod, @SyncLog, strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime'));
UPDATE AcClientSocketSQLSyncAs SET SyncDate = @SyncStartTime
 WHERE AcClientSocketSQLID = @AcClientSocketID AND AcClientSocketSQLSyncID = @AcClientSocketSyncID AND @SyncStatus = 'Success'
GO
