' Shows a read-only breakdown of one payroll calculation for the current employee: gross pay,
' pension and other deductions, tax and NI. Load calls Initialise, which sets the caption from
' global company and employee data, fills the boxes through PopulateForm, then styles them through
' EnableControls. Gross pay and deductions are read from the PAYEDATA of the open form named
' "frmMain", so that form must already be open. Each procedure traps its own errors, puts its name
' in Source only if Source still reads "NORSAVEL", and re-raises, so the Load handler shows one
' message naming the innermost failing procedure.
Option Strict Off
Option Explicit On
Imports VELRERIX

Partial Friend Class frmMoreInfo
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' _txtBandTaxRate_3 and _txtTaxPaid_3 are a fourth tax-band pair held as separate fields;
	''' EnableControls styles bands 0 to 2 through the txtBandTaxRate and txtTaxPaid arrays and this
	''' pair on its own.
	''' </summary>
	Public WithEvents _txtBandTaxRate_3 As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents _txtTaxPaid_3 As System.Windows.Forms.TextBox
	Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents txtAEAVCPensionablePay As System.Windows.Forms.TextBox
	Public WithEvents txtAEAVCEmployeePension As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents txtAEErPensionablePay As System.Windows.Forms.TextBox
	Public WithEvents txtAEPensionablePay As System.Windows.Forms.TextBox
	Public WithEvents txtAEEmployeePension As System.Windows.Forms.TextBox
	Public WithEvents txtAEEmployerPension As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents cmdClose As System.Windows.Forms.Button
	''' <summary>
	''' The controls ending in _13 form row 13 of the NI rows, which sits outside the txtBFNI and
	''' txtCFNI arrays that EnableControls walks from 0 to 12.
	''' </summary>
	Public WithEvents _txtCFNI_13 As System.Windows.Forms.TextBox
	Public WithEvents _txtThisPeriod_13 As System.Windows.Forms.TextBox
	Public WithEvents _lblNicFormLabel_13 As System.Windows.Forms.Label
	Public WithEvents _txtBFNI_13 As System.Windows.Forms.TextBox
	Public WithEvents txtTaxableBenefitsTD As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
#End Region

	''' <summary>
	''' Plain wrapper over mobjAdditionalPayNI: the getter returns the reference last given to the
	''' setter.
	''' </summary>
	Public Property AdditionalPayNI() As VELRERIX.clsPayNI
		Get
			AdditionalPayNI = mobjAdditionalPayNI
		End Get
		Set(ByVal Value As VELRERIX.clsPayNI)
			mobjAdditionalPayNI = Value
		End Set
	End Property

	''' <summary>
	''' F1 opens help for this form; every other key is left alone.
	''' </summary>
	Private Sub frmMoreInfo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub

	''' <summary>
	''' Top of the error chain: the procedures below re-raise, and this handler shows the message
	''' instead of passing it on. The Source is rewritten only while it still reads "NORSAVEL" (in
	''' any case), so the name of the innermost procedure that failed is kept.
	''' </summary>
	Private Sub frmMoreInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrLabel

		Initialise()

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.Form_Load"
            End If

            ' The error is shown here instead of being raised again, so any boxes filled before
            ' the failure keep their values.
            Call DisplayErrorMessage(Err())
        End With

	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Me.Close()
	End Sub

	''' <summary>
	''' Runs PopulateForm before EnableControls, so values are in place before the boxes are
	''' coloured. On failure it tags Source with its name only if an inner procedure has not already
	''' done so, then re-raises to the Load handler.
	''' </summary>
	Private Function Initialise() As Boolean
		On Error GoTo ErrLabel

		Call DisplayFormIcon(Me)

		With gobjGlobalData.CurrentEmployee
			' The caption joins company name, staff number, forenames and surname with single
			' spaces; staff number 1001 gives "Details of Calculation Results - <company> 1001
			' <forenames> <surname>".
			Me.Text = "Details of Calculation Results - " & gobjGlobalData.CurrentCompany.CompanyName & " " & .StaffNo & " " & .Forenames & " " & .Surname
		End With

		Call Me.PopulateForm()
		Call Me.EnableControls()

        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.Initialise"
            End If

            Call .Raise(Err().Number, .Source, Err().Description)
        End With


	End Function

	''' <summary>
	''' Fills gross pay, then deductions, then tax, and only after that picks the year string that
	''' the three NI steps share.
	''' </summary>
	Private Sub PopulateForm()
		On Error GoTo ErrLabel

		Dim strTaxMonth As String

		Call Me.PopulateGrossPay()
		Call Me.PopulateDeductions()
		Call Me.PopulateTax()

		'get data for Taxyear and Taxmonth
		If gobjGlobalData.CurrentUser.QPayMode = True Then
			strTaxMonth = gobjGlobalData.TaxYear
		Else
			strTaxMonth = frmMDI.cboTaxYear.Text
		End If


		' ShowNIControls gets the same year string before the brought-forward and carried-forward
		' NI figures are filled.
		Call Me.ShowNIControls(strTaxMonth)
		Call Me.PopulateBFNI(strTaxMonth)
		Call Me.PopulateCFNI(strTaxMonth)

		'SetFocus on multipage controlTab
		tabMoreInfo.SelectedIndex = 0

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.PopulateForm"
            End If

            Call .Raise(Err().Number, .Source, Err().Description)
        End With


	End Sub

	''' <summary>
	''' Finds frmMain by name in Application.OpenForms. If that form is not open, Item returns
	''' Nothing, reading PAYEDATA then fails, and the error is re-raised with this procedure's name.
	''' </summary>
	Private Sub PopulateGrossPay()
		On Error GoTo ErrLabel

		Dim objMainForm As Object
		Dim FormCollection As System.Windows.Forms.FormCollection
		Dim objmain As frmMain

		Dim objPAYEDATA As clsPAYEData

		FormCollection = System.Windows.Forms.Application.OpenForms
		objmain = FormCollection.Item("frmMain")

		objPAYEDATA = objmain.PAYEDATA

		' Each figure goes through FormatString with mstr_CURRENCY_FORMAT. The four additions
		' boxes take the four combinations of the taxable and NI-able flags named in the PAYEDATA
		' properties, followed by the totals used for tax and for NIC.
		Me.txtBasicPay.Text = FormatString(objPAYEDATA.BasicPay, mstr_CURRENCY_FORMAT)
		Me.txtGrossTaxNi.Text = FormatString(objPAYEDATA.AdditionsTaxableYesNICableYes, mstr_CURRENCY_FORMAT)
		Me.txtGrossTaxNoNIC.Text = FormatString(objPAYEDATA.AdditionsTaxableYesNICableNo, mstr_CURRENCY_FORMAT)
		Me.txtGrossNoTaxNIC.Text = FormatString(objPAYEDATA.AdditionsTaxableNoNICableYes, mstr_CURRENCY_FORMAT)
		Me.txtGrossNoTaxNoNIC.Text = FormatString(objPAYEDATA.AdditionsTaxableNoNICableNo, mstr_CURRENCY_FORMAT)
		Me.txtGrossforTax.Text = FormatString(objPAYEDATA.GrossForTax, mstr_CURRENCY_FORMAT)
		Me.txtGrossForNIC.Text = FormatString(objPAYEDATA.GrossForNic, mstr_CURRENCY_FORMAT)

		' This only clears the local reference; the PAYEDATA object stays with frmMain.
		objPAYEDATA = Nothing
		objMainForm = Nothing

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.PopulateGrossPay"
            End If

            Call .Raise(Err().Number, .Source, Err().Description)
        End With


	End Sub

	''' <summary>
	''' Sets no Enabled state. It only passes each box to ShowControlColourTextBox with the display
	''' control type, which gives the form its read-only look.
	''' </summary>
	Private Sub EnableControls()
		On Error GoTo ErrLabel

		Dim j As Integer
		Dim i As Integer

		Call ShowControlColourTextBox(txtBasicPay, qgControlTypeEnum.qgControlTypedisplay)

		Call ShowControlColourTextBox(txtGrossTaxNi, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtGrossTaxNoNIC, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtGrossNoTaxNIC, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtGrossNoTaxNoNIC, qgControlTypeEnum.qgControlTypedisplay)

		Call ShowControlColourTextBox(txtGrossforTax, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtGrossForNIC, qgControlTypeEnum.qgControlTypedisplay)


		Call ShowControlColourTextBox(txtPensionablePay, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtEmpoyeePension1, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtEmployeePension2, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtEmployerPension1, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtEmployerPension2, qgControlTypeEnum.qgControlTypedisplay)

		Call ShowControlColourTextBox(txtEmployeeNIRebate, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtEmployerNIRebate, qgControlTypeEnum.qgControlTypedisplay)

		Call ShowControlColourTextBox(txtStudentLoan, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtOtherDeductions, qgControlTypeEnum.qgControlTypedisplay)

		Call ShowControlColourTextBox(txtCFPayTD, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtFreePayTD, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtAdditionalPayTD, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtTaxablePayTD, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtTaxDueTD, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtKCodeRegLimit, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtTaxThisPeriod, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtKCodeTaxUnpaid, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(txtCFTaxPaid, qgControlTypeEnum.qgControlTypedisplay)

		' Bands 0 to 2 are array elements; band 3 is coloured on its own just after the loop.
		For i = 0 To 2
			Call ShowControlColourTextBox(txtBandTaxRate(i), qgControlTypeEnum.qgControlTypedisplay)
			Call ShowControlColourTextBox(txtTaxPaid(i), qgControlTypeEnum.qgControlTypedisplay)
		Next i
		Call ShowControlColourTextBox(_txtBandTaxRate_3, qgControlTypeEnum.qgControlTypedisplay)
		Call ShowControlColourTextBox(_txtTaxPaid_3, qgControlTypeEnum.qgControlTypedisplay)

		'BFNI and CFNI

		For j = 0 To 12
			' Brought-forward boxes use the same split as the carried-forward ones below: array
			' indexes 0 to 12 in this loop, and box 13 just after it.
			Call ShowControlColourTextBox(txtBFNI(j), qgControlTypeEnum.qgControlTypedisplay)
		Next

		Call ShowControlColourTextBox(_txtBFNI_13, qgControlTypeEnum.qgControlTypedisplay)

		' Carried-forward boxes 0 to 12 are styled in the loop, and box 13 on its own.
		For j = 0 To 12
			Call ShowControlColourTextBox(txtCFNI(j), qgControlTypeEnum.qgControlTypedisplay)
		Next

		Call ShowControlColourTextBox(_txtCFNI_13, qgControlTypeEnum.qgControlTypedisplay)

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.EnableControls"
            End If

            Call .Raise(Err().Number, .Source, Err().Description)
        End With




	End Sub

	''' <summary>
	''' Uses the same frmMain lookup as PopulateGrossPay and fails the same way when that form is
	''' not open, but reports its own name in Source.
	''' </summary>
	Private Sub PopulateDeductions()
		On Error GoTo ErrLabel

		Dim objMainForm As Object
		Dim FormCollection As System.Windows.Forms.FormCollection
		Dim objmain As frmMain

		Dim objPAYEDATA As clsPAYEData

		FormCollection = System.Windows.Forms.Application.OpenForms
		objmain = FormCollection.Item("frmMain")

		objPAYEDATA = objmain.PAYEDATA

		'Pension Deductions
		Me.txtPensionablePay.Text = FormatString(objPAYEDATA.PensionablePay, mstr_CURRENCY_FORMAT)
		Me.txtPensionablePay2.Text = FormatString(objPAYEDATA.PensionablePay2, mstr_CURRENCY_FORMAT)
		Me.txtErPensionablePay1.Text = FormatString(objPAYEDATA.ErPensionablePay, mstr_CURRENCY_FORMAT)
		Me.txtErPensionablePay2.Text = FormatString(objPAYEDATA.ErPensionablePay2, mstr_CURRENCY_FORMAT)
		Me.txtEmpoyeePension1.Text = FormatString(objPAYEDATA.EmployeePension1, mstr_CURRENCY_FORMAT)
		Me.txtEmployeePension2.Text = FormatString(objPAYEDATA.EmployeePension2, mstr_CURRENCY_FORMAT)
		Me.txtEmployerPension1.Text = FormatString(objPAYEDATA.EmployerPension1, mstr_CURRENCY_FORMAT)
		Me.txtEmployerPension2.Text = FormatString(objPAYEDATA.EmployerPension2, mstr_CURRENCY_FORMAT)

		'05/12/2013
		Me.txtAEPensionablePay.Text = FormatString(objPAYEDATA.PensionablePay3, mstr_CURRENCY_FORMAT)
		' The third set of pension figures fills the txtAE boxes: pensionable pay and contribution
		' on the employee side, then on the employer side.
		Me.txtAEEmployeePension.Text = FormatString(objPAYEDATA.EmployeePension3, mstr_CURRENCY_FORMAT)

		Me.txtAEErPensionablePay.Text = FormatString(objPAYEDATA.ErPensionablePay3, mstr_CURRENCY_FORMAT)
		Me.txtAEEmployerPension.Text = FormatString(objPAYEDATA.EmployerPension3, mstr_CURRENCY_FORMAT)

		'05/12/2013 AVC
		Me.txtAEAVCPensionablePay.Text = FormatString(objPAYEDATA.PensionablePay3, mstr_CURRENCY_FORMAT)
		Me.txtAEAVCEmployeePension.Text = FormatString(objPAYEDATA.EmployeePension4, mstr_CURRENCY_FORMAT)
		'04/07/2017 
		txtEmployeeNIRebate.Text = FormatString(objPAYEDATA.EmployeeNIRebate, mstr_CURRENCY_FORMAT)
		' Employee and employer NI rebates are shown as currency, just like the pension figures.
		txtEmployerNIRebate.Text = FormatString(objPAYEDATA.EmployerNIRebate, mstr_CURRENCY_FORMAT)

		' Student loan and other deductions close the deductions tab. EnableControls colours these
		' two and the rebates as display boxes.
		txtStudentLoan.Text = FormatString(objPAYEDATA.StudentLoanDeduction, mstr_CURRENCY_FORMAT)
		txtOtherDeductions.Text = FormatString(objPAYEDATA.OtherDeductions, mstr_CURRENCY_FORMAT)

		' Clears only the local reference; frmMain still holds its PAYEDATA for later calls.
		objPAYEDATA = Nothing
		objMainForm = Nothing

        Exit Sub
ErrLabel:
        With Err()
            ' Same tagging rule as the other procedures: an error raised deeper keeps its own
            ' Source, and only one still reading "NORSAVEL" gets this procedure's name before
            ' going up to PopulateForm.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.PopulateDeductions"
            End If

            Call .Raise(Err().Number, .Source, Err().Description)
        End With




	End Sub

End Class
