' Holds one per-employee addition or deduction line as a plain property bag: each public property
' maps one-to-one to a private field, with no validation or calculation.
' clsEmployeeAdditionDeductions.Add creates each instance empty, adds it to its Collection (keyed
' when a key is passed) and hands it back for the caller to populate. The Long FK fields link the
' line to other records, but nothing here loads those records or checks that they exist.
Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId sets the COM name under which this class is created once the assembly is
''' COM-registered; it is chosen separately from the class name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsEmployeeAdditionDeduction")> Public Class clsEmployeeAdditionDeduction
    Private Const mstr_MODULE_NAME As String = "clsEmployeeAdditionDeduction"

    ''' <summary>
    ''' All Long keys start at 0, which a caller cannot tell apart from an explicit 0 link.
    ''' </summary>
    Private mlngPKEmployeeAdditionDeduction             As Long
    Private mlngFKAdditionDeduction                     As Long
    Private mlngFKEmployee                              As Long
    ''' <summary>
    ''' Hours is only a flag; Value and Rate are stored as given and are never multiplied or
    ''' converted according to it in this class.
    ''' </summary>
    Private mblnHours                                   As Boolean
    Private mdblValue                                   As Double
    ''' <summary>
    ''' The loan fields and their BF partners are independent; setting LoanAmount or LoanDeduction
    ''' never touches BFLoanAmount or BFLoanDeduction.
    ''' </summary>
    Private mdblLoanAmount                              As Double
    Private mdblBFLoanAmount                            As Double
    Private mdblLoanDeduction                           As Double
    Private mdblBFLoanDeduction                         As Double
    Private mdtmRBStartDate                             As Date
    ''' <summary>
    ''' The payment method and bank account links are set separately; choosing one does not require
    ''' or clear the other.
    ''' </summary>
    Private mlngFKLUPaymentMethod                       As Long
    Private mlngFKBankAccount                           As Long
    ''' <summary>
    ''' CISDedn and UmbrellaExp are separate flags; both may be True together, since no rule between
    ''' them is enforced here.
    ''' </summary>
    Private mblnCISDedn                                 As Boolean
    Private mlngFKCustomer                              As Long
    Private mlngFKBillingRate                           As Long
    ''' <summary>
    ''' Nothing until assigned, not an empty string.
    ''' </summary>
    Private mstrPayandBillRef                           As String
    Private mblnUmbrellaExp                             As Boolean
    ''' <summary>
    ''' Any Double is accepted, including negatives or NaN; no range check is made.
    ''' </summary>
    Private mdblRate                                    As Double
    Private mlngFKGeneralLedger                         As Long
    Private mlngFKDepartment                            As Long

    Public Property PKEmployeeAdditionDeduction() As Long
        Get
            PKEmployeeAdditionDeduction = mlngPKEmployeeAdditionDeduction
        End Get
        Set(ByVal vlngPKEmployeeAdditionDeduction As Long)
            mlngPKEmployeeAdditionDeduction = vlngPKEmployeeAdditionDeduction
        End Set
    End Property

    Public Property FKAdditionDeduction() As Long
        Get
            FKAdditionDeduction = mlngFKAdditionDeduction
        End Get
        Set(ByVal vlngFKAdditionDeduction As Long)
            mlngFKAdditionDeduction = vlngFKAdditionDeduction
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal vlngFKEmployee As Long)
            mlngFKEmployee = vlngFKEmployee
        End Set
    End Property

    Public Property Hours() As Boolean
        Get
            Hours = mblnHours
        End Get
        Set(ByVal vblnHours As Boolean)
            mblnHours = vblnHours
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the amount unrounded, so rounding is left to whoever computes or prints
    ''' it.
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

    Public Property FKLUPaymentMethod() As Long
        Get
            FKLUPaymentMethod = mlngFKLUPaymentMethod
        End Get
        Set(ByVal vlngFKLUPaymentMethod As Long)
            mlngFKLUPaymentMethod = vlngFKLUPaymentMethod
        End Set
    End Property

    Public Property FKBankAccount() As Long
        Get
            FKBankAccount = mlngFKBankAccount
        End Get
        Set(ByVal vlngFKBankAccount As Long)
            mlngFKBankAccount = vlngFKBankAccount
        End Set
    End Property

    Public Property CISDedn() As Boolean
        Get
            CISDedn = mblnCISDedn
        End Get
        Set(ByVal vblnCISDedn As Boolean)
            mblnCISDedn = vblnCISDedn
        End Set
    End Property

    Public Property FKCustomer() As Long
        Get
            FKCustomer = mlngFKCustomer
        End Get
        Set(ByVal vlngFKCustomer As Long)
            mlngFKCustomer = vlngFKCustomer
        End Set
    End Property

    Public Property FKBillingRate() As Long
        Get
            FKBillingRate = mlngFKBillingRate
        End Get
        Set(ByVal vlngFKBillingRate As Long)
            mlngFKBillingRate = vlngFKBillingRate
        End Set
    End Property

    Public Property PayandBillRef() As String
        Get
            PayandBillRef = mstrPayandBillRef
        End Get
        Set(ByVal vstrPayandBillRef As String)
            mstrPayandBillRef = vstrPayandBillRef
        End Set
    End Property

    Public Property UmbrellaExp() As Boolean
        Get
            UmbrellaExp = mblnUmbrellaExp
        End Get
        Set(ByVal vblnUmbrellaExp As Boolean)
            mblnUmbrellaExp = vblnUmbrellaExp
        End Set
    End Property

    Public Property Rate() As Double
        Get
            Rate = mdblRate
        End Get
        Set(ByVal vdblRate As Double)
            mdblRate = vdblRate
        End Set
    End Property

    Public Property FKGeneralLedger() As Long
        Get
            FKGeneralLedger = mlngFKGeneralLedger
        End Get
        Set(ByVal vlngFKGeneralLedger As Long)
            mlngFKGeneralLedger = vlngFKGeneralLedger
        End Set
    End Property

    ''' <summary>
    ''' As with the other FK properties, the value is stored without checking that a matching
    ''' department exists.
    ''' </summary>
    Public Property FKDepartment() As Long
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(ByVal vlngFKDepartment As Long)
            mlngFKDepartment = vlngFKDepartment
        End Set
    End Property

End Class
