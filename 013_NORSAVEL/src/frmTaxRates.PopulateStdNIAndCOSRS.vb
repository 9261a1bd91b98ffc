' Fills the labels of the tax-rates form with figures read from one rates object passed in as an
' argument. There is one method per group of labels: the standard grid, the standard grid for the
' *_2016Onwards labels, and the COSRS grid. Each method picks a row code, reads NICRates(code,
' column), formats the number to two decimals and writes it into a fixed label. It also blanks the
' band labels that it has no column for. Employer rows read the same column positions as employee
' rows, shifted by 16. The methods write disjoint sets of labels and share no other state, so they
' can run in any order. Each one either returns True or re-raises the first run-time error it
' meets.
Partial Friend Class frmTaxRates
    Inherits System.Windows.Forms.Form

    'Local Procedures/Functions

    Public Function PopulateStdNI(ByVal vobjPAYE1617 As BELDAVO.PAYEX) As Boolean
        ' Any run-time error after this point jumps to ErrLabel, so the first failing read or
        ' format stops the method. Labels already written keep their new text, and the later
        ' labels keep whatever they showed before.
        On Error GoTo ErrLabel

        Dim lintPAYECode As Integer
        Dim objPAYE1617 As BELDAVO.PAYEX

        ' The method works through a local copy of the reference, so clearing it at the end leaves
        ' the caller's variable alone.
        objPAYE1617 = vobjPAYE1617

        ' Row code 0 feeds the first employee row here and is used again further down for the
        ' over-21 employer row.
        lintPAYECode = 0

        'Class A
        lblStdNITableALEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        ' The custom format always gives at least one integer digit and exactly two decimals,
        ' rounding any further digits. For example, 0.138 shows as "0.14", 112 shows as "112.00"
        ' and 0 shows as "0.00". No group separators are added, and the decimal mark follows the
        ' current culture.
        lblStdNITableABand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableABand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableABand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        ' Band4 to Band6 are blanked on every call, so they never keep text from the designer or
        ' from an earlier fill. No column feeds them in this method.
        lblStdNITableABand4.Text = ""
        lblStdNITableABand5.Text = ""
        lblStdNITableABand6.Text = ""
        ' The UEL label takes column 16, skipping columns 13 to 15, which this method never reads.
        lblStdNITableAUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        ' Row code 1 is read with the same columns as code 0: 9 to 12 for LEL and Band1 to Band3,
        ' and 16 for UEL.
        lintPAYECode = 1
        'Class B
        lblStdNITableBLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableBBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableBBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableBBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblStdNITableBBand4.Text = ""
        lblStdNITableBBand5.Text = ""
        lblStdNITableBBand6.Text = ""
        lblStdNITableBUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        lintPAYECode = 2
        'Class C
        lblStdNITableCLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableCBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableCBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableCBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblStdNITableCBand4.Text = ""
        lblStdNITableCBand5.Text = ""
        lblStdNITableCBand6.Text = ""
        lblStdNITableCUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        ' Row codes are not contiguous. After 0, 1 and 2, this row uses 10, and later rows use 12
        ' and 13. Codes 3 to 5, 11, 14 and 15 are read only by PopulateCOSRS.
        lintPAYECode = 10
        'Class J
        lblStdNITableJLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableJBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableJBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableJBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblStdNITableJBand4.Text = ""
        lblStdNITableJBand5.Text = ""
        lblStdNITableJBand6.Text = ""
        lblStdNITableJUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        ' Code 0 is read again, this time at the employer columns, each 16 past its employee
        ' counterpart. For example, 9+16=25 gives LEL, 10 to 12 become 26 to 28, and 16+16=32
        ' gives UEL.
        lintPAYECode = 0
        'Employer Rates
        lblStdNIErOver21LEL.Text = objPAYE1617.NICRates(lintPAYECode, 25).ToString("################0.00")
        lblStdNIErOver21Band1.Text = objPAYE1617.NICRates(lintPAYECode, 26).ToString("################0.00")
        lblStdNIErOver21Band2.Text = objPAYE1617.NICRates(lintPAYECode, 27).ToString("################0.00")
        lblStdNIErOver21Band3.Text = objPAYE1617.NICRates(lintPAYECode, 28).ToString("################0.00")
        ' The employer row blanks the same three band labels as the employee rows.
        lblStdNIErOver21Band4.Text = ""
        lblStdNIErOver21Band5.Text = ""
        lblStdNIErOver21Band6.Text = ""
        lblStdNIErOver21UEL.Text = objPAYE1617.NICRates(lintPAYECode, 32).ToString("################0.00")

        ' Code 12 is read twice in this method: here at the employee columns for the M labels, and
        ' again below at the employer columns.
        lintPAYECode = 12
        'Class M
        lblStdNITableMLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableMBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableMBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableMBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblStdNITableMBand4.Text = ""
        lblStdNITableMBand5.Text = ""
        lblStdNITableMBand6.Text = ""
        lblStdNITableMUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")
        ' Code 13 is used only for the Z labels, with the employee columns.
        lintPAYECode = 13
        'Class Z
        lblStdNITableZLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableZBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableZBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableZBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblStdNITableZBand4.Text = ""
        lblStdNITableZBand5.Text = ""
        lblStdNITableZBand6.Text = ""
        lblStdNITableZUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")
        ' The under-21 employer labels come from the same row as the M labels, read at columns 25
        ' to 28 and 32. Changing the code here would break that pairing.
        lintPAYECode = 12
        'Employer Rates
        lblStdNIErUnder21LEL.Text = objPAYE1617.NICRates(lintPAYECode, 25).ToString("################0.00")
        lblStdNIErUnder21Band1.Text = objPAYE1617.NICRates(lintPAYECode, 26).ToString("################0.00")
        lblStdNIErUnder21Band2.Text = objPAYE1617.NICRates(lintPAYECode, 27).ToString("################0.00")
        lblStdNIErUnder21Band3.Text = objPAYE1617.NICRates(lintPAYECode, 28).ToString("################0.00")
        lblStdNIErUnder21Band4.Text = ""
        lblStdNIErUnder21Band5.Text = ""
        lblStdNIErUnder21Band6.Text = ""
        lblStdNIErUnder21UEL.Text = objPAYE1617.NICRates(lintPAYECode, 32).ToString("################0.00")


        ' Only the local variable is cleared here; the object passed in is neither released nor
        ' changed by this line.
        objPAYE1617 = Nothing

        ' Returning here keeps a successful run from falling into ErrLabel. No path returns False,
        ' so callers see either True or a raised error.
        Return True

