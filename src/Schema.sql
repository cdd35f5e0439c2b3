-- The Final Settlement page's database (SQLite). The start command creates App_Data/CAS.db from it.
-- Receipts, their bills and the users' rights come from the larger program.
CREATE TABLE IF NOT EXISTS Hospital (
    HospitalId INTEGER PRIMARY KEY,
    HospitalDecimal INTEGER NOT NULL,
    ProcMarking TEXT
);
INSERT OR IGNORE INTO Hospital (HospitalId, HospitalDecimal, ProcMarking) VALUES (1, 2, 'Y');

CREATE TABLE IF NOT EXISTS Receipt (
    Rcc_Slno INTEGER PRIMARY KEY,
    Rc_No TEXT NOT NULL,
    Cuc_Name TEXT,
    Chqamt REAL NOT NULL,
    Rcd_Date DATETIME NOT NULL,
    Final_Status INTEGER NOT NULL DEFAULT 0,
    Refund_Amt REAL,
    Final_Remarks TEXT,
    Final_User TEXT,
    Marking TEXT
);

CREATE TABLE IF NOT EXISTS ReceiptBill (
    Rcn_Slno INTEGER PRIMARY KEY,
    Rcc_Slno INTEGER NOT NULL REFERENCES Receipt (Rcc_Slno),
    Rcn_Amount REAL NOT NULL DEFAULT 0,
    Rcn_Etcamt REAL NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS UserRights (
    UserCode TEXT NOT NULL,
    MenuId TEXT NOT NULL,
    SubMenuId TEXT NOT NULL,
    AddRight INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (UserCode, MenuId, SubMenuId)
);
