' Fills this form's tax boxes from the PAYEDATA of the open frmMain, and lays out the NI grid for
' a given tax-year string. Each NI row is a label plus txtBFNI, txtThisPeriod and txtCFNI boxes.
' PopulateTax only reads frmMain's data and writes text, so frmMain must already be open under the
' name "frmMain". ShowNIControls first makes all fourteen rows visible, then sets the row captions
' for the matched year, hides the rows past the last one that year uses, and finally captions
' fraNIC with the year. Both routines share one error pattern: a project-level Source is retagged
' with the routine's name, and the error is then raised again to the caller.
Partial Friend Class frmMoreInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read as a numeric format pattern, the leading # digits are optional and "0.00" forces at
    ''' least one whole digit and exactly two decimals, with no thousands separator. So 1234.5 would
    ''' show as 1234.50 and 0 as 0.00. Every figure in PopulateTax, tax-rate percentages included,
    ''' goes through this pattern.
    ''' </summary>
    Private Const mstr_CURRENCY_FORMAT As String = "################0.00"

    ''' <summary>
    ''' Copies each PAYEDATA figure into its text box one for one, with a single derived value for
    ''' taxable benefits. It writes display text only and changes nothing on frmMain.
    ''' </summary>
    Private Sub PopulateTax()

        On Error GoTo ErrHandler

        ' The form is found by its name string. If frmMain is not open, the OpenForms lookup gives
        ' Nothing, the first member access fails, and the failure is handled at ErrHandler instead
        ' of leaving half-filled boxes unreported. The With target is evaluated once, so every
        ' line below reads the same PAYEDATA object.
        With CType(Application.OpenForms("frmMain"), frmMain).PAYEDATA
            txtCFPayTD.Text = FormatString(.CFPaytoDate, mstr_CURRENCY_FORMAT)
            txtFreePayTD.Text = FormatString(.FreePaytoDate, mstr_CURRENCY_FORMAT)
            txtAdditionalPayTD.Text = FormatString(.AdditionalPaytoDate, mstr_CURRENCY_FORMAT)
            txtTaxablePayTD.Text = FormatString(.TaxablePaytoDate, mstr_CURRENCY_FORMAT)
            txtTaxDueTD.Text = FormatString(.TaxDueToDate, mstr_CURRENCY_FORMAT)
            ' This is the only box whose value is computed here. The brought-forward benefit and
            ' this period's benefit are added before formatting, so 120 and 30.5 would display as
            ' 150.50.
            txtTaxableBenefitsTD.Text = FormatString(.BFTaxableBenefit + .TaxableBenefitTP, mstr_CURRENCY_FORMAT)
            txtKCodeRegLimit.Text = FormatString(.KCodeRegLimit, mstr_CURRENCY_FORMAT)
            txtTaxThisPeriod.Text = FormatString(.TaxThisPeriod, mstr_CURRENCY_FORMAT)
            txtKCodeTaxUnpaid.Text = FormatString(.KCodeTaxUnpaid, mstr_CURRENCY_FORMAT)
            txtCFTaxPaid.Text = FormatString(.CFTaxPaid, mstr_CURRENCY_FORMAT)
            txtTaxRebateHeld.Text = FormatString(.TaxRebateHeld, mstr_CURRENCY_FORMAT)
            ' Rate bands one to three use indexes 0 to 2 of the control arrays. Each band's
            ' percentage sits beside the amount of tax paid at that rate.
            txtBandTaxRate(0).Text = FormatString(.TaxPercentage1, mstr_CURRENCY_FORMAT)
            txtTaxPaid(0).Text = FormatString(.TaxAmountAtRate1, mstr_CURRENCY_FORMAT)
            txtBandTaxRate(1).Text = FormatString(.TaxPercentage2, mstr_CURRENCY_FORMAT)
            txtTaxPaid(1).Text = FormatString(.TaxAmountAtRate2, mstr_CURRENCY_FORMAT)
            txtBandTaxRate(2).Text = FormatString(.TaxPercentage3, mstr_CURRENCY_FORMAT)
            txtTaxPaid(2).Text = FormatString(.TaxAmountAtRate3, mstr_CURRENCY_FORMAT)
            ' The fourth band is reached through its own named controls, not through index 3 of
            ' txtBandTaxRate and txtTaxPaid.
            _txtBandTaxRate_3.Text = FormatString(.TaxPercentage4, mstr_CURRENCY_FORMAT)
            _txtTaxPaid_3.Text = FormatString(.TaxAmountAtRate4, mstr_CURRENCY_FORMAT)
        End With

        ' Without this exit, a successful run would fall into ErrHandler and raise an error even
        ' though nothing failed.
        Exit Sub
