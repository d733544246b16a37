-- The DBTurbo5 database: the tables and stored procedures that copypaste uses.
-- Run it in an empty database named DBTurbo5.
CREATE TABLE dbo.Cities (
    CityID int IDENTITY(1,1) PRIMARY KEY,
    CityName nvarchar(50) NOT NULL
)
GO
INSERT INTO dbo.Cities (CityName) VALUES ('Sanaa'), ('Aden'), ('Taiz'), ('Riyadh'), ('Cairo')
GO
CREATE TABLE dbo.Customers (
    CustomersID int IDENTITY(1,1) PRIMARY KEY,
    CustomersName nvarchar(100),
    SocialStatus bit,
    CountreID int,
    CityID int,
    Address nvarchar(100),
    Mobile nvarchar(30),
    Email nvarchar(100),
    DateAgree date,
    Notee nvarchar(100),
    Cust_image image
)
GO
CREATE PROCEDURE dbo.InsertCustomers
    @CustomersName nvarchar(100), @SocialStatus bit, @CountreID int, @CityID int, @Address nvarchar(100),
    @Mobile nvarchar(30), @Email nvarchar(100), @DateAgree date, @Notee nvarchar(100), @Cust_image image
AS
INSERT INTO dbo.Customers (CustomersName, SocialStatus, CountreID, CityID, Address, Mobile, Email, DateAgree, Notee, Cust_image)
VALUES (@CustomersName, @SocialStatus, @CountreID, @CityID, @Address, @Mobile, @Email, @DateAgree, @Notee, @Cust_image)
GO
CREATE PROCEDURE dbo.DeleteCustomers
    @CustomersID int
AS
DELETE FROM dbo.Customers WHERE CustomersID = @CustomersID
GO
CREATE PROCEDURE dbo.SearchCustomers
    @CustomersID int
AS
SELECT CustomersID, CustomersName, SocialStatus, CountreID, CityID, Address, Mobile, Email, DateAgree, Notee, Cust_image
FROM dbo.Customers WHERE CustomersID = @CustomersID
GO
