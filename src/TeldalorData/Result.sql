-- Schema and seed of TeldalorData/Result.teldalor. Text compares without regard to case, as in
-- Jet; dates are kept as 'yyyy-MM-dd HH:mm:ss' text. No users and no readings: the first start
-- asks for the first user.
CREATE TABLE UserProfile (UP_AutoID INTEGER PRIMARY KEY AUTOINCREMENT, UP_UserID TEXT COLLATE NOCASE,
  UP_Name TEXT COLLATE NOCASE, UP_Birthdat DATETIME, UP_Sex INT, UP_Height REAL, UP_Height1 REAL,
  UP_Height2 REAL, UP_Weight REAL, UP_TargetU REAL, UP_TargetU1 REAL, UP_TargetL REAL, UP_TargetL1 REAL,
  UP_Time1 DATETIME, UP_Time2 DATETIME, UP_Time3 DATETIME, UP_Time4 DATETIME, UP_Time5 DATETIME,
  UP_Time6 DATETIME, UP_Time7 DATETIME, UP_Sys_TargetU REAL, UP_Sys_TargetL REAL, UP_Dia_TargetU REAL,
  UP_Dia_TargetL REAL);
CREATE TABLE UserSystemSet (US_AutoID INTEGER PRIMARY KEY AUTOINCREMENT, US_UserID TEXT COLLATE NOCASE,
  US_Lang INT, US_BGUnit INT, US_Meter INT, US_COM INT, US_BPUnit INT, US_HeightUnit INT, US_WeightUnit INT);
-- MR_Type 1 is a glucose reading, 2 a blood pressure reading (systolic, diastolic, pulse).
CREATE TABLE MResult (MR_AutoID INTEGER PRIMARY KEY AUTOINCREMENT, MR_UserID TEXT COLLATE NOCASE,
  MR_Date DATETIME, MR_Time DATETIME, MR_Slot INT, MR_Type INT, MR_Value1 REAL, MR_Value2 REAL,
  MR_Value3 REAL, MR_Note TEXT COLLATE NOCASE, MR_UploadDate DATETIME);
CREATE TABLE LanguageItem (LI_Type TEXT COLLATE NOCASE, LI_Language TEXT COLLATE NOCASE, LI_Cde INT,
  LI_Context TEXT COLLATE NOCASE);
CREATE TABLE LanguageName (LI_Cde INT, LanguageName TEXT COLLATE NOCASE, Visible INT, OrderNo INT);
CREATE TABLE MeterInfo (MeterName TEXT COLLATE NOCASE, MeterID TEXT COLLATE NOCASE, OrderNo INT, Visible INT);
CREATE TABLE LiveUpdate (UP_AutoID INTEGER PRIMARY KEY AUTOINCREMENT, UP_RemotePath TEXT);

INSERT INTO LanguageName VALUES (1, 'English', 1, 1), (2, '繁體中文', 1, 2);
INSERT INTO MeterInfo VALUES ('Meter TD42A', 'TD42A', 1, 1), ('Meter BG100', 'BG100', 2, 1);
INSERT INTO LanguageItem VALUES ('slot', 'en', 0, 'All'),
  ('slot', 'zh-TW', 0, '全部'),
  ('slot', 'en', 1, 'Night'),
  ('slot', 'zh-TW', 1, '夜間'),
  ('slot', 'en', 2, 'Before breakfast'),
  ('slot', 'zh-TW', 2, '早餐前'),
  ('slot', 'en', 3, 'After breakfast'),
  ('slot', 'zh-TW', 3, '早餐後'),
  ('slot', 'en', 4, 'Before lunch'),
  ('slot', 'zh-TW', 4, '午餐前'),
  ('slot', 'en', 5, 'After lunch'),
  ('slot', 'zh-TW', 5, '午餐後'),
  ('slot', 'en', 6, 'Before dinner'),
  ('slot', 'zh-TW', 6, '晚餐前'),
  ('slot', 'en', 7, 'After dinner'),
  ('slot', 'zh-TW', 7, '晚餐後'),
  ('slot', 'en', 8, 'Bedtime'),
  ('slot', 'zh-TW', 8, '睡前');
