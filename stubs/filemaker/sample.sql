-- Sample data of the FileMaker stand-in: two related tables, and the FileMaker_Tables catalog
-- that FileMaker's ODBC driver offers, here a view over SQLite's own list of tables.
CREATE TABLE Customers (CustomerID INTEGER PRIMARY KEY, Name TEXT, City TEXT);
CREATE TABLE Orders (OrderID INTEGER PRIMARY KEY, CustomerID INTEGER REFERENCES Customers (CustomerID), Product TEXT, Amount REAL);
INSERT INTO Customers VALUES (1, 'Ann Smith', 'Leeds'), (2, 'Bob Jones', 'York'), (3, 'Cy Brown', 'Hull');
INSERT INTO Orders VALUES (10, 1, 'Pens', 12.5), (11, 1, 'Paper', 4.25), (12, 2, 'Ink', 30), (13, 3, 'Desk', 120);
CREATE VIEW FileMaker_Tables AS SELECT name AS TableName FROM sqlite_master WHERE type = 'table';
