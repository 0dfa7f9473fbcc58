-- The ward patient search's database: the plainest schema its queries need and a demo data set.
-- Demo sign-in: user NURSE1, hospital H01, nursing stations NS01 and NS02.
CREATE TABLE HospitalSettings (WebImagePath TEXT NOT NULL);
CREATE TABLE Salutation (SalutationCode TEXT PRIMARY KEY, Salutation TEXT NOT NULL);
CREATE TABLE Doctor (DoCode TEXT PRIMARY KEY, DoName TEXT NOT NULL);
CREATE TABLE UserDoctor (UserCode TEXT NOT NULL, HoCode TEXT NOT NULL, DoCode TEXT NOT NULL REFERENCES Doctor);
CREATE TABLE NursingStation (NsCode TEXT PRIMARY KEY, NsAlias TEXT NOT NULL);
CREATE TABLE Patient (
    PtNo TEXT PRIMARY KEY,
    SalutationCode TEXT REFERENCES Salutation,
    PtFullName TEXT NOT NULL,
    PtAddress TEXT,
    PtDOB DATETIME,
    PtSex TEXT,
    PtMobile TEXT,
    PtResidenceNo TEXT,
    PtNationality TEXT,
    PtPhoto TEXT,
    PtRegDate DATETIME NOT NULL,
    PtPrecautionAlert TEXT NOT NULL DEFAULT 'N',
    PtType TEXT NOT NULL DEFAULT 'GN');
CREATE TABLE Admission (
    IpNo TEXT PRIMARY KEY,
    PtNo TEXT NOT NULL REFERENCES Patient,
    DoCode TEXT REFERENCES Doctor,
    OU_CODE TEXT,
    NsCode TEXT REFERENCES NursingStation,
    BedNo TEXT,
    RoomOccupBy TEXT,
    IpdDate DATETIME NOT NULL,
    DischargeDate DATETIME);
-- Every admission, and a row for each patient never admitted that carries the registration date
-- as its admission date, so that every row the search lists has one.
CREATE VIEW PatientVisit AS
    SELECT PtNo, IpNo, DoCode, OU_CODE, NsCode, BedNo, RoomOccupBy, IpdDate, DischargeDate FROM Admission
    UNION ALL
    SELECT PtNo, NULL, NULL, NULL, NULL, NULL, NULL, PtRegDate, NULL FROM Patient WHERE PtNo NOT IN (SELECT PtNo FROM Admission);

INSERT INTO HospitalSettings VALUES ('/Img');
INSERT INTO Salutation VALUES ('MR', 'Mr.'), ('MRS', 'Mrs.'), ('MS', 'Ms.'), ('DR', 'Dr.'), ('MST', 'Master');
INSERT INTO Doctor VALUES ('D001', 'Dr. Anil Kumar'), ('D002', 'Dr. Sara Thomas'), ('D003', 'Dr. John Mathew');
INSERT INTO UserDoctor VALUES ('NURSE1', 'H01', 'D002'), ('NURSE1', 'H01', 'D001');
INSERT INTO NursingStation VALUES ('NS01', 'Ward 1 East'), ('NS02', 'Ward 2 West');
INSERT INTO Patient (PtNo, SalutationCode, PtFullName, PtAddress, PtDOB, PtSex, PtMobile, PtResidenceNo, PtNationality, PtPhoto, PtRegDate, PtPrecautionAlert, PtType) VALUES
    ('P000001', 'MR', 'John Smith', '12 Palm Street, Dubai', '1980-03-05 00:00:00', 'M', '+971501110001', '042001001', 'Indian', NULL, '2020-01-10 09:00:00', 'N', 'GN'),
    ('P000002', 'MRS', 'Mary O''Brien', '4 Lake Road, Sharjah', '1975-07-12 00:00:00', 'F', '+971501110002', '065002002', 'Irish', NULL, '2021-02-11 10:30:00', 'Y', 'GN'),
    ('P000003', 'MR', 'Ahmed Ali', '7 Creek Lane, Dubai', '1990-11-23 00:00:00', 'M', '+971501110003', '042003003', 'Emirati', 'P000003.png', '2019-05-02 08:15:00', 'N', 'VI'),
    ('P000004', 'MS', 'Fatima Noor', '21 Garden Avenue, Ajman', '1988-01-30 00:00:00', 'F', '+971501110004', '067004004', 'Emirati', NULL, '2022-03-14 11:45:00', 'N', 'VV'),
    ('P000005', 'DR', 'Ravi Menon', '3 Hill View, Dubai', '1965-09-09 00:00:00', 'M', '+971501110005', '042005005', 'Indian', NULL, '2018-07-21 16:20:00', 'N', 'GN'),
    ('P000006', 'MST', 'Adam Lee', '9 Bay Street, Dubai', '2015-06-18 00:00:00', 'M', '+971501110006', '042006006', 'British', NULL, '2023-08-01 13:00:00', 'N', 'GN'),
    ('P000007', 'MRS', 'Lakshmi Nair', '15 Market Road, Sharjah', '1958-12-02 00:00:00', 'F', '+971501110007', '065007007', 'Indian', NULL, '2017-04-05 07:50:00', 'N', 'GN'),
    ('P000008', 'MR', 'Peter Brown', '30 Harbour Road, Dubai', '1970-04-14 00:00:00', 'M', '+971501110008', '042008008', 'British', NULL, '2016-10-19 12:10:00', 'N', 'GN'),
    ('P000009', 'MS', 'Anna Joseph', '5 Rose Street, Dubai', '1995-08-27 00:00:00', 'F', '+971501110009', '042009009', 'Indian', NULL, '2024-05-06 15:35:00', 'N', 'GN');
INSERT INTO Admission (IpNo, PtNo, DoCode, OU_CODE, NsCode, BedNo, RoomOccupBy, IpdDate, DischargeDate) VALUES
    ('IP0001', 'P000001', 'D001', 'OU01', 'NS01', 'B101', 'Patient', '2026-12-01 14:05:09', NULL),
    ('IP0002', 'P000002', 'D002', 'OU01', 'NS01', 'B102', 'Patient', '2026-12-02 09:30:00', NULL),
    ('IP0003', 'P000003', 'D001', 'OU02', 'NS02', 'B201', 'Patient', '2026-12-03 18:45:00', NULL),
    ('IP0004', 'P000004', 'D003', 'OU02', 'NS02', 'B202', 'Attendant', '2026-12-04 07:10:00', NULL),
    ('IP0005', 'P000005', 'D002', 'OU01', 'NS01', 'B103', 'Patient', '2026-12-05 11:00:00', NULL),
    ('IP0006', 'P000006', 'D003', 'OU02', 'NS02', 'B203', 'Mother', '2026-12-06 16:25:00', NULL),
    ('IP0007', 'P000007', 'D001', 'OU01', 'NS01', 'B104', 'Patient', '2026-12-07 20:40:00', NULL),
    ('IP0008', 'P000008', 'D002', 'OU01', 'NS01', 'B105', 'Patient', '2026-10-01 10:00:00', '2026-10-09 12:00:00');
