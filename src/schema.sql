-- The tables the time clock reads and writes, with just the columns it uses.
CREATE TABLE 使用者權限管理表 (
    DIN INT,
    ID卡號 NVARCHAR(10)
);
CREATE TABLE ras_Users (
    DIN INT,
    UserName NVARCHAR(50)
);
CREATE TABLE ras_AttRecord (
    ID INT IDENTITY(1,1) PRIMARY KEY,
    DN INT,
    DIN INT,
    Clock DATETIME,
    VerifyMode INT,
    Action INT,
    AttTypeId NVARCHAR(10),
    CollectDate DATETIME,
    JobCode INT,
    Antipassback INT,
    LastUpdatedUID INT,
    LastUpdatedDate DATETIME,
    Remark NVARCHAR(100)
);
