-- The database the program ships with (SQLite); the build makes Database/PelnoTro08.mdb from it.
-- It stands in for the program's Access (Jet) file. Column types follow the team's conventions:
-- AutoNumber = INTEGER PRIMARY KEY AUTOINCREMENT, Long/Integer/Byte = INTEGER, Double/Currency = DOUBLE,
-- Text/Memo = TEXT COLLATE NOCASE, Yes/No = BIT (1/0), Date/Time = DATETIME as 'yyyy-MM-dd HH:mm:ss'
-- (a time of day as '1899-12-30 HH:mm:ss').
-- Login: admin / admin.

PRAGMA foreign_keys = OFF;
BEGIN TRANSACTION;

-- ---------------------------------------------------------------------------------------------
-- Settings, reminder, setup
-- ---------------------------------------------------------------------------------------------
CREATE TABLE Settings (
    settingId INTEGER PRIMARY KEY,
    setting_value TEXT COLLATE NOCASE
);

CREATE TABLE reminder (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Intervals INTEGER DEFAULT 5,
    Popup INTEGER DEFAULT 0,
    Delay INTEGER DEFAULT 5,
    StartUp INTEGER DEFAULT 0,
    Flash INTEGER DEFAULT 3,
    Sound TEXT COLLATE NOCASE DEFAULT 'Default',
    Sound_On INTEGER DEFAULT 0
);

CREATE TABLE setup (
    setupId INTEGER PRIMARY KEY AUTOINCREMENT,
    setup_clinic TEXT COLLATE NOCASE,
    setup_phone TEXT COLLATE NOCASE,
    setup_fax TEXT COLLATE NOCASE,
    setup_country TEXT COLLATE NOCASE,
    setup_city TEXT COLLATE NOCASE,
    setup_zip TEXT COLLATE NOCASE,
    setup_state TEXT COLLATE NOCASE,
    setup_address TEXT COLLATE NOCASE,
    setup_email TEXT COLLATE NOCASE,
    setup_logo TEXT COLLATE NOCASE,
    setup_patient_file_no INTEGER DEFAULT 1,
    setup_patient_file_prefix TEXT COLLATE NOCASE DEFAULT '',
    setup_invoice_file_no INTEGER DEFAULT 1,
    setup_invoice_file_prefix TEXT COLLATE NOCASE DEFAULT '',
    setup_Dispense_file_no INTEGER DEFAULT 1,
    setup_Dispense_file_prefix TEXT COLLATE NOCASE DEFAULT '',
    setup_Purchase_file_no INTEGER DEFAULT 1,
    setup_Purchase_file_prefix TEXT COLLATE NOCASE DEFAULT '',
    setup_charge_file_no INTEGER DEFAULT 1,
    setup_charge_file_prefix TEXT COLLATE NOCASE DEFAULT '',
    setup_menu_file_no INTEGER DEFAULT 1,
    setup_menu_file_prefix TEXT COLLATE NOCASE DEFAULT '',
    setup_Dateformat INTEGER DEFAULT 2,
    setup_currency INTEGER DEFAULT 0,
    setup_financial INTEGER DEFAULT 0,
    setup_show_reminder INTEGER DEFAULT 0,
    Setup_StartUp_Doc_App INTEGER,
    Setup_Tax1 DOUBLE,
    Setup_Tax2 DOUBLE,
    Setup_Alias1 TEXT COLLATE NOCASE,
    Setup_Alias2 TEXT COLLATE NOCASE,
    Setup_Tax_Type INTEGER
);

CREATE TABLE currencies (
    currency_id INTEGER PRIMARY KEY AUTOINCREMENT,
    currency_name TEXT COLLATE NOCASE,
    currency_symbol TEXT COLLATE NOCASE
);

-- ---------------------------------------------------------------------------------------------
-- Staff, rights, lookups
-- ---------------------------------------------------------------------------------------------
CREATE TABLE EMPLOYEES (
    empId INTEGER PRIMARY KEY AUTOINCREMENT,
    emp_title INTEGER,
    emp_firstname TEXT COLLATE NOCASE,
    emp_lastname TEXT COLLATE NOCASE,
    emp_designation INTEGER,
    emp_dept INTEGER,
    emp_degree TEXT COLLATE NOCASE,
    emp_starttime DATETIME,
    emp_closetime DATETIME,
    emp_appointment INTEGER,
    emp_dayoff TEXT COLLATE NOCASE,
    emp_Break_from DATETIME,
    emp_Break_to DATETIME,
    Emp_StartDay INTEGER,
    SSN TEXT COLLATE NOCASE,
    Joining_Date DATETIME,
    Emp_email TEXT COLLATE NOCASE,
    emp_mobileno TEXT COLLATE NOCASE
);

CREATE TABLE Rights (
    rightsId INTEGER PRIMARY KEY AUTOINCREMENT,
    empId INTEGER,
    emp_login TEXT COLLATE NOCASE,
    emp_password TEXT COLLATE NOCASE,
    emp_discount DOUBLE DEFAULT 0,
    emp_clinicdata INTEGER DEFAULT 0,
    emp_treatment INTEGER DEFAULT 0,
    emp_staff INTEGER DEFAULT 0,
    emp_insurance INTEGER DEFAULT 0,
    emp_insuPrice INTEGER DEFAULT 0,
    emp_expcategory INTEGER DEFAULT 0,
    emp_disease INTEGER DEFAULT 0,
    emp_specialest INTEGER DEFAULT 0,
    emp_referral INTEGER DEFAULT 0,
    emp_supplier INTEGER DEFAULT 0,
    emp_accesrigts INTEGER DEFAULT 0,
    emp_patFile INTEGER DEFAULT 0,
    emp_patMedical INTEGER DEFAULT 0,
    emp_pre INTEGER DEFAULT 0,
    emp_patPhoto INTEGER DEFAULT 0,
    emp_Appointment INTEGER DEFAULT 0,
    emp_Invoices INTEGER DEFAULT 0,
    emp_expenses INTEGER DEFAULT 0,
    emp_ProfitLoss INTEGER DEFAULT 0,
    emp_Search BIT DEFAULT 0,
    emp_delete BIT DEFAULT 0,
    emp_All BIT DEFAULT 0,
    All_Doctors TEXT COLLATE NOCASE,
    emp_Groups INTEGER DEFAULT 0,
    emp_Pro_Cat INTEGER DEFAULT 0,
    emp_Products INTEGER DEFAULT 0,
    emp_Purchase INTEGER DEFAULT 0,
    emp_Returns INTEGER DEFAULT 0,
    emp_Genitic INTEGER DEFAULT 0,
    emp_Reminder INTEGER DEFAULT 0,
    emp_follow INTEGER DEFAULT 0,
    emp_Events INTEGER DEFAULT 0,
    date_Created DATETIME
);

CREATE TABLE SRight (
    Right_id INTEGER,
    Q_Active INTEGER DEFAULT 0,
    FQ INTEGER DEFAULT 0,
    FA TEXT COLLATE NOCASE,
    SQ INTEGER DEFAULT 0,
    SA TEXT COLLATE NOCASE,
    ActiveForget INTEGER DEFAULT 0
);

