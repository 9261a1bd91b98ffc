' Handles keyboard entry, validation and recalculation for the money and count text boxes of the
' end-of-year submission form, and fills that form from company data and calculated statutory
' figures. Each box follows the same cycle: Enter calls SelectText, KeyPress filters keys through
' ValidDigit, TextChanged sets the shared Dirty flag, and Validating turns a blank into zero and
' reformats the text, usually followed by PopulateTotals so the derived totals follow the edit.
' PopulateForm shows the company name and may build the statutory payments record set while the
' global FBIMode and ExcludeCTCode flags are set. It then hands off to
' PopulateFormFromCalculations, which either keeps or overwrites the field values and sums the
' company's end-of-year total rows. SetEndOfYearHeaderValues copies the company name and part
' count into a header object, with the submission type chosen by the global FBI type.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modGeneric
Imports NORSAVEL.modReports
Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations
Imports VELRERIX
Partial Friend Class frmFBIP35
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Normalises the incentive box and enforces the limit of 825 named in the message. A blank
	''' becomes 0.00 and anything else is reformatted to two decimals. PopulateTotals runs before
	''' the limit test, so the totals already include the value even when it is then rejected.
	''' Example: typing 900 gives 900.00, the totals are recalculated, 900 &gt; 825 shows the
	''' message, and Cancel keeps focus in the box.
	''' </summary>
	Private Sub txtIncentive_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtIncentive.Validating
		' Cancel starts from the incoming state and is written back at the end, so a cancellation
		' already set by an earlier handler is kept; the same copy-in, copy-out pattern is used by
		' every Validating handler here.
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtIncentive.Text = "" Then
			txtIncentive.Text = "0.00"
		Else
			FormatNumber_Renamed(txtIncentive, 2)
		End If
        PopulateTotals()
		' The test uses the formatted text, so 825.00 passes and 825.01 fails; CDbl needs the text
		' to be numeric at this point.
		If CDbl(txtIncentive.Text) > 825 Then
			DisplayValidationMessage("Incentive Payment can not be more than £825.")
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Every TextChanged handler in this class sets the shared Dirty flag, so any keystroke or
	''' programmatic assignment, including those made by PopulateFormFromCalculations, marks the
	''' form as changed.
	''' </summary>
	Private Sub txtNoParts_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNoParts.TextChanged
		Dirty = True
		
	End Sub
	
	''' <summary>
	''' Every Enter handler passes its own box and 0 to SelectText, so all boxes behave alike when
	''' they receive focus.
	''' </summary>
	Private Sub txtNoParts_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNoParts.Enter
		SelectText(txtNoParts, 0)
		
	End Sub
	
	''' <summary>
	''' ValidDigit returns either a key code to use or 0; a 0 result sets Handled so the key never
	''' reaches the box. txtNoParts and txtSLoanDed pass False as the third argument, and the other
	''' filtered boxes pass True.
	''' </summary>
	Private Sub txtNoParts_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNoParts.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, False)
		' KeyChar is rebuilt from the returned code, so the box receives whatever ValidDigit
		' returns, not necessarily the key that was pressed.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Formatting with zero decimals runs before the blank test here, the reverse order of the
	''' money boxes. No PopulateTotals call follows; the count is read later by
	''' SetEndOfYearHeaderValues.
	''' </summary>
	Private Sub txtNoParts_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNoParts.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		FormatNumber_Renamed(txtNoParts, 0)
		If txtNoParts.Text = "" Then
			' A blank count becomes 0, which IsNumericNet accepts when the header is built.
			txtNoParts.Text = "0"
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtP14Parts_Change()
		Dirty = True
		
	End Sub
	
	Private Sub txtSAPCompensation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSAPCompensation.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSAPCompensation_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSAPCompensation.Enter
		SelectText(txtSAPCompensation, 0)
	End Sub
	
	''' <summary>
	''' Same blank-to-zero and two-decimal cycle as the incentive box but with no upper limit;
	''' PopulateTotals refreshes the derived totals after each edit.
	''' </summary>
	Private Sub txtSAPCompensation_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSAPCompensation.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtSAPCompensation.Text = "" Then
			txtSAPCompensation.Text = "0.00"
		Else
			FormatNumber_Renamed(txtSAPCompensation, 2)
		End If
        PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSAPRecovered_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSAPRecovered.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSAPRecovered_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSAPRecovered.Enter
		SelectText(txtSAPRecovered, 0)
	End Sub
	
	Private Sub txtSAPRecovered_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSAPRecovered.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtSAPRecovered.Text = "" Then
			txtSAPRecovered.Text = "0.00"
		Else
			FormatNumber_Renamed(txtSAPRecovered, 2)
		End If
        PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSLoanDed_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSLoanDed.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSLoanDed_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSLoanDed.Enter
		SelectText(txtSLoanDed, 0)
	End Sub
	
	Private Sub txtSLoanDed_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSLoanDed.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, False)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' The student loan box is also overwritten from GetTotalSLoan whenever
	''' PopulateFormFromCalculations runs, so a typed value lasts only until the next repopulation.
	''' </summary>
	Private Sub txtSLoanDed_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSLoanDed.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtSLoanDed.Text = "" Then
			txtSLoanDed.Text = "0.00"
		Else
			FormatNumber_Renamed(txtSLoanDed, 2)
		End If
        PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSMPCompensation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMPCompensation.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSMPCompensation_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMPCompensation.Enter
		SelectText(txtSMPCompensation, 0)
	End Sub
	
	Private Sub txtSMPRecovered_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMPRecovered.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSMPRecovered_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMPRecovered.Enter
		SelectText(txtSMPRecovered, 0)
	End Sub
	
	''' <summary>
	''' Shares the True third argument to ValidDigit with most of the statutory boxes.
	''' </summary>
	Private Sub txtSMPRecovered_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSMPRecovered.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtSMPRecovered_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSMPRecovered.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtSMPRecovered.Text = "" Then
			txtSMPRecovered.Text = "0.00"
		Else
			FormatNumber_Renamed(txtSMPRecovered, 2)
		End If
        PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' These handlers are named for SPP but are wired to the txtOSPP boxes through their Handles
	''' clauses; the Handles clause, not the method name, decides which control they serve.
	''' </summary>
	Private Sub txtSPPCompensation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOSPPCompensation.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSPPCompensation_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOSPPCompensation.Enter
		SelectText(txtOSPPCompensation, 0)
	End Sub
	
	Private Sub txtSPPCompensation_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOSPPCompensation.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtOSPPCompensation.Text = "" Then
			txtOSPPCompensation.Text = "0.00"
		Else
			FormatNumber_Renamed(txtOSPPCompensation, 2)
		End If
        PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSPPRecovered_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOSPPRecovered.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSPPRecovered_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOSPPRecovered.Enter
		SelectText(txtOSPPRecovered, 0)
	End Sub
	
	Private Sub txtSPPRecovered_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOSPPRecovered.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtOSPPRecovered.Text = "" Then
			txtOSPPRecovered.Text = "0.00"
		Else
			FormatNumber_Renamed(txtOSPPRecovered, 2)
		End If
        PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSSPRecovered_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPRecovered.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSSPRecovered_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPRecovered.Enter
		SelectText(txtSSPRecovered, 0)
	End Sub
	
	Private Sub txtSSPRecovered_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSSPRecovered.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Recovered and compensation boxes can also be filled by PopulateFormFromCalculations when
	''' their value is zero; editing them afterwards goes through this same Validating path.
	''' </summary>
	Private Sub txtSSPRecovered_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSSPRecovered.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtSSPRecovered.Text = "" Then
			txtSSPRecovered.Text = "0.00"
		Else
			FormatNumber_Renamed(txtSSPRecovered, 2)
		End If
        PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSSPSMPFunding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPSMPFunding.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSSPSMPFunding_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSSPSMPFunding.Enter
		SelectText(txtSSPSMPFunding, 0)
	End Sub
	
	Private Sub txtSSPSMPFunding_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSSPSMPFunding.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtSSPSMPFunding_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSSPSMPFunding.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtSSPSMPFunding.Text = "" Then
			txtSSPSMPFunding.Text = "0.00"
		Else
			FormatNumber_Renamed(txtSSPSMPFunding, 2)
		End If
        PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtStatutoryPaymentsRec_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStatutoryPaymentsRec.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtStatutoryPaymentsRec_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStatutoryPaymentsRec.Enter
		SelectText(txtStatutoryPaymentsRec, 0)
	End Sub
	
	Private Sub txtStatutoryPaymentsRec_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStatutoryPaymentsRec.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' A blank becomes 0.00 and other text is reformatted to two decimals, the same normalisation
	''' as the other money boxes.
	''' </summary>
	Private Sub txtStatutoryPaymentsRec_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStatutoryPaymentsRec.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtStatutoryPaymentsRec.Text = "" Then
			txtStatutoryPaymentsRec.Text = "0.00"
		Else
			FormatNumber_Renamed(txtStatutoryPaymentsRec, 2)
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtSubContractors_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSubContractors.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtSubContractors_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSubContractors.Enter
		SelectText(txtSubContractors, 0)
	End Sub
	
	Private Sub txtSubContractors_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSubContractors.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' The subcontractor total may be filled from the summed end-of-year rows; this handler
	''' normalises whatever the user later types.
	''' </summary>
	Private Sub txtSubContractors_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSubContractors.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtSubContractors.Text = "" Then
			txtSubContractors.Text = "0.00"
		Else
			FormatNumber_Renamed(txtSubContractors, 2)
		End If
		PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtTaxAdvance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxAdvance.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtTaxAdvance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTaxAdvance.Enter
		SelectText(txtTaxAdvance, 0)
	End Sub
	
	Private Sub txtTaxAdvance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxAdvance.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtTaxAdvance_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTaxAdvance.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtTaxAdvance.Text = "" Then
			txtTaxAdvance.Text = "0.00"
		Else
			FormatNumber_Renamed(txtTaxAdvance, 2)
		End If
		PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtTotalNICs_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalNICs.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtTotalNICs_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalNICs.Enter
		SelectText(txtTotalNICs, 0)
	End Sub
	
	Private Sub txtTotalNICs_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalNICs.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' txtTotalNICs is always rewritten from GetTotalNI when the form is populated, so edits made
	''' here are replaced on the next population.
	''' </summary>
	Private Sub txtTotalNICs_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTotalNICs.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtTotalNICs.Text = "" Then
			txtTotalNICs.Text = "0.00"
		Else
			FormatNumber_Renamed(txtTotalNICs, 2)
		End If
		PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtTotalPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalPaid.TextChanged
		Dirty = True
		
	End Sub
	
	Private Sub txtTotalPaid_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalPaid.Enter
		SelectText(txtTotalPaid, 0)
	End Sub
	
	Private Sub txtTotalPaid_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalPaid.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' txtTotalPaid is filled from the summed IRPayments only when that sum is non-zero; otherwise
	''' the value the user typed and normalised here stays.
	''' </summary>
	Private Sub txtTotalPaid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTotalPaid.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If txtTotalPaid.Text = "" Then
			txtTotalPaid.Text = "0.00"
		Else
			FormatNumber_Renamed(txtTotalPaid, 2)
		End If
		PopulateTotals()
		eventArgs.Cancel = Cancel
	End Sub
	
	
	''' <summary>
	''' Loads the company identified by vlngPKCompany into the form and returns the result of
	''' PopulateFormFromCalculations on the paths that reach it normally. When statutory payments
	''' cannot be built, the function still fills the fields, flags NoPayments, clears
	''' ValidationPassed and re-enables controls.
	''' </summary>
	Private Function PopulateForm(ByVal vlngPKCompany As Integer) As Boolean
		Dim objCompany As clsCompanys
		
        ' Errors raised before On Error GoTo 0 are relabelled and re-raised by PopulateForm_Error;
        ' the global flags set on the way are left as they were at the failure.
        On Error GoTo PopulateForm_Error

55:     PopulateForm = False

58:         objCompany = New clsCompanys
59:         If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompany) Then
60:             lblCompanyName.Text = objCompany.Item(1).CompanyName
62:         End If

63:         NoPayments = False

            ' objReportValues is only created inside the branch below and is only used there.
            Dim objReportValues As clsReportValues
            ' The report values path runs when P35Details is set or the FBI type is P14Part.
            ' Otherwise only PopulateFormFromCalculations runs, without FBIMode or ExcludeCTCode
            ' being set here.
            If P35Details Or gobjGlobalData.FBIType = CType(qgFBIType.qgFBIP14Part, qgFBIType) Then
67:             objReportValues = New clsReportValues
68:             With objReportValues
69:                 .CompanyId = vlngPKCompany
71:                 .ReportId = 18
                    ' TaxYear takes the first four characters of a fixed literal, reads them as a
                    ' number, subtracts one and turns the result back into a string, so it does
                    ' not depend on the company.
                    .TaxYear = CStr(CDbl(LeftString("2018-04-05", 4)) - 1)
                    ' Periods 1 through 12 are requested, covering every period of the tax year.
                    .TaxPeriodStart = 1
                    .TaxPeriodEnd = 12
81:             End With
82:             gobjGlobalData.FBIMode = True
83:             Call PopulateP35Details(vlngPKCompany)
92:             gobjGlobalData.ExcludeCTCode = True
93:             If BuildStatPaymentsRS(objReportValues, False, gobjGlobalData.CurrentCompany.PKCompany) Then
94:                 PopulateForm = PopulateFormFromCalculations(vlngPKCompany)
98:             Else
99:                 Call PopulateFormFromCalculations(vlngPKCompany)
100:                 DisplayValidationMessage("There are no payments for selected company")
102:                 NoPayments = True
103:                 ValidationPassed = False
104:                 EnableControls()
110:             End If
111:             gobjGlobalData.ExcludeCTCode = False
            Else
1223:             PopulateForm = PopulateFormFromCalculations(vlngPKCompany)
            End If


        ' From here errors are no longer routed to PopulateForm_Error, so a failure in
        ' PopulateTotals propagates with its own source. FBIMode is cleared on both branches,
        ' although only the report values branch sets it.
        On Error GoTo 0
1226:     Call PopulateTotals()
1229:     gobjGlobalData.FBIMode = False

1231:     Exit Function

' Reached only for errors raised between On Error GoTo PopulateForm_Error and On Error GoTo 0.
PopulateForm_Error:

        ' Errors whose source is the application itself, in any letter case, are relabelled with
        ' this method's name; errors from other sources keep their original source. Number and
        ' description are passed on unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmFBI.PopulateForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Fills the statutory boxes, the tax and NI totals and the end-of-year sums for a company.
    ''' Statutory boxes keep a non-zero value unless the submission is full and complete. Totals
    ''' from GetTotalTax, GetTotalNI and GetTotalSLoan always overwrite their boxes, while summed
    ''' end-of-year values are written only when non-zero.
    ''' </summary>
    Private Function PopulateFormFromCalculations(ByVal vlngPKCompany As Integer) As Boolean

        Dim objEOYTotals As clsEoytotals
        Dim objEOYTotal As clsEOYTotal
        Dim dblNIC10DP As Double
        Dim dblTax10DP As Double
        Dim dblTotalTaxNI10DP As Double
        Dim dblSLoan10DP As Double
        Dim dblTotalPaid10DP As Double
        Dim dblTaxAdvance10DP As Double
        Dim dblSSPSMPFunding10DP As Double
        Dim dblCISDeductions10DP As Double
        Dim dblIncentive10DP As Double
        Dim dblSubContractors10DP As Double
        Dim dblSSPRecovered As Double
        Dim dblSMPRecovered As Double
        Dim dblSMPCompensation As Double
        Dim dblSPPRecovered As Double
        Dim dblSPPCompensation As Double
        Dim dblSAPCompensation As Double
        Dim dblSAPRecovered As Double
        Dim blnOK As Boolean
        ' Any error in the body is relabelled and re-raised by PopulateFormFromCalculations_Error.
        On Error GoTo PopulateFormFromCalculations_Error
130:     dblSSPRecovered = 0
131:     dblSMPRecovered = 0
132:     dblSMPCompensation = 0
133:     dblSPPRecovered = 0
134:     dblSPPCompensation = 0
135:     dblSAPCompensation = 0
136:     dblSAPRecovered = 0
        ' This is the only assignment to the result, so a normal return is always True and
        ' failures surface only as raised errors.
        PopulateFormFromCalculations = True
140:     dblSSPRecovered = CDbl(FormatString(Me.txtSSPRecovered.Text, "################0.00"))
141:     If dblSSPRecovered = 0 Or gobjGlobalData.FBIType = CType(qgFBIType.qgFBIFullandComplete, qgFBIType) Then
142:         Me.txtSSPRecovered.Text = FormatString(CStr(GetSSPRecovered), "################0.00")
144:     End If
        ' Each statutory box follows this rule: read the current text as a number and replace it
        ' from the matching Get function if it is zero or the FBI type is FullandComplete.
        ' Example: a box holding 12.50 keeps that value for a P35 part return, but is overwritten
        ' from the calculation for a full and complete return.
        dblSMPRecovered = CDbl(FormatString(Me.txtSMPRecovered.Text, "################0.00"))
146:     If dblSMPRecovered = 0 Or gobjGlobalData.FBIType = CType(qgFBIType.qgFBIFullandComplete, qgFBIType) Then
147:         Me.txtSMPRecovered.Text = FormatString(CStr(GetSMPRecovered), "################0.00")
149:     End If
        dblSMPCompensation = CDbl(FormatString(Me.txtSMPCompensation.Text, "################0.00"))
151:     If dblSMPCompensation = 0 Or gobjGlobalData.FBIType = CType(qgFBIType.qgFBIFullandComplete, qgFBIType) Then
152:         Me.txtSMPCompensation.Text = FormatString(CStr(GetSMPCompensation), "################0.00")
154:     End If
        dblSPPRecovered = CDbl(FormatString(Me.txtOSPPRecovered.Text, "################0.00"))
156:     If dblSPPRecovered = 0 Or gobjGlobalData.FBIType = CType(qgFBIType.qgFBIFullandComplete, qgFBIType) Then
157:         Me.txtOSPPRecovered.Text = FormatString(CStr(GetOSPPRecovered), "################0.00")
159:     End If
        dblSPPCompensation = CDbl(FormatString(Me.txtOSPPCompensation.Text, "################0.00"))
161:     If dblSPPCompensation = 0 Or gobjGlobalData.FBIType = CType(qgFBIType.qgFBIFullandComplete, qgFBIType) Then
162:         Me.txtOSPPCompensation.Text = FormatString(CStr(GetOSPPCompensation), "################0.00")
164:     End If
        ' CDbl is applied to the raw text here instead of through FormatString, so the box must
        ' already hold numeric text; anything else raises a conversion error that goes to the
        ' handler.
        dblSAPRecovered = CDbl(Me.txtSAPRecovered.Text)
166:     If dblSAPRecovered = 0 Or gobjGlobalData.FBIType = CType(qgFBIType.qgFBIFullandComplete, qgFBIType) Then
167:         Me.txtSAPRecovered.Text = FormatString(CStr(GetSAPRecovered), "################0.00")
169:     End If
        dblSAPCompensation = CDbl(FormatString(Me.txtSAPCompensation.Text, "################0.00"))
171:     If dblSAPCompensation = 0 Or gobjGlobalData.FBIType = CType(qgFBIType.qgFBIFullandComplete, qgFBIType) Then
172:         Me.txtSAPCompensation.Text = FormatString(CStr(GetSAPCompensation), "################0.00")
174:     End If
176:     objEOYTotals = New clsEoytotals
177:     blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, objEOYTotals, "")

        ' These accumulators start at zero as VB locals, so a company with no EOYTotal rows, or a
        ' failed select, leaves them at zero and the conditional writes below are skipped.
        Dim dblTotalPaid As Double
        Dim dblTaxAdvance As Double
        Dim dblTaxCreditFunding As Double
        Dim dblSSPSMPFunding As Double
        Dim dblCISDeductions As Double
        Dim dblIncentive As Double
        Dim dblSubContractors As Double
        Dim dblNIC As Double
        Dim dblTax As Double

183:     If blnOK Then
            ' Sums each field across all of the company's end-of-year rows. Example: two rows with
            ' IRPayments of 100 and 250.5 give dblTotalPaid 350.5, which is then written to
            ' txtTotalPaid.
            For Each objEOYTotal In objEOYTotals.CollectionObj
184:             With objEOYTotal
185:                 dblTotalPaid = dblTotalPaid + .IRPayments
186:                 dblTaxAdvance = dblTaxAdvance + .TaxFunding
187:                 dblTaxCreditFunding = dblTaxCreditFunding + .TaxCreditFunding
188:                 dblSSPSMPFunding = dblSSPSMPFunding + .SAPSMPSPPSSPFunding
189:                 dblCISDeductions = dblCISDeductions + .CISDeductions
190:                 dblIncentive = dblIncentive + .Incentive
191:                 dblSubContractors = dblSubContractors + .SubContractorPayments
192:             End With
195:         Next
        End If


201:     dblTax = GetTotalTax
202:     dblNIC = GetTotalNI
204:     Me.txtTotalNICs.Text = FormatString(CStr(dblNIC), "################0.00")
205:     Me.txtTotalTax.Text = FormatString(CStr(dblTax), "################0.00")
206:     Me.txtTotalTaxandNic.Text = FormatString(CStr(dblNIC + dblTax), "################0.00")
208:     Me.txtSLoanDed.Text = FormatString(CStr(GetTotalSLoan), "################0.00")
209:     If Not dblTotalPaid = 0 Then Me.txtTotalPaid.Text = FormatString(CStr(dblTotalPaid), "################0.00")
210:     If Not dblTaxAdvance = 0 Then Me.txtTaxAdvance.Text = FormatString(CStr(dblTaxAdvance), "################0.00")
211:     If Not dblSSPSMPFunding = 0 Then Me.txtSSPSMPFunding.Text = FormatString(CStr(dblSSPSMPFunding), "################0.00")
212:     If Not dblCISDeductions = 0 Then Me.txtCISDeductions.Text = FormatString(CStr(dblCISDeductions), "################0.00")
213:     If Not dblIncentive = 0 Then Me.txtIncentive.Text = FormatString(CStr(dblIncentive), "################0.00")

214:     If Not dblSubContractors = 0 Then Me.txtSubContractors.Text = FormatString(CStr(dblSubContractors), "################0.00")

216:     Exit Function

' Same relabel-and-re-raise pattern as PopulateForm, using this method's name as the source.
PopulateFormFromCalculations_Error:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmFBI.PopulateFormFromCalculations"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Fills the passed header object in place from the company name, the global FBI type and the
    ''' part count box; the return value is True on every normal exit, and errors are re-raised.
    ''' </summary>
    Private Function SetEndOfYearHeaderValues(ByRef robjEndOfYearHeader As clsEndOfYearHeader, _
                                                                                    ByVal vstrCompanyName As String) As Boolean


        On Error GoTo SetEndOfYearHeaderValues_Error


        SetEndOfYearHeaderValues = True

        With robjEndOfYearHeader
            ' The company name goes through LeftString with a limit of 35.
            .EmployerName = LeftString(vstrCompanyName, 35)
            ' Each known FBI type sets its own SubmissionType string; an unrecognised type falls
            ' to the empty Case Else and leaves SubmissionType as the caller supplied it.
            Select Case gobjGlobalData.FBIType
                Case qgFBIType.qgFBIFullandComplete
                    .SubmissionType = "complete"
                Case qgFBIType.qgFBIP14Part
                    .SubmissionType = "P14Part"
                Case qgFBIType.qgFBIP35Part
                    .SubmissionType = "P35Part"
                    ' NumberofParts is set only for a P35 part return and only when the box text
                    ' is numeric; otherwise the header keeps its existing value. Example: 3 in
                    ' txtNoParts gives NumberofParts 3.
                    If IsNumericNet(Me.txtNoParts.Text) Then
                        .NumberofParts = CInt(Me.txtNoParts.Text)
                    End If

                Case Else
            End Select
            ' ReturnType and both record counts are fixed values, set whatever the FBI type.
            .ReturnType = "original"
            .P38ArecordCount = 0
            .P38SrecordCount = 0

        End With
        Exit Function

SetEndOfYearHeaderValues_Error:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmFBI.SetEndOfYearHeaderValues"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Returns True on every normal exit; the tab number passed in is not read by the shown body.
    ''' </summary>
    Private Function EnableTabs(ByVal vlngCurrentTab As Integer) As Boolean

        On Error GoTo EnableTabs_Error

        EnableTabs = True

        Exit Function


EnableTabs_Error:
        ' Same relabel-and-re-raise pattern as the other functions in this class, using this
        ' method's name as the source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmFBI.EnableTabs"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
End Class
