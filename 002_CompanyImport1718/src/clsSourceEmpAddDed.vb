''' <summary>
''' Holds one addition or deduction entry for an employee as text-valued properties around an
''' Integer key. Each getter returns its field and each setter stores the argument unchanged. The
''' clsSourceEmpAddDeds collection builds these through its Add: it creates a blank instance, stores
''' it with or without a string key, and hands it back for the caller to fill. If that key is
''' already present, the error is re-raised to the caller.
''' </summary>
Friend Class clsSourceEmpAddDed

  Private Const mstr_MODULE_NAME = "clsSourceEmpAddDed"

  ''' <summary>
  ''' This key starts at 0 and has no link to the string key given to the collection's Add. Setting
  ''' one never changes the other.
  ''' </summary>
  Private mlngPKSourceEmployeeAdditionDeduction As Integer
  ''' <summary>
  ''' Held as String even though the record's own key is Integer; no conversion between the two is
  ''' done here.
  ''' </summary>
  Private mstrFKAdditionDeduction As String
  Private mstrStaffNo As String
  Private mstrPaymentMethod As String
  ''' <summary>
  ''' Hours and Value are text, so a blank entry and "0" stay distinct until the caller converts
  ''' them.
  ''' </summary>
  Private mstrHours As String
  Private mstrValue As String
  ''' <summary>
  ''' These five loan and start-date fields have the same names as those on clsSourceEmpAEO, but the
  ''' two classes share no storage.
  ''' </summary>
  Private mstrLoanAmount As String
  Private mstrBFLoanAmount As String
  Private mstrLoanDeduction As String
  Private mstrBFLoanDeduction As String
  Private mstrRBStartDate As String


  Public Property PKSourceEmployeeAdditionDeduction() As Integer
    Get
      PKSourceEmployeeAdditionDeduction = mlngPKSourceEmployeeAdditionDeduction
    End Get
    Set(vlngValue As Integer)
      mlngPKSourceEmployeeAdditionDeduction = vlngValue
    End Set
  End Property

  Public Property FKAdditionDeduction() As String
    Get
      FKAdditionDeduction = mstrFKAdditionDeduction
    End Get
    Set(vstrValue As String)
      mstrFKAdditionDeduction = vstrValue
    End Set
  End Property

  Public Property StaffNo() As String
    Get
      StaffNo = mstrStaffNo
    End Get
    Set(vstrValue As String)
      mstrStaffNo = vstrValue
    End Set
  End Property

  Public Property PaymentMethod() As String
    Get
      PaymentMethod = mstrPaymentMethod
    End Get
    Set(vstrValue As String)
      mstrPaymentMethod = vstrValue
    End Set
  End Property

  Public Property Hours() As String
    Get
      Hours = mstrHours
    End Get
    Set(vstrValue As String)
      mstrHours = vstrValue
    End Set
  End Property

  ''' <summary>
  ''' In the getter, assigning to the name Value sets this property's own return value. The setter
  ''' argument is vstrValue, so there is no clash.
  ''' </summary>
  Public Property Value() As String
    Get
      Value = mstrValue
    End Get
    Set(vstrValue As String)
      mstrValue = vstrValue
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

End Class