CREATE TABLE DESIGNATIONS (
    desigId INTEGER PRIMARY KEY AUTOINCREMENT,
    desig_name TEXT COLLATE NOCASE,
    desig_status INTEGER,
    desig_date_created DATETIME,
    desig_date_modified DATETIME
);

CREATE TABLE DEPARTMENTS (
    deptId INTEGER PRIMARY KEY AUTOINCREMENT,
    dept_name TEXT COLLATE NOCASE
);

CREATE TABLE TITLES (
    TitleId INTEGER PRIMARY KEY AUTOINCREMENT,
    Title TEXT COLLATE NOCASE
);

CREATE TABLE sex (
    sexid INTEGER PRIMARY KEY,
    sex TEXT COLLATE NOCASE
);

CREATE TABLE Classes (
    Class_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Class_Name TEXT COLLATE NOCASE
);

CREATE TABLE DISEASES (
    diseaseId INTEGER PRIMARY KEY AUTOINCREMENT,
    disease_name TEXT COLLATE NOCASE
);

CREATE TABLE PAYMENT_MODES (
    modeId INTEGER PRIMARY KEY AUTOINCREMENT,
    mode TEXT COLLATE NOCASE
);

CREATE TABLE PAYMENT_STATUS (
    payment_statusId INTEGER PRIMARY KEY,
    payment_status TEXT COLLATE NOCASE
);

CREATE TABLE App_Status (
    StatusId INTEGER PRIMARY KEY,
    Status TEXT COLLATE NOCASE,
    Color INTEGER
);

CREATE TABLE group_Type (
    cat_id INTEGER PRIMARY KEY AUTOINCREMENT,
    cat_name TEXT COLLATE NOCASE
);

CREATE TABLE Form (
    Form_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Form_Name TEXT COLLATE NOCASE
);

CREATE TABLE Manufacturer (
    Manufacturer_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Manufacturer TEXT COLLATE NOCASE
);

-- locationId is not an AutoNumber: the program inserts Max(locationId)+1 itself.
CREATE TABLE PATIENT_NATIONALITY (
    locationId INTEGER PRIMARY KEY,
    location TEXT COLLATE NOCASE
);

CREATE TABLE Country (
    locationId INTEGER PRIMARY KEY,
    location TEXT COLLATE NOCASE
);

-- ---------------------------------------------------------------------------------------------
-- Customers
-- ---------------------------------------------------------------------------------------------
-- Column order matters: frmPatFile reads `Select * from Patient_Details` by position (Cells(n)).
CREATE TABLE PATIENT_DETAILS (
    patientId INTEGER PRIMARY KEY AUTOINCREMENT,   -- 0
    patient_regno TEXT COLLATE NOCASE,              -- 1
    patient_status INTEGER DEFAULT 0,               -- 2
    Pet_Owner_SP INTEGER DEFAULT 0,                 -- 3
    patient_dob DATETIME,                           -- 4
    patient_mobile TEXT COLLATE NOCASE,             -- 5
    patient_phone TEXT COLLATE NOCASE,              -- 6
    patient_fax TEXT COLLATE NOCASE,                -- 7
    patient_email TEXT COLLATE NOCASE,              -- 8
    patient_city TEXT COLLATE NOCASE,               -- 9
    patient_firstname TEXT COLLATE NOCASE,          -- 10
    patient_mi TEXT COLLATE NOCASE DEFAULT '',      -- 11
    patient_lastname TEXT COLLATE NOCASE DEFAULT '', -- 12
    patient_nationality INTEGER DEFAULT 0,          -- 13
    patient_address1 TEXT COLLATE NOCASE,           -- 14
    patient_zip TEXT COLLATE NOCASE,                -- 15
    patient_sex INTEGER,                            -- 16
    patient_country INTEGER,                        -- 17
    patient_title INTEGER,                          -- 18
    patient_group INTEGER DEFAULT 0,                -- 19
    patient_insurance INTEGER DEFAULT 0,            -- 20
    patient_state TEXT COLLATE NOCASE,              -- 21
    patient_insurance_no TEXT COLLATE NOCASE,       -- 22
    patient_medication TEXT COLLATE NOCASE,         -- 23
    patient_reference INTEGER DEFAULT 0,            -- 24
    patient_image TEXT COLLATE NOCASE,              -- 25
    patinet_notes TEXT COLLATE NOCASE,              -- 26
    patient_address2 TEXT COLLATE NOCASE,           -- 27
    patient_occupation TEXT COLLATE NOCASE,         -- 28
    Patient_Contact_name TEXT COLLATE NOCASE,       -- 29
    Patient_Contact_Email TEXT COLLATE NOCASE,      -- 30
    patient_doctor INTEGER,                         -- 31
    Designation_Id INTEGER DEFAULT 0,               -- 32
    Department_Id INTEGER DEFAULT 0,                -- 33
    Class_Id INTEGER DEFAULT 0,                     -- 34
    patient_disease TEXT COLLATE NOCASE,            -- 35
    patient_entrydate DATETIME                      -- 36
);

CREATE TABLE patient_diseases (
    patientid INTEGER,
    diseaseid INTEGER
);

CREATE TABLE PatientRelation (
    RelID INTEGER,
    patientId INTEGER
);

-- Legacy file-number table, read only by Gfn_GenerateFileNo("pet_details", "Pet_File").
CREATE TABLE pet_details (
    Pet_File TEXT COLLATE NOCASE
);

CREATE TABLE Patient_Insurances (
    InsId INTEGER PRIMARY KEY AUTOINCREMENT,
    Ins_name TEXT COLLATE NOCASE,
    Ins_contact_person TEXT COLLATE NOCASE,
    Ins_phoneno TEXT COLLATE NOCASE,
    Ins_mobileno TEXT COLLATE NOCASE,
    Ins_fax TEXT COLLATE NOCASE,
    Ins_email TEXT COLLATE NOCASE,
    Ins_city TEXT COLLATE NOCASE,
    Ins_country INTEGER,
    Ins_address TEXT COLLATE NOCASE,
    Ins_zip TEXT COLLATE NOCASE,
    Ins_notes TEXT COLLATE NOCASE,
    ins_state TEXT COLLATE NOCASE,
    Ins_contact_email TEXT COLLATE NOCASE
);

CREATE TABLE groubs (
    groub_id INTEGER PRIMARY KEY AUTOINCREMENT,
    groub_categ INTEGER,
    groub_name TEXT COLLATE NOCASE,
    groub_empname TEXT COLLATE NOCASE,
    groub_occupation TEXT COLLATE NOCASE,
    groub_address TEXT COLLATE NOCASE,
    groub_phone TEXT COLLATE NOCASE,
    groub_zip TEXT COLLATE NOCASE,
    groub_city TEXT COLLATE NOCASE,
    group_fax TEXT COLLATE NOCASE,
    groub_mail TEXT COLLATE NOCASE,
    group_state TEXT COLLATE NOCASE,
    contact_mobile TEXT COLLATE NOCASE,
    notes TEXT COLLATE NOCASE,
    group_country INTEGER,
    groub_emp_email TEXT COLLATE NOCASE
);

