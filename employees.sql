-- Two employees and their cards. The start enters them when it makes a new database.
INSERT INTO ras_Users (DIN, UserName) VALUES (1001, N'王小明');
INSERT INTO 使用者權限管理表 (DIN, ID卡號) VALUES (1001, N'0012345678');
INSERT INTO ras_Users (DIN, UserName) VALUES (1002, N'陳美玲');
INSERT INTO 使用者權限管理表 (DIN, ID卡號) VALUES (1002, N'0087654321');
