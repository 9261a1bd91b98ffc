''' <summary>
''' Holds one set of pension contribution settings and amounts, tied to a pay record through FKPay
''' and to a fund through FKPensionFund, as plain fields behind get/set properties. Nothing is
''' computed, checked or converted here: each getter returns its field and each setter overwrites
''' it. Any range or consistency rule among the values, such as between the percentage flags and the
''' percent amounts, must be kept by the code that fills the object. clsPayPensionFunds.Add creates
''' empty instances that callers then populate one property at a time.
''' </summary>
Public Class clsPayPensionFund

Private Const mstr_MODULE_NAME As String = "clsPayPensionFund"

''' <summary>
''' The Long key fields read 0 until assigned, and no setter rejects 0 or negative values.
''' </summary>
Private mlngPKPayPensionFund As Long
Private mlngFKPay As Long
Private mlngFKPensionFund As Long
Private mlngFKLUPensionSchemeType As Long
''' <summary>
''' A String field is Nothing, not an empty string, until its setter runs, so callers that measure
''' or concatenate it should allow for that.
''' </summary>
Private mstrEmployeeSchemeRef As String
''' <summary>
''' Amounts are Double, so they carry binary floating-point rounding, and nothing here rounds them
''' to two decimal places.
''' </summary>
Private mdblMPEE As Double
Private mdblMPER As Double
Private mblnMainPension As Boolean
''' <summary>
''' Each Boolean flag starts False. EmployeePercentage and EmployerPercentage are stored apart from
''' EePercent and ErPercent, so setting a flag does not change or clear the matching percent, and
''' setting a percent does not change the flag.
''' </summary>
Private mblnEmployeePercentage As Boolean
Private mblnEmployerPercentage As Boolean
''' <summary>
''' No range is enforced, so a percent could be stored as 5 or as 0.05, and negatives are accepted.
''' Only the code that reads and writes these values decides the scale.
''' </summary>
Private mdblEePercent As Double
Private mdblErPercent As Double
Private mblnLimits As Boolean
Private mblnEmployerPaysEeNIRebate As Boolean
Private mdblEePensionablePay As Double
Private mdblErPensionablePay As Double
Private mblnAEPension As Boolean
Private mblnEeAVCPercentage As Boolean
Private mdblEmpAVCValue As Double
Private mdblEEPerAVCValue As Double
Private mdblGovPenContribution As Double
Private mlngFKPaymentSource As Long
Private mblnSalaryExchange As Boolean
Private mlngFKAEGroup As Long
Private mblnERNISavingIncluded As Boolean
Private mstrScheduleRefNumber As String

