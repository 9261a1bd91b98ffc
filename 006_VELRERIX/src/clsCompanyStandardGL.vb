' Holds a flat set of Long fields alongside a FKCompany value, with one Get/Set property per field
' and no other logic. clsCompanyStandardGLs.Add builds an instance with every field at 0 and
' returns it, and the caller then assigns each value through the setters. The fields fall into an
' FKBS_ group and an FKPL_ group, with a few members declared after both groups. Nothing records
' which setters were called, so a field left unset cannot be told apart from one set to 0.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCompanyStandardGL")> Public Class clsCompanyStandardGL
   '**********************************************************************************
   'Description: Company standard GL class
   '**********************************************************************************


   Private Const mstr_MODULE_NAME As String = "clsCompanyStandardGL"

   ''' <summary>
   ''' Every field in this class is Long, a 64-bit type in .NET, while clsCompanyMonth,
   ''' clsCompanyLink and clsCompanyTwoWeek use the 32-bit Integer for their key fields.
   ''' </summary>
   Private mlngPKCompanyStandardGL As Long
   ''' <summary>
   ''' With Option Strict Off, copying FKCompany into an Integer property such as
   ''' clsCompanyMonth.FKCompany compiles without a cast and converts at run time. A value of 42
   ''' copies unchanged, but 3000000000 exceeds the Integer maximum of 2147483647 and throws
   ''' OverflowException.
   ''' </summary>
   Private mlngFKCompany As Long

   ''' <summary>
   ''' The FKBS_ group runs from here to FKBS_LoanDeductions, and two more members,
   ''' FKBS_ShPPRecovery and FKBS_ShPPCompensation, are declared further down. Code that walks the
   ''' group in declaration order must allow for that split.
   ''' </summary>
   Private mlngFKBS_TaxPaid As Long
   Private mlngFKBS_NetEmployeeNI As Long
   Private mlngFKBS_NetEmployerNI As Long
   Private mlngFKBS_EmployeePension As Long
   Private mlngFKBS_EmployerPension As Long
   Private mlngFKBS_StudentLoan As Long
   Private mlngFKBS_NetPay As Long
   ''' <summary>
   ''' SSP has a Recovery field in both groups but no Compensation field. SMP, SAP, SPP, ASP and
   ''' ShPP each have both.
   ''' </summary>
   Private mlngFKBS_SSPRecovery As Long
   Private mlngFKBS_SMPRecovery As Long
   Private mlngFKBS_SMPCompensation As Long
   Private mlngFKBS_SAPRecovery As Long
   Private mlngFKBS_SAPCompensation As Long
   Private mlngFKBS_SPPRecovery As Long
   Private mlngFKBS_SPPCompensation As Long
   Private mlngFKBS_ASPRecovery As Long
   Private mlngFKBS_ASPCompensation As Long
   Private mlngFKBS_AEODeductions As Long
   Private mlngFKBS_LoanDeductions As Long

   ''' <summary>
   ''' The FKPL_ group shares some names with FKBS_ (EmployerPension, NetEmployerNI and the Recovery
   ''' and Compensation fields) and adds BasicPay, TotalGrossPay, AEOAdminCharges and the Paid
   ''' fields. Its ShPP members are likewise declared below, after FKPLSalarayExchange.
   ''' </summary>
   Private mlngFKPL_BasicPay As Long
   Private mlngFKPL_TotalGrossPay As Long
   Private mlngFKPL_EmployerPension As Long
   Private mlngFKPL_NetEmployerNI As Long
   Private mlngFKPL_AEOAdminCharges As Long
   ''' <summary>
   ''' The Paid fields exist only in the FKPL_ group: SSP, SMP, SAP, SPP and ASP here, and ShPP at
   ''' the end of the declarations, six in all.
   ''' </summary>
   Private mlngFKPL_SSPPaid As Long
   Private mlngFKPL_SMPPaid As Long
   Private mlngFKPL_SAPPaid As Long
   Private mlngFKPL_SPPPaid As Long
   Private mlngFKPL_ASPPaid As Long
   Private mlngFKPL_SSPRecovery As Long
   Private mlngFKPL_SMPRecovery As Long
   Private mlngFKPL_SMPCompensation As Long
   Private mlngFKPL_SAPRecovery As Long
   Private mlngFKPL_SAPCompensation As Long
   Private mlngFKPL_SPPRecovery As Long
   Private mlngFKPL_SPPCompensation As Long
   Private mlngFKPL_ASPRecovery As Long
   Private mlngFKPL_ASPCompensation As Long
   ''' <summary>
   ''' This name has no underscore after FKPL, so any lookup or mapping that matches names by the
   ''' text FKPL_ will not find it.
   ''' </summary>
   Private mlngFKPLSalarayExchange As Long
   ''' <summary>
   ''' These five ShPP fields complete the pattern: Recovery and Compensation in both groups, plus a
   ''' Paid field in FKPL_.
   ''' </summary>
   Private mlngFKBS_ShPPRecovery As Long
   Private mlngFKBS_ShPPCompensation As Long
   Private mlngFKPL_ShPPRecovery As Long
   Private mlngFKPL_ShPPCompensation As Long
   Private mlngFKPL_ShPPPaid As Long

   ''' <summary>
   ''' Each property below is a plain pass-through. Get returns its field by assigning to the
   ''' property name, and Set stores the incoming value with no range or duplicate check, so 0 or a
   ''' negative number is kept as is.
   ''' </summary>
   Public Property PKCompanyStandardGL() As Long
      Get
         PKCompanyStandardGL = mlngPKCompanyStandardGL
      End Get
      Set(Value As Long)
         mlngPKCompanyStandardGL = Value
      End Set
   End Property

   Public Property FKCompany() As Long
      Get
         FKCompany = mlngFKCompany
      End Get
      Set(Value As Long)
         mlngFKCompany = Value
      End Set
   End Property

   ''' <summary>
   ''' Under Option Strict Off a setter also accepts other types by implicit conversion. Assigning
   ''' the string "15" stores 15, while a string that is not numeric throws InvalidCastException
   ''' before the field changes.
   ''' </summary>
   Public Property FKBS_TaxPaid() As Long
      Get
         FKBS_TaxPaid = mlngFKBS_TaxPaid
      End Get
      Set(Value As Long)
         mlngFKBS_TaxPaid = Value
      End Set
   End Property

   Public Property FKBS_NetEmployeeNI() As Long
      Get
         FKBS_NetEmployeeNI = mlngFKBS_NetEmployeeNI
      End Get
      Set(Value As Long)
         mlngFKBS_NetEmployeeNI = Value
      End Set
   End Property

   Public Property FKBS_NetEmployerNI() As Long
      Get
         FKBS_NetEmployerNI = mlngFKBS_NetEmployerNI
      End Get
      Set(Value As Long)
         mlngFKBS_NetEmployerNI = Value
      End Set
   End Property

   Public Property FKBS_EmployeePension() As Long
      Get
         FKBS_EmployeePension = mlngFKBS_EmployeePension
      End Get
      Set(Value As Long)
         mlngFKBS_EmployeePension = Value
      End Set
   End Property

   Public Property FKBS_EmployerPension() As Long
      Get
         FKBS_EmployerPension = mlngFKBS_EmployerPension
      End Get
      Set(Value As Long)
         mlngFKBS_EmployerPension = Value
      End Set
   End Property

   Public Property FKBS_StudentLoan() As Long
      Get
         FKBS_StudentLoan = mlngFKBS_StudentLoan
      End Get
      Set(Value As Long)
         mlngFKBS_StudentLoan = Value
      End Set
   End Property

   Public Property FKBS_NetPay() As Long
      Get
         FKBS_NetPay = mlngFKBS_NetPay
      End Get
      Set(Value As Long)
         mlngFKBS_NetPay = Value
      End Set
   End Property

   ''' <summary>
   ''' FKBS_SSPRecovery and FKPL_SSPRecovery are separate fields, so setting one leaves the other at
   ''' its own value. The same holds for every name that appears in both groups.
   ''' </summary>
   Public Property FKBS_SSPRecovery() As Long
      Get
         FKBS_SSPRecovery = mlngFKBS_SSPRecovery
      End Get
      Set(Value As Long)
         mlngFKBS_SSPRecovery = Value
      End Set
   End Property

   Public Property FKBS_SMPRecovery() As Long
      Get
         FKBS_SMPRecovery = mlngFKBS_SMPRecovery
      End Get
      Set(Value As Long)
         mlngFKBS_SMPRecovery = Value
      End Set
   End Property

   Public Property FKBS_SMPCompensation() As Long
      Get
         FKBS_SMPCompensation = mlngFKBS_SMPCompensation
      End Get
      Set(Value As Long)
         mlngFKBS_SMPCompensation = Value
      End Set
   End Property

   Public Property FKBS_SAPRecovery() As Long
      Get
         FKBS_SAPRecovery = mlngFKBS_SAPRecovery
      End Get
      Set(Value As Long)
         mlngFKBS_SAPRecovery = Value
      End Set
   End Property

   Public Property FKBS_SAPCompensation() As Long
      Get
         FKBS_SAPCompensation = mlngFKBS_SAPCompensation
      End Get
      Set(Value As Long)
         mlngFKBS_SAPCompensation = Value
      End Set
   End Property

   Public Property FKBS_SPPRecovery() As Long
      Get
         FKBS_SPPRecovery = mlngFKBS_SPPRecovery
      End Get
      Set(Value As Long)
         mlngFKBS_SPPRecovery = Value
      End Set
   End Property

   Public Property FKBS_SPPCompensation() As Long
      Get
         FKBS_SPPCompensation = mlngFKBS_SPPCompensation
      End Get
      Set(Value As Long)
         mlngFKBS_SPPCompensation = Value
      End Set
   End Property

   Public Property FKBS_ASPRecovery() As Long
      Get
         FKBS_ASPRecovery = mlngFKBS_ASPRecovery
      End Get
      Set(Value As Long)
         mlngFKBS_ASPRecovery = Value
      End Set
   End Property

   Public Property FKBS_ASPCompensation() As Long
      Get
         FKBS_ASPCompensation = mlngFKBS_ASPCompensation
      End Get
      Set(Value As Long)
         mlngFKBS_ASPCompensation = Value
      End Set
   End Property

   Public Property FKBS_AEODeductions() As Long
      Get
         FKBS_AEODeductions = mlngFKBS_AEODeductions
      End Get
      Set(Value As Long)
         mlngFKBS_AEODeductions = Value
      End Set
   End Property

   Public Property FKBS_LoanDeductions() As Long
      Get
         FKBS_LoanDeductions = mlngFKBS_LoanDeductions
      End Get
      Set(Value As Long)
         mlngFKBS_LoanDeductions = Value
      End Set
   End Property


   ''' <summary>
   ''' FKPL_BasicPay and FKPL_TotalGrossPay have no FKBS_ counterpart.
   ''' </summary>
   Public Property FKPL_BasicPay() As Long
      Get
         FKPL_BasicPay = mlngFKPL_BasicPay
      End Get
      Set(Value As Long)
         mlngFKPL_BasicPay = Value
      End Set
   End Property

   Public Property FKPL_TotalGrossPay() As Long
      Get
         FKPL_TotalGrossPay = mlngFKPL_TotalGrossPay
      End Get
      Set(Value As Long)
         mlngFKPL_TotalGrossPay = Value
      End Set
   End Property

   Public Property FKPL_EmployerPension() As Long
      Get
         FKPL_EmployerPension = mlngFKPL_EmployerPension
      End Get
      Set(Value As Long)
         mlngFKPL_EmployerPension = Value
      End Set
   End Property

   Public Property FKPL_NetEmployerNI() As Long
      Get
         FKPL_NetEmployerNI = mlngFKPL_NetEmployerNI
      End Get
      Set(Value As Long)
         mlngFKPL_NetEmployerNI = Value
      End Set
   End Property

   Public Property FKPL_AEOAdminCharges() As Long
      Get
         FKPL_AEOAdminCharges = mlngFKPL_AEOAdminCharges
      End Get
      Set(Value As Long)
         mlngFKPL_AEOAdminCharges = Value
      End Set
   End Property

   ''' <summary>
   ''' FKPL_SSPPaid starts the run of Paid properties. FKPL_ShPPPaid, the sixth, is the last
   ''' property of the class.
   ''' </summary>
   Public Property FKPL_SSPPaid() As Long
      Get
         FKPL_SSPPaid = mlngFKPL_SSPPaid
      End Get
      Set(Value As Long)
         mlngFKPL_SSPPaid = Value
      End Set
   End Property

   Public Property FKPL_SMPPaid() As Long
      Get
         FKPL_SMPPaid = mlngFKPL_SMPPaid
      End Get
      Set(Value As Long)
         mlngFKPL_SMPPaid = Value
      End Set
   End Property

   Public Property FKPL_SAPPaid() As Long
      Get
         FKPL_SAPPaid = mlngFKPL_SAPPaid
      End Get
      Set(Value As Long)
         mlngFKPL_SAPPaid = Value
      End Set
   End Property

   Public Property FKPL_SPPPaid() As Long
      Get
         FKPL_SPPPaid = mlngFKPL_SPPPaid
      End Get
      Set(Value As Long)
         mlngFKPL_SPPPaid = Value
      End Set
   End Property

   Public Property FKPL_ASPPaid() As Long
      Get
         FKPL_ASPPaid = mlngFKPL_ASPPaid
      End Get
      Set(Value As Long)
         mlngFKPL_ASPPaid = Value
      End Set
   End Property

   Public Property FKPL_SSPRecovery() As Long
      Get
         FKPL_SSPRecovery = mlngFKPL_SSPRecovery
      End Get
      Set(Value As Long)
         mlngFKPL_SSPRecovery = Value
      End Set
   End Property

   Public Property FKPL_SMPRecovery() As Long
      Get
         FKPL_SMPRecovery = mlngFKPL_SMPRecovery
      End Get
      Set(Value As Long)
         mlngFKPL_SMPRecovery = Value
      End Set
   End Property

   Public Property FKPL_SMPCompensation() As Long
      Get
         FKPL_SMPCompensation = mlngFKPL_SMPCompensation
      End Get
      Set(Value As Long)
         mlngFKPL_SMPCompensation = Value
      End Set
   End Property

   Public Property FKPL_SAPRecovery() As Long
      Get
         FKPL_SAPRecovery = mlngFKPL_SAPRecovery
      End Get
      Set(Value As Long)
         mlngFKPL_SAPRecovery = Value
      End Set
   End Property

   Public Property FKPL_SAPCompensation() As Long
      Get
         FKPL_SAPCompensation = mlngFKPL_SAPCompensation
      End Get
      Set(Value As Long)
         mlngFKPL_SAPCompensation = Value
      End Set
   End Property

   Public Property FKPL_SPPRecovery() As Long
      Get
         FKPL_SPPRecovery = mlngFKPL_SPPRecovery
      End Get
      Set(Value As Long)
         mlngFKPL_SPPRecovery = Value
      End Set
   End Property

   Public Property FKPL_SPPCompensation() As Long
      Get
         FKPL_SPPCompensation = mlngFKPL_SPPCompensation
      End Get
      Set(Value As Long)
         mlngFKPL_SPPCompensation = Value
      End Set
   End Property

   Public Property FKPL_ASPRecovery() As Long
      Get
         FKPL_ASPRecovery = mlngFKPL_ASPRecovery
      End Get
      Set(Value As Long)
         mlngFKPL_ASPRecovery = Value
      End Set
   End Property

   Public Property FKPL_ASPCompensation() As Long
      Get
         FKPL_ASPCompensation = mlngFKPL_ASPCompensation
      End Get
      Set(Value As Long)
         mlngFKPL_ASPCompensation = Value
      End Set
   End Property

   Public Property FKPLSalarayExchange() As Long
      Get
         FKPLSalarayExchange = mlngFKPLSalarayExchange
      End Get
      Set(Value As Long)
         mlngFKPLSalarayExchange = Value
      End Set
   End Property

   ''' <summary>
   ''' The ShPP properties follow FKPLSalarayExchange rather than their groups, matching the field
   ''' order above. Reordering them does not change behaviour, since each property reads and writes
   ''' only its own field.
   ''' </summary>
   Public Property FKBS_ShPPRecovery() As Long
      Get
         FKBS_ShPPRecovery = mlngFKBS_ShPPRecovery
      End Get
      Set(Value As Long)
         mlngFKBS_ShPPRecovery = Value
      End Set
   End Property

   Public Property FKBS_ShPPCompensation() As Long
      Get
         FKBS_ShPPCompensation = mlngFKBS_ShPPCompensation
      End Get
      Set(Value As Long)
         mlngFKBS_ShPPCompensation = Value
      End Set
   End Property

   Public Property FKPL_ShPPRecovery() As Long
      Get
         FKPL_ShPPRecovery = mlngFKPL_ShPPRecovery
      End Get
      Set(Value As Long)
         mlngFKPL_ShPPRecovery = Value
      End Set
   End Property

   Public Property FKPL_ShPPCompensation() As Long
      Get
         FKPL_ShPPCompensation = mlngFKPL_ShPPCompensation
      End Get
      Set(Value As Long)
         mlngFKPL_ShPPCompensation = Value
      End Set
   End Property

   ''' <summary>
   ''' Like every setter here, this one writes a single field and triggers nothing else, so a caller
   ''' filling an instance may set the properties in any order.
   ''' </summary>
   Public Property FKPL_ShPPPaid() As Long
      Get
         FKPL_ShPPPaid = mlngFKPL_ShPPPaid
      End Get
      Set(Value As Long)
         mlngFKPL_ShPPPaid = Value
      End Set
   End Property

End Class
