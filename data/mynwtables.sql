-- MyNWTables.mdb: the user's own copy of two Northwind tables, secured by the MyNWTables.mdw
-- workgroup.
CREATE TABLE Categories (CategoryID INT PRIMARY KEY, CategoryName VARCHAR(15) COLLATE NOCASE NOT NULL);
INSERT INTO Categories VALUES (1, 'Beverages'), (2, 'Condiments'), (3, 'Confections'), (4, 'Dairy Products'),
 (5, 'Grains/Cereals'), (6, 'Meat/Poultry'), (7, 'Produce'), (8, 'Seafood');
CREATE TABLE Customers (CustomerID VARCHAR(5) COLLATE NOCASE PRIMARY KEY, CompanyName VARCHAR(40) COLLATE NOCASE NOT NULL);
INSERT INTO Customers VALUES ('ALFKI', 'Alfreds Futterkiste'), ('ANATR', 'Ana Trujillo Emparedados y helados'),
 ('ANTON', 'Antonio Moreno Taqueria');
