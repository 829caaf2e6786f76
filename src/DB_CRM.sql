-- Schema of DB_CRM.mdb for SQLite, which stands in for the original Access file. Build it with
--   sqlite3 DB_CRM.mdb < DB_CRM.sql
-- Dates are DATETIME and always hold the text 'yyyy-MM-dd HH:mm:ss' (the OleDb stand-in sees to
-- it); money and other numbers are DOUBLE; text is TEXT COLLATE NOCASE, so '=' ignores case as in
-- Jet. Flags are 'Y' or 'N'. Tables whose next ID is taken from the last row of an unordered
-- SELECT are WITHOUT ROWID, so a scan returns them in key order. There are no foreign keys.

CREATE TABLE MST_BUSINESS (
    Business_ID TEXT COLLATE NOCASE PRIMARY KEY,
    Business_Name TEXT COLLATE NOCASE,
    Address TEXT COLLATE NOCASE,
    Tel_No1 TEXT COLLATE NOCASE,
    Tel_No2 TEXT COLLATE NOCASE,
    Tel_No3 TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Fax_No TEXT COLLATE NOCASE,
    Website TEXT COLLATE NOCASE,
    Tax_Vat TEXT COLLATE NOCASE,
    Business_Logo TEXT COLLATE NOCASE
);

CREATE TABLE MST_TAX (
    Business_ID TEXT COLLATE NOCASE,
    LocTax_Rate DOUBLE,
    Tax_Rate DOUBLE,
    VISA_Commisn DOUBLE,
    MASTER_Commisn DOUBLE,
    AMEX_Commisn DOUBLE
);

CREATE TABLE CLASS (
    Class TEXT COLLATE NOCASE PRIMARY KEY,
    start INTEGER
);

CREATE TABLE CUSTOMER (
    Business_ID TEXT COLLATE NOCASE,
    Cust_ID TEXT COLLATE NOCASE PRIMARY KEY,
    Cust_Name TEXT COLLATE NOCASE,
    Cust_Phone TEXT COLLATE NOCASE,
    Cust_Adrs TEXT COLLATE NOCASE,
    Cust_LocalAdrs TEXT COLLATE NOCASE,
    Cust_PassportNo TEXT COLLATE NOCASE,
    Cust_DrLicenseNo TEXT COLLATE NOCASE,
    Other TEXT COLLATE NOCASE,
    PreBook_ID TEXT COLLATE NOCASE,
    Del_Flag TEXT COLLATE NOCASE DEFAULT 'N'
) WITHOUT ROWID;

CREATE TABLE MST_CAR (
    Business_ID TEXT COLLATE NOCASE,
    Car_Num_Plate TEXT COLLATE NOCASE PRIMARY KEY,
    Car_Type TEXT COLLATE NOCASE,
    Engn_Pwr TEXT COLLATE NOCASE,
    Cost DOUBLE,
    Deposit DOUBLE,
    Pay_Amt DOUBLE,
    No_pmt DOUBLE,
    Insurance_Start DATETIME,
    Insurance_End DATETIME,
    Dt_Purchase DATETIME,
    Dt_License DATETIME,
    Del_Flag TEXT COLLATE NOCASE,
    Book_Flag TEXT COLLATE NOCASE DEFAULT 'N'
);

CREATE TABLE MST_PARTNER (
    Business_ID TEXT COLLATE NOCASE,
    prtnr_ID TEXT COLLATE NOCASE PRIMARY KEY,
    prtnr_Name TEXT COLLATE NOCASE,
    prtnr_Contact TEXT COLLATE NOCASE,
    prtnr_Commisn DOUBLE,
    Del_Flag TEXT COLLATE NOCASE DEFAULT 'N'
) WITHOUT ROWID;

