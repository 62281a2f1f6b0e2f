-- Schema and starting rows of the program's database (velviza4.mdb), run by the SQLite stand-in for Jet.
-- Create it with:  sqlite3 <DBMPath>/velviza4.mdb < src/Data/schema.sql
-- Plain SQLite: statements end with ';'. Text compares without case as in Jet (COLLATE NOCASE); Yes/No
-- columns are never Null (NOT NULL ON CONFLICT REPLACE DEFAULT 0); INT is Jet's Long.

CREATE TABLE Catagories (
  Catagory_Number INT PRIMARY KEY);
CREATE TABLE Client (
  ClientId INT PRIMARY KEY, ClientPTId INT, Name TEXT COLLATE NOCASE, First_Name TEXT COLLATE NOCASE,
  Last_Name TEXT COLLATE NOCASE, DOB DATETIME, Gender TEXT COLLATE NOCASE, Practitioner_Code INT,
  Status TEXT COLLATE NOCASE, UserName TEXT COLLATE NOCASE);
CREATE TABLE ClientHistory (
  Id INTEGER PRIMARY KEY, CreateDate DATETIME, Description TEXT COLLATE NOCASE, UserId TEXT COLLATE NOCASE,
  Office_Code TEXT COLLATE NOCASE, Office TEXT COLLATE NOCASE);
CREATE TABLE Exercise (
  Exercise_Counter INT NOT NULL, Exercise_Code TEXT COLLATE NOCASE NOT NULL,
  Exercise_Short_Description TEXT COLLATE NOCASE, Exercise_Description TEXT COLLATE NOCASE,
  CommonName TEXT COLLATE NOCASE, Office_Code TEXT COLLATE NOCASE, Update_Date DATETIME,
  HasVideo BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Both_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Delete_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Face_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Cervical_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Isometrics_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Infant_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Child_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Yoga_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Pilates_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Stretch_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Passive_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Stabilization_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Mobilization_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Assisted_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Active_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Resisted_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Plyometrics_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Cardiovascular_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  ADL_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Motor_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  SMotor_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PActive_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PResisted_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PStabilization_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PIsometrics_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PStretch_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PPassive_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Skills_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Positioning_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Static_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Dynamic_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module0 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module1 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module2 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module3 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module4 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module5 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module6 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module7 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module8 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module9 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module10 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module11 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module12 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module13 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module14 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module15 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module16 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module17 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module18 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module19 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module20 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module21 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module22 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module23 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module24 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module25 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module26 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module27 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Module28 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Module29 BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, PRIMARY KEY (Exercise_Counter, Exercise_Code));
CREATE TABLE Exercise_Text (
  Exercise_Counter INT NOT NULL, Exercise_Code TEXT COLLATE NOCASE NOT NULL, Language_Code INT NOT NULL,
  Exercise_Text TEXT COLLATE NOCASE, Exercise_Special_Instructions TEXT COLLATE NOCASE, Sets INT,
  Repetitions INT, Repetition_Code INT, Repetitions_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Times_Code INT, Weight TEXT COLLATE NOCASE, Weight_Code INT, Rest INT, Rest_Code INT, Hold INT,
  Hold_Code INT, Rate INT, Rate2 INT, Rate_Code INT, Update_Date DATETIME,
  PRIMARY KEY (Exercise_Counter, Exercise_Code, Language_Code));
CREATE TABLE ExerciseAlternative (
  GroupId INT, Exercise_Counter INT, Exercise_Code TEXT COLLATE NOCASE, ExerciseOrder INT,
  [Primary] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0);
CREATE TABLE ExerciseCriteria (
  ExerciseCriteriaId INT PRIMARY KEY, Description TEXT COLLATE NOCASE);
CREATE TABLE ExerciseCriteriaLink (
  Exercise_Counter INT, Exercise_Code TEXT COLLATE NOCASE, ExerciseCriteriaId INT);
CREATE TABLE ExerciseVideo (
  Exercise_Counter INT PRIMARY KEY, CreateDate DATETIME);
CREATE TABLE ExerciseVideoNote (
  Exercise_Counter INT PRIMARY KEY, Notes TEXT COLLATE NOCASE);
CREATE TABLE Expert_Tips (
  ID INT PRIMARY KEY, Description TEXT COLLATE NOCASE, CurrentID INT);
