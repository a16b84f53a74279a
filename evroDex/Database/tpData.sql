-- tpData.mdb: companies, shifts, holidays, employee profiles, punches and totals, kept by the
-- time-and-attendance program this one is an add-on to. SQLite stands in for the Access (Jet)
-- file. Holds the columns the code reads, including those the given ALTER steps in
-- frmVetroComm.DatabaseDesign.vb add; the version row is at the newest version those steps know (4.35).
-- Times of day are stored on 1899-12-30, as Access stores them.
CREATE TABLE tblSystem (
  [idxSystem] INT PRIMARY KEY,
  [FirstName] TEXT, [LastName] TEXT, [Company] TEXT, [Address1] TEXT, [Address2] TEXT,
  [City] TEXT, [State] TEXT, [PostalCode] TEXT, [Country] TEXT, [Email] TEXT, [Phone] TEXT,
  [RegistrationDate] DATETIME,
  [AMPM] YESNO NOT NULL DEFAULT 0,
  [InBuffer] INT, [OutBuffer] INT, [UserIDLength] INT, [TimeBeforeAutoLunch] INT,
  [SerialNumber] TEXT,
  [DBVersion] DOUBLE,
  [SupportRegistration] TEXT(50),
  [SuppressVetroWizard] YESNO NOT NULL DEFAULT 0,
  [SuppressSalaryInsert] YESNO NOT NULL DEFAULT 0,
  [AllowMultipleAutoLunch] YESNO NOT NULL DEFAULT 0
);
INSERT INTO tblSystem ([idxSystem], [AMPM], [InBuffer], [OutBuffer], [UserIDLength], [TimeBeforeAutoLunch], [DBVersion])
  VALUES (1, 1, 0, 0, 4, 300, 4.35);

CREATE TABLE tblAccessUsers (
  [idxAccessUser] INT PRIMARY KEY,
  [UserName] TEXT,
  [Password] TEXT,
  [AccessSystemAdmin] YESNO NOT NULL DEFAULT 0,
  [AccessAdmin] YESNO NOT NULL DEFAULT 0
);
INSERT INTO tblAccessUsers ([idxAccessUser], [UserName], [Password], [AccessSystemAdmin], [AccessAdmin])
  VALUES (1, 'Administrator', '', 1, 1);

-- A company, its punch rounding and its overtime rules (minutes).
CREATE TABLE tblCompany (
  [idxCompany] INT PRIMARY KEY,
  [NameCompany] TEXT,
  [RoundingType] INT NOT NULL DEFAULT 0,
  [RoundingMinutes] INT NOT NULL DEFAULT 0,
  [PayCycle] TEXT NOT NULL DEFAULT 'Weekly',
  [Rate1DayEnable] YESNO NOT NULL DEFAULT 0, [Rate1DayHours] INT NOT NULL DEFAULT 0,
  [Rate2DayEnable] YESNO NOT NULL DEFAULT 0, [Rate2DayHours] INT NOT NULL DEFAULT 0,
  [Rate3DayEnable] YESNO NOT NULL DEFAULT 0, [Rate3DayHours] INT NOT NULL DEFAULT 0,
  [Rate1WeekEnable] YESNO NOT NULL DEFAULT 0, [Rate1WeekHours] INT NOT NULL DEFAULT 0,
  [Rate2WeekEnable] YESNO NOT NULL DEFAULT 0, [Rate2WeekHours] INT NOT NULL DEFAULT 0,
  [Rate3WeekEnable] YESNO NOT NULL DEFAULT 0, [Rate3WeekHours] INT NOT NULL DEFAULT 0,
  [Rate16thDayEnable] YESNO NOT NULL DEFAULT 0, [Rate16thDayHours] INT NOT NULL DEFAULT 0,
  [Rate26thDayEnable] YESNO NOT NULL DEFAULT 0, [Rate26thDayHours] INT NOT NULL DEFAULT 0,
  [Rate36thDayEnable] YESNO NOT NULL DEFAULT 0, [Rate36thDayHours] INT NOT NULL DEFAULT 0,
  [Rate17thDayEnable] YESNO NOT NULL DEFAULT 0, [Rate17thDayHours] INT NOT NULL DEFAULT 0,
  [Rate27thDayEnable] YESNO NOT NULL DEFAULT 0, [Rate27thDayHours] INT NOT NULL DEFAULT 0,
  [Rate37thDayEnable] YESNO NOT NULL DEFAULT 0, [Rate37thDayHours] INT NOT NULL DEFAULT 0,
  [IncludeVacation] YESNO NOT NULL DEFAULT 0, [IncludeSick] YESNO NOT NULL DEFAULT 0,
  [IncludePTO] YESNO NOT NULL DEFAULT 0, [IncludeJury] YESNO NOT NULL DEFAULT 0,
  [IncludeBereavement] YESNO NOT NULL DEFAULT 0, [IncludeHoliday] YESNO NOT NULL DEFAULT 0,
  [HolidayOTEnable] YESNO NOT NULL DEFAULT 0, [SaturdayOTEnable] YESNO NOT NULL DEFAULT 0,
  [SundayOTEnable] YESNO NOT NULL DEFAULT 0
);

