-- A small Northwind: the tables and rows the parts read, with Access's column types. The run
-- folder's Northwind.mdb (an SQLite file) is made from this; OrderID and the ShipperID of
-- VBDotNetShippers number themselves, as Access autonumbers do. As in Access, text compares
-- without regard to case, and the relationships among the tables hold.
CREATE TABLE Categories (CategoryID INT PRIMARY KEY, CategoryName VARCHAR(15) COLLATE NOCASE NOT NULL, Description MEMO COLLATE NOCASE, Picture LONGBINARY);
INSERT INTO Categories (CategoryID, CategoryName, Description) VALUES
 (1, 'Beverages', 'Soft drinks, coffees, teas, beers, and ales'),
 (2, 'Condiments', 'Sweet and savory sauces, relishes, spreads, and seasonings'),
 (3, 'Confections', 'Desserts, candies, and sweet breads'),
 (4, 'Dairy Products', 'Cheeses'),
 (5, 'Grains/Cereals', 'Breads, crackers, pasta, and cereal'),
 (6, 'Meat/Poultry', 'Prepared meats'),
 (7, 'Produce', 'Dried fruit and bean curd'),
 (8, 'Seafood', 'Seaweed and fish');

CREATE TABLE Customers (CustomerID VARCHAR(5) COLLATE NOCASE PRIMARY KEY, CompanyName VARCHAR(40) COLLATE NOCASE NOT NULL, ContactName VARCHAR(30) COLLATE NOCASE, City VARCHAR(15) COLLATE NOCASE, Country VARCHAR(15) COLLATE NOCASE, Phone VARCHAR(24) COLLATE NOCASE);
INSERT INTO Customers VALUES
 ('ALFKI', 'Alfreds Futterkiste', 'Maria Anders', 'Berlin', 'Germany', '030-0074321'),
 ('ANATR', 'Ana Trujillo Emparedados y helados', 'Ana Trujillo', 'Mexico D.F.', 'Mexico', '(5) 555-4729'),
 ('CENTC', 'Centro comercial Moctezuma', 'Francisco Chang', 'Mexico D.F.', 'Mexico', '(5) 555-3392'),
 ('CHOPS', 'Chop-suey Chinese', 'Yang Wang', 'Bern', 'Switzerland', '0452-076545'),
 ('EASTC', 'Eastern Connection', 'Ann Devon', 'London', 'UK', '(171) 555-0297'),
 ('ERNSH', 'Ernst Handel', 'Roland Mendel', 'Graz', 'Austria', '7675-3425'),
 ('HANAR', 'Hanari Carnes', 'Mario Pontes', 'Rio de Janeiro', 'Brazil', '(21) 555-0091'),
 ('HILAA', 'HILARION-Abastos', 'Carlos Hernandez', 'San Cristobal', 'Venezuela', '(5) 555-1340'),
 ('LAUGB', 'Laughing Bacchus Wine Cellars', 'Yoshi Tannamuri', 'Vancouver', 'Canada', '(604) 555-3392'),
 ('OLDWO', 'Old World Delicatessen', 'Rene Phillips', 'Anchorage', 'USA', '(907) 555-7584'),
 ('OTTIK', 'Ottilies Kaseladen', 'Henriette Pfalzheim', 'Koln', 'Germany', '0221-0644327'),
 ('QUEDE', 'Que Delicia', 'Bernardo Batista', 'Rio de Janeiro', 'Brazil', '(21) 555-4252'),
 ('RATTC', 'Rattlesnake Canyon Grocery', 'Paula Wilson', 'Albuquerque', 'USA', '(505) 555-5939'),
 ('RICSU', 'Richter Supermarkt', 'Michael Holz', 'Geneve', 'Switzerland', '0897-034214'),
 ('SUPRD', 'Supremes delices', 'Pascale Cartrain', 'Charleroi', 'Belgium', '(071) 23 67 22 20'),
 ('TOMSP', 'Toms Spezialitaten', 'Karin Josephs', 'Munster', 'Germany', '0251-031259'),
 ('VICTE', 'Victuailles en stock', 'Mary Saveley', 'Lyon', 'France', '78.32.54.86'),
 ('VINET', 'Vins et alcools Chevalier', 'Paul Henriot', 'Reims', 'France', '26.47.15.10'),
 ('WELLI', 'Wellington Importadora', 'Paula Parente', 'Resende', 'Brazil', '(14) 555-8122');