CREATE TABLE Referral (
    refId INTEGER PRIMARY KEY AUTOINCREMENT,
    ref_name TEXT COLLATE NOCASE,
    ref_phoneno TEXT COLLATE NOCASE,
    ref_mobileno TEXT COLLATE NOCASE,
    ref_fax TEXT COLLATE NOCASE,
    ref_email TEXT COLLATE NOCASE,
    ref_city TEXT COLLATE NOCASE,
    ref_country INTEGER,
    ref_address TEXT COLLATE NOCASE,
    ref_zip TEXT COLLATE NOCASE,
    ref_notes TEXT COLLATE NOCASE,
    ref_state TEXT COLLATE NOCASE,
    ref_contact_person TEXT COLLATE NOCASE,
    ref_contact_mail TEXT COLLATE NOCASE
);

CREATE TABLE Suppliers (
    SupId INTEGER PRIMARY KEY AUTOINCREMENT,
    Sup_name TEXT COLLATE NOCASE,
    Sup_contact_person TEXT COLLATE NOCASE,
    Sup_phoneno TEXT COLLATE NOCASE,
    Sup_mobileno TEXT COLLATE NOCASE,
    Sup_fax TEXT COLLATE NOCASE,
    Sup_email TEXT COLLATE NOCASE,
    Sup_city TEXT COLLATE NOCASE,
    Sup_country INTEGER,
    Sup_address TEXT COLLATE NOCASE,
    Sup_zip TEXT COLLATE NOCASE,
    Sup_notes TEXT COLLATE NOCASE,
    Sup_state TEXT COLLATE NOCASE,
    Sup_contact_mail TEXT COLLATE NOCASE
);

-- ---------------------------------------------------------------------------------------------
-- Appointments, holidays, events, follow-up calls
-- ---------------------------------------------------------------------------------------------
CREATE TABLE appointments (
    appId INTEGER PRIMARY KEY AUTOINCREMENT,
    app_patientId INTEGER,
    app_doctor INTEGER,
    app_status INTEGER,
    app_date_created DATETIME,
    app_date_modified DATETIME,
    app_time_from DATETIME,
    app_time_to DATETIME,
    app_time DATETIME,
    Notes TEXT COLLATE NOCASE
);

-- Dropped (not inside a Try) and recreated by the appointment screens before every slot load.
CREATE TABLE TIMINGS (
    Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Time_From DATETIME,
    Time_To DATETIME
);

-- Column order matters: frmDoctorStuff.4 reads `select Top 10 * from Holidays` by position.
CREATE TABLE Holidays (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Holidays TEXT COLLATE NOCASE,
    DateFrom DATETIME,
    DateTo DATETIME,
    ApplyTo TEXT COLLATE NOCASE,
    Options INTEGER
);

CREATE TABLE events (
    evid INTEGER PRIMARY KEY AUTOINCREMENT,
    ev_name TEXT COLLATE NOCASE,
    ev_alarm_date DATETIME,
    ev_alarm_time DATETIME,
    ev_alarm_option INTEGER,
    ev_notes TEXT COLLATE NOCASE,
    empid INTEGER
);

CREATE TABLE followup_call (
    follow_id INTEGER PRIMARY KEY AUTOINCREMENT,
    follow_patientid INTEGER,
    follow_doctorid INTEGER,
    follow_date DATETIME,
    follow_time DATETIME,
    follow_notes TEXT COLLATE NOCASE
);

-- ---------------------------------------------------------------------------------------------
-- Charges (services and products sold as charges)
-- ---------------------------------------------------------------------------------------------
CREATE TABLE Treatments (
    treatId INTEGER PRIMARY KEY AUTOINCREMENT,
    treat_name TEXT COLLATE NOCASE,
    treat_price DOUBLE DEFAULT 0,
    treat_date_created DATETIME DEFAULT CURRENT_TIMESTAMP,
    treat_date_modified DATETIME DEFAULT CURRENT_TIMESTAMP,
    inscompany INTEGER DEFAULT 0,
    insPrice DOUBLE DEFAULT 0,
    insPercent DOUBLE DEFAULT 0,
    insAll INTEGER DEFAULT 0,
    gropCo INTEGER DEFAULT 0,
    gropPrice DOUBLE DEFAULT 0,
    groupPercent DOUBLE DEFAULT 0,
    groupAll INTEGER DEFAULT 0,
    T_S_Id TEXT COLLATE NOCASE,
    Ins DOUBLE DEFAULT 0,
    Grp DOUBLE DEFAULT 0,
    Code TEXT COLLATE NOCASE,
    Charge_Id INTEGER DEFAULT 0,
    Product_Id INTEGER DEFAULT 0,
    speid INTEGER DEFAULT 0
);

CREATE TABLE Treate_Spec (
    Treate_Id INTEGER,
    Spec_Id INTEGER
);

CREATE TABLE Ins_price (
    priceid INTEGER PRIMARY KEY AUTOINCREMENT,
    Treat_code INTEGER,
    Ins_CompId INTEGER,
    Price DOUBLE,
    spe_code INTEGER
);

-- ---------------------------------------------------------------------------------------------
-- Invoices
-- ---------------------------------------------------------------------------------------------
-- Same columns as frmInvoice.9 CreateInv builds, plus InvRefund (frmInvoice.4).
CREATE TABLE Invoices (
    inv_id INTEGER PRIMARY KEY AUTOINCREMENT,
    inv_number TEXT COLLATE NOCASE,
    inv_patientid INTEGER,
    inv_doctorid INTEGER,
    inv_gropid INTEGER,
    inv_insid INTEGER,
    inv_date DATETIME,
    inv_modeid INTEGER,
    inv_madeby INTEGER,
    inv_discount DOUBLE,
    inv_paid DOUBLE,
    inv_ins_paid INTEGER,
    inv_notes TEXT COLLATE NOCASE,
    inv_status INTEGER,
    inv_datecreated DATETIME,
    inv_datemodified DATETIME,
    Inv_Inv INTEGER,
    Inv_Paid_App INTEGER,
    Inv_Balance DOUBLE,
    Inv_NetTotal DOUBLE,
    Inv_Tax1Val DOUBLE,
    Inv_Tax2Val DOUBLE,
    InvRefund INTEGER DEFAULT 0
);

CREATE TABLE inv_amounts (
    inv_id INTEGER,
    inv_amount DOUBLE
);

-- Column order matters: frmInvoice.9/.10 read `SELECT * from inv_payments` by position.
CREATE TABLE inv_payments (
    inv_pay_id INTEGER PRIMARY KEY AUTOINCREMENT,
    inv_id INTEGER,
    inv_pay_date DATETIME,
    inv_pay_notes TEXT COLLATE NOCASE,
    inv_pay_pat DOUBLE,
    inv_pay_ins DOUBLE,
    inv_pay_modeid INTEGER,
    inv_pay_madebyid INTEGER,
    inv_pay_date_created DATETIME,
    inv_pay_date_modified DATETIME
);

