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

-- ExtraTransport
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