-- Photo names the picture file in the Office samples folder.
CREATE TABLE Employees (EmployeeID INT PRIMARY KEY, LastName VARCHAR(20) COLLATE NOCASE NOT NULL, FirstName VARCHAR(10) COLLATE NOCASE NOT NULL, Title VARCHAR(30) COLLATE NOCASE, HomePhone VARCHAR(24) COLLATE NOCASE, Photo VARCHAR(255) COLLATE NOCASE);
INSERT INTO Employees VALUES
 (1, 'Davolio', 'Nancy', 'Sales Representative', '(206) 555-9857', 'EmpID1.bmp'),
 (2, 'Fuller', 'Andrew', 'Vice President, Sales', '(206) 555-9482', 'EmpID2.bmp'),
 (3, 'Leverling', 'Janet', 'Sales Representative', '(206) 555-3412', 'EmpID3.bmp'),
 (4, 'Peacock', 'Margaret', 'Sales Representative', '(206) 555-8122', 'EmpID4.bmp'),
 (5, 'Buchanan', 'Steven', 'Sales Manager', '(71) 555-4848', 'EmpID5.bmp'),
 (6, 'Suyama', 'Michael', 'Sales Representative', '(71) 555-7773', 'EmpID6.bmp'),
 (7, 'King', 'Robert', 'Sales Representative', '(71) 555-5598', 'EmpID7.bmp'),
 (8, 'Callahan', 'Laura', 'Inside Sales Coordinator', '(206) 555-1189', 'EmpID8.bmp'),
 (9, 'Dodsworth', 'Anne', 'Sales Representative', '(71) 555-4444', 'EmpID9.bmp');

CREATE TABLE Shippers (ShipperID INT PRIMARY KEY, CompanyName VARCHAR(40) COLLATE NOCASE NOT NULL, Phone VARCHAR(24) COLLATE NOCASE);
INSERT INTO Shippers VALUES (1, 'Speedy Express', '(503) 555-9831'), (2, 'United Package', '(503) 555-3199'), (3, 'Federal Shipping', '(503) 555-9931');

CREATE TABLE VBDotNetShippers (ShipperID INTEGER PRIMARY KEY, CompanyName VARCHAR(40) COLLATE NOCASE NOT NULL, Phone VARCHAR(24) COLLATE NOCASE);
INSERT INTO VBDotNetShippers SELECT * FROM Shippers;