CREATE TABLE Facility (
  FacilityId INT PRIMARY KEY, ParentId INT, GarvizaCode TEXT COLLATE NOCASE);
CREATE TABLE Favorites (
  Practitioner_Code INT, Exercise_Counter INT, Exercise_Code TEXT COLLATE NOCASE, UserId TEXT COLLATE NOCASE);
CREATE TABLE History (
  History_Key INT PRIMARY KEY, First_Name TEXT COLLATE NOCASE, Last_Name TEXT COLLATE NOCASE,
  Practitioner_Name TEXT COLLATE NOCASE, [Date] DATETIME, [Language] INT, Comment TEXT COLLATE NOCASE,
  ChartComment TEXT COLLATE NOCASE, Office_Code TEXT COLLATE NOCASE, GridStart DATETIME, GridDays INT,
  ClientId INT, Email TEXT COLLATE NOCASE, Inactive BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  ClientGuid TEXT COLLATE NOCASE);
CREATE TABLE History_Detail (
  History_Key INT, Exercise_Counter INT, Exercise_Code TEXT COLLATE NOCASE, Program TEXT COLLATE NOCASE,
  ProgramOrder INT, Standard_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Exercise_Text TEXT COLLATE NOCASE, Exercise_Special_Instructions TEXT COLLATE NOCASE,
  Sets TEXT COLLATE NOCASE, Repetitions TEXT COLLATE NOCASE, Repetition_Units TEXT COLLATE NOCASE,
  Repetitions_Code INT, Repetitions_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Times_Units TEXT COLLATE NOCASE, Weight TEXT COLLATE NOCASE, Weight_Units TEXT COLLATE NOCASE,
  Hold TEXT COLLATE NOCASE, Hold_Units TEXT COLLATE NOCASE, Rest TEXT COLLATE NOCASE,
  Rest_Units TEXT COLLATE NOCASE, Rate TEXT COLLATE NOCASE, Rate2 TEXT COLLATE NOCASE,
  Rate_Units TEXT COLLATE NOCASE, ASets INT, ARepetitions INT, AWeight INT, AHold INT, ARest INT, ARate INT,
  ARate2 INT);
CREATE TABLE ListCode (
  ListCode INT NOT NULL, Code INT NOT NULL, LanguageCode INT, Description TEXT COLLATE NOCASE, SubList INT,
  [Default] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Conversion DOUBLE,
  Locked BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Other TEXT COLLATE NOCASE, ListOrder INT);
CREATE TABLE MCLink (
  Muscle_Number INT, Catagory_Number INT);
CREATE TABLE MELink (
  Muscle_Number INT, Exercise_Counter INT, Exercise_Code TEXT COLLATE NOCASE);
CREATE TABLE Modules (
  [Module] INT PRIMARY KEY, Name TEXT COLLATE NOCASE, Description TEXT COLLATE NOCASE);
CREATE TABLE Muscles (
  Muscle_Number INT PRIMARY KEY, Muscle_Name TEXT COLLATE NOCASE);
CREATE TABLE Network (
  NetworkCode TEXT COLLATE NOCASE, WSFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, CreateDate DATETIME);
CREATE TABLE Picture (
  Exercise_Counter INT NOT NULL, Exercise_Code TEXT COLLATE NOCASE NOT NULL, Picture_Seq INT NOT NULL,
  Picture TEXT COLLATE NOCASE, OldPicture TEXT COLLATE NOCASE, Alignment TEXT COLLATE NOCASE,
  SearchPic BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Update_Date DATETIME,
  PRIMARY KEY (Exercise_Counter, Exercise_Code, Picture_Seq));
CREATE TABLE Practitioner (
  Practitioner_Code INT PRIMARY KEY, Practitioner_Name TEXT COLLATE NOCASE, Office_Code TEXT COLLATE NOCASE,
  Email TEXT COLLATE NOCASE, DeleteFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PractitionerType TEXT COLLATE NOCASE, PractitionerLogin TEXT COLLATE NOCASE,
  PractitionerPassword TEXT COLLATE NOCASE, Question TEXT COLLATE NOCASE);
