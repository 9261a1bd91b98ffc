' Holds one previous-employment record in memory as plain get and set properties, each over its
' own private field. The values are an integer key and two integer references, DateLeft, the
' TaxCode and TaxRef strings, the P453 and EOYP45Part3Error strings, several Boolean flags,
' LastPayPeriod and three Double amounts. No property validates, rounds or converts what it is
' given, so each getter returns exactly what was last set. clsPreviousEmployments.Add creates the
' instances empty for the caller to fill in.
Imports System.Runtime.InteropServices

<ProgId("clsPreviousEmployment_NET.clsPreviousEmployment")> _
Public Class clsPreviousEmployment

' Class to hold the properties of a standard object, plus get and set methods
    
    Private Const mstr_MODULE_NAME As String = "clsPreviousEmployment"

    ' Member Properties
    Private mlngPKPreviousEmployment As Integer
    ''' <summary>
    ''' Integer fields start at 0 until set, so an unset reference cannot be told apart from one set
    ''' to 0.
    ''' </summary>
    Private mlngFKEmployee As Integer
    Private mlngFKTaxDistrict As Integer
    ''' <summary>
    ''' DateLeft is a value type, so until set it holds the Date type's minimum value rather than
    ''' Nothing.
    ''' </summary>
    Private mdtmDateLeft As Date
    ''' <summary>
    ''' String fields start as Nothing until a value is assigned.
    ''' </summary>
    Private mstrTaxCode As String
    ''' <summary>
    ''' Boolean flags start as False, so an unset flag reads the same as one set to False.
    ''' </summary>
    Private mblnCumulativeTaxBasis As Boolean
    Private mblnStudentLoan As Boolean
    Private mstrP453CorrelationID As String
    Private mstrP453Status As String
    Private mblnPrinted As Boolean
    Private mstrTaxRef As String
    Private mstrEOYP45Part3Error As String
    ''' <summary>
    ''' LastPayPeriod is a plain integer; nothing in this class relates its range to the Weekly
    ''' flag.
    ''' </summary>
    Private mlngLastPayPeriod As Integer
    Private mblnWeekly As Boolean
    ''' <summary>
    ''' The Double amounts all start at 0 and are stored as passed, with no rounding.
    ''' </summary>
    Private mdblP11Tax As Double
    Private mblnNoPayUntilApril As Boolean
    Private mdblP45GP As Double
    Private mdblP45Tax As Double

    ' Properties - Get & Set
    Public Property P45GP() As Double
        Get
            P45GP = mdblP45GP
        End Get
        Set(ByVal Value As Double)
            mdblP45GP = Value
        End Set
    End Property

    ''' <summary>
    ''' P45Tax is stored independently of P45GP; setting one never changes the other.
    ''' </summary>
    Public Property P45Tax() As Double
        Get
            P45Tax = mdblP45Tax
        End Get
        Set(ByVal Value As Double)
            mdblP45Tax = Value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the flag; this class takes no action from its value.
    ''' </summary>
    Public Property NoPayUntilApril() As Boolean
        Get
            NoPayUntilApril = mblnNoPayUntilApril
        End Get
        Set(ByVal Value As Boolean)
            mblnNoPayUntilApril = Value
        End Set
    End Property

    ''' <summary>
    ''' The key is 0 until assigned; nothing here checks it is unique.
    ''' </summary>
    Public Property PKPreviousEmployment() As Integer
        Get
            PKPreviousEmployment = mlngPKPreviousEmployment
        End Get
        Set(ByVal Value As Integer)
            mlngPKPreviousEmployment = Value
        End Set
    End Property

    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployee = Value
        End Set
    End Property

    ' fk tax district
    Public Property FKTaxDistrict() As Integer
        Get
            FKTaxDistrict = mlngFKTaxDistrict
        End Get
        Set(ByVal Value As Integer)
            mlngFKTaxDistrict = Value
        End Set
    End Property

    ' dtm date left
    Public Property DateLeft() As Date
        Get
            DateLeft = mdtmDateLeft
        End Get
        Set(ByVal Value As Date)
            ' Any Date value is accepted, with no check against other fields.
            mdtmDateLeft = Value
        End Set
    End Property

    ' string taxcode
    Public Property TaxCode() As String
        Get
            TaxCode = mstrTaxCode
        End Get
        Set(ByVal Value As String)
            ' The tax code text is stored as given, with no case change or format check.
            mstrTaxCode = Value
        End Set
    End Property

    ' boolean cumulativetaxbasis
    Public Property CumulativeTaxBasis() As Boolean
        Get
            CumulativeTaxBasis = mblnCumulativeTaxBasis
        End Get
        Set(ByVal Value As Boolean)
            mblnCumulativeTaxBasis = Value
        End Set
    End Property

    ' boolean StudentLoan
    Public Property StudentLoan() As Boolean
        Get
            StudentLoan = mblnStudentLoan
        End Get
        Set(ByVal Value As Boolean)
            mblnStudentLoan = Value
        End Set
    End Property

    ' P453CorrelationID
    Public Property P453CorrelationID() As String
        Get
            P453CorrelationID = mstrP453CorrelationID
        End Get
        Set(ByVal Value As String)
            ' P453CorrelationID and P453Status are separate strings; setting one leaves the other
            ' as it was.
            mstrP453CorrelationID = Value
        End Set
    End Property

    ' p453Status
    Public Property P453Status() As String
        Get
            P453Status = mstrP453Status
        End Get
        Set(ByVal Value As String)
            mstrP453Status = Value
        End Set
    End Property

    ' boolean Printed
    Public Property Printed() As Boolean
        Get
            Printed = mblnPrinted
        End Get
        Set(ByVal Value As Boolean)
            mblnPrinted = Value
        End Set
    End Property

    ' Tax Ref
    Public Property TaxRef() As String
        Get
            TaxRef = mstrTaxRef
        End Get
        Set(ByVal Value As String)
            mstrTaxRef = Value
        End Set
    End Property

    ' End of Year P45 Part 3 Responce
    Public Property EOYP45Part3Error() As String
        Get
            EOYP45Part3Error = mstrEOYP45Part3Error
        End Get
        Set(ByVal Value As String)
            ' Stored as plain text; nothing here parses or clears it.
            mstrEOYP45Part3Error = Value
        End Set
    End Property

    ' Last Pay Period Employement Paid u
    Public Property LastPayPeriod() As Integer
        Get
            LastPayPeriod = mlngLastPayPeriod
        End Get
        Set(ByVal Value As Integer)
            mlngLastPayPeriod = Value
        End Set
    End Property

    ''' <summary>
    ''' Weekly is only a stored flag; no other property in this class reads it.
    ''' </summary>
    Public Property Weekly() As Boolean
        Get
            Weekly = mblnWeekly
        End Get
        Set(ByVal Value As Boolean)
            mblnWeekly = Value
        End Set
    End Property

    ' P11Tax
    Public Property P11Tax() As Double
        Get
            P11Tax = mdblP11Tax
        End Get
        Set(ByVal Value As Double)
            ' P11Tax is kept apart from P45Tax; neither is worked out from the other.
            mdblP11Tax = Value
        End Set
    End Property

End Class