CREATE TABLE Products (ProductID INT PRIMARY KEY, ProductName VARCHAR(40) COLLATE NOCASE NOT NULL, CategoryID INT REFERENCES Categories, QuantityPerUnit VARCHAR(20) COLLATE NOCASE, UnitPrice CURRENCY, UnitsInStock SMALLINT, Discontinued YESNO);
INSERT INTO Products VALUES
 (2, 'Chang', 1, '24 - 12 oz bottles', 19, 17, 0),
 (5, 'Chef Anton''s Gumbo Mix', 2, '36 boxes', 21.35, 0, 1),
 (7, 'Uncle Bob''s Organic Dried Pears', 7, '12 - 1 lb pkgs.', 30, 15, 0),
 (11, 'Queso Cabrales', 4, '1 kg pkg.', 21, 22, 0),
 (13, 'Konbu', 8, '2 kg box', 6, 24, 0),
 (14, 'Tofu', 7, '40 - 100 g pkgs.', 23.25, 35, 0),
 (16, 'Pavlova', 3, '32 - 500 g boxes', 17.45, 29, 0),
 (20, 'Sir Rodney''s Marmalade', 3, '30 gift boxes', 81, 40, 0),
 (21, 'Sir Rodney''s Scones', 3, '24 pkgs. x 4 pieces', 10, 3, 0),
 (22, 'Gustaf''s Knackebrod', 5, '24 - 500 g pkgs.', 21, 104, 0),
 (23, 'Tunnbrod', 5, '12 - 250 g pkgs.', 9, 61, 0),
 (24, 'Guarana Fantastica', 1, '12 - 355 ml cans', 4.5, 20, 1),
 (25, 'NuNuCa Nuss-Nougat-Creme', 3, '20 - 450 g glasses', 14, 76, 0),
 (27, 'Schoggi Schokolade', 3, '100 - 100 g pieces', 43.9, 49, 0),
 (29, 'Thuringer Rostbratwurst', 6, '50 bags x 30 sausgs.', 123.79, 0, 1),
 (30, 'Nord-Ost Matjeshering', 8, '10 - 200 g glasses', 25.89, 10, 0),
 (31, 'Gorgonzola Telino', 4, '12 - 100 g pkgs', 12.5, 0, 0),
 (32, 'Mascarpone Fabioli', 4, '24 - 200 g pkgs.', 32, 9, 0),
 (33, 'Geitost', 4, '500 g', 2.5, 112, 0),
 (35, 'Steeleye Stout', 1, '24 - 12 oz bottles', 18, 20, 0),
 (36, 'Inlagd Sill', 8, '24 - 250 g jars', 19, 112, 0),
 (37, 'Gravad lax', 8, '12 - 500 g pkgs.', 26, 11, 0),
 (39, 'Chartreuse verte', 1, '750 cc per bottle', 18, 69, 0),
 (41, 'Jack''s New England Clam Chowder', 8, '12 - 12 oz cans', 9.65, 85, 0),
 (42, 'Singaporean Hokkien Fried Mee', 5, '32 - 1 kg pkgs.', 14, 26, 1),
 (48, 'Chocolade', 3, '10 pkgs.', 12.75, 15, 0),
 (49, 'Maxilaku', 3, '24 - 50 g pkgs.', 20, 10, 0),
 (51, 'Manjimup Dried Apples', 7, '50 - 300 g pkgs.', 53, 20, 0),
 (52, 'Filo Mix', 5, '16 - 2 kg boxes', 7, 38, 0),
 (53, 'Perth Pasties', 6, '48 pieces', 32.8, 0, 1),
 (55, 'Pate chinois', 6, '24 boxes x 2 pies', 24, 115, 0),
 (56, 'Gnocchi di nonna Alice', 5, '24 - 250 g pkgs.', 38, 21, 0),
 (57, 'Ravioli Angelo', 5, '24 - 250 g pkgs.', 19.5, 36, 0),
 (59, 'Raclette Courdavault', 4, '5 kg pkg.', 55, 79, 0),
 (60, 'Camembert Pierrot', 4, '15 - 300 g rounds', 34, 19, 0),
 (62, 'Tarte au sucre', 3, '48 pies', 49.3, 17, 0),
 (63, 'Vegie-spread', 2, '15 - 625 g jars', 43.9, 24, 0),
 (65, 'Louisiana Fiery Hot Pepper Sauce', 2, '32 - 8 oz bottles', 21.05, 76, 0),
 (70, 'Outback Lager', 1, '24 - 355 ml bottles', 15, 15, 0),
 (71, 'Flotemysost', 4, '10 - 500 g pkgs.', 21.5, 26, 0),
 (72, 'Mozzarella di Giovanni', 4, '24 - 200 g pkgs.', 34.8, 14, 0),
 (74, 'Longlife Tofu', 7, '5 kg pkg.', 10, 4, 0),
 (76, 'Lakkalikoori', 1, '500 ml', 18, 57, 0),
 (77, 'Original Frankfurter grune Sosse', 2, '12 boxes', 13, 32, 0);

