-- Local database SMGS.mdb: the tables the program reads and writes, in their plainest form.
-- Here SMGS.mdb is a SQLite file made from this script (see README).

-- Start and school setup
CREATE TABLE users (UserId TEXT PRIMARY KEY, Pwd TEXT);
INSERT INTO users (UserId, Pwd) VALUES ('Admin', 'admin');
CREATE TABLE schoolname (schname TEXT, address1 TEXT, address2 TEXT, cityortown TEXT, phonenum TEXT, email TEXT, logo BLOB, website TEXT);
CREATE TABLE ACADEMIC (ACADEMIC TEXT PRIMARY KEY, STDATE DATETIME, EDDATE DATETIME);
CREATE TABLE MEDIUM (MEDIUM TEXT PRIMARY KEY);
CREATE TABLE grp (grp TEXT PRIMARY KEY);
CREATE TABLE cls (cls TEXT PRIMARY KEY);
CREATE TABLE sec (sec TEXT PRIMARY KEY);

-- School setup: subjects, exams, grades
CREATE TABLE SubjectList (SubjectName TEXT PRIMARY KEY, ShortName TEXT);
CREATE TABLE SUBJECT (ID INTEGER PRIMARY KEY, GRP TEXT, YR TEXT, SUBJECT TEXT, MEDIUM TEXT, acyear TEXT, MaxMarks INTEGER, orderNo INTEGER, IncInPer TEXT, passMarks INTEGER, ShortName TEXT);
CREATE TABLE ExamNames (id INTEGER PRIMARY KEY, cls TEXT, acyear TEXT, examName TEXT, medium TEXT, maxmarks FLOAT, orderNo INTEGER);
CREATE TABLE marksgrade (id INTEGER PRIMARY KEY, examId INTEGER, PerFrom FLOAT, PerTo FLOAT, gra TEXT);
CREATE TABLE exam_list (id INTEGER PRIMARY KEY, exam_list TEXT);
CREATE TABLE exam_master (id INTEGER PRIMARY KEY, subject TEXT, cls TEXT, medium TEXT, examtype TEXT, acyear TEXT);
CREATE TABLE holidays (id INTEGER PRIMARY KEY, hDate DATETIME, holiday TEXT, acyear TEXT);

-- Extra and transport fees
CREATE TABLE Extra_Fee (ID INTEGER PRIMARY KEY, admin_no INTEGER, academicYear TEXT, particulars TEXT, status TEXT NOT NULL, dueDate DATETIME NOT NULL, amount DOUBLE);
CREATE TABLE Transport_Fee (ID INTEGER PRIMARY KEY, admin_no INTEGER, academicYear TEXT, route INTEGER, point INTEGER, status TEXT, tMonth TEXT, amount DOUBLE);
CREATE TABLE RouteMaster (ID INTEGER PRIMARY KEY, routeName TEXT);
CREATE TABLE PointMaster (ID INTEGER PRIMARY KEY, route INTEGER, pointName TEXT, amount DOUBLE);

-- Admissions
-- admission: one row a student; admin_no is the internal number, admin_no1 the admission number shown to the user.
-- The student's name is first_name, middle_name, last_name; yea is the present class, sec and rollNo the allotment.
CREATE TABLE admission (admin_no INTEGER PRIMARY KEY, admin_no1 TEXT NOT NULL UNIQUE, academicyear TEXT, admindate DATETIME, Admission_For TEXT, first_name TEXT, middle_name TEXT, last_name TEXT, gender TEXT, dob DATETIME, grp TEXT, yea TEXT, sec TEXT, rollNo INTEGER, medium TEXT, category TEXT, idmarks1 TEXT, idmarks2 TEXT, effect_date DATETIME, caste TEXT, religion TEXT, nationality TEXT, optional_language TEXT, address TEXT, city TEXT, state TEXT, country TEXT, Phone TEXT, Mobile TEXT, Email TEXT, pre_school TEXT, status TEXT, Photo BLOB, joinedclass TEXT);
CREATE TABLE parents (admin_no1 TEXT PRIMARY KEY, fat_Name TEXT, fat_Qualification TEXT, fat_Occupation TEXT, fat_Phone TEXT, fat_Mobile TEXT, fat_Email TEXT, fat_AnnualIncome DOUBLE, mot_Name TEXT, mot_Qualification TEXT, mot_Occupation TEXT, mot_Phone TEXT, mot_Mobile TEXT, mot_Email TEXT, mot_AnnualIncome DOUBLE, gua_Name TEXT, gua_Relationship TEXT, gua_Qualification TEXT, gua_Occupation TEXT, gua_Phone TEXT, gua_Mobile TEXT);
CREATE TABLE religion (religion TEXT PRIMARY KEY);
CREATE TABLE caste (casteName TEXT PRIMARY KEY);
CREATE TABLE castecategory (ID INTEGER PRIMARY KEY, CasteCategoryName TEXT, casteName TEXT);

