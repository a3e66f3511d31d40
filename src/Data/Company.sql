-- The demo company's database (Data/DemoCompany.mdb): every table, column and view the program
-- uses, and the rows it needs to start and to run its jobs.
-- Plain SQL text for SQLite, run by Data/create.sh with the sqlite3 CLI (the program's OleDb
-- replacement opens the resulting file as the company's Jet database). Columns carry Jet type
-- names as their declared types (TEXT(n), DOUBLE, LONG, DATETIME, DECIMAL(p,s), LONGBINARY;
-- AutoNumber columns are INTEGER PRIMARY KEY AUTOINCREMENT); text columns compare without regard
-- to case, as in Jet; dates are ISO text ('yyyy-MM-dd').
-- The schema-upgrade code (utlCheckDatabase, run only from its menu item) ALTERs in columns and
-- re-creates the views; all those columns and views are here already, so on a normal start the
-- program finds them. ActivationFile is not here: the program creates it, and its first row,
-- itself on the first start.
-- Written for this program from the way its code reads and writes these tables.

CREATE TABLE Area_Mas (
    Ara_Id    INTEGER PRIMARY KEY AUTOINCREMENT,
    Ara_Code  TEXT(50) COLLATE NOCASE,
    Ara_Name  TEXT(100) COLLATE NOCASE,
    City_Code TEXT(50) COLLATE NOCASE,
    City_Name TEXT(100) COLLATE NOCASE
);

CREATE TABLE BankAccount_Mas (
    Id               INTEGER PRIMARY KEY AUTOINCREMENT,
    AccountDate      DATETIME,
    AccountNo        TEXT(50) COLLATE NOCASE,
    BankName         TEXT(50) COLLATE NOCASE,
    Calculation_Days DOUBLE,
    ChqDate          DATETIME,
    ChqNo            TEXT(15) COLLATE NOCASE,
    ClosingDate      DATETIME,
    Cum_Amt_Period   DOUBLE,
    FileCharges      DOUBLE,
    FirstVNo         TEXT(50) COLLATE NOCASE,
    InterestRate     DOUBLE,
    InttAmount       DOUBLE,
    LastInttDate     DATETIME,
    MoneyPaid        DOUBLE,
    NoOfInst         LONG,
    NoOfPcs          DOUBLE,
    Period           DOUBLE,
    PeriodType       TEXT(50) COLLATE NOCASE,
    PicPath          TEXT(150) COLLATE NOCASE,
    Pr_Code          TEXT(50) COLLATE NOCASE,
    Remark           TEXT(200) COLLATE NOCASE,
    Status           TEXT(50) COLLATE NOCASE,
    Trn_Type         TEXT(50) COLLATE NOCASE,
    ValueOfMetal     DOUBLE,
    Weight           DOUBLE,
    Company_Code     TEXT(10) COLLATE NOCASE
);

CREATE TABLE BankDeposit_Mas (
    I_GrossWt DOUBLE
);

CREATE TABLE Batch_Trn (
    BatchId        INTEGER PRIMARY KEY AUTOINCREMENT,
    Bt_Badla       DOUBLE,
    Bt_Bal         DOUBLE,
    Bt_Cp          DOUBLE,
    Bt_Hold        TEXT(5) COLLATE NOCASE,
    Bt_Metal       TEXT(50) COLLATE NOCASE,
    Bt_Pcs         DECIMAL(16,2),
    Bt_PcsIss      DECIMAL(16,2),
    Bt_PQiss       DOUBLE,
    Bt_PQrec       DOUBLE,
    Bt_PureWt      DOUBLE,
    Bt_Purity      DOUBLE,
    Bt_QBal        DOUBLE,
    Bt_Qiss        DOUBLE,
    Bt_Qrec        DOUBLE,
    Bt_TrdCp       DOUBLE,
    Bt_WBal        DOUBLE,
    Bt_Wstg        DOUBLE,
    Cdt            DATETIME,
    Cno            TEXT(50) COLLATE NOCASE,
    Company_Code   TEXT(50) COLLATE NOCASE,
    Itm_Code       TEXT(50) COLLATE NOCASE,
    Itm_Name2      TEXT(100) COLLATE NOCASE,
    Itm_Type       TEXT(50) COLLATE NOCASE,
    Making_Charges DECIMAL(16,2),
    MakingPer      TEXT(10) COLLATE NOCASE,
    PkgWt          DECIMAL(16,2),
    Pr_Code        TEXT(50) COLLATE NOCASE,
    SlNo           LONG,
    SrlNo          LONG,
    Stk_Type       TEXT(10) COLLATE NOCASE,
    VchrDt         DATETIME,
    VchrNo         TEXT(50) COLLATE NOCASE,
    VType          TEXT(50) COLLATE NOCASE
);

CREATE TABLE Branch (
    Id                INTEGER PRIMARY KEY AUTOINCREMENT,
    AcHolderName      TEXT(100) COLLATE NOCASE,
    AcNumber          TEXT(20) COLLATE NOCASE,
    BankName          TEXT(100) COLLATE NOCASE,
    Company_Address   TEXT(255) COLLATE NOCASE,
    Company_CIN       TEXT(50) COLLATE NOCASE,
    Company_City      TEXT(100) COLLATE NOCASE,
    Company_Code      TEXT(50) COLLATE NOCASE,
    Company_CSTNO     TEXT(50) COLLATE NOCASE,
    Company_DLNO      TEXT(50) COLLATE NOCASE,
    Company_Fax       TEXT(50) COLLATE NOCASE,
    Company_GSTNO     TEXT(50) COLLATE NOCASE,
    COMPANY_LST_TINNO TEXT(50) COLLATE NOCASE,
    Company_Name      TEXT(100) COLLATE NOCASE,
    Company_PAN       TEXT(50) COLLATE NOCASE,
    Company_Phone     TEXT(50) COLLATE NOCASE,
    Company_Pin       TEXT(50) COLLATE NOCASE,
    Email             TEXT(100) COLLATE NOCASE,
    IFSC              TEXT(20) COLLATE NOCASE,
    Logo_Pict         LONGBINARY,
    State             TEXT(50) COLLATE NOCASE,
    WebSite           TEXT(100) COLLATE NOCASE
);

CREATE TABLE Cash_Book_Closing (
    CashBalance DECIMAL(18,2),
    CashDenoNo  DECIMAL(18,0),
    CashDetail  TEXT(250) COLLATE NOCASE,
    CashDt      DATETIME,
    CashType    TEXT(5) COLLATE NOCASE
);

CREATE TABLE Cash_Trn (
    Aadhar       TEXT(20) COLLATE NOCASE,
    Address      TEXT(255) COLLATE NOCASE,
    City         TEXT(100) COLLATE NOCASE,
    Cno          TEXT(50) COLLATE NOCASE,
    COMPANY_CODE TEXT(50) COLLATE NOCASE,
    DESIG        TEXT(50) COLLATE NOCASE,
    FIN_YR       TEXT(50) COLLATE NOCASE,
    GSTIN        TEXT(50) COLLATE NOCASE,
    Lst_Cst      TEXT(50) COLLATE NOCASE,
    Name         TEXT(100) COLLATE NOCASE,
    Pan          TEXT(15) COLLATE NOCASE,
    Phone        TEXT(50) COLLATE NOCASE,
    Pin          TEXT(50) COLLATE NOCASE,
    VchrDt       DATETIME,
    VchrNo       TEXT(50) COLLATE NOCASE
);

CREATE TABLE Category_Mas (
    Cat_Id    INTEGER PRIMARY KEY AUTOINCREMENT,
    Cat_Code  TEXT(50) COLLATE NOCASE,
    Cat_Layer TEXT(10) COLLATE NOCASE,
    Cat_Name  TEXT(100) COLLATE NOCASE
);

CREATE TABLE City_Mas (
    City_Id    INTEGER PRIMARY KEY AUTOINCREMENT,
    City_Code  TEXT(50) COLLATE NOCASE,
    City_Name  TEXT(100) COLLATE NOCASE,
    State_Code TEXT(50) COLLATE NOCASE,
    State_Name TEXT(100) COLLATE NOCASE
);

CREATE TABLE ConsItem (
    Company_Code TEXT(50) COLLATE NOCASE,
    Itm_Code     TEXT(50) COLLATE NOCASE,
    Trn_Cp       DOUBLE,
    Trn_Date     DATETIME,
    Trn_In       DOUBLE,
    Trn_Mrp      DOUBLE,
    Trn_Out      DOUBLE,
    Trn_Sp       DOUBLE,
    Trn_TrdCp    DOUBLE
);

CREATE TABLE Consolidate_Trn (
    Recnos                  INTEGER PRIMARY KEY AUTOINCREMENT,
    AdjInv                  TEXT(1) COLLATE NOCASE,
    AdjInvNo                TEXT(20) COLLATE NOCASE,
    AdjLabourAmount         DOUBLE,
    AdjNetFineSilverforBhav DOUBLE,
    AdjSilverWtforLab       DOUBLE,
    AuthorisedYN            TEXT(50) COLLATE NOCASE,
    Bank_Name               TEXT(100) COLLATE NOCASE,
    Bhav                    DOUBLE,
    BhavDate                DATETIME,
    Bill_Series             TEXT(50) COLLATE NOCASE,
    Bill_Sufix              TEXT(50) COLLATE NOCASE,
    Bill_Type               TEXT(50) COLLATE NOCASE,
    Card_Date               DATETIME,
    CardNo                  TEXT(50) COLLATE NOCASE,
    Cash_Card               TEXT(50) COLLATE NOCASE,
    CashDeposit             DOUBLE,
    Cdt                     DATETIME,
    Cn_Amtpay               DOUBLE DEFAULT 0,
    Cn_Canc                 TEXT(50) COLLATE NOCASE DEFAULT 'N',
    Cn_CashRcv              TEXT(50) COLLATE NOCASE,
    Cn_CgstAmt              DOUBLE,
    CN_CGSTper              DOUBLE,
    CN_CGSTTaxableAmt       DOUBLE,
    Cn_Chqdt                DATETIME,
    Cn_ChqNo                TEXT(50) COLLATE NOCASE,
    Cn_ClConv               TEXT(50) COLLATE NOCASE,
    CN_CLDT                 DATETIME,
    CN_CLNO                 TEXT(50) COLLATE NOCASE,
    CN_CPVALUE              DOUBLE,
    CN_CRDR                 TEXT(50) COLLATE NOCASE,
    CN_CSCR                 TEXT(50) COLLATE NOCASE,
    CN_DBCR                 TEXT(50) COLLATE NOCASE,
    Cn_Dis                  DOUBLE,
    CN_DISPER               DOUBLE,
    Cn_Doctor               TEXT(100) COLLATE NOCASE,
    CN_DUEDT                DATETIME,
    CN_ESTMATE              DOUBLE,
    Cn_Form                 TEXT(50) COLLATE NOCASE,
    CN_FRGHT                DOUBLE,
    Cn_Grdt                 DATETIME,
    Cn_Grno                 TEXT(50) COLLATE NOCASE,
    Cn_Gross                DOUBLE,
    Cn_GstNo                TEXT(50) COLLATE NOCASE,
    Cn_IgstAmt              DOUBLE,
    CN_IGSTper              DOUBLE,
    CN_IGSTTaxableAmt       DOUBLE,
    Cn_LC                   TEXT(50) COLLATE NOCASE,
    CN_LocalTaxableAmt      DOUBLE,
    Cn_Making               DOUBLE,
    CN_MRPVALUE             DOUBLE,
    Cn_Narr                 TEXT(255) COLLATE NOCASE,
    Cn_Net                  DOUBLE,
    CN_NETFLG               TEXT(50) COLLATE NOCASE,
    Cn_Others               DOUBLE,
    Cn_PAdd                 TEXT(255) COLLATE NOCASE,
    CN_PAID                 DOUBLE,
    Cn_Paymd                TEXT(50) COLLATE NOCASE,
    Cn_Person               TEXT(100) COLLATE NOCASE,
    Cn_PolishChg            DOUBLE,
    Cn_POrdDt               DATETIME,
    Cn_POrdNo               TEXT(50) COLLATE NOCASE,
    Cn_PurRef               TEXT(50) COLLATE NOCASE,
    CN_RCDT                 DATETIME,
    Cn_Se                   DOUBLE,
    Cn_SgstAmt              DOUBLE,
    CN_SGSTper              DOUBLE,
    CN_SGSTTaxableAmt       DOUBLE,
    CN_SPLDIS               DOUBLE,
    Cn_Surper               DOUBLE,
    Cn_Tax                  DOUBLE,
    Cn_TaxPer               DOUBLE,
    CN_TOTITM               DOUBLE,
    Cno                     TEXT(50) COLLATE NOCASE,
    Company_Code            TEXT(50) COLLATE NOCASE,
    Data_Locked             TEXT(5) COLLATE NOCASE,
    Discount                DOUBLE,
    ENTRY_TIME              DATETIME,
    Fin_Yr                  TEXT(50) COLLATE NOCASE,
    FineMetalG              DOUBLE,
    FineMetalR              DOUBLE,
    FineSilverAdjusted      DOUBLE,
    Invoice_type            TEXT(50) COLLATE NOCASE,
    LabourAdjusted          DECIMAL(14,2),
    LabourChg               DOUBLE,
    LabourLessAmt           DOUBLE,
    MetalLessAmt            DOUBLE,
    NetFineMetal            DOUBLE,
    NetLabour               DOUBLE,
    NetMetalValue           DOUBLE,
    NetTotal                DOUBLE,
    OldBalance              DOUBLE,
    OldLabour               DOUBLE,
    OldSilver               DOUBLE,
    PAY_BANK                DECIMAL(10,2),
    PAY_CARD                DECIMAL(10,2),
    PAY_CASH                DECIMAL(10,2),
    PAY_OLDJAMT             DECIMAL(10,2),
    PAY_RTGS                DECIMAL(10,2),
    Pr_Code                 TEXT(50) COLLATE NOCASE,
    Previous_Paid           DOUBLE,
    Rtgs_Date               DATETIME,
    Tagged                  TEXT(50) COLLATE NOCASE,
    Tax12                   DOUBLE,
    Tax18                   DOUBLE,
    Tax28                   DOUBLE,
    Tax3                    DOUBLE,
    Tax5                    DOUBLE,
    Tax_25                  DOUBLE,
    Taxable0                DOUBLE,
    Taxable12               DOUBLE,
    Taxable18               DOUBLE,
    Taxable28               DOUBLE,
    Taxable3                DOUBLE,
    Taxable5                DOUBLE,
    Taxable_25              DOUBLE,
    TCSAmt                  DECIMAL(18,2),
    TCSApply                TEXT(1) COLLATE NOCASE,
    TCSOn                   DECIMAL(18,2),
    TCSPer                  DECIMAL(8,4),
    User_Id                 TEXT(50) COLLATE NOCASE,
    Vchrdt                  DATETIME,
    VchrNo                  TEXT(50) COLLATE NOCASE,
    VType                   TEXT(50) COLLATE NOCASE,
    CN_AgnstInv             TEXT(50) COLLATE NOCASE,
    CN_AgnstInvDt           DATETIME
);

CREATE TABLE Cust_Mas (
    ID           INTEGER PRIMARY KEY AUTOINCREMENT,
    Cust_Address TEXT(255) COLLATE NOCASE,
    Cust_City    TEXT(100) COLLATE NOCASE,
    Cust_Name    TEXT(100) COLLATE NOCASE,
    Cust_Phone   TEXT(50) COLLATE NOCASE
);

CREATE TABLE Customer_Mas (
    Cust_Id       INTEGER PRIMARY KEY AUTOINCREMENT,
    Anniv         DATETIME,
    Cust_Aadhar   TEXT(20) COLLATE NOCASE,
    Cust_Address  TEXT(255) COLLATE NOCASE,
    Cust_City     TEXT(100) COLLATE NOCASE,
    Cust_Discount TEXT(50) COLLATE NOCASE,
    Cust_GST      TEXT(50) COLLATE NOCASE,
    Cust_Name     TEXT(100) COLLATE NOCASE,
    Cust_PAN      TEXT(20) COLLATE NOCASE,
    Cust_Phone    TEXT(50) COLLATE NOCASE,
    Cust_PIN      TEXT(50) COLLATE NOCASE,
    Cust_Type     TEXT(50) COLLATE NOCASE,
    Dob           DATETIME,
    Engage        DATETIME
);

CREATE TABLE DailyRatesMas (
    Today_date       DATETIME,
    Today_GoldRate   DOUBLE,
    GoldGm           DOUBLE,
    Today_SilverRate DOUBLE,
    SilverGm         DOUBLE
);

CREATE TABLE Division_Mas (
    Div_Id    INTEGER PRIMARY KEY AUTOINCREMENT,
    Cat_Layer TEXT(10) COLLATE NOCASE,
    Div_Code  TEXT(50) COLLATE NOCASE,
    Div_Name  TEXT(100) COLLATE NOCASE
);

CREATE TABLE Group_Mas (
    Grp_Id        INTEGER PRIMARY KEY AUTOINCREMENT,
    Grp_Code      TEXT(10) COLLATE NOCASE,
    Grp_Cr        DOUBLE,
    Grp_Dr        DOUBLE,
    Grp_Name      TEXT(100) COLLATE NOCASE,
    Grp_NP        DOUBLE,
    Grp_Ps        TEXT(50) COLLATE NOCASE,
    Grp_SuperHead TEXT(50) COLLATE NOCASE,
    Grp_System    TEXT(5) COLLATE NOCASE,
    Grp_Type      TEXT(50) COLLATE NOCASE,
    Grp_UName     TEXT(100) COLLATE NOCASE,
    Grp_Under     TEXT(50) COLLATE NOCASE,
    Pre_Year      DOUBLE,
    ShowDtl       TEXT(1) COLLATE NOCASE
);

CREATE TABLE HSNCodeList (
    HSNCode        TEXT(50) COLLATE NOCASE,
    HSNDescription TEXT(255) COLLATE NOCASE,
    RateOfTax      DOUBLE,
    UQC            TEXT(50) COLLATE NOCASE
);

CREATE TABLE Item_Mas (
    AutoCode       INTEGER PRIMARY KEY AUTOINCREMENT,
    Cat_Code       TEXT(50) COLLATE NOCASE,
    Company_code   TEXT(50) COLLATE NOCASE,
    Div_Code       TEXT(50) COLLATE NOCASE,
    ID             LONG,
    Itm_BarCode    TEXT(50) COLLATE NOCASE,
    Itm_Cbal       DOUBLE,
    Itm_Code       TEXT(50) COLLATE NOCASE,
    Itm_Conv       DOUBLE,
    ITM_CP         DOUBLE,
    Itm_Desc       TEXT(255) COLLATE NOCASE,
    Itm_GemBal     DECIMAL(10,2),
    Itm_HSNCode    TEXT(50) COLLATE NOCASE,
    Itm_IGST       DOUBLE,
    ITM_MBAL       DOUBLE,
    Itm_Mrp        DOUBLE,
    Itm_Name       TEXT(100) COLLATE NOCASE,
    ITM_OBAL       DOUBLE,
    Itm_Pack       TEXT(50) COLLATE NOCASE,
    Itm_Pic        LONGBINARY,
    Itm_PicPath    TEXT(255) COLLATE NOCASE,
    ITM_PURDT      DATETIME,
    Itm_PureWt     DOUBLE,
    Itm_QBal       DOUBLE,
    Itm_SearchName TEXT(100) COLLATE NOCASE,
    ITM_SLDT       DATETIME,
    ITM_SP         DOUBLE,
    ITM_TRDCP      DOUBLE,
    Itm_WBal       DOUBLE,
    MAN_CODE       TEXT(50) COLLATE NOCASE,
    Metal_Name     TEXT(50) COLLATE NOCASE,
    Opr_Dt         DATETIME,
    Pack_Unit      TEXT(50) COLLATE NOCASE,
    BAL001         TEXT(50) COLLATE NOCASE
);

CREATE TABLE Item_Trn (
    Recnos         INTEGER PRIMARY KEY AUTOINCREMENT,
    Badla          DOUBLE,
    BatchId        LONG,
    BatchPureWt    DOUBLE,
    BatchQty       DOUBLE,
    BatchWt        DOUBLE,
    Cdt            DATETIME,
    Cno            TEXT(50) COLLATE NOCASE,
    Company_Code   TEXT(50) COLLATE NOCASE,
    Dis2AP         DOUBLE,
    ImeiNo         TEXT(50) COLLATE NOCASE,
    Invoice_Type   TEXT(50) COLLATE NOCASE,
    Itm_Code       TEXT(50) COLLATE NOCASE,
    Itm_Name2      TEXT(100) COLLATE NOCASE,
    Itm_Pack       TEXT(50) COLLATE NOCASE,
    Making_Charges DOUBLE,
    MakingPer      TEXT(10) COLLATE NOCASE,
    MAN_CODE       TEXT(50) COLLATE NOCASE,
    PkgWt          DOUBLE,
    PolishPer      DOUBLE,
    Pr_Code        TEXT(50) COLLATE NOCASE,
    Slno           LONG,
    SrlNo          LONG,
    StoneName      TEXT(100) COLLATE NOCASE,
    StonePurity    DOUBLE,
    StoneRate      DOUBLE,
    StoneWt        DOUBLE,
    Tr_Canc        TEXT(50) COLLATE NOCASE DEFAULT 'N',
    Tr_Cgst        DOUBLE,
    Tr_Conv        DOUBLE,
    Tr_Cp          DOUBLE,
    Tr_DaysRate    DECIMAL(16,2),
    Tr_Dis         DOUBLE,
    Tr_Dis1        DOUBLE,
    Tr_Free        DOUBLE,
    Tr_HsnCode     TEXT(50) COLLATE NOCASE,
    Tr_Igst        DOUBLE,
    Tr_Incl        TEXT(5) COLLATE NOCASE,
    Tr_IssFree     DOUBLE,
    Tr_Metal       TEXT(50) COLLATE NOCASE,
    Tr_Mrp         DOUBLE,
    Tr_Nrr         TEXT(50) COLLATE NOCASE,
    Tr_PCS         DOUBLE,
    Tr_PQiss       DOUBLE,
    Tr_PQrec       DOUBLE,
    Tr_PureWIss    DOUBLE,
    Tr_PureWRec    DOUBLE,
    Tr_Purity      DOUBLE,
    Tr_Qiss        DOUBLE,
    Tr_Qrec        DOUBLE,
    Tr_RatePer     DOUBLE,
    Tr_RecFree     DOUBLE,
    Tr_Remark      TEXT(100) COLLATE NOCASE,
    Tr_Sgst        DOUBLE,
    Tr_Sp          DOUBLE,
    Tr_Tax         DOUBLE,
    Tr_TaxableAmt  DECIMAL(18,2),
    Tr_TaxAmt      DECIMAL(16,2),
    Tr_TrdCp       DOUBLE,
    Tr_Uiss        DOUBLE,
    TR_UREC        DOUBLE,
    Tr_Wiss        DOUBLE,
    Tr_WRec        DOUBLE,
    Tr_WS          DOUBLE,
    Tr_Wstg        DOUBLE,
    Trn_Cp         DOUBLE,
    Trn_Date       DATETIME,
    Trn_PureWIss   DOUBLE,
    Trn_PureWRec   DOUBLE,
    Vchrdt         DATETIME,
    VchrNo         TEXT(50) COLLATE NOCASE,
    VType          TEXT(50) COLLATE NOCASE
);

CREATE TABLE Karat_Mas (
    Karat_Name DOUBLE,
    Purity_Per DOUBLE
);

CREATE TABLE Ledger_Trn (
    Recnos        INTEGER PRIMARY KEY AUTOINCREMENT,
    AccNo         TEXT(20) COLLATE NOCASE,
    CDt           DATETIME,
    Cno           TEXT(50) COLLATE NOCASE,
    Company_Code  TEXT(50) COLLATE NOCASE,
    Cons_Refno    TEXT(50) COLLATE NOCASE,
    Data_Exported TEXT(5) COLLATE NOCASE,
    Entry_Type    TEXT(50) COLLATE NOCASE,
    Fin_Yr        TEXT(50) COLLATE NOCASE,
    Grp_Code      TEXT(50) COLLATE NOCASE,
    Invoice_Type  TEXT(50) COLLATE NOCASE,
    Ld_AmtCr      DOUBLE,
    Ld_AmtDr      DOUBLE,
    LD_BANKDT     DATETIME,
    Ld_Bounce     TEXT(50) COLLATE NOCASE,
    LD_CHQDEP     TEXT(50) COLLATE NOCASE,
    Ld_ChqDt      DATETIME,
    Ld_ChqNo      TEXT(50) COLLATE NOCASE,
    Ld_CQ         TEXT(50) COLLATE NOCASE,
    LD_DEPDT      DATETIME,
    LD_DISC       DOUBLE,
    Ld_From       TEXT(50) COLLATE NOCASE,
    Ld_InvNo      TEXT(20) COLLATE NOCASE,
    Ld_Metal      TEXT(10) COLLATE NOCASE,
    Ld_Nrtn       TEXT(255) COLLATE NOCASE,
    Ld_RecoDt     DATETIME,
    MainLedger    TEXT(50) COLLATE NOCASE,
    Pr_Cbal       DOUBLE,
    Pr_Code       TEXT(50) COLLATE NOCASE,
    SLNO          LONG,
    Sr_No         LONG,
    User_Id       TEXT(50) COLLATE NOCASE,
    VCHRDT        DATETIME,
    VchrNo        TEXT(50) COLLATE NOCASE,
    VType         TEXT(50) COLLATE NOCASE
);

CREATE TABLE LockData (
    Company_Code TEXT(50) COLLATE NOCASE,
    LockUpto     DATETIME,
    Vtype        TEXT(50) COLLATE NOCASE
);

CREATE TABLE MenuSelection (
    HeadMenu   TEXT(100) COLLATE NOCASE,
    MenuEnable TEXT(5) COLLATE NOCASE,
    MenuId     LONG,
    MenuUnder  LONG,
    TechName   TEXT(100) COLLATE NOCASE
);

CREATE TABLE Mfgr_Jobs (
    Closed        TEXT(5) COLLATE NOCASE,
    CloseDate     DATETIME,
    EndDate       DATETIME,
    FinishMetalWt DOUBLE,
    JobClosed     TEXT(1) COLLATE NOCASE,
    JobName       TEXT(255) COLLATE NOCASE,
    JobNo         DECIMAL(18,0),
    MetalUsed     TEXT(50) COLLATE NOCASE,
    MetalWt       DECIMAL(18,2),
    Remark        TEXT(100) COLLATE NOCASE,
    StartDate     DATETIME
);

CREATE TABLE Mfgr_Mas (
    Man_Code TEXT(50) COLLATE NOCASE,
    Man_Name TEXT(100) COLLATE NOCASE
);

CREATE TABLE Mixing_Mas (
    AlloyGm DOUBLE,
    GoldGm  DOUBLE,
    Karat   DOUBLE,
    Total   DOUBLE
);

CREATE TABLE ModifyCons (
    Cno               TEXT(50) COLLATE NOCASE,
    DelReason         TEXT(255) COLLATE NOCASE,
    Modification_Date DATETIME,
    Modification_Time TEXT(20) COLLATE NOCASE,
    Modified_By       TEXT(50) COLLATE NOCASE,
    NewAmount         DOUBLE,
    OldAmount         DOUBLE,
    Reason            TEXT(50) COLLATE NOCASE,
    VchrNo            TEXT(50) COLLATE NOCASE,
    VDate             DATETIME,
    Vtype             TEXT(50) COLLATE NOCASE
);

CREATE TABLE Paramfile (
    ApplyTCS          TEXT(1) COLLATE NOCASE,
    BANK_PAYNO        TEXT(50) COLLATE NOCASE,
    BANK_RECNO        TEXT(50) COLLATE NOCASE,
    CASH_PAYNO        TEXT(50) COLLATE NOCASE,
    CASH_RECNO        TEXT(50) COLLATE NOCASE,
    CHQ_BOUNCENO      TEXT(50) COLLATE NOCASE,
    Comodity          TEXT(50) COLLATE NOCASE,
    Comodity_Code     TEXT(50) COLLATE NOCASE,
    Company_Address   TEXT(255) COLLATE NOCASE,
    Company_City      TEXT(100) COLLATE NOCASE,
    Company_Code      TEXT(10) COLLATE NOCASE,
    Company_DLNo      TEXT(50) COLLATE NOCASE,
    Company_Fax       TEXT(50) COLLATE NOCASE,
    Company_GSTNO     TEXT(50) COLLATE NOCASE,
    Company_LST_TINNO TEXT(50) COLLATE NOCASE,
    Company_Name      TEXT(100) COLLATE NOCASE,
    Company_PAN       TEXT(50) COLLATE NOCASE,
    Company_Phone     TEXT(50) COLLATE NOCASE,
    Company_Pin       TEXT(50) COLLATE NOCASE,
    CREDITNOTE_A_NO   TEXT(50) COLLATE NOCASE,
    CREDITNOTE_E_NO   TEXT(50) COLLATE NOCASE,
    CREDITNOTE_NO     TEXT(50) COLLATE NOCASE,
    DEBITNOTE_A_NO    TEXT(50) COLLATE NOCASE,
    DEBITNOTE_E_NO    TEXT(50) COLLATE NOCASE,
    DEBITNOTE_NO      TEXT(50) COLLATE NOCASE,
    Email             TEXT(100) COLLATE NOCASE,
    End_Date          DATETIME,
    EXCHANGE_BNO      TEXT(50) COLLATE NOCASE,
    Financial_Year    TEXT(10) COLLATE NOCASE,
    FinishDate        DATETIME,
    FranchName        TEXT(100) COLLATE NOCASE,
    FranchPhone       TEXT(55) COLLATE NOCASE,
    ImageFileName     TEXT(255) COLLATE NOCASE,
    ImageType         LONG,
    IncomeInvNo       TEXT(10) COLLATE NOCASE,
    InstallDate       DATETIME,
    InstallDt         DATETIME,
    JOURNALV_NO       TEXT(20) COLLATE NOCASE,
    Jw_Bno            TEXT(20) COLLATE NOCASE,
    KeyValue          TEXT(50) COLLATE NOCASE,
    Manual_Billno     TEXT(50) COLLATE NOCASE,
    OPENING_NO        TEXT(50) COLLATE NOCASE,
    PCHALLAN_REFNO    TEXT(50) COLLATE NOCASE,
    PPO_No            TEXT(50) COLLATE NOCASE,
    ProductKey        TEXT(255) COLLATE NOCASE,
    PURCHASE_REFNO    TEXT(50) COLLATE NOCASE,
    Registered        TEXT(5) COLLATE NOCASE,
    RETAIL_BILLNO     TEXT(50) COLLATE NOCASE,
    Retail_ChlNo      TEXT(50) COLLATE NOCASE,
    RSR_no            TEXT(50) COLLATE NOCASE,
    SALE_BILLNO       TEXT(50) COLLATE NOCASE,
    SALE_CHALLANNO    TEXT(50) COLLATE NOCASE,
    SecNo             TEXT(15) COLLATE NOCASE,
    ServiceTaxPer     DOUBLE,
    SPO_No            TEXT(50) COLLATE NOCASE,
    Start_Date        DATETIME,
    STI_NO            TEXT(50) COLLATE NOCASE,
    STR_NO            TEXT(50) COLLATE NOCASE,
    VerNo             TEXT(10) COLLATE NOCASE,
    WebSite           TEXT(100) COLLATE NOCASE,
    WorkUpto          DATETIME
);

CREATE TABLE Party_Mas (
    ID             INTEGER PRIMARY KEY AUTOINCREMENT,
    BillToBill     TEXT(5) COLLATE NOCASE,
    Checked        TEXT(5) COLLATE NOCASE,
    City_Code      TEXT(50) COLLATE NOCASE,
    City_Name      TEXT(100) COLLATE NOCASE,
    City_Pin       TEXT(20) COLLATE NOCASE,
    Company_Code   TEXT(50) COLLATE NOCASE,
    Grp_Code       TEXT(50) COLLATE NOCASE,
    Opr_dt         DATETIME,
    Pr_AadharNo    TEXT(20) COLLATE NOCASE,
    Pr_Address     TEXT(255) COLLATE NOCASE,
    Pr_AmtCr       DOUBLE,
    Pr_AmtDr       DOUBLE,
    Pr_CAmtCr      DOUBLE,
    Pr_CAmtDr      DOUBLE,
    PR_CLIMIT      DOUBLE,
    Pr_Code        TEXT(50) COLLATE NOCASE,
    PR_CONT        TEXT(50) COLLATE NOCASE,
    PR_CRDAYS      LONG,
    Pr_CsCr        TEXT(50) COLLATE NOCASE,
    Pr_Desig       TEXT(50) COLLATE NOCASE,
    Pr_Email       TEXT(100) COLLATE NOCASE,
    PR_FAX         TEXT(50) COLLATE NOCASE,
    Pr_GoldOpen    DECIMAL(18,4),
    Pr_GoldOpenK   DECIMAL(18,4),
    Pr_GstNo       TEXT(50) COLLATE NOCASE,
    Pr_HSNCode     TEXT(10) COLLATE NOCASE,
    Pr_Id          LONG,
    PR_LICENCE     TEXT(50) COLLATE NOCASE,
    Pr_Lock        TEXT(50) COLLATE NOCASE,
    Pr_LockDt      DATETIME,
    PR_Mobile      TEXT(50) COLLATE NOCASE,
    Pr_Name        TEXT(100) COLLATE NOCASE,
    Pr_ObalCr      DOUBLE,
    Pr_OBalCrK     DECIMAL(18,4),
    Pr_OBalDr      DOUBLE,
    Pr_OBalDrK     DECIMAL(18,4),
    Pr_Panno       TEXT(50) COLLATE NOCASE,
    Pr_Phone       TEXT(50) COLLATE NOCASE,
    Pr_PS          TEXT(50) COLLATE NOCASE,
    PR_RELATE      TEXT(50) COLLATE NOCASE,
    Pr_SearchName  TEXT(100) COLLATE NOCASE,
    Pr_SilverOpen  DECIMAL(18,4),
    Pr_SilverOpenK DECIMAL(18,4),
    Pr_system      TEXT(50) COLLATE NOCASE,
    Pr_Under       TEXT(50) COLLATE NOCASE,
    STATE_CODE     TEXT(50) COLLATE NOCASE,
    TCSNotApply    TEXT(1) COLLATE NOCASE,
    ZONE_CODE      TEXT(50) COLLATE NOCASE
);

CREATE TABLE Sale_Message (
    AcHolderName TEXT(100) COLLATE NOCASE,
    AcNumber     TEXT(20) COLLATE NOCASE,
    BankName     TEXT(100) COLLATE NOCASE,
    BoldMessage  TEXT(255) COLLATE NOCASE,
    IFSC         TEXT(20) COLLATE NOCASE,
    Jurisdiction TEXT(255) COLLATE NOCASE,
    Message1     TEXT(255) COLLATE NOCASE,
    Message2     TEXT(255) COLLATE NOCASE
);

CREATE TABLE SalesMan_Mas (
    Emp_Id       INTEGER PRIMARY KEY AUTOINCREMENT,
    Emp_Code     TEXT(50) COLLATE NOCASE,
    Emp_Head     TEXT(50) COLLATE NOCASE,
    Emp_HeadName TEXT(100) COLLATE NOCASE,
    Emp_Name     TEXT(100) COLLATE NOCASE
);

CREATE TABLE Service_Mas (
    Serv_Id  INTEGER PRIMARY KEY AUTOINCREMENT,
    Code     TEXT(50) COLLATE NOCASE,
    Rate     DOUBLE,
    Services TEXT(100) COLLATE NOCASE
);

CREATE TABLE Setup_Box (
    AllowNegSale         TEXT(1) COLLATE NOCASE,
    ApplyTounchGoldPurc  TEXT(5) COLLATE NOCASE,
    ApplyTounchGoldSale  TEXT(5) COLLATE NOCASE,
    ApplyWastageGoldPur  TEXT(1) COLLATE NOCASE,
    ApplyWastageGoldSale TEXT(1) COLLATE NOCASE,
    BACKUP_PATH          TEXT(255) COLLATE NOCASE,
    BILL_FORMATNO        TEXT(50) COLLATE NOCASE,
    ChangeGoldRate       TEXT(1) COLLATE NOCASE,
    ChangeGoldRTPurc     TEXT(1) COLLATE NOCASE,
    ChangeGoldRTSale     TEXT(1) COLLATE NOCASE,
    ChangeGoldWt         TEXT(1) COLLATE NOCASE,
    ChangeGoldWTPurc     TEXT(1) COLLATE NOCASE,
    ChangeGoldWTSale     TEXT(1) COLLATE NOCASE,
    ChangeSilverRt       TEXT(1) COLLATE NOCASE,
    ChangeSilverRTPurc   TEXT(1) COLLATE NOCASE,
    ChangeSilverRTSale   TEXT(1) COLLATE NOCASE,
    ChangesilverWt       TEXT(1) COLLATE NOCASE,
    ChangeSilverWTPurc   TEXT(1) COLLATE NOCASE,
    ChangeSilverWTSale   TEXT(1) COLLATE NOCASE,
    Company_Code         TEXT(50) COLLATE NOCASE,
    DisplayName          TEXT(100) COLLATE NOCASE,
    EnableBarCode        TEXT(1) COLLATE NOCASE,
    MailPassword         TEXT(100) COLLATE NOCASE,
    pop                  TEXT(100) COLLATE NOCASE,
    Port                 LONG,
    PrinterType          TEXT(50) COLLATE NOCASE,
    PurcGoldTounch       TEXT(10) COLLATE NOCASE,
    PurcGSTManual        TEXT(1) COLLATE NOCASE,
    PurchaseFormula      LONG,
    PurcSilverdTounch    TEXT(10) COLLATE NOCASE,
    Retail_Bill_FormatNo TEXT(50) COLLATE NOCASE,
    SaleFormula          LONG,
    SaleGoldTounch       TEXT(10) COLLATE NOCASE,
    SaleSilverdTounch    TEXT(10) COLLATE NOCASE,
    smtp                 TEXT(100) COLLATE NOCASE,
    State                TEXT(50) COLLATE NOCASE,
    YourID               TEXT(100) COLLATE NOCASE,
    YourMailID           TEXT(100) COLLATE NOCASE
);

CREATE TABLE State_Mas (
    State_Id   INTEGER PRIMARY KEY AUTOINCREMENT,
    State_Code TEXT(50) COLLATE NOCASE,
    State_Name TEXT(100) COLLATE NOCASE,
    Zone_Code  TEXT(50) COLLATE NOCASE,
    Zone_Name  TEXT(100) COLLATE NOCASE
);

CREATE TABLE SubArea_Mas (
    Sar_Id   INTEGER PRIMARY KEY AUTOINCREMENT,
    Ara_Code TEXT(50) COLLATE NOCASE,
    Ara_Name TEXT(100) COLLATE NOCASE,
    Sar_Code TEXT(50) COLLATE NOCASE,
    Sar_Name TEXT(100) COLLATE NOCASE
);

CREATE TABLE SubD_Mas (
    SubD_Id   INTEGER PRIMARY KEY AUTOINCREMENT,
    Man_Code  TEXT(50) COLLATE NOCASE,
    Man_Name  TEXT(100) COLLATE NOCASE,
    SubD_Code TEXT(50) COLLATE NOCASE,
    SubD_Name TEXT(100) COLLATE NOCASE
);

CREATE TABLE TagBills_Trn (
    Cno           TEXT(50) COLLATE NOCASE,
    COMPANY_CODE  TEXT(50) COLLATE NOCASE,
    Pr_Code       TEXT(50) COLLATE NOCASE,
    SLNO          TEXT(10) COLLATE NOCASE,
    Tag_Amount    DOUBLE,
    TAG_BILLAMT   DOUBLE,
    Tag_BillCno   TEXT(50) COLLATE NOCASE,
    TAG_BILLDT    DATETIME,
    TAG_BILLFinYr TEXT(50) COLLATE NOCASE,
    TAG_BILLNO    TEXT(50) COLLATE NOCASE,
    Tag_BillSufix TEXT(50) COLLATE NOCASE,
    TAG_BILLTYPE  TEXT(50) COLLATE NOCASE,
    Tag_Discount  DOUBLE,
    VchrDt        DATETIME,
    Vchrno        TEXT(50) COLLATE NOCASE,
    VType         TEXT(50) COLLATE NOCASE
);

CREATE TABLE Tax_Mas (
    AsPerItem        TEXT(5) COLLATE NOCASE,
    State            TEXT(50) COLLATE NOCASE,
    Tax_Code         TEXT(50) COLLATE NOCASE,
    Tax_Form         TEXT(50) COLLATE NOCASE,
    Tax_Name         TEXT(100) COLLATE NOCASE,
    Tax_Rate         DOUBLE,
    Tax_Relate       TEXT(50) COLLATE NOCASE,
    Tax_SalePurchase TEXT(5) COLLATE NOCASE,
    Tax_Surper       DOUBLE,
    Tax_Type         TEXT(50) COLLATE NOCASE,
    Tax_VatBenifit   TEXT(50) COLLATE NOCASE
);

CREATE TABLE tblBarCode (
    BarCode  TEXT(255) COLLATE NOCASE,
    Gr_Wt    DECIMAL(10,4),
    ID       DECIMAL(18,0),
    Itm_Code TEXT(20) COLLATE NOCASE,
    Itm_Name TEXT(100) COLLATE NOCASE,
    Net_Wt   DECIMAL(10,4),
    Spec     TEXT(50) COLLATE NOCASE
);

CREATE TABLE Telephone_Diary (
    Id        INTEGER PRIMARY KEY AUTOINCREMENT,
    Add_Phone TEXT(50) COLLATE NOCASE,
    Itm_Name  TEXT(100) COLLATE NOCASE,
    Name      TEXT(100) COLLATE NOCASE
);

CREATE TABLE User_Login (
    User_Name TEXT(50) COLLATE NOCASE,
    User_Pass TEXT(50) COLLATE NOCASE,
    User_Type TEXT(20) COLLATE NOCASE
);

CREATE TABLE User_Rights (
    User_Name TEXT(50) COLLATE NOCASE,
    VouAdd    TEXT(5) COLLATE NOCASE,
    VouDele   TEXT(5) COLLATE NOCASE,
    VouModi   TEXT(5) COLLATE NOCASE
);

CREATE TABLE Zone_Mas (
    Zone_Code TEXT(50) COLLATE NOCASE,
    Zone_Name TEXT(100) COLLATE NOCASE
);

-- ---------------------------------------------------------------------------------------------
-- Views (Access saved queries). utlCheckDatabase (menu only) drops and re-creates these with its
-- own CREATE VIEW text; here they are that text in SQLite form, created beforehand because the
-- ordinary screens read them. Columns the code reads through a view, which utlCheckDatabase also
-- lists at the end of its select list, are at the end here too, each marked "read by the code".
-- ---------------------------------------------------------------------------------------------

CREATE VIEW BankAccountMas_Detail AS SELECT BankAccount_Mas.AccountNo, BankAccount_Mas.AccountDate, Party_Mas.PR_NAME, Party_Mas.PR_ADDRESS, BankAccount_Mas.MoneyPaid, BankAccount_Mas.Trn_Type, Party_Mas.PR_PHONE, Party_Mas.CITY_NAME, Party_Mas.CITY_PIN, BankAccount_Mas.Pr_Code, BankAccount_Mas.NoOfPcs, BankAccount_Mas.Weight, BankAccount_Mas.ValueOfMetal, BankAccount_Mas.InterestRate, BankAccount_Mas.Period, BankAccount_Mas.PeriodType, BankAccount_Mas.Status, BankAccount_Mas.ClosingDate, BankAccount_Mas.FirstVNo, BankAccount_Mas.Cum_Amt_Period, BankAccount_Mas.Calculation_Days, BankAccount_Mas.LastInttDate, BankAccount_Mas.NoOfInst, BankAccount_Mas.InttAmount, BankAccount_Mas.PicPath, BankAccount_Mas.ChqNo, BankAccount_Mas.ChqDate, BankAccount_Mas.BankName, BankAccount_Mas.FileCharges, BankAccount_Mas.Remark, BankAccount_Mas.Id,
    BankAccount_Mas.Company_Code -- read by the code (TrnLoanAcc writes it)
FROM Party_Mas RIGHT JOIN BankAccount_Mas ON Party_Mas.[PR_CODE] = BankAccount_Mas.[Pr_Code];

-- TrnLoanAcc INSERTs into and UPDATEs this view as Access does with a join query; these
-- triggers pass such writes on to BankAccount_Mas.
CREATE TRIGGER BankAccountMas_Detail_Insert INSTEAD OF INSERT ON BankAccountMas_Detail
BEGIN
    INSERT INTO BankAccount_Mas (AccountNo, AccountDate, MoneyPaid, Trn_Type, Pr_Code, NoOfPcs, Weight, ValueOfMetal, InterestRate, Period, PeriodType, Status, ClosingDate, FirstVNo, Cum_Amt_Period, Calculation_Days, LastInttDate, NoOfInst, InttAmount, PicPath, ChqNo, ChqDate, BankName, FileCharges, Remark, Company_Code)
    VALUES (NEW.AccountNo, NEW.AccountDate, NEW.MoneyPaid, NEW.Trn_Type, NEW.Pr_Code, NEW.NoOfPcs, NEW.Weight, NEW.ValueOfMetal, NEW.InterestRate, NEW.Period, NEW.PeriodType, NEW.Status, NEW.ClosingDate, NEW.FirstVNo, NEW.Cum_Amt_Period, NEW.Calculation_Days, NEW.LastInttDate, NEW.NoOfInst, NEW.InttAmount, NEW.PicPath, NEW.ChqNo, NEW.ChqDate, NEW.BankName, NEW.FileCharges, NEW.Remark, NEW.Company_Code);
END;

CREATE TRIGGER BankAccountMas_Detail_Update INSTEAD OF UPDATE ON BankAccountMas_Detail
BEGIN
    UPDATE BankAccount_Mas SET AccountNo = NEW.AccountNo, AccountDate = NEW.AccountDate, MoneyPaid = NEW.MoneyPaid, Trn_Type = NEW.Trn_Type, Pr_Code = NEW.Pr_Code, NoOfPcs = NEW.NoOfPcs, Weight = NEW.Weight, ValueOfMetal = NEW.ValueOfMetal, InterestRate = NEW.InterestRate, Period = NEW.Period, PeriodType = NEW.PeriodType, Status = NEW.Status, ClosingDate = NEW.ClosingDate, FirstVNo = NEW.FirstVNo, Cum_Amt_Period = NEW.Cum_Amt_Period, Calculation_Days = NEW.Calculation_Days, LastInttDate = NEW.LastInttDate, NoOfInst = NEW.NoOfInst, InttAmount = NEW.InttAmount, PicPath = NEW.PicPath, ChqNo = NEW.ChqNo, ChqDate = NEW.ChqDate, BankName = NEW.BankName, FileCharges = NEW.FileCharges, Remark = NEW.Remark, Company_Code = NEW.Company_Code
    WHERE Id = OLD.Id;
END;

CREATE VIEW City_State_Zone AS SELECT CITY_MAS.City_Code, CITY_MAS.City_Name, STATE_MAS.State_Name, ZONE_MAS.ZONE_NAME, CITY_MAS.State_Code, STATE_MAS.Zone_Code
FROM (ZONE_MAS RIGHT JOIN STATE_MAS ON ZONE_MAS.ZONE_CODE = STATE_MAS.Zone_Code) RIGHT JOIN CITY_MAS ON STATE_MAS.State_Code = CITY_MAS.State_Code;

CREATE VIEW Cons_Party AS SELECT Consolidate_Trn.Recnos, Consolidate_Trn.COMPANY_CODE, Consolidate_Trn.CNO, Consolidate_Trn.CDT, Consolidate_Trn.FIN_YR, Consolidate_Trn.VTYPE, Consolidate_Trn.PR_CODE, Consolidate_Trn.INVOICE_TYPE, Consolidate_Trn.VCHRNO, Consolidate_Trn.VCHRDT, Consolidate_Trn.CN_PORDNO, Consolidate_Trn.CN_PORDDT, Consolidate_Trn.CN_TOTITM, Consolidate_Trn.CN_TAX, Consolidate_Trn.CN_DIS, Consolidate_Trn.CN_DISPER, Consolidate_Trn.CN_OTHERS, Consolidate_Trn.CN_CRDR, Consolidate_Trn.CN_FORM, Consolidate_Trn.CN_CASHRCV, Consolidate_Trn.CN_CLNO, Consolidate_Trn.CN_CLDT, Consolidate_Trn.CN_CLCONV, Consolidate_Trn.CN_GROSS, Consolidate_Trn.CN_DBCR, Consolidate_Trn.CN_PAID, Consolidate_Trn.CN_CANC, Consolidate_Trn.CN_PAYMD, Consolidate_Trn.CN_AMTPAY, Consolidate_Trn.CN_SE, Consolidate_Trn.CN_FRGHT, Consolidate_Trn.CN_DUEDT, Consolidate_Trn.CN_NARR, Consolidate_Trn.CN_PURREF, Consolidate_Trn.CN_NETFLG, Consolidate_Trn.CN_CPVALUE, Consolidate_Trn.CN_MRPVALUE, Consolidate_Trn.CN_LC, Consolidate_Trn.BILL_SERIES, Consolidate_Trn.BILL_SUFIX, Consolidate_Trn.ENTRY_TIME, Consolidate_Trn.CardNo, Consolidate_Trn.USER_ID, Consolidate_Trn.AuthorisedYN, Consolidate_Trn.CN_CSCR, Consolidate_Trn.Data_Locked, Consolidate_Trn.Previous_Paid, Consolidate_Trn.CN_SGSTamt, Consolidate_Trn.CN_CGSTamt, Consolidate_Trn.CN_IGSTamt, Consolidate_Trn.CN_LocalTaxableAmt, Consolidate_Trn.Cn_Making, Consolidate_Trn.PAY_CASH, Consolidate_Trn.PAY_CARD, Consolidate_Trn.PAY_BANK, Consolidate_Trn.PAY_RTGS, Consolidate_Trn.PAY_OLDJAMT, Consolidate_Trn.Card_Date, Consolidate_Trn.Bank_Name, Consolidate_Trn.Rtgs_Date, Consolidate_Trn.Cn_GstNo, Consolidate_Trn.Cn_PolishChg, Consolidate_Trn.FineMetalR, Consolidate_Trn.LabourChg, Consolidate_Trn.FineMetalG, Consolidate_Trn.NetFineMetal, Consolidate_Trn.Bhav, Consolidate_Trn.BhavDate, Consolidate_Trn.NetMetalValue, Consolidate_Trn.NetLabour, Consolidate_Trn.NetTotal, Consolidate_Trn.OldBalance, Consolidate_Trn.CashDeposit, Consolidate_Trn.CN_NET, Consolidate_Trn.LabourLessAmt, Consolidate_Trn.MetalLessAmt, Consolidate_Trn.CN_PERSON, Consolidate_Trn.CN_Padd, Party_Mas.PR_NAME, Party_Mas.PR_ADDRESS, Party_Mas.City_Name, Party_Mas.CITY_PIN, Party_Mas.PR_PHONE, Party_Mas.PR_EMAIL, Party_Mas.PR_GSTNO, Party_Mas.PR_aadharno, Cash_Trn.NAME, Cash_Trn.ADDRESS, Cash_Trn.CITY, Cash_Trn.PHONE, Cash_Trn.LST_CST, Cash_Trn.DESIG, Cash_Trn.PIN, Cash_Trn.PAN, Cash_Trn.AADHAR, Cash_Trn.GSTIN, Consolidate_Trn.Cn_ChqNo, Consolidate_Trn.Cn_ChqDt, Consolidate_Trn.Cn_Doctor, Party_Mas_1.PR_NAME AS FromParty, Consolidate_Trn.Taxable0, Consolidate_Trn.Taxable_25, Consolidate_Trn.Tax_25, Consolidate_Trn.Taxable3, Consolidate_Trn.Tax3, Consolidate_Trn.Taxable5, Consolidate_Trn.Tax5, Consolidate_Trn.Taxable12, Consolidate_Trn.Tax12, Consolidate_Trn.Taxable18, Consolidate_Trn.Tax18, Consolidate_Trn.Taxable28, Consolidate_Trn.Tax28, Consolidate_Trn.Cn_SurPer, Consolidate_Trn.Cn_TaxPer, Consolidate_Trn.CN_SGSTTaxableAmt, Consolidate_Trn.CN_CGSTTaxableAmt, Consolidate_Trn.CN_IGSTTaxableAmt, Consolidate_Trn.TCSPer, Consolidate_Trn.TCSAmt, Consolidate_Trn.TCSOn, Consolidate_Trn.TCSApply, Party_Mas.Pr_PanNo, City_Mas.State_Name, City_Mas.State_Code, Consolidate_Trn.CN_ESTMATE, Consolidate_Trn.CN_SPLDIS,
    Consolidate_Trn.Bill_Type, Consolidate_Trn.CN_AgnstInv, Consolidate_Trn.CN_AgnstInvDt -- read by the code (frmGSTR2Detail, rptGSTVchrWise, frmGSTR1_N)
FROM (((Party_Mas RIGHT JOIN Consolidate_Trn ON Party_Mas.PR_CODE = Consolidate_Trn.PR_CODE) LEFT JOIN Cash_Trn ON Consolidate_Trn.CNO = Cash_Trn.CNO) LEFT JOIN Party_Mas AS Party_Mas_1 ON Consolidate_Trn.CN_FORM = Party_Mas_1.PR_CODE) LEFT JOIN City_Mas ON Party_Mas.CITY_CODE = City_Mas.City_Code;

CREATE VIEW Item_Detail AS SELECT Item_Mas.AutoCode, Item_Mas.ITM_CODE, Item_Mas.ITM_NAME, Item_Mas.ITM_PACK, Item_Mas.ITM_MRP, Item_Mas.ITM_TRDCP, Item_Mas.ITM_CP, Item_Mas.ITM_SP, Item_Mas.MAN_CODE, Item_Mas.ITM_CBAL, Item_Mas.ITM_OBAL, Item_Mas.ITM_MBAL, Item_Mas.ITM_PURDT, Item_Mas.ITM_SLDT, Item_Mas.Itm_PicPath, Item_Mas.Itm_Pic, Item_Mas.Itm_Desc, Item_Mas.Itm_BarCode, Item_Mas.OPR_DT, Item_Mas.Itm_SearchName, Item_Mas.Itm_HSNCode, Item_Mas.Itm_IGST, Item_Mas.Itm_WBal, Item_Mas.Itm_PureWt, Item_Mas.Itm_GemBal, Mfgr_Mas.MAN_NAME, Item_Mas.CAT_CODE, Category_Mas.CAT_NAME, Item_Mas.DIV_CODE, Item_Mas.Metal_Name, Division_Mas.Div_Name
FROM ((Mfgr_Mas RIGHT JOIN Item_Mas ON Mfgr_Mas.MAN_CODE = Item_Mas.MAN_CODE) LEFT JOIN Category_Mas ON Item_Mas.CAT_CODE = Category_Mas.Cat_Code) LEFT JOIN Division_Mas ON Item_Mas.DIV_CODE = Division_Mas.Div_Code;

CREATE VIEW Party_Detail AS SELECT Party_Mas.Pr_Id, Party_Mas.PR_CODE, Party_Mas.PR_NAME, Party_Mas.PR_ADDRESS, Party_Mas.City_Name, Party_Mas.CITY_CODE, Party_Mas.CITY_PIN, Party_Mas.PR_PHONE, Party_Mas.PR_EMAIL, Party_Mas.PR_OBALDR, Party_Mas.PR_OBALCR, Party_Mas.PR_AMTDR, Party_Mas.PR_AMTCR, Party_Mas.PR_LICENCE, Party_Mas.PR_GSTNO, Party_Mas.PR_aadharno, Party_Mas.GRP_CODE, Party_Mas.PR_CLIMIT, Party_Mas.ZONE_CODE, Party_Mas.STATE_CODE, Party_Mas.PR_CAMTDR, Party_Mas.PR_CAMTCR, Party_Mas.PR_RELATE, Party_Mas.PR_CRDAYS, Party_Mas.Pr_Mobile, Party_Mas.Pr_CsCr, Party_Mas.Pr_PS, Party_Mas.Pr_Under, Party_Mas.Opr_dt, Party_Mas.Pr_Desig, Party_Mas.Pr_Lock, Party_Mas.Pr_LockDt, Party_Mas.Pr_SearchName, Party_Mas.PR_SYSTEM, Group_Mas.Grp_Name, Group_Mas.Grp_Type, Group_Mas.Grp_Under, Group_Mas.Grp_Uname, City_Mas.State_Name, Party_Mas.PR_FAX, Party_Mas.PR_CONT, Party_Mas.Pr_Panno, Party_Mas.Pr_SilverOpen, Party_Mas.Pr_GoldOpen, Party_Mas.Pr_SilverOpenK, Party_Mas.Pr_GoldOpenK, Party_Mas.Pr_OBalDrK, Party_Mas.Pr_OBalCrK, Party_Mas.TCSNotApply,
    Party_Mas.BillToBill -- read by the code (trnAmtDrCr)
FROM (City_Mas RIGHT JOIN Party_Mas ON City_Mas.City_Code = Party_Mas.CITY_CODE) LEFT JOIN Group_Mas ON Party_Mas.GRP_CODE = Group_Mas.Grp_Code;

-- utlCheckDatabase writes the joins SQL-Server style (Party_Mas RIGHT OUTER JOIN Party_Detail
-- RIGHT OUTER JOIN Ledger_Trn LEFT OUTER JOIN Branch ON .. ON .. ON ..); the same joins, one by one:
-- every Ledger_Trn row, with its Branch, its ledger (Party_Detail on PR_CODE), the other party
-- (Party_Mas on LD_FROM) and that party's city.
CREATE VIEW Party_Ledger AS SELECT Ledger_Trn.VTYPE, Ledger_Trn.VCHRNO, Ledger_Trn.VCHRDT, Ledger_Trn.LD_AMTDR, Ledger_Trn.LD_AMTCR, Ledger_Trn.LD_FROM, Ledger_Trn.LD_NRTN, Ledger_Trn.PR_CODE, Ledger_Trn.CNO, Ledger_Trn.LD_CHQNO, Ledger_Trn.LD_CHQDT, Ledger_Trn.FIN_YR, Ledger_Trn.SLNO, Ledger_Trn.LD_RECODT, Ledger_Trn.LD_BOUNCE, Ledger_Trn.CONS_REFNO, Ledger_Trn.COMPANY_CODE, Ledger_Trn.Data_Exported, Ledger_Trn.LD_BANKDT, Ledger_Trn.LD_CQ, Ledger_Trn.Invoice_Type, Ledger_Trn.Pr_Cbal, Ledger_Trn.MainLedger, Ledger_Trn.Recnos, Ledger_Trn.Sr_No, Party_Detail.PR_NAME, Party_Detail.PR_ADDRESS, Party_Detail.CITY_PIN, Party_Detail.PR_PHONE, Party_Detail.PR_CAMTDR, Party_Detail.PR_CAMTCR, Party_Detail.Grp_Name, Party_Detail.Grp_Type, Party_Mas.PR_NAME AS FromParty, Party_Detail.GRP_CODE, Ledger_Trn.AccNo, City_Mas.City_Name, City_Mas.State_Code, City_Mas.State_Name, Party_Mas.Pr_SilverOpen, Party_Mas.Pr_GoldOpen, Party_Mas.Pr_SilverOpenK, Party_Mas.Pr_GoldOpenK, Party_Mas.Pr_OBalDrK, Party_Mas.Pr_OBalCrK, Ledger_Trn.Ld_Metal, Party_Mas.Pr_GSTNo, Branch.Company_Name, Branch.Company_Address, Branch.Company_City, Branch.Company_Pin, Branch.Company_Phone, Branch.Company_CSTNO, Branch.COMPANY_LST_TINNO, Branch.Company_DLNO, Branch.COMPANY_PAN, Branch.Logo_Pict, Branch.IFSC, Branch.COMPANY_GSTNO,
    Ledger_Trn.User_Id -- read by the code (frmGroupLedgerPrinting)
FROM Ledger_Trn
    LEFT JOIN Branch ON Ledger_Trn.COMPANY_CODE = Branch.Company_Code
    LEFT JOIN Party_Detail ON Party_Detail.PR_CODE = Ledger_Trn.PR_CODE
    LEFT JOIN Party_Mas ON Party_Mas.PR_CODE = Ledger_Trn.LD_FROM
    LEFT JOIN City_Mas ON Party_Mas.CITY_CODE = City_Mas.City_Code;

CREATE VIEW Print_File AS SELECT Consolidate_Trn.COMPANY_CODE AS COMPANY_CODE, Consolidate_Trn.CNO AS CNO, Consolidate_Trn.CDT AS CDT, Consolidate_Trn.FIN_YR, Consolidate_Trn.VTYPE AS VTYPE, Consolidate_Trn.PR_CODE AS PR_CODE, Consolidate_Trn.VCHRNO AS VCHRNO, Consolidate_Trn.VCHRDT AS VCHRDT, Consolidate_Trn.CN_RCDT, Consolidate_Trn.CN_TOTITM, Consolidate_Trn.CN_TAX, Consolidate_Trn.CN_DIS, Consolidate_Trn.CN_OTHERS, Consolidate_Trn.CN_CRDR, Consolidate_Trn.CN_FORM, Consolidate_Trn.CN_CASHRCV, Consolidate_Trn.CN_CLNO, Consolidate_Trn.CN_CLDT, Consolidate_Trn.CN_CLCONV, Consolidate_Trn.CN_GROSS, Consolidate_Trn.CN_DBCR, Consolidate_Trn.CN_PAID, Consolidate_Trn.CN_CANC, Consolidate_Trn.CN_PAYMD, Consolidate_Trn.CN_AMTPAY, Consolidate_Trn.CN_SE, Consolidate_Trn.CN_FRGHT, Consolidate_Trn.CN_DUEDT, Consolidate_Trn.CN_NARR, Consolidate_Trn.CN_PURREF, Consolidate_Trn.CN_NETFLG, Consolidate_Trn.CN_CPVALUE, Consolidate_Trn.CN_MRPVALUE, Consolidate_Trn.CN_LC, Consolidate_Trn.BILL_SERIES, Consolidate_Trn.BILL_SUFIX, Consolidate_Trn.CardNo, Consolidate_Trn.USER_ID, Consolidate_Trn.CN_CSCR, Consolidate_Trn.Data_Locked, Consolidate_Trn.Previous_Paid, Consolidate_Trn.CN_SGSTamt, Consolidate_Trn.CN_CGSTamt, Consolidate_Trn.CN_IGSTamt, Consolidate_Trn.CN_LocalTaxableAmt, Consolidate_Trn.CN_IGSTTaxableAmt, Consolidate_Trn.Cn_Making, Consolidate_Trn.PAY_CASH, Consolidate_Trn.PAY_CARD, Consolidate_Trn.PAY_BANK, Consolidate_Trn.PAY_RTGS, Consolidate_Trn.PAY_OLDJAMT, Consolidate_Trn.Card_Date, Consolidate_Trn.Bank_Name, Consolidate_Trn.Rtgs_Date, Consolidate_Trn.Cn_GstNo, Consolidate_Trn.Cn_PolishChg, Consolidate_Trn.FineMetalR, Consolidate_Trn.LabourChg, Consolidate_Trn.FineMetalG, Consolidate_Trn.NetFineMetal, Consolidate_Trn.Bhav, Consolidate_Trn.BhavDate, Consolidate_Trn.NetMetalValue, Consolidate_Trn.NetLabour, Consolidate_Trn.NetTotal, Consolidate_Trn.CashDeposit, Consolidate_Trn.CN_NET, Consolidate_Trn.LabourLessAmt, Consolidate_Trn.MetalLessAmt, Consolidate_Trn.CN_PERSON, Consolidate_Trn.Cn_Doctor, Consolidate_Trn.Cn_PAdd, Consolidate_Trn.Cn_ChqNo, Consolidate_Trn.Cn_ChqDt, Consolidate_Trn.OldLabour, Consolidate_Trn.OldBalance, Consolidate_Trn.Taxable0, Consolidate_Trn.Taxable3, Consolidate_Trn.Tax3, Item_Trn.ImeiNo, Item_Trn.ITM_CODE, Item_Trn.TR_QISS, Item_Trn.TR_QREC, Item_Trn.TR_DIS, Item_Trn.TR_TRDCP, Item_Trn.TR_MRP, Item_Trn.TR_CP, Item_Trn.TR_SP, Item_Trn.TR_CANC, Item_Trn.MAN_CODE, Item_Trn.SLNO, Item_Trn.BatchId, Item_Trn.TR_NRR, Item_Trn.Tr_IGST, Item_Trn.Tr_SGST, Item_Trn.Tr_CGST, Item_Trn.Tr_Wiss, Item_Trn.Tr_Metal, Item_Trn.Tr_RatePer, Item_Trn.Tr_Purity, Item_Trn.Tr_Wstg, Item_Trn.Making_Charges, Item_Trn.MakingPer, Item_Trn.Tr_Wrec, Item_Trn.Tr_PureWRec, Item_Trn.Tr_PureWIss, Item_Trn.BatchWt, Item_Trn.BatchQty, Item_Trn.BatchPureWt, Item_Trn.StoneName, Item_Trn.StoneWt, Item_Trn.StoneRate, Item_Trn.StonePurity, Item_Trn.PolishPer, Item_Trn.Tr_HsnCode, Item_Trn.Tr_TaxableAmt, Item_Trn.Tr_TaxAmt, Item_Trn.Tr_Remark, Item_Trn.Tr_DaysRate, Item_Mas.Metal_Name, Cash_Trn.NAME, Cash_Trn.ADDRESS, Cash_Trn.CITY, Cash_Trn.PHONE, Cash_Trn.LST_CST, Cash_Trn.DESIG, Cash_Trn.PIN, Cash_Trn.PAN, Cash_Trn.AADHAR, Cash_Trn.GSTIN, Party_Mas.PR_NAME, Party_Mas.PR_ADDRESS, Party_Mas.City_Name, Party_Mas.CITY_PIN, Party_Mas.PR_PHONE, Party_Mas.PR_FAX, Party_Mas.PR_EMAIL, Party_Mas.Pr_Panno, Party_Mas.PR_aadharno, Branch.Company_Name, Branch.Company_Address, Branch.Company_City, Branch.Company_Pin, Branch.Company_Phone, Branch.Company_Fax, Branch.Company_CSTNO, Branch.COMPANY_LST_TINNO, Branch.Company_DLNO, Branch.COMPANY_PAN, Branch.EMAIL, Branch.WEBSITE, Branch.Company_CIN, Branch.COMPANY_GSTNO, Branch.State, Branch.Id, Item_Mas.ITM_NAME, Item_Mas.ITM_PACK, Item_Mas.Itm_HSNCode, Party_Mas.Pr_GstNo, Branch.AcHolderName, Branch.AcNumber, Branch.BankName, Branch.IFSC, Branch.Logo_Pict, Consolidate_Trn.CN_ESTMATE, Consolidate_Trn.CN_SPLDIS,
    Consolidate_Trn.Bill_Type, Consolidate_Trn.Invoice_Type AS Invoice_Type, Item_Trn.Tr_IssFree, Item_Trn.Tr_RecFree, Item_Trn.Tr_Uiss, Item_Trn.Tr_Conv, Item_Trn.Tr_Ws, Item_Trn.SrlNo -- read by the code (rptHSNPurchase, rptInExGSTReport, utlInventoryAuditor, trnMetalTfr)
FROM ((Branch RIGHT JOIN (Party_Mas RIGHT JOIN (Item_Trn LEFT JOIN Consolidate_Trn ON Item_Trn.CNO = Consolidate_Trn.CNO) ON Party_Mas.PR_CODE = Consolidate_Trn.PR_CODE) ON Branch.Company_Code = Consolidate_Trn.COMPANY_CODE) LEFT JOIN Item_Mas ON Item_Trn.ITM_CODE = Item_Mas.ITM_CODE) LEFT JOIN Cash_Trn ON Consolidate_Trn.CNO = Cash_Trn.CNO;

CREATE VIEW Tax_Calculator AS SELECT City_Mas.State_Code, City_Mas.State_Name, Consolidate_Trn.INVOICE_TYPE, Consolidate_Trn.CN_CLCONV, Consolidate_Trn.CN_LC, Consolidate_Trn.BILL_SERIES, Consolidate_Trn.BILL_SUFIX, Consolidate_Trn.Bill_Type, Consolidate_Trn.Cn_Net, Item_Trn.COMPANY_CODE, Item_Trn.CNO, Item_Trn.VTYPE, Item_Trn.VCHRNO, Item_Trn.VCHRDT, Item_Trn.TR_QISS, Item_Trn.Tr_IssFree, Item_Trn.TR_QREC, Item_Trn.TR_RecFree, Item_Trn.TR_UISS, Item_Trn.TR_UREC, Item_Trn.TR_SP, Item_Trn.TR_CANC, Item_Trn.Tr_IGST, Item_Trn.Tr_TaxableAmt, Item_Trn.Tr_TaxAmt, Item_Trn.Tr_HsnCode, Item_Trn.RecNos, Item_Trn.Tr_Incl, Item_Trn.Tr_Dis, Item_Trn.Tr_Dis1, Item_Trn.Dis2AP, Item_Mas.Metal_Name, Party_Mas.City_Name, Party_Mas.CITY_CODE, Party_Mas.Pr_GstNo, Item_Mas.Itm_HSNCode, Item_Trn.Tr_Wiss, Item_Trn.Tr_Wrec, Item_Trn.TR_TRDCP, Item_Trn.Tr_PureWRec, Item_Trn.Tr_PureWIss
FROM (((City_Mas RIGHT JOIN Party_Mas ON City_Mas.City_Code = Party_Mas.CITY_CODE) RIGHT JOIN Consolidate_Trn ON Party_Mas.PR_CODE = Consolidate_Trn.PR_CODE) RIGHT JOIN Item_Trn ON Consolidate_Trn.CNO = Item_Trn.CNO) LEFT JOIN Item_Mas ON Item_Trn.ITM_CODE = Item_Mas.ITM_CODE;

-- ---------------------------------------------------------------------------------------------
-- Seed rows: the demo company 001, financial year 2026-27 (Paramfile.Financial_Year holds the
-- short year '2627', the same as MyCompany.ShortYear in Temp.mdb).
-- ---------------------------------------------------------------------------------------------

-- LoadParameters, LoginForm and MainForm_Load read this row. The licence and demo columns
-- (FinishDate, SecNo, InstallDt, InstallDate, WorkUpto, Registered, ProductKey, KeyValue) are
-- left empty: the program stamps SecNo/InstallDt itself on its first start, an empty ProductKey
-- marks the product unregistered, and an empty Registered keeps the demo countdown running.
INSERT INTO Paramfile (Company_Code, Financial_Year, Company_Name, Company_Address, Company_City, Company_Pin,
    Company_Phone, Company_Fax, Company_LST_TINNO, Company_GSTNO, Company_DLNo, Company_PAN, Email, WebSite,
    Comodity_Code, Comodity, ImageFileName, ImageType, Start_Date, End_Date, FranchName, FranchPhone, ServiceTaxPer,
    ApplyTCS, SALE_BILLNO, RETAIL_BILLNO, Manual_Billno, SALE_CHALLANNO, Retail_ChlNo, EXCHANGE_BNO, OPENING_NO,
    PURCHASE_REFNO, PCHALLAN_REFNO, CASH_RECNO, CASH_PAYNO, BANK_RECNO, BANK_PAYNO, JOURNALV_NO, CHQ_BOUNCENO,
    CREDITNOTE_NO, CREDITNOTE_A_NO, CREDITNOTE_E_NO, DEBITNOTE_NO, DEBITNOTE_A_NO, DEBITNOTE_E_NO, RSR_no,
    IncomeInvNo, Jw_Bno, SPO_No, PPO_No, STR_NO, STI_NO)
VALUES ('001', '2627', 'DEMO JEWELLERS', '12 MAIN BAZAAR', 'JAIPUR', '302001',
    '0141-0000000', '-', '-', '08AAAAA0000A1Z5', '-', 'AAAAA0000A', 'demo@example.com', 'www.example.com',
    '7113', 'JEWELLERY', '', 1, '2026-04-01', '2027-03-31', '', '', 0,
    'N', '0', '0', '0', '0', '0', '0', '0',
    '0', '0', '0', '0', '0', '0', '0', '0',
    '0', '0', '0', '0', '0', '0', '0',
    '0', '0', '0', '0', '0', '0');

-- An ordinary user (not the vendor's Organiser level). The password is compared as plain text.
INSERT INTO User_Login (User_Name, User_Pass, User_Type) VALUES ('ADMIN', 'admin', 'Administrator');
INSERT INTO User_Rights (User_Name, VouAdd, VouModi, VouDele) VALUES ('ADMIN', 'Y', 'Y', 'Y');

-- State holds the State_Name of the shop's state (GST local/inter-state split).
INSERT INTO Setup_Box (Company_Code, State, DisplayName, BACKUP_PATH, BILL_FORMATNO, Retail_Bill_FormatNo,
    PrinterType, SaleFormula, PurchaseFormula, ApplyTounchGoldSale, ApplyTounchGoldPurc, ApplyWastageGoldSale,
    ApplyWastageGoldPur, PurcGSTManual, AllowNegSale, EnableBarCode, ChangeGoldWt, ChangeGoldRate, ChangesilverWt,
    ChangeSilverRt, ChangeGoldWTSale, ChangeGoldRTSale, ChangeSilverWTSale, ChangeSilverRTSale, ChangeGoldWTPurc,
    ChangeGoldRTPurc, ChangeSilverWTPurc, ChangeSilverRTPurc, SaleGoldTounch, PurcGoldTounch, SaleSilverdTounch,
    PurcSilverdTounch, smtp, pop, Port, YourID, YourMailID, MailPassword)
VALUES ('001', 'RAJASTHAN', 'DEMO JEWELLERS', 'Backup', '1', '1',
    'Laser/InkJet', 1, 1, 'Y', 'Y', 'N',
    'N', 'N', 'N', 'Y', 'N', 'N', 'N',
    'N', 'N', 'N', 'N', 'N', 'N',
    'N', 'N', 'N', 'N', 'N', 'N',
    'N', '', '', 587, '', '', '');

INSERT INTO Branch (Company_Code, Company_Name, Company_Address, Company_City, Company_Pin, Company_Phone,
    Company_Fax, Company_CSTNO, COMPANY_LST_TINNO, Company_DLNO, COMPANY_PAN, Company_GSTNO, Company_CIN, Email,
    WebSite, State, AcHolderName, AcNumber, BankName, IFSC)
VALUES ('001', 'DEMO JEWELLERS', '12 MAIN BAZAAR', 'JAIPUR', '302001', '0141-0000000',
    '-', '-', '-', '-', 'AAAAA0000A', '08AAAAA0000A1Z5', '-', 'demo@example.com',
    'www.example.com', 'RAJASTHAN', 'DEMO JEWELLERS', '000000000000', 'DEMO BANK', 'DEMO0000000');

INSERT INTO Sale_Message (Message1, Message2, BoldMessage, Jurisdiction, AcHolderName, AcNumber, BankName, IFSC)
VALUES ('Thank you for your visit.', 'Goods once sold will be exchanged as per shop policy.', 'E. & O.E.',
    'Subject to Jaipur jurisdiction', 'DEMO JEWELLERS', '000000000000', 'DEMO BANK', 'DEMO0000000');

-- Account groups the code names by literal code. Grp_Id follows the code, so masGroup's next
-- proposed code (Max(Grp_Id)+1) is never one of these.
INSERT INTO Group_Mas (Grp_Id, Grp_Code, Grp_Name, Grp_Type, Grp_Ps, Grp_Under, Grp_UName, Grp_SuperHead, Grp_System, ShowDtl, Grp_Dr, Grp_Cr, Grp_NP, Pre_Year) VALUES
    (1,   '001', 'CASH-IN-HAND',          'Assets',      'P', '001', 'CASH-IN-HAND',          'Account', 'Y', 'N', 0, 0, 0, 0),
    (2,   '002', 'BANK ACCOUNTS',         'Assets',      'P', '002', 'BANK ACCOUNTS',         'Account', 'Y', 'N', 0, 0, 0, 0),
    (3,   '003', 'SALE ACCOUNTS',         'Trading',     'P', '003', 'SALE ACCOUNTS',         'Account', 'Y', 'N', 0, 0, 0, 0),
    (4,   '004', 'PURCHASE ACCOUNTS',     'Trading',     'P', '004', 'PURCHASE ACCOUNTS',     'Account', 'Y', 'N', 0, 0, 0, 0),
    (5,   '005', 'SUNDRY DEBTORS',        'Assets',      'P', '005', 'SUNDRY DEBTORS',        'Account', 'Y', 'N', 0, 0, 0, 0),
    (6,   '006', 'SUNDRY CREDITORS',      'Liabilities', 'P', '006', 'SUNDRY CREDITORS',      'Account', 'Y', 'N', 0, 0, 0, 0),
    (7,   '007', 'DUTIES & TAXES',        'Liabilities', 'P', '007', 'DUTIES & TAXES',        'Account', 'Y', 'N', 0, 0, 0, 0),
    (8,   '008', 'CAPITAL ACCOUNT',       'Liabilities', 'P', '008', 'CAPITAL ACCOUNT',       'Account', 'Y', 'N', 0, 0, 0, 0),
    (9,   '009', 'PROFIT & LOSS A/C',     'Liabilities', 'P', '009', 'PROFIT & LOSS A/C',     'Account', 'Y', 'N', 0, 0, 0, 0),
    (10,  '010', 'DIRECT EXPENSES',       'Expenses',    'P', '010', 'Direct Expenses',       'Account', 'Y', 'N', 0, 0, 0, 0),
    (11,  '011', 'INDIRECT EXPENSES',     'Expenses',    'P', '011', 'INDIRECT EXPENSES',     'Account', 'Y', 'N', 0, 0, 0, 0),
    (12,  '012', 'INDIRECT INCOMES',      'Income',      'P', '012', 'INDIRECT INCOMES',      'Account', 'Y', 'N', 0, 0, 0, 0),
    (100, '100', 'OPENING STOCK',         'Trading',     'P', '100', 'OPENING STOCK',         'Account', 'Y', 'N', 0, 0, 0, 0),
    (101, '101', 'CLOSING STOCK',         'Trading',     'P', '101', 'CLOSING STOCK',         'Account', 'Y', 'N', 0, 0, 0, 0),
    -- PNL, the debit side of the P&L's closing pair, stands here, outside every final account.
    (102, '102', 'PROFIT & LOSS TRANSFER', 'Transfer',   'P', '102', 'PROFIT & LOSS TRANSFER', 'Account', 'Y', 'N', 0, 0, 0, 0),
    (777, '777', 'APPROVAL PARTIES',      'Assets',      'P', '777', 'APPROVAL PARTIES',      'Account', 'Y', 'N', 0, 0, 0, 0);

-- System ledgers the code posts to or looks up by literal Pr_Code (Pr_system 'Y' keeps them
-- when frmRemoveData clears the parties). Pr_Under names the parent ledger GotPaPa posts under;
-- the sale/purchase tax ledgers sit under their GST ledger as masTaxes writes them.
INSERT INTO Party_Mas (Pr_Id, Pr_Code, Pr_Name, Grp_Code, Pr_Under, Pr_system, Pr_SearchName, Company_Code, City_Code, City_Name, Pr_Address, BillToBill,
    Pr_OBalDr, Pr_ObalCr, Pr_AmtDr, Pr_AmtCr, Pr_CAmtDr, Pr_CAmtCr, Pr_SilverOpen, Pr_GoldOpen, Pr_SilverOpenK, Pr_GoldOpenK, Pr_OBalDrK, Pr_OBalCrK, TCSNotApply) VALUES
    (1,  'CASH',      'CASH',                        '001', NULL,       'Y', 'CASH',                   '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (2,  'CS',        'CASH SALE',                   '005', NULL,       'Y', 'CASHSALE',               '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (3,  'UB',        'CHEQUE / CARD RECEIPTS',      '002', NULL,       'Y', 'CHEQUECARDRECEIPTS',     '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (4,  'OS',        'OPENING STOCK',               '100', NULL,       'Y', 'OPENINGSTOCK',           '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (5,  'PNL',       'PROFIT & LOSS A/C',           '102', NULL,       'Y', 'PROFIT&LOSSA/C',         '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (6,  'PNLC',      'PROFIT & LOSS (CURRENT)',     '009', NULL,       'Y', 'PROFIT&LOSS(CURRENT)',   '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (7,  'SERVICE',   'SERVICE CHARGES',             '003', NULL,       'Y', 'SERVICECHARGES',         '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (8,  'S005',      'SERVICE SALE',                '003', NULL,       'Y', 'SERVICESALE',            '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (9,  'INTT',      'INTEREST',                    '012', NULL,       'Y', 'INTEREST',               '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (10, 'FC',        'FILE CHARGES',                '012', NULL,       'Y', 'FILECHARGES',            '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (11, 'TRDDIS',    'TRADE DISCOUNT',              '011', NULL,       'Y', 'TRADEDISCOUNT',          '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (12, 'SHEX',      'SHORT & EXCESS',              '011', NULL,       'Y', 'SHORT&EXCESS',           '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (13, 'OTH',       'OTHER CHARGES',               '011', NULL,       'Y', 'OTHERCHARGES',           '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (14, 'CAPITAL',   'CAPITAL ACCOUNT',             '008', NULL,       'Y', 'CAPITALACCOUNT',         '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (15, 'BANK',      'DEMO BANK',                   '002', NULL,       'Y', 'DEMOBANK',               '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (16, 'SALES',     'SALES ACCOUNT',               '003', NULL,       'Y', 'SALESACCOUNT',           '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (17, 'PURCHASE',  'PURCHASE ACCOUNT',            '004', NULL,       'Y', 'PURCHASEACCOUNT',        '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (18, '##TCSP',    'TCS ON PURCHASE',             '007', NULL,       'Y', '##TCSP',                 '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (19, '#GST-P',    'GST ON PURCHASE',             '007', NULL,       'Y', '#GSTP',                  '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (20, '##LGSTP3',  'LOCAL GST PURCHASE 3%',       '004', NULL,       'Y', '##LGSTP3',               '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (21, '##IGSTP3',  'IGST PURCHASE 3%',            '004', NULL,       'Y', '##IGSTP3',               '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (22, '##LGSTS3',  'LOCAL GST SALE 3%',           '003', NULL,       'Y', '##LGSTS3',               '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (23, '##IGSTS3',  'IGST SALE 3%',                '003', NULL,       'Y', '##IGSTS3',               '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y');

-- The GST ledgers ##{I,S,C}GST{P,S}T{_25,3,5,12,18,28} (e.g. ##CGSTST18 = CGST on sale at 18%).
INSERT INTO Party_Mas (Pr_Id, Pr_Code, Pr_Name, Grp_Code, Pr_Under, Pr_system, Pr_SearchName, Company_Code, City_Code, City_Name, Pr_Address, BillToBill,
    Pr_OBalDr, Pr_ObalCr, Pr_AmtDr, Pr_AmtCr, Pr_CAmtDr, Pr_CAmtCr, Pr_SilverOpen, Pr_GoldOpen, Pr_SilverOpenK, Pr_GoldOpenK, Pr_OBalDrK, Pr_OBalCrK, TCSNotApply) VALUES
    (24, '##CGSTPT12', 'CGST PURCHASE 12%', '007', NULL, 'Y', '##CGSTPT12', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (25, '##CGSTPT18', 'CGST PURCHASE 18%', '007', NULL, 'Y', '##CGSTPT18', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (26, '##CGSTPT28', 'CGST PURCHASE 28%', '007', NULL, 'Y', '##CGSTPT28', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (27, '##CGSTPT3', 'CGST PURCHASE 3%', '007', NULL, 'Y', '##CGSTPT3', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (28, '##CGSTPT5', 'CGST PURCHASE 5%', '007', NULL, 'Y', '##CGSTPT5', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (29, '##CGSTPT_25', 'CGST PURCHASE 0.25%', '007', NULL, 'Y', '##CGSTPT_25', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (30, '##CGSTST12', 'CGST SALE 12%', '007', NULL, 'Y', '##CGSTST12', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (31, '##CGSTST18', 'CGST SALE 18%', '007', NULL, 'Y', '##CGSTST18', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (32, '##CGSTST28', 'CGST SALE 28%', '007', NULL, 'Y', '##CGSTST28', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (33, '##CGSTST3', 'CGST SALE 3%', '007', NULL, 'Y', '##CGSTST3', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (34, '##CGSTST5', 'CGST SALE 5%', '007', NULL, 'Y', '##CGSTST5', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (35, '##CGSTST_25', 'CGST SALE 0.25%', '007', NULL, 'Y', '##CGSTST_25', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (36, '##IGSTPT12', 'IGST PURCHASE 12%', '007', NULL, 'Y', '##IGSTPT12', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (37, '##IGSTPT18', 'IGST PURCHASE 18%', '007', NULL, 'Y', '##IGSTPT18', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (38, '##IGSTPT28', 'IGST PURCHASE 28%', '007', NULL, 'Y', '##IGSTPT28', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (39, '##IGSTPT3', 'IGST PURCHASE 3%', '007', NULL, 'Y', '##IGSTPT3', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (40, '##IGSTPT5', 'IGST PURCHASE 5%', '007', NULL, 'Y', '##IGSTPT5', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (41, '##IGSTPT_25', 'IGST PURCHASE 0.25%', '007', NULL, 'Y', '##IGSTPT_25', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (42, '##IGSTST12', 'IGST SALE 12%', '007', NULL, 'Y', '##IGSTST12', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (43, '##IGSTST18', 'IGST SALE 18%', '007', NULL, 'Y', '##IGSTST18', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (44, '##IGSTST28', 'IGST SALE 28%', '007', NULL, 'Y', '##IGSTST28', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (45, '##IGSTST3', 'IGST SALE 3%', '007', NULL, 'Y', '##IGSTST3', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (46, '##IGSTST5', 'IGST SALE 5%', '007', NULL, 'Y', '##IGSTST5', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (47, '##IGSTST_25', 'IGST SALE 0.25%', '007', NULL, 'Y', '##IGSTST_25', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (48, '##SGSTPT12', 'SGST PURCHASE 12%', '007', NULL, 'Y', '##SGSTPT12', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (49, '##SGSTPT18', 'SGST PURCHASE 18%', '007', NULL, 'Y', '##SGSTPT18', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (50, '##SGSTPT28', 'SGST PURCHASE 28%', '007', NULL, 'Y', '##SGSTPT28', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (51, '##SGSTPT3', 'SGST PURCHASE 3%', '007', NULL, 'Y', '##SGSTPT3', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (52, '##SGSTPT5', 'SGST PURCHASE 5%', '007', NULL, 'Y', '##SGSTPT5', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (53, '##SGSTPT_25', 'SGST PURCHASE 0.25%', '007', NULL, 'Y', '##SGSTPT_25', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (54, '##SGSTST12', 'SGST SALE 12%', '007', NULL, 'Y', '##SGSTST12', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (55, '##SGSTST18', 'SGST SALE 18%', '007', NULL, 'Y', '##SGSTST18', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (56, '##SGSTST28', 'SGST SALE 28%', '007', NULL, 'Y', '##SGSTST28', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (57, '##SGSTST3', 'SGST SALE 3%', '007', NULL, 'Y', '##SGSTST3', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (58, '##SGSTST5', 'SGST SALE 5%', '007', NULL, 'Y', '##SGSTST5', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (59, '##SGSTST_25', 'SGST SALE 0.25%', '007', NULL, 'Y', '##SGSTST_25', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y');

-- Sale and purchase tax types (Tax_Type 'L' local, 'C' central/inter-state); each has its
-- ledger in Party_Mas under its GST ledger, as masTaxes saves them.
INSERT INTO Tax_Mas (Tax_Code, Tax_Name, Tax_Type, Tax_Rate, Tax_Form, Tax_VatBenifit, Tax_SalePurchase, Tax_Relate, Tax_Surper, AsPerItem, State) VALUES
    ('GS3L', 'GST SALE 3% LOCAL',         'L', 3, '-', 'N', 'S', '##LGSTS3', 0, 'Y', 'RAJASTHAN'),
    ('GS3C', 'GST SALE 3% INTERSTATE',    'C', 3, '-', 'N', 'S', '##IGSTS3', 0, 'Y', 'RAJASTHAN'),
    ('GP3L', 'GST PURCHASE 3% LOCAL',     'L', 3, '-', 'N', 'P', '##LGSTP3', 0, 'Y', 'RAJASTHAN'),
    ('GP3C', 'GST PURCHASE 3% INTERSTATE','C', 3, '-', 'N', 'P', '##IGSTP3', 0, 'Y', 'RAJASTHAN');

INSERT INTO Party_Mas (Pr_Id, Pr_Code, Pr_Name, Grp_Code, Pr_Under, Pr_system, Pr_SearchName, Company_Code, City_Code, City_Name, Pr_Address, BillToBill,
    Pr_OBalDr, Pr_ObalCr, Pr_AmtDr, Pr_AmtCr, Pr_CAmtDr, Pr_CAmtCr, Pr_SilverOpen, Pr_GoldOpen, Pr_SilverOpenK, Pr_GoldOpenK, Pr_OBalDrK, Pr_OBalCrK, TCSNotApply) VALUES
    (60, 'GS3L', 'GST SALE 3% LOCAL',          '003', '##LGSTS3', 'Y', 'GSTSALE3%LOCAL',          '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (61, 'GS3C', 'GST SALE 3% INTERSTATE',     '003', '##IGSTS3', 'Y', 'GSTSALE3%INTERSTATE',     '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (62, 'GP3L', 'GST PURCHASE 3% LOCAL',      '004', '##LGSTP3', 'Y', 'GSTPURCHASE3%LOCAL',      '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y'),
    (63, 'GP3C', 'GST PURCHASE 3% INTERSTATE', '004', '##IGSTP3', 'Y', 'GSTPURCHASE3%INTERSTATE', '001', '1', 'JAIPUR', '-', 'N', 0,0,0,0,0,0,0,0,0,0,0,0,'Y');

INSERT INTO Zone_Mas (Zone_Code, Zone_Name) VALUES ('1', 'NORTH'), ('2', 'WEST');

-- masParty reads the mnuCity row of MenuSelection when it loads; enabled, so no menu is hidden.
INSERT INTO MenuSelection (MenuId, TechName, HeadMenu, MenuUnder, MenuEnable) VALUES (1, 'mnuCity', 'MASTERS', 1, 'Y');

-- State_Code is the GST state code (GSTR-1 shows State_Code-State_Name).
INSERT INTO State_Mas (State_Id, State_Code, State_Name, Zone_Code, Zone_Name) VALUES
    (1, '08', 'RAJASTHAN',   '1', 'NORTH'),
    (2, '07', 'DELHI',       '1', 'NORTH'),
    (3, '27', 'MAHARASHTRA', '2', 'WEST'),
    (4, '24', 'GUJARAT',     '2', 'WEST');

INSERT INTO City_Mas (City_Id, City_Code, City_Name, State_Code, State_Name) VALUES
    (1, '1', 'JAIPUR',    '08', 'RAJASTHAN'),
    (2, '2', 'JODHPUR',   '08', 'RAJASTHAN'),
    (3, '3', 'NEW DELHI', '07', 'DELHI'),
    (4, '4', 'MUMBAI',    '27', 'MAHARASHTRA'),
    (5, '5', 'AHMEDABAD', '24', 'GUJARAT');

-- Karat_Name is the karat as a number; Purity_Per the fine-metal percentage.
INSERT INTO Karat_Mas (Karat_Name, Purity_Per) VALUES (24, 99.9), (22, 91.6), (18, 75), (14, 58.5);

INSERT INTO Mixing_Mas (Karat, GoldGm, AlloyGm, Total) VALUES (22, 91.6, 8.4, 100), (18, 75, 25, 100);

-- Today's rate: gold per 10 g, silver per 1000 g.
INSERT INTO DailyRatesMas (Today_date, GoldGm, Today_GoldRate, SilverGm, Today_SilverRate) VALUES
    ('2026-12-15', 10, 75000, 1000, 90000);

INSERT INTO HSNCodeList (HSNCode, HSNDescription, RateOfTax, UQC) VALUES
    ('7113', 'ARTICLES OF JEWELLERY OF PRECIOUS METAL', 3, 'GMS'),
    ('7108', 'GOLD, UNWROUGHT OR SEMI-MANUFACTURED',    3, 'GMS'),
    ('7106', 'SILVER, UNWROUGHT OR SEMI-MANUFACTURED',  3, 'GMS');

-- Metal categories (masOne METAL) and an item category (masOne ITEM_CATEGPRY).
INSERT INTO Category_Mas (Cat_Id, Cat_Code, Cat_Name, Cat_Layer) VALUES (1, '1', 'GOLD', 'METAL'), (2, '2', 'SILVER', 'METAL');
INSERT INTO Division_Mas (Div_Id, Div_Code, Div_Name, Cat_Layer) VALUES (1, '1', 'JEWELLERY', 'ITEMCAT');
