' Shows the statutory payroll rates for one tax year on a tabbed form and can write two of its
' tabs out as text. On load, ShowRates asks the PAYE engine object for each group of rates in turn
' and copies the results into labels. Later steps never go back to the engine. Tab changes and the
' print path read only what is already on the labels. TaxYear must therefore be set before the
' form loads. The year also decides which NI layout is filled, which statutory text is built and
' whether tab changes do anything.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.UserControl
Imports System.Windows.Forms
Imports System.IO

Partial Friend Class frmTaxRates
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' ShowRates fills the band and rate labels through arrays. Bands use indexes 0 to 3 and rates
	''' use 0 to 4. A label's place in its array, not its name, decides which engine value it shows.
	''' </summary>
	Public WithEvents lblScottishTaxRate4 As System.Windows.Forms.Label
	Public WithEvents Label121 As System.Windows.Forms.Label
	Public WithEvents lblScottishTaxRate3 As System.Windows.Forms.Label
	Public WithEvents Label123 As System.Windows.Forms.Label
	Public WithEvents lblScottishTaxRate2 As System.Windows.Forms.Label
	Public WithEvents Label125 As System.Windows.Forms.Label
	Public WithEvents lblScottishTaxRate1 As System.Windows.Forms.Label
	Public WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Public WithEvents lblRestOfUKTaxBand1 As System.Windows.Forms.Label
	Public WithEvents Label130 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate1 As System.Windows.Forms.Label
	Public WithEvents Label132 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxBand2 As System.Windows.Forms.Label
	Public WithEvents Label135 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate2 As System.Windows.Forms.Label
	Public WithEvents Label137 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxBand3 As System.Windows.Forms.Label
	Public WithEvents Label139 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate3 As System.Windows.Forms.Label
	Public WithEvents Label141 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxBand4 As System.Windows.Forms.Label
	Public WithEvents Label144 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate4 As System.Windows.Forms.Label
	Public WithEvents Label146 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate5 As System.Windows.Forms.Label
	Public WithEvents Label148 As System.Windows.Forms.Label
	Public WithEvents Label149 As System.Windows.Forms.Label
	Public WithEvents Label150 As System.Windows.Forms.Label
	Public WithEvents Label151 As System.Windows.Forms.Label
	Public WithEvents Label152 As System.Windows.Forms.Label
	Public WithEvents Label153 As System.Windows.Forms.Label

    ''' <summary>
    ''' Backs onto mlngTaxYear. ShowRates passes it to the engine, and its value also gates several
    ''' steps: before 2003 tab changes return early, from 2011 the statutory text uses the newer
    ''' layout, and from 2016 the newer NI tables are filled.
    ''' </summary>
    Public Property TaxYear() As Integer
        Get
            TaxYear = mlngTaxYear
        End Get
        Set(ByVal Value As Integer)
            mlngTaxYear = Value
        End Set
    End Property


    ''' <summary>
    ''' Read only when the selected tab changes, where a True value keeps the print button hidden on
    ''' every tab.
    ''' </summary>
    Public Property CyneTecPro() As Boolean
        Get
            CyneTecPro = mblnCyneTecPro
        End Get
        Set(ByVal Value As Boolean)
            mblnCyneTecPro = Value
        End Set
    End Property

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' PrintRate only builds text for tabs 6 and 7. Any other index still writes a file, which
    ''' holds just a line break. Errors stop here and are shown to the user instead of being raised
    ''' further.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click


        On Error GoTo ErrorHandler

        PrintRate(tabRates.SelectedIndex)

        Exit Sub

ErrorHandler:
        With Err
            ' A generic project-level source is replaced with this handler's name, so the message
            ' shows where the failure surfaced. A more specific source set deeper in the call
            ' chain is kept.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.cmdPrint_Click"
            DisplayErrorMessage(Err)
        End With


    End Sub
    ''' <summary>
    ''' Empty handler, so key presses on the form do nothing extra.
    ''' </summary>
    Private Sub frmTaxRates_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Private Sub frmTaxRates_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' ShowRates re-raises its errors, so a failing engine call is reported by this handler.
        ' Labels filled before the failure keep their values, and the form still opens.
        On Error GoTo ErrorHandler


        ShowRates()
        ' The print button starts hidden. It only appears after a SelectedIndexChanged event lands
        ' on tab 6 or 7, so it stays hidden if the form opens on one of those tabs.
        cmdPrint.Visible = False
        Exit Sub

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.Form_Load"
            DisplayErrorMessage(Err)
        End With

    End Sub
    ''' <summary>
    ''' Fills every tab with the tax year's rates, as the PAYE engine holds them: tax bands and
    ''' rates, NI tables, SSP, the maternity, paternity, adoption and shared parental pay rates,
    ''' minimum wage, student loan and workplace pension thresholds. The engine's rates-only
    ''' request (PAYErr 32767) is used for tax, NI and student loan, so no pay is calculated.
    ''' </summary>
    Private Sub ShowRates()

        On Error GoTo ErrorHandler

        ' A fresh engine object is used for every call, so no setting from an earlier request
        ' carries over between form loads.
        Dim objPAYE As New BELDAVO.PAYEX
        Dim intIndex As Integer

        objPAYE.TaxYear = TaxYear

        ' Tax bands and rates, Scottish and rest of UK
        objPAYE.PAYErr = 32767
        objPAYE.Tax()
        ' Setting PAYErr to 32767 before the call asks for rates only. Any other value left
        ' afterwards is turned into an error with the engine's description, which jumps to the
        ' handler below and stops the rest of the filling.
        If objPAYE.PAYErr <> 0 Then Err.Raise(vbObjectError + 1, "frmTaxRates.ShowRates", "Error " & objPAYE.PAYErr & " - " & GetPAYEDLLErrorDescription(objPAYE.PAYErr) & " occurred in PAYE DLL")
        Dim lblTaxBands() As System.Windows.Forms.Label = {lblRestOfUKTaxBand1, lblRestOfUKTaxBand2, lblRestOfUKTaxBand3, lblRestOfUKTaxBand4}
        Dim lblTaxRates() As System.Windows.Forms.Label = {lblRestOfUKTaxRate1, lblRestOfUKTaxRate2, lblRestOfUKTaxRate3, lblRestOfUKTaxRate4, lblRestOfUKTaxRate5}
        Dim lblSTaxBands() As System.Windows.Forms.Label = {lblScottishTaxBand1, lblScottishTaxBand2, lblScottishTaxBand3, lblScottishTaxBand4}
        Dim lblSTaxRates() As System.Windows.Forms.Label = {lblScottishTaxRate1, lblScottishTaxRate2, lblScottishTaxRate3, lblScottishTaxRate4, lblScottishTaxRate5}
        ' Four band limits are read against five rates, so the rate loop runs one step further
        ' than the band loop. Both Scottish and rest-of-UK values come from the same Tax request.
        For intIndex = 0 To 3
            lblTaxBands(intIndex).Text = CStr(objPAYE.TaxBand(intIndex))
            lblSTaxBands(intIndex).Text = CStr(objPAYE.STaxBand(intIndex))
        Next intIndex
        For intIndex = 0 To 4
            lblTaxRates(intIndex).Text = CStr(objPAYE.TaxRate(intIndex))
            lblSTaxRates(intIndex).Text = CStr(objPAYE.STaxRate(intIndex))
        Next intIndex
        lblSubcontractorNetRate.Text = CStr(objPAYE.SCRate)
        lblSubcontractorHigherRate.Text = CStr(objPAYE.SCIRate)
        lblEmergencyTaxCode.Text = objPAYE.EmergencyTaxCode
        lblBasicRatePointer.Text = CStr(objPAYE.Gpointer)
        lblOverridingRegulatoryLimit.Text = CStr(objPAYE.MaxRate)
        lblTaxRebateLimit.Text = CStr(objPAYE.RebLimit)

        ' NI bands and rates
        objPAYE.PAYErr = 32767
        objPAYE.NIC()
        If objPAYE.PAYErr <> 0 Then Err.Raise(vbObjectError + 1, "frmTaxRates.ShowRates", "Error " & objPAYE.PAYErr & " - " & GetPAYEDLLErrorDescription(objPAYE.PAYErr) & " occurred in PAYE DLL")
        ' A tax year of 2016 or later fills the newer NI table layout, and earlier years fill the
        ' older one. PopulateCOSRS runs in both cases.
        If TaxYear >= 2016 Then
            PopulateStdNI2016Onwards(objPAYE)
        Else
            PopulateStdNI(objPAYE)
        End If
        PopulateCOSRS(objPAYE)

        ' SSP
        objPAYE.SSPRATES()
        lblPIWLinkDays.Text = CStr(objPAYE.SSPPIWLinkDays)
        lblWaitingDays.Text = CStr(objPAYE.SSPWaitingDays)
        lblMaxWeeksSSP.Text = CStr(objPAYE.SSPMaxWeeksSSPPayable)
        ' Money values go through ToString("0.00"), so a rate of 94 displays as "94.00". Values
        ' passed through CStr keep the engine's own form, for example 12.5 stays "12.5".
        lblSSPThreshold.Text = objPAYE.SSPEarnThresh.ToString("0.00")
        lblSSPRate.Text = objPAYE.SSPWklyRate.ToString("0.00")
        lblSSPReclaim.Text = CStr(objPAYE.SSPReclaimRate)
        lblSSPRBurse.Text = CStr(objPAYE.SSPReimburseThresh)

        ' Maternity, paternity, additional paternity, adoption and shared parental pay
        objPAYE.SMPRATES()
        lblSMPPrior.Text = CStr(objPAYE.SMPPriorWeeksofEmployment)
        lblSMPMaxHigher.Text = CStr(objPAYE.SMPWeeksatHigherRate)
        lblSMPStd.Text = CStr(objPAYE.SMPWeeksatStandardRate)
        lblSMPMaxWksatStdRateAfterDate.Text = CStr(objPAYE.SMPWeeksatStandardRate2)
        lblSMPKITDays.Text = CStr(objPAYE.SMPMaxKITDays)
        lblSMPLower.Text = objPAYE.SMPLower.ToString("0.00")
        lblSMPHigher.Text = CStr(objPAYE.SMPHigher)
        lblSERClaim.Text = CStr(objPAYE.SMPSERReclaim)
        lblSERComp.Text = CStr(objPAYE.SMPSERNIComp)
        lblNoSERClaim.Text = CStr(objPAYE.SMPNoSERReclaim)
        lblNoSERComp.Text = CStr(objPAYE.SMPNoSERNIComp)

        objPAYE.SPPRATES()
        lblSPPPrior.Text = CStr(objPAYE.SPPPriorWeeksofEmployment)
        lblSPPStd.Text = CStr(objPAYE.SPPWeeksatStandardRate)
        lblSPPKITDays.Text = CStr(objPAYE.SPPMaxKITDays)
        lblSPPLower.Text = objPAYE.SPPLower.ToString("0.00")
        lblSPPHigher.Text = CStr(objPAYE.SPPHigher)

        objPAYE.SPPARATES()
        lblSPPAPrior.Text = CStr(objPAYE.SPPAPriorWeeksofEmployment)
        lblSPPAStd.Text = CStr(objPAYE.SPPAWeeksatStandardRate)
        lblSPPAKITDays.Text = CStr(objPAYE.SPPAMaxKITDays)
        lblSPPALower.Text = objPAYE.SPPALower.ToString("0.00")
        lblSPPAHigher.Text = CStr(objPAYE.SPPAHigher)

        objPAYE.SAPRATES()
        lblSAPPrior.Text = CStr(objPAYE.SAPPriorWeeksofEmployment)
        lblSAPMaxHigher.Text = CStr(objPAYE.SAPWeeksatHigherRate)
        lblSAPStd.Text = CStr(objPAYE.SAPWeeksatStandardRate)
        lblSAPMaxWksatStdRateAfterDate.Text = CStr(objPAYE.SAPWeeksatStandardRate2)
        lblSAPKITDays.Text = CStr(objPAYE.SAPMaxKITDays)
        lblSAPLower.Text = objPAYE.SAPLower.ToString("0.00")
        lblSAPHigher.Text = CStr(objPAYE.SAPHigher)

        objPAYE.SharedParentalPayRates()
        lblShPPPrior.Text = CStr(objPAYE.SharedParentalPayPriorWeeksofEmployment)
        lblShPPStd.Text = CStr(objPAYE.SharedParentalPayWeeksatStandardRate)
        lblShPPSplitDays.Text = CStr(objPAYE.SharedParentalPayMaxSplitDays)
        lblShPPLower.Text = objPAYE.SharedParentalPayLower.ToString("0.00")
        lblShPPHigher.Text = CStr(objPAYE.SharedParentalPayHigher)

        ' National minimum and living wage
        objPAYE.NMWRATES()
        lblNMWAge25andOlder.Text = objPAYE.NMWAge25andOlder.ToString("0.00")
        lblNMWAge21to24.Text = objPAYE.NMWAge21to24.ToString("0.00")
        lblNMWAge18to20.Text = objPAYE.NMWAge18to20.ToString("0.00")
        lblNMWAgeUnder18.Text = objPAYE.NMWAgeUnder18.ToString("0.00")
        lblNMWAgeApprentice.Text = objPAYE.NMWAgeApprentice.ToString("0.00")
        lblNLW30Sept.Text = objPAYE.NLWPreOct.ToString("0.00")
        lblNLW1Oct.Text = objPAYE.NLWPostOct.ToString("0.00")
        lblNMWApprenticePreOct.Text = objPAYE.NMWApprenticePreOct.ToString("0.00")
        lblNMWApprenticePostOct.Text = objPAYE.NMWApprenticePostOct.ToString("0.00")

        ' Student loan thresholds and rates (a monthly rates-only request)
        objPAYE.PayFreq = "M"
        objPAYE.PayWks = 1
        objPAYE.SLoanInd = 1
        objPAYE.PAYErr = 32767
        objPAYE.SLoan()
        lblSLoanAnnualThreshPlan1.Text = objPAYE.SLoanAnnualThreshPlan1.ToString("0.00")
        lblSLoanRecoveryRatePlan1.Text = CStr(objPAYE.SLoanRecoveryRatePlan1)
        lblSLoanAnnualThreshPlan2.Text = objPAYE.SLoanAnnualThreshPlan2.ToString("0.00")
        lblSLoanRecoveryRatePlan2.Text = CStr(objPAYE.SLoanRecoveryRatePlan2)

        ' Workplace pension qualifying earnings and auto enrolment trigger
        objPAYE.WorkplacePensions()
        lblWPenQELETAnnual.Text = CStr(objPAYE.WorkplacePensionQualEarnLETAnnually)
        lblWPenQELETWeekly.Text = CStr(objPAYE.WorkplacePensionQualEarnLETWeekly)
        lblWPenQELETMonthly.Text = CStr(objPAYE.WorkplacePensionQualEarnLETMonthly)
        lblWPenQELET2Weekly.Text = CStr(objPAYE.WorkplacePensionQualEarnLET2Weekly)
        lblWPenQELET4Weekly.Text = CStr(objPAYE.WorkplacePensionQualEarnLET4Weekly)
        lblWPenQELETQuarterly.Text = CStr(objPAYE.WorkplacePensionQualEarnLETQuarterly)
        lblWPenQELETBiannual.Text = CStr(objPAYE.WorkplacePensionQualEarnLETBiannually)
        lblWPenQEUETAnnual.Text = CStr(objPAYE.WorkplacePensionQualEarnUETAnnually)
        lblWPenQEUETWeekly.Text = CStr(objPAYE.WorkplacePensionQualEarnUETWeekly)
        lblWPenQEUETMonthly.Text = CStr(objPAYE.WorkplacePensionQualEarnUETMonthly)
        lblWPenQEUET2Weekly.Text = CStr(objPAYE.WorkplacePensionQualEarnUET2Weekly)
        lblWPenQEUET4Weekly.Text = CStr(objPAYE.WorkplacePensionQualEarnUET4Weekly)
        lblWPenQEUETQuarterly.Text = CStr(objPAYE.WorkplacePensionQualEarnUETQuarterly)
        lblWPenQEUETBiannual.Text = CStr(objPAYE.WorkplacePensionQualEarnUETBiannually)
        lblWPenAutoEnroleTrigAnnual.Text = CStr(objPAYE.WorkplacePensionAutoEnroleTriggerAnnually)
        lblWPenAutoEnroleTrigWeekly.Text = CStr(objPAYE.WorkplacePensionAutoEnroleTriggerWeekly)
        lblWPenAutoEnroleTrigMonthly.Text = CStr(objPAYE.WorkplacePensionAutoEnroleTriggerMonthly)
        lblWPenAutoEnroleTrig2Weekly.Text = CStr(objPAYE.WorkplacePensionAutoEnroleTrigger2Weekly)
        lblWPenAutoEnroleTrig4Weekly.Text = CStr(objPAYE.WorkplacePensionAutoEnroleTrigger4Weekly)
        lblWPenAutoEnroleTrigQuarterly.Text = CStr(objPAYE.WorkplacePensionAutoEnroleTriggerQuarterly)
        lblWPenAutoEnroleTrigBiannual.Text = CStr(objPAYE.WorkplacePensionAutoEnroleTriggerBiannually)

        Exit Sub

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.ShowRates"
            ' The error is re-raised rather than shown, so the caller decides how to report it.
            ' The source has been renamed here first if it was the generic one.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub tabRates_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabRates.SelectedIndexChanged
        ' Initialised once, on the first tab change, to the tab selected at that moment. After
        ' that it is only reassigned in the error handler.
        Static intRatesIndex As Short = tabRates.SelectedIndex

        On Error GoTo ErrorHandler


        Dim lngCountABC As Integer
        Dim blnABCVisible As Boolean

        ' Before 2003 the handler exits at once, so the lettered labels keep their designer state
        ' and the print button stays hidden as Load left it.
        If TaxYear < 2003 Then
            Exit Sub
        End If
        ' Tabs 5 to 8 hide the lettered labels and every other tab shows them. Cases 3 and 4 end
        ' up the same as the default.
        Select Case tabRates.SelectedIndex
            Case 5, 6, 7, 8
                blnABCVisible = False
            Case 3, 4
                blnABCVisible = True
            Case Else
                blnABCVisible = True
        End Select

        ' Sixteen labels from each of the two lettered arrays, indexes 0 to 15, are switched
        ' together, so both arrays need at least sixteen entries.
        For lngCountABC = 0 To 15
            lblABC2(lngCountABC).Visible = blnABCVisible
            lblABC1(lngCountABC).Visible = blnABCVisible
        Next lngCountABC


        ' The print button is offered only on the two tabs that PrintRate can build text for, and
        ' never when CyneTecPro is set.
        If tabRates.SelectedIndex = 6 Or tabRates.SelectedIndex = 7 Then
            If CyneTecPro Then
                cmdPrint.Visible = False
            Else
                cmdPrint.Visible = True
            End If
        Else
            cmdPrint.Visible = False

        End If

        Exit Sub