CREATE TABLE Protocol (
  Protocol_Counter INT, Exercise_Counter INT, Exercise_Code TEXT COLLATE NOCASE, Exercise_Seq INT,
  Language_Code INT, Standard_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Exercise_Text TEXT COLLATE NOCASE, Exercise_Special_Instructions TEXT COLLATE NOCASE, Sets INT,
  Repetitions INT, Repetition_Code INT, Times_Code INT, Weight TEXT COLLATE NOCASE, Weight_Code INT, Rest INT,
  Rest_Code INT, Hold INT, Hold_Code INT, Rate INT, Rate2 INT, Rate_Code INT, Program TEXT COLLATE NOCASE,
  Comment TEXT COLLATE NOCASE, ICD9 TEXT COLLATE NOCASE, KCriteria TEXT COLLATE NOCASE, Update_Date DATETIME);
CREATE TABLE ProUser (
  UserId TEXT COLLATE NOCASE PRIMARY KEY, UserName TEXT COLLATE NOCASE, [Password] TEXT COLLATE NOCASE,
  PasswordDate DATETIME, UserType TEXT COLLATE NOCASE);
CREATE TABLE Pyramids (
  History_Key INT, Exercise_Counter INT, Exercise_Code TEXT COLLATE NOCASE, Program TEXT COLLATE NOCASE,
  ProgramOrder INT, [Set] INT, Repetitions INT, Weight INT, Weight_Code INT, ARepetitions INT, AWeight INT);
CREATE TABLE SearchCategory (
  CategoryId INT PRIMARY KEY, Name TEXT COLLATE NOCASE, Exclusive BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  CategoryOrder INT);
CREATE TABLE SearchCriteria (
  CriteriaId INT PRIMARY KEY, CategoryId INT, Name TEXT COLLATE NOCASE, Criteria TEXT COLLATE NOCASE,
  CriteriaOrder INT, NotActive BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  NotExpert BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0);
CREATE TABLE Standard_Text (
  Text_Counter INT NOT NULL, Language_Code INT NOT NULL, Description TEXT COLLATE NOCASE,
  FileName TEXT COLLATE NOCASE, Office_Code TEXT COLLATE NOCASE, Update_Date DATETIME,
  ADL_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Amputee_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Aquatic_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Assist_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Cardiac_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Chiropractic_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Exercise_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  ExerciseTherapy_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Misc_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Modalities_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Orthopedics_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Pathology_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Pediatrics_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Pilates_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Positioning_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Posture_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Spinal_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Splinting_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Transfers_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Wheelchair_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  Yoga_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  TheraBand_Flag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, PRIMARY KEY (Text_Counter, Language_Code));
CREATE TABLE Stock (
  ID INT PRIMARY KEY, Name TEXT COLLATE NOCASE, Language_Code INT);
CREATE TABLE StockComments (
  CommentId INT PRIMARY KEY, Description TEXT COLLATE NOCASE, Comment TEXT COLLATE NOCASE,
  [Default] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Office_Code TEXT COLLATE NOCASE);
CREATE TABLE TabCriteria (
  TabId INT, CriteriaId INT);
CREATE TABLE TabExerciseCriteria (
  TabId INT, ExerciseCriteriaId INT);
CREATE TABLE Tabs (
  TabId INT PRIMARY KEY, Name TEXT COLLATE NOCASE, Description TEXT COLLATE NOCASE, TabOrder INT,
  TabOrder2 INT, ProFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  ActiveFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, ExpertFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  TherabandFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  VisibleFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, Criteria TEXT COLLATE NOCASE,
  ExclusiveCriteria TEXT COLLATE NOCASE, DropDownFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  MusclesFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PictureFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  ProtocolFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  MusclesGroupFlag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0, DefaultSearchType TEXT COLLATE NOCASE,
  DefaultNameType TEXT COLLATE NOCASE, DefaultSearchType2 TEXT COLLATE NOCASE,
  DefaultNameType2 TEXT COLLATE NOCASE, ModuleCode TEXT COLLATE NOCASE);
CREATE TABLE Tips (
  ID INT PRIMARY KEY, Description TEXT COLLATE NOCASE, CurrentID INT);

-- Tables of the version 3 database that Upgrade converts (velviza3.mdb).
CREATE TABLE Rep_Code (
  Rep_Code INT, Language_Code INT, Rep_Description TEXT COLLATE NOCASE);
CREATE TABLE Times_Code (
  Times_Code INT, Language_Code INT, Times_Description TEXT COLLATE NOCASE, PerWeek INT);
CREATE TABLE Time_Code (
  Time_Code INT, Language_Code INT, Time_Description TEXT COLLATE NOCASE);
