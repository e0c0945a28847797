-- The clinic database (VetGate08.mdb): the tables and columns the program reads and writes,
-- then the least rows it needs to run: the lookup lists, the setup row and one administrator.
-- Build: sqlite3 VetGate08.mdb < VetGate08.sql

-- Staff. Designation 2 is not a doctor. Day off: day numbers joined by "|" (0 Saturday .. 6 Friday).
-- emp_appointment: slot length code (0 = 10, 1 = 15, 2 = 20, 3 = 30, 4 = 60 minutes).
CREATE TABLE EMPLOYEES (
  empId INTEGER PRIMARY KEY AUTOINCREMENT,
  emp_firstname TEXT COLLATE NOCASE,
  emp_lastname TEXT COLLATE NOCASE,
  emp_designation INTEGER,
  emp_dept INTEGER,
  emp_degree TEXT COLLATE NOCASE,
  emp_dayoff TEXT COLLATE NOCASE,
  emp_starttime TIME,
  emp_closetime TIME,
  emp_appointment INTEGER,
  emp_Break_from TIME,
  emp_Break_to TIME,
  Emp_StartDay INTEGER,
  emp_username TEXT COLLATE NOCASE,
  emp_password TEXT
);

-- Access rights of an employee (read as "emp Rights"); All_Doctors lists the employee ids whose
-- records the employee may see, joined by commas.
CREATE TABLE emp (
  empid INTEGER PRIMARY KEY,
  emp_clinicdata YESNO, emp_treatment YESNO, emp_staff YESNO, emp_insurance YESNO,
  emp_insuPrice YESNO, emp_expcategory YESNO, emp_referral YESNO, emp_supplier YESNO,
  emp_accesrigts YESNO, emp_patFile YESNO, emp_patMedical YESNO, emp_patPhoto YESNO,
  emp_Appointment YESNO, emp_Invoices YESNO, emp_expenses YESNO, emp_ProfitLoss YESNO,
  All_Doctors TEXT COLLATE NOCASE,
  emp_Search YESNO, emp_delete YESNO, emp_All YESNO,
  Right_Add YESNO, Right_Edit YESNO, Right_Search YESNO, Right_Delete YESNO
);

-- Discount allowed to a doctor on invoices; no row means no discount.
CREATE TABLE Rights (
  empId INTEGER PRIMARY KEY,
  emp_discount DOUBLE
);

CREATE TABLE DEPARTMENTS (
  deptId INTEGER PRIMARY KEY AUTOINCREMENT,
  dept_name TEXT COLLATE NOCASE
);

-- Doctors' holidays. ApplyTo: employee ids joined by commas. options: 1 the date range,
-- 2 the days of every month, 3 the days of every month from DateFrom on.
CREATE TABLE Holidays (
  options INTEGER,
  DateFrom DATE,
  DateTo DATE,
  ApplyTo TEXT COLLATE NOCASE
);

-- Setup: one row. The *_file_no columns hold the numbering kind (0 none, 1 manual,
-- 2 automatic, 3 automatic after the prefix).
CREATE TABLE Setup (
  setup_patient_file_no INTEGER,
  setup_patient_file_prefix TEXT COLLATE NOCASE,
  setup_invoice_file_no INTEGER,
  setup_invoice_file_prefix TEXT COLLATE NOCASE,
  setup_menu_file_no INTEGER,
  setup_menu_file_prefix TEXT COLLATE NOCASE,
  Setup_Tax1 DOUBLE,
  Setup_Tax2 DOUBLE,
  Setup_Tax_Type INTEGER,
  Setup_StartUp_Doc_App INTEGER,
  setup_logo TEXT COLLATE NOCASE
);

