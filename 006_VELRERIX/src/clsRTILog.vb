''' <summary>
''' Holds one RTI log record as plain data: key and link numbers for the record, company,
''' organisation units and employee; a message type; three timestamps; a period range; status and
''' error text; a correlation ID; two groups of FPS and EPS money totals; an inactivity date range;
''' and a declarations flag. The class has no methods. clsRTILogs.Add creates each instance inside
''' its collection and hands back the reference, and the caller then fills the properties. Every
''' property reads or writes its backing field directly, with no checks, conversion or events, so a
''' later reader gets exactly what a caller stored.
''' </summary>
Public Class clsRTILog

    '---------------------------------------------------------------
    'Class:        clsRTILog
    'Description:  RTI Log Class (middle tier)
    '---------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "
    'Module name
    Private Const mstr_MODULE_NAME As String = "clsRTILog"

#End Region

#Region " Variables "
    ''' <summary>
    ''' Key and link fields are Long (64-bit), while clsSubmission, clsTaxCredit and
    ''' clsTaxCreditAdvance keep their keys as Integer. A value above 2,147,483,647 held here does
    ''' not fit those Integer fields.
    ''' </summary>
    Private mlngPKRTILog As Long
    Private mlngFKCompany As Long
    Private mlngFKDivision As Long
    Private mlngFKDepartment As Long
    Private mlngFKLocation As Long
    ''' <summary>
    ''' An unset link reads as zero, the Long default, and nothing in this class tells that apart
    ''' from a zero a caller stored.
    ''' </summary>
    Private mlngFKEmployee As Long
    ''' <summary>
    ''' String fields start as Nothing, not an empty string, until a caller sets them. Readers that
    ''' call string members such as Length on them must allow for Nothing.
    ''' </summary>
    Private mstrRTIMessageType As String
    ''' <summary>
    ''' Date fields start at Date.MinValue (midnight, 1 January of year 1). A record whose
    ''' submission or response has not happened yet still reports that value, so callers test
    ''' against it rather than against a blank.
    ''' </summary>
    Private mdtmDateCreated As Date
    Private mdtmDateSubmitted As Date
    Private mdtmDateResponseReceived As Date
    ''' <summary>
    ''' The period bounds are plain numbers with no check that StartPeriod is not greater than
    ''' EndPeriod. Any ordering rule belongs to the code that fills them.
    ''' </summary>
    Private mlngStartPeriod As Long
    Private mlngEndPeriod As Long
    Private mstrStatus As String
    Private mstrErrorMessage As String
    Private mstrRTICorrelationID As String
    Private mlngFKLUPayFrequency As Long
    ''' <summary>
    ''' Several company keys are kept together in one String rather than a list. This class neither
    ''' builds nor splits it, so its layout is whatever the filling code writes.
    ''' </summary>
    Private mstrPKsOfCompaniesWithSameTaxRef As String

    '---> PY4010
    Private mdblFPSYTDTax As Double
    ''' <summary>
    ''' The FPS and EPS amounts are Double, so they hold binary floating-point values. A decimal
    ''' such as 0.1 is not stored exactly, and no rounding is applied on set or get.
    ''' </summary>
    Private mdblFPSYTDStudentLoan As Double
    Private mdblFPSYTDErNI As Double
    Private mdblFPSYTDEeNI As Double
    Private mdblFPSYTDLiability As Double
    ''' <summary>
    ''' The FPSTP fields mirror the FPSYTD fields name for name: Tax, StudentLoan, ErNI, EeNI and
    ''' Liability. The class does not relate the two groups, so any value pairing is accepted.
    ''' </summary>
    Private mdblFPSTPTax As Double
    Private mdblFPSTPStudentLoan As Double
    Private mdblFPSTPErNI As Double
    Private mdblFPSTPEeNI As Double
    Private mdblFPSTPLiability As Double
    ''' <summary>
    ''' The four EPS amounts stand alone; none is derived from the FPS fields or from each other
    ''' inside this class.
    ''' </summary>
    Private mdblEPSCISDedn As Double
    Private mdblEPSNICHol As Double
    Private mdblEPSTotalRecovery As Double
    Private mdblEPSTotalCompensation As Double

    ''' <summary>
    ''' The inactivity range has no ordering check. Both ends read as Date.MinValue until set, so an
    ''' unset range looks like a zero-length range at year 1.
    ''' </summary>
    Private mdtmInactivityFromDate As Date
    Private mdtmInactivityToDate As Date

    ''' <summary>
    ''' Starts False on every new instance.
    ''' </summary>
    Private mblnDeclarationsSubmitted As Boolean

