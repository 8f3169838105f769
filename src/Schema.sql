-- Wellaria database. Each table's key is its first column; flags and counters default to 0.
CREATE TABLE Clinic (ID INTEGER PRIMARY KEY, CustID INTEGER, ClinicName TEXT, AddressOne TEXT, AddressTwo TEXT, City TEXT, State TEXT, Zip TEXT, Phone TEXT, PharmacyLic TEXT, NPI TEXT, NCPDP TEXT);
CREATE TABLE Settings (ID INTEGER PRIMARY KEY, PrintLabels INTEGER DEFAULT 0, PrintReceiptLabel INTEGER DEFAULT 0, PrintReceiptFP INTEGER DEFAULT 0, LabelPrinter TEXT);
CREATE TABLE FTPInfo (ID INTEGER PRIMARY KEY, BRP_FTP_Server TEXT, PMP_FTP_Server TEXT, PMP_FTP_Username TEXT, PMP_FTP_Password TEXT);
CREATE TABLE Doctors (ID INTEGER PRIMARY KEY, FirstName TEXT, LastName TEXT, LicCategory TEXT, DEA TEXT, MedicalLicNumber TEXT, Active INTEGER DEFAULT 0, DefaultDoctor INTEGER DEFAULT 0);
CREATE TABLE Clerks (ID INTEGER PRIMARY KEY, FirstName TEXT, LastName TEXT, Password TEXT);
CREATE TABLE Patients (PatID INTEGER PRIMARY KEY, PatBarcode TEXT, FirstName TEXT, LastName TEXT, DOB TEXT, Gender TEXT, AddressOne TEXT, AddressTwo TEXT, City TEXT, State TEXT, Zip TEXT, Phone TEXT);
CREATE TABLE Inventory (ID INTEGER PRIMARY KEY, Barcode TEXT, ItemCode TEXT, Size TEXT, GenericName TEXT, BrandName TEXT, NDC TEXT, MNDC TEXT, LotNumber TEXT, ExpDate TEXT, Manuf TEXT, Qty INTEGER DEFAULT 0, QtyReceived INTEGER DEFAULT 0, OrderNumber TEXT, DateReceived TEXT, ReceivingClerk TEXT, Recalled INTEGER DEFAULT 0, Schedule INTEGER DEFAULT 0, DefaultSig TEXT);
CREATE TABLE InvoiceTemp (ID INTEGER PRIMARY KEY, BarCode TEXT, Item TEXT, Size TEXT, OurLot TEXT, LineNumber INTEGER, OrderNumber TEXT, Qty INTEGER DEFAULT 0, OurNDC TEXT, ManufNDC TEXT, ManufLot TEXT, Manuf TEXT, Generic TEXT, Brand TEXT, ExpDate TEXT, Box INTEGER, CustNO INTEGER, CustName TEXT);
CREATE TABLE Dispense (DispenseID INTEGER PRIMARY KEY, DispenseDate TEXT, DispenseTime TEXT, DoctorID INTEGER, ClerkID INTEGER, PatientID INTEGER, Barcode TEXT, Sig1 TEXT, DaysSupply NUMERIC, RefillNumber INTEGER DEFAULT 0, TotalRefills INTEGER DEFAULT 0, PMP INTEGER DEFAULT 0, ICD TEXT, Completed INTEGER DEFAULT 0, PMP_Submitted INTEGER DEFAULT 0, PMP_FileName TEXT, PMP_DateSubmitted TEXT);
CREATE TABLE Sigs (SigCode TEXT PRIMARY KEY, SigText TEXT, PerDay INTEGER DEFAULT 0);
CREATE TABLE VoidLog (ID INTEGER PRIMARY KEY, Clerk INTEGER, Patient INTEGER, DrugBarcode TEXT, Reason TEXT, VoidDate TEXT);
