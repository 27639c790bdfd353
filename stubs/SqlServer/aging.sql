-- The SQL Server stand-in's database: supplier (S) and customer (C) documents, and the bodies of
-- the two aging listings that the form's default queries call. A body reads the call's arguments
-- by position as @p1, @p2, ...
CREATE TABLE Documents (Party TEXT, Code TEXT, Name TEXT, Branch TEXT, DocNo TEXT, DocDate TEXT, Outstanding DOUBLE);
INSERT INTO Documents VALUES
    ('S', 'S001', 'Northwind Paper', 'HQ', 'PI-1001', '2024-07-20', 1250.00),
    ('S', 'S001', 'Northwind Paper', 'HQ', 'PI-0950', '2024-05-15', 830.50),
    ('S', 'S002', 'Harbour Timber', 'HQ', 'PI-0871', '2024-02-01', 4200.00),
    ('S', 'S002', 'Harbour Timber', 'KL', 'PI-0902', '2024-06-10', 615.25),
    ('S', 'S003', 'Coastal Freight', 'HQ', 'PI-1102', '2024-08-05', 300.00),
    ('S', 'S003', 'Coastal Freight', 'KL', 'PI-0700', '2023-12-28', 990.00),
    ('C', 'C001', 'Delta Retail', 'HQ', 'INV-2001', '2024-07-28', 560.00),
    ('C', 'C001', 'Delta Retail', 'HQ', 'INV-1870', '2024-04-30', 1480.75),
    ('C', 'C002', 'Evergreen Foods', 'HQ', 'INV-1622', '2023-11-15', 2975.00),
    ('C', 'C002', 'Evergreen Foods', 'KL', 'INV-1950', '2024-06-25', 410.00),
    ('C', 'C003', 'Summit Hardware', 'HQ', 'INV-2104', '2024-08-12', 720.00),
    ('C', 'C003', 'Summit Hardware', 'HQ', 'INV-1755', '2024-03-05', 96.40);
CREATE TABLE Procedures (Name TEXT PRIMARY KEY COLLATE NOCASE, Body TEXT);
INSERT INTO Procedures VALUES
    ('pfims71810SupAgingListing', 'SELECT Code AS SupplierCode, Name AS SupplierName, Branch, DocNo, DocDate, Outstanding,
        CAST(julianday(@p7) - julianday(DocDate) AS INTEGER) AS AgeDays
        FROM Documents WHERE Party = ''S'' AND Branch = @p8 AND DocDate <= @p7 ORDER BY Code, DocDate'),
    ('pfims71780CusAgingListing', 'SELECT Code AS CustomerCode, Name AS CustomerName, Branch, DocNo, DocDate, Outstanding,
        CAST(julianday(@p11) - julianday(DocDate) AS INTEGER) AS AgeDays
        FROM Documents WHERE Party = ''C'' AND Branch = @p12 AND DocDate <= @p11 ORDER BY Code, DocDate');