CREATE TABLE Weight_Code (
  Weight_Code INT, Language_Code INT, Weight_Description TEXT COLLATE NOCASE, Qualifier TEXT COLLATE NOCASE);

-- Tables of the facility servers (SQLPOC, SQLContract, SQLDSN) and the EMR server (AlsatixDSN);
-- the stored procedures in stubs/OleDb/Procedures.vb read and write them.
CREATE TABLE Facility_Profile (
  Facility_Id INT PRIMARY KEY, Facility_Name TEXT COLLATE NOCASE, Address1 TEXT COLLATE NOCASE,
  City TEXT COLLATE NOCASE, State TEXT COLLATE NOCASE, Zip TEXT COLLATE NOCASE, Phone TEXT COLLATE NOCASE,
  Fax TEXT COLLATE NOCASE);
CREATE TABLE FacilityUser (
  UserName TEXT COLLATE NOCASE, Facility_Id INT);
CREATE TABLE FacilityTherapist (
  Facility_Id INT, First_Name TEXT COLLATE NOCASE, Last_Name TEXT COLLATE NOCASE, UserName TEXT COLLATE NOCASE);
CREATE TABLE PTA_Facility (
  FacCD TEXT COLLATE NOCASE PRIMARY KEY, FacName TEXT COLLATE NOCASE, FacStreet1 TEXT COLLATE NOCASE,
  FacCity TEXT COLLATE NOCASE, FacState TEXT COLLATE NOCASE, FacZip TEXT COLLATE NOCASE,
  FacPhone TEXT COLLATE NOCASE, FacFax TEXT COLLATE NOCASE, FacLogoPath TEXT COLLATE NOCASE);
CREATE TABLE PTA_User (
  UsrCD TEXT COLLATE NOCASE PRIMARY KEY, FName TEXT COLLATE NOCASE, LName TEXT COLLATE NOCASE);
CREATE TABLE PTA_UserFacility (
  UsrCD TEXT COLLATE NOCASE, FacCD TEXT COLLATE NOCASE, Admin BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0);
CREATE TABLE PTA_Patient (
  FacCD TEXT COLLATE NOCASE, FName TEXT COLLATE NOCASE, LName TEXT COLLATE NOCASE);
CREATE TABLE Encounter (
  CSN TEXT COLLATE NOCASE, MRN TEXT COLLATE NOCASE, PRACTICEID INT, PROVIDERID INT,
  PROVIDERFIRST TEXT COLLATE NOCASE, PROVIDERLAST TEXT COLLATE NOCASE, VISITDATE DATETIME,
  CLIENTFIRST TEXT COLLATE NOCASE, CLIENTLAST TEXT COLLATE NOCASE, CLIENTDOB TEXT COLLATE NOCASE);
CREATE TABLE ProviderID (
  PROVIDERID INT PRIMARY KEY, ProviderNameAD TEXT COLLATE NOCASE, ProviderNameDisplay TEXT COLLATE NOCASE);
CREATE TABLE FileResult (
  MRN TEXT COLLATE NOCASE, Encounter TEXT COLLATE NOCASE, FileName TEXT COLLATE NOCASE,
  ProviderID TEXT COLLATE NOCASE, CreateDate DATETIME);