#End Region

#Region " Methods "

#End Region

#Region " Properties "

    ''' <summary>
    ''' Each Get returns its value by assigning to the property name, the older VB form that acts
    ''' like Return. Each Set stores the incoming value unchanged.
    ''' </summary>
    Public Property PKRTILog() As Long
        Get
            PKRTILog = mlngPKRTILog
        End Get
        Set(lngNewValue As Long)
            mlngPKRTILog = lngNewValue
        End Set
    End Property

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(lngNewValue As Long)
            mlngFKCompany = lngNewValue
        End Set
    End Property

    Public Property FKDivision() As Long
        Get
            FKDivision = mlngFKDivision
        End Get
        Set(lngNewValue As Long)
            mlngFKDivision = lngNewValue
        End Set
    End Property

    Public Property FKDepartment() As Long
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(lngNewValue As Long)
            mlngFKDepartment = lngNewValue
        End Set
    End Property

    Public Property FKLocation() As Long
        Get
            FKLocation = mlngFKLocation
        End Get
        Set(lngNewValue As Long)
            mlngFKLocation = lngNewValue
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(lngNewValue As Long)
            mlngFKEmployee = lngNewValue
        End Set
    End Property

    Public Property RTIMessageType() As String
        Get
            RTIMessageType = mstrRTIMessageType
        End Get
        Set(strNewValue As String)
            mstrRTIMessageType = strNewValue
        End Set
    End Property

    ''' <summary>
    ''' Nothing here stamps DateCreated, DateSubmitted or DateResponseReceived with the current
    ''' time. They stay at Date.MinValue until a caller assigns them, and no order among the three
    ''' is enforced.
    ''' </summary>
    Public Property DateCreated() As Date
        Get
            DateCreated = mdtmDateCreated
        End Get
        Set(dtmNewValue As Date)
            mdtmDateCreated = dtmNewValue
        End Set
    End Property

    Public Property DateSubmitted() As Date
        Get
            DateSubmitted = mdtmDateSubmitted
        End Get
        Set(dtmNewValue As Date)
            mdtmDateSubmitted = dtmNewValue
        End Set
    End Property

    Public Property DateResponseReceived() As Date
        Get
            DateResponseReceived = mdtmDateResponseReceived
        End Get
        Set(dtmNewValue As Date)
            mdtmDateResponseReceived = dtmNewValue
        End Set
    End Property

    Public Property StartPeriod() As Long
        Get
            StartPeriod = mlngStartPeriod
        End Get
        Set(lngNewValue As Long)
            mlngStartPeriod = lngNewValue
        End Set
    End Property

    Public Property EndPeriod() As Long
        Get
            EndPeriod = mlngEndPeriod
        End Get
        Set(lngNewValue As Long)
            mlngEndPeriod = lngNewValue
        End Set
    End Property

    ''' <summary>
    ''' Status is free text; no set of allowed values is checked here.
    ''' </summary>
    Public Property Status() As String
        Get
            Status = mstrStatus
        End Get
        Set(strNewValue As String)
            mstrStatus = strNewValue
        End Set
    End Property

    ''' <summary>
    ''' Status and ErrorMessage are independent: setting one neither clears nor changes the other. A
    ''' caller that reuses an instance must reset both.
    ''' </summary>
    Public Property ErrorMessage() As String
        Get
            ErrorMessage = mstrErrorMessage
        End Get
        Set(strNewValue As String)
            mstrErrorMessage = strNewValue
        End Set
    End Property

    Public Property RTICorrelationID() As String
        Get
            RTICorrelationID = mstrRTICorrelationID
        End Get
        Set(strNewValue As String)
            mstrRTICorrelationID = strNewValue
        End Set
    End Property

    Public Property FKLUPayFrequency() As Long
        Get
            FKLUPayFrequency = mlngFKLUPayFrequency
        End Get
        Set(lngNewValue As Long)
            mlngFKLUPayFrequency = lngNewValue
        End Set
    End Property

    ''' <summary>
    ''' Returns the combined key string as stored, or Nothing if it was never set.
    ''' </summary>
    Public Property PKsOfCompaniesWithSameTaxRef() As String
        Get
            PKsOfCompaniesWithSameTaxRef = mstrPKsOfCompaniesWithSameTaxRef
        End Get
        Set(strNewValue As String)
            mstrPKsOfCompaniesWithSameTaxRef = strNewValue
        End Set
    End Property

    Public Property FPSYTDTax() As Double
        Get
            FPSYTDTax = mdblFPSYTDTax
        End Get
        Set(dblNewValue As Double)
            mdblFPSYTDTax = dblNewValue
        End Set
    End Property

    Public Property FPSYTDStudentLoan() As Double
        Get
            FPSYTDStudentLoan = mdblFPSYTDStudentLoan
        End Get
        Set(dblNewValue As Double)
            mdblFPSYTDStudentLoan = dblNewValue
        End Set
    End Property

    Public Property FPSYTDErNI() As Double
        Get
            FPSYTDErNI = mdblFPSYTDErNI
        End Get
        Set(dblNewValue As Double)
            mdblFPSYTDErNI = dblNewValue
        End Set
    End Property

    Public Property FPSYTDEeNI() As Double
        Get
            FPSYTDEeNI = mdblFPSYTDEeNI
        End Get
        Set(dblNewValue As Double)
            mdblFPSYTDEeNI = dblNewValue
        End Set
    End Property

    Public Property FPSYTDLiability() As Double
        Get
            FPSYTDLiability = mdblFPSYTDLiability
        End Get
        Set(dblNewValue As Double)
            mdblFPSYTDLiability = dblNewValue
        End Set
    End Property

    Public Property FPSTPTax() As Double
        Get
            FPSTPTax = mdblFPSTPTax
        End Get
        Set(dblNewValue As Double)
            mdblFPSTPTax = dblNewValue
        End Set
    End Property

    Public Property FPSTPStudentLoan() As Double
        Get
            FPSTPStudentLoan = mdblFPSTPStudentLoan
        End Get
        Set(dblNewValue As Double)
            mdblFPSTPStudentLoan = dblNewValue
        End Set
    End Property

    Public Property FPSTPErNI() As Double
        Get
            FPSTPErNI = mdblFPSTPErNI
        End Get
        Set(dblNewValue As Double)
            mdblFPSTPErNI = dblNewValue
        End Set
    End Property

    Public Property FPSTPEeNI() As Double
        Get
            FPSTPEeNI = mdblFPSTPEeNI
        End Get
        Set(dblNewValue As Double)
            mdblFPSTPEeNI = dblNewValue
        End Set
    End Property

    Public Property FPSTPLiability() As Double
        Get
            FPSTPLiability = mdblFPSTPLiability
        End Get
        Set(dblNewValue As Double)
            mdblFPSTPLiability = dblNewValue
        End Set
    End Property

    Public Property EPSCISDedn() As Double
        Get
            EPSCISDedn = mdblEPSCISDedn
        End Get
        Set(dblNewValue As Double)
            mdblEPSCISDedn = dblNewValue
        End Set
    End Property

    Public Property EPSNICHol() As Double
        Get
            EPSNICHol = mdblEPSNICHol
        End Get
        Set(dblNewValue As Double)
            mdblEPSNICHol = dblNewValue
        End Set
    End Property

    Public Property EPSTotalRecovery() As Double
        Get
            EPSTotalRecovery = mdblEPSTotalRecovery
        End Get
        Set(dblNewValue As Double)
            mdblEPSTotalRecovery = dblNewValue
        End Set
    End Property

    Public Property EPSTotalCompensation() As Double
        Get
            EPSTotalCompensation = mdblEPSTotalCompensation
        End Get
        Set(dblNewValue As Double)
            mdblEPSTotalCompensation = dblNewValue
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any Date, including one later than InactivityToDate.
    ''' </summary>
    Public Property InactivityFromDate() As Date
        Get
            InactivityFromDate = mdtmInactivityFromDate
        End Get
        Set(dtmNewValue As Date)
            mdtmInactivityFromDate = dtmNewValue
        End Set
    End Property

    Public Property InactivityToDate() As Date
        Get
            InactivityToDate = mdtmInactivityToDate
        End Get
        Set(dtmNewValue As Date)
            mdtmInactivityToDate = dtmNewValue
        End Set
    End Property

    ''' <summary>
    ''' Reads False on a fresh instance, so a record filled without this value appears not to have
    ''' declarations submitted.
    ''' </summary>
    Public Property DeclarationsSubmitted() As Boolean
        Get
            DeclarationsSubmitted = mblnDeclarationsSubmitted
        End Get
        Set(dblNewValue As Boolean)
            mblnDeclarationsSubmitted = dblNewValue
        End Set
    End Property

#End Region

End Class
