''' <summary>
''' Declares the enumerations the program uses to describe actuators, valves, sensors, piping,
''' retrofits, measurement units, regions, languages, countries and schedule tables. Every member is
''' given an explicit number, so reordering members leaves stored or compared values unchanged. In
''' each enum except ValveApplication, zero is Unknown or None, which makes it the value an unset
''' field of that enum type holds. ScheduleColumnSets, ScheduleTableName, ValveApplicationMode and
''' PipingValidationPoints use powers of two, so their members can be combined with Or and tested
''' with And.
''' </summary>
Public Enum ActuatorControl
    Unknown = 0
    OnOff = 1
    Modulating = 2
End Enum

Public Enum ActuatorRunTime
    Unknown = 0
    ''' <summary>
    ''' The three members split run time into bands below 35, from 35 to 95, and above 95.
    ''' </summary>
    HasLessThen35 = 1
    Has35To95 = 2
    HasMoreThen95 = 3
End Enum

Public Enum DalvirixAmUnitType
    Unknown = 0
    Imperial = 1
    Metric = 2
End Enum

''' <summary>
''' Members are in alphabetical order up to VaticanCity at 75, and Canada follows at 76. A new
''' country added anywhere in the list needs its own unused number so that existing values stay the
''' same.
''' </summary>
Public Enum DalvirixCountry
    Unknown = 0
    AlandIslandsFinland = 1
    Albania = 2
    Algeria = 3
    Andorra = 4
    Austria = 5
    Azerbaijan = 6
    Bahrain = 7
    Belarus = 8
    Belgium = 9
    Bosnia = 10
    BosniaAndHerzegovina = 11
    Bulgaria = 12
    Croatia = 13
    Cyprus = 14
    CzechRepublic = 15
    Denmark = 16
    Egypt = 17
    Estonia = 18
    FaroeIslandsDenmark = 19
    Finland = 20
    France = 21
    Georgia = 22
    Germany = 23
    GibraltarUK = 24
    GreatBritain = 25
    Greece = 26
    GuernseyUK = 27
    Hungary = 28
    Iceland = 29
    Iran = 30
    Ireland = 31
    IsleOfManUK = 32
    Israel = 33
    Italy = 34
    JerseyUK = 35
    Jordan = 36
    Kazakhstan = 37
    Kosovo = 38
    Kuwait = 39
    Latvia = 40
    Lebanon = 41
    Liechtenstein = 42
    Lithuania = 43
    Luxembourg = 44
    ''' <summary>
    ''' Luxembourg and Luxemburg are separate members with different values, so they are not equal
    ''' to each other. The same holds for Marocco and Morocco, and for Bosnia and
    ''' BosniaAndHerzegovina.
    ''' </summary>
    Luxemburg = 45
    Macedonia = 46
    Malta = 47
    Marocco = 48
    Moldova = 49
    Monaco = 50
    Montenegro = 51
    Morocco = 52
    Netherlands = 53
    Norway = 54
    Oman = 55
    Poland = 56
    Portugal = 57
    Qatar = 58
    Romania = 59
    Russia = 60
    SanMarino = 61
    SaudiArabia = 62
    Serbia = 63
    Slovakia = 64
    Slovenia = 65
    SouthAfrica = 66
    Spain = 67
    SvalbardAndJanMayenNorway = 68
    Sweden = 69
    Switzerland = 70
    Tunisia = 71
    Turkey = 72
    Ukraine = 73
    UnitedKingdom = 74
    VaticanCity = 75
    Canada = 76
End Enum

Public Enum DalvirixFlowUnit
    Unknown = 0
    GPM = 1
    m3h = 2
    ls = 3
    lh = 4
    lm = 5
End Enum

Public Enum DalvirixLanguage
    Unknown = 0
    EN = 1
    DE = 2
    IT = 3
    ES = 4
    PL = 5
    NO = 6
    FI = 7
    FR = 8
    RU = 9
    DEV = 10
    SC = 11
    TC = 12
    CZ = 13
    PT = 14
    MK = 15
    SR = 16
    SL = 17
    SK = 18
    HU = 19
    DU = 20
    SW = 21
End Enum

Public Enum DalvirixPartSelectionType
    Unknown = 0
    WaterAssembly = 1
    DamperActuator = 2
    RetroFit = 3
    PipingPackage = 4
    PivEnergyModeling = 5
    QuickQuote = 6
    ExportBuilder = 7
    Sensor = 8
    SmartShop = 9
End Enum

Public Enum DalvirixPressureUnit
    Unknown = 0
    psi = 1
    kPa = 2
    bar = 3
End Enum

Public Enum DalvirixProjectStatus
    Unknown = 0
    Active = 1
    Archived = 2
End Enum

