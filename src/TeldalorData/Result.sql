-- The database TeldalorData/Result.teldalor: schema and seed rows. The build makes the SQLite file
-- from this script with the sqlite3 command (see the MakeResultDb target in Teldalor.vbproj).
-- Dates and times are stored as text yyyy-MM-dd HH:mm:ss (times of day on 1899-12-30); see the
-- OleDb stand-in in stubs/OleDb. Text compares without regard to case, as in Jet.

CREATE TABLE UserProfile (
    UP_AutoID INTEGER PRIMARY KEY AUTOINCREMENT,
    UP_UserID TEXT COLLATE NOCASE, UP_Name TEXT COLLATE NOCASE, UP_Birthdat DATETIME, UP_Sex TEXT COLLATE NOCASE,
    UP_Height REAL, UP_Height1 REAL, UP_Height2 REAL, UP_Weight REAL,
    UP_TargetU REAL, UP_TargetU1 REAL, UP_TargetL REAL, UP_TargetL1 REAL,
    UP_Time1 DATETIME, UP_Time2 DATETIME, UP_Time3 DATETIME, UP_Time4 DATETIME,
    UP_Time5 DATETIME, UP_Time6 DATETIME, UP_Time7 DATETIME,
    UP_Sys_TargetU REAL, UP_Sys_TargetL REAL, UP_Dia_TargetU REAL, UP_Dia_TargetL REAL,
    UP_ThermoTargetU REAL, UP_ThermoTargetL REAL);

CREATE TABLE UserSystemSet (
    US_AutoID INTEGER PRIMARY KEY AUTOINCREMENT,
    US_UserID TEXT COLLATE NOCASE, US_Lang INTEGER, US_BGUnit INTEGER, US_Meter INTEGER,
    US_UserNo INTEGER, US_COM INTEGER, US_BPUnit INTEGER, US_HeightUnit INTEGER,
    US_WeightUnit INTEGER, US_ThermoUnit INTEGER);

-- MR_Type: 1 glucose, 2 blood pressure, 60 ear and 61 forehead temperature (tenths of a degree C).
-- MR_BGType starts as '00' (plain glucose): AddGBData leaves it out, and the BG queries show only
-- the types they list.
CREATE TABLE MResult (
    MR_AutoID INTEGER PRIMARY KEY AUTOINCREMENT,
    MR_UserID TEXT COLLATE NOCASE, MR_Date DATETIME, MR_Time DATETIME, MR_Slot INTEGER, MR_Type INTEGER,
    MR_Value1 REAL, MR_Value2 REAL, MR_Value3 REAL, MR_BGType TEXT COLLATE NOCASE DEFAULT '00',
    MR_Note TEXT COLLATE NOCASE, MR_UploadDate DATETIME, MR_MProjCode TEXT COLLATE NOCASE);

CREATE TABLE LanguageItem (
    LI_Type TEXT COLLATE NOCASE, LI_Language TEXT COLLATE NOCASE, LI_Cde INTEGER, LI_Context TEXT COLLATE NOCASE);

-- LI_Cde is the language's code (US_Lang, My.Settings.SLang); LanguageItem type Language turns it
-- into the culture name, type LanguageName into its name in each language.
CREATE TABLE LanguageName (
    LanguageName TEXT COLLATE NOCASE, LI_Cde INTEGER, Visible TEXT, OrderNo INTEGER);

-- OrderNo runs 1, 2, 3 ... without gaps (callers take list position + 1 as OrderNo). Characters 3
-- to 6 of MeterID are the model code DownLoadPCLinkLib picks the driver by; UserNo is how many users
-- the meter keeps; the first six characters of MeterName become MR_MProjCode.
CREATE TABLE MeterInfo (
    MeterName TEXT COLLATE NOCASE, MeterID TEXT COLLATE NOCASE, OrderNo INTEGER, Visible TEXT,
    IsHID BOOLEAN, UserNo INTEGER);

