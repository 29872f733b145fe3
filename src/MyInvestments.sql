-- The user database (MyInvestments.mdb, and blankDB.mdb which new user databases are copied from).
-- SQLite text; the build turns it into the .mdb files. The code reads rows by position, so the
-- column order of every table matters.

CREATE TABLE Users (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    [First] TEXT COLLATE NOCASE,
    [Last] TEXT COLLATE NOCASE,
    UserName TEXT COLLATE NOCASE,
    [Password] TEXT,
    SecuLevel INTEGER
);

CREATE TABLE Validation (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Validated TEXT COLLATE NOCASE,
    [First] TEXT COLLATE NOCASE,
    [Last] TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Phone TEXT COLLATE NOCASE,
    Company TEXT COLLATE NOCASE,
    InstalledDate TEXT COLLATE NOCASE,
    InstallPath TEXT COLLATE NOCASE,
    SerialNum TEXT COLLATE NOCASE,
    ValidateDate TEXT COLLATE NOCASE,
    PcName TEXT COLLATE NOCASE,
    PCsn TEXT COLLATE NOCASE,
    TransactionLimit INTEGER,
    ExpirationDate TEXT COLLATE NOCASE,
    isAgreementSigned TEXT COLLATE NOCASE,
    AgrmtSignedDt TEXT COLLATE NOCASE,
    CustNum TEXT COLLATE NOCASE
);

CREATE TABLE Providers (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ProviderID TEXT COLLATE NOCASE,
    Provider TEXT COLLATE NOCASE,
    Category TEXT COLLATE NOCASE
);

CREATE TABLE Accounts (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    AcctNum TEXT COLLATE NOCASE,
    Account TEXT COLLATE NOCASE,
    AcctDesc TEXT COLLATE NOCASE,
    BrokerNum TEXT COLLATE NOCASE,
    Category TEXT COLLATE NOCASE,
    [Type] TEXT COLLATE NOCASE,
    Investment DOUBLE NOT NULL DEFAULT 0,
    Accum_Earnings DOUBLE NOT NULL DEFAULT 0,
    Charges DOUBLE NOT NULL DEFAULT 0,
    WithDraw DOUBLE NOT NULL DEFAULT 0,
    CashBalance DOUBLE NOT NULL DEFAULT 0,
    Holders MEMO,
    OpenDate DATETIME,
    Maturity DATETIME,
    IsTaxableAcct TEXT COLLATE NOCASE
);

CREATE TABLE Positions (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Symbol TEXT COLLATE NOCASE,
    [Desc] TEXT COLLATE NOCASE,
    DatePurchased DATETIME,
    Unit TEXT COLLATE NOCASE,
    Purchase_Price DOUBLE NOT NULL DEFAULT 0,
    Purchased_QTY DOUBLE NOT NULL DEFAULT 0,
    Balance DOUBLE NOT NULL DEFAULT 0,
    Quote_Price DOUBLE NOT NULL DEFAULT 0,
    Market_Value DOUBLE NOT NULL DEFAULT 0,
    AcctNum TEXT COLLATE NOCASE,
    BrokerNum TEXT COLLATE NOCASE,
    isTaxable TEXT COLLATE NOCASE,
    PositionType TEXT COLLATE NOCASE,
    U_price4BuyBack DOUBLE,
    Option_Exp_Date DATETIME
);

CREATE TABLE Profiles (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Symbol TEXT COLLATE NOCASE,
    [Desc] TEXT COLLATE NOCASE,
    Category TEXT COLLATE NOCASE,
    CapSize TEXT COLLATE NOCASE,
    Characteristic TEXT COLLATE NOCASE,
    [Type] TEXT COLLATE NOCASE,
    Beg_Yr_Price DOUBLE NOT NULL DEFAULT 0,
    Cur_Price DOUBLE NOT NULL DEFAULT 0,
    PE_T12 DOUBLE NOT NULL DEFAULT 0,
    PE_Next_Yr DOUBLE NOT NULL DEFAULT 0,
    Fifty2_Wk_Lo DOUBLE NOT NULL DEFAULT 0,
    Fifty2_Wk_Hi DOUBLE NOT NULL DEFAULT 0,
    PEG DOUBLE NOT NULL DEFAULT 0,
    Recommended_By TEXT COLLATE NOCASE,
    Document_Link TEXT COLLATE NOCASE,
    Profile_Link TEXT COLLATE NOCASE,
    Last_Update DATETIME,
    Is_Active YESNO NOT NULL DEFAULT 0
);

