-- Temp.mdb: the company list (MyCompany) and the report work table (Tempfile).
-- Plain SQL text for SQLite, run by Data/create.sh with the sqlite3 CLI (the program's OleDb
-- replacement opens the resulting file as the Jet database Temp.mdb). Columns carry Jet type
-- names as their declared types; text columns compare without regard to case, as in Jet; dates
-- are ISO text ('yyyy-MM-dd').
-- Written for this program from the way its code reads and writes these tables.

CREATE TABLE MyCompany (
    Company_Code          TEXT(10) COLLATE NOCASE,
    Company_Name          TEXT(100) COLLATE NOCASE,
    CompanyType           TEXT(10) COLLATE NOCASE,
    DatabaseName          TEXT(255) COLLATE NOCASE,
    DatabaseType          TEXT(20) COLLATE NOCASE,
    DemoExpiryDate        DATETIME,
    DemoVersion           TEXT(5) COLLATE NOCASE,
    Financial_Year        TEXT(10) COLLATE NOCASE,
    GstMsg                TEXT(1) COLLATE NOCASE,
    Multi_Branch          TEXT(5) COLLATE NOCASE,
    ReportPathName        TEXT(255) COLLATE NOCASE,
    ShortYear             TEXT(10) COLLATE NOCASE,
    SQLDbName             TEXT(100) COLLATE NOCASE,
    SQLServerName         TEXT(100) COLLATE NOCASE,
    SQLUserName           TEXT(100) COLLATE NOCASE,
    SQLUserPass           TEXT(50) COLLATE NOCASE,
    TrialCounter          LONG,
    WindowsAuthentication TEXT(1) COLLATE NOCASE
);

-- Scratch table for the reports: emptied and refilled before each one. The Crystal reports read
-- it with SELECT *, so the whole range TFLD0..TFLD30 / TN1..TN30 is there.
CREATE TABLE Tempfile (
    Company_Name TEXT(100) COLLATE NOCASE,
    CompanyName  TEXT(100) COLLATE NOCASE,
    TFLD0        TEXT(255) COLLATE NOCASE,
    TFLD1        TEXT(255) COLLATE NOCASE,
    TFLD2        TEXT(255) COLLATE NOCASE,
    TFLD3        TEXT(255) COLLATE NOCASE,
    TFLD4        TEXT(255) COLLATE NOCASE,
    TFLD5        TEXT(255) COLLATE NOCASE,
    TFLD6        TEXT(255) COLLATE NOCASE,
    TFLD7        TEXT(255) COLLATE NOCASE,
    TFLD8        TEXT(255) COLLATE NOCASE,
    TFLD9        TEXT(255) COLLATE NOCASE,
    TFLD10       TEXT(255) COLLATE NOCASE,
    TFLD11       TEXT(255) COLLATE NOCASE,
    TFLD12       TEXT(255) COLLATE NOCASE,
    TFLD13       TEXT(255) COLLATE NOCASE,
    TFLD14       TEXT(255) COLLATE NOCASE,
    TFLD15       TEXT(255) COLLATE NOCASE,
    TFLD16       TEXT(255) COLLATE NOCASE,
    TFLD17       TEXT(255) COLLATE NOCASE,
    TFLD18       TEXT(255) COLLATE NOCASE,
    TFLD19       TEXT(255) COLLATE NOCASE,
    TFLD20       TEXT(255) COLLATE NOCASE,
    TFLD21       TEXT(255) COLLATE NOCASE,
    TFLD22       TEXT(255) COLLATE NOCASE,
    TFLD23       TEXT(255) COLLATE NOCASE,
    TFLD24       TEXT(255) COLLATE NOCASE,
    TFLD25       TEXT(255) COLLATE NOCASE,
    TFLD26       TEXT(255) COLLATE NOCASE,
    TFLD27       TEXT(255) COLLATE NOCASE,
    TFLD28       TEXT(255) COLLATE NOCASE,
    TFLD29       TEXT(255) COLLATE NOCASE,
    TFLD30       TEXT(255) COLLATE NOCASE,
    TN1          DOUBLE,
    TN2          DOUBLE,
    TN3          DOUBLE,
    TN4          DOUBLE,
    TN5          DOUBLE,
    TN6          DOUBLE,
    TN7          DOUBLE,
    TN8          DOUBLE,
    TN9          DOUBLE,
    TN10         DOUBLE,
    TN11         DOUBLE,
    TN12         DOUBLE,
    TN13         DOUBLE,
    TN14         DOUBLE,
    TN15         DOUBLE,
    TN16         DOUBLE,
    TN17         DOUBLE,
    TN18         DOUBLE,
    TN19         DOUBLE,
    TN20         DOUBLE,
    TN21         DOUBLE,
    TN22         DOUBLE,
    TN23         DOUBLE,
    TN24         DOUBLE,
    TN25         DOUBLE,
    TN26         DOUBLE,
    TN27         DOUBLE,
    TN28         DOUBLE,
    TN29         DOUBLE,
    TN30         DOUBLE
);

-- The demo company, financial year 2026-27 (1 April 2026 - 31 March 2027). The program finds
-- the company database through DatabaseName; create.sh replaces the relative path given here
-- with the absolute path of the file it creates (frmLocate lets the user point at the file when
-- it can't be opened). ReportPathName is filled in by the program when the company is chosen.
-- DemoVersion is left empty, which the program counts as a demo; DemoExpiryDate is the day the
-- demo ended, so choosing the company shows the "Demo Expired" message.
INSERT INTO MyCompany (Company_Code, Company_Name, CompanyType, Multi_Branch, Financial_Year, ShortYear,
    DatabaseType, DatabaseName, ReportPathName, DemoVersion, DemoExpiryDate, TrialCounter, GstMsg,
    SQLServerName, SQLUserName, SQLUserPass, SQLDbName, WindowsAuthentication)
VALUES ('001', 'DEMO JEWELLERS', 'D', 'S', '20262027', '2627',
    'ACCESS', 'Data\DemoCompany.mdb', '', NULL, '2026-04-01', 0, NULL,
    '', '', '', '', NULL);