-- Rows the jobs need. Yes/No values are -1 (True) and 0 as Jet stores them; dates are 'yyyy-MM-dd HH:mm:ss'.
-- Pick lists (ListCode): 6 weight units, 7 time units (Conversion = units per minute), 8 times (Conversion =
-- times per week), 9 repetition units, 10 print texts (Code = phrase number), 11 languages, 12 elastic colours.
INSERT INTO ListCode (ListCode, Code, LanguageCode, Description, SubList, [Default], Conversion, Locked, Other, ListOrder) VALUES
  (6, 1, 0, 'lbs', 0, -1, 0, -1, NULL, 1), (6, 2, 0, 'kg', 0, 0, 0, -1, NULL, 2),
  (7, 1, 0, 'seconds', 0, -1, 60, -1, NULL, 1), (7, 2, 0, 'minutes', 0, 0, 1, -1, NULL, 2),
  (8, 1, 0, 'once a day', 0, -1, 7, -1, NULL, 1), (8, 2, 0, 'twice a day', 0, 0, 14, -1, NULL, 2),
  (8, 3, 0, '3 times a week', 0, 0, 3, -1, NULL, 3),
  (9, 1, 0, 'repetitions', 0, -1, 0, -1, NULL, 1), (9, 2, 0, 'seconds', 0, 0, 0, -1, NULL, 2),
  (10, 1, 0, 'Home Exercise Program', 0, 0, 0, -1, NULL, 1), (10, 2, 0, 'Page', 0, 0, 0, -1, NULL, 2),
  (10, 3, 0, 'Date', 0, 0, 0, -1, NULL, 3), (10, 4, 0, 'Issued By:', 0, 0, 0, -1, NULL, 4),
  (10, 5, 0, 'Signature:', 0, 0, 0, -1, NULL, 5),
  (10, 6, 0, 'Stop any exercise that causes pain and call your therapist.', 0, 0, 0, -1, NULL, 6),
  (10, 7, 0, 'Printed with Exercise Pro.', 0, 0, 0, -1, NULL, 7), (10, 14, 0, 'Special Instructions:', 0, 0, 0, -1, NULL, 14),
  (10, 22, 0, 'Comments:', 0, 0, 0, -1, NULL, 22), (10, 29, 0, 'Check elastic bands for tears before each use.', 0, 0, 0, -1, NULL, 29),
  (10, 8, 0, 'Do', 0, 0, 0, -1, NULL, 8), (10, 9, 0, 'set', 0, 0, 0, -1, NULL, 9),
  (10, 10, 0, 'sets', 0, 0, 0, -1, NULL, 10), (10, 11, 0, 'of', 0, 0, 0, -1, NULL, 11),
  (10, 15, 0, 'Perform', 0, 0, 0, -1, NULL, 15), (10, 16, 0, 'repetition every', 0, 0, 0, -1, NULL, 16),
  (10, 17, 0, 'repetitions every', 0, 0, 0, -1, NULL, 17), (10, 18, 0, 'Use', 0, 0, 0, -1, NULL, 18),
  (10, 19, 0, 'Hold for', 0, 0, 0, -1, NULL, 19), (10, 20, 0, 'Rest', 0, 0, 0, -1, NULL, 20),
  (10, 21, 0, 'between repetitions', 0, 0, 0, -1, NULL, 21), (10, 26, 0, 'repetition', 0, 0, 0, -1, NULL, 26),
  (10, 27, 0, 'repetitions', 0, 0, 0, -1, NULL, 27), (10, 28, 0, 'with', 0, 0, 0, -1, NULL, 28),
  (11, 0, 0, 'English', 0, -1, 0, -1, NULL, 0),
  (12, 1, 0, 'Yellow', 0, -1, 0, -1, NULL, 1), (12, 2, 0, 'Red', 0, 0, 0, -1, NULL, 2),
  (12, 3, 0, 'Green', 0, 0, 0, -1, NULL, 3);

