' Carries one row of employee pension data between other code: keys, a scheme reference,
' contribution amounts and percentages, flags, an end date and several Long state codes, each kept
' in a private field behind a read/write property. No setter validates, converts or cross-checks a
' value, so what is written is what is read back, and properties can be set in any order.
' clsEmployeePensionFunds.Add creates instances through the parameterless constructor and adds
' them to its Collection. A fresh item therefore holds 0 in every number, False in every flag,
' Date.MinValue in the end date and Nothing in the scheme reference until a caller fills it.
Option Strict Off
Option Explicit On

Public Class clsEmployeePensionFund

    Private Const mstr_MODULE_NAME As String = "clsEmployeePensionFund"

    ''' <summary>
    ''' Row key; it stays 0 until set, and this class treats 0 like any other value.
    ''' </summary>
    Private mlngPKEmployeePensionFund As Long
    Private mlngFKEmployee As Long
    Private mlngFKPensionFund As Long
    Private mlngFKLUPensionSchemeType As Long
    ''' <summary>
    ''' A String field starts as Nothing rather than an empty string; VB's Len and = "" comparisons
    ''' treat Nothing as empty, but calling .Length or .Trim on it throws a NullReferenceException.
    ''' </summary>
    Private mstrEmployeeSchemeRef As String
    ''' <summary>
    ''' Amounts are Double, so they carry binary floating-point error: 0.1 + 0.2 stored here reads
    ''' back as 0.30000000000000004. For that reason, totals built from these values should be
    ''' rounded before they are compared or shown as money.
    ''' </summary>
    Private mdblMPEE As Double
    Private mdblMPER As Double
    Private mblnMainPension As Boolean
    ''' <summary>
    ''' This flag and mdblEePercent are stored independently, as are mblnEmployerPercentage and
    ''' mdblErPercent. Setting a flag changes no number and setting a percentage sets no flag, so
    ''' callers must keep each pair consistent.
    ''' </summary>
    Private mblnEmployeePercentage As Boolean
    Private mblnEmployerPercentage As Boolean
    Private mdblEePercent As Double
    Private mdblErPercent As Double
    Private mblnLimits As Boolean
    Private mblnEmployerPaysEeNIRebate As Boolean
    Private mlngPenNo As Long
    Private mblnOptedOut As Boolean
    Private mblnAEPension As Boolean
    ''' <summary>
    ''' As a Date value type this never holds Nothing. An end date that was never set reads as
    ''' Date.MinValue (1 January 0001, midnight), so any test for "no end date" has to compare
    ''' against that value.
    ''' </summary>
    Private mdtmPensionEndDate As Date
    ''' <summary>
    ''' Like the contribution flags, this is stored apart from mdblEmpAVCValue and mdblEEPerAVCValue
    ''' and does not change how either is held.
    ''' </summary>
    Private mblnEeAVCPercentage As Boolean
    Private mdblEmpAVCValue As Double
    Private mdblEEPerAVCValue As Double
    Private mblnDBTransitionalPeriod As Boolean
    Private mblnSalaryExchange As Boolean
    Private mdblErNICReinvestment As Double
    ''' <summary>
    ''' A Long rather than a Boolean, so it can carry more than two states; the setter accepts any
    ''' whole number, including negatives.
    ''' </summary>
    Private mlngOptIn As Long
    Private mlngFKAEGroup As Long
    Private mlngFKPaymentSource As Long
    ''' <summary>
    ''' This and the other enm-prefixed fields keep state codes as raw Long values. An enum member
    ''' passed to the property is widened to its number, and no check confines the value to defined
    ''' members.
    ''' </summary>
    Private mlngenmPostponementState As Long
    ''' <summary>
    ''' Held separately from mlngPKEmployeePensionFund; neither property reads or updates the other,
    ''' so the two can differ.
    ''' </summary>
    Private mlngWPKEmployeePensionFund As Long
    Private mlngenmPortalRowStatus As Long
    Private mlngenmAERateUpliftState As Long

    ''' <summary>
    ''' Every property follows this pattern: Get returns the field by assigning to the property
    ''' name, and Set copies Value into the field with no side effects. Reading straight after
    ''' writing therefore returns the same value.
    ''' </summary>
    Public Property PKEmployeePensionFund() As Long
        Get
            PKEmployeePensionFund = mlngPKEmployeePensionFund

        End Get
        Set(ByVal Value As Long)

            mlngPKEmployeePensionFund = Value

        End Set
    End Property
    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee

        End Get
        Set(ByVal Value As Long)

            mlngFKEmployee = Value

        End Set
    End Property
    Public Property FKPensionFund() As Long
        Get
            FKPensionFund = mlngFKPensionFund

        End Get
        Set(ByVal Value As Long)

            mlngFKPensionFund = Value

        End Set
    End Property
    Public Property FKLUPensionSchemeType() As Long
        Get
            FKLUPensionSchemeType = mlngFKLUPensionSchemeType

        End Get
        Set(ByVal Value As Long)

            mlngFKLUPensionSchemeType = Value

        End Set
    End Property
    Public Property EmployeeSchemeRef() As String
        Get
            EmployeeSchemeRef = mstrEmployeeSchemeRef

        End Get
        Set(ByVal Value As String)

            mstrEmployeeSchemeRef = Value

        End Set
    End Property
    Public Property MPEE() As Double
        Get
            MPEE = mdblMPEE

        End Get
        Set(ByVal Value As Double)

            mdblMPEE = Value

        End Set
    End Property
    Public Property MPER() As Double
        Get
            MPER = mdblMPER

        End Get
        Set(ByVal Value As Double)

            mdblMPER = Value

        End Set
    End Property
    Public Property MainPension() As Boolean
        Get
            MainPension = mblnMainPension

        End Get
        Set(ByVal Value As Boolean)

            mblnMainPension = Value

        End Set
    End Property
    Public Property EmployeePercentage() As Boolean
        Get
            EmployeePercentage = mblnEmployeePercentage

        End Get
        Set(ByVal Value As Boolean)

            mblnEmployeePercentage = Value

        End Set
    End Property
    Public Property EmployerPercentage() As Boolean
        Get
            EmployerPercentage = mblnEmployerPercentage

        End Get
        Set(ByVal Value As Boolean)

            mblnEmployerPercentage = Value

        End Set
    End Property
    Public Property EePercent() As Double
        Get
            EePercent = mdblEePercent

        End Get
        Set(ByVal Value As Double)

            mdblEePercent = Value

        End Set
    End Property
    Public Property ErPercent() As Double
        Get
            ErPercent = mdblErPercent

        End Get
        Set(ByVal Value As Double)

            mdblErPercent = Value

        End Set
    End Property
    Public Property Limits() As Boolean
        Get
            Limits = mblnLimits

        End Get
        Set(ByVal Value As Boolean)

            mblnLimits = Value

        End Set
    End Property
    Public Property EmployerPaysEeNIRebate() As Boolean
        Get
            EmployerPaysEeNIRebate = mblnEmployerPaysEeNIRebate

        End Get
        Set(ByVal Value As Boolean)

            mblnEmployerPaysEeNIRebate = Value

        End Set
    End Property
    Public Property PenNo() As Long
        Get
            PenNo = mlngPenNo

        End Get
        Set(ByVal Value As Long)

            mlngPenNo = Value

        End Set
    End Property
    Public Property OptedOut() As Boolean
        Get
            OptedOut = mblnOptedOut

        End Get
        Set(ByVal Value As Boolean)

            mblnOptedOut = Value

        End Set
    End Property
    Public Property AEPension() As Boolean
        Get
            AEPension = mblnAEPension

        End Get
        Set(ByVal Value As Boolean)

            mblnAEPension = Value

        End Set
    End Property
    ''' <summary>
    ''' Assigning Nothing here stores Date.MinValue, because Nothing converts to the default of a
    ''' value type.
    ''' </summary>
    Public Property PensionEndDate() As Date
        Get
            PensionEndDate = mdtmPensionEndDate

        End Get
        Set(ByVal Value As Date)

            mdtmPensionEndDate = Value

        End Set
    End Property
    Public Property EeAVCPercentage() As Boolean
        Get
            EeAVCPercentage = mblnEeAVCPercentage

        End Get
        Set(ByVal Value As Boolean)

            mblnEeAVCPercentage = Value

        End Set
    End Property
    Public Property EmpAVCValue() As Double
        Get
            EmpAVCValue = mdblEmpAVCValue

        End Get
        Set(ByVal Value As Double)

            mdblEmpAVCValue = Value

        End Set
    End Property
    Public Property EEPerAVCValue() As Double
        Get
            EEPerAVCValue = mdblEEPerAVCValue

        End Get
        Set(ByVal Value As Double)

            mdblEEPerAVCValue = Value

        End Set
    End Property
    Public Property DBTransitionalPeriod() As Boolean
        Get
            DBTransitionalPeriod = mblnDBTransitionalPeriod

        End Get
        Set(ByVal Value As Boolean)

            mblnDBTransitionalPeriod = Value

        End Set
    End Property
    Public Property SalaryExchange() As Boolean
        Get
            SalaryExchange = mblnSalaryExchange

        End Get
        Set(ByVal Value As Boolean)

            mblnSalaryExchange = Value

        End Set
    End Property
    Public Property ErNICReinvestment() As Double
        Get
            ErNICReinvestment = mdblErNICReinvestment

        End Get
        Set(ByVal Value As Double)

            mdblErNICReinvestment = Value

        End Set
    End Property
    Public Property OptIn() As Long
        Get
            OptIn = mlngOptIn

        End Get
        Set(ByVal Value As Long)

            mlngOptIn = Value

        End Set
    End Property
    Public Property FKAEGroup() As Long
        Get
            FKAEGroup = mlngFKAEGroup

        End Get
        Set(ByVal Value As Long)

            mlngFKAEGroup = Value

        End Set
    End Property
    Public Property FKPaymentSource() As Long
        Get
            FKPaymentSource = mlngFKPaymentSource

        End Get
        Set(ByVal Value As Long)

            mlngFKPaymentSource = Value

        End Set
    End Property
    Public Property enmPostponementState() As Long
        Get
            enmPostponementState = mlngenmPostponementState

        End Get
        Set(ByVal Value As Long)

            mlngenmPostponementState = Value

        End Set
    End Property
    Public Property WPKEmployeePensionFund() As Long
        Get
            WPKEmployeePensionFund = mlngWPKEmployeePensionFund

        End Get
        Set(ByVal Value As Long)

            mlngWPKEmployeePensionFund = Value

        End Set
    End Property
    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus

        End Get
        Set(ByVal Value As Long)

            mlngenmPortalRowStatus = Value

        End Set
    End Property
    Public Property enmAERateUpliftState() As Long
        Get
            enmAERateUpliftState = mlngenmAERateUpliftState

        End Get
        Set(ByVal Value As Long)

            mlngenmAERateUpliftState = Value

        End Set
    End Property

End Class