ErrLabel:

        ' The source is replaced only while it still reads "NORSAVEL" in any letter case. An error
        ' already tagged by a deeper routine keeps that routine's name, and only an untagged one
        ' is credited to this method.
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmTaxRates.PopulateStdNI"
        End If

        ' The error is re-raised with its original number and description, so the caller gets the
        ' same error with only the source possibly renamed. The Boolean result is never set on
        ' this path.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' This method follows PopulateStdNI row for row but writes the *_2016Onwards labels. Each row
    ''' shows only two bands, it adds a row for code 16, and it never reads columns 12 or 28.
    ''' </summary>
    Public Function PopulateStdNI2016Onwards(ByVal vobjPAYE1617 As BELDAVO.PAYEX) As Boolean
        ' Errors are routed to ErrLabel exactly as in PopulateStdNI, with the same partial-fill
        ' behaviour on failure.
        On Error GoTo ErrLabel

        Dim lintPAYECode As Integer
        Dim objPAYE1617 As BELDAVO.PAYEX

        objPAYE1617 = vobjPAYE1617

        lintPAYECode = 0

        'Class A
        lblStdNITableALEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        ' Only columns 10 and 11 are shown. Band3 joins Band4 to Band6 as blank, unlike in
        ' PopulateStdNI, where Band3 takes column 12.
        lblStdNITableABand1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableABand2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableABand3_2016Onwards.Text = ""
        lblStdNITableABand4_2016Onwards.Text = ""
        lblStdNITableABand5_2016Onwards.Text = ""
        lblStdNITableABand6_2016Onwards.Text = ""
        lblStdNITableAUEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        lintPAYECode = 1
        'Class B
        lblStdNITableBLEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableBBand1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableBBand2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableBBand3_2016Onwards.Text = ""
        lblStdNITableBBand4_2016Onwards.Text = ""
        lblStdNITableBBand5_2016Onwards.Text = ""
        lblStdNITableBBand6_2016Onwards.Text = ""
        lblStdNITableBUEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        lintPAYECode = 2
        'Class C
        lblStdNITableCLEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableCBand1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableCBand2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableCBand3_2016Onwards.Text = ""
        lblStdNITableCBand4_2016Onwards.Text = ""
        lblStdNITableCBand5_2016Onwards.Text = ""
        lblStdNITableCBand6_2016Onwards.Text = ""
        lblStdNITableCUEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        lintPAYECode = 10
        'Class J
        lblStdNITableJLEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableJBand1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableJBand2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableJBand3_2016Onwards.Text = ""
        lblStdNITableJBand4_2016Onwards.Text = ""
        lblStdNITableJBand5_2016Onwards.Text = ""
        lblStdNITableJBand6_2016Onwards.Text = ""
        lblStdNITableJUEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        lintPAYECode = 0
        'Employer Rates
        lblStdNIErOver21LEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 25).ToString("################0.00")
        lblStdNIErOver21Band1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 26).ToString("################0.00")
        lblStdNIErOver21Band2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 27).ToString("################0.00")
        lblStdNIErOver21Band3_2016Onwards.Text = ""
        lblStdNIErOver21Band4_2016Onwards.Text = ""
        lblStdNIErOver21Band5_2016Onwards.Text = ""
        lblStdNIErOver21Band6_2016Onwards.Text = ""
        lblStdNIErOver21UEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 32).ToString("################0.00")

        lintPAYECode = 12
        'Class M
        lblStdNITableMLEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableMBand1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableMBand2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableMBand3_2016Onwards.Text = ""
        lblStdNITableMBand4_2016Onwards.Text = ""
        lblStdNITableMBand5_2016Onwards.Text = ""
        lblStdNITableMBand6_2016Onwards.Text = ""
        lblStdNITableMUEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        lintPAYECode = 13
        'Class Z
        lblStdNITableZLEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableZBand1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableZBand2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableZBand3_2016Onwards.Text = ""
        lblStdNITableZBand4_2016Onwards.Text = ""
        lblStdNITableZBand5_2016Onwards.Text = ""
        lblStdNITableZBand6_2016Onwards.Text = ""
        lblStdNITableZUEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        ' Code 16 is read only by this method; PopulateStdNI has no H labels and no row for this
        ' code.
        lintPAYECode = 16
        'Class H
        lblStdNITableHLEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblStdNITableHBand1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblStdNITableHBand2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblStdNITableHBand3_2016Onwards.Text = ""
        lblStdNITableHBand4_2016Onwards.Text = ""
        lblStdNITableHBand5_2016Onwards.Text = ""
        lblStdNITableHBand6_2016Onwards.Text = ""
        lblStdNITableHUEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        ' As in PopulateStdNI, code 12 feeds both the M labels and the under-21 employer labels,
        ' here with only two employer bands.
        lintPAYECode = 12
        'Employer Rates
        lblStdNIErUnder21LEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 25).ToString("################0.00")
        lblStdNIErUnder21Band1_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 26).ToString("################0.00")
        lblStdNIErUnder21Band2_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 27).ToString("################0.00")
        lblStdNIErUnder21Band3_2016Onwards.Text = ""
        lblStdNIErUnder21Band4_2016Onwards.Text = ""
        lblStdNIErUnder21Band5_2016Onwards.Text = ""
        lblStdNIErUnder21Band6_2016Onwards.Text = ""
        lblStdNIErUnder21UEL_2016Onwards.Text = objPAYE1617.NICRates(lintPAYECode, 32).ToString("################0.00")


        ' Clearing the local reference has no effect on the argument the caller passed.
        objPAYE1617 = Nothing

        ' A normal return skips the error block below.
        Return True

