-- Tables of the settings database that the host hands to the tests (SetDBase / CheckRecords), SQLite dialect.
-- Setup is the test's setup number. The tests read every column of a row they have just inserted with only
-- Setup (HGA_Lifecycle_Temperature, 6xMuxG3_Common), so those columns default to the tests' own starting values.
-- 6xMuxG3_Common is stored through a command builder, which needs its key.

CREATE TABLE IF NOT EXISTS HGA_Lifecycle_Temperature (
    Setup SMALLINT, Temperature REAL DEFAULT 0, SoakTime REAL DEFAULT 0, Timeout INT DEFAULT 0, HeaterOff YESNO DEFAULT 0);

CREATE TABLE IF NOT EXISTS HGA_Lifecycle_Tests (
    Setup SMALLINT, SortIndex SMALLINT, Test TEXT(255), TestSetup SMALLINT, Result TEXT(255), Stat SMALLINT,
    Plot YESNO, FailCheck YESNO, Delta REAL, Min REAL, Max REAL, ShowPercent YESNO);

CREATE TABLE IF NOT EXISTS HGA_Lifecycle_Loop (
    Setup SMALLINT, SortIndex INT, STestID TEXT(255), STestSetup SMALLINT, MyUID TEXT(255), ParentUID TEXT(255),
    Parameter TEXT(255), Type INT, Comment TEXT(255), Value TEXT(255), Enable YESNO);

CREATE TABLE IF NOT EXISTS HGA_PulsedBias_Common (
    Setup SMALLINT, Clamping REAL, ReadBiasMin REAL, ReadBiasMax REAL, Cycles INT, OnTime REAL, OffTime REAL, MagField REAL);

CREATE TABLE IF NOT EXISTS HGA_PulsedBias_Independent (
    Setup SMALLINT, ReadON YESNO, ReadUnit SMALLINT, HeadNum SMALLINT, ReadBias REAL);

-- ReadMode holds the read mode + 1 (0 = none); 1 is mode 0, the value a new test starts with.
CREATE TABLE IF NOT EXISTS [6xMuxG3_Common] (
    Setup SMALLINT PRIMARY KEY, Interval REAL DEFAULT 0, WriteCurrent REAL DEFAULT 40, WriteFreq REAL DEFAULT 25,
    ReadMode SMALLINT DEFAULT 1, AuxMode SMALLINT DEFAULT 0, Clamping REAL DEFAULT 0,
    ReadBiasMin REAL DEFAULT 0, ReadBiasMax REAL DEFAULT 0, AuxBiasMin REAL DEFAULT 0, AuxBiasMax REAL DEFAULT 0,
    BiasPercent REAL DEFAULT 100, AuxBiasPercent REAL DEFAULT 100, MagField REAL DEFAULT 0,
    MeasureRD YESNO DEFAULT 0, MeasureAuxR YESNO DEFAULT 0, ReadjustStressVBias YESNO DEFAULT 0, StressOn SMALLINT DEFAULT 0);

CREATE TABLE IF NOT EXISTS [6xMuxG3_Independent] (
    Setup SMALLINT, ReadON YESNO, WriteON YESNO, AuxOn YESNO, ReadUnit SMALLINT, AuxUnit SMALLINT, HeadNum SMALLINT,
    ReadBias REAL, AuxBias REAL);

CREATE TABLE IF NOT EXISTS HGA_Prelifestress_Failons (
    Setup SMALLINT, SortIndex SMALLINT, Test TEXT(255), TestSetup SMALLINT, Result TEXT(255), Stat SMALLINT,
    FailCheck YESNO, Min REAL, Max REAL);

CREATE TABLE IF NOT EXISTS HGA_Prelifestress_Tests (
    Setup SMALLINT, SortIndex SMALLINT, Test TEXT(255), TestSetup SMALLINT, Enable YESNO, PauseOption YESNO);
