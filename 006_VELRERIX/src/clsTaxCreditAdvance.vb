' Holds one tax credit advance for a company and month: a key, a company link, a month number and
' an amount, each a read/write property over its own field. clsTaxCreditAdvances.Add creates
' instances in its collection and returns them for filling.
Imports System.Runtime.InteropServices
<ProgId("clsTaxCreditAdvance_NET.clsTaxCreditAdvance")>
Public Class clsTaxCreditAdvance

    '------------------------------------------------------------------------------------------------------------------------------------

#Region " Constants "

    'Module name
    Private Const mstr_MODULE_NAME As String = "clsTaxCreditAdvance"

#End Region


#Region " Variables "

    'Variables holding database field values
    Private mlngPKTaxCreditAdvance As Integer
    Private mlngFKCompany As Integer
    ''' <summary>
    ''' MonthNumber accepts any Integer; no range is enforced here, and an unset month reads as
    ''' zero.
    ''' </summary>
    Private mlngMonthNumber As Integer
    ''' <summary>
    ''' The amount is a Double with no rounding, so summing several advances can leave
    ''' floating-point residue.
    ''' </summary>
    Private mdblTaxCreditAdvance As Double

#End Region ' Variables


#Region " Methods "


#End Region ' Methods

#Region " Properties "

    ' PKTaxCreditAdvance public read/write property
    Public Property PKTaxCreditAdvance() As Integer
        Get
            PKTaxCreditAdvance = mlngPKTaxCreditAdvance
        End Get
        Set(lngNewValue As Integer)
            mlngPKTaxCreditAdvance = lngNewValue
        End Set
    End Property

    ' FKCompany public read/write property
    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(lngNewValue As Integer)
            mlngFKCompany = lngNewValue
        End Set
    End Property

    ' MonthNumber public read/write property
    Public Property MonthNumber() As Integer
        Get
            MonthNumber = mlngMonthNumber
        End Get
        Set(lngNewValue As Integer)
            mlngMonthNumber = lngNewValue
        End Set
    End Property

    ' TaxCreditAdvance public read/write property
    Public Property TaxCreditAdvance() As Double
        Get
            TaxCreditAdvance = mdblTaxCreditAdvance
        End Get
        Set(lngNewValue As Double)
            mdblTaxCreditAdvance = lngNewValue
        End Set
    End Property

#End Region 'class properties

End Class
