-- Point-of-sale database (catalog Callanex): the items, vendors and departments dataSync copies to the storefront.
CREATE DATABASE Callanex;
GO
USE Callanex;
GO

-- Items per location; Matrix items are headers whose sub-items (ItemType 'MatrixSub') carry MatrixPLU, colour
-- (MatrixF1) and size (MatrixF2). Quantity on hand is Start + Recvd - Sold.
CREATE TABLE dbo.MenuItem (
    PLU varchar(25) NOT NULL,
    LocationNo int NOT NULL DEFAULT (1),
    Item_no varchar(20) NULL,
    Dept int NULL,
    Description varchar(40) NULL,
    Ext_Desc varchar(215) NULL,
    Price money NULL,
    Price_2 money NULL,
    Price_4 float NULL,
    Cost money NULL,
    Start float NULL,
    Recvd float NULL,
    Sold float NULL,
    OnHand float NULL,
    Weight float NULL,
    ItemType varchar(20) NULL,
    MatrixDef int NULL,
    MatrixPLU varchar(25) NULL,
    MatrixF1 varchar(20) NULL,
    MatrixF2 varchar(20) NULL,
    Primary_Vendor int NULL,
    ProductGUID varchar(50) NULL,
    WebAccessible bit NULL,
    LastModified datetime NOT NULL DEFAULT (GETDATE()),
    PRIMARY KEY (PLU, LocationNo)
);

CREATE TABLE dbo.Vendors (
    Vendor_No int NOT NULL PRIMARY KEY,
    Vendor_Type varchar(max) NULL,
    Vendor_Name varchar(max) NULL,
    Vendor_Street varchar(max) NULL,
    Vendor_City varchar(max) NULL,
    Vendor_State varchar(max) NULL,
    Vendor_Zip varchar(max) NULL,
    VendorCountry varchar(max) NULL,
    PhoneNo varchar(max) NULL,
    FaxNo varchar(max) NULL,
    Vendor_ID varchar(max) NULL,
    Email_Add varchar(max) NULL,
    VendorGUID uniqueidentifier NOT NULL DEFAULT (NEWID()),
    UDFCheck1 bit NULL
);

CREATE TABLE dbo.Category (
    Category_No int NOT NULL PRIMARY KEY,
    Category_Desc varchar(50) NULL
);

CREATE TABLE dbo.Depts (
    Dept int NOT NULL PRIMARY KEY,
    Category int NULL,
    DeptGUID varchar(50) NULL,
    Description varchar(max) NULL
);
GO