ErrLabel:

        ' Same tagging rule as PopulateStdNI: only an error whose source still reads "NORSAVEL" is
        ' renamed for this method.
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmTaxRates.PopulateStdNI2016Onwards"
        End If

        ' The error is passed up unchanged apart from the possible source rename, so the caller
        ' must handle it.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' This method fills the COSRS grid the same way PopulateStdNI fills its grid, with three bands
    ''' per row. It uses row codes 3, 4, 5, 11, 14 and 15, none of which the other two methods read.
    ''' </summary>
    Public Function PopulateCOSRS(ByVal vobjPAYE1617 As BELDAVO.PAYEX) As Boolean
        On Error GoTo ErrLabel

        Dim lintPAYECode As Integer
        Dim objPAYE1617 As BELDAVO.PAYEX

        objPAYE1617 = vobjPAYE1617

        'Netherlands Antilles
        lintPAYECode = 3
        ' The letters in the label names do not follow the order of the row codes. Code 3 feeds
        ' the D labels, 4 feeds the E labels and 5 feeds the C labels, so moving a block means
        ' checking both the code and the label letter.
        lblCOSRSTableDLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblCOSRSTableDBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblCOSRSTableDBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblCOSRSTableDBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblCOSRSTableDBand4.Text = ""
        lblCOSRSTableDBand5.Text = ""
        lblCOSRSTableDBand6.Text = ""
        lblCOSRSTableDUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")


        'Iceland
        lintPAYECode = 4
        lblCOSRSTableELEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblCOSRSTableEBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblCOSRSTableEBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblCOSRSTableEBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblCOSRSTableEBand4.Text = ""
        lblCOSRSTableEBand5.Text = ""
        lblCOSRSTableEBand6.Text = ""
        lblCOSRSTableEUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        'Liechtenstein
        lintPAYECode = 5
        lblCOSRSTableCLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblCOSRSTableCBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblCOSRSTableCBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblCOSRSTableCBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblCOSRSTableCBand4.Text = ""
        lblCOSRSTableCBand5.Text = ""
        lblCOSRSTableCBand6.Text = ""
        lblCOSRSTableCUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        'Class L
        lintPAYECode = 11
        ' Code 11 feeds the L labels, using the same employee columns 9 to 12 and 16 as the rows
        ' above.
        lblCOSRSTableLLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblCOSRSTableLBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblCOSRSTableLBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblCOSRSTableLBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblCOSRSTableLBand4.Text = ""
        lblCOSRSTableLBand5.Text = ""
        lblCOSRSTableLBand6.Text = ""
        lblCOSRSTableLUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        'Employer Rates
        lintPAYECode = 3
        ' The over-21 employer labels read code 3 at columns 25 to 28 and 32, the same row that
        ' feeds the D labels.
        lblCOSRSErOver21LEL.Text = objPAYE1617.NICRates(lintPAYECode, 25).ToString("################0.00")
        lblCOSRSErOver21Band1.Text = objPAYE1617.NICRates(lintPAYECode, 26).ToString("################0.00")
        lblCOSRSErOver21Band2.Text = objPAYE1617.NICRates(lintPAYECode, 27).ToString("################0.00")
        lblCOSRSErOver21Band3.Text = objPAYE1617.NICRates(lintPAYECode, 28).ToString("################0.00")
        lblCOSRSErOver21Band4.Text = ""
        lblCOSRSErOver21Band5.Text = ""
        lblCOSRSErOver21Band6.Text = ""
        lblCOSRSErOver21UEL.Text = objPAYE1617.NICRates(lintPAYECode, 32).ToString("################0.00")

        'Channel Islands
        lintPAYECode = 14
        lblCOSRSTableILEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblCOSRSTableIBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblCOSRSTableIBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblCOSRSTableIBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblCOSRSTableIBand4.Text = ""
        lblCOSRSTableIBand5.Text = ""
        lblCOSRSTableIBand6.Text = ""
        lblCOSRSTableIUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        'Isle of Man
        lintPAYECode = 15
        ' Code 15 feeds the K labels and is read only here.
        lblCOSRSTableKLEL.Text = objPAYE1617.NICRates(lintPAYECode, 9).ToString("################0.00")
        lblCOSRSTableKBand1.Text = objPAYE1617.NICRates(lintPAYECode, 10).ToString("################0.00")
        lblCOSRSTableKBand2.Text = objPAYE1617.NICRates(lintPAYECode, 11).ToString("################0.00")
        lblCOSRSTableKBand3.Text = objPAYE1617.NICRates(lintPAYECode, 12).ToString("################0.00")
        lblCOSRSTableKBand4.Text = ""
        lblCOSRSTableKBand5.Text = ""
        lblCOSRSTableKBand6.Text = ""
        lblCOSRSTableKUEL.Text = objPAYE1617.NICRates(lintPAYECode, 16).ToString("################0.00")

        'Employer Rates
        lintPAYECode = 14
        lblCOSRSErUnder21LEL.Text = objPAYE1617.NICRates(lintPAYECode, 25).ToString("################0.00")
        lblCOSRSErUnder21Band1.Text = objPAYE1617.NICRates(lintPAYECode, 26).ToString("################0.00")
        lblCOSRSErUnder21Band2.Text = objPAYE1617.NICRates(lintPAYECode, 27).ToString("################0.00")
        lblCOSRSErUnder21Band3.Text = objPAYE1617.NICRates(lintPAYECode, 28).ToString("################0.00")
        lblCOSRSErUnder21Band4.Text = ""
        lblCOSRSErUnder21Band5.Text = ""
        lblCOSRSErUnder21Band6.Text = ""
        lblCOSRSErUnder21UEL.Text = objPAYE1617.NICRates(lintPAYECode, 32).ToString("################0.00")


        ' Only the local reference is dropped; the rates object itself is left as it was.
        objPAYE1617 = Nothing

        ' A normal return skips the error block, so the result is True whenever every label was
        ' written.
        Return True