CREATE TABLE inv_treatments (
    inv_transid INTEGER PRIMARY KEY AUTOINCREMENT,
    inv_id INTEGER,
    inv_treatid INTEGER,
    inv_qty INTEGER,
    inv_price DOUBLE
);

CREATE TABLE Temp_Treate (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Selected BIT DEFAULT 0,
    inv_transid INTEGER,
    inv_id INTEGER,
    inv_treatid INTEGER,
    inv_qty INTEGER,
    inv_price DOUBLE,
    Amount DOUBLE
);

-- ---------------------------------------------------------------------------------------------
-- Expenses
-- ---------------------------------------------------------------------------------------------
CREATE TABLE Cat_Test (
    CatId INTEGER PRIMARY KEY AUTOINCREMENT,
    Exp_Code TEXT COLLATE NOCASE,
    Exp_Name TEXT COLLATE NOCASE,
    Exp_ParentId INTEGER DEFAULT 0,
    Exp_status INTEGER DEFAULT 1
);

CREATE TABLE expenses (
    expId INTEGER PRIMARY KEY AUTOINCREMENT,
    expCode TEXT COLLATE NOCASE,
    exp_category INTEGER,
    exp_details TEXT COLLATE NOCASE,
    exp_quantity DOUBLE,
    exp_price DOUBLE,
    exp_paid DOUBLE,
    exp_balance DOUBLE,
    exp_mode INTEGER,
    exp_date DATETIME,
    exp_status INTEGER,
    exp_supplier INTEGER,
    exp_date_created DATETIME,
    exp_date_modified DATETIME,
    percentage INTEGER DEFAULT 0,
    exp_Tax DOUBLE
);

CREATE TABLE expenses_details (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    expenses_id INTEGER,
    employee_id INTEGER,
    expenses_amount DOUBLE,
    Expenses_Paid_Amount DOUBLE,
    date_created DATETIME,
    date_modified DATETIME
);

CREATE TABLE Exp_Month (
    MonthId INTEGER PRIMARY KEY,
    TotalExp DOUBLE DEFAULT 0
);

-- Dropped (not inside a Try) and recreated by frmExpenses.6 on every load.
CREATE TABLE Emp_Expenses (
    Emp_ExpID INTEGER PRIMARY KEY AUTOINCREMENT,
    Emp_ID INTEGER,
    Emp_firstname TEXT COLLATE NOCASE,
    Emp_lastname TEXT COLLATE NOCASE,
    Partial_Expenses DOUBLE,
    Percentage DOUBLE,
    Partial_Paid DOUBLE,
    Percentage_Paid DOUBLE
);

CREATE TABLE exp_cat_M (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    exp_cat_catid INTEGER,
    exp_cat_category TEXT COLLATE NOCASE,
    exp_cat_Total DOUBLE,
    exp_cat_month_id INTEGER
);

CREATE TABLE ExpYear (
    ExpYearID INTEGER PRIMARY KEY AUTOINCREMENT,
    Year_ID INTEGER,
    TotalPrice DOUBLE
);

-- ---------------------------------------------------------------------------------------------
-- Products, purchases, sales orders (dispense), stock, returns
-- ---------------------------------------------------------------------------------------------
CREATE TABLE Pharmacy_CATEGORY (
    CatId INTEGER PRIMARY KEY AUTOINCREMENT,
    Exp_Code TEXT COLLATE NOCASE,
    Exp_Name TEXT COLLATE NOCASE,
    Exp_ParentId INTEGER DEFAULT 0,
    Exp_status INTEGER DEFAULT 1
);

CREATE TABLE Products (
    Product_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Cat_Id INTEGER,
    Item_Name TEXT COLLATE NOCASE,
    Form_Id INTEGER,
    Item_stregnth TEXT COLLATE NOCASE,
    Item_Size TEXT COLLATE NOCASE,
    Item_Price DOUBLE,
    Retail_Price DOUBLE,
    Date_Created DATETIME,
    Item_Dosage TEXT COLLATE NOCASE,
    Sup_Id INTEGER,
    Manufacturer_Id INTEGER,
    Generic TEXT COLLATE NOCASE,
    "Limit" INTEGER DEFAULT 0,
    IsCharge INTEGER DEFAULT 0,
    Quantity INTEGER DEFAULT 0
);

-- Legacy table: only `Delete * from Purchases where Product_Id=` (frmPharmacyCat).
CREATE TABLE Purchases (
    Product_Id INTEGER
);

CREATE TABLE Purchase (
    Purchase_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Purchase_Number TEXT COLLATE NOCASE,
    Total DOUBLE,
    MadeBy INTEGER,
    Date_Created DATETIME,
    Sup_Id INTEGER,
    Discount DOUBLE,
    Tax DOUBLE,
    Net DOUBLE,
    Paid DOUBLE,
    Doc_Id INTEGER
);

CREATE TABLE Purchase_Category (
    Purchase_Cat_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Product_Id INTEGER,
    Product TEXT COLLATE NOCASE,
    Price DOUBLE,
    Quantity INTEGER,
    Total DOUBLE,
    Purchase_Id INTEGER,
    Retail DOUBLE,
    Expire DATETIME,
    Manu DATETIME,
    Status INTEGER,
    Recieved DATETIME
);

CREATE TABLE Temp_Purchase (
    Temp_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Product_Id INTEGER,
    Product TEXT COLLATE NOCASE,
    Price DOUBLE,
    Quantity INTEGER,
    Total DOUBLE,
    Purchase_Id INTEGER,
    Retail DOUBLE,
    Expire DATETIME,
    Manu DATETIME,
    Status INTEGER,
    Recieved DATETIME
);

CREATE TABLE Dispense (
    Dispense_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Dispense_Number TEXT COLLATE NOCASE,
    Patient_Id INTEGER,
    Emp_Id INTEGER,
    Total DOUBLE,
    Discount DOUBLE,
    Date_Created DATETIME,
    Tax DOUBLE
);

CREATE TABLE Dispense_Category (
    Dispense_Cat_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Product_Id INTEGER,
    Product TEXT COLLATE NOCASE,
    Price DOUBLE,
    Quantity INTEGER,
    Total DOUBLE,
    Dispense_Id INTEGER
);

CREATE TABLE Temp_Dispense (
    Temp_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Product_Id INTEGER,
    Product TEXT COLLATE NOCASE,
    Price DOUBLE,
    Quantity INTEGER,
    Total DOUBLE,
    Dispense_Id INTEGER
);

CREATE TABLE Dispense_Payment (
    Dispense_Pay_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Dispense_Id INTEGER,
    Total DOUBLE,
    Paid DOUBLE,
    Balance DOUBLE,
    Date_Created DATETIME
);

