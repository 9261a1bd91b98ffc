' Copies a prepared set of monthly figures from the shared gobjGlobalData.FundDedPayReport object
' into the formula fields of a rptFundDedPay Crystal Reports document. FundDedPayInit first looks
' up the lstCompany list box inside fraCompany on the open frmFundDedPay form, and reaches the
' copying only when that lookup succeeds. Each group then pairs report fields numbered 1 to 12
' with source properties of the same numbers, and every group except the BACS one also feeds a
' Total field from the property numbered 13. Every value is wrapped in single quotes so the report
' formula receives it as a text literal. Any runtime error, from a missing form, control or
' formula field, is passed to DisplayErrorMessage and the sub returns normally without rethrowing.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VELRERIX
Imports DORVAVO
Partial Module ModInitReport

    ''' <summary>
    ''' Fills every formula field the report uses from the values held in
    ''' gobjGlobalData.FundDedPayReport at the moment of the call. Nothing here computes or checks
    ''' those values, so the global object must already be populated before this runs, and the
    ''' report object passed in must define every formula field named below. The sub changes only
    ''' robjReport's formula text; it returns no result and reports failure only through
    ''' DisplayErrorMessage.
    ''' </summary>
    Public Sub FundDedPayInit(ByVal robjReport As rptFundDedPay)

        ' Holds the company list box found on the form. Because it is declared as ListBox,
        ' whatever control the lookup returns must convert to that type, or the assignment raises
        ' an error.
        Dim objItem As New System.Windows.Forms.ListBox

        ' From here on, any runtime error jumps straight to PROC_ERR. There is no Resume, so
        ' fields already assigned keep their new text and every later assignment is skipped.
        On Error GoTo PROC_ERR

        ' Each Item call looks up a control by name among the direct children of the previous
        ' container, so the names must match the form's designer names exactly. If frmFundDedPay
        ' is not open, OpenForms.Item returns Nothing and the following .Controls access raises an
        ' error that goes to PROC_ERR. The same happens if fraCompany is not found.
        objItem = Application.OpenForms.Item("frmFundDedPay").Controls.Item("fraCompany").Controls.Item("lstCompany")

        ' Items.Count is never below zero, so an empty list with Count 0 also passes this test. In
        ' practice, any list box the lookup finds leads into the assignments below.
        If objItem.Items.Count >= 0 Then
            With mobjReport

                ' Each assignment places the value between single quotes, turning it into a string
                ' literal in Crystal formula syntax. For example, a ReportTitle of Summary becomes
                ' the formula text 'Summary', which the report shows as Summary. The & operator
                ' converts non-string values to text first, so a number such as 150 becomes '150'.
                robjReport.DataDefinition.FormulaFields.Item("txtReportTitle").Text = "'" & gobjGlobalData.FundDedPayReport.ReportTitle & "'"
                ' Tax group: report fields txtTax1 to txtTax12 take Tax1 to Tax12 in matching
                ' order. Adding or renaming a numbered field in the report design needs a matching
                ' line here, because fields not set keep whatever formula text the report already
                ' carries.
                robjReport.DataDefinition.FormulaFields.Item("txtTax1").Text = "'" & gobjGlobalData.FundDedPayReport.Tax1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax2").Text = "'" & gobjGlobalData.FundDedPayReport.Tax2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax3").Text = "'" & gobjGlobalData.FundDedPayReport.Tax3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax4").Text = "'" & gobjGlobalData.FundDedPayReport.Tax4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax5").Text = "'" & gobjGlobalData.FundDedPayReport.Tax5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax6").Text = "'" & gobjGlobalData.FundDedPayReport.Tax6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax7").Text = "'" & gobjGlobalData.FundDedPayReport.Tax7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax8").Text = "'" & gobjGlobalData.FundDedPayReport.Tax8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax9").Text = "'" & gobjGlobalData.FundDedPayReport.Tax9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax10").Text = "'" & gobjGlobalData.FundDedPayReport.Tax10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax11").Text = "'" & gobjGlobalData.FundDedPayReport.Tax11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTax12").Text = "'" & gobjGlobalData.FundDedPayReport.Tax12 & "'"
                ' The Total field takes property 13 rather than a sum of the twelve lines above.
                ' Any total shown is therefore only as correct as the Tax13 value prepared
                ' elsewhere.
                robjReport.DataDefinition.FormulaFields.Item("txtTaxTotal").Text = "'" & gobjGlobalData.FundDedPayReport.Tax13 & "'"

                ' Stat group follows the same layout: txtStat1 to txtStat12 from Stat1 to Stat12
                ' in matching order.
                robjReport.DataDefinition.FormulaFields.Item("txtStat1").Text = "'" & gobjGlobalData.FundDedPayReport.Stat1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat2").Text = "'" & gobjGlobalData.FundDedPayReport.Stat2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat3").Text = "'" & gobjGlobalData.FundDedPayReport.Stat3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat4").Text = "'" & gobjGlobalData.FundDedPayReport.Stat4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat5").Text = "'" & gobjGlobalData.FundDedPayReport.Stat5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat6").Text = "'" & gobjGlobalData.FundDedPayReport.Stat6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat7").Text = "'" & gobjGlobalData.FundDedPayReport.Stat7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat8").Text = "'" & gobjGlobalData.FundDedPayReport.Stat8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat9").Text = "'" & gobjGlobalData.FundDedPayReport.Stat9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat10").Text = "'" & gobjGlobalData.FundDedPayReport.Stat10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat11").Text = "'" & gobjGlobalData.FundDedPayReport.Stat11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtStat12").Text = "'" & gobjGlobalData.FundDedPayReport.Stat12 & "'"
                ' As with the Tax group, the total comes straight from Stat13 and is not summed
                ' here.
                robjReport.DataDefinition.FormulaFields.Item("txtStatTotal").Text = "'" & gobjGlobalData.FundDedPayReport.Stat13 & "'"

                ' The report field names and source property names differ in this group. The
                ' txtNICHoliday fields are filled from the EmpAllowance properties, so renaming
                ' either side must keep this pairing intact.
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday1").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday2").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday3").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday4").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday5").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday6").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday7").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday8").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday9").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday10").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday11").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtNICHoliday12").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance12 & "'"
                ' txtNICHolidayTotal takes EmpAllowance13, following the same rule that the
                ' thirteenth property supplies the total.
                robjReport.DataDefinition.FormulaFields.Item("txtNICHolidayTotal").Text = "'" & gobjGlobalData.FundDedPayReport.EmpAllowance13 & "'"

                ' CIS group: fields txtCIS1 to txtCIS12 map one to one onto CIS1 to CIS12.
                robjReport.DataDefinition.FormulaFields.Item("txtCIS1").Text = "'" & gobjGlobalData.FundDedPayReport.CIS1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS2").Text = "'" & gobjGlobalData.FundDedPayReport.CIS2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS3").Text = "'" & gobjGlobalData.FundDedPayReport.CIS3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS4").Text = "'" & gobjGlobalData.FundDedPayReport.CIS4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS5").Text = "'" & gobjGlobalData.FundDedPayReport.CIS5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS6").Text = "'" & gobjGlobalData.FundDedPayReport.CIS6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS7").Text = "'" & gobjGlobalData.FundDedPayReport.CIS7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS8").Text = "'" & gobjGlobalData.FundDedPayReport.CIS8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS9").Text = "'" & gobjGlobalData.FundDedPayReport.CIS9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS10").Text = "'" & gobjGlobalData.FundDedPayReport.CIS10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS11").Text = "'" & gobjGlobalData.FundDedPayReport.CIS11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtCIS12").Text = "'" & gobjGlobalData.FundDedPayReport.CIS12 & "'"
                ' CIS13 feeds txtCISTotal. If that field is missing from the report,
                ' FormulaFields.Item raises an error, so every group from here down stays unset.
                robjReport.DataDefinition.FormulaFields.Item("txtCISTotal").Text = "'" & gobjGlobalData.FundDedPayReport.CIS13 & "'"

                ' TaxDed group: txtTaxDed1 to txtTaxDed12 from TaxDed1 to TaxDed12, with the total
                ' following on the thirteenth line.
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed1").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed2").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed3").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed4").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed5").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed6").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed7").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed8").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed9").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed10").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed11").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDed12").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed12 & "'"
                ' TaxDed13 supplies txtTaxDedTotal directly, as in every other group.
                robjReport.DataDefinition.FormulaFields.Item("txtTaxDedTotal").Text = "'" & gobjGlobalData.FundDedPayReport.TaxDed13 & "'"

                ' Payments group: txtPayments1 to txtPayments12 from Payments1 to Payments12 in
                ' matching order.
                robjReport.DataDefinition.FormulaFields.Item("txtPayments1").Text = "'" & gobjGlobalData.FundDedPayReport.Payments1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments2").Text = "'" & gobjGlobalData.FundDedPayReport.Payments2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments3").Text = "'" & gobjGlobalData.FundDedPayReport.Payments3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments4").Text = "'" & gobjGlobalData.FundDedPayReport.Payments4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments5").Text = "'" & gobjGlobalData.FundDedPayReport.Payments5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments6").Text = "'" & gobjGlobalData.FundDedPayReport.Payments6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments7").Text = "'" & gobjGlobalData.FundDedPayReport.Payments7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments8").Text = "'" & gobjGlobalData.FundDedPayReport.Payments8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments9").Text = "'" & gobjGlobalData.FundDedPayReport.Payments9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments10").Text = "'" & gobjGlobalData.FundDedPayReport.Payments10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments11").Text = "'" & gobjGlobalData.FundDedPayReport.Payments11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtPayments12").Text = "'" & gobjGlobalData.FundDedPayReport.Payments12 & "'"
                ' Payments13 supplies the Payments total. The quoting rule still applies, so the
                ' report sees text, not a number, unless its own formulas convert it.
                robjReport.DataDefinition.FormulaFields.Item("txtPaymentsTotal").Text = "'" & gobjGlobalData.FundDedPayReport.Payments13 & "'"

                ' The report fields are named txtIR while the source properties are named
                ' IRReturn. Numbers 1 to 12 pair positionally, and IRReturn13 feeds txtIRTotal.
                robjReport.DataDefinition.FormulaFields.Item("txtIR1").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR2").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR3").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR4").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR5").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR6").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR7").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR8").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR9").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR10").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR11").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtIR12").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn12 & "'"
                ' This total, like the others, is passed through unchanged from the global object.
                robjReport.DataDefinition.FormulaFields.Item("txtIRTotal").Text = "'" & gobjGlobalData.FundDedPayReport.IRReturn13 & "'"

                ' BACS group: txtBACS1 to txtBACS12 from AlreadySentByBACS1 to
                ' AlreadySentByBACS12. It is the only group here with twelve lines and no Total
                ' assignment.
                robjReport.DataDefinition.FormulaFields.Item("txtBACS1").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS2").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS3").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS4").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS5").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS6").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS7").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS8").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS9").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS10").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtBACS11").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS11 & "'"
                ' Last BACS line; no txtBACSTotal field is set, so any total the report shows for
                ' this group must come from the report's own design.
                robjReport.DataDefinition.FormulaFields.Item("txtBACS12").Text = "'" & gobjGlobalData.FundDedPayReport.AlreadySentByBACS12 & "'"

                ' SSP group: txtSSP1 to txtSSP12 from SSPRecovery1 to SSPRecovery12.
                robjReport.DataDefinition.FormulaFields.Item("txtSSP1").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP2").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP3").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP4").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP5").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP6").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP7").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP8").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP9").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP10").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP11").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSSP12").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery12 & "'"
                ' SSPRecovery13 feeds txtSSPTotal using the same thirteenth-property rule.
                robjReport.DataDefinition.FormulaFields.Item("txtSSPTotal").Text = "'" & gobjGlobalData.FundDedPayReport.SSPRecovery13 & "'"

                ' SMP group: txtSMP1 to txtSMP12 from SMPRecovery1 to SMPRecovery12.
                robjReport.DataDefinition.FormulaFields.Item("txtSMP1").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP2").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP3").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP4").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP5").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP6").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP7").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP8").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP9").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP10").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP11").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMP12").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery12 & "'"
                ' SMPRecovery13 is the SMP total; it is copied as supplied, not computed.
                robjReport.DataDefinition.FormulaFields.Item("txtSMPTotal").Text = "'" & gobjGlobalData.FundDedPayReport.SMPRecovery13 & "'"

                ' The report fields are named txtSMPNI while the source properties are named
                ' SMPNIComp; numbers pair positionally.
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI1").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI2").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI3").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI4").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI5").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI6").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI7").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI8").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI9").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI10").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI11").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNI12").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp12 & "'"
                ' SMPNIComp13 feeds the SMPNI total.
                robjReport.DataDefinition.FormulaFields.Item("txtSMPNITotal").Text = "'" & gobjGlobalData.FundDedPayReport.SMPNIComp13 & "'"

                ' The report fields are named txtSPP while the source properties are named
                ' OSPPRecovery. The pairing is by number only, so keep it when either name set
                ' changes.
                robjReport.DataDefinition.FormulaFields.Item("txtSPP1").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP2").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP3").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP4").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP5").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP6").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP7").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP8").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP9").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP10").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP11").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPP12").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery12 & "'"
                ' OSPPRecovery13 supplies txtSPPTotal.
                robjReport.DataDefinition.FormulaFields.Item("txtSPPTotal").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPRecovery13 & "'"

                ' The report fields are named txtSPPNIComp while the source properties are named
                ' OSPPNIComp; numbers 1 to 12 pair in order.
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp1").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp2").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp3").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp4").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp5").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp6").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp7").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp8").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp9").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp10").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp11").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNIComp12").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp12 & "'"
                ' OSPPNIComp13 supplies the total for this group.
                robjReport.DataDefinition.FormulaFields.Item("txtSPPNICompTotal").Text = "'" & gobjGlobalData.FundDedPayReport.OSPPNIComp13 & "'"

                ' ASPP group: txtASPP1 to txtASPP12 from ASPPRecovery1 to ASPPRecovery12.
                robjReport.DataDefinition.FormulaFields.Item("txtASPP1").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP2").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP3").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP4").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP5").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP6").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP7").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP8").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP9").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP10").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP11").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPP12").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery12 & "'"
                ' ASPPRecovery13 feeds txtASPPTotal.
                robjReport.DataDefinition.FormulaFields.Item("txtASPPTotal").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPRecovery13 & "'"

                ' ASPPNIComp group: report and source names share the ASPPNIComp stem, mapped
                ' number for number.
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp1").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp2").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp3").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp4").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp5").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp6").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp7").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp8").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp9").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp10").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp11").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNIComp12").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp12 & "'"
                ' ASPPNIComp13 supplies the total.
                robjReport.DataDefinition.FormulaFields.Item("txtASPPNICompTotal").Text = "'" & gobjGlobalData.FundDedPayReport.ASPPNIComp13 & "'"

                ' SAP group: txtSAP1 to txtSAP12 from SAPRecovery1 to SAPRecovery12.
                robjReport.DataDefinition.FormulaFields.Item("txtSAP1").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP2").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP3").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP4").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP5").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP6").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP7").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP8").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP9").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP10").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP11").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAP12").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery12 & "'"
                ' SAPRecovery13 feeds txtSAPTotal.
                robjReport.DataDefinition.FormulaFields.Item("txtSAPTotal").Text = "'" & gobjGlobalData.FundDedPayReport.SAPRecovery13 & "'"


                ' The report fields are named txtSAPNI while the source properties are named
                ' SAPNIComp. This is the last group, so an error anywhere above leaves it unset.
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI1").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp1 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI2").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp2 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI3").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp3 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI4").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp4 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI5").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp5 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI6").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp6 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI7").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp7 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI8").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp8 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI9").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp9 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI10").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp10 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI11").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp11 & "'"
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNI12").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp12 & "'"
                ' Final assignment. Reaching the line after it means every named formula field was
                ' found and set without error.
                robjReport.DataDefinition.FormulaFields.Item("txtSAPNITotal").Text = "'" & gobjGlobalData.FundDedPayReport.SAPNIComp13 & "'"

            End With
        End If

' Single exit point, reached by normal fall-through and from the error handler alike, so the sub
' has only one place where it returns.
PROC_EXIT:
        ' Exit Sub keeps normal execution from falling into the error handler below.
        Exit Sub

' Reached only through On Error GoTo, when any statement from the form lookup through the last
' formula assignment raises an error.
PROC_ERR:
        With Err
            ' DisplayErrorMessage receives the Err object, which still holds the number and
            ' description of the failing statement. That is the only place the failure is
            ' reported.
            DisplayErrorMessage(Err)
        End With
        ' Returns through PROC_EXIT instead of rethrowing, so the caller cannot tell from the call
        ' itself that some or all formula fields were left unset.
        GoTo PROC_EXIT
    End Sub
End Module