CREATE TABLE Orders (OrderID INTEGER PRIMARY KEY, CustomerID VARCHAR(5) COLLATE NOCASE REFERENCES Customers, EmployeeID INT REFERENCES Employees, OrderDate DATETIME, RequiredDate DATETIME, ShippedDate DATETIME, ShipVia INT REFERENCES Shippers, Freight CURRENCY, ShipName VARCHAR(40) COLLATE NOCASE, ShipCity VARCHAR(15) COLLATE NOCASE, ShipCountry VARCHAR(15) COLLATE NOCASE);
INSERT INTO Orders VALUES
 (10248, 'VINET', 5, '1996-07-04 00:00:00', '1996-08-01 00:00:00', '1996-07-16 00:00:00', 3, 32.38, 'Vins et alcools Chevalier', 'Reims', 'France'),
 (10249, 'TOMSP', 6, '1996-07-05 00:00:00', '1996-08-16 00:00:00', '1996-07-10 00:00:00', 1, 11.61, 'Toms Spezialitaten', 'Munster', 'Germany'),
 (10250, 'HANAR', 4, '1996-07-08 00:00:00', '1996-08-05 00:00:00', '1996-07-12 00:00:00', 2, 65.83, 'Hanari Carnes', 'Rio de Janeiro', 'Brazil'),
 (10251, 'VICTE', 3, '1996-07-08 00:00:00', '1996-08-05 00:00:00', '1996-07-15 00:00:00', 1, 41.34, 'Victuailles en stock', 'Lyon', 'France'),
 (10252, 'SUPRD', 4, '1996-07-09 00:00:00', '1996-08-06 00:00:00', '1996-07-11 00:00:00', 2, 51.3, 'Supremes delices', 'Charleroi', 'Belgium'),
 (10253, 'HANAR', 3, '1996-07-10 00:00:00', '1996-07-24 00:00:00', '1996-07-16 00:00:00', 2, 58.17, 'Hanari Carnes', 'Rio de Janeiro', 'Brazil'),
 (10254, 'CHOPS', 5, '1996-07-11 00:00:00', '1996-08-08 00:00:00', '1996-07-23 00:00:00', 2, 22.98, 'Chop-suey Chinese', 'Bern', 'Switzerland'),
 (10255, 'RICSU', 9, '1996-07-12 00:00:00', '1996-08-09 00:00:00', '1996-07-15 00:00:00', 3, 148.33, 'Richter Supermarkt', 'Geneve', 'Switzerland'),
 (10256, 'WELLI', 3, '1996-07-15 00:00:00', '1996-08-12 00:00:00', '1996-07-17 00:00:00', 2, 13.97, 'Wellington Importadora', 'Resende', 'Brazil'),
 (10257, 'HILAA', 4, '1996-07-16 00:00:00', '1996-08-13 00:00:00', '1996-07-22 00:00:00', 3, 81.91, 'HILARION-Abastos', 'San Cristobal', 'Venezuela'),
 (10258, 'ERNSH', 1, '1996-07-17 00:00:00', '1996-08-14 00:00:00', '1996-07-23 00:00:00', 1, 140.51, 'Ernst Handel', 'Graz', 'Austria'),
 (10259, 'CENTC', 4, '1996-07-18 00:00:00', '1996-08-15 00:00:00', '1996-07-25 00:00:00', 3, 3.25, 'Centro comercial Moctezuma', 'Mexico D.F.', 'Mexico'),
 (10260, 'OTTIK', 4, '1996-07-19 00:00:00', '1996-08-16 00:00:00', '1996-07-29 00:00:00', 1, 55.09, 'Ottilies Kaseladen', 'Koln', 'Germany'),
 (10261, 'QUEDE', 4, '1996-07-19 00:00:00', '1996-08-16 00:00:00', '1996-07-30 00:00:00', 2, 3.05, 'Que Delicia', 'Rio de Janeiro', 'Brazil'),
 (10262, 'RATTC', 8, '1996-07-22 00:00:00', '1996-08-19 00:00:00', '1996-07-25 00:00:00', 3, 48.29, 'Rattlesnake Canyon Grocery', 'Albuquerque', 'USA'),
 (10400, 'EASTC', 1, '1997-01-01 00:00:00', '1997-01-29 00:00:00', '1997-01-16 00:00:00', 3, 83.93, 'Eastern Connection', 'London', 'UK'),
 (10401, 'RATTC', 1, '1997-01-01 00:00:00', '1997-01-29 00:00:00', '1997-01-10 00:00:00', 1, 12.51, 'Rattlesnake Canyon Grocery', 'Albuquerque', 'USA'),
 (10402, 'ERNSH', 8, '1997-01-02 00:00:00', '1997-02-13 00:00:00', '1997-01-10 00:00:00', 2, 67.88, 'Ernst Handel', 'Graz', 'Austria'),
 (10403, 'ERNSH', 4, '1997-01-03 00:00:00', '1997-01-31 00:00:00', '1997-01-09 00:00:00', 3, 73.79, 'Ernst Handel', 'Graz', 'Austria'),
 (10808, 'OLDWO', 2, '1998-01-01 00:00:00', '1998-01-29 00:00:00', '1998-01-09 00:00:00', 3, 45.53, 'Old World Delicatessen', 'Anchorage', 'USA'),
 (10809, 'WELLI', 7, '1998-01-01 00:00:00', '1998-01-29 00:00:00', '1998-01-07 00:00:00', 1, 4.87, 'Wellington Importadora', 'Resende', 'Brazil'),
 (10810, 'LAUGB', 2, '1998-01-01 00:00:00', '1998-01-29 00:00:00', '1998-01-07 00:00:00', 3, 4.33, 'Laughing Bacchus Wine Cellars', 'Vancouver', 'Canada');