ErrLabel:

        ' Same tagging rule as the other two methods: only an error whose source still reads
        ' "NORSAVEL" gets this method's name.
        If UCase$(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmTaxRates.PopulateCOSRS"
        End If

        ' The first failure is re-raised to the caller, and the labels written before it keep
        ' their new values.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' The Handles clause ties this sub to the label's Click event. The body is empty, so a click
    ''' changes nothing on the form.
    ''' </summary>
    Private Sub lblStdNITableBUEL_2016Onwards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStdNITableBUEL_2016Onwards.Click

    End Sub

    ''' <summary>
    ''' This Click handler for the LEL label of the A row also has an empty body.
    ''' </summary>
    Private Sub lblStdNITableALEL_2016Onwards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStdNITableALEL_2016Onwards.Click

    End Sub

    ''' <summary>
    ''' This handler is attached to a band label that every call blanks, and it does nothing when
    ''' clicked.
    ''' </summary>
    Private Sub lblStdNITableCBand4_2016Onwards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStdNITableCBand4_2016Onwards.Click

    End Sub

    ''' <summary>
    ''' This is another empty Click handler; removing it would also remove its Handles link to the
    ''' label.
    ''' </summary>
    Private Sub lblStdNITableJBand2_2016Onwards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStdNITableJBand2_2016Onwards.Click

    End Sub

    ''' <summary>
    ''' This label is always blanked by PopulateStdNI2016Onwards, and its click handler is empty.
    ''' </summary>
    Private Sub lblStdNIErOver21Band6_2016Onwards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStdNIErOver21Band6_2016Onwards.Click

    End Sub

    ''' <summary>
    ''' This handler belongs to a label filled from code 16, column 10, and does nothing when
    ''' clicked.
    ''' </summary>
    Private Sub lblStdNITableHBand1_2016Onwards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStdNITableHBand1_2016Onwards.Click

    End Sub

    ''' <summary>
    ''' This sub runs when focus enters the fraNMWApril container. Its body is empty, and none of
    ''' the populate methods touch that container.
    ''' </summary>
    Private Sub fraNMWApril_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraNMWApril.Enter

    End Sub
End Class
