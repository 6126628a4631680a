-- Product database of the EU version, built into "Resources/Dalvirix_Original EU.mdb" by the
-- BuildDatabase target (all Resources/*.sql in name order, piped into sqlite3 -bail).
-- Conventions, for Mono.Data.Sqlite behind SwDbConnection:
--   INT      codes and counts, read back as Int32 (DalvirixTable tests for Int32)
--   BOOLEAN  yes/no fields, stored as Access does: -1 = True, 0 = False
--   INT      yes/no fields the code filters in a DataView with "<> 0" (stored -1/0 as well)
--   DOUBLE   measures and prices; DATETIME as ISO text 'yyyy-MM-dd HH:mm:ss'
--   TEXT COLLATE NOCASE on part numbers and text keys (Access compares without case)
--   "...Flags" text columns hold codes wrapped in bars, e.g. '|3||5|'
--   Description/Datasheet columns marked (list) hold 'EN=...|DE=...' per language

PRAGMA foreign_keys = OFF;

-- Lookup values: Data/LookUpTableDictionary.vb, Data/LookUpValue.vb
CREATE TABLE Enumerations (
    PropertyName TEXT COLLATE NOCASE NOT NULL,
    Value INT NOT NULL,
    DefaultDisplayText TEXT,
    ExistsIn TEXT,                  -- e.g. 'EU,AP'
    AmShortText TEXT,
    AmAltImportText TEXT,           -- '|'-separated alternative texts
    EuAltImportText TEXT,
    ApAltImportText TEXT
);

-- Texts per language and region: DalvirixTextTranslations.2.vb, frmLanguageExporter.vb
CREATE TABLE TextTranslations (
    LanguageTextId INTEGER PRIMARY KEY AUTOINCREMENT,
    TextId TEXT COLLATE NOCASE NOT NULL,
    LanguageRegion TEXT COLLATE NOCASE NOT NULL,   -- e.g. 'EN-EU'
    Text TEXT,
    FormId TEXT
);

-- Schedule grid columns: ScheduleColumnHeader.vb, ScheduleColumnHeaderList.vb
CREATE TABLE ScheduleColumns (
    ColumnId TEXT COLLATE NOCASE NOT NULL,         -- also the TextTranslations key
    EU TEXT,
    "Default" TEXT,
    Datasource TEXT NOT NULL,                      -- DataColumn name in the schedule tables
    Water BOOLEAN NOT NULL DEFAULT 0,
    Steam BOOLEAN NOT NULL DEFAULT 0,
    PressureIndependent BOOLEAN NOT NULL DEFAULT 0,
    DamperActuator BOOLEAN NOT NULL DEFAULT 0,
    Retrofit BOOLEAN NOT NULL DEFAULT 0,
    Piping BOOLEAN NOT NULL DEFAULT 0,
    Sensors BOOLEAN NOT NULL DEFAULT 0,
    Technical BOOLEAN NOT NULL DEFAULT 0,
    Ordering BOOLEAN NOT NULL DEFAULT 0,
    AllowEdit BOOLEAN NOT NULL DEFAULT 0,
    Hidden BOOLEAN NOT NULL DEFAULT 0,
    FormatString TEXT,
    Region TEXT,                                   -- e.g. 'EU,AP'
    DisplayOrder INT
);

-- Valve catalogue: ValveTable.vb, uctWaterAssemblyPartSelectionV3.*.vb
-- Flows of pressure independent valves: ValveFlow in l/s (ValveTable header, schedule);
-- ValveVNomPiqcv, ValveVMaxPos1..3 and ValvePiflvExtended in l/h; ValveVNomPi6wccv, ValveV0,
-- ValveV1 and ValveVmaxLowN in l/min. Pressures in kPa, Kvs in m3/h.
CREATE TABLE ValveBodies (
    MfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    Region INT NOT NULL,                           -- 2 EU, 3 AP
    ValveBodyStyle INT,                            -- E:ValveBodyStyle (enum ValveBodyStyle)
    ValvePattern INT,                              -- E:ValvePattern
    ValvePatternFlags TEXT,
    ValveConnection INT,
    ValveBodyTrim INT,
    ValveBodyRating INT,
    ValveBodyRatingEu INT,
    ValveBodyRatingPs INT,
    ValveBodyRatingPn INT,
    ValveBodyRatingPnFlags TEXT,
    ValveBodySize INT,                             -- E:ValveBodySize, 101 = DN 10 ... 113 = DN 200
    ValveMaxTemp INT,
    ValveOperatingModeFlags TEXT,
    ValvePressureIndependentFlags TEXT NOT NULL,   -- '|2|' pressure independent, '|3|' control ...
    ValvePressureIndependent INT,
    ValveLeakage INT,
    ValveMediumLiquid INT NOT NULL DEFAULT 0,      -- yes/no, filtered "<> 0"
    ValveMediumSteam INT NOT NULL DEFAULT 0,       -- yes/no, filtered "<> 0"
    ValveCvRating DOUBLE,
    ValveCvRating60 DOUBLE,
    ValveCvRatingControl DOUBLE,
    ValveCvVariable TEXT,                          -- '2.5/4/6.3' expands to one row per value
    ValveKvsTheoretical DOUBLE,
    ValveKvFactorySetting TEXT,
    ValveDifferentialPressureMin DOUBLE,
    ValveDifferentialPressureMax DOUBLE,
    ValveEffectiveDpvMax DOUBLE,
    ValveMaxDiffPressureLiquid DOUBLE,             -- 0 = no limit
    ValveMaxDiffPressureSteam DOUBLE,
    ValveMaxInletPressure DOUBLE,
    ActuatorValveMaxInletPressure DOUBLE,
    ValveFlow DOUBLE,
    ValveVNomPiqcv DOUBLE,
    ValveVMaxPos1 DOUBLE,
    ValveVMaxPos2 DOUBLE,
    ValveVMaxPos3 DOUBLE,
    ValvePiflvExtended DOUBLE,
    ValveVNomPi6wccv DOUBLE,
    ValveV0 DOUBLE,
    ValveV1 DOUBLE,
    ValveVmaxLowN DOUBLE,
    ValveMaxGpm DOUBLE,
    ValveGroupKey TEXT,
    ValveDescription TEXT,                         -- (list)
    ValveDatasheet TEXT,                           -- (list)
    ValveBodyMaterial TEXT,
    ValveDN INT,
    ValveClosingPoint TEXT,
    ValvePipeSize TEXT,
    ValveNoDisc BOOLEAN NOT NULL DEFAULT 0,
    LAOnly BOOLEAN NOT NULL DEFAULT 0,
    IsValveArchived BOOLEAN NOT NULL DEFAULT 0
);

-- Actuators for valves (Region 2), dampers and retrofits (Region 1): ActuatorTable.vb,
-- RetrofitTables.vb. Valve actuators give ActuatorTorque as '5 Nm' or ActuatorForce as
-- '500 N'; damper and retrofit actuators give ActuatorTorque as a plain number (in-lb).
CREATE TABLE Actuators (
    MfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    Region INT NOT NULL,
    ActuatorDescription TEXT,                      -- (list)
    ActuatorDatasheet TEXT,                        -- (list)
    ActuatorDatasheetLink TEXT,
    ActuatorImageLink TEXT,
    ActuatorInstallationLink TEXT,
    ActuatorMarketDescription TEXT,                -- '?' marks where a program code goes
    ActuatorProductLine INT,
    ActuatorSignal INT,
    ActuatorSignalSubType INT,
    ActuatorSignalRange TEXT,                      -- flags
    ActuatorPowerSourceFlags TEXT,                 -- flags
    ActuatorPowerSupplyType INT,
    ActuatorAuxSwitches INT,
    ActuatorNemaRating INT,
    ActuatorRunningTime INT,                       -- seconds
    ActuatorConnection INT,
    ActuatorPositionFeedback INT,
    ActuatorRotationStroke INT,
    ActuatorStrokeMovement TEXT,
    ActuatorTorque TEXT,
    ActuatorForce TEXT,
    ActuatorDamper BOOLEAN NOT NULL DEFAULT 0,
    ActuatorDamperPreselect INT NOT NULL DEFAULT 0,
    ActuatorValveRetrofit BOOLEAN NOT NULL DEFAULT 0,
    TandemMount BOOLEAN NOT NULL DEFAULT 0,
    HasJackshaft INT NOT NULL DEFAULT 0,           -- yes/no, filtered "<> 0"
    LAOnly BOOLEAN NOT NULL DEFAULT 0,
    ActuatorActiveDate DATETIME,
    ActuatorObsoleteDate DATETIME
);

-- Valve + actuator combinations
CREATE TABLE ValveAssemblies (
    ValveMfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    ActuatorMfgPartNumber TEXT COLLATE NOCASE NOT NULL,   -- '2*' prefix for tandem bundles
    AssemblyMfgPartNumber TEXT COLLATE NOCASE,
    MarketDescription TEXT COLLATE NOCASE,                -- price key into PriceList
    Region INT NOT NULL,
    AssemblyDatasheet TEXT,
    AssemblyDatasheetLink TEXT,
    AssemblyImageLink TEXT,
    AssemblyInstallationLink TEXT,
    ActuatorValveCloseOff INT,
    ActuatorValveCloseOffDiverting INT,
    ActuatorFailSafePositionFlags TEXT,
    MaxInletPressure DOUBLE,
    ValveMaxDifferentialPressure DOUBLE,
    SetupCode TEXT,                                       -- '3,4' codes of E:AssemblySetupCode
    AssemblyPowerSupplyType INT,
    AssemblyValveBodySize INT,
    AssemblyValvePattern INT,
    AssemblyActuatorSignalRange TEXT,                     -- '2|5|7'
    AssemblyActuatorAuxSwitches INT,
    AssemblyActuatorNemaRating INT,
    AssemblyActuatorFailSafe INT,
    AssemblyActiveDate DATETIME,
    AssemblyObsoleteDate DATETIME
);

CREATE TABLE PriceList (
    PriceID INTEGER PRIMARY KEY,
    MfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    ListPrice DOUBLE,
    ListPriceUS DOUBLE,
    ListPriceCAD DOUBLE,
    ActiveDate DATETIME NOT NULL
);

CREATE TABLE Accessories (
    MfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    Description TEXT,
    DescriptionEN TEXT,
    DescriptionDE TEXT,
    ProductType TEXT,
    ActuatorFamilies TEXT,
    ValveFamilies TEXT,
    Datasheet TEXT,
    AccessoryIncludedInDelivery TEXT,
    Region INT,
    LAOnly BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE ActuatorToAccessories (
    ActuatorMfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    AccessoryMfgPartNumber TEXT COLLATE NOCASE NOT NULL
);

CREATE TABLE ValveToAccessories (
    ValveMfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    AccessoryMfgPartNumber TEXT COLLATE NOCASE NOT NULL
);

CREATE TABLE SensorToAccessories (
    SensorMfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    AccessoryMfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    AccessoryOptional TEXT,
    AccessoryRecommended TEXT
);

-- Kvs corrections by pipe size (regions other than EU)
CREATE TABLE ValveCvAdjustment (
    ValveMfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    PipeSize INT,
    AdjustedCv DOUBLE
);

CREATE TABLE ButterflyValveFlowChart (
    ButterflyType TEXT,
    Flow DOUBLE,
    PipeSizeText TEXT
);

-- Damper actuators
CREATE TABLE Jackshaft (
    ActuatorMfgPartnumber TEXT COLLATE NOCASE NOT NULL,
    Torque DOUBLE,
    ListPrice DOUBLE,
    AssemblyAllowed BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE ActuatorDamperTorqueChart (
    ActuatorFamily INT,                            -- = Actuators.ActuatorProductLine
    MinTorque DOUBLE,
    MaxTorque DOUBLE,
    ActiveDate DATETIME,
    ActuatorSignalRange TEXT,                      -- 'a|b', empty = any
    Qty INT
);

-- Retrofit of existing valves (wizard in uctDamperActuatorRetrofitPartSelection)
CREATE TABLE ValveRetrofit (
    ValveType TEXT COLLATE NOCASE,                 -- 'Butterfly Valve' / 'Globe Valve'
    ValveCompany TEXT COLLATE NOCASE,              -- makers separated by '\'
    ValveSeries TEXT,
    ValveBodyModel TEXT COLLATE NOCASE,
    ValveSize INT,                                 -- E:ValveRetrofitSize(Metric)
    CloseOffPsi INT,
    CloseOffPsiAfbx INT,
    ValveConfiguration TEXT COLLATE NOCASE,
    BodyType TEXT,
    FlowType TEXT,
    ActuatorSeries TEXT COLLATE NOCASE,            -- prefix of Actuators.MfgPartNumber
    ActuatorQty INT,
    Linkage TEXT COLLATE NOCASE,
    LinkageDescription TEXT,
    LinkageSeries TEXT,
    FailSafe TEXT,
    Region INT
);

-- Retrofit of existing damper actuators
CREATE TABLE DamperRetrofit (
    Manufacture TEXT COLLATE NOCASE,               -- makers separated by '/'
    Series TEXT,
    CompetitorModel TEXT COLLATE NOCASE NOT NULL,
    DalvirixSeries TEXT,
    FailSafe TEXT,
    PowerSupply TEXT,
    ControlSignal TEXT,
    Feedback TEXT,
    Torque INT,                                    -- in-lb
    AuxilarySwitch TEXT,
    Runtime TEXT,                                  -- seconds
    IsFireAndSmoke BOOLEAN NOT NULL DEFAULT 0,
    Region INT
);

CREATE TABLE DamperRetrofitToDalvirixActuators (
    CompetitorModel TEXT COLLATE NOCASE NOT NULL,
    DalvirixActuatorMfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    RecommendOrder INT,
    Comments TEXT
);

-- Competitor products and their replacements (RetrofitReplacementTable.vb)
CREATE TABLE RetrofitCompetitorProducts (
    MfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    RetrofitManufacturer INT,                      -- E:RetrofitManufacturer
    RetrofitType INT,                              -- enum RetrofitType
    RetrofitNominalVoltage INT,
    RetrofitTorqueForce INT,
    RetrofitStroke INT,
    RetrofitSafetyFunction INT,
    RetrofitControlType INT,
    RetrofitControlType2 INT,
    RetrofitRunningTime INT,
    RetrofitIntegratedSwitch INT,
    Region INT
);

CREATE TABLE RetrofitReplacementProducts (
    MfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    RetrofitNominalVoltage INT,
    RetrofitTorqueForce INT,
    RetrofitStroke INT,
    RetrofitSafetyFunction INT,
    RetrofitControlType INT,
    RetrofitControlType2 INT,
    RetrofitRunningTime INT,
    RetrofitIntegratedSwitch INT,
    RetrofitDatasheet TEXT,                        -- (list)
    RetrofitNote TEXT,                             -- filled by the code from RetrofitNote<LANG>
    RetrofitNoteEN TEXT,
    RetrofitNoteDE TEXT,
    RetrofitAccessoryList TEXT,                    -- Accessories.MfgPartNumber separated by ';'
    RetrofitFormFitAdapter TEXT,
    RetrofitReducer TEXT
);

CREATE TABLE RetrofitRelationships (
    PartNumberReplacement TEXT COLLATE NOCASE NOT NULL,
    PartNumberCompetitor TEXT COLLATE NOCASE NOT NULL
);

-- Sensors (ScheduleDataManager.AddSensorRow, frmManuallySelectSensor, frmMeasuringRangeTable).
-- Each code column has an Enumerations PropertyName of the same name; its display text goes
-- to the column of that name plus "Text" (DalvirixTable.PopulateEnumerations).
CREATE TABLE Sensors (
    MfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    Region INT NOT NULL,
    SensorPreselect INT,                           -- enum SensorPreselect
    SensorMediumFlags TEXT,                        -- flags, enum SensorMedium: |1| air, |2| water
    SensorApplicationFlags TEXT,
    SensorMeasuredValueFlags TEXT,
    SensorOutputSignalFlags TEXT,
    SensorRelativeHumidityRangeFlags TEXT,
    SensorDisplayType INT,
    SensorProbeLengthMetric INT,
    SensorCO2Range INT,
    SensorFlowRange INT,
    SensorValveSize INT,
    SensorPowerSupplyDC INT,
    SensorNemaRating INT,
    SensorIECRating INT,
    SensorMountingType INT,
    SensorMountingTypeDuct INT,
    SensorDescription TEXT,                        -- (list)
    SensorDatasheet TEXT,                          -- (list)
    SensorTempMeasuringRangeData TEXT,             -- 'header;setting,range,metric range,Yes|No;...'
    SensorPressureMeasuringRangeData TEXT,
    LAOnly BOOLEAN NOT NULL DEFAULT 0
);

-- Piping packages (module hidden in the EU)
CREATE TABLE PipingParts (
    Region INT,
    PartType TEXT,                                 -- enum PipingComponentTypes name
    Nomenclature TEXT,
    PartNumber TEXT COLLATE NOCASE,
    Description TEXT,
    DalvirixDescription TEXT,
    Standard INT,
    BodySize INT,
    BodyType TEXT,
    TailSize INT,
    TailType TEXT,
    PipeSize INT,
    PipeLength INT,
    PipeType TEXT,
    PtPort INT,
    Extension INT,
    Venturi DOUBLE
);

CREATE TABLE PipingPartsMbvFlow (
    ValveMfgPartNumber TEXT COLLATE NOCASE,
    PipeSize INT,
    MbvSize INT,
    Venturi DOUBLE,
    GpmMin DOUBLE,
    GpmMax DOUBLE
);

-- Program codes (not used in the EU and AP regions)
CREATE TABLE ProgramCodes (
    ProgramCode TEXT COLLATE NOCASE NOT NULL,
    Product TEXT,
    Description TEXT,
    ControlInput TEXT,
    FeedbackTypeRange TEXT,
    RunningTime TEXT,
    LossOfSignal TEXT,
    ListPrice DOUBLE
);

CREATE TABLE ProgramToActuators (
    ProgramCode TEXT COLLATE NOCASE NOT NULL,
    ActuatorMfgPartNumber TEXT COLLATE NOCASE NOT NULL
);

CREATE TABLE QuickQuoteAdditions (
    MfgPartNumber TEXT COLLATE NOCASE NOT NULL,
    Description TEXT,
    ListPrice DOUBLE
);

-- Energy valve setup (frmEvSetup)
CREATE TABLE EVFlowCode (SizeCode INT, GPM DOUBLE, Code TEXT);
CREATE TABLE EVInstallPosition (Code TEXT, Description TEXT);
CREATE TABLE EVDeltaTManager (Code TEXT, Description TEXT);
CREATE TABLE EVDeltaTSetpoint (Code TEXT, Description TEXT);
CREATE TABLE EVSetup (FailSafe BOOLEAN NOT NULL DEFAULT 0, Code TEXT, Description TEXT);
CREATE TABLE EVSignal (Code TEXT, Description TEXT);

CREATE INDEX ixValveAssembliesValve ON ValveAssemblies (ValveMfgPartNumber);
CREATE INDEX ixPriceListPart ON PriceList (MfgPartNumber, ActiveDate);
CREATE INDEX ixTextTranslationsRegion ON TextTranslations (LanguageRegion);