''' <summary>
''' Passes straight through to the primary key field; reading it before any assignment returns 0.
''' </summary>
Public Property PKPayPensionFund() As Long
  Get
    PKPayPensionFund = mlngPKPayPensionFund
  End Get
  Set(ByVal lngPKPayPensionFund As Long)
    mlngPKPayPensionFund = lngPKPayPensionFund
  End Set
End Property


Public Property FKPay() As Long
  Get
    FKPay = mlngFKPay
  End Get
  Set(ByVal lngFKPay As Long)
    mlngFKPay = lngFKPay
  End Set
End Property


Public Property FKPensionFund() As Long
  Get
    FKPensionFund = mlngFKPensionFund
  End Get
  Set(ByVal lngFKPensionFund As Long)
    mlngFKPensionFund = lngFKPensionFund
  End Set
End Property


Public Property FKLUPensionSchemeType() As Long
  Get
    FKLUPensionSchemeType = mlngFKLUPensionSchemeType
  End Get
  Set(ByVal lngFKLUPensionSchemeType As Long)
    mlngFKLUPensionSchemeType = lngFKLUPensionSchemeType
  End Set
End Property


Public Property EmployeeSchemeRef() As String
  Get
    EmployeeSchemeRef = mstrEmployeeSchemeRef
  End Get
  Set(ByVal strEmployeeSchemeRef As String)
    mstrEmployeeSchemeRef = strEmployeeSchemeRef
  End Set
End Property


Public Property MPEE() As Double
  Get
    MPEE = mdblMPEE
  End Get
  Set(ByVal dblMPEE As Double)
    mdblMPEE = dblMPEE
  End Set
End Property


Public Property MPER() As Double
  Get
    MPER = mdblMPER
  End Get
  Set(ByVal dblMPER As Double)
    mdblMPER = dblMPER
  End Set
End Property


Public Property MainPension() As Boolean
  Get
    MainPension = mblnMainPension
  End Get
  Set(ByVal blnMainPension As Boolean)
    mblnMainPension = blnMainPension
  End Set
End Property


Public Property EmployeePercentage() As Boolean
  Get
    EmployeePercentage = mblnEmployeePercentage
  End Get
  Set(ByVal blnEmployeePercentage As Boolean)
    mblnEmployeePercentage = blnEmployeePercentage
  End Set
End Property


Public Property EmployerPercentage() As Boolean
  Get
    EmployerPercentage = mblnEmployerPercentage
  End Get
  Set(ByVal blnEmployerPercentage As Boolean)
    mblnEmployerPercentage = blnEmployerPercentage
  End Set
End Property


Public Property EePercent() As Double
  Get
    EePercent = mdblEePercent
  End Get
  Set(ByVal dblEePercent As Double)
    mdblEePercent = dblEePercent
  End Set
End Property


Public Property ErPercent() As Double
  Get
    ErPercent = mdblErPercent
  End Get
  Set(ByVal dblErPercent As Double)
    mdblErPercent = dblErPercent
  End Set
End Property


Public Property Limits() As Boolean
  Get
    Limits = mblnLimits
  End Get
  Set(ByVal blnLimits As Boolean)
    mblnLimits = blnLimits
  End Set
End Property


''' <summary>
''' The setter's parameter has a different name from the property, but it still writes
''' mblnEmployerPaysEeNIRebate.
''' </summary>
Public Property EmployerPaysEeNIRebate() As Boolean
  Get
    EmployerPaysEeNIRebate = mblnEmployerPaysEeNIRebate
  End Get
  Set(ByVal blnNIRebate As Boolean)
    mblnEmployerPaysEeNIRebate = blnNIRebate
  End Set
End Property


Public Property EePensionablePay() As Double
  Get
    EePensionablePay = mdblEePensionablePay
  End Get
  Set(ByVal dblEePensionablePay As Double)
    mdblEePensionablePay = dblEePensionablePay
  End Set
End Property


Public Property ErPensionablePay() As Double
  Get
    ErPensionablePay = mdblErPensionablePay
  End Get
  Set(ByVal dblErPensionablePay As Double)
    mdblErPensionablePay = dblErPensionablePay
  End Set
End Property


Public Property AEPension() As Boolean
  Get
    AEPension = mblnAEPension
  End Get
  Set(ByVal blnAEPension As Boolean)
    mblnAEPension = blnAEPension
  End Set
End Property


''' <summary>
''' The setter's parameter is named blnAVCPercentage, but it still writes mblnEeAVCPercentage.
''' </summary>
Public Property EeAVCPercentage() As Boolean
  Get
    EeAVCPercentage = mblnEeAVCPercentage
  End Get
  Set(ByVal blnAVCPercentage As Boolean)
    mblnEeAVCPercentage = blnAVCPercentage
  End Set
End Property


Public Property EmpAVCValue() As Double
  Get
    EmpAVCValue = mdblEmpAVCValue
  End Get
  Set(ByVal dblEmpAVCValue As Double)
    mdblEmpAVCValue = dblEmpAVCValue
  End Set
End Property


Public Property EEPerAVCValue() As Double
  Get
    EEPerAVCValue = mdblEEPerAVCValue
  End Get
  Set(ByVal dblEEPerAVCValue As Double)
    mdblEEPerAVCValue = dblEEPerAVCValue
  End Set
End Property


Public Property GovPenContribution() As Double
  Get
    GovPenContribution = mdblGovPenContribution
  End Get
  Set(ByVal dblGovPenContribution As Double)
    mdblGovPenContribution = dblGovPenContribution
  End Set
End Property


Public Property FKPaymentSource() As Long
  Get
    FKPaymentSource = mlngFKPaymentSource
  End Get
  Set(ByVal lngFKPaymentSource As Long)
    mlngFKPaymentSource = lngFKPaymentSource
  End Set
End Property


Public Property SalaryExchange() As Boolean
  Get
    SalaryExchange = mblnSalaryExchange
  End Get
  Set(ByVal blnSalaryExchange As Boolean)
    mblnSalaryExchange = blnSalaryExchange
  End Set
End Property


Public Property FKAEGroup() As Long
  Get
    FKAEGroup = mlngFKAEGroup
  End Get
  Set(ByVal lngFKAEGroup As Long)
    mlngFKAEGroup = lngFKAEGroup
  End Set
End Property


Public Property ERNISavingIncluded() As Boolean
  Get
    ERNISavingIncluded = mblnERNISavingIncluded
  End Get
  Set(ByVal blnERNISavingIncluded As Boolean)
    mblnERNISavingIncluded = blnERNISavingIncluded
  End Set
End Property


''' <summary>
''' Like EmployeeSchemeRef, this returns Nothing if it was never set.
''' </summary>
Public Property ScheduleRefNumber() As String
  Get
    ScheduleRefNumber = mstrScheduleRefNumber
  End Get
  Set(ByVal strScheduleRefNumber As String)
    mstrScheduleRefNumber = strScheduleRefNumber
  End Set
End Property


End Class
