-- Web storefront database (catalog AspDotNetStorefront; the program also reaches it through the linked server
-- [REMSF] as StorefrontDB and RalteRen): the tables dataSync writes and the orders it ships, and the stored
-- procedures Form1 calls (dbo.SF*Cmd; the insert procedures return the new row's id).
CREATE DATABASE AspDotNetStorefront;
GO
USE AspDotNetStorefront;
GO

CREATE TABLE dbo.Manufacturer (
    ManufacturerID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ManufacturerGUID uniqueidentifier NOT NULL DEFAULT (NEWID()),
    Name nvarchar(400) NOT NULL,
    SEName nvarchar(100) NULL,
    SEKeywords ntext NULL,
    Address1 nvarchar(100) NULL,
    City nvarchar(100) NULL,
    State nvarchar(100) NULL,
    ZipCode nvarchar(10) NULL,
    Country nvarchar(100) NULL,
    Phone nvarchar(25) NULL,
    FAX nvarchar(25) NULL,
    Email nvarchar(100) NULL,
    Summary ntext NULL,
    Description ntext NULL,
    Published tinyint NOT NULL DEFAULT (1)
);

CREATE TABLE dbo.Category (
    CategoryID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CategoryGUID uniqueidentifier NOT NULL DEFAULT (NEWID()),
    Name nvarchar(400) NOT NULL,
    Summary ntext NULL,
    Description ntext NULL,
    SEKeywords ntext NULL,
    SEName nvarchar(100) NULL,
    ParentCategoryID int NOT NULL DEFAULT (0),
    Published tinyint NOT NULL DEFAULT (1)
);

CREATE TABLE dbo.Section (
    SectionID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    SectionGUID uniqueidentifier NOT NULL DEFAULT (NEWID()),
    Name nvarchar(400) NOT NULL,
    Summary ntext NULL,
    Description ntext NULL
);

CREATE TABLE dbo.Product (
    ProductID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProductGUID uniqueidentifier NOT NULL DEFAULT (NEWID()),
    Name nvarchar(400) NOT NULL,
    Summary ntext NULL,
    Description ntext NULL,
    SKU nvarchar(50) NULL,
    ManufacturerPartNumber nvarchar(50) NULL,
    SEName nvarchar(150) NULL,
    XmlPackage nvarchar(100) NULL,
    Published tinyint NOT NULL DEFAULT (1),
    TrackInventoryBySizeAndColor tinyint NOT NULL DEFAULT (0)
);

CREATE TABLE dbo.ProductVariant (
    VariantID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    VariantGUID uniqueidentifier NOT NULL DEFAULT (NEWID()),
    ProductID int NOT NULL,
    Name nvarchar(400) NULL,
    Description ntext NULL,
    Colors ntext NULL,
    ColorSKUModifiers ntext NULL,
    Sizes ntext NULL,
    SizeSKUModifiers ntext NULL,
    Price money NOT NULL DEFAULT (0),
    SalePrice money NULL,
    MSRP money NULL,
    Cost money NULL,
    Weight money NULL,
    Inventory int NULL,
    Published tinyint NOT NULL DEFAULT (1),
    SEName nvarchar(100) NULL
);

CREATE TABLE dbo.ProductManufacturer (
    ProductID int NOT NULL,
    ManufacturerID int NOT NULL,
    DisplayOrder int NOT NULL DEFAULT (0),
    PRIMARY KEY (ProductID, ManufacturerID)
);

CREATE TABLE dbo.ProductCategory (
    ProductID int NOT NULL,
    CategoryID int NOT NULL,
    DisplayOrder int NOT NULL DEFAULT (0),
    PRIMARY KEY (ProductID, CategoryID)
);

-- Stock per variant, colour and size.
CREATE TABLE dbo.Inventory (
    InventoryID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    VariantID int NOT NULL,
    Color nvarchar(100) NULL,
    Size nvarchar(100) NULL,
    Quan int NULL,
    VendorFullSKU nvarchar(50) NULL,
    WeightDelta money NULL
);

CREATE TABLE dbo.Customer (
    CustomerID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CustomerGUID uniqueidentifier NOT NULL DEFAULT (NEWID()),
    FirstName nvarchar(100) NULL,
    LastName nvarchar(100) NULL,
    Email nvarchar(100) NOT NULL,
    OkToEmail tinyint NOT NULL DEFAULT (1),
    IsAdmin tinyint NOT NULL DEFAULT (0)
);

-- Orders as the Shipping tab reads and updates them through the import web service. ShippingMethod's first
-- '|'-separated part names the UPS service.
CREATE TABLE dbo.Orders (
    OrderNumber int NOT NULL PRIMARY KEY,
    OrderGUID uniqueidentifier NOT NULL DEFAULT (NEWID()),
    CustomerID int NOT NULL,
    Email nvarchar(100) NOT NULL,
    ShippingFirstName nvarchar(100) NULL,
    ShippingLastName nvarchar(100) NULL,
    ShippingCompany nvarchar(100) NULL,
    ShippingAddress1 nvarchar(100) NULL,
    ShippingAddress2 nvarchar(100) NULL,
    ShippingSuite nvarchar(50) NULL,
    ShippingCity nvarchar(100) NULL,
    ShippingState nvarchar(100) NULL,
    ShippingZip nvarchar(10) NULL,
    ShippingCountry nvarchar(100) NULL,
    ShippingMethod nvarchar(400) NULL,
    ShippingPhone nvarchar(25) NULL,
    OrderDate datetime NOT NULL DEFAULT (GETDATE()),
    OrderWeight money NOT NULL DEFAULT (0),
    ShippingTrackingNumber nvarchar(255) NULL,
    ShippedOn datetime NULL,
    ShippedVIA nvarchar(100) NULL,
    IsNew tinyint NOT NULL DEFAULT (1),
    ReadyToShip tinyint NOT NULL DEFAULT (0),
    IsPrinted tinyint NOT NULL DEFAULT (0)
);

-- The items of each order.
CREATE TABLE dbo.OrderItems (
    OrderNumber int NOT NULL,
    ProductID int NULL,
    VariantID int NULL,
    OrderedProductName nvarchar(400) NULL,
    Quantity int NOT NULL DEFAULT (1),
    ChosenColor nvarchar(100) NULL,
    ChosenSize nvarchar(100) NULL,
    OrderedProductSKU nvarchar(50) NULL
);
GO

-- ---- Manufacturers ----
CREATE PROCEDURE dbo.SFManufacturerSelCmd
AS
BEGIN
    SELECT ManufacturerID, Name, SEName, SEKeywords, Address1, City, State, ZipCode, Country, Phone, FAX, Email
    FROM Manufacturer;
END
GO

CREATE PROCEDURE dbo.SFManufacturerInsCmd
    @Name nvarchar(400), @SEName nvarchar(100), @SEKeywords ntext, @Address1 nvarchar(100), @City nvarchar(100),
    @State nvarchar(100), @ZipCode nvarchar(10), @Country nvarchar(100), @Phone nvarchar(25), @FAX nvarchar(25),
    @Published tinyint, @Email nvarchar(100)
AS
BEGIN
    INSERT INTO Manufacturer (Name, SEName, SEKeywords, Address1, City, State, ZipCode, Country, Phone, FAX, Email, Published)
    VALUES (@Name, @SEName, @SEKeywords, @Address1, @City, @State, @ZipCode, @Country, @Phone, @FAX, @Email, @Published);
    RETURN SCOPE_IDENTITY();
END
GO

CREATE PROCEDURE dbo.SFManufacturerUpdCmd
    @Name nvarchar(400), @SEName nvarchar(100), @SEKeywords ntext, @Address1 nvarchar(100), @City nvarchar(100),
    @State nvarchar(100), @ZipCode nvarchar(10), @Country nvarchar(100), @Phone nvarchar(25), @FAX nvarchar(25),
    @Email nvarchar(100), @Published tinyint, @ManufacturerID int
AS
BEGIN
    UPDATE Manufacturer
    SET Name = @Name, SEName = @SEName, SEKeywords = @SEKeywords, Address1 = @Address1, City = @City, State = @State,
        ZipCode = @ZipCode, Country = @Country, Phone = @Phone, FAX = @FAX, Email = @Email, Published = @Published
    WHERE ManufacturerID = @ManufacturerID;
END
GO

CREATE PROCEDURE dbo.SFManufacturerDelCmd
    @ManufacturerID int
AS
BEGIN
    DELETE FROM Manufacturer WHERE ManufacturerID = @ManufacturerID;
END
GO

-- ---- Categories ----
CREATE PROCEDURE dbo.SFCategorySelCmd
AS
BEGIN
    SELECT CategoryID, Name, SEKeywords, ParentCategoryID, SEName FROM Category;
END
GO

CREATE PROCEDURE dbo.SFCategoryInsCmd
    @Name nvarchar(400), @SEKeywords ntext, @ParentCategoryID int, @Published tinyint, @SEName nvarchar(100)
AS
BEGIN
    INSERT INTO Category (Name, SEKeywords, ParentCategoryID, Published, SEName)
    VALUES (@Name, @SEKeywords, @ParentCategoryID, @Published, @SEName);
    RETURN SCOPE_IDENTITY();
END
GO

CREATE PROCEDURE dbo.SFCategoryUpdCmd
    @Name nvarchar(400), @SEKeywords ntext, @SEName nvarchar(100), @CategoryID int, @Published tinyint, @ParentCategoryID int
AS
BEGIN
    UPDATE Category
    SET Name = @Name, SEKeywords = @SEKeywords, SEName = @SEName, Published = @Published, ParentCategoryID = @ParentCategoryID
    WHERE CategoryID = @CategoryID;
END
GO

CREATE PROCEDURE dbo.SFCategoryDelCmd
    @CategoryID int
AS
BEGIN
    DELETE FROM Category WHERE CategoryID = @CategoryID;
END
GO

-- ---- Products ----
CREATE PROCEDURE dbo.SFProductsSelCmd
AS
BEGIN
    SELECT ProductID, Name, Summary, Description, SEName FROM Product;
END
GO

CREATE PROCEDURE dbo.SFProductsInsCmd
    @Name nvarchar(400), @Summary ntext, @Description ntext, @SEName nvarchar(150), @XmlPackage nvarchar(100),
    @SKU nvarchar(50), @Published tinyint, @TrackInventoryBySizeAndColor tinyint
AS
BEGIN
    INSERT INTO Product (Name, Summary, Description, SEName, XmlPackage, SKU, Published, TrackInventoryBySizeAndColor)
    VALUES (@Name, @Summary, @Description, @SEName, @XmlPackage, @SKU, @Published, @TrackInventoryBySizeAndColor);
    RETURN SCOPE_IDENTITY();
END
GO

CREATE PROCEDURE dbo.SFProductsUpdCmd
    @Name nvarchar(400), @Summary ntext, @Description ntext, @ProductID int, @SEName nvarchar(150),
    @Published tinyint, @SKU nvarchar(50)
AS
BEGIN
    UPDATE Product
    SET Name = @Name, Summary = @Summary, Description = @Description, SEName = @SEName, Published = @Published, SKU = @SKU
    WHERE ProductID = @ProductID;
END
GO

CREATE PROCEDURE dbo.SFProductsDelCmd
    @ProductID int
AS
BEGIN
    DELETE FROM Product WHERE ProductID = @ProductID;
END
GO

-- ---- Product variants (@VarProdID is the variant's ProductID) ----
CREATE PROCEDURE dbo.SFProductVariantSelCmd
AS
BEGIN
    SELECT ProductID AS VarProdID, VariantID, Name AS VarName, Description AS VarDesc, Colors, ColorSKUModifiers,
           Sizes, SizeSKUModifiers, Price, SalePrice, MSRP, Cost, Inventory, SEName
    FROM ProductVariant;
END
GO

CREATE PROCEDURE dbo.SFProductVariantInsCmd
    @VarProdID int, @VarName nvarchar(400), @VarDesc ntext, @Colors ntext, @ColorSKUModifiers ntext, @Sizes ntext,
    @SizeSKUModifiers ntext, @Price money, @SalePrice money, @MSRP money, @Cost money, @Weight money,
    @Inventory int, @Published tinyint, @SEName nvarchar(100)
AS
BEGIN
    INSERT INTO ProductVariant (ProductID, Name, Description, Colors, ColorSKUModifiers, Sizes, SizeSKUModifiers,
                                Price, SalePrice, MSRP, Cost, Weight, Inventory, Published, SEName)
    VALUES (@VarProdID, @VarName, @VarDesc, @Colors, @ColorSKUModifiers, @Sizes, @SizeSKUModifiers,
            @Price, @SalePrice, @MSRP, @Cost, @Weight, @Inventory, @Published, @SEName);
    RETURN SCOPE_IDENTITY();
END
GO

CREATE PROCEDURE dbo.SFProductVariantUpdCmd
    @VarProdID int, @VarName nvarchar(400), @VarDesc ntext, @Colors ntext, @ColorSKUModifiers ntext, @Sizes ntext,
    @SizeSKUModifiers ntext, @Price money, @SalePrice money, @MSRP money, @Cost money, @Weight money,
    @Inventory int, @VariantID int, @Published tinyint, @SEName nvarchar(100)
AS
BEGIN
    UPDATE ProductVariant
    SET ProductID = @VarProdID, Name = @VarName, Description = @VarDesc, Colors = @Colors,
        ColorSKUModifiers = @ColorSKUModifiers, Sizes = @Sizes, SizeSKUModifiers = @SizeSKUModifiers, Price = @Price,
        SalePrice = @SalePrice, MSRP = @MSRP, Cost = @Cost, Weight = @Weight, Inventory = @Inventory,
        Published = @Published, SEName = @SEName
    WHERE VariantID = @VariantID;
END
GO

CREATE PROCEDURE dbo.SFProductVariantDelCmd
    @VarProdID int
AS
BEGIN
    DELETE FROM ProductVariant WHERE ProductID = @VarProdID;
END
GO

-- ---- Inventory ----
CREATE PROCEDURE dbo.SFInventorySelCmd
AS
BEGIN
    SELECT InventoryID, VariantID, Color, Size, Quan, VendorFullSKU, WeightDelta FROM Inventory;
END
GO

CREATE PROCEDURE dbo.SFInventoryInsCmd
    @VariantID int, @Color nvarchar(100), @Size nvarchar(100), @Quan int, @VendorFullSKU nvarchar(50), @WeightDelta money
AS
BEGIN
    INSERT INTO Inventory (VariantID, Color, Size, Quan, VendorFullSKU, WeightDelta)
    VALUES (@VariantID, @Color, @Size, @Quan, @VendorFullSKU, @WeightDelta);
    RETURN SCOPE_IDENTITY();
END
GO

CREATE PROCEDURE dbo.SFInventoryUpdCmd
    @VariantID int, @Color nvarchar(100), @Size nvarchar(100), @Quan int, @VendorFullSKU nvarchar(50),
    @WeightDelta money, @InventoryID int
AS
BEGIN
    UPDATE Inventory
    SET VariantID = @VariantID, Color = @Color, Size = @Size, Quan = @Quan, VendorFullSKU = @VendorFullSKU,
        WeightDelta = @WeightDelta
    WHERE InventoryID = @InventoryID;
END
GO

CREATE PROCEDURE dbo.SFInventoryDelCmd
    @InventoryID int
AS
BEGIN
    DELETE FROM Inventory WHERE InventoryID = @InventoryID;
END
GO
