' Holds one employee entry as a plain property bag with no logic: each public property reads or
' writes exactly one private field, and nothing is validated, derived or cross-checked.
' clsEmployeeAEOs.Add creates each instance empty, stores it in its Collection (under a key when
' one is given) and returns it, so the caller fills in the properties afterwards. Because every
' property is independent, any rule tying values together, such as a finish flag and a finish
' date, must be kept by the calling code.
Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId attribute, resolved through the InteropServices import, sets the COM programmatic
''' identifier used to create this class when the assembly is registered for COM; changing the
''' string changes the name COM clients must use.
''' </summary>
<ProgId("clsEmployeeAEO_NET.clsEmployeeAEO")> Public Class clsEmployeeAEO
    Private Const mstr_MODULE_NAME As String = "clsEmployeeAEO"

    ''' <summary>
    ''' These keys are Integer (32-bit), unlike the Long keys of the sibling record classes, so a
    ''' Long above Integer.MaxValue assigned here is not truncated: it fails with an overflow at run
    ''' time, or with a compile error under Option Strict On.
    ''' </summary>
    Private mlngPKEmployeeAEO               As Integer
    Private mlngFKEmployee                  As Integer
    Private mlngFKLUAEO                     As Integer
    ''' <summary>
    ''' Double fields start at 0 and accept any value, including negatives, so a zero cannot be told
    ''' apart from a value that was never set.
    ''' </summary>
    Private mdblValue                       As Double
    Private mdblLoanAmount                  As Double
    ''' <summary>
    ''' Each BF field is stored apart from its partner (LoanAmount, LoanDeduction); this class never
    ''' copies one into the other, so any carry-over is done by callers.
    ''' </summary>
    Private mdblBFLoanAmount                As Double
    Private mdblLoanDeduction               As Double
    Private mdblBFLoanDeduction             As Double
    ''' <summary>
    ''' Date fields start at the Date type's default value, which is also what comparing a Date with
    ''' Nothing tests for.
    ''' </summary>
    Private mdtmRBStartDate                 As Date
    ''' <summary>
    ''' String fields are Nothing until assigned; Len() treats that as length 0, but calling an
    ''' instance method such as Trim on a getter's result would throw.
    ''' </summary>
    Private mstrAEOReferenceNumber          As String
    Private mdtmAEODateOfIssue              As Date
    Private mdtmAEODateReceived             As Date
    Private mdtmFinishDate                  As Date
    Private mstrAOEIssuingBodyReference     As String
    Private mblnAEOApplyAdminCharge         As Boolean
    Private mdblProtectedEarnings           As Double
    ''' <summary>
    ''' PaymentsFinished and FinishDate are set separately; setting one does not set or clear the
    ''' other.
    ''' </summary>
    Private mblnPaymentsFinished            As Boolean
    Private mblnCAOEARequired               As Boolean

    Public Property PKEmployeeAEO() As Integer
        Get
            PKEmployeeAEO = mlngPKEmployeeAEO
        End Get
        Set(ByVal vlngPKEmployeeAEO As Integer)
            mlngPKEmployeeAEO = vlngPKEmployeeAEO
        End Set
    End Property

    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal vlngFKEmployee As Integer)
            mlngFKEmployee = vlngFKEmployee
        End Set
    End Property

    Public Property FKLUAEO() As Integer
        Get
            FKLUAEO = mlngFKLUAEO
        End Get
        Set(ByVal vlngFKLUAEO As Integer)
            mlngFKLUAEO = vlngFKLUAEO
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as given with no rounding, so arithmetic on it inherits Double's binary
    ''' rounding.
    ''' </summary>
    Public Property Value() As Double
        Get
            Value = mdblValue
        End Get
        Set(ByVal vdblValue As Double)
            mdblValue = vdblValue
        End Set
    End Property

    Public Property LoanAmount() As Double
        Get
            LoanAmount = mdblLoanAmount
        End Get
        Set(ByVal vdblLoanAmount As Double)
            mdblLoanAmount = vdblLoanAmount
        End Set
    End Property

    Public Property BFLoanAmount() As Double
        Get
            BFLoanAmount = mdblBFLoanAmount
        End Get
        Set(ByVal vdblBFLoanAmount As Double)
            mdblBFLoanAmount = vdblBFLoanAmount
        End Set
    End Property

    Public Property LoanDeduction() As Double
        Get
            LoanDeduction = mdblLoanDeduction
        End Get
        Set(ByVal vdblLoanDeduction As Double)
            mdblLoanDeduction = vdblLoanDeduction
        End Set
    End Property

    Public Property BFLoanDeduction() As Double
        Get
            BFLoanDeduction = mdblBFLoanDeduction
        End Get
        Set(ByVal vdblBFLoanDeduction As Double)
            mdblBFLoanDeduction = vdblBFLoanDeduction
        End Set
    End Property

    Public Property RBStartDate() As Date
        Get
            RBStartDate = mdtmRBStartDate
        End Get
        Set(ByVal vdtmRBStartDate As Date)
            mdtmRBStartDate = vdtmRBStartDate
        End Set
    End Property

    Public Property AEOReferenceNumber() As String
        Get
            AEOReferenceNumber = mstrAEOReferenceNumber
        End Get
        Set(ByVal vstrAEOReferenceNumber As String)
            mstrAEOReferenceNumber = vstrAEOReferenceNumber
        End Set
    End Property

    Public Property AEODateOfIssue() As Date
        Get
            AEODateOfIssue = mdtmAEODateOfIssue
        End Get
        Set(ByVal vdtmAEODateOfIssue As Date)
            mdtmAEODateOfIssue = vdtmAEODateOfIssue
        End Set
    End Property

    Public Property AEODateReceived() As Date
        Get
            AEODateReceived = mdtmAEODateReceived
        End Get
        Set(ByVal vdtmAEODateReceived As Date)
            mdtmAEODateReceived = vdtmAEODateReceived
        End Set
    End Property

    Public Property FinishDate() As Date
        Get
            FinishDate = mdtmFinishDate
        End Get
        Set(ByVal vdtmFinishDate As Date)
            mdtmFinishDate = vdtmFinishDate
        End Set
    End Property

    Public Property AOEIssuingBodyReference() As String
        Get
            AOEIssuingBodyReference = mstrAOEIssuingBodyReference
        End Get
        Set(ByVal vstrAOEIssuingBodyReference As String)
            mstrAOEIssuingBodyReference = vstrAOEIssuingBodyReference
        End Set
    End Property

    Public Property AEOApplyAdminCharge() As Boolean
        Get
            AEOApplyAdminCharge = mblnAEOApplyAdminCharge
        End Get
        Set(ByVal vblnAEOApplyAdminCharge As Boolean)
            mblnAEOApplyAdminCharge = vblnAEOApplyAdminCharge
        End Set
    End Property

    ''' <summary>
    ''' No comparison with Value or LoanDeduction is made when this is set.
    ''' </summary>
    Public Property ProtectedEarnings() As Double
        Get
            ProtectedEarnings = mdblProtectedEarnings
        End Get
        Set(ByVal vdblProtectedEarnings As Double)
            mdblProtectedEarnings = vdblProtectedEarnings
        End Set
    End Property

    Public Property PaymentsFinished() As Boolean
        Get
            PaymentsFinished = mblnPaymentsFinished
        End Get
        Set(ByVal vblnPaymentsFinished As Boolean)
            mblnPaymentsFinished = vblnPaymentsFinished
        End Set
    End Property

    Public Property CAOEARequired() As Boolean
        Get
            CAOEARequired = mblnCAOEARequired
        End Get
        Set(ByVal vblnCAOEARequired As Boolean)
            mblnCAOEARequired = vblnCAOEARequired
        End Set
    End Property

End Class
