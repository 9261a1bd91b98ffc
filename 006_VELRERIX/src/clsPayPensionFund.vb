' Holds one pension-fund entry attached to a pay record: Long keys, two Strings, several Booleans,
' and Double amounts and percentages, each behind a read/write property. Getters return their
' field and setters overwrite it with no checks, so the class never keeps the Boolean flags
' consistent with the Double values beside them. New instances read 0, False or Nothing until set.
Option Explicit On

Public Class clsPayPensionFund
  
  Private Const mstr_MODULE_NAME As String = "clsPayPensionFund"
  'local variable(s) to hold property value(s)
  Private mlngPKPayPensionFund As Long 'local copy
  Private mlngFKPay As Long 'local copy
  Private mlngFKPensionFund As Long 'local copy
  Private mlngFKLUPensionSchemeType As Long 'local copy
  Private mstrEmployeeSchemeRef As String 'local copy
  ''' <summary>
  ''' MPEE and MPER are separate stored amounts; neither is computed from the percentages or from
  ''' pensionable pay.
  ''' </summary>
  Private mdblMPEE As Double
  Private mdblMPER As Double 'local copy
  ''' <summary>
  ''' Flags default to False and are never set by the class; code reading them sees only what a
  ''' caller stored.
  ''' </summary>
  Private mblnMainPension As Boolean 'local copy
  ''' <summary>
  ''' The percentage flags do not gate the values: EePercent and ErPercent keep whatever was stored
  ''' whether the flags are True or False.
  ''' </summary>
  Private mblnEmployeePercentage As Boolean 'local copy
  Private mblnEmployerPercentage As Boolean 'local copy
  ''' <summary>
  ''' Stored without range checks, so 5 and 0.05 are both accepted as given; the scale is whatever
  ''' the callers use.
  ''' </summary>
  Private mdblEePercent As Double 'local copy
  Private mdblErPercent As Double 'local copy
  Private mblnLimits As Boolean 'local copy
  Private mblnEmployerPaysEeNIRebate As Boolean 'local copy
  ''' <summary>
  ''' Pensionable pay for each side is held separately; setting EePensionablePay leaves
  ''' ErPensionablePay as it was.
  ''' </summary>
  Private mdblEePensionablePay As Double 'local copy
  Private mdblErPensionablePay As Double 'local copy
  Private mblnAEPension As Boolean 'local copy
  ''' <summary>
  ''' The AVC flag and the two AVC values are, again, unrelated fields with no check between them.
  ''' </summary>
  Private mblnEeAVCPercentage As Boolean 'local copy
  Private mdblEmpAVCValue As Double 'local copy
  Private mdblEEPerAVCValue As Double 'local copy
  Private mdblGovPenContribution As Double 'local copy
  ''' <summary>
  ''' Held as a plain number; it is not tied here to any clsPaymentSource instance.
  ''' </summary>
  Private mlngFKPaymentSource As Long 'local copy
  'Salary Sacrifice added - 20/09/2005
  Private mblnSalaryExchange As Boolean
  Private mlngFKAEGroup As Long
  Private mblnERNISavingIncluded As Boolean
  'W/End - 20/09/2005
  'Schedule Changes added - 29/06/2011
  Private mstrScheduleRefNumber As String 'local copy

  ''' <summary>
  ''' Each getter assigns its field to the property name, which in VB sets the return value; each
  ''' setter replaces the field outright.
  ''' </summary>
  Public Property PKPayPensionFund() As Long
    Get
      PKPayPensionFund = mlngPKPayPensionFund
    End Get
    Set(ByVal vData As Long)
      mlngPKPayPensionFund = vData
    End Set
  End Property


  Public Property FKPay() As Long
    Get
      FKPay = mlngFKPay
    End Get
    Set(ByVal vData As Long)
      mlngFKPay = vData
    End Set
  End Property


  Public Property FKPensionFund() As Long
    Get
      FKPensionFund = mlngFKPensionFund
    End Get
    Set(ByVal vData As Long)
      mlngFKPensionFund = vData
    End Set
  End Property


  Public Property FKLUPensionSchemeType() As Long
    Get
      FKLUPensionSchemeType = mlngFKLUPensionSchemeType
    End Get
    Set(ByVal vData As Long)
      mlngFKLUPensionSchemeType = vData
    End Set
  End Property


  ''' <summary>
  ''' Stores the String exactly as given, with no trimming, case change or length limit.
  ''' </summary>
  Public Property EmployeeSchemeRef() As String
    Get
      EmployeeSchemeRef = mstrEmployeeSchemeRef
    End Get
    Set(ByVal vData As String)
      mstrEmployeeSchemeRef = vData
    End Set
  End Property


  Public Property MPEE() As Double
    Get
      MPEE = mdblMPEE
    End Get
    Set(ByVal vData As Double)
      mdblMPEE = vData
    End Set
  End Property


  Public Property MPER() As Double
    Get
      MPER = mdblMPER
    End Get
    Set(ByVal vData As Double)
      mdblMPER = vData
    End Set
  End Property


  Public Property MainPension() As Boolean
    Get
      MainPension = mblnMainPension
    End Get
    Set(ByVal vData As Boolean)
      mblnMainPension = vData
    End Set
  End Property


  Public Property EmployeePercentage() As Boolean
    Get
      EmployeePercentage = mblnEmployeePercentage
    End Get
    Set(ByVal vData As Boolean)
      mblnEmployeePercentage = vData
    End Set
  End Property


  Public Property EmployerPercentage() As Boolean
    Get
      EmployerPercentage = mblnEmployerPercentage
    End Get
    Set(ByVal vData As Boolean)
      mblnEmployerPercentage = vData
    End Set
  End Property


  Public Property EePercent() As Double
    Get
      EePercent = mdblEePercent
    End Get
    Set(ByVal vData As Double)
      mdblEePercent = vData
    End Set
  End Property


  Public Property ErPercent() As Double
    Get
      ErPercent = mdblErPercent
    End Get
    Set(ByVal vData As Double)
      mdblErPercent = vData
    End Set
  End Property


  Public Property Limits() As Boolean
    Get
      Limits = mblnLimits
    End Get
    Set(ByVal vData As Boolean)
      mblnLimits = vData
    End Set
  End Property


  Public Property EmployerPaysEeNIRebate() As Boolean
    Get
      EmployerPaysEeNIRebate = mblnEmployerPaysEeNIRebate
    End Get
    Set(ByVal vData As Boolean)
      mblnEmployerPaysEeNIRebate = vData
    End Set
  End Property


  Public Property EePensionablePay() As Double
    Get
      EePensionablePay = mdblEePensionablePay
    End Get
    Set(ByVal vData As Double)
      mdblEePensionablePay = vData
    End Set
  End Property


  Public Property ErPensionablePay() As Double
    Get
      ErPensionablePay = mdblErPensionablePay
    End Get
    Set(ByVal vData As Double)
      mdblErPensionablePay = vData
    End Set
  End Property


  Public Property AEPension() As Boolean
    Get
      AEPension = mblnAEPension
    End Get
    Set(ByVal vData As Boolean)
      mblnAEPension = vData
    End Set
  End Property


  Public Property EeAVCPercentage() As Boolean
    Get
      EeAVCPercentage = mblnEeAVCPercentage
    End Get
    Set(ByVal vData As Boolean)
      mblnEeAVCPercentage = vData
    End Set
  End Property


  Public Property EmpAVCValue() As Double
    Get
      EmpAVCValue = mdblEmpAVCValue
    End Get
    Set(ByVal vData As Double)
      mdblEmpAVCValue = vData
    End Set
  End Property


  Public Property EEPerAVCValue() As Double
    Get
      EEPerAVCValue = mdblEEPerAVCValue
    End Get
    Set(ByVal vData As Double)
      mdblEEPerAVCValue = vData
    End Set
  End Property


  Public Property GovPenContribution() As Double
    Get
      GovPenContribution = mdblGovPenContribution
    End Get
    Set(ByVal vData As Double)
      mdblGovPenContribution = vData
    End Set
  End Property


  ''' <summary>
  ''' Setter parameters are named inData from here on; the behaviour is the same plain overwrite.
  ''' </summary>
  Public Property FKPaymentSource() As Long
    Get
      FKPaymentSource = mlngFKPaymentSource
    End Get
    Set(ByVal inData As Long)
      mlngFKPaymentSource = inData
    End Set
  End Property

  'Salary Sacrifice added - 20/09/2005
  Public Property SalaryExchange() As Boolean
    Get
      SalaryExchange = mblnSalaryExchange
    End Get
    Set(ByVal inData As Boolean)
      mblnSalaryExchange = inData
    End Set
  End Property

  Public Property FKAEGroup() As Long
    Get
      FKAEGroup = mlngFKAEGroup
    End Get
    Set(ByVal inData As Long)
      mlngFKAEGroup = inData
    End Set
  End Property

  Public Property ERNISavingIncluded() As Boolean
    Get
      ERNISavingIncluded = mblnERNISavingIncluded
    End Get
    Set(ByVal inData As Boolean)
      mblnERNISavingIncluded = inData
    End Set
  End Property
  'W/End - 20/09/2005

  'Schedule Changes added - 29/06/2011
  Public Property ScheduleRefNumber() As String
    Get
      ScheduleRefNumber = mstrScheduleRefNumber
    End Get
    Set(ByVal inData As String)
      mstrScheduleRefNumber = inData
    End Set
  End Property
  'W/End - 29/06/2011
End Class