CREATE TABLE Transactions (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Symbol TEXT COLLATE NOCASE,
    TransactionDesc TEXT COLLATE NOCASE,
    Category TEXT COLLATE NOCASE,
    [Type] TEXT COLLATE NOCASE,
    [Action] TEXT COLLATE NOCASE,
    TransactionDate DATETIME,
    Unit TEXT COLLATE NOCASE,
    UnitPrice DOUBLE NOT NULL DEFAULT 0,
    Quantity DOUBLE NOT NULL DEFAULT 0,
    NetAmount DOUBLE NOT NULL DEFAULT 0,
    Fee DOUBLE NOT NULL DEFAULT 0,
    AcctNum TEXT COLLATE NOCASE,
    BrokerNum TEXT COLLATE NOCASE,
    isTaxable TEXT COLLATE NOCASE
);

CREATE TABLE TransactionHist (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Symbol TEXT COLLATE NOCASE,
    TransactionDesc TEXT COLLATE NOCASE,
    Category TEXT COLLATE NOCASE,
    [Type] TEXT COLLATE NOCASE,
    [Action] TEXT COLLATE NOCASE,
    TransactionDate DATETIME,
    Unit TEXT COLLATE NOCASE,
    UnitPrice DOUBLE NOT NULL DEFAULT 0,
    Quantity DOUBLE NOT NULL DEFAULT 0,
    NetAmount DOUBLE NOT NULL DEFAULT 0,
    Fee DOUBLE NOT NULL DEFAULT 0,
    AcctNum TEXT COLLATE NOCASE,
    BrokerNum TEXT COLLATE NOCASE,
    isTaxable TEXT COLLATE NOCASE
);

CREATE TABLE EarningsSummary (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Symbol TEXT COLLATE NOCASE,
    MyID TEXT COLLATE NOCASE,
    [Desc] TEXT COLLATE NOCASE,
    AcctNum TEXT COLLATE NOCASE,
    BrokerNum TEXT COLLATE NOCASE,
    Interest_YTD DOUBLE NOT NULL DEFAULT 0,
    Dividend_YTD DOUBLE NOT NULL DEFAULT 0,
    CapGain_YTD DOUBLE NOT NULL DEFAULT 0,
    Other_YTD DOUBLE NOT NULL DEFAULT 0,
    TL_Earnings_YTD DOUBLE NOT NULL DEFAULT 0,
    ReInvested DOUBLE NOT NULL DEFAULT 0,
    UnReInvested DOUBLE NOT NULL DEFAULT 0,
    Accum_Earnings DOUBLE NOT NULL DEFAULT 0,
    isTaxable TEXT COLLATE NOCASE,
    isAutoReinvested TEXT COLLATE NOCASE,
    TaxYear TEXT COLLATE NOCASE
);

CREATE TABLE Profits (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Symbol TEXT COLLATE NOCASE,
    [Desc] TEXT COLLATE NOCASE,
    DtBought DATETIME,
    DtSold DATETIME,
    SalesAmt DOUBLE NOT NULL DEFAULT 0,
    Cost DOUBLE NOT NULL DEFAULT 0,
    PL DOUBLE NOT NULL DEFAULT 0,
    PLpct DOUBLE NOT NULL DEFAULT 0,
    DaysHeld INTEGER,
    AcctNum TEXT COLLATE NOCASE,
    BrokerNum TEXT COLLATE NOCASE,
    isTaxable TEXT COLLATE NOCASE,
    TaxYear TEXT COLLATE NOCASE,
    PositionType TEXT COLLATE NOCASE
);

-- The built-in account named in FmUsers' login help (Admin / me123, security level 10).
-- Password is PrivateKey.Encrypt("me123", secretKey) with FmUsers' secretKey as written.
INSERT INTO Users (ID, [First], [Last], UserName, [Password], SecuLevel)
    VALUES (1, 'System', 'Administrator', 'Admin', 'V9PNTCIbIB0s//0vQvgAaw==', 10);

-- An unregistered copy: no registered PC serial, a 30 day trial, agreement not yet signed.
-- The last column is non-empty so that pSearch4Record's trailing trim keeps every field.
INSERT INTO Validation (ID, Validated, [First], [Last], Email, Phone, Company, InstalledDate, InstallPath,
    SerialNum, ValidateDate, PcName, PCsn, TransactionLimit, ExpirationDate, isAgreementSigned,
    AgrmtSignedDt, CustNum)
    VALUES (1, 'No', '', '', '', '', '', '', '', '', '', '', '', 30, '', 'No', '', 'None');