-- Owners (a person, Pet_Owner_SP = 0, or a company, Pet_Owner_SP = 1).
CREATE TABLE PATIENT_DETAILS (
  patientId INTEGER PRIMARY KEY AUTOINCREMENT,
  patient_regno TEXT COLLATE NOCASE,
  patient_title INTEGER,
  patient_firstname TEXT COLLATE NOCASE,
  patient_mi TEXT COLLATE NOCASE,
  patient_lastname TEXT COLLATE NOCASE,
  patient_dob DATE,
  patient_sex INTEGER,
  Patient_Marital INTEGER,
  patient_phone TEXT COLLATE NOCASE,
  patient_fax TEXT COLLATE NOCASE,
  patient_mobile TEXT COLLATE NOCASE,
  patient_email TEXT COLLATE NOCASE,
  patient_address1 TEXT COLLATE NOCASE,
  patient_zip TEXT COLLATE NOCASE,
  patient_city TEXT COLLATE NOCASE,
  patient_state TEXT COLLATE NOCASE,
  patient_country INTEGER,
  patient_nationality INTEGER,
  patient_doctor INTEGER,
  patient_group INTEGER,
  patient_insurance INTEGER,
  patient_insurance_no TEXT COLLATE NOCASE,
  patient_genitic INTEGER,
  patient_reference INTEGER,
  patient_medication TEXT COLLATE NOCASE,
  patinet_notes TEXT COLLATE NOCASE,
  patient_image TEXT COLLATE NOCASE,
  Patient_Blood TEXT COLLATE NOCASE,
  patient_entrydate DATE,
  patient_status INTEGER,
  Patient_Contact_name TEXT COLLATE NOCASE,
  Patient_Contact_Mobile TEXT COLLATE NOCASE,
  Patient_Contact_Email TEXT COLLATE NOCASE,
  Pet_Owner_SP INTEGER,
  Pet_Name TEXT COLLATE NOCASE
);

-- Animals. Pet_Disease: disease ids joined by commas.
CREATE TABLE Pet_Details (
  Pet_ID INTEGER PRIMARY KEY AUTOINCREMENT,
  Pet_Owner_Id INTEGER,
  Pet_Name TEXT COLLATE NOCASE,
  Pet_Number TEXT COLLATE NOCASE,
  Pet_File TEXT COLLATE NOCASE,
  Pet_SilcScreen TEXT COLLATE NOCASE,
  Pet_Doctor INTEGER,
  Pet_Ins_Co INTEGER,
  Pet_Ins_Number TEXT COLLATE NOCASE,
  Pet_Provider INTEGER,
  Type_Id INTEGER,
  Pet_Breed INTEGER,
  Pet_Sex INTEGER,
  Pet_Sex_Status INTEGER,
  Pet_DBO DATE,
  Pet_Disease TEXT COLLATE NOCASE,
  Pet_Iamage TEXT COLLATE NOCASE,
  Pet_Vaccination TEXT COLLATE NOCASE
);

CREATE TABLE patient_diseases (
  patientid INTEGER,
  diseaseid INTEGER,
  Owner_Id INTEGER
);

CREATE TABLE PatientRelation (
  RelID INTEGER,
  patientId INTEGER
);

CREATE TABLE TITLES (
  TitleId INTEGER PRIMARY KEY AUTOINCREMENT,
  Title TEXT COLLATE NOCASE
);

CREATE TABLE sex (
  sexid INTEGER PRIMARY KEY AUTOINCREMENT,
  sex TEXT COLLATE NOCASE
);

CREATE TABLE sex_Status (
  Status_Id INTEGER PRIMARY KEY AUTOINCREMENT,
  StatusName TEXT COLLATE NOCASE,
  SexId INTEGER
);

CREATE TABLE Marital_status (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  Marital TEXT COLLATE NOCASE
);

CREATE TABLE PATIENT_NATIONALITY (
  locationId INTEGER PRIMARY KEY,
  location TEXT COLLATE NOCASE
);

CREATE TABLE Pet_Type (
  Type_Id INTEGER PRIMARY KEY AUTOINCREMENT,
  Pet_Type TEXT COLLATE NOCASE
);

-- Breeds of each kind of animal.
CREATE TABLE Genitic (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  Genitic TEXT COLLATE NOCASE,
  Type_Id INTEGER
);