-- Columns in this order: the parts read UnitPrice, Quantity and Discount as columns 2, 3 and 4.
-- OrderID INTEGER, as in Orders (Int64 both), so a relation can join them.
CREATE TABLE [Order Details] (OrderID INTEGER NOT NULL REFERENCES Orders, ProductID INT NOT NULL REFERENCES Products, UnitPrice CURRENCY NOT NULL, Quantity SMALLINT NOT NULL, Discount REAL NOT NULL, PRIMARY KEY (OrderID, ProductID));
INSERT INTO [Order Details] VALUES
 (10248, 11, 14, 12, 0), (10248, 42, 9.8, 10, 0), (10248, 72, 34.8, 5, 0),
 (10249, 14, 18.6, 9, 0), (10249, 51, 42.4, 40, 0),
 (10250, 41, 7.7, 10, 0), (10250, 51, 42.4, 35, 0.15), (10250, 65, 16.8, 15, 0.15),
 (10251, 22, 16.8, 6, 0.05), (10251, 57, 15.6, 15, 0.05), (10251, 65, 16.8, 20, 0),
 (10252, 20, 64.8, 40, 0.05), (10252, 33, 2, 25, 0.05), (10252, 60, 27.2, 40, 0),
 (10253, 31, 10, 20, 0), (10253, 39, 14.4, 42, 0), (10253, 49, 16, 40, 0),
 (10254, 24, 3.6, 15, 0.15), (10254, 55, 19.2, 21, 0.15), (10254, 74, 8, 21, 0),
 (10255, 2, 15.2, 20, 0), (10255, 16, 13.9, 35, 0), (10255, 36, 15.2, 25, 0), (10255, 59, 44, 30, 0),
 (10256, 53, 26.2, 15, 0), (10256, 77, 10.4, 12, 0),
 (10257, 27, 35.1, 25, 0), (10257, 39, 14.4, 6, 0), (10257, 77, 10.4, 15, 0),
 (10258, 2, 15.2, 50, 0.2), (10258, 5, 17, 65, 0.2), (10258, 32, 25.6, 6, 0.2),
 (10259, 21, 8, 10, 0), (10259, 37, 20.8, 1, 0),
 (10260, 41, 7.7, 16, 0.25), (10260, 57, 15.6, 50, 0), (10260, 62, 39.4, 15, 0.25), (10260, 70, 12, 21, 0.25),
 (10261, 21, 8, 20, 0), (10261, 35, 14.4, 20, 0),
 (10262, 5, 17, 12, 0.2), (10262, 7, 24, 15, 0), (10262, 56, 30.4, 2, 0),
 (10400, 29, 99, 21, 0), (10400, 35, 14.4, 35, 0), (10400, 49, 16, 12, 0),
 (10401, 30, 20.7, 18, 0), (10401, 56, 30.4, 70, 0), (10401, 65, 16.8, 20, 0), (10401, 71, 17.2, 60, 0),
 (10402, 23, 7.2, 60, 0), (10402, 63, 35.1, 65, 0),
 (10403, 16, 13.9, 21, 0.15), (10403, 48, 10.2, 70, 0.15),
 (10808, 56, 38, 20, 0.15), (10808, 76, 18, 50, 0.15),
 (10809, 52, 7, 20, 0),
 (10810, 13, 6, 7, 0), (10810, 25, 14, 5, 0), (10810, 70, 15, 5, 0);

-- Each product's sales for the orders of one year, by category.
CREATE VIEW [Sales by Category] AS
 SELECT Categories.CategoryID, Categories.CategoryName, Products.ProductName,
  ROUND(SUM([Order Details].UnitPrice * [Order Details].Quantity * (1 - [Order Details].Discount)), 2) AS ProductSales
 FROM Categories INNER JOIN Products ON Categories.CategoryID = Products.CategoryID
  INNER JOIN [Order Details] ON Products.ProductID = [Order Details].ProductID
  INNER JOIN Orders ON [Order Details].OrderID = Orders.OrderID
 WHERE Orders.OrderDate BETWEEN '1997-01-01' AND '1997-12-31 23:59:59'
 GROUP BY Categories.CategoryID, Categories.CategoryName, Products.ProductName;
CREATE VIEW [Sales by Category 1998] AS
 SELECT Categories.CategoryID, Categories.CategoryName, Products.ProductName,
  ROUND(SUM([Order Details].UnitPrice * [Order Details].Quantity * (1 - [Order Details].Discount)), 2) AS ProductSales
 FROM Categories INNER JOIN Products ON Categories.CategoryID = Products.CategoryID
  INNER JOIN [Order Details] ON Products.ProductID = [Order Details].ProductID
  INNER JOIN Orders ON [Order Details].OrderID = Orders.OrderID
 WHERE Orders.OrderDate BETWEEN '1998-01-01' AND '1998-12-31 23:59:59'
 GROUP BY Categories.CategoryID, Categories.CategoryName, Products.ProductName;
