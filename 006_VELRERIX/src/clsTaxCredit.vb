' Holds one tax credit record for an employee: a key, an employee link, a numeric type code, three
' dates and three amounts. Each property passes straight to its field, with no validation and no
' derived values. clsTaxCredits.Add creates the instances and returns them for the caller to fill.
Imports System.Runtime.InteropServices
''' <summary>
''' The ProgId names the class for COM clients; the attribute type comes from the InteropServices
''' import above.
''' </summary>
<ProgId("clsTaxCredit_NET.clsTaxCredit")>
Public Class clsTaxCredit

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "

    'Module name
    Private Const mstr_MODULE_NAME As String = "clsTaxCredit"

#End Region


#Region " Variables "

    'Variables holding database field values
    Private mlngPKTaxCredit As Integer
    Private mlngFKEmployee As Integer
    ''' <summary>
    ''' TaxCreditType is a bare Integer: this class gives the codes no meaning and rejects none, and
    ''' an unset type reads as zero.
    ''' </summary>
    Private mlngTaxCreditType As Integer
    ''' <summary>
    ''' StartDate, StopDate and EndDate are kept separately with no ordering check between them, and
    ''' each reads as Date.MinValue until set.
    ''' </summary>
    Private mdtmStartDate As Date
    Private mdtmStopDate As Date
    Private mdtmEndDate As Date
    ''' <summary>
    ''' DayRate is not multiplied by any day count here, and AwardValue is not derived from it. All
    ''' three amounts are independent Doubles stored exactly as given.
    ''' </summary>
    Private mdblDayRate As Double
    Private mdblAwardValue As Double
    ''' <summary>
    ''' Defaults to zero, so a record filled without this amount reads as nothing paid.
    ''' </summary>
    Private mdblAmountPaidLastTaxYear As Double

#End Region ' Variables


#Region " Methods "


#End Region ' Methods

#Region " Properties "

    ' PKTaxCredit public read/write property
    Public Property PKTaxCredit() As Integer
        Get
            PKTaxCredit = mlngPKTaxCredit
        End Get
        Set(lngNewValue As Integer)
            mlngPKTaxCredit = lngNewValue
        End Set
    End Property

    ' FKEmployee public read/write property
    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(lngNewValue As Integer)
            mlngFKEmployee = lngNewValue
        End Set
    End Property

    ' TaxCreditType public read/write property
    Public Property TaxCreditType() As Integer
        Get
            TaxCreditType = mlngTaxCreditType
        End Get
        Set(lngNewValue As Integer)
            mlngTaxCreditType = lngNewValue
        End Set
    End Property

    ' StartDate public read/write property
    Public Property StartDate() As Date
        Get
            StartDate = mdtmStartDate
        End Get
        Set(dtmNewValue As Date)
            mdtmStartDate = dtmNewValue
        End Set
    End Property

    ' StopDate public read/write property
    Public Property StopDate() As Date
        Get
            ' Any Date is accepted, including one before StartDate or after EndDate.
            StopDate = mdtmStopDate
        End Get
        Set(dtmNewValue As Date)
            mdtmStopDate = dtmNewValue
        End Set
    End Property

    ' EndDate public read/write property
    Public Property EndDate() As Date
        Get
            EndDate = mdtmEndDate
        End Get
        Set(dtmNewValue As Date)
            mdtmEndDate = dtmNewValue
        End Set
    End Property

    'DayRate  public read/write property
    Public Property DayRate() As Double
        Get
            DayRate = mdblDayRate
        End Get
        Set(dblNewValue As Double)
            mdblDayRate = dblNewValue
        End Set
    End Property

    'AwardValue  public read/write property
    Public Property AwardValue() As Double
        Get
            AwardValue = mdblAwardValue
        End Get
        Set(dblNewValue As Double)
            mdblAwardValue = dblNewValue
        End Set
    End Property

    'AmountPaidLastTaxYear  public read/write property
    Public Property AmountPaidLastTaxYear() As Double
        Get
            AmountPaidLastTaxYear = mdblAmountPaidLastTaxYear
        End Get
        Set(dblNewValue As Double)
            mdblAmountPaidLastTaxYear = dblNewValue
        End Set
    End Property

#End Region 'class properties

End Class