-- Employees
-- Employees: one row an employee (EmpType holds the type's name); Employee_Salary: the salary of each employee.
CREATE TABLE Employee_Types (Id INTEGER PRIMARY KEY, EmpType TEXT);
CREATE TABLE Employees (EmpId INTEGER PRIMARY KEY, EmpName TEXT, EmpType TEXT, Designation TEXT, Gender TEXT, DOB DATETIME, DOJ DATETIME, Qualification TEXT, Address TEXT, City TEXT, Phone TEXT, Mobile TEXT, Email TEXT);
CREATE TABLE Employee_Salary (EmpId INTEGER PRIMARY KEY, Basic DOUBLE, DA DOUBLE, HRA DOUBLE, TA DOUBLE, PF DOUBLE, PTax DOUBLE, AccountNo TEXT);
-- Report_Cols: the fields a report may show (ColumnName, a field of its query), whether shown, under which heading, in which order.
-- Seeded for the employee profile and salary reports and for the admissions profile that the web export renames by.
CREATE TABLE Report_Cols (Id INTEGER PRIMARY KEY, ReportName TEXT, Selected BIT, ColumnName TEXT, ColumnHead TEXT, OrderNo INTEGER);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 1, 'EmpId', 'Emp Id', 1);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 1, 'EmpName', 'Employee Name', 2);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 1, 'Designation', 'Designation', 3);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'EmpType', 'Type', 4);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'Gender', 'Gender', 5);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'DOB', 'Date of Birth', 6);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'DOJ', 'Date of Joining', 7);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'Qualification', 'Qualification', 8);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'Address', 'Address', 9);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'City', 'City', 10);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'Phone', 'Phone', 11);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 1, 'Mobile', 'Mobile', 12);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfiles', 0, 'Email', 'E-mail', 13);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 1, 'EmpName', 'Employee Name', 1);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 1, 'Designation', 'Designation', 2);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 1, 'Basic', 'Basic', 3);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 1, 'DA', 'DA', 4);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 1, 'HRA', 'HRA', 5);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 0, 'TA', 'TA', 6);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 0, 'PF', 'PF', 7);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 0, 'PTax', 'Prof. Tax', 8);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('EmpProfileSal', 0, 'AccountNo', 'Account No', 9);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'AdminNo', 'Admin No', 1);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'StudentName', 'Student Name', 2);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'Cls', 'Class', 3);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'sec', 'Section', 4);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'rollNo', 'Roll No', 5);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'gender', 'Gender', 6);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'dob', 'Date of Birth', 7);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'medium', 'Medium', 8);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'religion', 'Religion', 9);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'caste', 'Caste', 10);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'address', 'Address', 11);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'city', 'City', 12);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'Phone', 'Phone', 13);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'Mobile', 'Mobile', 14);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'Email', 'E-mail', 15);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'fat_Name', 'Father Name', 16);
INSERT INTO Report_Cols (ReportName, Selected, ColumnName, ColumnHead, OrderNo) VALUES ('Admissions', 1, 'mot_Name', 'Mother Name', 17);

-- Mail and SMS
-- Emails: the sending accounts (SETTINGS > EMAIL); Port 0 or blank sends plain on the client's default port, any other as stored, with SSL.
CREATE TABLE Emails (Id INTEGER PRIMARY KEY, EmailId TEXT, Pwd TEXT, Port TEXT, Host TEXT);
-- EmailSettings: the mail templates by report; seeded for the three the progress card and performance mails ask for.
-- (Admin No), (Student Name), (Class), (Exam), (School Name), (Place) and InsertTable (the marks table) are filled in by the forms.
CREATE TABLE EmailSettings (ReportName TEXT PRIMARY KEY, Message TEXT);
INSERT INTO EmailSettings (ReportName, Message) VALUES ('Progress Card - One Exam', '<p>Dear Parent,</p><p>The marks of (Student Name), Admission No (Admin No), class (Class), in (Exam):</p>InsertTable<p>Yours faithfully,<br>(School Name), (Place)</p>');
INSERT INTO EmailSettings (ReportName, Message) VALUES ('Progress Card - Multiple Exam', '<p>Dear Parent,</p><p>The marks of (Student Name), Admission No (Admin No), class (Class), in the exams so far:</p>InsertTable<p>Yours faithfully,<br>(School Name), (Place)</p>');
INSERT INTO EmailSettings (ReportName, Message) VALUES ('Student Performance', '<p>Dear Parent,</p><p>The performance of (Student Name), Admission No (Admin No), class (Class):</p>InsertTable<p>Yours faithfully,<br>(School Name), (Place)</p>');
CREATE TABLE EmailsSent (ID INTEGER PRIMARY KEY, ReportName TEXT, tDate DATETIME, Email TEXT, Message TEXT);
-- ComPortSettings: the phones on record and their COM ports.
CREATE TABLE ComPortSettings (MobileNo TEXT PRIMARY KEY, CommPort TEXT);
-- MobileSMSSettings: the SMS templates by report; seeded for the progress card and dues SMS screens.
-- <Exam Name>, <Student Name>, <Admin No>, <Subjects>, <Class> and <Fees> are filled in by the forms.
CREATE TABLE MobileSMSSettings (ReportName TEXT PRIMARY KEY, Message TEXT);
INSERT INTO MobileSMSSettings (ReportName, Message) VALUES ('Progress Card', 'Marks of <Student Name> (<Admin No>) in <Exam Name>: <Subjects>');
INSERT INTO MobileSMSSettings (ReportName, Message) VALUES ('Due Reminder', 'Fees due for <Student Name> (<Admin No>), <Class>: <Fees>kindly pay within 10 days.');
CREATE TABLE MobileSMS (ID INTEGER PRIMARY KEY, ReportName TEXT, tDate DATETIME, MobileNo TEXT, Message TEXT);