CREATE TABLE DISEASES (
  diseaseId INTEGER PRIMARY KEY AUTOINCREMENT,
  disease_name TEXT COLLATE NOCASE
);

-- Diagnosis list.
CREATE TABLE ICD9 (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  code TEXT COLLATE NOCASE,
  description TEXT COLLATE NOCASE,
  valid TEXT COLLATE NOCASE
);

CREATE TABLE Patient_Insurances (
  InsId INTEGER PRIMARY KEY AUTOINCREMENT,
  Ins_name TEXT COLLATE NOCASE
);

-- Providers (companies) and their kinds.
CREATE TABLE group_Type (
  cat_id INTEGER PRIMARY KEY AUTOINCREMENT,
  cat_name TEXT COLLATE NOCASE
);

CREATE TABLE groubs (
  groub_id INTEGER PRIMARY KEY AUTOINCREMENT,
  groub_name TEXT COLLATE NOCASE,
  groub_categ INTEGER
);

CREATE TABLE Referral (
  refId INTEGER PRIMARY KEY AUTOINCREMENT,
  ref_name TEXT COLLATE NOCASE
);

-- Appointments. app_status: App_Status.StatusId (3 = cancelled).
CREATE TABLE App_Status (
  StatusId INTEGER PRIMARY KEY AUTOINCREMENT,
  Status TEXT COLLATE NOCASE,
  Color INTEGER
);

CREATE TABLE appointments (
  appId INTEGER PRIMARY KEY AUTOINCREMENT,
  app_patientId INTEGER,
  app_pet_Id INTEGER,
  app_doctor INTEGER,
  app_status INTEGER,
  app_date_created DATE,
  app_date_modified DATE,
  app_time TIME,
  app_time_from TIME,
  app_time_to TIME,
  Notes TEXT COLLATE NOCASE
);

-- Rebuilt empty by the appointment forms, which drop it first.
CREATE TABLE TIMINGS (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  Time_From TIME,
  Time_To TIME
);

CREATE TABLE followup_call (
  follow_id INTEGER PRIMARY KEY AUTOINCREMENT,
  follow_patientid INTEGER,
  follow_doctorid INTEGER,
  follow_date DATE,
  follow_time TIME,
  follow_notes TEXT COLLATE NOCASE
);

-- Visits (medical records). rx_patient and RX_Pet hold the animal, RX_Owner the owner.
-- The *chk / *ch flags: 0 = C, kg, cm; 1 = F, lb, ft.
CREATE TABLE RX (
  rxId INTEGER PRIMARY KEY AUTOINCREMENT,
  rx_patient INTEGER,
  rx_doctor INTEGER,
  rx_visited_date DATE,
  rx_weight DOUBLE,
  rx_height DOUBLE,
  rx_pulse DOUBLE,
  rx_respiration DOUBLE,
  rx_systolic DOUBLE,
  rx_diastolic DOUBLE,
  rx_temperator DOUBLE,
  rx_tempchk INTEGER,
  rx_complaints TEXT COLLATE NOCASE,
  rx_tests TEXT COLLATE NOCASE,
  rx_results TEXT COLLATE NOCASE,
  rx_diagnosis TEXT COLLATE NOCASE,
  rx_diagnosistxt TEXT COLLATE NOCASE,
  rx_pres TEXT COLLATE NOCASE,
  rx_weightch INTEGER,
  Treate TEXT COLLATE NOCASE,
  rx_hieghtchk INTEGER,
  RX_Pet INTEGER,
  RX_Owner INTEGER
);

CREATE TABLE RXPhotos (
  rxid INTEGER PRIMARY KEY AUTOINCREMENT,
  patientId INTEGER,
  PetID INTEGER,
  doctorid INTEGER,
  Photo_dt DATE,
  Notes TEXT COLLATE NOCASE,
  photopath TEXT COLLATE NOCASE,
  photonum INTEGER
);

