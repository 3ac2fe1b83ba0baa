CREATE TABLE Customers (
    cust_pk INTEGER PRIMARY KEY,
    cust_Company TEXT,
    cust_Prefix TEXT,
    cust_FirstName TEXT,
    cust_MiddleName TEXT,
    cust_LastName TEXT,
    cust_Suffix TEXT,
    cust_Address1 TEXT,
    cust_Address2 TEXT,
    cust_City TEXT,
    cust_State TEXT,
    cust_Postal TEXT,
    cust_Country TEXT,
    cust_Email TEXT,
    cust_PhoneDay TEXT,
    cust_PhoneDayType INTEGER,
    cust_PhoneNight TEXT,
    cust_PhoneNightType INTEGER,
    cust_Created DATETIME,
    cust_Version INTEGER
);
INSERT INTO Customers VALUES (1, 'Harbor Freight Lines', 'Ms.', 'Ann', 'L', 'Baker', '', '12 Quay Street', '', 'Portland', 'OR', '97201', 'USA', 'ann@harbor.example', '503-555-0101', 1, '503-555-0102', 2, '2024-03-01 09:30:00', 1);
INSERT INTO Customers VALUES (2, 'Greenfield Farms', 'Mr.', 'Carl', '', 'Diaz', 'Jr.', '400 County Road 9', 'Barn 2', 'Ames', 'IA', '50010', 'USA', 'carl@greenfield.example', '515-555-0110', 1, '515-555-0111', 3, '2024-05-17 14:00:00', 1);
INSERT INTO Customers VALUES (3, 'Northgate Books', 'Dr.', 'Eve', 'M', 'Foster', '', '7 Mill Lane', '', 'Leeds', 'West Yorkshire', 'LS1 4AP', 'UK', 'eve@northgate.example', '0113 496 0000', 2, '0113 496 0001', 2, '2025-01-08 11:15:00', 2);
