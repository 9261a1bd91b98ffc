' Holds one previous-employment record for an employee as a set of read/write properties, each
' backed by a private field with no validation, defaulting or side effects. Callers fill the
' properties and read them back, and the class does no database work of its own even though
' SqlClient is imported. With Option Strict Off, values of other types assigned to a property are
' converted implicitly when the setter runs, so a conversion that fails raises its error at that
' assignment.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
''' <summary>
''' The ProgId attribute gives the class a fixed COM name, so COM clients can create it by that
''' identifier.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPreviousEmployment_NET.clsPreviousEmployment")> Public Class clsPreviousEmployment

	Private Const mstr_MODULE_NAME As String = "clsPreviousEmployment"

	''' <summary>
	''' The key fields are 32-bit Integer despite the mlng prefix, so any value assigned through
	''' their properties must fit in Integer range. Each starts at 0 until it is set.
	''' </summary>
	Private mlngPKPreviousEmployment As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKTaxDistrict As Integer
	''' <summary>
	''' Until DateLeft is assigned, this holds Date.MinValue, which is the only way to tell an unset
	''' leaving date from a real one.
	''' </summary>
	Private mdtmDateLeft As Date
	''' <summary>
	''' String fields start as Nothing rather than an empty string until assigned, so callers
	''' reading them before they are set must allow for Nothing.
	''' </summary>
	Private mstrTaxCode As String
	''' <summary>
	''' Boolean flags start as False, so an unset flag reads the same as an explicit False.
	''' </summary>
	Private mblnCumulativeTaxBasis As Boolean
	Private mblnStudentLoan As Boolean
	Private mstrP453CorrelationID As String
	Private mstrP453Status As String
	Private mblnPrinted As Boolean
	Private mstrTaxRef As String
	Private mstrEOYP45Part3Error As String

  ''' <summary>
  ''' LastPayPeriod and Weekly are stored independently; nothing here ties the period number to the
  ''' weekly flag or checks its range.
  ''' </summary>
  Private mlngLastPayPeriod As Integer
  Private mblnWeekly As Boolean
	''' <summary>
	''' Double amounts start at 0 and are stored exactly as given, with no rounding to pence.
	''' </summary>
	Private mdblP11Tax As Double
	Private mblnNoPayUntilApril As Boolean

  ''' <summary>
  ''' P45GP and P45Tax are kept as binary floating-point Doubles, so sums built from them by callers
  ''' may carry small rounding differences.
  ''' </summary>
  Private mdblP45GP As Double
  Private mdblP45Tax As Double



	''' <summary>
	''' Plain pass-through: the getter returns the field as it is and the setter stores Value
	''' unchanged.
	''' </summary>
	Public Property P45GP() As Double
		Get

			P45GP = mdblP45GP

		End Get
		Set(ByVal Value As Double)

			mdblP45GP = Value

		End Set
	End Property

	Public Property P45Tax() As Double
		Get

			P45Tax = mdblP45Tax

		End Get
		Set(ByVal Value As Double)

			mdblP45Tax = Value

		End Set
	End Property

	''' <summary>
	''' Defaults to False; the flag is only stored here and changes nothing else in the object.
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
	''' The setter accepts any Integer, including 0 or negative values, and checks nothing for
	''' uniqueness.
	''' </summary>
	Public Property PKPreviousEmployment() As Integer
		Get
			'*********************************************************************************************
			'* Property:     PKPreviousEmployment (Long)
			'* Description:  Primary key
			'*********************************************************************************************
			PKPreviousEmployment = mlngPKPreviousEmployment
		End Get
		Set(ByVal lngValue As Integer)
			mlngPKPreviousEmployment = lngValue
		End Set
	End Property

	Public Property FKEmployee() As Integer
		Get
			'*********************************************************************************************
			'* Property:     FKEmployee (Long)
			'* Description:  Foreign key to tblEmployee
			'*********************************************************************************************
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal lngValue As Integer)
			mlngFKEmployee = lngValue
		End Set
	End Property

	Public Property FKTaxDistrict() As Integer
		Get
			'*********************************************************************************************
			'* Property:     FKTaxDistrict (Long)
			'* Description:  Foreign key to tblTaxDistrict
			'*********************************************************************************************
			FKTaxDistrict = mlngFKTaxDistrict
		End Get
		Set(ByVal lngValue As Integer)
			mlngFKTaxDistrict = lngValue
		End Set
	End Property

	''' <summary>
	''' No check is made against any other date; any Date value is stored as given.
	''' </summary>
	Public Property DateLeft() As Date
		Get
			'*********************************************************************************************
			'* Property:     DateLeft (Date)
			'* Description:  Date employee left the prior employer
			'*********************************************************************************************
			DateLeft = mdtmDateLeft
		End Get
		Set(ByVal dtmValue As Date)
			mdtmDateLeft = dtmValue
		End Set
	End Property

	''' <summary>
	''' The code is stored verbatim, with no trimming, case change or format check.
	''' </summary>
	Public Property TaxCode() As String
		Get
			'*********************************************************************************************
			'* Property:     TaxCode (String)
			'* Description:  Tax code (or indicator thereof) on the employees P45
			'*********************************************************************************************
			TaxCode = mstrTaxCode
		End Get
		Set(ByVal strValue As String)
			mstrTaxCode = strValue
		End Set
	End Property

	Public Property CumulativeTaxBasis() As Boolean
		Get
			'*********************************************************************************************
			'* Property:     CumulativeTaxBasis (Boolean)
			'* Description:  Whether cumulative tax basis was withheld for employee
			'*********************************************************************************************
			CumulativeTaxBasis = mblnCumulativeTaxBasis
		End Get
		Set(ByVal blnValue As Boolean)
			mblnCumulativeTaxBasis = blnValue
		End Set
	End Property

	Public Property StudentLoan() As Boolean
		Get
			'*********************************************************************************************
			'* Property:     StudentLoan (Boolean)
			'* Description:  Whether student loan deductions are being made for employee
			'*********************************************************************************************
			StudentLoan = mblnStudentLoan
		End Get
		Set(ByVal blnValue As Boolean)
			mblnStudentLoan = blnValue
		End Set
	End Property

	''' <summary>
	''' The correlation ID and the status that follows it are both stored as given; the class does
	''' not link or validate them.
	''' </summary>
	Public Property P453CorrelationID() As String
		Get
			'*********************************************************************************************
			'* Property:     P453CorrelationID (String)
			'* Description:  The ID of the P45 in P45 TransferOut
			'*********************************************************************************************
			P453CorrelationID = mstrP453CorrelationID

		End Get
		Set(ByVal strValue As String)
			mstrP453CorrelationID = strValue

		End Set
	End Property

	Public Property P453Status() As String
		Get
			'*********************************************************************************************
			'* Property:     P453Status (String)
			'* Description:  The status of declaration from P45 StatusService
			'*********************************************************************************************
			P453Status = mstrP453Status

		End Get
		Set(ByVal strValue As String)
			mstrP453Status = strValue

		End Set
	End Property

	''' <summary>
	''' Printed is only a stored flag; setting it prints nothing.
	''' </summary>
	Public Property Printed() As Boolean
		Get
			'*********************************************************************************************
			'* Property:     Printed (Boolean)
			'* Description:  Whether P45 has been printed
			'*********************************************************************************************
			Printed = mblnPrinted
		End Get
		Set(ByVal blnValue As Boolean)
			mblnPrinted = blnValue
		End Set
	End Property

	''' <summary>
	''' The reference is stored verbatim, and Nothing is returned if it was never set.
	''' </summary>
	Public Property TaxRef() As String
		Get
			'*********************************************************************************************
			'* Property:     TaxRef (String)
			'* Description:  Tax reference code for the employer
			'*********************************************************************************************
			TaxRef = mstrTaxRef
		End Get
		Set(ByVal strValue As String)
			mstrTaxRef = strValue
		End Set
	End Property

	''' <summary>
	''' The error indicator is stored as given; an empty or Nothing value is not interpreted here.
	''' </summary>
	Public Property EOYP45Part3Error() As String
		Get
			'*********************************************************************************************
			'* Property:     EOYP45Part3Error (String)
			'* Description:  EOY error indicator values
			'*********************************************************************************************
			EOYP45Part3Error = mstrEOYP45Part3Error
		End Get
		Set(ByVal strValue As String)
			mstrEOYP45Part3Error = strValue
		End Set
	End Property

  ''' <summary>
  ''' The period number is kept as given, with no range check against weekly or monthly period
  ''' counts.
  ''' </summary>
  Public Property LastPayPeriod() As Integer
    Get
      '*********************************************************************************************
      '* Property:     LastPayPeriod (Integer)
      '*********************************************************************************************
      LastPayPeriod = mlngLastPayPeriod
    End Get
    Set(ByVal Value As Integer)
      mlngLastPayPeriod = Value

    End Set
  End Property

  Public Property Weekly() As Boolean
    Get
      '*********************************************************************************************
      '* Property:     Weekly (Boolean)
      '*********************************************************************************************
      Weekly = mblnWeekly
    End Get
    Set(ByVal Value As Boolean)
      mblnWeekly = Value

    End Set
  End Property

	''' <summary>
	''' P11Tax is held separately from P45Tax; the class neither compares nor combines the two.
	''' </summary>
	Public Property P11Tax() As Double
		Get
			'*********************************************************************************************
			'* Property:     P11Tax (Double)
			'* Description:  Tax on P11
			'*********************************************************************************************
			P11Tax = mdblP11Tax
		End Get
		Set(ByVal Value As Double)
			mdblP11Tax = Value

		End Set
	End Property

End Class
