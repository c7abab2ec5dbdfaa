-- The StrataFrameSample database: one table per business object of BOLibrary, with the columns,
-- types and lengths of its CreateTableSchema and FieldLengths. Each key is auto-numbered.
CREATE TABLE Customers (
    cust_pk INTEGER PRIMARY KEY,
    cust_Company NVARCHAR(150),
    cust_Prefix NVARCHAR(20),
    cust_FirstName NVARCHAR(60),
    cust_MiddleName NVARCHAR(60),
    cust_LastName NVARCHAR(60),
    cust_Suffix NVARCHAR(20),
    cust_Address1 NVARCHAR(150),
    cust_Address2 NVARCHAR(150),
    cust_City NVARCHAR(60),
    cust_State NVARCHAR(128),
    cust_Postal VARCHAR(20),
    cust_Country NVARCHAR(120),
    cust_Email VARCHAR(100),
    cust_PhoneDay VARCHAR(20),
    cust_PhoneDayType INT,
    cust_PhoneNight VARCHAR(20),
    cust_PhoneNightType INT,
    cust_Created DATETIME,
    cust_Version INT
);

CREATE TABLE CustomerNotes (
    cn_pk INTEGER PRIMARY KEY,
    cn_cust_pk INT,
    cn_Subject VARCHAR(512),
    cn_Note TEXT,
    cn_Created DATETIME,
    cn_Version INT
);

CREATE TABLE CustomerCreditCards (
    cc_pk INTEGER PRIMARY KEY,
    cc_cust_pk INT,
    cc_NameOnCard VARCHAR(50),
    cc_CardNumber NTEXT,
    cc_Expiration DATETIME,
    cc_VerificationCode VARCHAR(10),
    cc_Created DATETIME,
    cc_Version INT
);

CREATE TABLE Orders (
    or_pk INTEGER PRIMARY KEY,
    or_cust_pk INT,
    or_ponumber NVARCHAR(25),
    or_Created DATETIME,
    or_Version INT
);

CREATE TABLE OrderItems (
    orit_pk INTEGER PRIMARY KEY,
    orit_or_pk INT,
    orit_prod_pk INT,
    orit_Quantity FLOAT,
    orit_Created DATETIME,
    orit_Version INT
);

CREATE TABLE Products (
    prod_pk INTEGER PRIMARY KEY,
    prod_SKU VARCHAR(20),
    prod_Name NVARCHAR(100),
    prod_Desc NVARCHAR(1000),
    prod_Price MONEY,
    prod_Image IMAGE,
    prod_IsActive BIT,
    prod_Created DATETIME,
    prod_Version INT
);

CREATE TABLE NetFlix (
    nf_id INTEGER PRIMARY KEY,
    nf_title NVARCHAR(50),
    nf_link NVARCHAR(300),
    nf_description NVARCHAR(4000),
    nf_item_id INT,
    nf_download_date DATETIME,
    nf_favorite BIT,
    nf_atag NVARCHAR(200)
);
