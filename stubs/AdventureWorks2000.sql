-- The database AdventureWorks2000 of the SQL Server stand-in, as far as the jobs use it.
CREATE TABLE contact (ContactID int PRIMARY KEY, Title nvarchar(8), FirstName nvarchar(50), LastName nvarchar(50), EmailPromotion int, rowguid uniqueidentifier);
INSERT INTO contact VALUES
 (1, 'Herr', 'Anton', 'Berger', 0, '6f1c3a52-0b7e-4c1a-9d6e-2a7f1b3c4d01'),
 (2, 'Frau', 'Berta', 'Krause', 1, '0c9e8d41-5a2b-4e7f-8c3d-1b2a3c4d5e02'),
 (3, 'Frau', 'Clara', 'Hofmann', 2, 'a4b5c6d7-e8f9-4a0b-9c1d-2e3f4a5b6c03'),
 (4, 'Herr', 'Dieter', 'Lange', 0, '9d8c7b6a-5f4e-4d3c-8b2a-1f0e9d8c7b04');