INSERT INTO LanguageItem VALUES ('WeekDayName', 'en', 1, 'Sunday'),
  ('WeekDayName', 'zh-TW', 1, '星期日'),
  ('WeekDayName', 'en', 2, 'Monday'),
  ('WeekDayName', 'zh-TW', 2, '星期一'),
  ('WeekDayName', 'en', 3, 'Tuesday'),
  ('WeekDayName', 'zh-TW', 3, '星期二'),
  ('WeekDayName', 'en', 4, 'Wednesday'),
  ('WeekDayName', 'zh-TW', 4, '星期三'),
  ('WeekDayName', 'en', 5, 'Thursday'),
  ('WeekDayName', 'zh-TW', 5, '星期四'),
  ('WeekDayName', 'en', 6, 'Friday'),
  ('WeekDayName', 'zh-TW', 6, '星期五'),
  ('WeekDayName', 'en', 7, 'Saturday'),
  ('WeekDayName', 'zh-TW', 7, '星期六');
INSERT INTO LanguageItem VALUES ('chartgroup', 'en', 0, 'Date'),
  ('chartgroup', 'zh-TW', 0, '日期'),
  ('chartgroup', 'en', 1, 'Hour'),
  ('chartgroup', 'zh-TW', 1, '時間'),
  ('chartgroup', 'en', 2, 'Weekday'),
  ('chartgroup', 'zh-TW', 2, '星期'),
  ('chartgroup', 'en', 3, 'Slot'),
  ('chartgroup', 'zh-TW', 3, '時段');
INSERT INTO LanguageItem VALUES ('Language', 'en', 1, 'en'),
  ('Language', 'zh-TW', 1, 'en'),
  ('Language', 'en', 2, 'zh-TW'),
  ('Language', 'zh-TW', 2, 'zh-TW');
INSERT INTO LanguageItem VALUES ('BGUnit', 'en', 1, 'mg/dL'),
  ('BGUnit', 'zh-TW', 1, 'mg/dL'),
  ('BGUnit', 'en', 2, 'mmol/L'),
  ('BGUnit', 'zh-TW', 2, 'mmol/L');
INSERT INTO LanguageItem VALUES ('BPUnit', 'en', 1, 'mmHg'),
  ('BPUnit', 'zh-TW', 1, 'mmHg'),
  ('BPUnit', 'en', 2, 'kPa'),
  ('BPUnit', 'zh-TW', 2, 'kPa');
INSERT INTO LanguageItem VALUES ('HeightUnit', 'en', 1, 'cm'),
  ('HeightUnit', 'zh-TW', 1, 'cm'),
  ('HeightUnit', 'en', 2, 'ft + in'),
  ('HeightUnit', 'zh-TW', 2, 'ft + in');
INSERT INTO LanguageItem VALUES ('WeightUnit', 'en', 1, 'kg'),
  ('WeightUnit', 'zh-TW', 1, 'kg'),
  ('WeightUnit', 'en', 2, 'lb'),
  ('WeightUnit', 'zh-TW', 2, 'lb');
INSERT INTO LanguageItem VALUES ('ShowType', 'en', 1, 'ALL'),
  ('ShowType', 'zh-TW', 1, 'ALL');
INSERT INTO LanguageItem VALUES ('DataPeriod', 'en', 1, 'Last 7 days'),
  ('DataPeriod', 'zh-TW', 1, '最近 7 天'),
  ('DataPeriod', 'en', 2, 'Last 14 days'),
  ('DataPeriod', 'zh-TW', 2, '最近 14 天'),
  ('DataPeriod', 'en', 3, 'Last 30 days'),
  ('DataPeriod', 'zh-TW', 3, '最近 30 天'),
  ('DataPeriod', 'en', 4, 'Last 90 days'),
  ('DataPeriod', 'zh-TW', 4, '最近 90 天'),
  ('DataPeriod', 'en', 5, 'All data'),
  ('DataPeriod', 'zh-TW', 5, '全部資料');
INSERT INTO LanguageItem VALUES ('DayTime', 'en', 0, 'All day'),
  ('DayTime', 'zh-TW', 0, '全天'),
  ('DayTime', 'en', 1, 'Morning (06-11)'),
  ('DayTime', 'zh-TW', 1, '上午 (06-11)'),
  ('DayTime', 'en', 2, 'Afternoon (12-17)'),
  ('DayTime', 'zh-TW', 2, '下午 (12-17)'),
  ('DayTime', 'en', 3, 'Evening (18-23)'),
  ('DayTime', 'zh-TW', 3, '晚上 (18-23)'),
  ('DayTime', 'en', 4, 'Night (00-05)'),
  ('DayTime', 'zh-TW', 4, '夜間 (00-05)');