-- Search tabs: one criteria tab (1) with two categories and five criteria, the protocol and topic tabs, Find,
-- the library tab (-19) with one module library (2, not shown as a tab of its own), Favorites and one tab
-- of each other collection (Active Care 5, Expert 8, Thera-Band 33); then the information tabs (-10, -16), the
-- reimbursement form (-15) and the video tutorials (-18).
INSERT INTO Tabs (TabId, Name, Description, TabOrder, TabOrder2, ProFlag, ActiveFlag, ExpertFlag, TherabandFlag,
  VisibleFlag, Criteria, ExclusiveCriteria, DropDownFlag, MusclesFlag, PictureFlag, ProtocolFlag, MusclesGroupFlag,
  DefaultSearchType, DefaultNameType, DefaultSearchType2, DefaultNameType2, ModuleCode) VALUES
  (1, 'Body Area', 'Exercises by body area and type', 1, 1, -1, -1, -1, -1, -1, '', '', 0, 0, -1, 0, 0, 'N', 'A', 'N', 'A', NULL),
  (-13, 'Protocols', 'Protocols', 2, 2, -1, -1, -1, -1, -1, '', '', 0, 0, 0, -1, 0, 'L', 'A', 'L', 'A', NULL),
  (-6, 'Education Topics', 'Education topics', 3, 3, -1, -1, -1, -1, -1, '', '', 0, 0, 0, 0, 0, 'L', 'A', 'L', 'A', NULL),
  (-1, 'Find', 'Find by name or number', 0, 0, -1, -1, -1, -1, -1, '', '', 0, 0, 0, 0, 0, 'L', 'A', 'L', 'A', NULL),
  (-19, 'Library', 'Free exercises and module libraries', 4, 4, -1, -1, -1, -1, -1, '', '', 0, 0, -1, 0, 0, 'N', 'A', 'N', 'A', NULL),
  (-17, 'Favorites', 'Favourite exercises', 5, 5, -1, -1, -1, -1, -1, '', '', 0, 0, 0, 0, 0, 'L', 'A', 'L', 'A', NULL),
  (2, 'Isometric Library', 'A module library of the library tab', 6, 6, -1, -1, -1, -1, 0, '', '', 0, 0, -1, 0, 0, 'N', 'A', 'N', 'A', NULL),
  (5, 'Spine', 'Tab of the Active Care collection', 7, 7, 0, -1, 0, 0, -1, '', '', 0, 0, -1, 0, 0, 'N', 'A', 'N', 'A', NULL),
  (8, 'Wellness', 'Tab of the Expert collection', 8, 8, 0, 0, -1, 0, -1, '', '', 0, 0, -1, 0, 0, 'N', 'A', 'N', 'A', NULL),
  (33, 'Thera-Band®', 'Tab of the Thera-Band collection', 9, 9, 0, 0, 0, -1, -1, '', '', 0, 0, -1, 0, 0, 'N', 'A', 'N', 'A', NULL),
  (-10, 'More Exercises from ElteTo', 'Product information, purchase and contact links', 10, 10, -1, 0, 0, 0, -1, '', '', 0, 0, 0, 0, 0, 'L', 'A', 'L', 'A', NULL),
  (-15, 'Client Reimbursement', 'Client product order and reimbursement form', 11, 11, -1, 0, 0, 0, -1, '', '', 0, 0, 0, 0, 0, 'L', 'A', 'L', 'A', NULL),
  (-16, 'More Exercises from Fitsysco', 'Information and links', 12, 12, -1, 0, 0, 0, -1, '', '', 0, 0, 0, 0, 0, 'L', 'A', 'L', 'A', NULL),
  (-18, 'Learn How to Use', 'Video tutorials and support', 13, 13, -1, 0, 0, 0, -1, '', '', 0, 0, 0, 0, 0, 'L', 'A', 'L', 'A', NULL);
INSERT INTO SearchCategory (CategoryId, Name, Exclusive, CategoryOrder) VALUES (1, 'Body Area', 0, 1), (2, 'Exercise Type', 0, 2);
INSERT INTO SearchCriteria (CriteriaId, CategoryId, Name, Criteria, CriteriaOrder, NotActive, NotExpert) VALUES
  (1, 1, 'Face', 'Face_Flag', 1, 0, 0), (2, 1, 'Cervical', 'Cervical_Flag', 2, 0, 0),
  (3, 2, 'Stretching', 'Stretch_Flag', 1, 0, 0), (4, 2, 'Isometrics', 'Isometrics_Flag', 2, 0, 0),
  (5, 2, 'Resisted', 'Resisted_Flag', 3, 0, 0);
INSERT INTO TabCriteria (TabId, CriteriaId) VALUES (1, 1), (1, 2), (1, 3), (1, 4), (1, 5), (2, 1), (2, 2), (2, 4), (5, 2), (8, 4), (33, 5);

INSERT INTO Practitioner (Practitioner_Code, Practitioner_Name, Office_Code, Email, DeleteFlag, PractitionerType,
  PractitionerLogin, PractitionerPassword, Question) VALUES
  (2, 'Pat Therapist', 'MASTER', 'pat.therapist@example.com', 0, 'PT', NULL, NULL, NULL);

INSERT INTO Muscles (Muscle_Number, Muscle_Name) VALUES (1, 'Sternocleidomastoid'), (2, 'Masseter');
INSERT INTO Catagories (Catagory_Number) VALUES (2);
INSERT INTO MCLink (Muscle_Number, Catagory_Number) VALUES (1, 2), (2, 2);

