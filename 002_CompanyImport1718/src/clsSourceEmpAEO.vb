''' <summary>
''' Holds one record of per-employee values as a plain in-memory object. Each private field is
''' exposed through a read/write property. The getter assigns the field to the property name, which
''' VB returns as the result, and the setter stores the argument unchanged. Apart from the Integer
''' key, every value is kept as String. No parsing, range check or trimming happens here, so any
''' conversion or validation falls to the code that fills or reads an instance.
''' </summary>
Friend Class clsSourceEmpAEO

    ''' <summary>
    ''' Module name constant; with no As clause it takes the String type of its literal.
    ''' </summary>
    Private Const mstr_MODULE_NAME = "clsSourceEmpAEO"

    ''' <summary>
    ''' Record key; it reads 0 until set, so this class alone cannot tell an unassigned key from a
    ''' real 0. The setter accepts negatives and repeated values.
    ''' </summary>
    Private mlngPKSourceEmployeeAEO As Integer
    ''' <summary>
    ''' Staff number as text. clsSourceEmpAddDed and clsSourceEmployee each hold a StaffNo of their
    ''' own, and none of these classes holds a reference to another.
    ''' </summary>
    Private mstrStaffNo As String
    Private mstrAEOType As String
    ''' <summary>
    ''' LoanAmount, BFLoanAmount, LoanDeduction, BFLoanDeduction and RBStartDate repeat the same
    ''' five fields on clsSourceEmpAddDed, and here too they are text.
    ''' </summary>
    Private mstrLoanAmount As String
    Private mstrBFLoanAmount As String
    Private mstrLoanDeduction As String
    Private mstrBFLoanDeduction As String
    Private mstrRBStartDate As String
    Private mstrAEOReferenceNumber As String
    ''' <summary>
    ''' The dates are held as strings, not Date, so an empty or impossible date is stored exactly as
    ''' given. Any conversion, and the culture it uses, is up to the caller.
    ''' </summary>
    Private mstrAEODateOfIssue As String
    Private mstrAEODateReceived As String
    Private mstrFinishDate As String
    ''' <summary>
    ''' Both the field and the property are spelled with AOE rather than the AEO used by their
    ''' neighbours, so code referring to them must use this exact spelling.
    ''' </summary>
    Private mstrAOEIssuingBodyReference As String
    ''' <summary>
    ''' AEOApplyAdminCharge, PaymentsFinished and CAOEARequired are text rather than Boolean.
    ''' Whatever yes/no form arrives is kept untouched and must be read by the caller.
    ''' </summary>
    Private mstrAEOApplyAdminCharge As String
    Private mstrProtectedEarnings As String
    Private mstrPaymentsFinished As String
    Private mstrCAOEARequired As String


    Public Property PKSourceEmployeeAEO() As Integer
        Get
            PKSourceEmployeeAEO = mlngPKSourceEmployeeAEO
        End Get
        Set(vlngValue As Integer)
            mlngPKSourceEmployeeAEO = vlngValue
        End Set
    End Property

    ''' <summary>
    ''' The string fields are never initialised, so an unset property returns Nothing rather than an
    ''' empty string. Len of Nothing gives 0, but calling a String method on the result fails.
    ''' </summary>
    Public Property StaffNo() As String
        Get
            StaffNo = mstrStaffNo
        End Get
        Set(vstrValue As String)
            mstrStaffNo = vstrValue
        End Set
    End Property

    Public Property AEOType() As String
        Get
            AEOType = mstrAEOType
        End Get
        Set(vstrValue As String)
            mstrAEOType = vstrValue
        End Set
    End Property

    Public Property LoanAmount() As String
        Get
            LoanAmount = mstrLoanAmount
        End Get
        Set(vstrValue As String)
            mstrLoanAmount = vstrValue
        End Set
    End Property

    Public Property BFLoanAmount() As String
        Get
            BFLoanAmount = mstrBFLoanAmount
        End Get
        Set(vstrValue As String)
            mstrBFLoanAmount = vstrValue
        End Set
    End Property

    Public Property LoanDeduction() As String
        Get
            LoanDeduction = mstrLoanDeduction
        End Get
        Set(vstrValue As String)
            mstrLoanDeduction = vstrValue
        End Set
    End Property

    Public Property BFLoanDeduction() As String
        Get
            BFLoanDeduction = mstrBFLoanDeduction
        End Get
        Set(vstrValue As String)
            mstrBFLoanDeduction = vstrValue
        End Set
    End Property

    Public Property RBStartDate() As String
        Get
            RBStartDate = mstrRBStartDate
        End Get
        Set(vstrValue As String)
            mstrRBStartDate = vstrValue
        End Set
    End Property

    Public Property AEOReferenceNumber() As String
        Get
            AEOReferenceNumber = mstrAEOReferenceNumber
        End Get
        Set(vstrValue As String)
            mstrAEOReferenceNumber = vstrValue
        End Set
    End Property

    Public Property AEODateOfIssue() As String
        Get
            AEODateOfIssue = mstrAEODateOfIssue
        End Get
        Set(vstrValue As String)
            mstrAEODateOfIssue = vstrValue
        End Set
    End Property

    Public Property AEODateReceived() As String
        Get
            AEODateReceived = mstrAEODateReceived
        End Get
        Set(vstrValue As String)
            mstrAEODateReceived = vstrValue
        End Set
    End Property

    Public Property FinishDate() As String
        Get
            FinishDate = mstrFinishDate
        End Get
        Set(vstrValue As String)
            mstrFinishDate = vstrValue
        End Set
    End Property

    Public Property AOEIssuingBodyReference() As String
        Get
            AOEIssuingBodyReference = mstrAOEIssuingBodyReference
        End Get
        Set(vstrValue As String)
            mstrAOEIssuingBodyReference = vstrValue
        End Set
    End Property

    Public Property AEOApplyAdminCharge() As String
        Get
            AEOApplyAdminCharge = mstrAEOApplyAdminCharge
        End Get
        Set(vstrValue As String)
            mstrAEOApplyAdminCharge = vstrValue
        End Set
    End Property

    Public Property ProtectedEarnings() As String
        Get
            ProtectedEarnings = mstrProtectedEarnings
        End Get
        Set(vstrValue As String)
            mstrProtectedEarnings = vstrValue
        End Set
    End Property

    Public Property PaymentsFinished() As String
        Get
            PaymentsFinished = mstrPaymentsFinished
        End Get
        Set(vstrValue As String)
            mstrPaymentsFinished = vstrValue
        End Set
    End Property

    Public Property CAOEARequired() As String
        Get
            CAOEARequired = mstrCAOEARequired
        End Get
        Set(vstrValue As String)
            mstrCAOEARequired = vstrValue
        End Set
    End Property

End Class