ErrorHandler:
        With Err
            ' Errors here are shown instead of re-raised, because this is an event handler with no
            ' caller to pass them to.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.Form_Load"
            DisplayErrorMessage(Err)
        End With
        intRatesIndex = tabRates.SelectedIndex


    End Sub


    ''' <summary>
    ''' Builds the text for the given tab and writes it to a file in the application folder. The
    ''' StreamWriter replaces any earlier copy. The file is then opened in Notepad. Window style 3
    ''' in Shell opens it maximized and focused. Returns True once Notepad is launched, and any
    ''' failure is re-raised to the click handler.
    ''' </summary>
    Public Function PrintRate(ByVal vlngTabIndex As Integer) As Boolean

        On Error GoTo ErrorHandler
        Dim strTxtString As String

        Dim Msgstring1 As String
        Dim sh As Double

        ' Starting from an empty string means an index other than 6 or 7 still produces a valid,
        ' empty file instead of failing.
        strTxtString = ""
        If vlngTabIndex = 6 Then
            BuildSSPRates(strTxtString)

        ElseIf vlngTabIndex = 7 Then
            BuildStatutoryRates(strTxtString)
        End If

        Dim stream1 As StreamWriter = New StreamWriter(My.Application.Info.DirectoryPath & "\Statutory Rates .txt")
        stream1.WriteLine(strTxtString)
        stream1.Close()

        Msgstring1 = "Notepad.exe " & My.Application.Info.DirectoryPath & "\Statutory Rates .txt"
        sh = Shell(Msgstring1, 3)

        PrintRate = True
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.PrintRate"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Rebuilds the SSP text from the label captions, not from the engine, so it only shows real
    ''' values after ShowRates has filled the form. The ByRef string is replaced, not appended to.
    ''' The reclaim rate is listed after the reimbursement threshold, which is the reverse of the
    ''' order in ShowRates.
    ''' </summary>
    Public Function BuildSSPRates(ByRef rstrTxtString As String) As Boolean
        On Error GoTo ErrorHandler



        rstrTxtString = "PIW Link Days : " & lblPIWLinkDays.Text _
        & vbNewLine & "Waiting Days : " & lblWaitingDays.Text _
        & vbNewLine & "Maximum weeks SSP Payable : " & lblMaxWeeksSSP.Text _
        & vbNewLine & "Average Weekly Earnings Threshold : " & lblSSPThreshold.Text _
        & vbNewLine & "Weekly SSP Rate at and above the Threshold : " & lblSSPRate.Text _
        & vbNewLine & "Reimbursement Threshold as a %age of total NICs, excluding Class 1A  : " & lblSSPRBurse.Text _
        & vbNewLine & "Reclaimable Rate as a %age of SSP value above the Reimbursement Threshold  : " & lblSSPReclaim.Text


        BuildSSPRates = True
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.BuildSSPRates"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Builds the maternity, paternity and adoption text from label captions and replaces the ByRef
    ''' string. From 2011 the paternity rows are labelled OSPP and ASPP and a KIT days section is
    ''' added. For 2010 the same rows read SPP and SPPA and there are no KIT lines. The shared
    ''' parental values and the standard-rate-after-date weeks are not part of either layout.
    ''' </summary>
    Public Function BuildStatutoryRates(ByRef rstrTxtString As String) As Boolean
        On Error GoTo ErrorHandler




        If TaxYear >= 2011 Then
            rstrTxtString = "Prior Weeks of Employment " _
            & vbNewLine & "SMP  : " & lblSMPPrior.Text _
            & vbNewLine & "OSPP  : " & lblSPPPrior.Text _
            & vbNewLine & "ASPP  : " & lblSPPAPrior.Text _
            & vbNewLine & "SAP  : " & lblSAPPrior.Text _
            & vbNewLine & "Max weeks at higher rate " _
            & vbNewLine & "SMP  : " & lblSMPMaxHigher.Text _
            & vbNewLine & "Max weeks at standard  rate " _
            & vbNewLine & "SMP  : " & lblSMPStd.Text _
            & vbNewLine & "OSPP  : " & lblSPPStd.Text _
            & vbNewLine & "ASPP  : " & lblSPPAStd.Text _
            & vbNewLine & "SAP  : " & lblSAPStd.Text _
            & vbNewLine & "Maximum KIT days " _
            & vbNewLine & "SMP  : " & lblSMPKITDays.Text _
            & vbNewLine & "OSPP  : " & lblSPPKITDays.Text _
            & vbNewLine & "ASPP  : " & lblSPPAKITDays.Text _
            & vbNewLine & "SAP  : " & lblSAPKITDays.Text _
            & vbNewLine & "Upper (1st 6 weeks) as %age of average weekly earnings " _
            & vbNewLine & "SMP  : " & lblSMPHigher.Text _
            & vbNewLine & "OSPP  : " & lblSPPHigher.Text _
            & vbNewLine & "ASPP  : " & lblSPPAHigher.Text _
            & vbNewLine & "SAP  : " & lblSAPHigher.Text _
            & vbNewLine & "Standard Rate (after 6 weeks) per week " _
            & vbNewLine & "SMP  : " & lblSMPLower.Text _
            & vbNewLine & "OSPP  : " & lblSPPLower.Text _
            & vbNewLine & "ASPP  : " & lblSPPALower.Text _
            & vbNewLine & "SAP  : " & lblSAPLower.Text _
            & vbNewLine

            ' The SER block is the same in both branches. It is appended after the trailing line
            ' break above, so it starts on a new line.
            rstrTxtString = rstrTxtString & "If SER applies ... " _
            & vbNewLine & "SMP Reclaimable  : " & lblSERClaim.Text _
            & vbNewLine & "NIC Compensation  : " & lblSERComp.Text _
             & vbNewLine & "If SER does NOT apply ... " _
            & vbNewLine & "SMP Reclaimable  : " & lblNoSERClaim.Text _
            & vbNewLine & "NIC Compensation  : " & lblNoSERComp.Text
        Else
            rstrTxtString = "Prior Weeks of Employment " _
            & vbNewLine & "SMP  : " & lblSMPPrior.Text _
            & vbNewLine & "SPP  : " & lblSPPPrior.Text _
            & vbNewLine & "SPPA  : " & lblSPPAPrior.Text _
            & vbNewLine & "SAP  : " & lblSAPPrior.Text _
            & vbNewLine & "Max weeks at higher rate " _
            & vbNewLine & "SMP  : " & lblSMPMaxHigher.Text _
            & vbNewLine & "Max weeks at standard  rate " _
            & vbNewLine & "SMP  : " & lblSMPStd.Text _
            & vbNewLine & "SPP  : " & lblSPPStd.Text _
            & vbNewLine & "SPPA  : " & lblSPPAStd.Text _
            & vbNewLine & "SAP  : " & lblSAPStd.Text _
            & vbNewLine & "Upper (1st 6 weeks) as %age of average weekly earnings " _
            & vbNewLine & "SMP  : " & lblSMPHigher.Text _
            & vbNewLine & "SPP  : " & lblSPPHigher.Text _
            & vbNewLine & "SPPA  : " & lblSPPAHigher.Text _
            & vbNewLine & "SAP  : " & lblSAPHigher.Text _
            & vbNewLine & "Standard Rate (after 6 weeks) per week " _
            & vbNewLine & "SMP  : " & lblSMPLower.Text _
            & vbNewLine & "SPP  : " & lblSPPLower.Text _
            & vbNewLine & "SPPA  : " & lblSPPALower.Text _
            & vbNewLine & "SAP  : " & lblSAPLower.Text _
            & vbNewLine

            rstrTxtString = rstrTxtString & "If SER applies ... " _
            & vbNewLine & "SMP Reclaimable  : " & lblSERClaim.Text _
            & vbNewLine & "NIC Compensation  : " & lblSERComp.Text _
             & vbNewLine & "If SER does NOT apply ... " _
            & vbNewLine & "SMP Reclaimable  : " & lblNoSERClaim.Text _
            & vbNewLine & "NIC Compensation  : " & lblNoSERComp.Text
        End If

        BuildStatutoryRates = True
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.BuildStatutoryRates"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Empty click handler, so clicking this label has no effect.
    ''' </summary>
    Private Sub _lblNMW30Sept_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblNMW30Sept_0.Click


    End Sub

    ''' <summary>
    ''' Empty click handler for the tab page, so clicking the page itself does nothing.
    ''' </summary>
    Private Sub _tabRates_TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tabRates_TabPage2.Click

    End Sub
End Class