-- Charges: Charge_Id 0 a service (treat_name), 1 a lab test, 2 a vaccination, 3 a product.
-- T_S_Id: speciality ids joined by commas; Companies / Insurances: id lists likewise.
CREATE TABLE LabTest (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  LabTest TEXT COLLATE NOCASE
);

CREATE TABLE Vaccination (
  VaccinationId INTEGER PRIMARY KEY AUTOINCREMENT,
  Vaccination_name TEXT COLLATE NOCASE
);

CREATE TABLE Form (
  Form_Id INTEGER PRIMARY KEY AUTOINCREMENT,
  Form_Name TEXT COLLATE NOCASE
);

CREATE TABLE Products (
  Product_Id INTEGER PRIMARY KEY AUTOINCREMENT,
  Item_Name TEXT COLLATE NOCASE,
  Generic TEXT COLLATE NOCASE,
  Form_Id INTEGER,
  Item_stregnth TEXT COLLATE NOCASE,
  Item_size TEXT COLLATE NOCASE,
  Item_Dosage TEXT COLLATE NOCASE,
  Quantity INTEGER
);

CREATE TABLE Stock (
  Stock_Date DATE,
  Product_Id INTEGER,
  Opening_Stock INTEGER,
  Purchase_Qty INTEGER,
  Dispense_Qty INTEGER,
  Purchase_Return INTEGER,
  Dispense_Return INTEGER,
  Closing_Stock INTEGER,
  Purchase_Id INTEGER,
  Dispense_Id INTEGER,
  Status INTEGER
);

CREATE TABLE dispense (
  Patient_Id INTEGER
);

CREATE TABLE Treatments (
  treatId INTEGER PRIMARY KEY AUTOINCREMENT,
  Code TEXT COLLATE NOCASE,
  treat_name TEXT COLLATE NOCASE,
  treat_price DOUBLE,
  treat_date_created DATE,
  treat_date_modified DATE,
  inscompany INTEGER,
  insPrice DOUBLE,
  insPercent DOUBLE,
  insAll INTEGER,
  gropCo INTEGER,
  gropPrice DOUBLE,
  groupPercent DOUBLE,
  groupAll INTEGER,
  T_S_Id TEXT COLLATE NOCASE,
  T_D_Id TEXT COLLATE NOCASE,
  Alias1 TEXT COLLATE NOCASE,
  Alias2 TEXT COLLATE NOCASE,
  Ins DOUBLE,
  Grp DOUBLE,
  Charge_Id INTEGER,
  Lab_Id INTEGER,
  Vaccination_Id INTEGER,
  Product_Id INTEGER,
  Companies TEXT COLLATE NOCASE,
  Insurances TEXT COLLATE NOCASE
);

CREATE TABLE Treate_Spec (
  Treate_Id INTEGER,
  Spec_Id INTEGER
);

CREATE TABLE Treate_Insurance (
  Treate_Id INTEGER,
  Ins_Id INTEGER
);

CREATE TABLE Treate_Company (
  Treate_Id INTEGER,
  Company_Id INTEGER
);

-- Invoices. Inv_Inv: 0 invoice, 1 quotation, 2 receipt, 3 balance payment.
-- inv_status: payment_status.payment_statusid.
CREATE TABLE PAYMENT_MODES (
  modeId INTEGER PRIMARY KEY AUTOINCREMENT,
  mode TEXT COLLATE NOCASE
);

CREATE TABLE payment_status (
  payment_statusid INTEGER PRIMARY KEY AUTOINCREMENT,
  payment_status TEXT COLLATE NOCASE
);

