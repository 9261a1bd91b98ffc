' Fills the formula fields of a Crystal rates report from a PAYEX calculation object, for the tax
' year chosen in the main MDI form's combo box. RatesInit reads the start year from the combo text
' and writes the year and pre/post date labels. It then calls a fixed chain of helpers that share
' one PAYEX object and each fill a group of fields. SetTaxRatePost6Sept is one of these: for 2008
' it shows the September section, runs the calculation at pay date 156 and copies bands, rates,
' limits and Scottish rates into the report. For any other year it hides that section and returns.
' Errors in the helper go back to RatesInit, which displays them.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports BELDAVO.PAYEX
Imports CrystalDecisions.ReportSource
Imports TelreNia1718
Imports EvlaLio
Imports GalneRen1718

Partial Module ModInitReport

    Public Sub RatesInit(ByVal robjReport As rptrates)
        'This Sub sets up the formula fields on the report.
        Dim lngNextTaxYear As Long
        Dim blnError As Boolean
        Dim strTaxYear As String
        Dim cbo1 As New ComboBox
        Dim objCol As FormCollection

        ' Any error here or re-raised by a helper jumps to RatesInitErr, so the remaining helpers
        ' are skipped.
        On Error GoTo RatesInitErr

        blnError = False

        Dim objPAYE As New BELDAVO.PAYEX

        ' The PIN is set once, before any helper runs a calculation on the shared object.
        objPAYE.PIN = "<PAYE-LICENCE-PIN>"

        objCol = System.Windows.Forms.Application.OpenForms()
        ' If the form or the control is not found, using cbo1 below raises an error, which is
        ' handled at RatesInitErr.
        cbo1 = objCol.Item("frmMDI").Controls("cboTaxYear")

        ' Only the first four characters are used, so combo text such as "2008/09" gives "2008".
        strTaxYear = Left$(cbo1.Text, 4)

        ' CLng("2008") + 1 = 2009; text that is not numeric raises a type-mismatch error, which
        ' goes to the handler.
        lngNextTaxYear = CLng(strTaxYear) + 1

        'Set the tax year.
        robjReport.DataDefinition.FormulaFields("strTaxYear").Text = "'" & strTaxYear & " - " & lngNextTaxYear & "'"

        'Set the pre and post dates.
        If strTaxYear = "2002" Then
            ' Only 2002 gets June labels; every other year gets May.
            robjReport.DataDefinition.FormulaFields("strPreDate").Text = "'Pre 18th June'"
            robjReport.DataDefinition.FormulaFields("strPostDate").Text = "'Post 18th June'"
        Else
            robjReport.DataDefinition.FormulaFields("strPreDate").Text = "'Pre 18th May'"
            robjReport.DataDefinition.FormulaFields("strPostDate").Text = "'Post 18th May'"
        End If
        'Set the tax rates - pay date 1 (pre 18 May).

        If strTaxYear = "2008" Then
            ' For 2008 the pre-May helper runs with pay date 1, and the helpers after it start
            ' with pay date 50.
            objPAYE.PayDate = 1
            SetTaxRatesPre18May(objPAYE, strTaxYear, robjReport)
            objPAYE.PayDate = 50
        Else
            SetTaxRatesPre18May(objPAYE, strTaxYear, robjReport)
        End If

        'Set the tax rates - pay date 44 (post 18 May).
        SetTaxRatesPost18May(objPAYE, strTaxYear, robjReport)

        'Set the tax rates - for pay date 156 (post 6 Sept)
        SetTaxRatePost6Sept(objPAYE, strTaxYear, robjReport)

        'Set the NI rates.
        SetNICBands(objPAYE, robjReport, strTaxYear)

        'SMP Rates
        SetSMPRates(objPAYE, robjReport, strTaxYear)

        'SSP Rates
        SetSSPRates(objPAYE, robjReport, strTaxYear)

        SetStudentRates(objPAYE, robjReport, strTaxYear)

        ' Keeps normal flow out of the error handler.
        Exit Sub
