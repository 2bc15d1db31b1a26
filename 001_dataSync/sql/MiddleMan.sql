-- Middle database (catalog MiddleMan): maps point-of-sale ids to storefront ids, logs errors and runs.
CREATE DATABASE MiddleMan;
GO
USE MiddleMan;
GO

CREATE TABLE dbo.CCVendorToSFManufacturer (
    Vendor_No int NOT NULL,
    ManufacturerID int NOT NULL
);

CREATE TABLE dbo.CCCategoryToSFCategory (
    CategoryNo int NOT NULL,
    CategoryID int NOT NULL,
    CC_DeptNo int NOT NULL
);

-- One row per point-of-sale PLU written to the storefront (SF_InventoryID 0 for header products).
CREATE TABLE dbo.CCMenuItemToSFInventory (
    CC_PLU varchar(25) NOT NULL,
    SF_ProductID int NOT NULL,
    SF_ProdVariantID int NOT NULL,
    SF_InventoryID int NOT NULL DEFAULT (0),
    Qty int NULL
);

CREATE TABLE dbo.SFImageLU (
    ProductName varchar(400) NOT NULL,
    OldProductID int NULL,
    NewProductID int NULL
);

CREATE TABLE dbo.ErrorLog (
    ErrorLogID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ErrorMsg ntext NULL,
    CreatedOn datetime NOT NULL DEFAULT (GETDATE())
);

CREATE TABLE dbo.TransactionData (
    TransactionDataID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CreatedOn datetime NOT NULL DEFAULT (GETDATE()),
    CompareDuration varchar(8) NULL,
    InsertDuration varchar(8) NULL,
    UpdateDuration varchar(8) NULL,
    DeleteDuration varchar(8) NULL,
    ManInsert int NULL,
    ManUpdate int NULL,
    ManDelete int NULL,
    CatInsert int NULL,
    CatUpdate int NULL,
    CatDelete int NULL,
    ProdInsert int NULL,
    ProdUpdate int NULL,
    ProdDelete int NULL,
    InvInsert int NULL,
    InvUpdate int NULL,
    InvDelete int NULL
);
GO