CREATE TABLE LiveUpdate (
    UP_AutoID INTEGER PRIMARY KEY AUTOINCREMENT, UP_RemotePath TEXT);

INSERT INTO LanguageName VALUES ('English', 1, '1', 1), ('Deutsch', 2, '1', 2);

INSERT INTO MeterInfo VALUES
    ('TD4225 Glucose', 'TD4225', 1, '1', 1, 1),
    ('TD4243 Glucose+Ketone', 'TD4243', 2, '1', 1, 1),
    ('TD3128 Blood Pressure', 'TD3128', 3, '1', 1, 2),
    ('TD4222 Glucose', 'TD4222', 4, '1', 0, 1),
    ('TD3261 Blood Pressure', 'TD3261', 5, '1', 0, 2);

-- No update server: GetLiveUpdateRemotePath reads an empty path.
INSERT INTO LiveUpdate (UP_RemotePath) VALUES ('');

-- Codes by type: Language 1 en, 2 de (culture names). ShowType 1 (read in en only): All, BG, BP or
-- 2in1. slot 0 all slots, 1 to 7 the day's slots (UP_Time1..7 are their start times). TimeRange 1 to
-- 4 the last 7, 14, 30, 90 days, 5 all dates. WeekDayName 1 Sunday to 7 Saturday
-- (Jet's WeekDay). chartgroup 1 date, 2 time, 3 weekday, 4 slot; BPChartGroup 1 date, 2 time,
-- 3 weekday. BGUnit 1 mg/dL, 2 mmol/L; BPUnit 1 mmHg, 2 kPa; HeightUnit 1 cm, 2 ft/in; WeightUnit
-- 1 kg, 2 lb; ThermoUnit 1 °C, 2 °F. DataType is MR_Type.
INSERT INTO LanguageItem (LI_Type, LI_Language, LI_Cde, LI_Context) VALUES
    ('Language', 'en', 1, 'en'), ('Language', 'en', 2, 'de'),
    ('Language', 'de', 1, 'en'), ('Language', 'de', 2, 'de'),
    ('LanguageName', 'en', 1, 'English'), ('LanguageName', 'en', 2, 'German'),
    ('LanguageName', 'de', 1, 'Englisch'), ('LanguageName', 'de', 2, 'Deutsch'),
    ('ShowType', 'en', 1, 'All'), ('ShowType', 'de', 1, 'All'),
    ('slot', 'en', 0, 'All'), ('slot', 'en', 1, 'Before breakfast'), ('slot', 'en', 2, 'After breakfast'),
    ('slot', 'en', 3, 'Before lunch'), ('slot', 'en', 4, 'After lunch'), ('slot', 'en', 5, 'Before dinner'),
    ('slot', 'en', 6, 'After dinner'), ('slot', 'en', 7, 'Night'),
    ('slot', 'de', 0, 'Alle'), ('slot', 'de', 1, 'Vor dem Frühstück'), ('slot', 'de', 2, 'Nach dem Frühstück'),
    ('slot', 'de', 3, 'Vor dem Mittagessen'), ('slot', 'de', 4, 'Nach dem Mittagessen'), ('slot', 'de', 5, 'Vor dem Abendessen'),
    ('slot', 'de', 6, 'Nach dem Abendessen'), ('slot', 'de', 7, 'Nacht'),
    ('TimeRange', 'en', 1, 'Last 7 days'), ('TimeRange', 'en', 2, 'Last 14 days'),
    ('TimeRange', 'en', 3, 'Last 30 days'), ('TimeRange', 'en', 4, 'Last 90 days'), ('TimeRange', 'en', 5, 'All dates'),
    ('TimeRange', 'de', 1, 'Letzte 7 Tage'), ('TimeRange', 'de', 2, 'Letzte 14 Tage'),
    ('TimeRange', 'de', 3, 'Letzte 30 Tage'), ('TimeRange', 'de', 4, 'Letzte 90 Tage'), ('TimeRange', 'de', 5, 'Alle Daten'),
    ('WeekDayName', 'en', 1, 'Sunday'), ('WeekDayName', 'en', 2, 'Monday'), ('WeekDayName', 'en', 3, 'Tuesday'),
    ('WeekDayName', 'en', 4, 'Wednesday'), ('WeekDayName', 'en', 5, 'Thursday'), ('WeekDayName', 'en', 6, 'Friday'),
    ('WeekDayName', 'en', 7, 'Saturday'),
    ('WeekDayName', 'de', 1, 'Sonntag'), ('WeekDayName', 'de', 2, 'Montag'), ('WeekDayName', 'de', 3, 'Dienstag'),
    ('WeekDayName', 'de', 4, 'Mittwoch'), ('WeekDayName', 'de', 5, 'Donnerstag'), ('WeekDayName', 'de', 6, 'Freitag'),
    ('WeekDayName', 'de', 7, 'Samstag'),
    ('chartgroup', 'en', 1, 'Date'), ('chartgroup', 'en', 2, 'Time'), ('chartgroup', 'en', 3, 'Weekday'), ('chartgroup', 'en', 4, 'Slot'),
    ('chartgroup', 'de', 1, 'Datum'), ('chartgroup', 'de', 2, 'Uhrzeit'), ('chartgroup', 'de', 3, 'Wochentag'), ('chartgroup', 'de', 4, 'Tagesabschnitt'),
    ('BPChartGroup', 'en', 1, 'Date'), ('BPChartGroup', 'en', 2, 'Time'), ('BPChartGroup', 'en', 3, 'Weekday'),
    ('BPChartGroup', 'de', 1, 'Datum'), ('BPChartGroup', 'de', 2, 'Uhrzeit'), ('BPChartGroup', 'de', 3, 'Wochentag'),
    ('BGUnit', 'en', 1, 'mg/dL'), ('BGUnit', 'en', 2, 'mmol/L'), ('BGUnit', 'de', 1, 'mg/dL'), ('BGUnit', 'de', 2, 'mmol/L'),
    ('BPUnit', 'en', 1, 'mmHg'), ('BPUnit', 'en', 2, 'kPa'), ('BPUnit', 'de', 1, 'mmHg'), ('BPUnit', 'de', 2, 'kPa'),
    ('HeightUnit', 'en', 1, 'cm'), ('HeightUnit', 'en', 2, 'ft/in'), ('HeightUnit', 'de', 1, 'cm'), ('HeightUnit', 'de', 2, 'ft/in'),
    ('WeightUnit', 'en', 1, 'kg'), ('WeightUnit', 'en', 2, 'lb'), ('WeightUnit', 'de', 1, 'kg'), ('WeightUnit', 'de', 2, 'lb'),
    ('ThermoUnit', 'en', 1, '°C'), ('ThermoUnit', 'en', 2, '°F'), ('ThermoUnit', 'de', 1, '°C'), ('ThermoUnit', 'de', 2, '°F'),
    ('DataType', 'en', 1, 'Blood glucose'), ('DataType', 'en', 2, 'Blood pressure'),
    ('DataType', 'en', 60, 'Temperature (ear)'), ('DataType', 'en', 61, 'Temperature (forehead)'),
    ('DataType', 'de', 1, 'Blutzucker'), ('DataType', 'de', 2, 'Blutdruck'),
    ('DataType', 'de', 60, 'Temperatur (Ohr)'), ('DataType', 'de', 61, 'Temperatur (Stirn)'),
    ('BGReportName', 'en', 1, 'Blood glucose report'), ('BGReportName', 'de', 1, 'Blutzuckerbericht'),
    ('BPReportName', 'en', 1, 'Blood pressure report'), ('BPReportName', 'de', 1, 'Blutdruckbericht'),
    ('ThermoReportName', 'en', 1, 'Temperature report'), ('ThermoReportName', 'de', 1, 'Temperaturbericht');
