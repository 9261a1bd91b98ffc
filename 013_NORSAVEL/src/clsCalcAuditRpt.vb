''' <summary>
''' Carries the figures for one report as independent read/write properties: ten BF values, ten
''' matching CF values, two Paid amounts, a tax year and a company name. No property computes or
''' checks anything. Each getter returns exactly what its setter last stored, so keeping totals
''' consistent with their parts is left to the caller.
''' </summary>
Friend Class clsCalcAuditRpt


    ''' <summary>
    ''' The ten BF fields pair one-to-one with the ten CF fields below, matched by suffix; the
    ''' second pair is named BFLELtiET on this side and CFLELtoET on the CF side, so anything
    ''' matching them by name must use each spelling as written.
    ''' </summary>
    Private mdbltxtBFUptoLEL As Double
    Private mdbltxtBFLELtiET As Double
    Private mdbltxtBFETtoUAP As Double
    Private mdbltxtBFUAPtoUEL As Double
    Private mdbltxtBFAboveUEL As Double
    ''' <summary>
    ''' Nothing ties the TotalNIC values to the band fields or to the EmployeeNI and EmployerNI
    ''' fields; setting a band leaves the total unchanged.
    ''' </summary>
    Private mdbltxtBFTotalNIC As Double
    Private mdbltxtBFEmployeeNI As Double
    Private mdbltxtBFEmployerNI As Double
    Private mdbltxtBFNIRebateEE As Double
    ''' <summary>
    ''' This field is spelled NIrebateER while the CF one uses NIRebateER; VB identifiers ignore
    ''' case, so both resolve the same way in code.
    ''' </summary>
    Private mdbltxtBFNIrebateER As Double
    ''' <summary>
    ''' SSPPaid and SMPPaid have no BF/CF counterpart and hold a single value for the report.
    ''' </summary>
    Private mdbltxtSSPPaid As Double
    Private mdbltxtSMPPaid As Double
    Private mdbltxtCFUptoLEL As Double
    Private mdbltxtCFLELtoET As Double
    Private mdbltxtCFETtoUAP As Double
    Private mdbltxtCFUAPtoUEL As Double
    Private mdbltxtCFAboveUEL As Double
    Private mdbltxtCFTotalNIC As Double
    Private mdbltxtCFEmployeeNI As Double
    Private mdbltxtCFEmployerNI As Double
    Private mdbltxtCFNIRebateEE As Double
    Private mdbltxtCFNIRebateER As Double
    ''' <summary>
    ''' TaxYear is a full Date; an unset value reads as the Date default, midnight on 1 January of
    ''' year 1, and never as Nothing.
    ''' </summary>
    Private mdtmTaxYear As Date
    ''' <summary>
    ''' CompanyName reads Nothing until set, while every Double field reads 0 until set.
    ''' </summary>
    Private mstrCompanyName As String

    ''' <summary>
    ''' Setters accept any Double, including zero and negatives, with no rounding or range check.
    ''' </summary>
    Public Property txtBFUptoLEL() As Double
        Get
            Return mdbltxtBFUptoLEL
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFUptoLEL = Value
        End Set
    End Property

    Public Property txtBFLELtiET() As Double
        Get
            Return mdbltxtBFLELtiET
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFLELtiET = Value
        End Set
    End Property

    Public Property txtBFETtoUAP() As Double
        Get
            Return mdbltxtBFETtoUAP
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFETtoUAP = Value
        End Set
    End Property

    Public Property txtBFUAPtoUEL() As Double
        Get
            Return mdbltxtBFUAPtoUEL
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFUAPtoUEL = Value
        End Set
    End Property

    Public Property txtBFAboveUEL() As Double
        Get
            Return mdbltxtBFAboveUEL
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFAboveUEL = Value
        End Set
    End Property

    Public Property txtBFTotalNIC() As Double
        Get
            Return mdbltxtBFTotalNIC
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFTotalNIC = Value
        End Set
    End Property

    Public Property txtBFEmployeeNI() As Double
        Get
            Return mdbltxtBFEmployeeNI
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFEmployeeNI = Value
        End Set
    End Property

    Public Property txtBFEmployerNI() As Double
        Get
            Return mdbltxtBFEmployerNI
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFEmployerNI = Value
        End Set
    End Property

    Public Property txtBFNIRebateEE() As Double
        Get
            Return mdbltxtBFNIRebateEE
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFNIRebateEE = Value
        End Set
    End Property

    Public Property txtBFNIrebateER() As Double
        Get
            Return mdbltxtBFNIrebateER
        End Get
        Set(ByVal Value As Double)
            mdbltxtBFNIrebateER = Value
        End Set
    End Property

    Public Property txtSSPPaid() As Double
        Get
            Return mdbltxtSSPPaid
        End Get
        Set(ByVal Value As Double)
            mdbltxtSSPPaid = Value
        End Set
    End Property

    Public Property txtSMPPaid() As Double
        Get
            Return mdbltxtSMPPaid
        End Get
        Set(ByVal Value As Double)
            mdbltxtSMPPaid = Value
        End Set
    End Property

    Public Property txtCFUptoLEL() As Double
        Get
            Return mdbltxtCFUptoLEL
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFUptoLEL = Value
        End Set
    End Property

    Public Property txtCFLELtoET() As Double
        Get
            Return mdbltxtCFLELtoET
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFLELtoET = Value
        End Set
    End Property

    Public Property txtCFETtoUAP() As Double
        Get
            Return mdbltxtCFETtoUAP
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFETtoUAP = Value
        End Set
    End Property

    Public Property txtCFUAPtoUEL() As Double
        Get
            Return mdbltxtCFUAPtoUEL
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFUAPtoUEL = Value
        End Set
    End Property

    Public Property txtCFAboveUEL() As Double
        Get
            Return mdbltxtCFAboveUEL
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFAboveUEL = Value
        End Set
    End Property

    ''' <summary>
    ''' Like its BF counterpart, this total is stored, not derived; e.g. setting txtCFEmployeeNI to
    ''' 10 and txtCFEmployerNI to 15 leaves this property reading its previous value, not 25.
    ''' </summary>
    Public Property txtCFTotalNIC() As Double
        Get
            Return mdbltxtCFTotalNIC
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFTotalNIC = Value
        End Set
    End Property

    Public Property txtCFEmployeeNI() As Double
        Get
            Return mdbltxtCFEmployeeNI
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFEmployeeNI = Value
        End Set
    End Property

    Public Property txtCFEmployerNI() As Double
        Get
            Return mdbltxtCFEmployerNI
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFEmployerNI = Value
        End Set
    End Property

    Public Property txtCFNIRebateEE() As Double
        Get
            Return mdbltxtCFNIRebateEE
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFNIRebateEE = Value
        End Set
    End Property

    Public Property txtCFNIRebateER() As Double
        Get
            Return mdbltxtCFNIRebateER
        End Get
        Set(ByVal Value As Double)
            mdbltxtCFNIRebateER = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the whole stored Date, so a caller that needs only the year must take it
    ''' from the returned value.
    ''' </summary>
    Public Property TaxYear() As Date
        Get
            Return mdtmTaxYear
        End Get
        Set(ByVal Value As Date)
            mdtmTaxYear = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given with no trimming, so an empty string and Nothing stay distinct.
    ''' </summary>
    Public Property CompanyName() As String
        Get
            Return mstrCompanyName
        End Get
        Set(ByVal Value As String)
            mstrCompanyName = Value
        End Set
    End Property

End Class