RatesInitErr:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Returns blnError, which is False on every path that returns normally, including the early
    ''' exit.
    ''' </summary>
    Private Function SetTaxRatePost6Sept(ByRef vobjpaye As BELDAVO.PAYEX, ByRef vstrTaxYear As String, _
                                        ByVal robjReport As rptrates) As Boolean
        Dim blnError As Boolean


        On Error GoTo SetTaxRatePost6SeptErr
        blnError = False

        If vstrTaxYear = "2008" Then
            ' With Option Strict Off the Boolean is converted to the string "False" or "True" for
            ' the formula text.
            robjReport.DataDefinition.FormulaFields("blnSuppressSept").Text = False
        Else
            robjReport.DataDefinition.FormulaFields("blnSuppressSept").Text = True
            ' Years other than 2008 make no PAYEX call here.
            Exit Function
        End If

        vobjpaye.TaxYear = CShort(vstrTaxYear)

        vobjpaye.PAYErr = 32767 'Set error trap to enable out of range reference.

        ' Tax() must run after TaxYear and PayDate are set, so the properties read below reflect
        ' 2008 at pay date 156.
        vobjpaye.PayDate = 156
        vobjpaye.Tax()


        'Set the tax bands.
        robjReport.DataDefinition.FormulaFields("txtBandSept1Value").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(1)), "######") & "'"
        ' Bands use the "######" pattern, while rates below use "0.00".
        robjReport.DataDefinition.FormulaFields("txtBandSept2Value").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(2)), "######") & "'"
        robjReport.DataDefinition.FormulaFields("txtBandSept3Value").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(3)), "######") & "'"
        robjReport.DataDefinition.FormulaFields("txtBandSept4Value").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(4)), "######") & "'"

        'Set up the tax rates.
        robjReport.DataDefinition.FormulaFields("txtTaxRateSeptValue1").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(1)), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtTaxRateSeptValue2").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(2)), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtTaxRateSeptValue3").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(3)), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtTaxRateSeptValue4").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(4)), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtTaxRateSeptValue5").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(5)), "0.00") & "'"

        'Starting rate.
        robjReport.DataDefinition.FormulaFields("txtSCRateSeptValue").Text = "'" & FormatString(CStr(vobjpaye.SCRate), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtSCHighSeptValue").Text = "'" & FormatString(CStr(vobjpaye.SCIRate), "0.00") & "'"

        robjReport.DataDefinition.FormulaFields("txtBRPValue").Text = "'" & FormatString(CStr(vobjpaye.Gpointer), "######") & "'"
        robjReport.DataDefinition.FormulaFields("txtORLValue").Text = "'" & FormatString(CStr(vobjpaye.MaxRate), "######") & "'"

        'Rebate limit.
        robjReport.DataDefinition.FormulaFields("txttaxRebateSeptValue").Text = "'" & FormatString(CStr(vobjpaye.RebLimit), "0.00") & "'"
        ' The emergency code is inserted as it is, without FormatString.
        robjReport.DataDefinition.FormulaFields("txtEmergTaxCodeValue").Text = "'" & vobjpaye.EmergencyTaxCode & "'"
        'Set the Scottish Rates.
        robjReport.DataDefinition.FormulaFields("txtScotRatesValue1").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(1)), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtScotRatesValue2").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(2)), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtScotRatesValue3").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(3)), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtScotRatesValue4").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(4)), "0.00") & "'"
        robjReport.DataDefinition.FormulaFields("txtScotRatesValue5").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(5)), "0.00") & "'"
        SetTaxRatePost6Sept = blnError
        Exit Function

SetTaxRatePost6SeptErr:
        'No call to display the error message here: any other error is
        'passed on to the caller, which shows it.

        If Err.Number = 438 Then
            ' Error 438, "object doesn't support this property or method", skips the failing
            ' statement, so that field keeps its previous text and the rest are still filled.
            Resume Next
        End If

        ' Only errors raised inside this assembly are relabelled; errors from PAYEX keep their own
        ' source.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "ModInitReport.SetTaxRatePost6Sept"
        End If

        ' Passes the error up to RatesInit's handler.
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function
End Module
