-- Web database of the school program (Microsoft SQL Server), to run in an empty database named
-- SMGSWeb. Only the tables, columns and procedures that the program uses. Rows carry the school's
-- id (School_Info.id) as schoolCode. The procedures RETURN 1 when they wrote; Insert_Students,
-- Insert_Fees and Insert_MarksCols RETURN 0 when the row is already there, Modify_ and Delete_
-- procedures when it is not.

CREATE TABLE School_Info (
    id int IDENTITY(1,1) PRIMARY KEY,
    website nvarchar(100)
)
GO
CREATE TABLE Class_Info (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    className nvarchar(50),
    orderNo int
)
GO
CREATE TABLE Exams (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    examName nvarchar(50),
    orderNo int
)
GO
CREATE TABLE Students (
    id int IDENTITY(1,1) PRIMARY KEY,
    AdminNo nvarchar(50),
    schoolCode int,
    StudentName nvarchar(100),
    ClassId int,
    PhotoPath nvarchar(255),
    col1 nvarchar(255),
    col2 nvarchar(255),
    col3 nvarchar(255),
    col4 nvarchar(255),
    col5 nvarchar(255),
    col6 nvarchar(255),
    col7 nvarchar(255),
    col8 nvarchar(255),
    col9 nvarchar(255),
    col10 nvarchar(255),
    col11 nvarchar(255),
    col12 nvarchar(255),
    col13 nvarchar(255),
    col14 nvarchar(255),
    col15 nvarchar(255),
    col16 nvarchar(255),
    col17 nvarchar(255),
    col18 nvarchar(255),
    col19 nvarchar(255),
    col20 nvarchar(255)
)
GO
CREATE TABLE Marks (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    classId int,
    examId int,
    AdminNo nvarchar(50),
    col1 nvarchar(50),
    col2 nvarchar(50),
    col3 nvarchar(50),
    col4 nvarchar(50),
    col5 nvarchar(50),
    col6 nvarchar(50),
    col7 nvarchar(50),
    col8 nvarchar(50),
    col9 nvarchar(50),
    col10 nvarchar(50),
    col11 nvarchar(50),
    col12 nvarchar(50),
    col13 nvarchar(50),
    col14 nvarchar(50),
    col15 nvarchar(50),
    col16 nvarchar(50),
    col17 nvarchar(50),
    col18 nvarchar(50),
    col19 nvarchar(50),
    col20 nvarchar(50)
)
GO
CREATE TABLE Fees (
    id int IDENTITY(1,1) PRIMARY KEY,
    AdminNo nvarchar(50),
    schoolCode int,
    col1 nvarchar(50),
    col2 nvarchar(50),
    col3 nvarchar(50),
    col4 nvarchar(50),
    col5 nvarchar(50),
    col6 nvarchar(50),
    col7 nvarchar(50),
    col8 nvarchar(50),
    col9 nvarchar(50),
    col10 nvarchar(50),
    tDate datetime,
    ttDate datetime
)
GO
CREATE TABLE FeeReceipts (
    id int IDENTITY(1,1) PRIMARY KEY,
    AdminNo nvarchar(50),
    schoolCode int,
    col1 nvarchar(50),
    col2 nvarchar(50),
    col3 nvarchar(50),
    col4 nvarchar(50),
    col5 nvarchar(50),
    col6 nvarchar(50),
    col7 nvarchar(50),
    col8 nvarchar(50),
    col9 nvarchar(50),
    col10 nvarchar(50),
    tDate datetime,
    ttDate datetime
)
GO
CREATE TABLE Attendance (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    AdminNo nvarchar(50),
    AM nvarchar(10),
    PM nvarchar(10),
    tDate datetime,
    ttDate datetime
)
GO
CREATE TABLE FeeStructure (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    classId int,
    feeName nvarchar(50),
    dueDate datetime,
    amount float,
    orderNo int
)
GO
CREATE TABLE Students_Cols (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    colName nvarchar(50),
    colHead nvarchar(50),
    colWidth int,
    colType nvarchar(20),
    orderNo int
)
GO
CREATE TABLE Attendance_Cols (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    colName nvarchar(50),
    colHead nvarchar(50),
    colWidth int,
    colType nvarchar(20),
    orderNo int
)
GO
CREATE TABLE Marks_Cols (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    classId int,
    colName nvarchar(50),
    colHead nvarchar(50),
    colWidth int,
    colType nvarchar(20),
    orderNo int
)
GO
CREATE TABLE Fees_Cols (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    colName nvarchar(50),
    colHead nvarchar(50),
    colWidth int,
    colType nvarchar(20),
    orderNo int,
    totals nchar(1) NOT NULL
)
GO
CREATE TABLE FeeReceipts_Cols (
    id int IDENTITY(1,1) PRIMARY KEY,
    schoolCode int,
    colName nvarchar(50),
    colHead nvarchar(50),
    colWidth int,
    colType nvarchar(20),
    orderNo int,
    totals nchar(1) NOT NULL
)
GO