-- Exercises (supplied 'E'); every picture name is the blank placeholder PicPath/blank.cmp.
INSERT INTO Exercise (Exercise_Counter, Exercise_Code, Exercise_Short_Description, Exercise_Description, CommonName,
  Office_Code, Update_Date, Module0, Cervical_Flag, Face_Flag, Stretch_Flag, Isometrics_Flag, Resisted_Flag) VALUES
  (1, 'E', 'Neck', 'Cervical rotation stretch', 'Neck turn', 'MASTER', '1900-01-01 00:00:00', -1, -1, 0, -1, 0, 0),
  (2, 'E', 'Neck', 'Cervical retraction isometric', 'Chin tuck', 'MASTER', '1900-01-01 00:00:00', -1, -1, 0, 0, -1, 0),
  (3, 'E', 'Jaw', 'Resisted mandibular depression', 'Jaw opening', 'MASTER', '1900-01-01 00:00:00', -1, 0, -1, 0, 0, -1);
INSERT INTO Exercise_Text (Exercise_Counter, Exercise_Code, Language_Code, Exercise_Text, Exercise_Special_Instructions,
  Sets, Repetitions, Repetition_Code, Repetitions_Flag, Times_Code, Weight, Weight_Code, Rest, Rest_Code, Hold,
  Hold_Code, Rate, Rate2, Rate_Code, Update_Date) VALUES
  (1, 'E', 0, 'Sit tall. Slowly turn your head to one side until you feel a stretch, then to the other side.', '', 1, 10, 1, 0, 1, '', 1, 0, 1, 10, 1, 0, 0, 1, '1900-01-01 00:00:00'),
  (2, 'E', 0, 'Sit tall. Draw your chin straight back without tipping your head.', '', 2, 10, 1, 0, 1, '', 1, 30, 1, 5, 1, 0, 0, 1, '1900-01-01 00:00:00'),
  (3, 'E', 0, 'Place your fist under your chin and slowly open your mouth against its resistance.', '', 1, 10, 1, 0, 2, '', 1, 0, 1, 5, 1, 0, 0, 1, '1900-01-01 00:00:00');
INSERT INTO Picture (Exercise_Counter, Exercise_Code, Picture_Seq, Picture, OldPicture, Alignment, SearchPic, Update_Date) VALUES
  (1, 'E', 0, 'Blank', 'Blank', 'H', -1, '1900-01-01 00:00:00'),
  (2, 'E', 0, 'Blank', 'Blank', 'H', -1, '1900-01-01 00:00:00'),
  (3, 'E', 0, 'Blank', 'Blank', 'V', -1, '1900-01-01 00:00:00'),
  (2, 'E', 1, 'blank.cmp', 'blank.cmp', 'H', 0, '1900-01-01 00:00:00'),
  (2, 'E', 2, 'blank.cmp', 'blank.cmp', 'H', 0, '1900-01-01 00:00:00');
-- Exercise 2 has the two colour photos above (Picture_Seq > 0), shown through its picture button (HasVideo).
UPDATE Exercise SET HasVideo = -1 WHERE Exercise_Counter = 2 AND Exercise_Code = 'E';
INSERT INTO MELink (Muscle_Number, Exercise_Counter, Exercise_Code) VALUES (1, 1, 'E'), (1, 2, 'E'), (2, 3, 'E');
INSERT INTO ExerciseCriteria (ExerciseCriteriaId, Description) VALUES (1, 'Home program');
INSERT INTO ExerciseCriteriaLink (Exercise_Counter, Exercise_Code, ExerciseCriteriaId) VALUES (1, 'E', 1), (2, 'E', 1);

-- One education topic (TX document PicPath/topic1.tx) and one protocol (header Exercise row 'P' 1, lines in Protocol).
INSERT INTO Standard_Text (Text_Counter, Language_Code, Description, FileName, Office_Code, Update_Date, Exercise_Flag, Posture_Flag) VALUES
  (1, 0, 'Good sitting posture', 'topic1', 'MASTER', '1900-01-01 00:00:00', -1, -1);
INSERT INTO Exercise (Exercise_Counter, Exercise_Code, Exercise_Short_Description, Exercise_Description, CommonName,
  Office_Code, Update_Date, Module0, Cervical_Flag) VALUES
  (1, 'P', 'Neck', 'Neck pain protocol', 'Neck pain protocol', 'MASTER', '1900-01-01 00:00:00', -1, -1);
