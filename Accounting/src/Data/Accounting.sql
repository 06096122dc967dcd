-- Accounting database schema (SQL Server dialect).
-- Tables, views and procedures that the program's SQL (Accounting, Settings) reads and
-- writes, plus the rows a first start needs. Dates are Persian 'yyyy/MM/dd' text, times 'HH:mm:ss'
-- text. Amounts are float. A link column holding 0 means "no link"; one declared as FOREIGN KEY
-- always holds a row, and a document's rows go with its Sanad row (ON DELETE CASCADE).
-- Made into Data\Accounting.mdf through the SQL Server stand-in (stubs/SqlServer, --make mode).

------------------------------------------------------------------------------------------------
-- Documents
------------------------------------------------------------------------------------------------
CREATE TABLE Sanad (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDate nvarchar(10) NULL,
    ITime nvarchar(8) NULL,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    DID int NOT NULL DEFAULT 0,
    UserID bigint NOT NULL DEFAULT 0,
    Lock bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE SHistory (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    IVHID bigint NOT NULL DEFAULT 0,
    HID bigint NOT NULL DEFAULT 0,
    MID bigint NOT NULL DEFAULT 0,
    FrID bigint NOT NULL DEFAULT 0,
    CHID bigint NOT NULL DEFAULT 0,
    BHID bigint NOT NULL DEFAULT 0,
    OBHID bigint NOT NULL DEFAULT 0,
    RCID bigint NOT NULL DEFAULT 0,
    ORCID bigint NOT NULL DEFAULT 0,
    DcID bigint NOT NULL DEFAULT 0,
    CrID bigint NOT NULL DEFAULT 0,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE Babat (
    DID int NOT NULL PRIMARY KEY,
    Babat nvarchar(100) NOT NULL
)
GO
CREATE TABLE InVoice (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    Code bigint NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    IsQ nvarchar(100) NULL,
    DID int NOT NULL DEFAULT 0,
    Main bit NOT NULL DEFAULT 1,
    MtID bigint NOT NULL DEFAULT 0,
    MtPercent float NOT NULL DEFAULT 0,
    DriverId bigint NOT NULL DEFAULT 0,
    PDName nvarchar(255) NULL,
    bnf bit NOT NULL DEFAULT 1,
    Lock bit NOT NULL DEFAULT 0,
    Price2 nvarchar(100) NULL,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE IVHistory (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IVID bigint NOT NULL DEFAULT 0,
    GID bigint NOT NULL DEFAULT 0,
    SID bigint NOT NULL DEFAULT 0,
    PtID bigint NOT NULL DEFAULT 0,
    Tedad float NOT NULL DEFAULT 0,
    Fi float NOT NULL DEFAULT 0,
    FiMain float NULL,
    FiNP float NOT NULL DEFAULT 0,
    DiscountedFi float NOT NULL DEFAULT 0,
    Currency float NOT NULL DEFAULT 0,
    Currency_id int NULL,
    Prop1 nvarchar(255) NULL,
    Prop2 nvarchar(255) NULL,
    Prop3 nvarchar(255) NULL,
    Prop4 nvarchar(255) NULL,
    Prop5 nvarchar(255) NULL,
    Prop6 nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    Rial bit NOT NULL DEFAULT 0,
    MtPercent float NOT NULL DEFAULT 0,
    BaseQuantity float NULL,
    Oft float NULL,
    FOREIGN KEY (IVID) REFERENCES InVoice (ID) ON DELETE CASCADE
)
GO
CREATE TABLE Credit (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    Amount float NOT NULL DEFAULT 0,
    RDate nvarchar(10) NULL,
    Description nvarchar(max) NULL,
    Active bit NOT NULL DEFAULT 0,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE Discount (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    Amount float NOT NULL DEFAULT 0,
    DPercent float NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    PtID bigint NOT NULL DEFAULT 0,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE Hazineh (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    Amount float NOT NULL DEFAULT 0,
    PtID bigint NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    HTID bigint NOT NULL DEFAULT 0,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE Money (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    Amount float NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE Furniture (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    Amount float NOT NULL DEFAULT 0,
    Disposed bit NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    FTID bigint NOT NULL DEFAULT 0,
    Code bigint NOT NULL DEFAULT 0,
    Quantity float NOT NULL DEFAULT 0,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE CHistory (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    CID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    Amount float NOT NULL DEFAULT 0,
    SerialNo nvarchar(100) NULL,
    Description nvarchar(max) NULL,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE BHistory (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    BID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    SerialNo nvarchar(100) NULL,
    Amount float NOT NULL DEFAULT 0,
    RDate nvarchar(10) NULL,
    State int NOT NULL DEFAULT 0,
    Comment nvarchar(max) NULL,
    Description nvarchar(max) NULL,
    ToCardNo nvarchar(100) NULL,
    FollowUpNo bigint NULL,
    -- the paid cheque this row returns (NULL or < 1 = none)
    OriginalChequeID bigint NULL,
    -- received cheque passed into the bank by this row, and the bank row it relates to (0 = none)
    RCID bigint NOT NULL DEFAULT 0,
    BBID bigint NOT NULL DEFAULT 0,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE OBHistory (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    BHID bigint NOT NULL DEFAULT 0,
    Amount float NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE RCheque (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    SerialNo nvarchar(100) NULL,
    Amount float NOT NULL DEFAULT 0,
    RDate nvarchar(10) NULL,
    BName nvarchar(255) NULL,
    AccountNo nvarchar(100) NULL,
    AccountOwner nvarchar(255) NULL,
    State int NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    BID bigint NOT NULL DEFAULT -1,
    OriginalChequeID bigint NOT NULL DEFAULT -1,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO
CREATE TABLE ORCheque (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SanadID bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    Amount float NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    RCID bigint NOT NULL DEFAULT 0,
    FOREIGN KEY (SanadID) REFERENCES Sanad (ID) ON DELETE CASCADE
)
GO

------------------------------------------------------------------------------------------------
-- Master data
------------------------------------------------------------------------------------------------
CREATE TABLE Persons (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code bigint NOT NULL DEFAULT 0,
    Caption nvarchar(100) NULL,
    PName nvarchar(255) NULL,
    HTel nvarchar(100) NULL,
    STel nvarchar(100) NULL,
    MTel nvarchar(100) NULL,
    Fax nvarchar(100) NULL,
    HAddress nvarchar(max) NULL,
    SAddress nvarchar(max) NULL,
    Credit float NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL,
    PGID bigint NOT NULL DEFAULT 0,
    MtPercent float NOT NULL DEFAULT 0,
    FiCode int NOT NULL DEFAULT 0,
    Active bit NOT NULL DEFAULT 1,
    BirthDate nvarchar(10) NULL,
    NickName nvarchar(255) NULL,
    CompanyName nvarchar(255) NULL,
    BusinessTitle nvarchar(255) NULL,
    EconomicCode nvarchar(100) NULL,
    PostalCode nvarchar(100) NULL,
    NationalCode nvarchar(100) NULL,
    AccountNo nvarchar(100) NULL,
    ShabaNo nvarchar(100) NULL,
    ATMCardNo nvarchar(100) NULL,
    DiscountPercent float NOT NULL DEFAULT 0,
    IsDriver bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE PGroups (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PGName nvarchar(255) NULL,
    FiCode int NOT NULL DEFAULT 0,
    Description nvarchar(max) NULL
)
GO
CREATE TABLE Good (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code bigint NULL DEFAULT 0,
    SpecialCode nvarchar(100) NULL,
    GName nvarchar(255) NULL,
    GGID bigint NULL,
    PtID bigint NULL DEFAULT 0,
    SID bigint NULL,
    RUnit nvarchar(100) NULL,
    WUnit nvarchar(100) NULL,
    Ratio float NULL DEFAULT 1,
    Fi float NULL DEFAULT 0,
    Fi1 float NULL DEFAULT 0,
    Fi2 float NULL DEFAULT 0,
    Fi3 float NULL DEFAULT 0,
    Fi4 float NULL DEFAULT 0,
    Fi5 float NULL DEFAULT 0,
    Fi11 float NULL DEFAULT 0,
    Fi21 float NULL DEFAULT 0,
    Fi31 float NULL DEFAULT 0,
    Fi41 float NULL DEFAULT 0,
    Fi51 float NULL DEFAULT 0,
    PFi1 bit NULL DEFAULT 0,
    PFi2 bit NULL DEFAULT 0,
    PFi3 bit NULL DEFAULT 0,
    PFi4 bit NULL DEFAULT 0,
    PFi5 bit NULL DEFAULT 0,
    MinFee float NULL,
    MaxFee float NULL,
    OrderPoint float NULL DEFAULT 0,
    Tax bit NULL DEFAULT 0,
    DiscountAmount float NULL DEFAULT 0,
    Rial bit NULL DEFAULT 0,
    MtPercent float NULL DEFAULT 0,
    Active bit NULL DEFAULT 1,
    ExpireWarn int NULL DEFAULT 0,
    Description nvarchar(max) NULL
)
GO
CREATE TABLE GGroups (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GGName nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    -- written only by frmGGroups' hidden in-form editor (gbxGGroups never shown)
    GroupName nvarchar(255) NULL
)
GO
CREATE TABLE BarCode (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BarCode nvarchar(100) NULL,
    GID bigint NOT NULL DEFAULT 0
)
GO
CREATE TABLE Storage (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code bigint NOT NULL DEFAULT 0,
    SName nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    InvCodeFrom bigint NOT NULL DEFAULT -1,
    InvCodeTo bigint NOT NULL DEFAULT -1
)
GO
CREATE TABLE Part (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code bigint NOT NULL DEFAULT 0,
    PtName nvarchar(255) NULL,
    Description nvarchar(max) NULL
)
GO
CREATE TABLE Bank (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code bigint NOT NULL DEFAULT 0,
    BName nvarchar(255) NULL,
    AccountNo nvarchar(100) NULL,
    AccountType nvarchar(100) NULL,
    Description nvarchar(max) NULL,
    PosIP nvarchar(100) NULL,
    PosPort int NOT NULL DEFAULT 0,
    PosType int NOT NULL DEFAULT 0
)
GO
CREATE TABLE Cash (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code bigint NOT NULL DEFAULT 0,
    CName nvarchar(255) NULL,
    Description nvarchar(max) NULL
)
GO
CREATE TABLE HType (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code bigint NOT NULL DEFAULT 0,
    HName nvarchar(255) NULL,
    Description nvarchar(max) NULL
)
GO
CREATE TABLE FrType (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FrName nvarchar(255) NULL,
    Description nvarchar(max) NULL
)
GO
CREATE TABLE GCategory (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CName nvarchar(255) NULL,
    -- ARGB colour as text (the code reads it with Val/CInt)
    Color nvarchar(20) NULL
)
GO
CREATE TABLE GButton (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CID bigint NOT NULL DEFAULT 0,
    GID bigint NULL
)
GO
CREATE TABLE Currency (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Title nvarchar(100) NULL,
    Price float NOT NULL DEFAULT 0,
    IsDefault bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE Custom (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Prop1 nvarchar(100) NOT NULL DEFAULT '',
    Key1 bit NOT NULL DEFAULT 0,
    Prop2 nvarchar(100) NOT NULL DEFAULT '',
    Key2 bit NOT NULL DEFAULT 0,
    Prop3 nvarchar(100) NOT NULL DEFAULT '',
    Key3 bit NOT NULL DEFAULT 0,
    Prop4 nvarchar(100) NOT NULL DEFAULT '',
    Key4 bit NOT NULL DEFAULT 0,
    Prop5 nvarchar(100) NOT NULL DEFAULT '',
    Key5 bit NOT NULL DEFAULT 0,
    Prop6 nvarchar(100) NOT NULL DEFAULT '',
    Key6 bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE Level1 (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code nvarchar(100) NULL,
    L1Name nvarchar(255) NULL,
    Description nvarchar(max) NULL
)
GO
CREATE TABLE Level2 (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code nvarchar(100) NULL,
    L2Name nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    L1ID bigint NOT NULL DEFAULT 0
)
GO
CREATE TABLE Level3 (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code nvarchar(100) NULL,
    L3Name nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    L2ID bigint NOT NULL DEFAULT 0
)
GO
CREATE TABLE Level4 (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code nvarchar(100) NULL,
    L4Name nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    L3ID bigint NOT NULL DEFAULT 0
)
GO
CREATE TABLE Level5 (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code nvarchar(100) NULL,
    L5Name nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    L4ID bigint NOT NULL DEFAULT 0
)
GO
CREATE TABLE Level6 (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code nvarchar(100) NULL,
    L6Name nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    L5ID bigint NOT NULL DEFAULT 0
)
GO
CREATE TABLE Properties (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Prop1 nvarchar(255) NULL,
    Prop2 nvarchar(255) NULL,
    Prop3 nvarchar(255) NULL,
    Prop4 nvarchar(255) NULL,
    Prop5 nvarchar(255) NULL,
    Prop6 nvarchar(255) NULL
)
GO
CREATE TABLE Props (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Prop1 nvarchar(255) NULL,
    Prop2 nvarchar(255) NULL,
    Prop3 nvarchar(255) NULL,
    Prop4 nvarchar(255) NULL,
    Prop5 nvarchar(255) NULL,
    Prop6 nvarchar(255) NULL,
    IVHID bigint NOT NULL DEFAULT 0
)
GO
-- A good that invoice lines use and a cash box that cash rows use are not deleted (error 547).
ALTER TABLE IVHistory ADD FOREIGN KEY (GID) REFERENCES Good (ID)
GO
ALTER TABLE CHistory ADD FOREIGN KEY (CID) REFERENCES Cash (ID)
GO

------------------------------------------------------------------------------------------------
-- Users, permissions, log
------------------------------------------------------------------------------------------------
CREATE TABLE Users (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UName nvarchar(100) NULL,
    -- modPass.TH(CStr(ID) & password, strH)
    UPass nvarchar(255) NULL,
    Active bit NOT NULL DEFAULT 1
)
GO
CREATE TABLE URestriction (
    UID bigint NOT NULL,
    -- modPass.TH(CStr(UID) & CStr(permission id), strH)
    RID nvarchar(255) NOT NULL
)
GO
CREATE TABLE Restriction (
    ID bigint NOT NULL PRIMARY KEY,
    RName nvarchar(255) NOT NULL,
    -- parent node ID as text, '0' for a top node
    RLevel nvarchar(20) NOT NULL DEFAULT '0'
)
GO
CREATE TABLE UsersLog (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDate nvarchar(10) NULL,
    ITime nvarchar(8) NULL,
    Description nvarchar(max) NULL,
    Status int NOT NULL DEFAULT 0,
    UserID bigint NOT NULL DEFAULT 0
)
GO

------------------------------------------------------------------------------------------------
-- Other
------------------------------------------------------------------------------------------------
CREATE TABLE Messages (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MDate nvarchar(10) NULL,
    -- 'HH:mm' (frmMain's timer compares it with Format(Now, "HH:mm"))
    MTime nvarchar(8) NULL,
    Description nvarchar(max) NULL,
    State bit NULL
)
GO
CREATE TABLE Receipt (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code bigint NOT NULL DEFAULT 0,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    IDate nvarchar(10) NULL,
    GID bigint NOT NULL DEFAULT 0,
    SerialNo nvarchar(100) NULL,
    Description nvarchar(max) NULL,
    Comment nvarchar(max) NULL,
    Password nvarchar(100) NULL,
    Status nvarchar(100) NULL,
    Tel nvarchar(100) NULL,
    State bit NULL
)
GO
CREATE TABLE Rental (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDate nvarchar(10) NULL,
    Owner nvarchar(255) NULL,
    Lodger nvarchar(255) NULL,
    SIMNo nvarchar(100) NULL
)
GO
CREATE TABLE Assurance (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDate nvarchar(10) NULL,
    PID bigint NOT NULL DEFAULT 0,
    PName nvarchar(255) NULL,
    AType nvarchar(100) NULL,
    SerialNo nvarchar(100) NULL,
    -- negative = given (paid), positive = received
    Amount float NOT NULL DEFAULT 0,
    BName nvarchar(255) NULL,
    AccountNo nvarchar(100) NULL,
    AccountOwner nvarchar(255) NULL,
    RDate nvarchar(10) NULL,
    Babat nvarchar(255) NULL,
    Description nvarchar(max) NULL,
    State nvarchar(100) NULL,
    -- return side: date, person, free-text person name
    OIDate nvarchar(10) NULL,
    OPID bigint NOT NULL DEFAULT 0,
    OPName nvarchar(255) NULL
)
GO
CREATE TABLE InvoiceSms (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Text nvarchar(max) NULL,
    Active bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE OpticalProps (
    ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PID bigint NOT NULL DEFAULT 0,
    IDate nvarchar(10) NULL,
    SPH nvarchar(20) NULL,
    CYL nvarchar(20) NULL,
    AXIS nvarchar(20) NULL,
    [ADD] nvarchar(20) NULL,
    Height nvarchar(20) NULL,
    DistanceIPD nvarchar(20) NULL,
    NearIPD nvarchar(20) NULL,
    PRISM nvarchar(20) NULL,
    PrismBase nvarchar(20) NULL,
    FullColor bit NOT NULL DEFAULT 0,
    Gradual bit NOT NULL DEFAULT 0,
    ColorPercentage float NOT NULL DEFAULT 0,
    IsLeft bit NOT NULL DEFAULT 0,
    Prescription varbinary(max) NULL
)
GO
-- Database.Run.DBUpdate logs with INSERT INTO versionCtrl VALUES(date, versionNo, app version, description)
CREATE TABLE versionCtrl (
    UpdateDate nvarchar(100) NULL,
    versionNo nvarchar(100) NULL,
    AppVersion nvarchar(100) NULL,
    versionDesc nvarchar(max) NULL
)
GO

------------------------------------------------------------------------------------------------
-- Views
------------------------------------------------------------------------------------------------

-- Journal: one row per SHistory link, with the linked row's amount (> 0 debit, < 0 credit) and
-- the names the journal, person-ledger, payments and credits lists print. A link column is NULL
-- when the row has no such link (SHistory keeps 0 there).
CREATE VIEW vewSHistory AS
SELECT sh.ID, sh.SanadID, s.IDate, s.ITime, s.DID, s.UserID, s.Lock,
    CASE WHEN ivh.ID IS NOT NULL THEN ivh.Tedad * ivh.Fi
         ELSE COALESCE(ch.Amount, bh.Amount, ob.Amount, rc.Amount, orc.Amount, dc.Amount, cr.Amount, hz.Amount, m.Amount, fr.Amount, 0) END AS Amount,
    COALESCE(cr.PID, iv.PID, ch.PID, bh.PID, rc.PID, orc.PID, dc.PID, hz.PID, m.PID, fr.PID, s.PID) AS PID,
    COALESCE(cr.PID, iv.PID, ch.PID, bh.PID, rc.PID, orc.PID, dc.PID, hz.PID, m.PID, fr.PID, s.PID) AS PPID,
    COALESCE(iv.PName, ch.PName, bh.PName, rc.PName, orc.PName, dc.PName, hz.PName, fr.PName, '') AS PName,
    p.MTel, p.Code AS PersonCode,
    COALESCE(ch.Description, bh.Description, ob.Description, rc.Description, orc.Description, dc.Description, cr.Description, hz.Description, m.Description, fr.Description, iv.Description, s.Description) AS Description,
    ch.ID AS CHID, cs.CName,
    bh.ID AS BHID, bk.BName, bh.SerialNo, bh.State, bh.Comment, ISNULL(bh.OriginalChequeID, 0) AS PayOriginalChequeID,
    COALESCE(bh.RDate, rc.RDate, cr.RDate) AS RDate,
    ob.ID AS OBHID, ob.BHID AS BBHID,
    rc.ID AS RRCID, rc.SerialNo AS RCSerialNo, rc.BName AS RCBName, rc.RDate AS RCRDate, rc.OriginalChequeID AS RecOriginalChequeID,
    orc.ID AS ORCID, orc.RCID,
    cr.ID AS CrID, cr.Active,
    dc.ID AS DcID, dc.DPercent,
    hz.ID AS HID, ht.HName,
    m.ID AS MID,
    fr.ID AS FrID, ft.FrName,
    ivh.ID AS IVHID, iv.ID AS IVID, iv.Code, iv.Lock AS IVLock, g.GName, g.RUnit, ivh.Tedad, ivh.Fi,
    ivh.Prop1, ivh.Prop2, ivh.Prop3, ivh.Prop4, ivh.Prop5, ivh.Prop6, ivh.Description AS IVHDescription
FROM SHistory sh
    INNER JOIN Sanad s ON s.ID = sh.SanadID
    LEFT OUTER JOIN CHistory ch ON ch.ID = sh.CHID
    LEFT OUTER JOIN Cash cs ON cs.ID = ch.CID
    LEFT OUTER JOIN BHistory bh ON bh.ID = sh.BHID
    LEFT OUTER JOIN Bank bk ON bk.ID = bh.BID
    LEFT OUTER JOIN OBHistory ob ON ob.ID = sh.OBHID
    LEFT OUTER JOIN RCheque rc ON rc.ID = sh.RCID
    LEFT OUTER JOIN ORCheque orc ON orc.ID = sh.ORCID
    LEFT OUTER JOIN Credit cr ON cr.ID = sh.CrID
    LEFT OUTER JOIN Discount dc ON dc.ID = sh.DcID
    LEFT OUTER JOIN Hazineh hz ON hz.ID = sh.HID
    LEFT OUTER JOIN HType ht ON ht.ID = hz.HTID
    LEFT OUTER JOIN Money m ON m.ID = sh.MID
    LEFT OUTER JOIN Furniture fr ON fr.ID = sh.FrID
    LEFT OUTER JOIN FrType ft ON ft.ID = fr.FTID
    LEFT OUTER JOIN IVHistory ivh ON ivh.ID = sh.IVHID
    LEFT OUTER JOIN InVoice iv ON iv.ID = ivh.IVID
    LEFT OUTER JOIN Good g ON g.ID = ivh.GID
    LEFT OUTER JOIN Persons p ON p.ID = COALESCE(cr.PID, iv.PID, ch.PID, bh.PID, rc.PID, orc.PID, dc.PID, hz.PID, m.PID, fr.PID, s.PID)
GO

-- Invoice lines with their invoice, document, goods, storage, part and person.
-- Tedad > 0 brings goods in (-1 purchase, -11 sale return, -100 opening), < 0 takes them out.
CREATE VIEW vewIVHistory AS
SELECT ivh.ID AS IVHID, ivh.IVID, iv.SanadID, s.IDate, s.ITime, s.DID, s.UserID,
    iv.Main, iv.bnf, iv.Lock, iv.Code AS IVCode, iv.PName AS IVPName, iv.Description AS IVDescription,
    iv.PID, p.Code AS PCode, p.PName, p.PGID, p.HTel, p.STel, p.MTel, p.Fax, p.HAddress, p.SAddress,
    iv.MtID, iv.MtPercent, ivh.MtPercent AS HMtPercent, d.Code AS driverCode, iv.PDName, iv.Price2,
    ivh.GID, g.Code AS GCode, g.GName, g.SpecialCode, g.GGID, gg.GGName, g.Ratio, g.RUnit, g.WUnit,
    ivh.SID, st.SName, ivh.PtID, pt.PtName,
    ivh.Tedad, ivh.Fi, ivh.FiMain, ivh.FiNP, ivh.DiscountedFi, ivh.Currency, ivh.Currency_id, ivh.Rial,
    ivh.BaseQuantity, ivh.Oft,
    ivh.Prop1, ivh.Prop2, ivh.Prop3, ivh.Prop4, ivh.Prop5, ivh.Prop6, ivh.Description AS IVHDescription
FROM IVHistory ivh
    INNER JOIN InVoice iv ON iv.ID = ivh.IVID
    INNER JOIN Sanad s ON s.ID = iv.SanadID
    LEFT OUTER JOIN Good g ON g.ID = ivh.GID
    LEFT OUTER JOIN GGroups gg ON gg.ID = g.GGID
    LEFT OUTER JOIN Storage st ON st.ID = ivh.SID
    LEFT OUTER JOIN Part pt ON pt.ID = ivh.PtID
    LEFT OUTER JOIN Persons p ON p.ID = iv.PID
    LEFT OUTER JOIN Persons d ON d.ID = iv.DriverId
GO

-- Profit reports: invoice lines of real (Main) invoices with unsigned quantity; Amount is the
-- line value |Tedad| * Fi.
CREATE VIEW vewBenefit AS
SELECT ivh.ID AS IVHID, ivh.IVID, iv.SanadID, s.IDate, s.DID, s.UserID, iv.bnf AS Bnf,
    ivh.GID, g.Code AS GCode, g.GName, ivh.SID, ivh.PtID, pt.PtName,
    ABS(ivh.Tedad) AS Tedad, ivh.Fi, ABS(ivh.Tedad) * ivh.Fi AS Amount,
    ivh.Prop1, ivh.Prop2, ivh.Prop3, ivh.Prop4, ivh.Prop5, ivh.Prop6,
    iv.PID, iv.PName, p.PName AS PPName, ivh.Description
FROM IVHistory ivh
    INNER JOIN InVoice iv ON iv.ID = ivh.IVID
    INNER JOIN Sanad s ON s.ID = iv.SanadID
    LEFT OUTER JOIN Good g ON g.ID = ivh.GID
    LEFT OUTER JOIN Part pt ON pt.ID = ivh.PtID
    LEFT OUTER JOIN Persons p ON p.ID = iv.PID
WHERE iv.Main = 1
GO

-- Expenses for the profit report.
CREATE VIEW vewBenHazineh AS
SELECT hz.ID, hz.SanadID, s.IDate, s.DID, hz.PtID, hz.HTID, ht.HName, hz.Amount,
    hz.PID, hz.PName, p.PName AS PPName, hz.Description
FROM Hazineh hz
    INNER JOIN Sanad s ON s.ID = hz.SanadID
    LEFT OUTER JOIN HType ht ON ht.ID = hz.HTID
    LEFT OUTER JOIN Persons p ON p.ID = hz.PID
GO

-- Discounts for the profit report.
CREATE VIEW vewBenDiscount AS
SELECT dc.ID, dc.SanadID, s.IDate, s.DID, dc.PtID, dc.Amount, dc.DPercent,
    dc.PID, dc.PName, p.PName AS PPName, dc.Description
FROM Discount dc
    INNER JOIN Sanad s ON s.ID = dc.SanadID
    LEFT OUTER JOIN Persons p ON p.ID = dc.PID
GO

-- Expense list.
CREATE VIEW vewHazineh AS
SELECT hz.SanadID, hz.HTID, ht.HName, hz.Amount, s.IDate, hz.PID, hz.PName AS HPName, p.PName,
    hz.PtID, pt.PtName, hz.Description, hz.ID, s.DID
FROM Hazineh hz
    INNER JOIN Sanad s ON s.ID = hz.SanadID
    LEFT OUTER JOIN HType ht ON ht.ID = hz.HTID
    LEFT OUTER JOIN Part pt ON pt.ID = hz.PtID
    LEFT OUTER JOIN Persons p ON p.ID = hz.PID
GO

-- Received cheques (first side).
CREATE VIEW vewRCheque1 AS
SELECT rc.ID, rc.SanadID, s.IDate, s.DID, rc.PID, p.PName, rc.PName AS RCPName, p.MTel,
    rc.SerialNo, rc.Amount, rc.RDate, rc.BName, rc.AccountNo, rc.AccountOwner, rc.State,
    rc.BID, b.BName AS BBName, rc.Description, rc.OriginalChequeID
FROM RCheque rc
    INNER JOIN Sanad s ON s.ID = rc.SanadID
    LEFT OUTER JOIN Persons p ON p.ID = rc.PID
    LEFT OUTER JOIN Bank b ON b.ID = rc.BID
GO

-- Received cheques spent or passed (second side); joined on vewRCheque1.ID = vewRCheque2.RCID.
-- ODID -9 = passed into a bank.
CREATE VIEW vewRCheque2 AS
SELECT orc.ID AS OID, orc.RCID, orc.SanadID AS OSanadID, s.IDate AS OIDate, s.DID AS ODID,
    orc.PID AS OPID, orc.PName AS ORCPName, p.PName AS OPName, orc.Amount AS OAmount,
    orc.Description AS ODescription
FROM ORCheque orc
    INNER JOIN Sanad s ON s.ID = orc.SanadID
    LEFT OUTER JOIN Persons p ON p.ID = orc.PID
GO

-- A received cheque together with the document that spent or passed it.
CREATE VIEW vewRCCheck AS
SELECT rc.ID, rc.SanadID, rc.Amount, orc.ID AS OID, orc.SanadID AS OSanadID, s.DID
FROM RCheque rc
    INNER JOIN ORCheque orc ON orc.RCID = rc.ID
    INNER JOIN Sanad s ON s.ID = orc.SanadID
GO

-- Paid cheques / bank rows (first side).
CREATE VIEW vewPCheque1 AS
SELECT bh.ID, bh.SanadID, s.IDate, s.DID, bh.PID, p.PName, bh.PName AS BHPName, p.MTel,
    bh.SerialNo, bh.Amount, bh.RDate, bh.BID, b.BName, bh.State, bh.Comment, bh.Description,
    bh.OriginalChequeID, bh.ToCardNo, bh.FollowUpNo
FROM BHistory bh
    INNER JOIN Sanad s ON s.ID = bh.SanadID
    LEFT OUTER JOIN Persons p ON p.ID = bh.PID
    LEFT OUTER JOIN Bank b ON b.ID = bh.BID
GO

-- Passing of paid cheques (second side); joined on vewPCheque1.ID = vewPCheque2.BHID.
CREATE VIEW vewPCheque2 AS
SELECT ob.ID AS OID, ob.BHID, ob.SanadID AS OSanadID, s.IDate AS OIDate, s.DID AS ODID,
    ob.Amount AS OAmount, ob.Description AS ODescription
FROM OBHistory ob
    INNER JOIN Sanad s ON s.ID = ob.SanadID
GO

-- Paid cheques (frmBank refuses to delete a bank that has any).
CREATE VIEW PCheque AS
SELECT ID, SanadID, BID, Amount, SerialNo, RDate, State
FROM BHistory
WHERE Amount < 0
GO

-- Bank account movements. OIDate / BHID / OSanadID come from the passing of a paid cheque,
-- RRDate is the date that counts (pass date, else the row's date); RCID is the received cheque
-- the row passed into the bank (0 when none).
CREATE VIEW vewBHistory AS
SELECT bh.ID, bh.SanadID, s.IDate, s.DID, bh.BID, b.BName, ISNULL(bh.BBID, 0) AS BBID, bh.PID,
    ISNULL(p.PName, bh.PName) AS PName, bh.SerialNo, bh.Amount, bh.RDate, bh.State, bh.Comment,
    bh.Description, bh.ToCardNo, bh.FollowUpNo, bh.OriginalChequeID,
    ob.BHID, ob.SanadID AS OSanadID, os.IDate AS OIDate, ISNULL(os.IDate, bh.RDate) AS RRDate,
    ISNULL(bh.RCID, 0) AS RCID
FROM BHistory bh
    INNER JOIN Sanad s ON s.ID = bh.SanadID
    LEFT OUTER JOIN Bank b ON b.ID = bh.BID
    LEFT OUTER JOIN Persons p ON p.ID = bh.PID
    LEFT OUTER JOIN OBHistory ob ON ob.BHID = bh.ID
    LEFT OUTER JOIN Sanad os ON os.ID = ob.SanadID
GO

-- Opening document (Sanad.DID = -100) figures.
CREATE VIEW vewFirstG AS
SELECT ivh.ID AS IVHID, ivh.GID, ivh.SID, st.SName, ivh.Tedad, ivh.Fi, ivh.Tedad * ivh.Fi AS Amount
FROM IVHistory ivh
    INNER JOIN InVoice iv ON iv.ID = ivh.IVID
    INNER JOIN Sanad s ON s.ID = iv.SanadID
    INNER JOIN Storage st ON st.ID = ivh.SID
WHERE s.DID = -100
GO
CREATE VIEW vewFirstP AS
SELECT c.PID, SUM(c.Amount) AS Amount
FROM Credit c
    INNER JOIN Sanad s ON s.ID = c.SanadID
WHERE s.DID = -100
GROUP BY c.PID
GO
-- Bank opening balances: bank rows of the opening document that are not cheques (no serial).
CREATE VIEW vewFirstB AS
SELECT bh.BID, SUM(bh.Amount) AS Amount
FROM BHistory bh
    INNER JOIN Sanad s ON s.ID = bh.SanadID
WHERE s.DID = -100 AND ISNULL(bh.SerialNo, '') = ''
GROUP BY bh.BID
GO
CREATE VIEW vewFirstC AS
SELECT ch.CID, SUM(ch.Amount) AS Amount
FROM CHistory ch
    INNER JOIN Sanad s ON s.ID = ch.SanadID
WHERE s.DID = -100
GROUP BY ch.CID
GO
CREATE VIEW vewFirstFr AS
SELECT fr.FTID, SUM(fr.Amount) AS Amount
FROM Furniture fr
    INNER JOIN Sanad s ON s.ID = fr.SanadID
WHERE s.DID = -100
GROUP BY fr.FTID
GO
CREATE VIEW vewFirstM AS
SELECT m.PID, SUM(m.Amount) AS Amount
FROM Money m
    INNER JOIN Sanad s ON s.ID = m.SanadID
WHERE s.DID = -100
GROUP BY m.PID
GO

CREATE VIEW vewPersons AS
SELECT ID, Code, PName, Active
FROM Persons
GO

CREATE VIEW vewUsers AS
SELECT ID, UName, Active
FROM Users
GO

CREATE VIEW vewReceipt AS
SELECT r.Code, r.PID, p.PName, r.PName AS RcpPName, r.IDate, r.GID, g.GName, r.SerialNo,
    r.Description, r.Comment, r.Tel, r.Status, r.Password, r.ID
FROM Receipt r
    LEFT OUTER JOIN Good g ON g.ID = r.GID
    LEFT OUTER JOIN Persons p ON p.ID = r.PID
GO

-- Guarantees (first side) and their return (second side, rows with a return date);
-- joined on vewAssurance1.ID = vewAssurance2.OID.
CREATE VIEW vewAssurance1 AS
SELECT a.ID, a.IDate, a.PID, p.PName, a.PName AS APName, a.AType, a.SerialNo, a.Amount, a.BName,
    a.AccountNo, a.AccountOwner, a.RDate, a.Babat, a.Description, a.State
FROM Assurance a
    LEFT OUTER JOIN Persons p ON p.ID = a.PID
GO
CREATE VIEW vewAssurance2 AS
SELECT a.ID AS OID, a.OIDate, a.OPID, p.PName AS OPName, a.OPName AS AOPName
FROM Assurance a
    LEFT OUTER JOIN Persons p ON p.ID = a.OPID
WHERE ISNULL(a.OIDate, '') <> ''
GO

------------------------------------------------------------------------------------------------
-- Stored procedures
------------------------------------------------------------------------------------------------

-- DAOpticalProps.FetchData: one customer's measurements within a date range. IsLeft comes back
-- as 'L' or 'R' for the L/R text column of frmOpticalProps.
CREATE PROCEDURE OpticalPropsSelect
    @FDate nvarchar(10),
    @TDate nvarchar(10),
    @PID bigint
AS
SELECT ID, PID, IDate, CASE WHEN IsLeft = 1 THEN 'L' ELSE 'R' END AS IsLeft,
    SPH, CYL, AXIS, [ADD], Height, DistanceIPD, NearIPD, PRISM, PrismBase,
    FullColor, Gradual, ColorPercentage, Prescription
FROM OpticalProps
WHERE PID = @PID AND IDate >= @FDate AND IDate <= @TDate
ORDER BY IDate, ID
GO

-- DAOpticalProps.Insert: returns the new row's ID in @ID.
CREATE PROCEDURE OpticalPropsInsert
    @IDate nvarchar(10),
    @SPH nvarchar(20),
    @CYL nvarchar(20),
    @AXIS nvarchar(20),
    @ADD nvarchar(20),
    @Height nvarchar(20),
    @DistanceIPD nvarchar(20),
    @NearIPD nvarchar(20),
    @PRISM nvarchar(20),
    @PrismBase nvarchar(20),
    @FullColor bit,
    @Gradual bit,
    @ColorPercentage float,
    @IsLeft bit,
    @PID bigint,
    @Prescription varbinary(max) = NULL,
    @ID bigint OUTPUT
AS
INSERT INTO OpticalProps (PID, IDate, SPH, CYL, AXIS, [ADD], Height, DistanceIPD, NearIPD, PRISM, PrismBase, FullColor, Gradual, ColorPercentage, IsLeft, Prescription)
VALUES (@PID, @IDate, @SPH, @CYL, @AXIS, @ADD, @Height, @DistanceIPD, @NearIPD, @PRISM, @PrismBase, @FullColor, @Gradual, @ColorPercentage, @IsLeft, @Prescription)
SET @ID = SCOPE_IDENTITY()
GO

-- DAOpticalProps.Update: every field but the customer.
CREATE PROCEDURE OpticalPropsUpdate
    @IDate nvarchar(10),
    @SPH nvarchar(20),
    @CYL nvarchar(20),
    @AXIS nvarchar(20),
    @ADD nvarchar(20),
    @Height nvarchar(20),
    @DistanceIPD nvarchar(20),
    @NearIPD nvarchar(20),
    @PRISM nvarchar(20),
    @PrismBase nvarchar(20),
    @FullColor bit,
    @Gradual bit,
    @ColorPercentage float,
    @IsLeft bit,
    @Prescription varbinary(max) = NULL,
    @ID bigint
AS
UPDATE OpticalProps
SET IDate = @IDate, SPH = @SPH, CYL = @CYL, AXIS = @AXIS, [ADD] = @ADD, Height = @Height,
    DistanceIPD = @DistanceIPD, NearIPD = @NearIPD, PRISM = @PRISM, PrismBase = @PrismBase,
    FullColor = @FullColor, Gradual = @Gradual, ColorPercentage = @ColorPercentage,
    IsLeft = @IsLeft, Prescription = @Prescription
WHERE ID = @ID
GO

-- DAOpticalProps.Delete
CREATE PROCEDURE OpticalPropsDelete
    @ID bigint
AS
DELETE FROM OpticalProps WHERE ID = @ID
GO

-- frmPropHistory: stock per goods and property values on a date (real invoices, lines with a
-- storage). An empty @GCode or property value means "any".
CREATE PROCEDURE GoodWithProps
    @IDate nvarchar(10),
    @GCode bigint = NULL,
    @Prop1 nvarchar(255) = '',
    @Prop2 nvarchar(255) = '',
    @Prop3 nvarchar(255) = '',
    @Prop4 nvarchar(255) = '',
    @Prop5 nvarchar(255) = '',
    @Prop6 nvarchar(255) = ''
AS
SELECT GCode, GName, ISNULL(Prop1, '') AS Prop1, ISNULL(Prop2, '') AS Prop2, ISNULL(Prop3, '') AS Prop3,
    ISNULL(Prop4, '') AS Prop4, ISNULL(Prop5, '') AS Prop5, ISNULL(Prop6, '') AS Prop6, SUM(Tedad) AS sumTedad
FROM vewIVHistory
WHERE Main = 1 AND SID > 0 AND IDate <= @IDate
    AND (@GCode IS NULL OR GCode = @GCode)
    AND (ISNULL(@Prop1, '') = '' OR Prop1 = @Prop1)
    AND (ISNULL(@Prop2, '') = '' OR Prop2 = @Prop2)
    AND (ISNULL(@Prop3, '') = '' OR Prop3 = @Prop3)
    AND (ISNULL(@Prop4, '') = '' OR Prop4 = @Prop4)
    AND (ISNULL(@Prop5, '') = '' OR Prop5 = @Prop5)
    AND (ISNULL(@Prop6, '') = '' OR Prop6 = @Prop6)
GROUP BY GCode, GName, ISNULL(Prop1, ''), ISNULL(Prop2, ''), ISNULL(Prop3, ''), ISNULL(Prop4, ''), ISNULL(Prop5, ''), ISNULL(Prop6, '')
GO

------------------------------------------------------------------------------------------------
-- First-start rows
------------------------------------------------------------------------------------------------

-- Document kinds (Sanad.DID). 3 stands for every positive DID (expense/income type) in frmCredits.
INSERT INTO Babat (DID, Babat) VALUES (-1, N'خرید');
INSERT INTO Babat (DID, Babat) VALUES (-2, N'فروش');
INSERT INTO Babat (DID, Babat) VALUES (-11, N'برگشت از فروش');
INSERT INTO Babat (DID, Babat) VALUES (-22, N'برگشت از خرید');
INSERT INTO Babat (DID, Babat) VALUES (-4, N'واریز به حساب');
INSERT INTO Babat (DID, Babat) VALUES (-44, N'واریز به حساب شرکت');
INSERT INTO Babat (DID, Babat) VALUES (-5, N'دریافت و پرداخت');
INSERT INTO Babat (DID, Babat) VALUES (-6, N'سرمایه');
INSERT INTO Babat (DID, Babat) VALUES (-7, N'اموال');
INSERT INTO Babat (DID, Babat) VALUES (-9, N'پاس چک');
INSERT INTO Babat (DID, Babat) VALUES (-50, N'سند متفرقه');
INSERT INTO Babat (DID, Babat) VALUES (-100, N'سند افتتاحیه');
INSERT INTO Babat (DID, Babat) VALUES (3, N'هزینه/درآمد');
GO

-- Captions of the six goods properties (one row; Key = the property splits stock).
INSERT INTO Custom (Prop1, Key1, Prop2, Key2, Prop3, Key3, Prop4, Key4, Prop5, Key5, Prop6, Key6) VALUES (N'رنگ', 0, N'سایز', 0, N'اتمام گارانتی', 0, N'سریال', 0, N'مارک', 0, N'مدل', 0);
GO

-- Top level of the chart of accounts (frmL2Insert lists it; nothing adds to it).
INSERT INTO Level1 (Code, L1Name, Description) VALUES (N'1', N'دارایی ها', N'');
INSERT INTO Level1 (Code, L1Name, Description) VALUES (N'2', N'بدهی ها', N'');
INSERT INTO Level1 (Code, L1Name, Description) VALUES (N'3', N'سرمایه', N'');
INSERT INTO Level1 (Code, L1Name, Description) VALUES (N'4', N'درآمدها', N'');
INSERT INTO Level1 (Code, L1Name, Description) VALUES (N'5', N'هزینه ها', N'');

-- Ledger accounts (Level2) under each group; L1ID is the group's ID above (1 to 5). frmLevel2 lists
-- them and adds none; frmL3Insert offers them as the headings of level 3.
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'11', N'صندوق', N'', 1);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'12', N'بانک', N'', 1);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'13', N'اسناد دریافتنی', N'', 1);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'14', N'حساب های دریافتنی', N'', 1);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'15', N'موجودی کالا', N'', 1);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'16', N'اموال', N'', 1);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'21', N'اسناد پرداختنی', N'', 2);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'22', N'حساب های پرداختنی', N'', 2);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'31', N'سرمایه', N'', 3);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'32', N'سود و زیان انباشته', N'', 3);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'41', N'فروش', N'', 4);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'42', N'سایر درآمدها', N'', 4);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'51', N'بهای تمام شده کالای فروش رفته', N'', 5);
INSERT INTO Level2 (Code, L2Name, Description, L1ID) VALUES (N'52', N'هزینه های عمومی و اداری', N'', 5);
GO

-- Permission tree read by frmRestriction (RLevel = parent ID, '0' = top). 4000, 9000/90001/90002,
-- 10000 and 20000/200001/200002 get the storages, cash boxes, banks and users as children.
INSERT INTO Restriction (ID, RName, RLevel) VALUES (10, N'اشخاص', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (20, N'کالاها', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (203, N'گردش کالا', N'20');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (204, N'چاپ بارکد', N'20');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (70, N'هزینه ها', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (703, N'حذف هزینه', N'70');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (80, N'دریافت و پرداخت ها', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (803, N'حذف دریافت و پرداخت', N'80');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (100, N'صندوق ها و دسته بندی کالا', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (1001, N'ثبت صندوق / دسته بندی', N'100');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (1002, N'ویرایش صندوق / دسته بندی', N'100');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (300, N'بانک ها', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (3001, N'ثبت بانک', N'300');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (3002, N'ویرایش بانک', N'300');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (3003, N'گردش بانک', N'300');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (301, N'ثبت فاکتور خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (302, N'ویرایش فاکتور خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (303, N'حذف فاکتور خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (304, N'تغییر فی در فاکتور خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (401, N'ثبت فاکتور فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (402, N'ویرایش فاکتور فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (403, N'حذف فاکتور فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (404, N'تغییر فی در فاکتور فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (405, N'نمایش فی خرید در فاکتور فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (500, N'هشدار چک های پرداختی', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (501, N'ثبت برگشت از فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (502, N'ویرایش برگشت از فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (503, N'حذف برگشت از فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (504, N'تغییر فی در برگشت از فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (600, N'چک های دریافتی', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (6003, N'خرج / پرداخت چک', N'600');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (601, N'ثبت برگشت از خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (602, N'ویرایش برگشت از خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (603, N'حذف برگشت از خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (604, N'تغییر فی در برگشت از خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (1000, N'کاربران و گزارش عملکرد', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (10001, N'ثبت کاربر', N'1000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (10002, N'ویرایش کاربر', N'1000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (10003, N'حذف کاربر', N'1000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (10004, N'تغییر کلمه عبور', N'1000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (10005, N'مجوز کاربران', N'1000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (2000, N'بخش ها', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (20001, N'ثبت بخش', N'2000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (20002, N'ویرایش بخش', N'2000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (20003, N'سود و زیان', N'2000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (3000, N'انبارها', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (30001, N'ثبت انبار', N'3000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (30002, N'ویرایش انبار', N'3000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (4000, N'موجودی انبارها', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (7001, N'ثبت اعتبار', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (7002, N'ویرایش اعتبار', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (8000, N'اموال', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (80003, N'حذف اموال', N'8000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (8001, N'تخفیف فروش', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (80011, N'درصد تخفیف فروش', N'8001');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (80012, N'مبلغ تخفیف فروش', N'8001');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (8002, N'تخفیف خرید', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (80021, N'درصد تخفیف خرید', N'8002');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (80022, N'مبلغ تخفیف خرید', N'8002');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (9000, N'صندوق', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (90001, N'دریافت نقدی', N'9000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (90002, N'پرداخت نقدی', N'9000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (9002, N'بازیابی اطلاعات', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (10000, N'حساب های بانکی', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (20000, N'گزارش ها', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (200001, N'فاکتورهای خرید کاربران', N'20000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (200002, N'فاکتورهای فروش کاربران', N'20000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (200004, N'لیست اسناد', N'20000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (200005, N'لیست تخفیف ها', N'20000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (200006, N'لیست دریافت و پرداخت ها', N'20000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (50000, N'ثبت و ویرایش با تاریخ گذشته', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (50001, N'ثبت پیش فاکتور فروش', N'50000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (50002, N'ویرایش پیش فاکتور فروش', N'50000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (50003, N'حذف پیش فاکتور فروش', N'50000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (50004, N'تغییر فی در پیش فاکتور فروش', N'50000');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (60005, N'چک های پرداختی سند افتتاحیه', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (60006, N'چک های دریافتی سند افتتاحیه', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (70000, N'قفل اسناد', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (300001, N'ثبت فاکتور خرید بدون محاسبه سود', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (300002, N'ویرایش فاکتور خرید بدون محاسبه سود', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (300003, N'حذف فاکتور خرید بدون محاسبه سود', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (400001, N'ثبت فاکتور فروش بدون محاسبه سود', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (400002, N'ویرایش فاکتور فروش بدون محاسبه سود', N'0');
INSERT INTO Restriction (ID, RName, RLevel) VALUES (400003, N'حذف فاکتور فروش بدون محاسبه سود', N'0');
GO

-- Administrator: user 1, name 'admin', password 'admin'. UPass = modPass.TH("1admin", strH),
-- produced by running the program's own TH. IDENTITY gives this first row ID 1.
INSERT INTO Users (UName, UPass, Active) VALUES (N'admin', N'x15rC2rROMs=', 1);
GO

-- Every permission RCheck is asked for, held by the administrator:
-- RID = modPass.TH(CStr(UID) & CStr(permission id), strH). The last two are "200001"/"200002" & UID.
INSERT INTO URestriction (UID, RID) VALUES (1, N'gn8vgV31Da8='); -- 10
INSERT INTO URestriction (UID, RID) VALUES (1, N'SH46+cvxiFM='); -- 20
INSERT INTO URestriction (UID, RID) VALUES (1, N'dt3SiZE7at0='); -- 203
INSERT INTO URestriction (UID, RID) VALUES (1, N'w7qThdDAjII='); -- 204
INSERT INTO URestriction (UID, RID) VALUES (1, N'wPcOMpe/Lf8='); -- 70
INSERT INTO URestriction (UID, RID) VALUES (1, N'EF/nIznQOuk='); -- 703
INSERT INTO URestriction (UID, RID) VALUES (1, N'RuursAmKiF8='); -- 80
INSERT INTO URestriction (UID, RID) VALUES (1, N'O3I6tErFDGQ='); -- 803
INSERT INTO URestriction (UID, RID) VALUES (1, N'/RNF7Dw3Nhc='); -- 100
INSERT INTO URestriction (UID, RID) VALUES (1, N'VKF0r59Q/o8='); -- 1001
INSERT INTO URestriction (UID, RID) VALUES (1, N'S6WcDaZyMEg='); -- 1002
INSERT INTO URestriction (UID, RID) VALUES (1, N'BdUV5yKxxIs='); -- 300
INSERT INTO URestriction (UID, RID) VALUES (1, N'lD7grQG643M='); -- 3001
INSERT INTO URestriction (UID, RID) VALUES (1, N'saexi4rdGMk='); -- 3002
INSERT INTO URestriction (UID, RID) VALUES (1, N'4HAc9SXzfAM='); -- 3003
INSERT INTO URestriction (UID, RID) VALUES (1, N'NtBMQA8fWi0='); -- 301
INSERT INTO URestriction (UID, RID) VALUES (1, N'/cD2IlPoOQ8='); -- 302
INSERT INTO URestriction (UID, RID) VALUES (1, N'7LtUslN4I4c='); -- 303
INSERT INTO URestriction (UID, RID) VALUES (1, N'LuobFa797IY='); -- 304
INSERT INTO URestriction (UID, RID) VALUES (1, N'uIx5Ilkw9Y0='); -- 401
INSERT INTO URestriction (UID, RID) VALUES (1, N'ksTwh76PFfs='); -- 402
INSERT INTO URestriction (UID, RID) VALUES (1, N'FNjRsifuMdY='); -- 403
INSERT INTO URestriction (UID, RID) VALUES (1, N'vZhpiK+sPrg='); -- 404
INSERT INTO URestriction (UID, RID) VALUES (1, N'AkmR9cEV0fA='); -- 405
INSERT INTO URestriction (UID, RID) VALUES (1, N'9jydjHACPPs='); -- 500
INSERT INTO URestriction (UID, RID) VALUES (1, N'ZLey8/pRkAw='); -- 501
INSERT INTO URestriction (UID, RID) VALUES (1, N'9VtGzkEAeLw='); -- 502
INSERT INTO URestriction (UID, RID) VALUES (1, N'sX5TMVr3KUw='); -- 503
INSERT INTO URestriction (UID, RID) VALUES (1, N'3hcxxeHDBys='); -- 504
INSERT INTO URestriction (UID, RID) VALUES (1, N'l+9cuQmQl7s='); -- 600
INSERT INTO URestriction (UID, RID) VALUES (1, N'Cvceo7OGz9c='); -- 6003
INSERT INTO URestriction (UID, RID) VALUES (1, N'a9WKJujwn+E='); -- 601
INSERT INTO URestriction (UID, RID) VALUES (1, N'jqCCZBmlWXU='); -- 602
INSERT INTO URestriction (UID, RID) VALUES (1, N'lVeINvU6njA='); -- 603
INSERT INTO URestriction (UID, RID) VALUES (1, N'u9615PbppwE='); -- 604
INSERT INTO URestriction (UID, RID) VALUES (1, N'pR6Zzf3eqn8='); -- 1000
INSERT INTO URestriction (UID, RID) VALUES (1, N'953QBxEqrJA='); -- 10001
INSERT INTO URestriction (UID, RID) VALUES (1, N'o/kUvkBMCqU='); -- 10002
INSERT INTO URestriction (UID, RID) VALUES (1, N'e+uwNUDD4e0='); -- 10003
INSERT INTO URestriction (UID, RID) VALUES (1, N'TwNBM3d2p7U='); -- 10004
INSERT INTO URestriction (UID, RID) VALUES (1, N'RtcOdt/r96c='); -- 10005
INSERT INTO URestriction (UID, RID) VALUES (1, N'ldXmFy4WwSc='); -- 2000
INSERT INTO URestriction (UID, RID) VALUES (1, N'eL41vkZ6xcE='); -- 20001
INSERT INTO URestriction (UID, RID) VALUES (1, N'pKrptr9xuBE='); -- 20002
INSERT INTO URestriction (UID, RID) VALUES (1, N'Nmf3pUdUEH8='); -- 20003
INSERT INTO URestriction (UID, RID) VALUES (1, N'5cirleO7o7M='); -- 3000
INSERT INTO URestriction (UID, RID) VALUES (1, N'4+17vLskoFM='); -- 30001
INSERT INTO URestriction (UID, RID) VALUES (1, N'3r3UD7hh5ic='); -- 30002
INSERT INTO URestriction (UID, RID) VALUES (1, N'AfE9QeSgP5o='); -- 4000
INSERT INTO URestriction (UID, RID) VALUES (1, N'KIAuhoPtgWM='); -- 7001
INSERT INTO URestriction (UID, RID) VALUES (1, N'Vr9Vu9SFUn8='); -- 7002
INSERT INTO URestriction (UID, RID) VALUES (1, N'XufxSLvm0iE='); -- 8000
INSERT INTO URestriction (UID, RID) VALUES (1, N'VszGYQS+4D0='); -- 80003
INSERT INTO URestriction (UID, RID) VALUES (1, N'EpwDEEIRu+g='); -- 8001
INSERT INTO URestriction (UID, RID) VALUES (1, N'RRrw3m51FvQ='); -- 80011
INSERT INTO URestriction (UID, RID) VALUES (1, N'+oOfKG8X24g='); -- 80012
INSERT INTO URestriction (UID, RID) VALUES (1, N'0b4yW6TPrMQ='); -- 8002
INSERT INTO URestriction (UID, RID) VALUES (1, N'qg2nVmek7QM='); -- 80021
INSERT INTO URestriction (UID, RID) VALUES (1, N'IQx7ffC9UmI='); -- 80022
INSERT INTO URestriction (UID, RID) VALUES (1, N'OEsM4n36jJo='); -- 9000
INSERT INTO URestriction (UID, RID) VALUES (1, N'7RDy+cDHqxg='); -- 90001
INSERT INTO URestriction (UID, RID) VALUES (1, N'PIEhNmDkBhM='); -- 90002
INSERT INTO URestriction (UID, RID) VALUES (1, N'BmewnNhrvhs='); -- 9002
INSERT INTO URestriction (UID, RID) VALUES (1, N'QIurXll61V0='); -- 10000
INSERT INTO URestriction (UID, RID) VALUES (1, N'E5DbVO1ET30='); -- 20000
INSERT INTO URestriction (UID, RID) VALUES (1, N'4Bqp+tpRPBs='); -- 200001
INSERT INTO URestriction (UID, RID) VALUES (1, N'qVZ4ITENcVU='); -- 200002
INSERT INTO URestriction (UID, RID) VALUES (1, N'Th+NC5GnQns='); -- 200004
INSERT INTO URestriction (UID, RID) VALUES (1, N'Jr1vfLXScQY='); -- 200005
INSERT INTO URestriction (UID, RID) VALUES (1, N'JcvIS9fa95U='); -- 200006
INSERT INTO URestriction (UID, RID) VALUES (1, N'yy2kh1w4+aU='); -- 50000
INSERT INTO URestriction (UID, RID) VALUES (1, N'E0QF+uXq1JA='); -- 50001
INSERT INTO URestriction (UID, RID) VALUES (1, N'wqm4B3mZwSc='); -- 50002
INSERT INTO URestriction (UID, RID) VALUES (1, N'tuu2RuOFtJE='); -- 50003
INSERT INTO URestriction (UID, RID) VALUES (1, N'oGKtcW34f/g='); -- 50004
INSERT INTO URestriction (UID, RID) VALUES (1, N'BEj3Gs4s3D8='); -- 60005
INSERT INTO URestriction (UID, RID) VALUES (1, N'i4QIH/qxN9E='); -- 60006
INSERT INTO URestriction (UID, RID) VALUES (1, N'FjrMwF50pMM='); -- 70000
INSERT INTO URestriction (UID, RID) VALUES (1, N'26x2bO8AwjU='); -- 300001
INSERT INTO URestriction (UID, RID) VALUES (1, N'mMkwybwVjgs='); -- 300002
INSERT INTO URestriction (UID, RID) VALUES (1, N'HA8r5TPG5+g='); -- 300003
INSERT INTO URestriction (UID, RID) VALUES (1, N'i0Rhd9oxbgY='); -- 400001
INSERT INTO URestriction (UID, RID) VALUES (1, N'XZkVEh/DyJ8='); -- 400002
INSERT INTO URestriction (UID, RID) VALUES (1, N'e/7W2wp7MJ8='); -- 400003
INSERT INTO URestriction (UID, RID) VALUES (1, N'ibHXAfGcFkMyu6x/AqhRXA=='); -- 2000011
INSERT INTO URestriction (UID, RID) VALUES (1, N'W9uMvKMhvJmnHbeN/2NmLg=='); -- 2000021
GO