-- Fees
-- FeeMaster: the fee heads (SHNo: the account sub head the fee is paid into; printName: the name on printed lists).
CREATE TABLE FeeMaster (Id INTEGER PRIMARY KEY, feename TEXT, SHNo INTEGER, printName TEXT);
CREATE TABLE SubHeads (SHNo INTEGER PRIMARY KEY, SHName TEXT, overhead INTEGER);
-- The class fee structure: instalments, and each instalment's split over account sub heads.
CREATE TABLE Adm_classfeemaster (ID INTEGER PRIMARY KEY, classfor TEXT, medium TEXT, feeId INTEGER, instno INTEGER, duedt DATETIME, amt DOUBLE, grp TEXT, academicyear TEXT);
CREATE TABLE Adm_classfeeaccounts (ID INTEGER PRIMARY KEY, classfor TEXT, medium TEXT, feeId INTEGER, grp TEXT, academicyear TEXT, accountId INTEGER, fee DOUBLE);
-- Fee receipts and their lines: feeType 'Fee' (refId an Adm_classfeemaster ID), 'Transport' (a Transport_Fee ID) or 'ExtraFee' (an Extra_Fee ID).
CREATE TABLE Fee_Transaction (Id INTEGER PRIMARY KEY, admin_no INTEGER, ReceiptNo TEXT, tDate DATETIME, Amount DOUBLE, fine DOUBLE, academicyear TEXT);
CREATE TABLE Fee_TransactionDetails (Id INTEGER PRIMARY KEY, transId INTEGER, feeType TEXT, refId INTEGER, feeId INTEGER, MonthName TEXT, Particulars TEXT, Fee DOUBLE);
-- Dues left or paid at a receipt (its tDate): account 36 is the student's dues, credit 26 a due left.
CREATE TABLE FeeDueVouchers (Id INTEGER PRIMARY KEY, admin_no INTEGER, academicyear TEXT, tDate DATETIME, debit INTEGER, credit INTEGER, amount DOUBLE);
-- The receipt number setting: one row, seeded here because FeeSettingsForm shows and updates it.
CREATE TABLE ReceiptNo (Id INTEGER PRIMARY KEY, feereceiptype INTEGER, receiptFormat TEXT);
INSERT INTO ReceiptNo (Id, feereceiptype, receiptFormat) VALUES (1, 1, 'ReceiptNo');
CREATE TABLE CancelledReceipts (Id INTEGER PRIMARY KEY, AdminNo INTEGER, ReceiptNo TEXT, ReceiptDate DATETIME, ReceiptAmount DOUBLE, CancelledDate DATETIME, CancelledBy TEXT);
-- Concessions: receiptNo and recDate stay empty until a receipt uses the concession.
CREATE TABLE Concessions (id INTEGER PRIMARY KEY, admin_No INTEGER, academicyear TEXT, concessionAmount DOUBLE, remarks TEXT, tDate DATETIME, receiptNo TEXT, recDate DATETIME);
-- The columns a user chose for a report, as "A,B,".
CREATE TABLE ReportColumns (ReportName TEXT PRIMARY KEY, Columns TEXT);

-- Web exports
-- marks: a student's (admission.admin_no) marks in one subject (SUBJECT.ID) of one exam (ExamNames.id); null when not entered.
CREATE TABLE marks (id INTEGER PRIMARY KEY, examId INTEGER, admin_no INTEGER, subjectId INTEGER, marks DOUBLE);
-- attendance: a student's day (aDate), each half 'P' present or 'A' absent.
CREATE TABLE attendance (id INTEGER PRIMARY KEY, admin_no INTEGER, academicyear TEXT, aDate DATETIME, AM TEXT, PM TEXT);