INSERT INTO School_Info (website) VALUES ('www.sampleschool.edu')
GO

CREATE PROCEDURE Insert_Students
    @AdminNo nvarchar(50),
    @schoolCode int,
    @StudentName nvarchar(100),
    @classId int,
    @PhotoPath nvarchar(255),
    @col1 nvarchar(255),
    @col2 nvarchar(255),
    @col3 nvarchar(255),
    @col4 nvarchar(255),
    @col5 nvarchar(255),
    @col6 nvarchar(255),
    @col7 nvarchar(255),
    @col8 nvarchar(255),
    @col9 nvarchar(255),
    @col10 nvarchar(255),
    @col11 nvarchar(255),
    @col12 nvarchar(255),
    @col13 nvarchar(255),
    @col14 nvarchar(255),
    @col15 nvarchar(255),
    @col16 nvarchar(255),
    @col17 nvarchar(255),
    @col18 nvarchar(255),
    @col19 nvarchar(255),
    @col20 nvarchar(255)
AS
BEGIN
    IF EXISTS (SELECT id FROM Students WHERE schoolCode = @schoolCode AND AdminNo = @AdminNo)
        RETURN 0
    INSERT INTO Students (AdminNo, schoolCode, StudentName, ClassId, PhotoPath, col1, col2, col3, col4, col5, col6, col7, col8, col9, col10, col11, col12, col13, col14, col15, col16, col17, col18, col19, col20)
    VALUES (@AdminNo, @schoolCode, @StudentName, @classId, @PhotoPath, @col1, @col2, @col3, @col4, @col5, @col6, @col7, @col8, @col9, @col10, @col11, @col12, @col13, @col14, @col15, @col16, @col17, @col18, @col19, @col20)
    RETURN 1
END
GO

-- ttDate marks one upload; the program reads it back as text and finds the upload's rows by it,
-- so it is kept to the whole second (datetime2(0)), which that text shows in full.
CREATE PROCEDURE Insert_Fees
    @AdminNo nvarchar(50),
    @schoolCode int,
    @col1 nvarchar(50),
    @col2 nvarchar(50),
    @col3 nvarchar(50),
    @col4 nvarchar(50),
    @col5 nvarchar(50),
    @col6 nvarchar(50),
    @col7 nvarchar(50),
    @col8 nvarchar(50),
    @col9 nvarchar(50),
    @col10 nvarchar(50),
    @tDate datetime,
    @ttDate datetime2(0)
AS
BEGIN
    IF EXISTS (SELECT id FROM Fees WHERE schoolCode = @schoolCode AND AdminNo = @AdminNo)
        RETURN 0
    INSERT INTO Fees (AdminNo, schoolCode, col1, col2, col3, col4, col5, col6, col7, col8, col9, col10, tDate, ttDate)
    VALUES (@AdminNo, @schoolCode, @col1, @col2, @col3, @col4, @col5, @col6, @col7, @col8, @col9, @col10, @tDate, @ttDate)
    RETURN 1
END
GO

CREATE PROCEDURE Insert_MarksCols
    @schoolCode int,
    @classId int,
    @colName nvarchar(50),
    @colHead nvarchar(50),
    @colWidth int,
    @colType nvarchar(20),
    @orderNo int
AS
BEGIN
    IF EXISTS (SELECT id FROM Marks_Cols WHERE schoolCode = @schoolCode AND classId = @classId AND colName = @colName)
        RETURN 0
    INSERT INTO Marks_Cols (schoolCode, classId, colName, colHead, colWidth, colType, orderNo)
    VALUES (@schoolCode, @classId, @colName, @colHead, @colWidth, @colType, @orderNo)
    RETURN 1
END
GO

-- Saving the headings sends every row again: a column already there is updated.
CREATE PROCEDURE Insert_MarksCols2
    @schoolCode int,
    @classId int,
    @colName nvarchar(50),
    @colHead nvarchar(50),
    @colWidth int,
    @colType nvarchar(20),
    @orderNo int
AS
BEGIN
    IF EXISTS (SELECT id FROM Marks_Cols WHERE schoolCode = @schoolCode AND classId = @classId AND colName = @colName)
        UPDATE Marks_Cols SET colHead = @colHead, colWidth = @colWidth, colType = @colType, orderNo = @orderNo
        WHERE schoolCode = @schoolCode AND classId = @classId AND colName = @colName
    ELSE
        INSERT INTO Marks_Cols (schoolCode, classId, colName, colHead, colWidth, colType, orderNo)
        VALUES (@schoolCode, @classId, @colName, @colHead, @colWidth, @colType, @orderNo)
    RETURN 1