CREATE TABLE Invoices (
  inv_id INTEGER PRIMARY KEY AUTOINCREMENT,
  inv_number TEXT COLLATE NOCASE,
  inv_patientid INTEGER,
  Inv_PetId INTEGER,
  inv_doctorid INTEGER,
  inv_gropid INTEGER,
  inv_insid INTEGER,
  inv_date DATE,
  inv_modeid INTEGER,
  inv_madeby INTEGER,
  inv_discount DOUBLE,
  inv_paid DOUBLE,
  inv_ins_paid INTEGER,
  inv_notes TEXT COLLATE NOCASE,
  inv_status INTEGER,
  inv_datecreated DATE,
  inv_datemodified DATE,
  Inv_Inv INTEGER,
  Inv_Paid_App INTEGER,
  Inv_Balance DOUBLE,
  Inv_NetTotal DOUBLE,
  Inv_Tax1Val DOUBLE,
  Inv_Tax2Val DOUBLE,
  Inv_DiscountVal DOUBLE,
  -- Start at 0, as number fields do in the Access file: a new invoice is written without
  -- InvRefund and a receipt without Inv_Out.
  InvRefund INTEGER DEFAULT 0,
  Inv_Out INTEGER DEFAULT 0
);

CREATE TABLE inv_treatments (
  inv_id INTEGER,
  inv_treatid INTEGER,
  inv_qty INTEGER,
  inv_price DOUBLE
);

CREATE TABLE inv_amounts (
  inv_id INTEGER,
  inv_amount DOUBLE
);

-- The payment grids show these columns by position, in this order.
CREATE TABLE inv_payments (
  inv_pay_id INTEGER PRIMARY KEY AUTOINCREMENT,
  inv_id INTEGER,
  inv_pay_date DATE,
  inv_pay_notes TEXT COLLATE NOCASE,
  inv_pay_pat DOUBLE,
  inv_pay_ins DOUBLE,
  inv_pay_modeid INTEGER,
  inv_pay_madebyid INTEGER,
  inv_pay_date_created DATE,
  inv_pay_date_modified DATE
);

CREATE TABLE Companies_Deposit (
  Company_Id INTEGER,
  Deposit_Amount DOUBLE,
  Deposit_Date DATE,
  Deposit_PayMod INTEGER,
  Deposite_Type INTEGER,
  Deposite_Inv_Id INTEGER,
  Deposite_Inv_Pay_Id INTEGER
);

-- Draft charge lines of the invoice being edited.
CREATE TABLE Temp_Charges (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  inv_id INTEGER,
  Temp_ChargesID INTEGER,
  Temp_qty INTEGER,
  Temp_price DOUBLE,
  Temp_Amount DOUBLE
);

CREATE TABLE TeMP_Treate (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  inv_id INTEGER,
  inv_treatid INTEGER,
  inv_qty INTEGER,
  inv_price DOUBLE,
  Amount DOUBLE
);

-- Saved query: the last visit of each animal to each doctor.
CREATE VIEW MaxVisit AS
  SELECT RX.rx_patient, Max(RX.rx_visited_date) AS Max_date, Count(RX.rx_patient) AS Count_visit, RX.rx_doctor
  FROM RX GROUP BY RX.rx_patient, RX.rx_doctor;

-- Report views that the forms drop and create again on every use (the drop comes first, so
-- they must exist).
CREATE VIEW PatDet AS SELECT * FROM Patient_Details;
CREATE VIEW Pat_App AS SELECT * FROM appointments;
CREATE VIEW Doctor_Pat_Visit AS SELECT * FROM RX;
CREATE VIEW Cl_Inv_View AS SELECT * FROM Invoices;
CREATE VIEW inv_treat_graph_view AS SELECT * FROM inv_treatments;

-- Seed rows.
INSERT INTO DEPARTMENTS (deptId, dept_name) VALUES (1, 'General Practice');

INSERT INTO EMPLOYEES (empId, emp_firstname, emp_lastname, emp_designation, emp_dept, emp_degree,
  emp_dayoff, emp_starttime, emp_closetime, emp_appointment, emp_Break_from, emp_Break_to,
  Emp_StartDay, emp_username, emp_password)
VALUES (1, 'Admin', 'Doctor', 1, 1, 'DVM', '', '08:00', '20:00', 3, '13:00', '13:30', 0, 'admin', 'admin');

INSERT INTO emp VALUES (1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, '1', 1, 1, 1, 1, 1, 1, 1);

