-- GalneVik database schema (T-SQL, SQL Server): every table the program and its helper libraries
-- read or write. Run it in the program's catalog; the SQL Server stand-in (stubs/SqlServer) runs
-- it to create a new catalog.

-- Asset cards.
CREATE TABLE TIK_TDEMKART (
    DEMID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DEMDURUM int NULL,
    DEMNO nvarchar(50) NULL,
    DEMCINS nvarchar(100) NULL,
    DEMBIRIM nvarchar(30) NULL,
    DEMKATEGORI int NULL,
    DEMBARKOD nvarchar(50) NULL,
    DEMMARKA nvarchar(50) NULL,
    DEMMODEL nvarchar(50) NULL,
    DEMMENSEI nvarchar(50) NULL,
    DEMGARANTISURE datetime NULL,
    DEMGIRISTAR datetime NULL,
    DEMAMORTUR int NULL,
    DEMAMORYUZDE decimal(18,2) NULL,
    DEMAMORSURE int NULL,
    DEMAMORBITIS int NULL,
    DEMAMORDONEM int NULL,
    DEMACIK1 nvarchar(100) NULL,
    DEMACIK2 nvarchar(100) NULL,
    DEMACIK3 nvarchar(100) NULL,
    DEMOZKOD1 nvarchar(30) NULL,
    DEMOZKOD2 nvarchar(30) NULL,
    DEMOZKOD3 nvarchar(30) NULL,
    DEMOZKOD4 nvarchar(30) NULL,
    DEMOZKOD5 nvarchar(30) NULL,
    DEMOZELLIK nvarchar(max) NULL,
    DEMALIMTAR datetime NULL,
    DEMALIMEVRAKNO nvarchar(30) NULL,
    DEMALIMCARKOD nvarchar(30) NULL,
    DEMALIMCARUNVAN nvarchar(100) NULL,
    DEMALIMFIYTUTAR decimal(18,2) NULL,
    DEMALIMKDVYUZ decimal(18,2) NULL,
    DEMALIMKDVTUT decimal(18,2) NULL,
    DEMALIMGENTOP decimal(18,2) NULL,
    DEMSATTAR datetime NULL,
    DEMSATEVRAKNO nvarchar(30) NULL,
    DEMSATCARKOD nvarchar(30) NULL,
    DEMSATCARUNVAN nvarchar(100) NULL,
    DEMSATFIYTUTAR decimal(18,2) NULL,
    DEMSATKDVYUZ decimal(18,2) NULL,
    DEMSATKDVTUT decimal(18,2) NULL,
    DEMSATGENTOP decimal(18,2) NULL
)
GO

-- Assignments of an asset to staff; the program adds grid rows by position, so keep this order.
CREATE TABLE TIK_TDEMZIMMET (
    DEMZIMID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DEMZIMDEMID int NULL,
    DEMZIMPERID int NULL,
    DEMZIMTAR datetime NULL,
    DEMZIMTESEDEN int NULL,
    DEMZIMACIKLAMA nvarchar(200) NULL
)
GO

-- Asset categories.
CREATE TABLE TIK_TDEMKATEGORI (
    DEMKATID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DEMKATACIK nvarchar(80) NULL
)
GO

-- Staff.
CREATE TABLE TIK_PERSONEL (
    PERID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PERADI nvarchar(50) NULL,
    PERSOYAD nvarchar(50) NULL
)
GO

-- Current accounts (suppliers and customers).
CREATE TABLE CARKART (
    CARID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CARKOD nvarchar(20) NULL,
    CARUNVAN nvarchar(100) NULL
)
GO

-- Stock units.
CREATE TABLE STKBIRIM (
    BIRIMID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BIRIMADI nvarchar(30) NULL
)
GO

-- Regions: countries have BOLGEUSTKOD = '', cities name their country's code.
CREATE TABLE BOLGE (
    BOLGEID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BOLGEKOD nvarchar(10) NULL,
    BOLGEADI nvarchar(50) NULL,
    BOLGEUSTKOD nvarchar(10) NULL
)
GO

-- Special codes per module (OZKMODUL) and code slot (OZKTIP).
CREATE TABLE OZKOD (
    OZKID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    OZKMODUL int NULL,
    OZKTIP int NULL,
    OZKOD nvarchar(30) NULL,
    OZKACIKLAMA nvarchar(80) NULL
)
GO

-- Print designs per module.
CREATE TABLE DIZAYN (
    DIZID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DIZMODUL int NULL,
    DIZADI nvarchar(80) NULL
)
GO
