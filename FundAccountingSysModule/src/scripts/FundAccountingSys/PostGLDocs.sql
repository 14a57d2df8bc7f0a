CREATE OR ALTER PROCEDURE PostGLDocs
    @DocOid UNIQUEIDENTIFIER,
    @DocType NVARCHAR(50)
AS
BEGIN
    -- One workflow step of a voucher, called by ctrDocStatus (and PostClaim) after it has stamped
    -- LUUser and committed: a draft voucher (negative SerialNo) moves to the status whose SerialNo is one above its own,
    -- the move is written to its DocStatus rows (the approvals history), and when the new status
    -- has MakePositive the voucher takes the next positive number of its kind (MAX + 1, at least
    -- the kind's tblCounter.InitialCounter; PreviousSerialNo keeps the draft number) and its lines
    -- go to the ledger (tblDataBaseDetail), each line with its opposite side on the header's
    -- account, under the VoucherName the history and payment screens filter on.
    SET NOCOUNT ON
    DECLARE @Status UNIQUEIDENTIFIER, @StatusNo BIGINT, @NewStatus UNIQUEIDENTIFIER, @MakePositive BIT
    DECLARE @User UNIQUEIDENTIFIER, @Serial BIGINT, @NewSerial BIGINT, @Counter BIGINT, @Voucher NVARCHAR(50)
    DECLARE @Now DATETIME, @ClaimAmount FLOAT, @Currency UNIQUEIDENTIFIER, @Rate FLOAT
    SET @Now = GETDATE()

    IF @DocType = 'Journal'
    BEGIN
        SELECT @Status = tblConfJournalVoucherStatus, @User = LUUser, @Serial = SerialNo FROM tblJournalVoucherH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfJournalVoucherStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfJournalVoucherStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblJournalVoucherDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblJournalVoucherH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblJournalVoucherH SET tblConfJournalVoucherStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblJournalVoucherH WHERE SerialNo > 0
            SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 1 AND GCRecord IS NULL
            IF @Counter > @NewSerial SET @NewSerial = @Counter
            UPDATE tblJournalVoucherH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'Journal Voucher'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, FundSourceID, ActivityID, CostCenterID, ProjectID, SectorID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, JVoucherType, tblCheques, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, CASE WHEN d.transactionType = 1 THEN 'C' ELSE 'D' END, d.tblAccount, d.tblAccountRef, d.tblFund, d.tblFundSource, d.tblActivity, d.tblCostCenter, d.tblProject, d.tblSector, d.tblCurrency, d.CurrencyRate, d.Amount, ISNULL(d.LocalDrAmount, 0) + ISNULL(d.LocalCrAmount, 0), h.FinancialOperationDate, h.JournalVoucheDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, h.tblJVoucherType, d.tblCheques, 0, 0
            FROM tblJournalVoucherD d JOIN tblJournalVoucherH h ON h.Oid = d.tblJournalVoucherH
            WHERE d.tblJournalVoucherH = @DocOid AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'Obligation'
    BEGIN
        SELECT @Status = tblConfObligationStatus, @User = LUUser, @Serial = SerialNo FROM tblObligationsH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfObligationStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfObligationStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblObligationDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblObligationsH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblObligationsH SET tblConfObligationStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblObligationsH WHERE SerialNo > 0
            SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 2 AND GCRecord IS NULL
            IF @Counter > @NewSerial SET @NewSerial = @Counter
            UPDATE tblObligationsH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'Obligation'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, FundSourceID, ActivityID, CostCenterID, ProjectID, SectorID, AssetID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'D', d.tblAccount, NULL, d.tblFund, d.tblFundSource, d.tblActivity, d.tblCostCenter, d.tblProject, d.tblSector, d.tblAsset, h.tblCurrency, h.CurrencyRate, d.DrAmount, d.DrEQUAmount, h.FinancialOperationDate, h.DocDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, 0, 0
            FROM tblObligationsD d JOIN tblObligationsH h ON h.Oid = d.tblObligationsH
            WHERE d.tblObligationsH = @DocOid AND d.GCRecord IS NULL
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, SupplierID, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, InvoiceNumber, InvoiceDate, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'C', h.tblAccount, h.tblSupplier, h.tblSupplier, ISNULL(h.tblFund, d.tblFund), h.tblCurrency, h.CurrencyRate, d.DrAmount, d.DrEQUAmount, h.FinancialOperationDate, h.DocDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, h.InvoiceNumber, h.InvoiceDate, 1, 0
            FROM tblObligationsD d JOIN tblObligationsH h ON h.Oid = d.tblObligationsH
            WHERE d.tblObligationsH = @DocOid AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'Receipt'
    BEGIN
        SELECT @Status = tblConfReceiptStatus, @User = LUUser, @Serial = SerialNo FROM tblReceiptH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfReceiptStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfReceiptStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblReceiptDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblReceiptH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblReceiptH SET tblConfReceiptStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblReceiptH WHERE SerialNo > 0
            SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 3 AND GCRecord IS NULL
            IF @Counter > @NewSerial SET @NewSerial = @Counter
            UPDATE tblReceiptH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'Receipt'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, ActivityID, ProjectID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, PaymentMethod, BankID, ChequeNo, ChequeTransferDate, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'D', d.tblAccount, d.tblAccountRef, d.tblFund, d.tblActivity, d.tblProject, d.tblCurrency, d.CurrencyRate, d.DrAmount, d.localDrAmount, h.FinancialOperationDate, h.ReceiptDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, d.tblPaymentMethod, d.tblBank, d.ChequeTransferNo, d.ChequeTransferDate, 0, 0
            FROM tblReceiptD d JOIN tblReceiptH h ON h.Oid = d.tblReceiptH
            WHERE d.tblReceiptH = @DocOid AND d.GCRecord IS NULL
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, SupplierID, FundID, FundSourceID, ActivityID, ProjectID, SectorID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'C', h.tblAccount, ISNULL(h.tblAccountRef, h.tblSupplier), h.tblSupplier, ISNULL(h.tblFund, d.tblFund), h.tblFundSource, h.tblActivity, h.tblProject, h.tblSector, d.tblCurrency, d.CurrencyRate, d.DrAmount, d.localDrAmount, h.FinancialOperationDate, h.ReceiptDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, 1, 0
            FROM tblReceiptD d JOIN tblReceiptH h ON h.Oid = d.tblReceiptH
            WHERE d.tblReceiptH = @DocOid AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'Payment'
    BEGIN
        SELECT @Status = tblConfPaymentStatus, @User = LUUser, @Serial = SerialNo FROM tblPaymentH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfPaymentStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfPaymentStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblPaymentDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblPaymentH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblPaymentH SET tblConfPaymentStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblPaymentH WHERE SerialNo > 0
            SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 4 AND GCRecord IS NULL
            IF @Counter > @NewSerial SET @NewSerial = @Counter
            UPDATE tblPaymentH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'Payment'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, PaymentMethod, BankID, tblCheques, ChequeNo, ChequeTransferDate, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'C', d.tblAccount, d.tblAccountRef, d.tblFund, h.tblCurrency, h.CurrencyRate, d.CrAmount, d.localCrAmount, h.FinancialOperationDate, h.PaymentDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, d.tblPaymentMethod, d.tblBank, d.tblCheques, d.ChequeTransferNo, d.ChequeTransferDate, 0, 0
            FROM tblPaymentD d JOIN tblPaymentH h ON h.Oid = d.tblPaymentH
            WHERE d.tblPaymentH = @DocOid AND d.GCRecord IS NULL
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, SupplierID, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsDownPayment, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'D', h.tblAccount, h.tblSupplier, h.tblSupplier, ISNULL(h.tblFund, d.tblFund), h.tblCurrency, h.CurrencyRate, d.CrAmount, d.localCrAmount, h.FinancialOperationDate, h.PaymentDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, h.DownPayment, 1, 0
            FROM tblPaymentD d JOIN tblPaymentH h ON h.Oid = d.tblPaymentH
            WHERE d.tblPaymentH = @DocOid AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'SalesInvoice'
    BEGIN
        SELECT @Status = tblConfSalesInvoiceStatus, @User = LUUser, @Serial = SerialNo FROM tblSalesInvoiceH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfSalesInvoiceStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfSalesInvoiceStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblSalesInvoiceDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblSalesInvoiceH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblSalesInvoiceH SET tblConfSalesInvoiceStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblSalesInvoiceH WHERE SerialNo > 0
            SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 9 AND GCRecord IS NULL
            IF @Counter > @NewSerial SET @NewSerial = @Counter
            UPDATE tblSalesInvoiceH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'SalesInvoice'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, FundSourceID, ActivityID, CostCenterID, ProjectID, SectorID, AssetID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'C', d.tblAccount, d.tblAccountRef, d.tblFund, d.tblFundSource, d.tblActivity, d.tblCostCenter, d.tblProject, d.tblSector, d.tblAsset, h.tblCurrency, h.CurrencyRate, d.CrAmount, d.LocalCrAmount, h.FinancialOperationDate, h.SaleDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, 0, 0
            FROM tblSalesInvoiceD d JOIN tblSalesInvoiceH h ON h.Oid = d.tblSalesInvoiceH
            WHERE d.tblSalesInvoiceH = @DocOid AND d.GCRecord IS NULL
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, SupplierID, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'D', h.tblAccount, h.tblSupplier, h.tblSupplier, ISNULL(h.tblFund, d.tblFund), h.tblCurrency, h.CurrencyRate, d.CrAmount, d.LocalCrAmount, h.FinancialOperationDate, h.SaleDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, 1, 0
            FROM tblSalesInvoiceD d JOIN tblSalesInvoiceH h ON h.Oid = d.tblSalesInvoiceH
            WHERE d.tblSalesInvoiceH = @DocOid AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'DebitNote'
    BEGIN
        SELECT @Status = tblConfDebitNoteStatus, @User = LUUser, @Serial = SerialNo FROM tblDebtNoteH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfDebitNoteStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfDebitNoteStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblDeditNoteDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblDebtNoteH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblDebtNoteH SET tblConfDebitNoteStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblDebtNoteH WHERE SerialNo > 0
            SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 6 AND GCRecord IS NULL
            IF @Counter > @NewSerial SET @NewSerial = @Counter
            UPDATE tblDebtNoteH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'DebeitNote'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, FundSourceID, ActivityID, CostCenterID, ProjectID, SectorID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'C', d.tblAccount, d.tblAccountRef, d.tblFund, d.tblFundSource, d.tblActivity, d.tblCostCenter, d.tblProject, d.tblSector, h.tblCurrency, CAST(h.CurrencyRate AS FLOAT), d.CrAmount, d.LocalCrAmount, h.FinancialOperationDate, h.DebitDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, 0, 0
            FROM tblDebtNoteD d JOIN tblDebtNoteH h ON h.Oid = d.tblDebtNoteH
            WHERE d.tblDebtNoteH = @DocOid AND d.GCRecord IS NULL
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, SupplierID, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'D', h.tblAccount, h.tblSupplier, h.tblSupplier, ISNULL(h.tblFund, d.tblFund), h.tblCurrency, CAST(h.CurrencyRate AS FLOAT), d.CrAmount, d.LocalCrAmount, h.FinancialOperationDate, h.DebitDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, 1, 0
            FROM tblDebtNoteD d JOIN tblDebtNoteH h ON h.Oid = d.tblDebtNoteH
            WHERE d.tblDebtNoteH = @DocOid AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'CreditNote'
    BEGIN
        SELECT @Status = tblConfCreditNoteStatus, @User = LUUser, @Serial = SerialNo FROM tblCreditNoteH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfCreditNoteStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfCreditNoteStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblCreditNoteDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblCreditNoteH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblCreditNoteH SET tblConfCreditNoteStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblCreditNoteH WHERE SerialNo > 0
            SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 7 AND GCRecord IS NULL
            IF @Counter > @NewSerial SET @NewSerial = @Counter
            UPDATE tblCreditNoteH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'Credit'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, FundSourceID, ActivityID, CostCenterID, ProjectID, SectorID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'D', d.tblAccount, d.tblAccountRef, d.tblFund, d.tblFundSource, d.tblActivity, d.tblCostCenter, d.tblProject, d.tblSector, h.tblCurrency, h.CurrencyRate, d.DrAmount, d.LocalDrAmount, h.FinancialOperationDate, h.CreditDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, 0, 0
            FROM tblCreditNoteD d JOIN tblCreditNoteH h ON h.Oid = d.tblCreditNoteH
            WHERE d.tblCreditNoteH = @DocOid AND d.GCRecord IS NULL
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, SupplierID, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, 'C', h.tblAccount, h.tblSupplier, h.tblSupplier, ISNULL(h.tblFund, d.tblFund), h.tblCurrency, h.CurrencyRate, d.DrAmount, d.LocalDrAmount, h.FinancialOperationDate, h.CreditDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, 1, 0
            FROM tblCreditNoteD d JOIN tblCreditNoteH h ON h.Oid = d.tblCreditNoteH
            WHERE d.tblCreditNoteH = @DocOid AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'BankVoucher'
    BEGIN
        SELECT @Status = tblConfBankVoucherStatus, @User = LUUser, @Serial = SerialNo FROM tblBankVoucherH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfBankVoucherStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfBankVoucherStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblBankVoucherDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblBankVoucherH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblBankVoucherH SET tblConfBankVoucherStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblBankVoucherH WHERE SerialNo > 0
            SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 5 AND GCRecord IS NULL
            IF @Counter > @NewSerial SET @NewSerial = @Counter
            UPDATE tblBankVoucherH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'Bank Voucher'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, FundSourceID, ActivityID, CostCenterID, ProjectID, SectorID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, BVoucherType, PaymentMethod, BankID, tblCheques, ChequeNo, ChequeTransferDate, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, CASE WHEN ISNULL(d.LocalDrAmount, 0) <> 0 THEN 'D' ELSE 'C' END, d.tblAccount, d.tblAccountRef, d.tblFund, d.tblFundSource, d.tblActivity, d.tblCostCenter, d.tblProject, d.tblSector, ISNULL(d.tblCurrency, h.tblCurrency), ISNULL(NULLIF(d.CurrencyRate, 0), h.CurrencyRate), d.Amount, ISNULL(d.LocalDrAmount, 0) + ISNULL(d.LocalCrAmount, 0), h.FinancialOperationDate, h.BankVoucherDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, h.tblBVoucherType, d.tblPaymentMethod, d.tblBank, d.tblCheques, d.CheckTransferNo, d.CheckTransferDate, 0, 0
            FROM tblBankVoucherD d JOIN tblBankVoucherH h ON h.Oid = d.tblBankVoucherH
            WHERE d.tblBankVoucherH = @DocOid AND d.GCRecord IS NULL
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ShortDescription, ManualRef, LineDescription, BVoucherType, BankID, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, CASE WHEN ISNULL(d.LocalDrAmount, 0) <> 0 THEN 'C' ELSE 'D' END, h.tblAccount, h.tblBankSubAccount, ISNULL(h.tblFund, d.tblFund), ISNULL(d.tblCurrency, h.tblCurrency), ISNULL(NULLIF(d.CurrencyRate, 0), h.CurrencyRate), d.Amount, ISNULL(d.LocalDrAmount, 0) + ISNULL(d.LocalCrAmount, 0), h.FinancialOperationDate, h.BankVoucherDate, h.Description, h.ShortDescription, h.ManualRef, d.LineDescription, h.tblBVoucherType, h.tblBank, 1, 0
            FROM tblBankVoucherD d JOIN tblBankVoucherH h ON h.Oid = d.tblBankVoucherH
            WHERE d.tblBankVoucherH = @DocOid AND d.GCRecord IS NULL
            -- the cheques the voucher deposits are no longer offered by Select Cheques (ChequesList: IsSelected = False)
            UPDATE tblCheques SET IsSelected = 1 WHERE Oid IN (SELECT tblCheques FROM tblBankVoucherD WHERE tblBankVoucherH = @DocOid AND GCRecord IS NULL)
        END
    END

    IF @DocType = 'ComplexReceipt'
    BEGIN
        SELECT @Status = tblConfComplexReceiptStatus, @User = LUUser, @Serial = SerialNo FROM tblComplexReceiptH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfComplexReceiptStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfComplexReceiptStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblComplexReceiptDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblComplexReceiptH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblComplexReceiptH SET tblConfComplexReceiptStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblComplexReceiptH WHERE SerialNo > 0
            UPDATE tblComplexReceiptH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'ComplexReceipt'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, FundSourceID, ActivityID, ProjectID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ManualRef, LineDescription, PaymentMethod, BankID, tblCheques, ChequeNo, ChequeTransferDate, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, CASE WHEN d.Debit_tblComplexReceiptH = @DocOid THEN 'D' ELSE 'C' END, d.tblAccount, d.AccountRef, d.tblFund, d.tblFundSource, d.tblActivity, d.tblProject, d.tblCurrency, d.CurrencyRate, d.Amount, d.LocalAmount, h.FinancialOperationDate, h.DocDate, h.Description, ISNULL(d.ManualRef, h.ManualRef), d.LineDescription, d.tblPaymentMethod, d.tblBank, d.tblCheques, d.ChequeTransferNo, d.ChequeTransferDate, 0, 0
            FROM tblComplexReceiptD d JOIN tblComplexReceiptH h ON h.Oid = @DocOid
            WHERE (d.Debit_tblComplexReceiptH = @DocOid OR d.Credit_tblComplexReceiptH = @DocOid) AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'ComplexPayment'
    BEGIN
        SELECT @Status = tblConfComplexPaymentStatus, @User = LUUser, @Serial = SerialNo FROM tblComplexPaymentH WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM tblConfComplexPaymentStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM tblConfComplexPaymentStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        IF @NewStatus IS NULL OR @Serial > 0 RETURN
        INSERT INTO tblComplexPaymentDocStatus (Oid, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, tblComplexPaymentH, OptimisticLockField)
        VALUES (NEWID(), @Status, @NewStatus, @User, @Now, @Now, @User, @Now, @User, @DocOid, 0)
        UPDATE tblComplexPaymentH SET tblConfComplexPaymentStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1 AND @Serial < 0
        BEGIN
            SELECT @NewSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblComplexPaymentH WHERE SerialNo > 0
            UPDATE tblComplexPaymentH SET PreviousSerialNo = SerialNo, SerialNo = @NewSerial WHERE Oid = @DocOid
            SET @Voucher = 'ComplexPayment'
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, SupplierID, FundID, FundSourceID, ActivityID, ProjectID, CostCenterID, AssetID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, Description, ManualRef, LineDescription, PaymentMethod, BankID, tblCheques, ChequeNo, ChequeTransferDate, IsHeader, OptimisticLockField)
            SELECT NEWID(), @NewSerial, @Voucher, CASE WHEN d.Debit_tblComplexPaymentH = @DocOid THEN 'D' ELSE 'C' END, d.tblAccount, ISNULL(d.AccountRef, d.tblSupplier), d.tblSupplier, d.tblFund, d.tblFundSource, d.tblActivity, d.tblProject, d.tblCostCenter, d.tblAsset, d.tblCurrency, d.CurrencyRate, d.Amount, d.LocalAmount, h.FinancialOperationDate, h.DocDate, h.Description, ISNULL(d.ManualRef, h.ManualRef), d.LineDescription, d.tblPaymentMethod, d.tblBank, d.tblCheques, d.ChequeTransferNo, d.ChequeTransferDate, 0, 0
            FROM tblComplexPaymentD d JOIN tblComplexPaymentH h ON h.Oid = @DocOid
            WHERE (d.Debit_tblComplexPaymentH = @DocOid OR d.Credit_tblComplexPaymentH = @DocOid) AND d.GCRecord IS NULL
        END
    END

    IF @DocType = 'Claim'
    BEGIN
        -- A claim bills its municipality for the transport vouchers it bundles: the municipality's
        -- account is debited and the transport sales account of TransportVoucherSettings credited.
        SELECT @Status = ClaimConfStatus, @Serial = SerialNo, @User = LUUser FROM Claim WHERE Oid = @DocOid
        SELECT @StatusNo = SerialNo FROM ClaimConfStatus WHERE Oid = @Status
        SELECT @NewStatus = Oid, @MakePositive = MakePositive FROM ClaimConfStatus WHERE SerialNo = @StatusNo + 1 AND GCRecord IS NULL
        -- only an entered claim is posted (a claim is numbered from the start; its form locks after)
        IF @NewStatus IS NULL OR @StatusNo <> 0 RETURN
        UPDATE Claim SET ClaimConfStatus = @NewStatus WHERE Oid = @DocOid
        IF @MakePositive = 1
        BEGIN
            SET @Voucher = 'Claim'
            SELECT @ClaimAmount = ISNULL(SUM(d.Amount), 0) FROM TransportVoucherD d JOIN TransportVoucherH h ON h.Oid = d.TransportVoucherH
            WHERE h.Claim = @DocOid AND d.GCRecord IS NULL
            SELECT @Currency = c.Oid, @Rate = c.CurrencyRate FROM tblCurrency c JOIN BasicDefinitionObject b ON b.Oid = c.Oid WHERE c.isDefault = 1 AND b.GCRecord IS NULL
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, SupplierID, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, IsHeader, OptimisticLockField)
            SELECT NEWID(), @Serial, @Voucher, 'D', s.tblAccount, c.Municipality, c.Municipality, t.tblFund, @Currency, @Rate, @ClaimAmount, @ClaimAmount * @Rate, c.DocDate, c.DocDate, 1, 0
            FROM Claim c JOIN BasicDefinitionObject s ON s.Oid = c.Municipality LEFT JOIN tblSupplier t ON t.Oid = c.Municipality
            WHERE c.Oid = @DocOid
            INSERT INTO tblDataBaseDetail (Oid, SerialNo, VoucherName, TransactionType, AccountID, AccountRef, FundID, CurrencyID, CurrencyRate, Amount, localAmount, PostingDate, TransDate, IsHeader, OptimisticLockField)
            SELECT NEWID(), @Serial, @Voucher, 'C', s.SalesInvoiceAccount, s.SalesInvoiceAccountRef, t.tblFund, @Currency, @Rate, @ClaimAmount, @ClaimAmount * @Rate, c.DocDate, c.DocDate, 0, 0
            FROM Claim c JOIN TransportVoucherSettings s ON s.GCRecord IS NULL LEFT JOIN tblSupplier t ON t.Oid = c.Municipality
            WHERE c.Oid = @DocOid
        END
    END

    -- The names the ledger lists and reports show beside the references, and who posted it.
    IF @Voucher IS NOT NULL
        UPDATE tblDataBaseDetail SET
            AccountName = (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.AccountID),
            AccountForigenName = (SELECT ForigenName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.AccountID),
            AccountRefNativeName = (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.AccountRef),
            AccountRefForigenName = (SELECT ForigenName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.AccountRef),
            FundName = (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.FundID),
            FundSourceName = (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.FundSourceID),
            ActivityName = (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.ActivityID),
            CostCenterName = (SELECT CostCenterNativeName FROM tblCostCenter WHERE Oid = tblDataBaseDetail.CostCenterID),
            ProjectName = (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.ProjectID),
            SectorName = (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.SectorID),
            CurrencyName = (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = tblDataBaseDetail.CurrencyID),
            PosterName = (SELECT UserName FROM SecuritySystemUser WHERE Oid = @User)
        WHERE VoucherName = @Voucher AND SerialNo = ISNULL(@NewSerial, @Serial) AND AccountName IS NULL
END
