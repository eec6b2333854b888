Option Strict Off
Option Explicit On


Partial Module Module2


    Public Enum eFaultCondition As Integer

        None = 0

        SystemError = 1
        Mismatch = 2

    End Enum


    Public Enum eSpeed As Integer

        MPH = 0
        KMHR = 1

    End Enum

    Public Enum eSoftOverride

        None = 0
        ServiceSoftOverride = 1
        TemporaryOverride = 2

    End Enum

    Public Enum enumHookOn As Integer

        BP = 0
        Alp1 = 1
        QH = 2
        Jib = 3
        Alp2 = 4

    End Enum

    ''' <summary>
    ''' Every option except BP is a single bit, so options can be combined with Or. These values
    ''' differ from enumHookOn above 2.
    ''' </summary>
    Public Enum enumHookConfigOption As Integer

        BP = 0
        Alp1 = 1
        QH = 2
        Jib = 4
        Alp2 = 8
        AltDipperAlp1 = 16
        AltDipperQH = 32
        AltDipperAlp2 = 64

    End Enum

    Public Enum enumLowRailInputOptions As Integer

        None = 0
        SingleInput = 1
        DualInput = 2

    End Enum

    ''' <summary>
    ''' CheckDataError treats a TypedLoad of 0 as missing data. The check loops never stop on an
    ''' entry whose TypedLoad is 1.
    ''' </summary>
    Public Structure TippingCS
        Public TypedLoad As Double 'user load used to check load chart
        Public Stub As Double
        Public Fore As Double
        Public Dipper As Double
        Public Slew As Double
        Public Cant As Double
        Public Grad As Double
        Public PLtd As Integer
        Public x As Double
        Public z As Double
        Public r As Double  'radius from load chart
        Public Dated As String
        Public CWt As Double
        Public Extn As Double
    End Structure


    Public Structure BackingCS
        Public Load As Double
        Public Stub As Double
        Public Fore As Double
        Public Dipper As Double
        Public Slew As Double
        Public Cant As Double
        Public Grad As Double
        Public r As Double  'radius from load chart
        Public Dated As String
        Public CWt As Double
        Public Extn As Double
    End Structure

    ''' <summary>
    ''' The rail check loops cast integer indices to this type, so the values must stay 0 to 3 in
    ''' this order to match the table dimension.
    ''' </summary>
    Public Enum enumAxleLockState  ' as in program mode - road or rail state

        AllUnlocked = 0
        AllLocked = 1
        FrontLockedRearUnlocked = 2
        FrontUnlockedRearLocked = 3

    End Enum

    Public Enum enumCutSlew

        left = 0
        right = 1
        both = 2

    End Enum

    Public Enum enumStabiliserType

        FourCorners = 0
        TwoCorners = 1
    End Enum

    ''' <summary>
    ''' The values are single bits, so a Byte can hold an issue, a family and the firmware flag
    ''' together.
    ''' </summary>
    Public Enum HardwareType As Byte

        Issue1 = 1 ' &H1
        Issue2 = 2 '&H2

        Family1 = 4  ' cab with 3 sets of corners (fwd/rear)
        Family2 = 8  ' cab with 2 sets of comers (L/R)

        SafetyFirmware = 128 ' 1000 0000

    End Enum

    Public Enum enumNationalRules As Integer
        None = 0
        Australian = 1
    End Enum

    ''' <summary>
    ''' Each value is the track gauge in millimetres.
    ''' </summary>
    Public Enum enumGauges As Integer

        MetreGauge = 1000
        ThreeFoot6InchGauge = 1067
        StandardGauge = 1435
        RussianGauge = 1520
        FinishGauge = 1524
        IrishGauge = 1600
        IberianGauge = 1668
        IndianGauge = 1676

    End Enum

    Public Enum AnalogInputId

        BucketPressure = 0

        DipperMain = 1
        DipperSafety = 2

        JibMain = 3
        JibSafety = 4

        CounterWeightMain = 5
        CounterWeightSafety = 6

    End Enum

    Public Enum eSpecialSensorOpt

        none = 0
        altDipper = 1
        jib = 3

    End Enum

    Public Enum eExtensionOpt

        none = 0
        dipper = 1
        jib = 2

    End Enum
    ''' <summary>
    ''' Index of BackStabilitiesStandard and BackStabilitiesCwtOut: the rail axle lock state, in the
    ''' order of enumAxleLockState and of the BACKING.CSV rail sections.
    ''' </summary>
    Public Enum BackStabilityIndex
        Unlocked = 0
        Locked = 1
        FrontLockedRearUnlocked = 2
        FrontUnlockedRearLocked = 3
    End Enum

    ''' <summary>
    ''' Index of AngleBackStability.dblLimits: 1 up-cant beyond dwUpCant, 2 up-cant within it,
    ''' 3 down-cant within dwDownCant, 4 down-cant beyond it.
    ''' </summary>
    Public Enum BackStabilityPosition
        StubLimit1 = 0
        StubLimit2 = 1
        StubLimit3 = 2
        StubLimit4 = 3
    End Enum

    ''' <summary>The names that UserFileRead reads user.dat under; UserFileSave writes the same values.</summary>
    Public Enum TURRET
        FORWARD = ctlNorvinixLimitsSetup.Sector.Front
        REVERSE = ctlNorvinixLimitsSetup.Sector.Rear
    End Enum

    Public Enum BS
        TP1 = BackStabilityIndex.Unlocked
        TP2 = BackStabilityIndex.Locked
        DAYTON1 = BackStabilityIndex.FrontLockedRearUnlocked
        DAYTON2 = BackStabilityIndex.FrontUnlockedRearLocked
        UP = BackStabilityPosition.StubLimit1
        DOWN = BackStabilityPosition.StubLimit2
        SLEW_MINUS = BackStabilityPosition.StubLimit3
        SLEW_PLUS = BackStabilityPosition.StubLimit4
    End Enum

    ''' <summary>dwLogIcon: the state of trace logging, worst last.</summary>
    Public Enum eLogStatus
        LogOK = 0
        LogWarning = 1
        LogError = 2
    End Enum
End Module