CREATE TABLE Stock (
    Stock_Id INTEGER PRIMARY KEY AUTOINCREMENT,
    Stock_Date DATETIME,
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

CREATE TABLE Return_Details (
    Purchase_Id INTEGER,
    Dispense_Id INTEGER,
    Return_Qty INTEGER,
    Date_Created DATETIME
);

-- ---------------------------------------------------------------------------------------------
-- Prescriptions / visits and photos
-- ---------------------------------------------------------------------------------------------
CREATE TABLE RX (
    rxId INTEGER PRIMARY KEY AUTOINCREMENT,
    rx_patient INTEGER,
    rx_doctor INTEGER,
    rx_visited_date DATETIME,
    rx_weight TEXT COLLATE NOCASE,
    rx_height TEXT COLLATE NOCASE,
    rx_pulse TEXT COLLATE NOCASE,
    rx_respiration TEXT COLLATE NOCASE,
    rx_systolic TEXT COLLATE NOCASE,
    rx_diastolic TEXT COLLATE NOCASE,
    rx_temperator TEXT COLLATE NOCASE,
    rx_tempchk TEXT COLLATE NOCASE,
    rx_complaints TEXT COLLATE NOCASE,
    rx_tests TEXT COLLATE NOCASE,
    rx_results TEXT COLLATE NOCASE,
    rx_diagnosis TEXT COLLATE NOCASE,
    rx_diagnosistxt TEXT COLLATE NOCASE,
    rx_pres TEXT COLLATE NOCASE,
    rx_weightch TEXT COLLATE NOCASE
);

CREATE TABLE Rxphotos (
    rxid INTEGER PRIMARY KEY AUTOINCREMENT,
    patientId INTEGER,
    Photo_dt DATETIME,
    Notes TEXT COLLATE NOCASE,
    photopath TEXT COLLATE NOCASE,
    photonum INTEGER,
    doctorid INTEGER
);

-- Filled by `Insert into pres_prod_graph select * from pres_prod_graph_Insert`.
CREATE TABLE pres_prod_graph (
    expr1000 INTEGER,
    rx_pres TEXT COLLATE NOCASE,
    Expr1002 INTEGER,
    Expr1003 INTEGER,
    Ds TEXT COLLATE NOCASE
);

-- ---------------------------------------------------------------------------------------------
-- Views. MaxVisit is only read; r_Inv_View is read at start before FrmReminder recreates it;
-- the others are dropped by the program before it recreates them (some drops are not in a Try).
-- Each body is the program's own definition with its filters at their widest.
-- ---------------------------------------------------------------------------------------------
CREATE VIEW MaxVisit AS
SELECT RX.rx_patient, RX.rx_doctor, Max(RX.rx_visited_date) AS Max_date, Count(RX.rxId) AS Count_visit
FROM RX
GROUP BY RX.rx_patient, RX.rx_doctor;

CREATE VIEW r_Inv_View AS
SELECT invoices.inv_number, invoices.inv_date, inv_amounts.inv_amount, invoices.inv_id,
       (inv_amounts.inv_amount - ((inv_amounts.inv_amount * invoices.inv_discount) / 100)) - iif(Sum(inv_payments.inv_pay_pat + inv_payments.inv_pay_ins) IS NULL, 0, Sum(inv_payments.inv_pay_pat + inv_payments.inv_pay_ins)) AS Balance,
       iif(PATIENT_DETAILS.Pet_Owner_SP = 0, PATIENT_DETAILS.patient_firstname || ' ' || PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS PatName,
       invoices.inv_notes, invoices.Inv_Inv, PATIENT_DETAILS.patientId, PATIENT_DETAILS.patient_email,
       PATIENT_DETAILS.patient_phone, PATIENT_DETAILS.patient_mobile
FROM (((invoices LEFT JOIN inv_payments ON invoices.inv_id = inv_payments.inv_id)
      INNER JOIN EMPLOYEES ON invoices.inv_doctorid = EMPLOYEES.empId)
      INNER JOIN PATIENT_DETAILS ON invoices.inv_patientid = PATIENT_DETAILS.patientId)
      INNER JOIN inv_amounts ON invoices.inv_id = inv_amounts.inv_id
WHERE invoices.inv_inv = 0
GROUP BY invoices.inv_number, invoices.inv_date, inv_amounts.inv_amount,
         (inv_amounts.inv_amount - ((inv_amounts.inv_amount * invoices.inv_discount) / 100)), invoices.inv_id,
         EMPLOYEES.emp_firstname || ' ' || EMPLOYEES.emp_lastname,
         iif(PATIENT_DETAILS.Pet_Owner_SP = 0, PATIENT_DETAILS.patient_firstname || ' ' || PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname),
         invoices.inv_notes, invoices.Inv_Inv, PATIENT_DETAILS.patientId, PATIENT_DETAILS.patient_email,
         PATIENT_DETAILS.patient_phone, PATIENT_DETAILS.patient_mobile;

CREATE VIEW Cl_Inv_View AS
SELECT invoices.inv_number, EMPLOYEES.emp_firstname || ' ' || EMPLOYEES.emp_lastname AS DocName,
       iif(PATIENT_DETAILS.Pet_Owner_SP = 0, PATIENT_DETAILS.patient_firstname || ' ' || PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS Expr1002,
       iif(PATIENT_DETAILS.Pet_Owner_SP = 0, PATIENT_DETAILS.patient_firstname || ' ' || PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS PatName,
       inv_amounts.inv_amount, invoices.inv_discount, invoices.Inv_NetTotal AS NetFees,
       Sum(inv_payments.inv_pay_pat) AS SumOfinv_pay_pat, Sum(inv_payments.inv_pay_ins) AS SumOfinv_pay_ins,
       invoices.inv_id, invoices.Inv_Balance AS Balance, invoices.inv_date, invoices.inv_notes, invoices.inv_modeid,
       invoices.inv_madeby, EMPLOYEES.emp_firstname || ' ' || EMPLOYEES.emp_lastname AS empname,
       invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, invoices.inv_status,
       invoices.inv_gropid, invoices.Inv_Balance AS Inv_Balance, invoices.Inv_NetTotal AS Inv_NetTotal,
       invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App
FROM (((invoices LEFT JOIN inv_payments ON invoices.inv_id = inv_payments.inv_id)
      INNER JOIN EMPLOYEES ON invoices.inv_doctorid = EMPLOYEES.empId)
      INNER JOIN PATIENT_DETAILS ON invoices.inv_patientid = PATIENT_DETAILS.patientId)
      INNER JOIN inv_amounts ON invoices.inv_id = inv_amounts.inv_id
GROUP BY invoices.inv_number, EMPLOYEES.emp_firstname || ' ' || EMPLOYEES.emp_lastname,
         iif(PATIENT_DETAILS.Pet_Owner_SP = 0, PATIENT_DETAILS.patient_firstname || ' ' || PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname),
         inv_amounts.inv_amount, invoices.inv_discount, invoices.Inv_NetTotal, invoices.inv_id, invoices.inv_date,
         invoices.inv_notes, invoices.inv_modeid, invoices.inv_madeby, invoices.inv_insid, invoices.Inv_Inv,
         EMPLOYEES.empId, PATIENT_DETAILS.patientId, invoices.inv_status, invoices.inv_gropid, invoices.Inv_Balance,
         invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App;

CREATE VIEW inv_treat_graph_view AS
SELECT Sum(Cl_Inv_View.inv_amount) AS TotalAmount,
       (Sum(Cl_Inv_View.SumOfinv_pay_pat) + Sum(Cl_Inv_View.SumOfinv_pay_ins)) AS Paid,
       DEPARTMENTS.deptId, DEPARTMENTS.dept_name AS Speciality, inv_treatments.inv_treatid, Cl_Inv_View.inv_date,
       CAST(strftime('%m', Cl_Inv_View.inv_date) AS INTEGER) || '/' || CAST(strftime('%Y', Cl_Inv_View.inv_date) AS INTEGER) AS Ds,
       Sum(Cl_Inv_View.Balance) AS Unpaid
FROM (((Cl_Inv_View INNER JOIN Invoices ON Cl_Inv_View.inv_id = Invoices.inv_id)
      INNER JOIN EMPLOYEES ON Invoices.inv_doctorid = EMPLOYEES.empId)
      INNER JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId)
      INNER JOIN inv_treatments ON inv_treatments.inv_id = Invoices.inv_id
GROUP BY DEPARTMENTS.deptId, DEPARTMENTS.dept_name, inv_treatments.inv_treatid, Cl_Inv_View.inv_date;

CREATE VIEW Pat_App AS
SELECT appointments.app_time,
       iif(PATIENT_DETAILS.Pet_Owner_SP = 0, PATIENT_DETAILS.patient_firstname || ' ' || PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS FullName,
       appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status,
       appointments.app_doctor, appointments.app_date_modified, App_Status.Status,
       EMPLOYEES.emp_firstname || ' ' || EMPLOYEES.emp_lastname AS Employee, appointments.Notes
FROM ((appointments INNER JOIN PATIENT_DETAILS ON appointments.app_patientId = PATIENT_DETAILS.patientId)
      INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId)
      INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId;

CREATE VIEW Doctor_Stuff AS
SELECT EMPLOYEES.empId, TITLES.Title || ' ' || EMPLOYEES.emp_firstname || ' ' || EMPLOYEES.emp_lastname AS name,
       DESIGNATIONS.desig_name, DEPARTMENTS.dept_name, EMPLOYEES.emp_degree, TITLES.Title, EMPLOYEES.emp_firstname,
       EMPLOYEES.emp_lastname, EMPLOYEES.emp_starttime, EMPLOYEES.emp_closetime, EMPLOYEES.emp_appointment,
       EMPLOYEES.emp_dayoff, EMPLOYEES.emp_title, EMPLOYEES.emp_designation, EMPLOYEES.emp_dept,
       EMPLOYEES.emp_Break_from, EMPLOYEES.emp_Break_to, EMPLOYEES.SSN, EMPLOYEES.Joining_Date, EMPLOYEES.Emp_email
FROM ((EMPLOYEES LEFT OUTER JOIN DESIGNATIONS ON EMPLOYEES.emp_designation = DESIGNATIONS.desigId)
      LEFT OUTER JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId)
      LEFT OUTER JOIN TITLES ON EMPLOYEES.emp_title = TITLES.TitleId;

CREATE VIEW Exp_Print AS
SELECT expenses.expId, Cat_Test.Exp_Name, expenses.exp_details, expenses.exp_quantity, expenses.exp_price,
       expenses.exp_paid AS Paid, expenses.exp_balance AS Balance, PAYMENT_MODES.mode, expenses.exp_date,
       PAYMENT_STATUS.payment_status AS Status, expenses.exp_date_created, expenses.exp_date_modified,
       Suppliers.Sup_name, PAYMENT_MODES.modeId, PAYMENT_STATUS.payment_statusId, Suppliers.SupId, Cat_Test.CatId,
       expenses.percentage, expenses.exp_Tax
FROM (((expenses LEFT OUTER JOIN Cat_Test ON expenses.exp_category = Cat_Test.CatId)
      LEFT OUTER JOIN PAYMENT_MODES ON expenses.exp_mode = PAYMENT_MODES.modeId)
      LEFT OUTER JOIN PAYMENT_STATUS ON expenses.exp_status = PAYMENT_STATUS.payment_statusId)
      LEFT OUTER JOIN Suppliers ON expenses.exp_supplier = Suppliers.SupId;

CREATE VIEW PatDet AS
SELECT * FROM PATIENT_DETAILS;

CREATE VIEW Product_Res AS
SELECT Products.Product_Id, Pharmacy_CATEGORY.Exp_Name, Products.Item_Name, Products.Item_Name AS Product,
       Products.Item_stregnth, Products.Item_Size, Products.Item_Price, Products.Retail_Price, Products.Item_Dosage,
       Products.Date_Created, Products.Quantity, Products.Sup_Id, Suppliers.Sup_name, Products.Manufacturer_Id,
       Manufacturer.Manufacturer, Products.Generic, Products."Limit", Products.IsCharge
FROM ((Products INNER JOIN Pharmacy_CATEGORY ON Products.Cat_Id = Pharmacy_CATEGORY.CatId)
      LEFT JOIN Suppliers ON Products.Sup_Id = Suppliers.SupId)
      LEFT JOIN Manufacturer ON Products.Manufacturer_Id = Manufacturer.Manufacturer_Id;

CREATE VIEW Doctor_Pat_Visit AS
SELECT RX.rxId,
       PATIENT_DETAILS.patient_firstname || ' ' || PATIENT_DETAILS.patient_mi || ' ' || PATIENT_DETAILS.patient_lastname AS patname,
       EMPLOYEES.emp_firstname || ' ' || EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date,
       RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator,
       RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres,
       RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image
FROM MaxVisit LEFT OUTER JOIN ((RX LEFT OUTER JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId)
      LEFT OUTER JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId)
      ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) AND (MaxVisit.rx_doctor = RX.rx_doctor);

CREATE VIEW App_OneDoc AS
SELECT emp.empId AS D_name, s.Status, app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId
FROM (App_Status AS s INNER JOIN appointments AS app ON s.StatusId = app.app_status)
     INNER JOIN EMPLOYEES AS emp ON app.app_doctor = emp.empId
GROUP BY emp.empId, s.Status, app.app_date_modified;

CREATE VIEW Profit_Actual_Invoices AS
SELECT Sum(inv_amounts.inv_amount) AS Invoices
FROM inv_amounts INNER JOIN Invoices ON inv_amounts.inv_id = Invoices.inv_id
WHERE Invoices.Inv_Inv = 0;

CREATE VIEW Profit_Actual_Expenses AS
SELECT Sum(expenses_details.expenses_amount) AS Expenses FROM expenses_details;

CREATE VIEW Profit_Actual_Purchases AS
SELECT Sum((Purchase.Total + ((Purchase.Total * Purchase.Tax) / 100) - ((Purchase.Total + ((Purchase.Total * Purchase.Tax) / 100)) * Purchase.Discount / 100))) AS [Pharmacy Purchases]
FROM Purchase;

CREATE VIEW Profit_Actual_Dispense AS
SELECT Sum((Dispense.Total + ((Dispense.Total * Dispense.Tax) / 100) - ((Dispense.Total + ((Dispense.Total * Dispense.Tax) / 100)) * Dispense.Discount / 100))) AS [Pharmacy Dispenses]
FROM Dispense;

CREATE VIEW reminder_follow AS
SELECT followup_call.follow_id,
       iif(PATIENT_DETAILS.Pet_Owner_SP = 0, PATIENT_DETAILS.patient_firstname || ' ' || PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS name,
       EMPLOYEES.emp_firstname || ' ' || EMPLOYEES.emp_lastname AS Employee, followup_call.follow_date,
       followup_call.follow_time, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_phone,
       PATIENT_DETAILS.patient_email, followup_call.follow_notes
FROM (followup_call INNER JOIN PATIENT_DETAILS ON PATIENT_DETAILS.patientId = followup_call.follow_patientid)
     INNER JOIN EMPLOYEES ON EMPLOYEES.empId = followup_call.follow_doctorid;

CREATE VIEW reminder_expenses AS
SELECT expenses.expId, Cat_Test.Exp_Name, expenses.exp_paid, expenses.exp_balance AS Balance,
       expenses.exp_date_modified, PAYMENT_STATUS.payment_status, Suppliers.Sup_name, Suppliers.Sup_contact_person,
       Suppliers.Sup_phoneno, Suppliers.Sup_mobileno, Suppliers.Sup_email, Suppliers.Sup_fax, expenses.percentage
FROM ((expenses LEFT OUTER JOIN Cat_Test ON expenses.exp_category = Cat_Test.CatId)
      LEFT OUTER JOIN PAYMENT_STATUS ON expenses.exp_status = PAYMENT_STATUS.payment_statusId)
      LEFT OUTER JOIN Suppliers ON Suppliers.SupId = expenses.exp_supplier
WHERE (expenses.exp_status <> 1 AND expenses.exp_status <> 4);

CREATE VIEW reminder_advan_expenses AS
SELECT expenses.expId, Cat_Test.Exp_Name, expenses.exp_paid, (expenses.exp_balance * -1) AS Balance,
       expenses.exp_date_modified, PAYMENT_STATUS.payment_status, Suppliers.Sup_name, Suppliers.Sup_contact_person,
       Suppliers.Sup_phoneno, Suppliers.Sup_mobileno, Suppliers.Sup_email, Suppliers.Sup_fax
FROM ((expenses LEFT OUTER JOIN Cat_Test ON expenses.exp_category = Cat_Test.CatId)
      LEFT OUTER JOIN PAYMENT_STATUS ON expenses.exp_status = PAYMENT_STATUS.payment_statusId)
      LEFT OUTER JOIN Suppliers ON Suppliers.SupId = expenses.exp_supplier
WHERE (expenses.exp_status <> 1 AND expenses.exp_status = 4);

CREATE VIEW dis_total AS
SELECT Dispense_Id, Total FROM Dispense_Payment GROUP BY Dispense_Id, Total;

CREATE VIEW dis_tot_balance AS
SELECT Dispense_Id, Dispense_Payment.Total, Sum(Dispense_Payment.Paid) AS totpaid, Min(Balance) AS bal,
       (Dispense_Payment.Total) - Sum(Dispense_Payment.Paid) AS ss
FROM Dispense_Payment GROUP BY Dispense_Id, Dispense_Payment.Total;

CREATE VIEW exp_PerM AS
SELECT * FROM Exp_Month WHERE MonthId >= 1 AND MonthId <= 12;

CREATE VIEW pres_prod_graph_Insert AS
SELECT Count(RX.rx_pres) AS Expr1000, RX.rx_pres,
       CAST(strftime('%m', rx_visited_date) AS INTEGER) AS Expr1002,
       CAST(strftime('%Y', rx_visited_date) AS INTEGER) AS Expr1003,
       CAST(strftime('%m', rx_visited_date) AS INTEGER) || '/' || CAST(strftime('%Y', rx_visited_date) AS INTEGER) AS Ds
FROM RX
GROUP BY RX.rx_pres, CAST(strftime('%m', rx_visited_date) AS INTEGER), CAST(strftime('%Y', rx_visited_date) AS INTEGER);

-- ---------------------------------------------------------------------------------------------
-- Rows the program needs
-- ---------------------------------------------------------------------------------------------
-- Settings 3: unused; 4: Local/Server re-select (frmOption, 1 Yes, 0 No); 5: date style (0 month-first,
-- 1 day-first); 6: 0 until the first start has set 5 from the system's date format.
INSERT INTO Settings (settingId, setting_value) VALUES (3, '');
INSERT INTO Settings (settingId, setting_value) VALUES (4, '0');
INSERT INTO Settings (settingId, setting_value) VALUES (5, '0');
INSERT INTO Settings (settingId, setting_value) VALUES (6, '0');

INSERT INTO reminder (id, Intervals, Popup, Delay, StartUp, Flash, Sound, Sound_On)
VALUES (1, 5, 1, 5, 0, 3, 'Default', 0);

INSERT INTO setup (setupId, setup_clinic, setup_phone, setup_fax, setup_country, setup_city, setup_zip, setup_state,
    setup_address, setup_email, setup_logo,
    setup_patient_file_no, setup_patient_file_prefix, setup_invoice_file_no, setup_invoice_file_prefix,
    setup_Dispense_file_no, setup_Dispense_file_prefix, setup_Purchase_file_no, setup_Purchase_file_prefix,
    setup_charge_file_no, setup_charge_file_prefix, setup_menu_file_no, setup_menu_file_prefix,
    setup_Dateformat, setup_currency, setup_financial, setup_show_reminder, Setup_StartUp_Doc_App,
    Setup_Tax1, Setup_Tax2, Setup_Alias1, Setup_Alias2, Setup_Tax_Type)
VALUES (1, 'My Company', '', '', '', '', '', '', '', '', 'Images/galderix-logo.jpg',
    1, '', 1, '', 1, '', 1, '', 1, '', 1, '',
    2, 3, 0, 0, NULL,
    0, 0, 'Tax 1', 'Tax 2', 0);

INSERT INTO currencies (currency_id, currency_name, currency_symbol) VALUES (1, 'US Dollar', '$');
INSERT INTO currencies (currency_id, currency_name, currency_symbol) VALUES (2, 'Euro', '€');
INSERT INTO currencies (currency_id, currency_name, currency_symbol) VALUES (3, 'British Pound', '£');

INSERT INTO TITLES (TitleId, Title) VALUES (1, 'Mr.');
INSERT INTO TITLES (TitleId, Title) VALUES (2, 'Mrs.');
INSERT INTO TITLES (TitleId, Title) VALUES (3, 'Ms.');
INSERT INTO TITLES (TitleId, Title) VALUES (4, 'Dr.');

INSERT INTO sex (sexid, sex) VALUES (1, 'Male');
INSERT INTO sex (sexid, sex) VALUES (2, 'Female');

-- 1-3 cannot be deleted (frmPatFile.7: "Admin, Employee or Nurse"); 2 is left out of every
-- appointment-taker list (emp_designation<>2); 3 is the administrator; "Doctor" makes the
-- speciality required when adding staff.
INSERT INTO DESIGNATIONS (desigId, desig_name, desig_status, desig_date_created, desig_date_modified)
VALUES (1, 'Employee', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO DESIGNATIONS (desigId, desig_name, desig_status, desig_date_created, desig_date_modified)
VALUES (2, 'Nurse', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO DESIGNATIONS (desigId, desig_name, desig_status, desig_date_created, desig_date_modified)
VALUES (3, 'Admin', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO DESIGNATIONS (desigId, desig_name, desig_status, desig_date_created, desig_date_modified)
VALUES (4, 'Doctor', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');

-- deptId 5 is the speciality of product charges (frmProducts.3).
INSERT INTO DEPARTMENTS (deptId, dept_name) VALUES (1, 'General');
INSERT INTO DEPARTMENTS (deptId, dept_name) VALUES (2, 'Consultation');
INSERT INTO DEPARTMENTS (deptId, dept_name) VALUES (3, 'Services');
INSERT INTO DEPARTMENTS (deptId, dept_name) VALUES (4, 'Maintenance');
INSERT INTO DEPARTMENTS (deptId, dept_name) VALUES (5, 'Products');

INSERT INTO Classes (Class_Id, Class_Name) VALUES (1, 'Regular');
INSERT INTO Classes (Class_Id, Class_Name) VALUES (2, 'VIP');

INSERT INTO DISEASES (diseaseId, disease_name) VALUES (1, 'General');
INSERT INTO DISEASES (diseaseId, disease_name) VALUES (2, 'Other');

INSERT INTO PAYMENT_MODES (modeId, mode) VALUES (1, 'Cash');
INSERT INTO PAYMENT_MODES (modeId, mode) VALUES (2, 'Cheque');
INSERT INTO PAYMENT_MODES (modeId, mode) VALUES (3, 'Credit Card');
INSERT INTO PAYMENT_MODES (modeId, mode) VALUES (4, 'Bank Transfer');

INSERT INTO PAYMENT_STATUS (payment_statusId, payment_status) VALUES (1, 'Paid');
INSERT INTO PAYMENT_STATUS (payment_statusId, payment_status) VALUES (2, 'Partially Paid');
INSERT INTO PAYMENT_STATUS (payment_statusId, payment_status) VALUES (3, 'Unpaid');
INSERT INTO PAYMENT_STATUS (payment_statusId, payment_status) VALUES (4, 'Advance Paid');

-- app_status is stored as the combo's SelectedIndex, so StatusId follows the natural row order.
INSERT INTO App_Status (StatusId, Status, Color) VALUES (1, 'Waiting', -32);
INSERT INTO App_Status (StatusId, Status, Color) VALUES (2, 'Booked', -5383962);
INSERT INTO App_Status (StatusId, Status, Color) VALUES (3, 'Cancelled', -18751);
INSERT INTO App_Status (StatusId, Status, Color) VALUES (4, 'Completed', -7278960);

INSERT INTO group_Type (cat_id, cat_name) VALUES (1, 'Company');
INSERT INTO group_Type (cat_id, cat_name) VALUES (2, 'Association');

INSERT INTO Form (Form_Id, Form_Name) VALUES (1, 'Piece');
INSERT INTO Form (Form_Id, Form_Name) VALUES (2, 'Box');
INSERT INTO Form (Form_Id, Form_Name) VALUES (3, 'Pack');
INSERT INTO Form (Form_Id, Form_Name) VALUES (4, 'Bottle');

INSERT INTO Manufacturer (Manufacturer_Id, Manufacturer) VALUES (1, 'Generic');

INSERT INTO PATIENT_NATIONALITY (locationId, location) VALUES (1, 'United States');
INSERT INTO PATIENT_NATIONALITY (locationId, location) VALUES (2, 'United Kingdom');
INSERT INTO PATIENT_NATIONALITY (locationId, location) VALUES (3, 'Canada');
INSERT INTO PATIENT_NATIONALITY (locationId, location) VALUES (4, 'Australia');
INSERT INTO PATIENT_NATIONALITY (locationId, location) VALUES (5, 'Germany');
INSERT INTO PATIENT_NATIONALITY (locationId, location) VALUES (6, 'France');
INSERT INTO Country (locationId, location) VALUES (1, 'United States');
INSERT INTO Country (locationId, location) VALUES (2, 'United Kingdom');
INSERT INTO Country (locationId, location) VALUES (3, 'Canada');
INSERT INTO Country (locationId, location) VALUES (4, 'Australia');
INSERT INTO Country (locationId, location) VALUES (5, 'Germany');
INSERT INTO Country (locationId, location) VALUES (6, 'France');

INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (1, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (2, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (3, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (4, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (5, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (6, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (7, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (8, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (9, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (10, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (11, 0);
INSERT INTO Exp_Month (MonthId, TotalExp) VALUES (12, 0);

-- The administrator: login admin, password admin. emp_password is
-- PwdEncoder.EncryptPass("admin", "&%#@?,:*") (DES-CBC + Base64), as frmAccessRights stores it.
INSERT INTO EMPLOYEES (empId, emp_title, emp_firstname, emp_lastname, emp_designation, emp_dept, emp_degree,
    emp_starttime, emp_closetime, emp_appointment, emp_dayoff, emp_Break_from, emp_Break_to, Emp_StartDay,
    SSN, Joining_Date, Emp_email)
VALUES (1, 1, 'System', 'Administrator', 3, 1, '',
    '1899-12-30 09:00:00', '1899-12-30 17:00:00', 3, '', '1899-12-30 13:00:00', '1899-12-30 14:00:00', 0,
    '', '2024-01-01 00:00:00', '');

INSERT INTO Rights (rightsId, empId, emp_login, emp_password, emp_discount,
    emp_clinicdata, emp_treatment, emp_staff, emp_insurance, emp_insuPrice, emp_expcategory, emp_disease,
    emp_specialest, emp_referral, emp_supplier, emp_accesrigts, emp_patFile, emp_patMedical, emp_pre,
    emp_patPhoto, emp_Appointment, emp_Invoices, emp_expenses, emp_ProfitLoss,
    emp_Search, emp_delete, emp_All, All_Doctors,
    emp_Groups, emp_Pro_Cat, emp_Products, emp_Purchase, emp_Returns, emp_Genitic, emp_Reminder, emp_follow,
    emp_Events, date_Created)
VALUES (1, 1, 'admin', 'xTMQ7jpnjQc=', 100,
    1, 1, 1, 1, 1, 1, 1,
    1, 1, 1, 1, 1, 1, 1,
    1, 1, 1, 1, 1,
    1, 1, 1, '1',
    1, 1, 1, 1, 1, 1, 1, 1,
    1, '2024-01-01 00:00:00');

INSERT INTO SRight (Right_id, Q_Active, FQ, FA, SQ, SA, ActiveForget) VALUES (1, 0, 0, '', 0, '', 0);

COMMIT;
