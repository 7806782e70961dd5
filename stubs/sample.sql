-- A small sample for trying the add-in: two users (张三, password 123456, level 2; 访客, password
-- guest, level 0 and so refused), a few parts and classes. Passwords are stored as the lowercase
-- hex SHA-256 of the plain password. Apply it with: sqlite3 sample.db < stubs/sample.sql
CREATE TABLE IF NOT EXISTS Users (UserName TEXT PRIMARY KEY, Password TEXT, UserLevel INTEGER);
CREATE TABLE IF NOT EXISTS Parts (PartCode TEXT PRIMARY KEY, PartName TEXT NOT NULL, PartSpec TEXT);
CREATE TABLE IF NOT EXISTS Classes (ClassCode TEXT PRIMARY KEY, ClassName TEXT);
INSERT OR REPLACE INTO Users VALUES ('张三', '8d969eef6ecad3c29a3a629280e686cf0c3f5d5a86aff3ca12020c923adc6c92', 2);
INSERT OR REPLACE INTO Users VALUES ('访客', '84983c60f7daadc1cb8698621f802c0d9f9a3c3c295c810748fb048115c186ec', 0);
INSERT OR REPLACE INTO Parts VALUES ('T-0001', '螺钉', 'M3x10');
INSERT OR REPLACE INTO Parts VALUES ('T-0002', '螺母', 'M3');
INSERT OR REPLACE INTO Parts VALUES ('P-0101', '电阻', '10K 0603');
INSERT OR REPLACE INTO Parts VALUES ('P-0100', '电容', '');
INSERT OR REPLACE INTO Classes VALUES ('T', '标准件');
INSERT OR REPLACE INTO Classes VALUES ('P', '外购件');