INSERT INTO Setup VALUES (3, 'P', 3, 'INV', 3, 'T', 0, 0, 0, 0, '0');

INSERT INTO App_Status (StatusId, Status, Color) VALUES
  (1, 'Booked', -7876870), (2, 'Waiting', -5247250), (3, 'Cancelled', -1015680);

INSERT INTO TITLES (Title) VALUES ('Mr'), ('Mrs'), ('Ms'), ('Dr');
INSERT INTO sex (sexid, sex) VALUES (1, 'Male'), (2, 'Female');
INSERT INTO sex_Status (StatusName, SexId) VALUES ('Intact', 1), ('Neutered', 1), ('Intact', 2), ('Spayed', 2);
INSERT INTO Marital_status (Marital) VALUES ('Single'), ('Married');
INSERT INTO PATIENT_NATIONALITY (locationId, location) VALUES (1, 'United Kingdom'), (2, 'United States');
INSERT INTO Pet_Type (Type_Id, Pet_Type) VALUES (1, 'Dog'), (2, 'Cat');
INSERT INTO Genitic (Genitic, Type_Id) VALUES ('Labrador', 1), ('Persian', 2);
-- Disease 28 is the one the forms keep and give to new animals.
INSERT INTO DISEASES (diseaseId, disease_name) VALUES (28, 'None');
INSERT INTO ICD9 (code, description, valid) VALUES ('V20.2', 'Routine health check', 'Y');
INSERT INTO Patient_Insurances (Ins_name) VALUES ('Pet Insurance');
INSERT INTO group_Type (cat_id, cat_name) VALUES (1, 'Company');
INSERT INTO groubs (groub_name, groub_categ) VALUES ('Breeder', 1);
INSERT INTO Referral (ref_name) VALUES ('Friend');
INSERT INTO PAYMENT_MODES (mode) VALUES ('Cash'), ('Card');
INSERT INTO payment_status (payment_statusid, payment_status) VALUES
  (1, 'Paid'), (2, 'Partially Paid'), (3, 'Unpaid'), (4, 'Advance Paid');
INSERT INTO LabTest (Id, LabTest) VALUES (1, 'Blood test');
INSERT INTO Vaccination (VaccinationId, Vaccination_name) VALUES (1, 'Rabies');
INSERT INTO Form (Form_Id, Form_Name) VALUES (1, 'Tablet');
INSERT INTO Products (Product_Id, Item_Name, Generic, Form_Id, Item_stregnth, Item_size, Item_Dosage, Quantity)
VALUES (1, 'Dewormer', 'Praziquantel', 1, '50 mg', '10', '1 daily', 100);
-- The purchase that brought the product's stock to 100.
INSERT INTO Stock VALUES ('2024-01-01', 1, 0, 100, 0, 0, 0, 100, 0, 0, 0);
INSERT INTO Treatments (treatId, Code, treat_name, treat_price, inscompany, insPrice, insPercent, insAll,
  gropCo, gropPrice, groupPercent, groupAll, T_S_Id, Ins, Grp, Charge_Id, Lab_Id, Vaccination_Id, Product_Id,
  Companies, Insurances) VALUES
  (1, 'T1', 'Consultation', 50, 0, 0, 0, 0, 0, 0, 0, 0, '1', 50, 50, 0, 0, 0, 0, '', ''),
  (2, 'T2', 'Blood test', 30, 0, 0, 0, 0, 0, 0, 0, 0, '1', 30, 30, 1, 1, 0, 0, '', ''),
  (3, 'T3', 'Rabies', 25, 0, 0, 0, 0, 0, 0, 0, 0, '1', 25, 25, 2, 0, 1, 0, '', ''),
  (4, 'T4', 'Dewormer', 10, 0, 0, 0, 0, 0, 0, 0, 0, '1', 10, 10, 3, 0, 0, 1, '', '');
INSERT INTO Treate_Spec (Treate_Id, Spec_Id) VALUES (1, 1), (2, 1), (3, 1), (4, 1);