-- A shift: the weekly schedule, lunches, breaks and the automatic lunch.
CREATE TABLE tblShift (
  [idxShift] INT PRIMARY KEY,
  [EnableMon] YESNO NOT NULL DEFAULT 0, [BeginMon] DATETIME, [EndMon] DATETIME, [LunchBeginMon] DATETIME, [LunchEndMon] DATETIME,
  [EnableTue] YESNO NOT NULL DEFAULT 0, [BeginTue] DATETIME, [EndTue] DATETIME, [LunchBeginTue] DATETIME, [LunchEndTue] DATETIME,
  [EnableWed] YESNO NOT NULL DEFAULT 0, [BeginWed] DATETIME, [EndWed] DATETIME, [LunchBeginWed] DATETIME, [LunchEndWed] DATETIME,
  [EnableThu] YESNO NOT NULL DEFAULT 0, [BeginThu] DATETIME, [EndThu] DATETIME, [LunchBeginThu] DATETIME, [LunchEndThu] DATETIME,
  [EnableFri] YESNO NOT NULL DEFAULT 0, [BeginFri] DATETIME, [EndFri] DATETIME, [LunchBeginFri] DATETIME, [LunchEndFri] DATETIME,
  [EnableSat] YESNO NOT NULL DEFAULT 0, [BeginSat] DATETIME, [EndSat] DATETIME, [LunchBeginSat] DATETIME, [LunchEndSat] DATETIME,
  [EnableSun] YESNO NOT NULL DEFAULT 0, [BeginSun] DATETIME, [EndSun] DATETIME, [LunchBeginSun] DATETIME, [LunchEndSun] DATETIME,
  [EnableLunches] YESNO NOT NULL DEFAULT 0,
  [BreakTime] INT NOT NULL DEFAULT 0, [EnableIgnore] YESNO NOT NULL DEFAULT 0,
  [ExcessTime] INT NOT NULL DEFAULT 0, [EnableExcess] YESNO NOT NULL DEFAULT 0,
  [AutoLunch] YESNO NOT NULL DEFAULT 0, [AutoLunchTime] INT NOT NULL DEFAULT 0,
  [SnapToMinutes] INT NOT NULL DEFAULT 0,
  -- Enterprise: the holiday window(s) and the day-part window of each pay column.
  [Start1Hol] DATETIME, [End1Hol] DATETIME, [Enable2Hol] YESNO NOT NULL DEFAULT 0, [Start2Hol] DATETIME, [End2Hol] DATETIME,
  [DayPartOT1Enable] YESNO NOT NULL DEFAULT 0, [DayPartOT1Start] DATETIME, [DayPartOT1End] DATETIME,
  [DayPartOT2Enable] YESNO NOT NULL DEFAULT 0, [DayPartOT2Start] DATETIME, [DayPartOT2End] DATETIME,
  [DayPartOT3Enable] YESNO NOT NULL DEFAULT 0, [DayPartOT3Start] DATETIME, [DayPartOT3End] DATETIME,
  [DayPartPR4Enable] YESNO NOT NULL DEFAULT 0, [DayPartPR4Start] DATETIME, [DayPartPR4End] DATETIME,
  [DayPartPR5Enable] YESNO NOT NULL DEFAULT 0, [DayPartPR5Start] DATETIME, [DayPartPR5End] DATETIME,
  [DayPartPR6Enable] YESNO NOT NULL DEFAULT 0, [DayPartPR6Start] DATETIME, [DayPartPR6End] DATETIME
);