INSERT INTO Protocol (Protocol_Counter, Exercise_Counter, Exercise_Code, Exercise_Seq, Language_Code, Standard_Flag,
  Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, Repetition_Code, Times_Code, Weight, Weight_Code,
  Rest, Rest_Code, Hold, Hold_Code, Rate, Rate2, Rate_Code, Program, Comment, ICD9, KCriteria, Update_Date) VALUES
  (1, 1, 'E', 1, 0, 0, 'Sit tall. Slowly turn your head to one side until you feel a stretch, then to the other side.', '', 1, 10, 1, 1, '', 1, 0, 1, 10, 1, 0, 0, 1, 'M', '', '', '', '1900-01-01 00:00:00'),
  (1, 2, 'E', 2, 0, 0, 'Sit tall. Draw your chin straight back without tipping your head.', '', 2, 10, 1, 1, '', 1, 30, 1, 5, 1, 0, 0, 1, 'M', '', '', '', '1900-01-01 00:00:00'),
  (1, 1, 'P', 3, 0, -1, '', '', 0, 0, 0, 0, '', 0, 0, 0, 0, 0, 0, 0, 0, 'M', '', '', '', '1900-01-01 00:00:00');

INSERT INTO Tips (ID, Description, CurrentID) VALUES
  (1, 'Double-click an exercise to add it to the program.', -1),
  (2, 'Use the search tabs to narrow the exercise list by body area and type.', 0);
INSERT INTO Expert_Tips (ID, Description, CurrentID) VALUES
  (1, 'Double-click an exercise to add it to the program.', -1),
  (2, 'Save a program to the client history to print it again later.', 0);
INSERT INTO Modules ([Module], Name, Description) VALUES (0, 'Base', 'Base exercise library'), (1, 'Base', 'Base exercise library, part 2');

-- Client history: its tab (-7); two saved programs (Smith active, Jones inactive); Smith's holds an exercise and the topic.
INSERT INTO Tabs (TabId, Name, Description, TabOrder, TabOrder2, ProFlag, ActiveFlag, ExpertFlag, TherabandFlag,
  VisibleFlag, Criteria, ExclusiveCriteria, DropDownFlag, MusclesFlag, PictureFlag, ProtocolFlag, MusclesGroupFlag,
  DefaultSearchType, DefaultNameType, DefaultSearchType2, DefaultNameType2, ModuleCode) VALUES
  (-7, 'Client History', 'Client history', 7, 7, -1, -1, -1, -1, -1, '', '', 0, 0, 0, 0, 0, 'L', 'A', 'L', 'A', NULL);
INSERT INTO History (History_Key, First_Name, Last_Name, Practitioner_Name, [Date], [Language], Comment, ChartComment,
  Office_Code, GridStart, GridDays, ClientId, Email, Inactive, ClientGuid) VALUES
  (1, 'Ann', 'Smith', 'Pat Therapist', '2024-03-04 10:00:00', 0, 'Twice daily', '', 'MASTER', '2024-03-04 00:00:00', 0, 0, '', 0, NULL),
  (2, 'Bob', 'Jones', 'Lee Aide', '2024-03-05 11:00:00', 0, '', '', 'MASTER', '2024-03-05 00:00:00', 0, 0, '', -1, NULL);
INSERT INTO History_Detail (History_Key, Exercise_Counter, Exercise_Code, Program, ProgramOrder, Standard_Flag,
  Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, Repetition_Units, Repetitions_Code, Repetitions_Flag,
  Times_Units, Weight, Weight_Units, Hold, Hold_Units, Rest, Rest_Units, Rate, Rate2, Rate_Units) VALUES
  (1, 1, 'E', 'M', 1, 0, 'Sit tall. Slowly turn your head to one side until you feel a stretch, then to the other side.', '', '1', '10', 'repetitions', 1, 0, 'once a day', '', 'lbs', '10', 'seconds', '0', 'seconds', '0', '0', 'seconds'),
  (1, 1, 'S', 'M', 2, -1, '', '', '', '', '', 0, 0, '', '', '', '', '', '', '', '', '', ''),
  (2, 3, 'E', 'M', 1, 0, 'Place your fist under your chin and slowly open your mouth against its resistance.', '', '1', '10', 'repetitions', 1, 0, '3 times a week', '', 'lbs', '5', 'seconds', '0', 'seconds', '0', '0', 'seconds');

-- Offices for Matrix mode: CLINIC under the top office MASTER (protocol promotion).
INSERT INTO Facility (FacilityId, ParentId, GarvizaCode) VALUES (1, NULL, 'MASTER'), (2, 1, 'CLINIC');