END
GO

CREATE PROCEDURE Modify_MarksCols
    @id int,
    @colName nvarchar(50),
    @colHead nvarchar(50),
    @colWidth int,
    @colType nvarchar(20),
    @orderNo int
AS
BEGIN
    IF NOT EXISTS (SELECT id FROM Marks_Cols WHERE id = @id)
        RETURN 0
    UPDATE Marks_Cols SET colName = @colName, colHead = @colHead, colWidth = @colWidth, colType = @colType, orderNo = @orderNo
    WHERE id = @id
    RETURN 1
END
GO

CREATE PROCEDURE Delete_MarksCols
    @id int
AS
BEGIN
    IF NOT EXISTS (SELECT id FROM Marks_Cols WHERE id = @id)
        RETURN 0
    DELETE FROM Marks_Cols WHERE id = @id
    RETURN 1
END
GO

CREATE PROCEDURE Delete_MarksCols2
    @schoolCode int,
    @classId int,
    @colName nvarchar(50)
AS
BEGIN
    IF NOT EXISTS (SELECT id FROM Marks_Cols WHERE schoolCode = @schoolCode AND classId = @classId AND colName = @colName)
        RETURN 0
    DELETE FROM Marks_Cols WHERE schoolCode = @schoolCode AND classId = @classId AND colName = @colName
    RETURN 1
END
GO

CREATE PROCEDURE Insert_FeeStructure
    @schoolCode int,
    @classId int,
    @feeName nvarchar(50),
    @dueDate datetime,
    @amount float,
    @orderNo int
AS
BEGIN
    INSERT INTO FeeStructure (schoolCode, classId, feeName, dueDate, amount, orderNo)
    VALUES (@schoolCode, @classId, @feeName, @dueDate, @amount, @orderNo)
    RETURN 1
END
GO

CREATE PROCEDURE Modify_FeeStructure
    @id int,
    @feeName nvarchar(50),
    @dueDate datetime,
    @amount float,
    @orderNo int
AS
BEGIN
    IF NOT EXISTS (SELECT id FROM FeeStructure WHERE id = @id)
        RETURN 0
    UPDATE FeeStructure SET feeName = @feeName, dueDate = @dueDate, amount = @amount, orderNo = @orderNo
    WHERE id = @id
    RETURN 1
END
GO

CREATE PROCEDURE Delete_FeeStructure
    @id int
AS
BEGIN
    IF NOT EXISTS (SELECT id FROM FeeStructure WHERE id = @id)
        RETURN 0
    DELETE FROM FeeStructure WHERE id = @id
    RETURN 1
END
GO

-- Headings of the profile, fee receipt and fee uploads: saving sends every row again, so a
-- column already there (by school and colName) is updated, as in Insert_MarksCols2.
CREATE PROCEDURE Insert_StudentsCols
    @schoolCode int,
    @colName nvarchar(50),
    @colHead nvarchar(50),
    @colWidth int,
    @colType nvarchar(20),
    @orderNo int
AS
BEGIN
    IF EXISTS (SELECT id FROM Students_Cols WHERE schoolCode = @schoolCode AND colName = @colName)
        UPDATE Students_Cols SET colHead = @colHead, colWidth = @colWidth, colType = @colType, orderNo = @orderNo
        WHERE schoolCode = @schoolCode AND colName = @colName
    ELSE
        INSERT INTO Students_Cols (schoolCode, colName, colHead, colWidth, colType, orderNo)
        VALUES (@schoolCode, @colName, @colHead, @colWidth, @colType, @orderNo)
    RETURN 1
END
GO

CREATE PROCEDURE Insert_FeeReceiptsCols
    @schoolCode int,
    @colName nvarchar(50),
    @colHead nvarchar(50),
    @colWidth int,
    @colType nvarchar(20),
    @orderNo int,
    @totals nchar(1)
AS
BEGIN
    IF EXISTS (SELECT id FROM FeeReceipts_Cols WHERE schoolCode = @schoolCode AND colName = @colName)
        UPDATE FeeReceipts_Cols SET colHead = @colHead, colWidth = @colWidth, colType = @colType, orderNo = @orderNo, totals = @totals
        WHERE schoolCode = @schoolCode AND colName = @colName
    ELSE
        INSERT INTO FeeReceipts_Cols (schoolCode, colName, colHead, colWidth, colType, orderNo, totals)
        VALUES (@schoolCode, @colName, @colHead, @colWidth, @colType, @orderNo, @totals)
    RETURN 1
END
GO