ErrHandler:
        With Err()
            ' Only an error whose Source is still the project name "NORSAVEL", in any case, is
            ' relabelled with this procedure. An error already tagged by a deeper routine keeps
            ' its own source.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.PopulateTax"
            End If
            ' The error is always passed on with its original number and description, so the
            ' caller decides how to report it. PopulateTax never swallows a failure.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub
    ''' <summary>
    ''' Labels and shows or hides the NI rows for the tax year in vstrTaxYear. The result is True
    ''' whenever the function returns normally. On any error the function raises instead of
    ''' returning, so callers never see False from it.
    ''' </summary>
    Private Function ShowNIControls(ByVal vstrTaxYear As String) As Boolean

        On Error GoTo ErrHandler

        ' The return value is set before any control is touched, so every normal exit path reports
        ' True.
        ShowNIControls = True
        'make all NIC controls visible
        lblNicFormLabel(0).Visible = True
        ' Every row is shown first so that the Select Case below only has to hide rows. Without
        ' this, rows hidden for an earlier year would stay hidden when a year that uses more rows
        ' is shown later.
        txtBFNI(0).Visible = True
        txtThisPeriod(0).Visible = True
        txtCFNI(0).Visible = True
        lblNicFormLabel(1).Visible = True
        txtBFNI(1).Visible = True
        txtThisPeriod(1).Visible = True
        txtCFNI(1).Visible = True
        lblNicFormLabel(2).Visible = True
        txtBFNI(2).Visible = True
        txtThisPeriod(2).Visible = True
        txtCFNI(2).Visible = True
        lblNicFormLabel(3).Visible = True
        txtBFNI(3).Visible = True
        txtThisPeriod(3).Visible = True
        txtCFNI(3).Visible = True
        lblNicFormLabel(4).Visible = True
        txtBFNI(4).Visible = True
        txtThisPeriod(4).Visible = True
        txtCFNI(4).Visible = True
        lblNicFormLabel(5).Visible = True
        txtBFNI(5).Visible = True
        txtThisPeriod(5).Visible = True
        txtCFNI(5).Visible = True
        lblNicFormLabel(6).Visible = True
        txtBFNI(6).Visible = True
        txtThisPeriod(6).Visible = True
        txtCFNI(6).Visible = True
        lblNicFormLabel(7).Visible = True
        txtBFNI(7).Visible = True
        txtThisPeriod(7).Visible = True
        txtCFNI(7).Visible = True
        lblNicFormLabel(8).Visible = True
        txtBFNI(8).Visible = True
        txtThisPeriod(8).Visible = True
        txtCFNI(8).Visible = True
        lblNicFormLabel(9).Visible = True
        txtBFNI(9).Visible = True
        txtThisPeriod(9).Visible = True
        txtCFNI(9).Visible = True
        lblNicFormLabel(10).Visible = True
        txtBFNI(10).Visible = True
        txtThisPeriod(10).Visible = True
        txtCFNI(10).Visible = True
        lblNicFormLabel(11).Visible = True
        txtBFNI(11).Visible = True
        txtThisPeriod(11).Visible = True
        txtCFNI(11).Visible = True
        lblNicFormLabel(12).Visible = True
        txtBFNI(12).Visible = True
        txtThisPeriod(12).Visible = True
        txtCFNI(12).Visible = True
        ' Row 13 is addressed through separately named controls, not through the arrays, and the
        ' same holds wherever row 13 appears below.
        _lblNicFormLabel_13.Visible = True
        _txtBFNI_13.Visible = True
        _txtThisPeriod_13.Visible = True
        _txtCFNI_13.Visible = True
        'now set text and visibility properties of controls
        'for each Tax year
        Select Case vstrTaxYear
            ' These three years use rows 0 to 9, ten rows. Earnings take a single row, and the
            ' employer NIC holiday figure comes last.
            Case "1996-1997", "1997-1998", "1998-1999"
                lblNicFormLabel(0).Text = "NI Earnings (1a)"
                lblNicFormLabel(1).Text = "Total NI (1b)"
                lblNicFormLabel(2).Text = "Employee NI (1c)"
                lblNicFormLabel(3).Text = "Employer NI"
                lblNicFormLabel(4).Text = "NI C/out Earns. (1d)"
                lblNicFormLabel(5).Text = "NI C/out Contr. (1e)"
                lblNicFormLabel(6).Text = "SSP Paid (1f)"
                lblNicFormLabel(7).Text = "SMP Paid (1g)"
                lblNicFormLabel(8).Text = "SMP Reclaimed (1h)"
                lblNicFormLabel(9).Text = "Employer NIC Holiday"
                lblNicFormLabel(10).Visible = False
                txtBFNI(10).Visible = False
                txtThisPeriod(10).Visible = False
                txtCFNI(10).Visible = False
                lblNicFormLabel(11).Visible = False
                txtBFNI(11).Visible = False
                txtThisPeriod(11).Visible = False
                txtCFNI(11).Visible = False
                lblNicFormLabel(12).Visible = False
                txtBFNI(12).Visible = False
                txtThisPeriod(12).Visible = False
                txtCFNI(12).Visible = False
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
            ' Here earnings are split into three bands up to LEL, LEL to ET and ET to UEL. An NI
            ' rebate row is added, and rows 0 to 10 are shown.
            Case "1999-2000"
                lblNicFormLabel(0).Text = "Up to LEL Earn. (1a)"
                lblNicFormLabel(1).Text = "LEL to ET Earn. (1b)"
                lblNicFormLabel(2).Text = "ET to UEL Earn. (1c)"
                lblNicFormLabel(3).Text = "Total NI (1d)"
                lblNicFormLabel(4).Text = "Employee NI (1e)"
                lblNicFormLabel(5).Text = "Employer NI"
                lblNicFormLabel(6).Text = "NI Rebate (1f)"
                lblNicFormLabel(7).Text = "SSP Paid (1g)"
                lblNicFormLabel(8).Text = "SMP Paid (1h)"
                lblNicFormLabel(9).Text = "SMP Reclaimed (1i)"
                lblNicFormLabel(10).Text = "Employer NIC Holiday"
                lblNicFormLabel(11).Visible = False
                txtBFNI(11).Visible = False
                txtThisPeriod(11).Visible = False
                txtCFNI(11).Visible = False
                lblNicFormLabel(12).Visible = False
                txtBFNI(12).Visible = False
                txtThisPeriod(12).Visible = False
                txtCFNI(12).Visible = False
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
            ' Uses separate EeT and ErT thresholds, so there are four earnings bands, plus Ee and
            ' Er rebate rows. The layout ends at SMP Paid in row 10, giving eleven visible rows.
            Case "2000-2001"
                lblNicFormLabel(0).Text = "Up to LEL Earn. (1a)"
                lblNicFormLabel(1).Text = "LEL to EeT Earn. (1b)"
                lblNicFormLabel(2).Text = "EeT to ErT Earn. (1c)"
                lblNicFormLabel(3).Text = "ErT to UEL Earn. (1d)"
                lblNicFormLabel(4).Text = "Total NI (1e)"
                lblNicFormLabel(5).Text = "Employee NI (1f)"
                lblNicFormLabel(6).Text = "Employer NI"
                lblNicFormLabel(7).Text = "NI Ee Rebate (1g)"
                lblNicFormLabel(8).Text = "NI Er Rebate (1h)"
                lblNicFormLabel(9).Text = "SSP Paid (1i)"
                lblNicFormLabel(10).Text = "SMP Paid (1j)"
                lblNicFormLabel(11).Visible = False
                txtBFNI(11).Visible = False
                txtThisPeriod(11).Visible = False
                txtCFNI(11).Visible = False
                lblNicFormLabel(12).Visible = False
                txtBFNI(12).Visible = False
                txtThisPeriod(12).Visible = False
                txtCFNI(12).Visible = False
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
            ' Returns to three earnings bands with both rebate rows. It ends at SMP Paid in row 9,
            ' so rows 10 to 13 are hidden and only ten rows show.
            Case "2001-2002", "2002-2003"
                lblNicFormLabel(0).Text = "Up to LEL Earn. (1a)"
                lblNicFormLabel(1).Text = "LEL to ET Earn. (1b)"
                lblNicFormLabel(2).Text = "ET to UEL Earn. (1c)"
                lblNicFormLabel(3).Text = "Total NI (1d)"
                lblNicFormLabel(4).Text = "Employee NI (1e)"
                lblNicFormLabel(5).Text = "Employer NI"
                lblNicFormLabel(6).Text = "NI Ee Rebate (1f)"
                lblNicFormLabel(7).Text = "NI Er Rebate (1g)"
                lblNicFormLabel(8).Text = "SSP Paid (1h)"
                lblNicFormLabel(9).Text = "SMP Paid (1i)"
                lblNicFormLabel(10).Visible = False
                txtBFNI(10).Visible = False
                txtThisPeriod(10).Visible = False
                txtCFNI(10).Visible = False
                lblNicFormLabel(11).Visible = False
                txtBFNI(11).Visible = False
                txtThisPeriod(11).Visible = False
                txtCFNI(11).Visible = False
                lblNicFormLabel(12).Visible = False
                txtBFNI(12).Visible = False
                txtThisPeriod(12).Visible = False
                txtCFNI(12).Visible = False
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
            ' Drops the rebate rows and adds an Above UEL earnings row, plus SPP and SAP rows.
            ' Rows 0 to 10 are visible.
            Case "2003-2004", "2004-2005", "2005-2006", "2006-2007", "2007-2008", "2008-2009"
                lblNicFormLabel(0).Text = "Up to LEL Earn. (1a)"
                lblNicFormLabel(1).Text = "LEL to ET Earn. (1b)"
                lblNicFormLabel(2).Text = "ET to UEL Earn. (1c)"
                lblNicFormLabel(3).Text = "Above UEL Earn."
                lblNicFormLabel(4).Text = "Total NI (1d)"
                lblNicFormLabel(5).Text = "Employee NI (1e)"
                lblNicFormLabel(6).Text = "Employer NI"
                lblNicFormLabel(7).Text = "SSP Paid (1f)"
                lblNicFormLabel(8).Text = "SMP Paid (1g)"
                lblNicFormLabel(9).Text = "SPP Paid (1h)"
                lblNicFormLabel(10).Text = "SAP Paid (1i)"
                lblNicFormLabel(11).Visible = False
                txtBFNI(11).Visible = False
                txtThisPeriod(11).Visible = False
                txtCFNI(11).Visible = False
                lblNicFormLabel(12).Visible = False
                txtBFNI(12).Visible = False
                txtThisPeriod(12).Visible = False
                txtCFNI(12).Visible = False
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
            ' Splits the ET to UEL band at UAP, moving every later row down by one. Rows 0 to 11
            ' are visible.
            Case "2009-2010", "2010-2011"
                lblNicFormLabel(0).Text = "Up to LEL Earn. (1a)"
                lblNicFormLabel(1).Text = "LEL to ET Earn. (1b)"
                lblNicFormLabel(2).Text = "ET to UAP Earn. (1c)"
                lblNicFormLabel(3).Text = "UAP to UEL Earn. (1d)"
                lblNicFormLabel(4).Text = "Above UEL Earn."
                lblNicFormLabel(5).Text = "Total NI (1e)"
                lblNicFormLabel(6).Text = "Employee NI (1f)"
                lblNicFormLabel(7).Text = "Employer NI"
                lblNicFormLabel(8).Text = "SSP Paid (1g)"
                lblNicFormLabel(9).Text = "SMP Paid (1h)"
                lblNicFormLabel(10).Text = "SPP Paid (1i)"
                lblNicFormLabel(11).Text = "SAP Paid (1j)"
                lblNicFormLabel(12).Visible = False
                txtBFNI(12).Visible = False
                txtThisPeriod(12).Visible = False
                txtCFNI(12).Visible = False
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
            ' Same twelve-row shape as the previous branch, with PT in place of ET and OSPP in
            ' place of SPP.
            Case "2011-2012", "2012-2013", "2013-2014", "2014-2015"
                lblNicFormLabel(0).Text = "Up to LEL Earn. (1a)"
                lblNicFormLabel(1).Text = "LEL to PT Earn. (1b)"
                lblNicFormLabel(2).Text = "PT to UAP Earn. (1c)"
                lblNicFormLabel(3).Text = "UAP to UEL Earn. (1d)"
                lblNicFormLabel(4).Text = "Above UEL Earn."
                lblNicFormLabel(5).Text = "Total NI (1e)"
                lblNicFormLabel(6).Text = "Employee NI (1f)"
                lblNicFormLabel(7).Text = "Employer NI"
                lblNicFormLabel(8).Text = "SSP Paid (1g)"
                lblNicFormLabel(9).Text = "SMP Paid (1h)"
                lblNicFormLabel(10).Text = "OSPP Paid (1i)"
                lblNicFormLabel(11).Text = "SAP Paid (1k)"
                lblNicFormLabel(12).Visible = False
                txtBFNI(12).Visible = False
                txtThisPeriod(12).Visible = False
                txtCFNI(12).Visible = False
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
            ' This is the only year that shows thirteen rows, 0 to 12. It has both an ST band and
            ' a UAP band, and its captions carry no bracketed references. Its row 12 caption is
            ' written through the separately named label, while the row 12 text boxes keep the
            ' visibility set at the top.
            Case "2015-2016"
                lblNicFormLabel(0).Text = "Up to LEL Earn."
                lblNicFormLabel(1).Text = "LEL to PT Earn."
                lblNicFormLabel(2).Text = "PT to ST Earn."
                lblNicFormLabel(3).Text = "ST to UAP Earn."
                lblNicFormLabel(4).Text = "UAP to UEL Earn."
                lblNicFormLabel(5).Text = "Above UEL Earn."
                lblNicFormLabel(6).Text = "Total NI"
                lblNicFormLabel(7).Text = "Employee NI"
                lblNicFormLabel(8).Text = "Employer NI"
                lblNicFormLabel(9).Text = "SSP Paid"
                lblNicFormLabel(10).Text = "SMP Paid"
                lblNicFormLabel(11).Text = "OSPP Paid"
                _lblNicFormLabel_12.Text = "SAP Paid"
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
            ' Any other string lands here, including later years, an empty string and unlisted
            ' spellings; "2016-2017", for example, takes this branch. The layout keeps the ST band
            ' but has no UAP row, so it shows twelve rows, 0 to 11.
            Case Else
                lblNicFormLabel(0).Text = "Up to LEL Earn."
                lblNicFormLabel(1).Text = "LEL to PT Earn."
                lblNicFormLabel(2).Text = "PT to ST Earn."
                lblNicFormLabel(3).Text = "ST to UEL Earn."
                lblNicFormLabel(4).Text = "Above UEL Earn."
                lblNicFormLabel(5).Text = "Total NI"
                lblNicFormLabel(6).Text = "Employee NI"
                lblNicFormLabel(7).Text = "Employer NI"
                lblNicFormLabel(8).Text = "SSP Paid"
                lblNicFormLabel(9).Text = "SMP Paid"
                lblNicFormLabel(10).Text = "OSPP Paid"
                lblNicFormLabel(11).Text = "SAP Paid"
                lblNicFormLabel(12).Visible = False
                txtBFNI(12).Visible = False
                txtThisPeriod(12).Visible = False
                txtCFNI(12).Visible = False
                _lblNicFormLabel_13.Visible = False
                _txtBFNI_13.Visible = False
                _txtThisPeriod_13.Visible = False
                _txtCFNI_13.Visible = False
        End Select
        ' The frame caption is the year string exactly as passed in, even when the Case Else
        ' layout was used for an unrecognised value.
        fraNIC.Text = vstrTaxYear

        ' Stops a successful run from entering ErrHandler, which would otherwise raise even though
        ' nothing failed.
        Exit Function

ErrHandler:
        With Err()
            ' Applies the same rule as in PopulateTax: only an error still tagged with the project
            ' name as its Source is relabelled with this routine's name.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMoreinfo.ShowNIControls"
            End If
            ' The error is raised again with its original number and description, so a failure
            ' partway through can leave some rows relabelled and others not.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
