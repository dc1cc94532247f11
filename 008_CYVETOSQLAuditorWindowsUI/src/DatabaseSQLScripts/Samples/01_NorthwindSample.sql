-- NorthwindSample: a small database with design faults for the rules to find:
-- Orders lacks the tbl prefix, has a column named with a reserved word, a disabled foreign key without an
-- index, an integer primary key that is no identity and an indexed uniqueidentifier with a fill factor of 50;
-- [Order Details] has a space in its name and neither primary key nor clustered index;
-- tblEmployeeTerritoriesHistory has a long name and no clustered index; sp_GetOrders uses the system prefix.
CREATE TABLE [dbo].[tblCustomers] ([CustomerID] int IDENTITY (1, 1) NOT NULL, [CompanyName] nvarchar(40) NOT NULL, [City] nvarchar(15) NULL, [DateCreated] datetime NOT NULL DEFAULT (getdate()), [DateUpdated] datetime NOT NULL DEFAULT (getdate()), [EmpUpdated] varchar(150) NOT NULL DEFAULT (suser_sname()), [CYVETOTimestamp] timestamp NOT NULL)
GO
CREATE TABLE [dbo].[Orders] ([OrderID] int NOT NULL, [CustomerID] int NULL, [OrderDate] datetime NULL, [User] nvarchar(20) NULL, [RowID] uniqueidentifier ROWGUIDCOL NOT NULL DEFAULT (newid()))
GO
CREATE TABLE [dbo].[Order Details] ([OrderID] int NOT NULL, [ProductName] varchar(40) NOT NULL, [Quantity] smallint NOT NULL DEFAULT (1), [UnitPrice] money NULL)
GO
CREATE TABLE [dbo].[tblEmployeeTerritoriesHistory] ([EmployeeID] int NOT NULL, [TerritoryID] nvarchar(20) NOT NULL, [Note] ntext NULL)
GO
ALTER TABLE [dbo].[tblCustomers] ADD CONSTRAINT [pk_tblCustomers] PRIMARY KEY CLUSTERED ([CustomerID])
GO
ALTER TABLE [dbo].[Orders] ADD CONSTRAINT [pk_Orders] PRIMARY KEY CLUSTERED ([OrderID])
GO
CREATE NONCLUSTERED INDEX [ix_Orders_RowID] ON [dbo].[Orders] ([RowID]) WITH FILLFACTOR = 50
GO
ALTER TABLE [dbo].[tblEmployeeTerritoriesHistory] ADD CONSTRAINT [pk_tblEmployeeTerritoriesHistory] PRIMARY KEY NONCLUSTERED ([EmployeeID], [TerritoryID])
GO
ALTER TABLE [dbo].[Orders] WITH NOCHECK ADD CONSTRAINT [fk_Orders_tblCustomers] FOREIGN KEY ([CustomerID]) REFERENCES [dbo].[tblCustomers] ([CustomerID])
GO
ALTER TABLE [dbo].[Orders] NOCHECK CONSTRAINT [fk_Orders_tblCustomers]
GO
ALTER TABLE [dbo].[Order Details] WITH CHECK ADD CONSTRAINT [fk_OrderDetails_Orders] FOREIGN KEY ([OrderID]) REFERENCES [dbo].[Orders] ([OrderID])
GO
CREATE VIEW [dbo].[vwCustomerOrders] AS SELECT c.CompanyName, o.OrderID, o.OrderDate FROM dbo.tblCustomers c INNER JOIN dbo.Orders o ON o.CustomerID = c.CustomerID
GO
CREATE VIEW [dbo].[Customer List] AS SELECT CompanyName, City FROM dbo.tblCustomers
GO
CREATE PROCEDURE [dbo].[uspGetCustomer] @CustomerID int AS SELECT CustomerID, CompanyName, City FROM dbo.tblCustomers WHERE CustomerID = @CustomerID
GO
CREATE PROCEDURE [dbo].[sp_GetOrders]  AS SELECT OrderID, CustomerID, OrderDate FROM dbo.Orders
GO
INSERT INTO [dbo].[tblCustomers] ([CompanyName], [City]) VALUES (N'Alpha Traders', N'Sydney')
INSERT INTO [dbo].[tblCustomers] ([CompanyName], [City]) VALUES (N' Beta Foods', N'Perth')
INSERT INTO [dbo].[tblCustomers] ([CompanyName], [City]) VALUES (N'Gamma Stores', N'')
INSERT INTO [dbo].[Orders] ([OrderID], [CustomerID], [OrderDate], [User]) VALUES (1, 1, '20020301', N'anne')
INSERT INTO [dbo].[Orders] ([OrderID], [CustomerID], [OrderDate], [User]) VALUES (2, 2, '20020302', N'bob')
INSERT INTO [dbo].[Orders] ([OrderID], [CustomerID], [OrderDate], [User]) VALUES (3, 9, '18991230', N'anne')
INSERT INTO [dbo].[Order Details] ([OrderID], [ProductName], [Quantity], [UnitPrice]) VALUES (1, 'Tea', 2, 4.50)
INSERT INTO [dbo].[Order Details] ([OrderID], [ProductName], [Quantity], [UnitPrice]) VALUES (1, 'Coffee', 1, 7.00)
INSERT INTO [dbo].[Order Details] ([OrderID], [ProductName], [Quantity], [UnitPrice]) VALUES (2, '', 5, 1.20)
INSERT INTO [dbo].[Order Details] ([OrderID], [ProductName], [Quantity], [UnitPrice]) VALUES (3, 'Sugar', 1, NULL)
GO