CREATE PROCEDURE Insert_FeesCols
    @schoolCode int,
    @colName nvarchar(50),
    @colHead nvarchar(50),
    @colWidth int,
    @colType nvarchar(20),
    @orderNo int,
    @totals nchar(1)
AS
BEGIN
    IF EXISTS (SELECT id FROM Fees_Cols WHERE schoolCode = @schoolCode AND colName = @colName)
        UPDATE Fees_Cols SET colHead = @colHead, colWidth = @colWidth, colType = @colType, orderNo = @orderNo, totals = @totals
        WHERE schoolCode = @schoolCode AND colName = @colName
    ELSE
        INSERT INTO Fees_Cols (schoolCode, colName, colHead, colWidth, colType, orderNo, totals)
        VALUES (@schoolCode, @colName, @colHead, @colWidth, @colType, @orderNo, @totals)
    RETURN 1
END
GO

-- Uploads of marks, fee receipts and absents. A row already there is not added again (RETURN 0):
-- the student's marks of that class and exam, the same receipt (the student with the same
-- columns), the student's absents of that day. ttDate marks one upload, kept to the whole second
-- as in Insert_Fees.
CREATE PROCEDURE Insert_Marks
    @schoolCode int,
    @classId int,
    @examId int,
    @AdminNo nvarchar(50),
    @col1 nvarchar(50),
    @col2 nvarchar(50),
    @col3 nvarchar(50),
    @col4 nvarchar(50),
    @col5 nvarchar(50),
    @col6 nvarchar(50),
    @col7 nvarchar(50),
    @col8 nvarchar(50),
    @col9 nvarchar(50),
    @col10 nvarchar(50),
    @col11 nvarchar(50),
    @col12 nvarchar(50),
    @col13 nvarchar(50),
    @col14 nvarchar(50),
    @col15 nvarchar(50),
    @col16 nvarchar(50),
    @col17 nvarchar(50),
    @col18 nvarchar(50),
    @col19 nvarchar(50),
    @col20 nvarchar(50)
AS
BEGIN
    IF EXISTS (SELECT id FROM Marks WHERE schoolCode = @schoolCode AND classId = @classId AND examId = @examId AND AdminNo = @AdminNo)
        RETURN 0
    INSERT INTO Marks (schoolCode, classId, examId, AdminNo, col1, col2, col3, col4, col5, col6, col7, col8, col9, col10, col11, col12, col13, col14, col15, col16, col17, col18, col19, col20)
    VALUES (@schoolCode, @classId, @examId, @AdminNo, @col1, @col2, @col3, @col4, @col5, @col6, @col7, @col8, @col9, @col10, @col11, @col12, @col13, @col14, @col15, @col16, @col17, @col18, @col19, @col20)
    RETURN 1
END
GO

CREATE PROCEDURE Insert_FeeReceipts
    @AdminNo nvarchar(50),
    @schoolCode int,
    @col1 nvarchar(50),
    @col2 nvarchar(50),
    @col3 nvarchar(50),
    @col4 nvarchar(50),
    @col5 nvarchar(50),
    @col6 nvarchar(50),
    @col7 nvarchar(50),
    @col8 nvarchar(50),
    @col9 nvarchar(50),
    @col10 nvarchar(50),
    @tDate datetime,
    @ttDate datetime2(0)
AS
BEGIN
    IF EXISTS (SELECT id FROM FeeReceipts WHERE schoolCode = @schoolCode AND AdminNo = @AdminNo AND col1 = @col1 AND col2 = @col2 AND col3 = @col3
               AND col4 = @col4 AND col5 = @col5 AND col6 = @col6 AND col7 = @col7 AND col8 = @col8 AND col9 = @col9 AND col10 = @col10)
        RETURN 0
    INSERT INTO FeeReceipts (AdminNo, schoolCode, col1, col2, col3, col4, col5, col6, col7, col8, col9, col10, tDate, ttDate)
    VALUES (@AdminNo, @schoolCode, @col1, @col2, @col3, @col4, @col5, @col6, @col7, @col8, @col9, @col10, @tDate, @ttDate)
    RETURN 1
END
GO

CREATE PROCEDURE Insert_Attendance
    @AdminNo nvarchar(50),
    @AM nvarchar(10),
    @PM nvarchar(10),
    @schoolCode int,
    @tDate datetime,
    @ttDate datetime2(0)
AS
BEGIN
    IF EXISTS (SELECT id FROM Attendance WHERE schoolCode = @schoolCode AND AdminNo = @AdminNo AND tDate = @tDate)
        RETURN 0
    INSERT INTO Attendance (schoolCode, AdminNo, AM, PM, tDate, ttDate)
    VALUES (@schoolCode, @AdminNo, @AM, @PM, @tDate, @ttDate)
    RETURN 1
END
GO
