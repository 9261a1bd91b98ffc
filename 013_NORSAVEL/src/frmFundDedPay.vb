Option Strict Off
Option Explicit On

''' <summary>
''' Funding, deductions and payments for the tax year (frmMDI.mnuFBIEOYTotals opens it once
''' BuildStatPaymentsRS has stored the month totals). Print copies the company's EOY totals, month
''' by month, into gobjGlobalData.FundDedPayReport and runs report 144, whose FundDedPayInit reads
''' them from there (and finds lstCompany on this open form).
''' </summary>
Friend Class frmFundDedPay
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmFundDedPay"

    Private Sub frmFundDedPay_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        DisplayFormIcon(Me)
        With lstCompany
            .Items.Clear()
            .Items.Add(New DataItem(CStr(gobjGlobalData.CurrentCompany.PKCompany), gobjGlobalData.CurrentCompany.CompanyName))
            .SelectedIndex = 0
        End With
        Exit Sub
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & ".Form_Load"
        DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        On Error GoTo ErrorHandler
        Dim objCompany As DataItem
        Dim objReportValues As clsReportValues

        objCompany = CType(lstCompany.SelectedItem, DataItem)
        If FillFundDedPayReport(CInt(objCompany.ID)) Then
            objReportValues = New clsReportValues
            With objReportValues
                .ReportId = glng_R144_FUNDING_DEDUCTIONS_PAYMENTS
                .CompanyId = CInt(objCompany.ID)
                .CompanyName = objCompany.ToString()
                .PrintPreview = True
            End With
            InitReport(objReportValues, Nothing)
            objReportValues = Nothing
        Else
            DisplayWarningMessage("No end of year totals were found for this company.")
        End If
        Exit Sub
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & ".cmdPrint_Click"
        DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts each month's EOY total (MonthNumber 1 to 12) into slots 1 to 12 of every category and
    ''' the year's sum into slot 13. Returns False when the company has no EOY totals.
    ''' </summary>
    Private Function FillFundDedPayReport(ByVal vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrorHandler
        ' Report category (clsFundDedPayReport) and the EOYTotal field it shows.
        Dim strCategories() As String = {"Tax", "Stat", "Reclaim", "CIS", "TaxDed", "Payments", "AlreadySentByBACS", "IRReturn", "Withhold", _
            "EmpAllowance", "SSPRecovery", "SMPRecovery", "SMPNIComp", "OSPPRecovery", "OSPPNIComp", "SAPRecovery", "SAPNIComp", _
            "ASPPRecovery", "ASPPNIComp", "ShPPRecovery", "ShPPNIComp"}
        Dim strFields() As String = {"TaxFunding", "SAPSMPSPPSSPFunding", "TaxCreditFunding", "CISDeductions", "SubContractorPayments", "IRPayments", "AlreadySentByBacs", "CalculatedIRReturns", "OverpaymentWithheld", _
            "EmploymentAllowance", "SSPRecovery", "SMPRecovery", "SMPNIComp", "OSPPRecovery", "OSPPCompensation", "SAPRecovery", "SAPNIComp", _
            "ASPPRecovery", "ASPPCompensation", "ShPPRecovery", "ShPPCompensation"}
        Dim objEOYTotals As New VELRERIX.clsEoytotals
        Dim objEOYTotal As VELRERIX.clsEOYTotal
        Dim objReport As New clsFundDedPayReport
        Dim dblTotals(strCategories.Length - 1) As Double
        Dim intIndex As Integer

        FillFundDedPayReport = False
        If Not gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, objEOYTotals, "") Then Exit Function

        For Each objEOYTotal In objEOYTotals.CollectionObj
            If objEOYTotal.MonthNumber >= 1 And objEOYTotal.MonthNumber <= 12 Then
                For intIndex = 0 To strCategories.Length - 1
                    Dim dblValue As Double = Val(CallByName(objEOYTotal, strFields(intIndex), CallType.Get))
                    CallByName(objReport, strCategories(intIndex) & objEOYTotal.MonthNumber, CallType.Let, Format(dblValue, "0.00"))
                    dblTotals(intIndex) = dblTotals(intIndex) + dblValue
                Next
            End If
        Next
        For intIndex = 0 To strCategories.Length - 1
            CallByName(objReport, strCategories(intIndex) & "13", CallType.Let, Format(dblTotals(intIndex), "0.00"))
        Next
        objReport.ReportTitle = "Funding, Deductions and Payments - " & gobjGlobalData.CurrentCompany.CompanyName

        gobjGlobalData.FundDedPayReport = objReport
        FillFundDedPayReport = True
        Exit Function
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & ".FillFundDedPayReport"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Class