Public Enum DalvirixRegion
    Unknown = 0
    AM = 1
    EU = 2
    AP = 3
End Enum

Public Enum ComboListType
    Unknown = 0
    ComponentBody = 1
    ComponentName = 2
    ComponentTail = 3
    Hose = 4
    HoseComponentOnly = 5
    Valve = 6
End Enum

Public Enum ComponentEndSizeRanges
    Unknown = 0
    All = 1
    Down1 = 2
    Down2 = 3
    One = 4
    Up1 = 5
    Up2 = 6
End Enum

Public Enum PipingComponentTypes
    Unknown = 0
    Hose = 1
    No_Hose = 2
    Iso_Valve = 3
    MBV = 4
    Strainer = 5
    Tee = 6
    Union = 7
    Valve = 8
End Enum

''' <summary>
''' Hose and Tee share the value 0 with Unknown, so a value of 0 cannot tell the three apart. The
''' nonzero members are single bits: for example, Union Or Valve gives 6, and 6 And Valve gives 4.
''' </summary>
Public Enum PipingValidationPoints
    Unknown = 0
    Hose = 0
    Tee = 0
    Union = 2
    Valve = 4
    ManualBalanceValve = 8
    IsolationValve = 16
    Strainer = 64
End Enum

Public Enum RetrofitStyle
    Unknown = 0
    DamperRetrofit = 1
    ValveRetrofit = 2
End Enum

Public Enum RetrofitType
    Unknown = 0
    Air = 1
    Water = 2
    FireSmoke = 3
    SensorAir = 4
    SensorWater = 5
End Enum

''' <summary>
''' None is 0 and the other members are single bits, so Technical Or Ordering gives 3, which keeps
''' both sets.
''' </summary>
Public Enum ScheduleColumnSets
    None = 0
    Technical = 1
    Ordering = 2
    Custom = 4
End Enum

''' <summary>
''' Each table name is its own bit from 1 to 256, so a set of tables fits in one value: for example,
''' Water Or Piping gives 33.
''' </summary>
Public Enum ScheduleTableName
    Unknown = 0
    Water = 1
    Steam = 2
    PressureIndependent = 4
    DamperActuator = 8
    Retrofit = 16
    Piping = 32
    Combined = 64
    Sensors = 128
    QuickQuote = 256
End Enum

Public Enum SensorMedium
    Unknown = 0
    Air = 1
    Water = 2
End Enum

Public Enum SensorPreselect
    Unknown = 0
    Temperature = 1
    Humidity = 2
    AirQuality = 3
    Pressure = 4
    Flow = 5
End Enum

''' <summary>
''' There is no member for 0, so the default value of this enum type matches no named member.
''' </summary>
Public Enum ValveApplication
    PressureIndependent = 2
    ControlValve = 3
    ShutOffValve = 4
    ChangeOverValve = 5
End Enum

''' <summary>
''' The members are single bits from 1 to 64, so several modes can be combined, as with Water Or
''' Sensors, which gives 9.
''' </summary>
Public Enum ValveApplicationMode
    Unknown = 0
    Water = 1
    Steam = 2
    PressureIndependent = 4
    Sensors = 8
    MixingValve = 16
    DifferentialPressure = 32
    InletPressure = 64
End Enum

''' <summary>
''' The values are not in declaration order, and 4 to 6 are unused; EPIV is 11 although it is listed
''' second.
''' </summary>
Public Enum ValveBodyStyle
    Unknown = 0
    PICCV = 1
    EPIV = 11
    CCV = 2
    HTCCV = 3
    CV = 7
    VB = 12
    Zone = 8
    Globe = 9
    Butterfly = 10
    SteamValve = 13
    FancoilValve = 14
    EV = 15
    QCV = 16
    PIQCV = 17
    PI6WCCV = 18
    CCV6W = 19
    PIFLV = 20
    ButterflyHD = 21
    ButterflyHDL = 22
End Enum

Public Enum ValveMedium
    Unknown = 0
    Water = 1
    Steam = 2
End Enum

Public Enum ValveOperatingMode
    Unknown = 0
    Mixing = 1
    Diverting = 2
End Enum

Public Enum ValvePackages
    Unknown = 0
    ComponentsOnly = 1
    CCVZone2WayReturn = 2
    CCVZone2WaySupply = 3
    CCV3WayReturn = 4
    CCV3WaySupply = 5
    PICCVReturn = 6
    PICCVSupply = 7
End Enum

''' <summary>
''' TwoWay is 1 and the three-way variants start at 5, so 2 to 4 are unused.
''' </summary>
Public Enum ValvePattern
    Unknown = 0
    TwoWay = 1
    ThreeWay = 5
    ThreeWayTBore = 6
    ThreeWayLBore = 7
    SixWay = 8
    Square = 9
End Enum