-- A holiday set: its dates as yyyy-MM-dd, separated by semicolons.
CREATE TABLE tblHolidays (
  [idxHoliday] INT PRIMARY KEY,
  [HolidayDates] TEXT
);

CREATE TABLE tblProfile (
  [idxProfile] INT PRIMARY KEY,
  [UserID] INT,
  [NameDisplay] TEXT,
  [iButtonCS] TEXT, [iButton] TEXT, [iButtonFamily] TEXT, [iButtonColor] TEXT,
  [IDEnable] YESNO NOT NULL DEFAULT 0,
  [Active] YESNO NOT NULL DEFAULT 1,
  [ptrCompany] INT, [ptrShift] INT, [ptrHoliday] INT, [ptrLocation] INT, [ptrDepartment] INT,
  [WeekDefinition] INT NOT NULL DEFAULT 0,
  [TimePeriod] DATETIME,
  [DayBoundary] DATETIME,
  [Exception] YESNO NOT NULL DEFAULT 0,
  [SnapToEnable] YESNO NOT NULL DEFAULT 0,
  [OTQualify] YESNO NOT NULL DEFAULT 1,
  [VacQualify] YESNO NOT NULL DEFAULT 0, [SickQualify] YESNO NOT NULL DEFAULT 0,
  [PTOQualify] YESNO NOT NULL DEFAULT 0, [JuryQualify] YESNO NOT NULL DEFAULT 0,
  [BereavementQualify] YESNO NOT NULL DEFAULT 0, [HolQualify] YESNO NOT NULL DEFAULT 0
);

-- Punches and other time entries, with the totals tpCalcProfile computes (minutes).
CREATE TABLE tblTransactions (
  [idxTransaction] DOUBLE PRIMARY KEY,
  [inptrPrevTrans] DOUBLE,
  [ptrProfile] DOUBLE, [ptrAccessUser] DOUBLE, [ptrLocation] DOUBLE, [ptrShift] DOUBLE,
  [ptrCompany] DOUBLE, [ptrDepartment] DOUBLE,
  [Status] INT, [TransType] INT,
  [TransDate] DATETIME, [CalcAsTransDate] DATETIME, [ModifiedDate] DATETIME,
  [Note] TEXT, [StationName] TEXT,
  [Inserted] YESNO NOT NULL DEFAULT 0, [Snapped] YESNO NOT NULL DEFAULT 0,
  [LeaveUnSnapped] YESNO NOT NULL DEFAULT 0, [Ignore] YESNO NOT NULL DEFAULT 0,
  [DollarAmount] DOUBLE,
  [TimeAmount] INT, [TransTotal] INT, [DailyTotal] INT, [WeekTotal] INT, [RunningTotal] INT,
  [AutoLunchValue] INT, [OutTransTotal] INT,
  [OnTimeStatus] INT, [OnTimeAmount] INT,
  [RegularTime] INT, [RegularTotal] INT,
  [OT1] INT, [OT2] INT, [OT3] INT, [OT1Total] INT, [OT2Total] INT, [OT3Total] INT,
  [PR4] INT, [PR5] INT, [PR6] INT
);
CREATE INDEX idxTransProfileDate ON tblTransactions ([ptrProfile], [CalcAsTransDate]);

-- Pay-period totals of a profile (minutes).
CREATE TABLE tblTotals (
  [idxTotals] DOUBLE PRIMARY KEY,
  [ptrProfile] DOUBLE,
  [ClockedTotal] INT, [RegularTotal] INT, [OT1] INT, [OT2] INT, [OT3] INT,
  [HolTotal] INT, [VacTotal] INT, [SickTotal] INT, [PTOTotal] INT, [JuryTotal] INT, [BereavementTotal] INT
);
