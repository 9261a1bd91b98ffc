' Holds the per-employee pay calculation state of the main form as public properties and builds
' the form's starting state in Initialise. Nearly every property reads or writes a private field
' of the same meaning. Dirty alone has logic: it only acts once Populated is True, and on a
' clean-to-dirty change while the results frame is showing it resets the controls and, in QPay
' mode, calls CopyPAYObject with mObjPaySaved and mObjPay. Initialise sizes the form from
' payroll.ini, creates fresh pay collections, loads companies and populates the form. Only after
' that does it set Populated, then clear Calculated and Dirty, so these writes take effect.
Imports NORSAVEL.modMain
Imports VELRERIX
Imports DORVAVO
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Declared WithEvents so that handler methods elsewhere in the partial class can attach to
    ''' these controls through Handles clauses.
    ''' </summary>
    Public WithEvents ilsTreeView As System.Windows.Forms.ImageList
    Public WithEvents tvwCompany As System.Windows.Forms.TreeView
    Public WithEvents cmdPayAfterLeave As System.Windows.Forms.Button
    Public WithEvents lblFP As System.Windows.Forms.Label
    Public WithEvents lblWarning As System.Windows.Forms.Label
#End Region

    Public Property EJThisPeriod() As Boolean
        Get
            EJThisPeriod = mblnEJThisPeriod
        End Get
        Set(ByVal Value As Boolean)
            mblnEJThisPeriod = Value
        End Set
    End Property

    Public Property Reenrol() As Boolean
        Get
            Reenrol = mblnReenrol
        End Get
        Set(ByVal Value As Boolean)
            mblnReenrol = Value
        End Set
    End Property

    Public Property AbortCalculationForNextCheck() As Boolean
        Get
            AbortCalculationForNextCheck = mblnAbortCalculationForNextCheck
        End Get
        Set(ByVal Value As Boolean)
            mblnAbortCalculationForNextCheck = Value
        End Set
    End Property

    Public Property GrossUpableCalculate() As Boolean
        Get
            GrossUpableCalculate = mblnGrossUpableCalculate
        End Get
        Set(ByVal Value As Boolean)
            mblnGrossUpableCalculate = Value
        End Set
    End Property

    Public Property GrossUpablePensions() As Double
        Get
            GrossUpablePensions = mdblGrossUpablePensions
        End Get
        Set(ByVal Value As Double)
            mdblGrossUpablePensions = Value
        End Set
    End Property

    Public Property GrossUpableQE() As Double
        Get
            GrossUpableQE = mdblGrossUpableQE
        End Get
        Set(ByVal Value As Double)
            mdblGrossUpableQE = Value
        End Set
    End Property

    Public Property SalaryExchangePenAVC() As Double
        Get
            SalaryExchangePenAVC = mdblSalaryExchangePenAVC
        End Get
        Set(ByVal Value As Double)
            mdblSalaryExchangePenAVC = Value
        End Set
    End Property

    Public Property SalaryExchangePension() As Double
        Get
            SalaryExchangePension = mdblSalaryExchangePension
        End Get
        Set(ByVal Value As Double)
            mdblSalaryExchangePension = Value
        End Set
    End Property

    Public Property PayDateinNextYear() As Boolean
        Get
            PayDateinNextYear = mblnPayDateinNextYear
        End Get
        Set(ByVal Value As Boolean)
            mblnPayDateinNextYear = Value
        End Set
    End Property

    Public Property SelectedTreeViewNode() As String
        Get
            SelectedTreeViewNode = mstrSelectedTreeViewNode
        End Get
        Set(ByVal Value As String)
            mstrSelectedTreeViewNode = Value
        End Set
    End Property


    Public Property SkipEmployee() As Boolean
        Get
            SkipEmployee = mblnSkipEmployee
        End Get
        Set(ByVal Value As Boolean)
            mblnSkipEmployee = Value
        End Set
    End Property

    Public Property SaveAndNextPayPeriod() As Integer
        Get
            SaveAndNextPayPeriod = mlngSaveAndNextPayPeriod
        End Get
        Set(ByVal Value As Integer)
            mlngSaveAndNextPayPeriod = Value
        End Set
    End Property

    Public Property SaveAndNext() As Boolean
        Get
            SaveAndNext = mblnSaveAndNext
        End Get
        Set(ByVal Value As Boolean)
            mblnSaveAndNext = Value
        End Set
    End Property


    Public Property AbortBulkProcess() As Boolean
        Get
            AbortBulkProcess = mblnAbortBulkProcess
        End Get
        Set(ByVal Value As Boolean)
            mblnAbortBulkProcess = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds a reference of type clsPayNI, kept apart from the PayNIs collection below.
    ''' </summary>
    Public Property PayNIRebate() As clsPayNI
        Get
            PayNIRebate = mobjPayNIRebate
        End Get
        Set(ByVal Value As clsPayNI)
            mobjPayNIRebate = Value
        End Set
    End Property

    Public Property BonusArrears() As Boolean
        Get
            BonusArrears = mblnBonusArrears
        End Get
        Set(ByVal Value As Boolean)
            mblnBonusArrears = Value
        End Set
    End Property

    Public Property FinalWage() As Boolean
        Get
            FinalWage = mblnFinalWage
        End Get
        Set(ByVal Value As Boolean)
            mblnFinalWage = Value
        End Set
    End Property
 
    Public Property FinalPayment() As Boolean
        Get
            FinalPayment = mblnFinalPayment
        End Get
        Set(ByVal Value As Boolean)
            mblnFinalPayment = Value
        End Set
    End Property

    Public Property SecondPayment() As Double
        Get
            SecondPayment = mdblSecondPayment
        End Get
        Set(ByVal Value As Double)
            mdblSecondPayment = Value
        End Set
    End Property

    Public Property PassedDIRCheck() As Boolean
        Get
            PassedDIRCheck = mblnPassedDIRCheck
        End Get
        Set(ByVal Value As Boolean)
            mblnPassedDIRCheck = Value
        End Set
    End Property

    Public Property EmployeeLoaded() As Boolean
        Get
            EmployeeLoaded = mblnEmployeeLoaded
        End Get
        Set(ByVal Value As Boolean)
            mblnEmployeeLoaded = Value
        End Set
    End Property


    ''' <summary>
    ''' Backed by a field with an mlng prefix but typed as qgCalculationModeEnum, so callers set
    ''' enum members rather than raw numbers.
    ''' </summary>
    Public Property CalculationMode() As qgCalculationModeEnum
        Get
            CalculationMode = mlngCalculationMode
        End Get
        Set(ByVal Value As qgCalculationModeEnum)
            mlngCalculationMode = Value
        End Set
    End Property

    Public Property BureauSMP() As Double
        Get
            BureauSMP = mdblBureauSMP
        End Get
        Set(ByVal Value As Double)
            mdblBureauSMP = Value
        End Set
    End Property

    Public Property BureauSPP() As Double
        Get
            BureauSPP = mdblBureauSPP
        End Get
        Set(ByVal Value As Double)
            mdblBureauSPP = Value
        End Set
    End Property

    Public Property BureauASPP() As Double
        Get
            BureauASPP = mdblBureauASPP
        End Get
        Set(ByVal Value As Double)
            mdblBureauASPP = Value
        End Set
    End Property

    Public Property BureauSharedPL() As Double
        Get
            BureauSharedPL = mdblBureauSharedPL
        End Get
        Set(ByVal Value As Double)
            mdblBureauSharedPL = Value
        End Set
    End Property

    Public Property BureauSAP() As Double
        Get
            BureauSAP = mdblBureauSAP
        End Get
        Set(ByVal Value As Double)
            mdblBureauSAP = Value
        End Set
    End Property

    Public Property BureauSSP() As Double
        Get
            BureauSSP = mdblBureauSSP
        End Get
        Set(ByVal Value As Double)
            mdblBureauSSP = Value
        End Set
    End Property

    Public Property PayAEOs() As clsPayAEOs
        Get
            PayAEOs = mcolPayAEOs
        End Get
        Set(ByVal Value As clsPayAEOs)
            mcolPayAEOs = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialise sets this to a new clsPay, separate from the PaySaved instance. Dirty later
    ''' passes both fields to CopyPAYObject in QPay mode, so replacing either one through its setter
    ''' changes what that call works on.
    ''' </summary>
    Public Property Pay() As clsPay
        Get
            Pay = mObjPay
        End Get
        Set(ByVal Value As clsPay)
            mObjPay = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialise creates this separately from Pay. The Dirty setter passes it as the first
    ''' argument to CopyPAYObject.
    ''' </summary>
    Public Property PaySaved() As clsPay
        Get
            PaySaved = mObjPaySaved
        End Get
        Set(ByVal Value As clsPay)
            mObjPaySaved = Value
        End Set
    End Property

    Public Property PayNIs() As clsPayNIs
        Get
            PayNIs = mcolPayNIs
        End Get
        Set(ByVal Value As clsPayNIs)
            mcolPayNIs = Value
        End Set
    End Property

    Public Property PayAdditions() As clsPayAdditionDeductions
        Get
            PayAdditions = mcolPayAdditions
        End Get
        Set(ByVal Value As clsPayAdditionDeductions)
            mcolPayAdditions = Value
        End Set
    End Property

    Public Property PayDeductions() As clsPayAdditionDeductions
        Get
            PayDeductions = mcolPayDeductions
        End Get
        Set(ByVal Value As clsPayAdditionDeductions)
            mcolPayDeductions = Value
        End Set
    End Property

    Public Property PayPensionFunds() As clsPayPensionFunds
        Get
            PayPensionFunds = mcolPayPensionFunds
        End Get
        Set(ByVal Value As clsPayPensionFunds)
            mcolPayPensionFunds = Value
        End Set
    End Property

    Public Property PAYEDATA() As clsPAYEData
        Get
            PAYEDATA = mobjPAYEData
        End Get
        Set(ByVal Value As clsPAYEData)
            mobjPAYEData = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag with no side effects of its own. Dirty clears it for calculation types other
    ''' than gross to net and umbrella, and Initialise clears it after setup.
    ''' </summary>
    Public Property Calculated() As Boolean
        Get
            Calculated = mblnCalculated
        End Get
        Set(ByVal Value As Boolean)
            mblnCalculated = Value
        End Set
    End Property

    Public Property HasBeenCalculated() As Boolean
        Get
            HasBeenCalculated = mblnHasBeenCalculated
        End Get
        Set(ByVal Value As Boolean)
            mblnHasBeenCalculated = Value
        End Set
    End Property


    ''' <summary>
    ''' The getter returns the stored flag. The setter may also touch global assistant state and the
    ''' results controls, so assigning Dirty is not a plain field write.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            Dim blnCopy As Boolean

            ' While Populated is False, every write is dropped and mblnDirty keeps its old value.
            ' Initialise relies on this by setting Populated False first and only setting Dirty
            ' after Populated is True again.
            If Populated Then
                ' This runs before Value is looked at. Outside QPay mode, with the assistant
                ' loaded, even Dirty = False marks the global assistant record dirty.
                If (gobjGlobalData.CurrentUser.QPayMode = False) And (gobjGlobalData.LoadedAssistant = True) Then
                    gobjGlobalData.AssistantRecordDirty = True
                End If

                ' The reset below runs only on a change from False to True while fraResults is
                ' visible. Setting True when already True, or setting False, skips it and just
                ' stores the value.
                If Not mblnDirty Then
                    If Value Then
                        If fraResults.Visible = True Then
                            'Clear results boxes
                            If UCase(frmMDI.cboCalcType.Text) = "GROSS TO NET" Or UCase(frmMDI.cboCalcType.Text) = "UMBRELLA" Then
                                EnableControls(True, False, False)
                            Else
                                Calculated = False
                                EnableControls(True, True, False)
                            End If


                            ' In QPay mode, after the controls are reset, CopyPAYObject is called
                            ' with the saved and current pay objects. Its Boolean result goes into
                            ' blnCopy. Net to gross also resets the basic pay box to "0.00".
                            If gobjGlobalData.CurrentUser.QPayMode Then
                                blnCopy = CopyPAYObject(mObjPaySaved, mObjPay)
                                If UCase(frmMDI.cboCalcType.Text) = "NET TO GROSS" Then
                                    txtBasicPay.Text = "0.00"
                                End If
                            End If
                        End If
                    End If
                End If
                ' Reached for every write made while Populated, including a change from True to
                ' False, which resets no controls.
                mblnDirty = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Acts as the gate for Dirty: no Dirty write is stored until this is True.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property Saving() As Boolean
        Get
            Saving = mblnSaving
        End Get
        Set(ByVal Value As Boolean)
            mblnSaving = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain flag; nothing in this partial class reads it.
    ''' </summary>
    Public Property OpenAndPaying() As Boolean
        Get
            OpenAndPaying = mblnOpenAndPaying
        End Get
        Set(ByVal Value As Boolean)
            mblnOpenAndPaying = Value
        End Set
    End Property


    ''' <summary>
    ''' Backed by an mlng field but typed as qgModificationModeEnum.
    ''' </summary>
    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

    ''' <summary>
    ''' The suffix keeps this property apart from the CompanyName member that the Form base class
    ''' already has.
    ''' </summary>
    Public Property CompanyName_Renamed() As String
        Get
            CompanyName_Renamed = mstrCompanyName
        End Get
        Set(ByVal Value As String)
            mstrCompanyName = Value
        End Set
    End Property

    Public Property NIRefundCode() As Integer
        Get
            NIRefundCode = mlngNIRefundCode
        End Get
        Set(ByVal Value As Integer)
            mlngNIRefundCode = Value
        End Set
    End Property

    Public Property DirectorNICodeChanged() As Boolean
        Get
            DirectorNICodeChanged = mblnDirectorNICodeChanged
        End Get
        Set(ByVal Value As Boolean)
            mblnDirectorNICodeChanged = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialise sets each of these statutory and absence collections to a new empty instance. The
    ''' setters replace the reference outright.
    ''' </summary>
    Public Property PayAbsences() As clsPayAbsences
        Get
            PayAbsences = mcolPayAbsences
        End Get
        Set(ByVal Value As clsPayAbsences)
            mcolPayAbsences = Value
        End Set
    End Property

    Public Property PayHolidays() As clsPayHolidays
        Get
            PayHolidays = mcolPayHolidays
        End Get
        Set(ByVal Value As clsPayHolidays)
            mcolPayHolidays = Value
        End Set
    End Property

    Public Property PaySAPs() As clsPaySAPs
        Get
            PaySAPs = mcolPaySAPs
        End Get
        Set(ByVal Value As clsPaySAPs)
            mcolPaySAPs = Value
        End Set
    End Property

    Public Property PaySicks() As clsPaySicks
        Get
            PaySicks = mcolPaySicks
        End Get
        Set(ByVal Value As clsPaySicks)
            mcolPaySicks = Value
        End Set
    End Property

    Public Property PaySharedPLs() As clsPaySharedPLs
        Get
            PaySharedPLs = mcolPaySharedPLs
        End Get
        Set(ByVal Value As clsPaySharedPLs)
            mcolPaySharedPLs = Value
        End Set
    End Property

    Public Property PaySMPs() As clsPaySMPs
        Get
            PaySMPs = mcolPaySMPs
        End Get
        Set(ByVal Value As clsPaySMPs)
            mcolPaySMPs = Value
        End Set
    End Property


    Public Property PaySPPs() As clsPaySPPs
        Get
            PaySPPs = mcolPaySPPs
        End Get
        Set(ByVal Value As clsPaySPPs)
            mcolPaySPPs = Value
        End Set
    End Property

    Public Property PayASPPs() As clsPayASPPs
        Get
            PayASPPs = mcolPayASPPs
        End Get
        Set(ByVal Value As clsPayASPPs)
            mcolPayASPPs = Value
        End Set
    End Property


    ''' <summary>
    ''' Each of these average weekly earnings properties is a Double pass-through with no rounding,
    ''' unlike NIApplicableFromPeriod.
    ''' </summary>
    Public Property AverageWeeklyEarningsSAP() As Double
        Get
            AverageWeeklyEarningsSAP = mdblAverageWeeklySAP
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklySAP = Value
        End Set
    End Property

    Public Property AverageWeeklyEarningsSMP() As Double
        Get
            AverageWeeklyEarningsSMP = mdblAverageWeeklySMP
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklySMP = Value
        End Set
    End Property

    Public Property AverageWeeklyEarningsSPP() As Double
        Get
            AverageWeeklyEarningsSPP = mdblAverageWeeklySPP
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklySPP = Value
        End Set
    End Property

    Public Property AverageWeeklyEarningsSharedPL() As Double
        Get
            AverageWeeklyEarningsSharedPL = mdblAverageWeeklyEarningsSharedPL
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklyEarningsSharedPL = Value
        End Set
    End Property

    Public Property AverageWeeklyEarningsASPP() As Double
        Get
            AverageWeeklyEarningsASPP = mdblAverageWeeklyASPP
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklyASPP = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer pass-through. The field uses an mlng prefix, but both it and the property are
    ''' Integer.
    ''' </summary>
    Public Property PayStatutoryPayManually() As Integer
        Get
            PayStatutoryPayManually = mlngPayStatutoryPayManually
        End Get
        Set(ByVal Value As Integer)
            mlngPayStatutoryPayManually = Value
        End Set
    End Property

    Public Property BasicPayAdjustment() As Integer
        Get
            BasicPayAdjustment = mlngBasicPayAdjustment
        End Get
        Set(ByVal Value As Integer)
            mlngBasicPayAdjustment = Value
        End Set
    End Property

    Public Property NIApplicableFromPeriod() As Double
        Get
            NIApplicableFromPeriod = mdblNIApplicableFromPeriod
        End Get
        Set(ByVal Value As Double)
            ' CInt rounds the value before it is stored, even though the field is a Double. It
            ' uses banker's rounding, so 2.5 becomes 2, 3.5 becomes 4 and 2.7 becomes 3. A value
            ' outside the Integer range throws an overflow error instead.
            mdblNIApplicableFromPeriod = CInt(Value)
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when every step succeeds. Any failure is re-raised to the caller, not
    ''' returned as False.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim blnResult As Boolean
        Dim lngHeight As Long
        Dim lngWidth As Long
        Dim strHeight As String
        Dim strWidth As String = ""
        strHeight = ""
        ' From here on, any runtime error jumps to ErrorHandler, which re-raises it.
        On Error GoTo ErrorHandler
        ' Cleared first so that Dirty writes triggered while controls are filled during setup are
        ' ignored.
        Populated = False
        Dim strOSVersion As String
        With Me
            .Top = 0
            .Left = 0
            strOSVersion = GetOSVersion()
            ' Val reads only the leading number of the ini text, so "800px" gives 800 and
            ' non-numeric text gives 0. If the key can't be read, the width falls back to 1012.
            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "MainWidth", strWidth) Then
                lngWidth = CLng(Val(strWidth))
            Else
                lngWidth = 1012
            End If
            ' Same rule for the height: Val parses the text, and 654 is used when the key can't be
            ' read.
            If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", "MainHeight", strHeight) Then
                lngHeight = CLng(Val(strHeight))
            Else
                lngHeight = 654
            End If
            ' CInt throws if the ini value is outside the Integer range. That error ends up in
            ' ErrorHandler rather than being clipped to a size.
            .Width = CInt(lngWidth)
            .Height = CInt(lngHeight)
        End With
        DisplayFormIcon(Me)
        ' Every call replaces all these fields with new empty instances, so nothing from an
        ' earlier load is carried over.
        mcolSearchEmployeesForCompanys = New clsEmployeesForCompanys
        mcolClientCodeCompanies = New clsCompanys
        mcolEmployeeAdditions = New clsEmployeeAdditionDeductions
        mcolEmployeeDeductions = New clsEmployeeAdditionDeductions
        mcolEmployeeAEOs = New clsEmployeeAEOs
        mObjPay = New clsPay
        mObjPaySaved = New clsPay
        mcolPayNIs = New clsPayNIs
        mcolPayAdditions = New clsPayAdditionDeductions
        mcolPayDeductions = New clsPayAdditionDeductions
        mcolPayPensionFunds = New clsPayPensionFunds
        mcolPayAEOs = New clsPayAEOs
        ' Unlike its neighbours, benefit-in-kind pay is held in a typed DataTable, not a
        ' collection class.
        mdtPayBenefitInKind = New DORVAVO.Datasets.Standard.dstPayBenefitInKind.tblPayBenefitInKindDataTable
        mcolPayHolidays = New clsPayHolidays
        mcolPayAbsences = New clsPayAbsences
        mcolPaySAPs = New clsPaySAPs
        mcolPaySMPs = New clsPaySMPs
        mcolPaySPPs = New clsPaySPPs
        mcolPaySicks = New clsPaySicks
        mcolPayASPPs = New clsPayASPPs
        mcolPaySharedPLs = New clsPaySharedPLs
        mobjPAYEData = New clsPAYEData
        ' The new recordset is handed to ReturnCompaniesUserCanViewFaster with False, and filled
        ' before PopulateForm and ShowReenrolmentForm run.
        mrstCompanys = New ADODB.Recordset
        ' Cleared to Nothing instead of getting a new instance like the collections above.
        mcolAutoEnrolHistorys = Nothing
        blnResult = ReturnCompaniesUserCanViewFaster(mrstCompanys, False)
        PopulateForm()
        ShowReenrolmentForm()
        ' mblnFirstTime is True only around this one EnableControls(False, False, False) call.
        mblnFirstTime = True
        EnableControls(False, False, False)
        mblnFirstTime = False
        ' The empty Then branch does nothing when there is no current employee. A QPay-mode
        ' employee is also left untouched. Any other employee is replaced by a new clsEmployee
        ' with PKEmployee -1 and LastPayStatus 3, and EnableControls runs again with True as its
        ' first argument.
        If gobjGlobalData.CurrentEmployee Is Nothing Then
        Else
            If Not gobjGlobalData.CurrentEmployee.QPayMode Then
                gobjGlobalData.CurrentEmployee = Nothing
                gobjGlobalData.CurrentEmployee = New clsEmployee
                gobjGlobalData.CurrentEmployee.PKEmployee = -1
                gobjGlobalData.CurrentEmployee.LastPayStatus = 3
                EnableControls(True, False, False)
            End If
        End If
        ' The MDI parent's menus are enabled and built only after this form's controls are set up.
        frmMDI.EnableMenu()
        frmMDI.CreateMenu()
        ' SendToBack changes only the z-order, so any controls overlapping these two buttons are
        ' drawn in front of them.
        cmdQPay.SendToBack()
        cmdCyneTec.SendToBack()
        ' Must come before the Dirty assignment, or the setter would drop it. Even so, Dirty =
        ' False can still mark the assistant record dirty outside QPay mode.
        Populated = True
        Calculated = False
        Dirty = False
        ' Cleared here and at no other point in this partial class.
        mblnTaxRebateDue = False
        ' Reached only when no error was raised, so a True result means every step above ran.
        Initialise = True
        Exit Function
ErrorHandler:
        With Err()
            ' UCase makes the check case-insensitive. Only errors raised from within the NORSAVEL
            ' project get their source relabelled, while errors from other libraries keep their
            ' own source. Number and description are passed on unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
 
End Class