CREATE TABLE CONTRACT (
    Business_ID TEXT COLLATE NOCASE,
    Cont_ID TEXT COLLATE NOCASE PRIMARY KEY,
    Cust_ID TEXT COLLATE NOCASE,
    Car_Num_Plate TEXT COLLATE NOCASE,
    PreBook_ID TEXT COLLATE NOCASE,
    prtnr_ID TEXT COLLATE NOCASE,
    Cont_Start DATETIME,
    Cont_End DATETIME,
    place_returned TEXT COLLATE NOCASE,
    Return TEXT COLLATE NOCASE,
    time_returned DATETIME,
    Ag_price DOUBLE,
    Ag_Price_Inc DOUBLE,
    Insurance DOUBLE,
    Tax DOUBLE,
    Tax_Rate DOUBLE,
    Local_Tax DOUBLE,
    Local_Tax_Rate DOUBLE,
    Total_Charge DOUBLE,
    Net_Due_Charge DOUBLE,
    prtnr_Commisn DOUBLE,
    Deposite DOUBLE,
    Deposite_Type TEXT COLLATE NOCASE,
    Del_Flag TEXT COLLATE NOCASE,
    Close_Flag TEXT COLLATE NOCASE NOT NULL DEFAULT 'N'
);

CREATE TABLE PRE_BOOKING (
    Business_ID TEXT COLLATE NOCASE,
    PreBook_ID TEXT COLLATE NOCASE PRIMARY KEY,
    Cust_ID TEXT COLLATE NOCASE,
    Car_type TEXT COLLATE NOCASE,
    PreBook_Type TEXT COLLATE NOCASE,
    Delivery_Place TEXT COLLATE NOCASE,
    prtnr_ID TEXT COLLATE NOCASE,
    PreBook_Date DATETIME,
    PreBook_Start DATETIME,
    PreBook_End DATETIME,
    Delivery_Time DATETIME,
    AgPrice_Period DOUBLE,
    AgPrice_Day DOUBLE,
    Del_Flag TEXT COLLATE NOCASE DEFAULT 'N'
) WITHOUT ROWID;

CREATE TABLE DTL_EXPENSE (
    Business_ID TEXT COLLATE NOCASE,
    Expns_Id TEXT COLLATE NOCASE PRIMARY KEY,
    Expns_Date DATETIME,
    Expns_Type TEXT COLLATE NOCASE,
    Expns_Subtype TEXT COLLATE NOCASE,
    Car_Num_Plate TEXT COLLATE NOCASE,
    Notes TEXT COLLATE NOCASE,
    Supplier TEXT COLLATE NOCASE,
    Expns_Cost DOUBLE,
    Cont_ID TEXT COLLATE NOCASE,
    Payment_ID TEXT COLLATE NOCASE,
    PaymentType TEXT COLLATE NOCASE,
    Del_Flag TEXT COLLATE NOCASE DEFAULT 'N'
) WITHOUT ROWID;

CREATE TABLE PAYMENT_DETAILS (
    Payment_ID TEXT COLLATE NOCASE PRIMARY KEY,
    Pay_Id TEXT COLLATE NOCASE,
    Pay_Date DATETIME,
    Car_Num_Plate TEXT COLLATE NOCASE,
    Dep_Type TEXT COLLATE NOCASE,
    Details TEXT COLLATE NOCASE,
    Notes TEXT COLLATE NOCASE,
    TotalAmount DOUBLE,
    Amount DOUBLE,
    Payment DOUBLE,
    Del_Flag TEXT COLLATE NOCASE DEFAULT 'N'
) WITHOUT ROWID;

-- Filled by position: INSERT INTO TRANSACTIONS VALUES (id, date, amount, details).
CREATE TABLE TRANSACTIONS (
    Trans_ID INTEGER PRIMARY KEY,
    Dt_trans DATETIME,
    Amount DOUBLE,
    Details TEXT COLLATE NOCASE
);

-- Scratch tables of two reports, filled by position.
CREATE TABLE IncomeperClass (
    Class TEXT COLLATE NOCASE,
    Income DOUBLE
);

CREATE TABLE Annual_Income_Expanse (
    Car_Type TEXT COLLATE NOCASE,
    Car_Num_Plate TEXT COLLATE NOCASE,
    Expns_Type TEXT COLLATE NOCASE,
    Expns_Cost DOUBLE,
    Total_charge DOUBLE
);

-- The business ID 'CRM001' is written into the program; contract numbers of a class count on
-- from its start, so class A's first contract is A1001.
INSERT INTO MST_BUSINESS (Business_ID, Business_Name) VALUES ('CRM001', 'Car Rental');
INSERT INTO CLASS (Class, start) VALUES ('A', 1000);
