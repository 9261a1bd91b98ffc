Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For WithEvents fields, handlers declared with Handles follow whatever control the field
    ''' holds. Assigning a different control to one of these fields moves its handlers to the new
    ''' control.
    ''' </summary>
    Public WithEvents grpSalaryExchange As System.Windows.Forms.GroupBox
    Public WithEvents chkSalaryExchange As System.Windows.Forms.CheckBox
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents txtNICReinvestment As System.Windows.Forms.TextBox
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents mecBFAlreadyPayingIntoQualifyingScheme As System.Windows.Forms.MaskedTextBox
    Public WithEvents mecBFAlreadyPayingIntoAEScheme As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents txtAlreadyPaidAVCPension As System.Windows.Forms.TextBox
    Public WithEvents txtAlreadyPaidERPension As System.Windows.Forms.TextBox
    Public WithEvents txtAlreadyPaidEEPension As System.Windows.Forms.TextBox
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents chkNoPostponement As System.Windows.Forms.CheckBox
    Public WithEvents cboPostponementDate As System.Windows.Forms.ComboBox
    Public WithEvents lblPostponmentEnd As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents mecApprenticeshipEndDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents btnEmailEmployeePassword As System.Windows.Forms.Button

    Public WithEvents lvwBenefitInKind As System.Windows.Forms.ListView


#Region "Property procedures"

    ''' <summary>
    ''' Calculated Tax amount in preview pane.
    ''' Used for a variety of reasons.
    ''' </summary>
    ''' <value>Tax amount in £.p</value>
    ''' <returns>Tax amount in £.p</returns>
    Public Property CalculatedTax() As Double
        Get
            CalculatedTax = mdblCalculatedTax
        End Get
        Set(ByVal Value As Double)
            mdblCalculatedTax = Value
        End Set
    End Property

    ''' <summary>
    ''' Postponement save Date - Employee Changes.
    ''' Used to restore Postponement Date when date change refused (user cancels dialog).
    ''' </summary>
    ''' <value>Back up value of Postponement Date</value>
    ''' <returns>Date value</returns>
    Public Property PreSavePostponementDate() As Date
        Get
            ' If this has never been assigned, it returns the default Date value (00:00 on 1
            ' January 0001). Restoring from it without first saving the current postponement date
            ' would put that default back.
            PreSavePostponementDate = mdatPreSavePostponementDate
        End Get
        Set(ByVal Value As Date)
            mdatPreSavePostponementDate = Value
        End Set
    End Property

    Public Property PopulatingAddition() As Boolean
        Get
            PopulatingAddition = mblnPopulatingAddition
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulatingAddition = Value
        End Set
    End Property

    '==== Properties used to interact with central Effective Date object.

    ''' <summary>
    ''' True: Properties of Effective Date object acquired from Current DI tab (dtpCurrentDIChangeDate.value).
    ''' Their use enables correct population of current DI tab from correct pay rate record row.
    ''' </summary>
    ''' <value>True: Properties of Effective Date object are acquired automatically from Current DI tab</value>
    ''' <returns>True: Properties of Effective Date object have been acquired automatically from Current DI tab</returns>
    Public Property CurrentPayRate() As Boolean
        Set(ByVal Value As Boolean)
            mblnCurrentPayRate = Value
        End Set
        Get
            CurrentPayRate = mblnCurrentPayRate
        End Get
    End Property

    Public Property EffectiveDateCbo() As Boolean
        Get
            EffectiveDateCbo = mblnEffectiveDateCbo
        End Get
        Set(ByVal Value As Boolean)
            mblnEffectiveDateCbo = Value
        End Set
    End Property

    ''' <summary>
    ''' True: last P45 data save passed validation
    ''' </summary>
    ''' <value>Used clear array on cboJoiningDate change thus allowing remove of P45 data</value>
    ''' <returns>Boolean</returns>
    Public Property P45CheckPassed() As Boolean
        Get
            P45CheckPassed = mblnP45CheckPassed
        End Get
        Set(ByVal Value As Boolean)
            ' This only stores the result of the last check. Setting it has no effect on DirtyP45.
            mblnP45CheckPassed = Value
        End Set
    End Property

    ''' <summary>
    ''' True: If P45 data present indicates that further employee payment to be made in the current tax month
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    Public Property EmployeeFurtherPaymentToBeMade() As Boolean
        Get
            EmployeeFurtherPaymentToBeMade = mblnEmployeeFurtherPaymentToBeMade
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeeFurtherPaymentToBeMade = Value
        End Set
    End Property

    ''' <summary>
    ''' Is current employee's Postponement data 'dirty' (edited but not saved)
    ''' </summary>
    ''' <value>Is Postponement 'dirty'?</value>
    ''' <returns>True: current Postponement data is dirty</returns>
    Public Property DirtyPostponement() As Boolean
        Get
            DirtyPostponement = mblnDirtyPostponement
        End Get
        Set(ByVal Value As Boolean)
            ' This is a plain setter. Marking postponement data dirty does not set DisableTabs or
            ' any of the other dirty flags, so each flag has to be set and cleared on its own.
            mblnDirtyPostponement = Value
        End Set
    End Property

    ''' <summary>
    ''' Is current employee's Pay Related Data 'dirty' (edited but not saved)
    ''' </summary>
    ''' <value>Is pay related data 'dirty'?</value>
    ''' <returns>True: current Pay Related data is dirty</returns>
    Public Property DirtyPayRelatedData() As Boolean
        Get
            DirtyPayRelatedData = mblnDirtyPayRelatedData
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyPayRelatedData = Value
        End Set
    End Property

    ''' <summary>
    ''' Is current employee's P45 data 'dirty' (edited but not saved)
    ''' </summary>
    ''' <value>Is P45 data 'dirty'?</value>
    ''' <returns>True: current P45 data is dirty</returns>
    Public Property DirtyP45() As Boolean
        Get
            DirtyP45 = mblnDirtyP45
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyP45 = Value
        End Set
    End Property
    ''' <summary>
    ''' Is current employee's Pay Parameters 'dirty' (edited but not saved)
    ''' </summary>
    ''' <value>Are Pay Params 'dirty'?</value>
    ''' <returns>True: current Pay Parameters are 'dirty'</returns>
    Public Property DirtyPayParam() As Boolean
        Get
            DirtyPayParam = mblnDirtyPayParam
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyPayParam = Value
        End Set
    End Property

    ''' <summary>
    ''' Are employee's Static Data 'dirty' (edited but not saved)
    ''' </summary>
    ''' <value>Are Static Data 'dirty'?</value>
    ''' <returns>True: employee's Static Data 'dirty'</returns>
    Public Property DirtyStaticData() As Boolean
        Get
            DirtyStaticData = mblnDirtyStaticData
        End Get
        Set(ByVal Value As Boolean)
            mblnDirtyStaticData = Value
        End Set
    End Property

    ''' <summary>
    ''' Has employee had a holiday credit change (new credit and/or minimum balance?)
    ''' </summary>
    ''' <value>Have holiday credit values changed?</value>
    ''' <returns>True: holiday credits have changed</returns>
    Property HolCreditsChanged() As Boolean
        Get
            HolCreditsChanged = mblnHolCreditsChanged
        End Get
        Set(ByVal Value As Boolean)
            mblnHolCreditsChanged = Value
        End Set
    End Property

    ''' <summary>
    ''' Has employee had a pay method change?
    ''' </summary>
    ''' <value>Has pay method changed?</value>
    ''' <returns>True: pay method has changed</returns>
    Property PayMethodChanged() As Boolean
        Get
            PayMethodChanged = mblnPayMethodChanged
        End Get
        Set(ByVal Value As Boolean)
            mblnPayMethodChanged = Value
        End Set
    End Property

    ''' <summary>
    ''' Has employee had a holiday days change (no. days in this tax year?)
    ''' </summary>
    ''' <value>Have holiday days changed?</value>
    ''' <returns>True: holiday days have changed</returns>
    Property HolDaysChanged() As Boolean
        Get
            HolDaysChanged = mblnHolDaysChanged
        End Get
        Set(ByVal Value As Boolean)
            mblnHolDaysChanged = Value
        End Set
    End Property

    Property RepopulateCbos() As Boolean
        Get
            RepopulateCbos = mblnRepopulateCbos
        End Get
        Set(ByVal Value As Boolean)
            mblnRepopulateCbos = Value
        End Set
    End Property

    ''' <summary>
    ''' Does employee pay create a BACS payment. This then means a BACS deduction occurs.
    ''' </summary>
    ''' <value>Has employee's pay created a BACS payment? Set to the appropriate variable type, as the employee can be paid through BACS in a given month, other variables can trigger a BACS debt as based on later processing.</value>
    ''' <returns>Flag set to true or false.</returns>
    Property BACSDeduction() As Boolean
        Get
            BACSDeduction = mblnBACSDeduction
        End Get
        Set(ByVal Value As Boolean)
            mblnBACSDeduction = Value
        End Set
    End Property

    ''' <summary>
    ''' Stop use of tabs whilst data is 'dirty' (changed but not saved)
    ''' </summary>
    ''' <value>Stop following current employee? True = stop</value>
    ''' <returns>True: big tabs have been disabled</returns>
    Property DisableTabs() As Boolean
        Get
            DisableTabs = mblnDisableTabs
        End Get
        Set(ByVal Value As Boolean)
            ' This only stores the flag. It enables or disables no tab control itself, so the tabs
            ' change only where other code reads this value.
            mblnDisableTabs = Value
        End Set
    End Property

    ''' <summary>
    ''' Employee name change
    ''' </summary>
    ''' <value>Name changed?</value>
    ''' <returns>True: name has changed</returns>
    Property EmployeeNameChanged() As Boolean
        Get
            EmployeeNameChanged = mblnEmployeeNameChanged
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeeNameChanged = Value
        End Set
    End Property

    ''' <summary>
    ''' As displayed in mainDB
    ''' </summary>
    ''' <value>PK of current employee</value>
    ''' <returns>PK of current employee</returns>
    Property frmMainPKEmployee() As Integer
        Get
            frmMainPKEmployee = mlngfrmMainPKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngfrmMainPKEmployee = Value
        End Set
    End Property

    ''' <summary>
    ''' Has employee previously changed and saved
    ''' </summary>
    ''' <value>Changed and save history</value>
    ''' <returns>True: has been changed and saved</returns>
    Property EmployeeChangedandSaved() As Boolean
        Get
            EmployeeChangedandSaved = mblnEmployeeChangedandSaved
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeeChangedandSaved = Value
        End Set
    End Property

    ''' <summary>
    ''' Allows retention of the employee PK as passed in by the main DB
    ''' </summary>
    ''' <value>PK of current employee</value>
    ''' <returns>PK of current employee</returns>
    Property StartPKEmployee() As Integer
        Get
            StartPKEmployee = mlngStartPKEmployee
        End Get
        Set(ByVal Value As Integer)
            ' This keeps the PK passed in when the form starts. frmMainPKEmployee has a separate
            ' backing field, so changing one never changes the other. Both read 0 until they are
            ' set.
            mlngStartPKEmployee = Value
        End Set
    End Property

    ''' <summary>
    ''' Allows retention of starting mode as passed in by the main DB
    ''' </summary>
    ''' <value>Modification mode, reflecting qg enumeration.</value>
    ''' <returns>Modification mode, reflecting qg enumeration.</returns>
    Property StartMode() As Integer
        Get
            StartMode = mlngStartMode
        End Get
        Set(ByVal Value As Integer)
            ' StartMode is an Integer, not the qgModificationModeEnum type used by
            ' ModificationMode. The mode is kept as its underlying number, and any Integer is
            ' accepted, including one that matches no enum member.
            mlngStartMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Allows retention of Tab starting position passed in by the main DB
    ''' </summary>
    ''' <value>Choosen tab when main form loads this form. 0 = take from record.</value>
    ''' <returns>Integer represinting Tab.Index. Tab.Index collection starts at 0.</returns>
    Property StartTabIndex() As Integer
        Get
            StartTabIndex = mlngStartTabIndex
        End Get
        Set(ByVal Value As Integer)
            ' VB is case-insensitive, so the lower-case value here is the setter's Value
            ' parameter. Per the summary, 0 means take the tab from the record, and 0 is also what
            ' an unset field reads as. No range check against the tab count is made here.
            mlngStartTabIndex = value
        End Set
    End Property

    ''' <summary>
    '''  Has this form been populated with data? Assume not. Prevents bad records from clearing form.
    ''' </summary>
    ''' <value>If form has populating data True, else False.</value>
    ''' <returns>True / False</returns>
    Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' Current modification mode. Define on form_activated(), 
    ''' mostly, to ensure that function runs after previous form's (cboPayGroup) is defined
    ''' </summary>
    ''' <value>New record or amendment to existing record?</value>
    ''' <returns>Modify = amend existing record, Insert = add new record.</returns>
    Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
            ' Reading this property has a side effect: in Insert mode it sets mblnInserting to
            ' True. The getter never sets it back to False, so after Insert mode has been read
            ' once, switching to Modify through the setter still leaves mblnInserting True.
            If mlngModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert Then mblnInserting = True
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            ' Only the backing field is stored here. mblnInserting is not touched on assignment,
            ' so code that checks mblnInserting sees Insert mode only after something has read
            ' ModificationMode.
            mlngModificationMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Current pension modification mode. Define on form_activated(), mostly, to ensure that function runs after previous form's (cboPayGroup) is defined
    ''' </summary>
    ''' <value>New record or amendment to existing record?</value>
    ''' <returns>Modify = amend existing record, Insert = add new record.</returns>
    Property ModificationModePension() As modEnums.qgModificationModeEnum
        Get
            ModificationModePension = mlngModificationModePension
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationModePension = Value
        End Set
    End Property

    ''' <summary>
    ''' Current pension modification mode. Define on form_activated(), mostly, to ensure that function runs after previous form's (cboPayGroup) is defined
    ''' </summary>
    ''' <value>New record or amendment to existing record?</value>
    ''' <returns>Modify = amend existing record, Insert = add new record.</returns>
    Property ModificationModeAEPension() As modEnums.qgModificationModeEnum
        Get
            ModificationModeAEPension = mlngModificationModeAEPension
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationModeAEPension = Value
        End Set
    End Property

    ''' <summary>
    ''' Current employee contributions begin fraction modification mode. Define on form_activated(), mostly, to ensure that function runs after previous form's (cboPayGroup) is defined
    ''' </summary>
    ''' <value>New record or amendment to existing record?</value>
    ''' <returns>Modify = amend existing record, Insert = add new record.</returns>
    Property ModificationModeEmpBF() As modEnums.qgModificationModeEnum
        Get
            ModificationModeEmpBF = mlngModificationModeEmpBF
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationModeEmpBF = Value
        End Set
    End Property

#End Region

End Class
