Imports GalneRen.Pensions.Constants
Imports VELRERIX
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    Private Function PopulateGLCodeControls(vobjCompany As clsCompany) As Boolean

        'DESCRIPTION:   Populate Glcodes

        'ARGUMENTS:     Company object
        '               
        'RETURNS:       True on success

        'MODIFICATIONS: 06/08/07 IRIS problem
        '               04/09/07 Msg 518267 -  GL Account properties
        '               09/10/07 PC 698 - Populate list box from mcolGLCodeCategories

        On Error GoTo ErrHandler

        Dim intCount As Integer
        Dim colGLCodeComponents As Collection
        Dim blnAtLeastOneItem As Boolean

        With lstGLCategory

            ''Clear the listbox
            .Items.Clear()

            ''09/10/2007 PC 698 - Populate list box from mcolGLCodeCategories
            For intCount = 1 To mcolGLCodeCategories.Count
                ' Every category is listed, whether or not it has a length in the GL code layout.
                .Items.Add(mcolGLCodeCategories(intCount))

            Next intCount

        End With

        blnAtLeastOneItem = False
        ' Each entry is the position, the category name, a tab and the length. The leading
        ' position character is both the sort key and the part Mid$ strips for display. Example:
        ' position 2, length 4 gives "2<name><tab>4", which is shown as "<name><tab>4".
        colGLCodeComponents = New Collection

        intCount = 0
        With colGLCodeComponents

            ' Only a company length above zero sets blnAtLeastOneItem. So the company GL code box
            ' is enabled by the company component alone, whatever the other lengths are.
            If vobjCompany.GLCodeCompanyLength > 0 Then
                blnAtLeastOneItem = True
                ''09/10/2007 GL Code disbursement - use Collection from mcolGLCodeCategories
                .Add(vobjCompany.GLCodeCompanyPosition & mcolGLCodeCategories(1) & vbTab & vobjCompany.GLCodeCompanyLength)
            End If

            If vobjCompany.GLCodeDivisionLength > 0 Then
                ''09/10/2007 GL Code category - use Collection from mcolGLCodeCategories. 
                ''09/10/2007 GL Code disbursement - ensure code is inserted after code for company in correct position
                If .Count = 0 Then
                    ' AddToCollectionInOrder needs at least one entry to compare against, so the
                    ' first component present is added directly. The same holds for the components
                    ' below.
                    .Add(vobjCompany.GLCodeDivisionPosition & mcolGLCodeCategories(2) & vbTab & vobjCompany.GLCodeDivisionLength)
                Else
                    AddToCollectionInOrder(colGLCodeComponents, CStr(vobjCompany.GLCodeDivisionPosition & mcolGLCodeCategories(2) & vbTab & vobjCompany.GLCodeDivisionLength), vobjCompany.GLCodeDivisionPosition)
                End If
            End If

            If vobjCompany.GLCodeDepartmentLength > 0 Then
                ''09/10/2007 GL Code category - use Collection from mcolGLCodeCategories. 
                ''09/10/2007 GL Code disbursement - ensure code is inserted after code for company in correct position
                If .Count = 0 Then
                    .Add(vobjCompany.GLCodeDepartmentPosition & mcolGLCodeCategories(3) & vbTab & vobjCompany.GLCodeDepartmentLength)
                Else
                    AddToCollectionInOrder(colGLCodeComponents, CStr(vobjCompany.GLCodeDepartmentPosition & mcolGLCodeCategories(3) & vbTab & vobjCompany.GLCodeDepartmentLength), vobjCompany.GLCodeDepartmentPosition)
                End If
            End If

            If vobjCompany.GLCodeLocationLength > 0 Then
                ''09/10/2007 GL Code category - use Collection from mcolGLCodeCategories. 
                ''09/10/2007 GL Code disbursement - ensure code is inserted after code for company in correct position
                If .Count = 0 Then
                    .Add(vobjCompany.GLCodeLocationPosition & mcolGLCodeCategories(4) & vbTab & vobjCompany.GLCodeLocationLength)
                
                Else
                    AddToCollectionInOrder(colGLCodeComponents, CStr(vobjCompany.GLCodeLocationPosition & mcolGLCodeCategories(4) & vbTab & vobjCompany.GLCodeLocationLength), vobjCompany.GLCodeLocationPosition)
                End If
            End If

            If vobjCompany.GLCodeEventLength > 0 Then
                ''09/10/2007 GL Code category - use Collection from mcolGLCodeCategories. 
                ''09/10/2007 GL Code disbursement - ensure code is inserted after code for company in correct position
                If .Count = 0 Then
                    .Add(vobjCompany.GLCodeEventPosition & mcolGLCodeCategories(5) & vbTab & vobjCompany.GLCodeEventLength)
                Else
                    AddToCollectionInOrder(colGLCodeComponents, CStr(vobjCompany.GLCodeEventPosition & mcolGLCodeCategories(5) & vbTab & vobjCompany.GLCodeEventLength), vobjCompany.GLCodeEventPosition)
                End If
            End If

        End With

        If blnAtLeastOneItem Then
            lblGLCodeForCompany.Enabled = True
            txtCompanyGLCode.Enabled = True
        Else
            lblGLCodeForCompany.Enabled = False
            txtCompanyGLCode.Enabled = False
        End If

        ''Add each component
        With lstGLCodeFormat
            .Items.Clear()

            For intCount = 1 To colGLCodeComponents.Count
                ' Mid$ from character 2 drops the one-character position prefix, leaving the name,
                ' tab and length.
                .Items.Add(Mid$(colGLCodeComponents.Item(intCount), 2))
            Next intCount
            ' Setting SelectedIndex to 0 on an empty list would raise, so a selection is made only
            ' when components exist.
            If .Items.Count > 0 Then
                .SelectedIndex = 0
            End If

        End With

        txtCompanyGLCode.Text = vobjCompany.CompanyGLCode
        ShowControlColourControl(txtCategory, qgControlTypeEnum.qgControlTypedisplay)

        ' -1 marks no database ID and is shown as an empty box rather than "-1".
        If vobjCompany.GALRALIACompanyDatabaseID = -1 Then
            txtGalraliaCompanyDatabaseID.Text = ""
        Else
            txtGalraliaCompanyDatabaseID.Text = CStr(vobjCompany.GALRALIACompanyDatabaseID)

        End If

        colGLCodeComponents = Nothing

        Return True

ErrHandler:

        ' Only the bare project name is replaced, so an error that already names a deeper routine
        ' keeps that source when re-raised.
        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateGLCodeControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <Summary>Add entity to list in numberical order</Summary>
    Private Function AddToCollectionInOrder(ByRef rcolEntities As Collection, vstrEntityToAdd As String, vstrKey As String) As Boolean

        On Error GoTo ErrHandler

        Dim blnIsInserted As Boolean

        Dim lngCount As Integer

        blnIsInserted = False
        ' Only the first character of each stored entry is compared, so positions are treated as
        ' single digits. A new entry goes before the first strictly greater position, so an equal
        ' position lands after the entries already there. Example: with entries "1...", "4..." and
        ' key 2, the test 2 < 1 fails and 2 < 4 passes, so the new entry is inserted at index 2,
        ' between them.
        For lngCount = 1 To rcolEntities.Count

            ''Example of adding the code GLCodeCategories(1) & vbTab & "3.0" to the collection
            ''If "4" (From GLCodeFormat(1)) < 3 than insert code before previous
            ''code in the list
            If CInt(vstrKey) < Val(LeftString(rcolEntities.Item(lngCount), 1)) Then
                rcolEntities.Add(vstrEntityToAdd, , lngCount)
                blnIsInserted = True
                Exit For
            End If

        Next lngCount

        ' When nothing was inserted, the loop has run out with lngCount = Count + 1, so
        ' After:=lngCount - 1 appends at the end. On an empty collection that would be After:=0,
        ' which is out of range, so callers add the first entry themselves.
        If blnIsInserted = False Then
            rcolEntities.Add(vstrEntityToAdd, , , lngCount - 1)
        End If
        Return True

ErrHandler:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.AddToCollectionInOrder"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Costings is used directly as the index into optCosting. It must match an existing button
    ''' index, or the error is raised to the caller.
    ''' </summary>
    Private Function PopulateCompanyExtensionControls(vobjCompanyextension As clsCompanyExtension) _
                          As Boolean

        'DESCRIPTION:   Populates the new fields added to Companies screen for TALMEVIK-GOLD

        'ARGUMENTS:     Class object containing the company to populate the new fields
        '               
        'RETURNS:       True on success

        'MODIFICATIONS:  10/05/07 Pensions

        On Error GoTo ErrHandler


        ''ASC-102
        optCosting(vobjCompanyextension.Costings).Checked = True
        '  ''End of ASC-102

        If vobjCompanyextension.ShowRetainedHolidayPay Then
            chkShowRetainedHolidayPay.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkShowRetainedHolidayPay.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' 16/10/2013 PREQ 1578: Option for HSBC to facilitate faster payments @ no additional cost for monthly bacs submissions
        If vobjCompanyextension.BACSListDates Then
            chkBACSListDates.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkBACSListDates.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Return True

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCompanyExtensionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateCompanyAELetters(vobjCompanyAELetters As clsCompanyAELetters) _
                            As Boolean

        'DESCRIPTION:   Populate CompanyAELetters Fields

        'ARGUMENTS:     vobjCompanyAELetters
        '               
        'RETURNS:       True on success

        'MODIFICATIONS: 08/11/2012 Dev#252 - AE Letters - Create new screen

        On Error GoTo ErrHandler

        With vobjCompanyAELetters

            Dim objAEContacts As clsAEContacts


            '* 29/04/2013 - Phase 2 - AE Letters - Populate Screen
            objAEContacts = New clsAEContacts
            ' Each lookup gets a new collection, so a failed lookup cannot show the contact found
            ' by the one before it. On failure the combo text is left as it was. Only the first
            ' returned contact is shown.
            If gobjVELRERIX.TorteTecSelectEntity("AEContact", .FKGeneralAEQueries, objAEContacts) Then
                cboGeneralAEQueries.Text = objAEContacts(1).Forename & " " & objAEContacts(1).Surname
            End If


            objAEContacts = New clsAEContacts
            If gobjVELRERIX.TorteTecSelectEntity("AEContact", .FKSignatoryAELetters, objAEContacts) Then
                cboSignatoryAELetters.Text = objAEContacts(1).Forename & " " & objAEContacts(1).Surname
            End If

            objAEContacts = New clsAEContacts
            If gobjVELRERIX.TorteTecSelectEntity("AEContact", .FKEmpOptOut, objAEContacts) Then
                cboEmpOptOut.Text = objAEContacts(1).Forename & " " & objAEContacts(1).Surname
            End If

            objAEContacts = New clsAEContacts
            If gobjVELRERIX.TorteTecSelectEntity("AEContact", .FKEmpOptIn, objAEContacts) Then
                cboEmpOptIn.Text = objAEContacts(1).Forename & " " & objAEContacts(1).Surname
            End If

            If .ApplyDCPhasing Then
                chkApplyDCPhasing.Checked = True
            Else
                chkApplyDCPhasing.Checked = False
            End If

            ' Both buttons are set explicitly, so exactly one is checked whatever the previous
            ' state.
            If .EmailLettersToEmployees Then
                radEmailLettersToEmployees.Checked = True
                radEmailLettersToCompany.Checked = False
            Else
                radEmailLettersToEmployees.Checked = False
                radEmailLettersToCompany.Checked = True
            End If

            ' Stored text marks line breaks with "<BR/>". These are turned into
            ' Environment.NewLine for display.
            txtHowToOptInNewEmp.Text = Replace(.HowToOptInNewEmp, "<BR/>", Environment.NewLine)
            txtHowToOptOut.Text = Replace(.HowToOptOut, "<BR/>", Environment.NewLine)

            If .EmpRejoinOnceIn12months Then
                chkEmpRejoinOnceIn12months.Checked = True
            Else
                chkEmpRejoinOnceIn12months.Checked = False
            End If

        End With

        Return True

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCompanyAELetters"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateBankAccountControls(vobjBankAccount As clsBankAccount) As Boolean

        'DESCRIPTION:   Display BankAccount data in form

        'ARGUMENTS:     clsBankAccount
        '               
        'RETURNS:       True on success

        'MODIFICATIONS: 08/12/2010 Populate Labels with Banks details
        '

        On Error GoTo ErrHandler

        With vobjBankAccount
            txtAccountNumber.Text = Trim(.BankAccountNo)
            ' The sort code is selected before PopulateLabelsforLUBank runs, because that call is
            ' handed the combo to fill the labels from.
            cboBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(cboBankSortCode, .FKLUBank)
            ' mcolLUBanks is replaced here and again by the HMRC routine, each time with the full
            ' bank list.
            mcolLUBanks = New clsLUBanks
            If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.qgSELECT_BY_ID, mcolLUBanks, False, False) Then
                modMain.PopulateLabelsforLUBank(cboBankSortCode, lblBankName, lblBankBranch, mcolLUBanks)  ''' use cbo and labels for both sets
            End If

        End With

        Return True

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateBankAccountControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Sub PopulateLabelsforAEPhasingDates()

        'DESCRIPTION:   Populates the labels on the screen that show the phasing dates

        'ARGUMENTS:     
        '               
        'RETURNS:       N/A

        'MODIFICATIONS: 24/06/2014 Commercial Mailshot 

        On Error GoTo ErrHandler

        ' The transitional period ends where phase 2 starts, so the first two labels show the same
        ' date. In the format string "/" is the culture's date separator, so the output follows
        ' the current culture.
        lblTransitionalPeriodEnd.Text = "Before " & AEPhasingDates.dtmPhase2Start.ToString("dd/MM/yyyy")
        lblFirstPhasingPeriod.Text = "From " & AEPhasingDates.dtmPhase2Start.ToString("dd/MM/yyyy")
        lblSecondPhasingPeriod.Text = "From " & AEPhasingDates.dtmPhase3Start.ToString("dd/MM/yyyy") & " onwards"


        Exit Sub

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateLabelsforAEPhasingDates"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


    Private Function PopulateBankAccountControlsHMRC(vobjBankAccount As clsBankAccount) As Boolean

        'DESCRIPTION:   Display BankAccount data in form

        'ARGUMENTS:     clsBankAccount
        '               
        'RETURNS:       True on success

        'MODIFICATIONS: 08/12/2010 Populate Labels with Banks details
        '

        On Error GoTo ErrHandler

        ' With no HMRC account, or when the bank list cannot be loaded, the sort code and labels
        ' are cleared. This stops details from an earlier display being left on screen.
        If Not vobjBankAccount Is Nothing Then

            With vobjBankAccount
                txtHMRCAccountNumber.Text = Trim(.BankAccountNo)
                cboHMRCBankSortCode.SelectedIndex = GetListIndexFromItemDataCbo(cboHMRCBankSortCode, .FKLUBank)
                mcolLUBanks = New clsLUBanks
                If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.qgSELECT_BY_ID, mcolLUBanks, False, False) Then
                    modMain.PopulateLabelsforLUBank(cboHMRCBankSortCode, lblHMRCBankName, lblHMRCBankBranch, mcolLUBanks)  ''' use cbo and labels for both sets
                Else
                    cboHMRCBankSortCode.SelectedIndex = -1
                    lblHMRCBankName.Text = ""
                    lblHMRCBankBranch.Text = ""
                End If

            End With

        Else
            cboHMRCBankSortCode.SelectedIndex = -1
            lblHMRCBankName.Text = ""
            lblHMRCBankBranch.Text = ""
        End If
        Return True

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateBankAccountControlsHMRC"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateCompanyMonthControls(vcolCompanyMonths As clsCompanyMonths, _
                                                             vlngElement As Integer) As Boolean

        'DESCRIPTION:   Populate the month controls from a given element of the
        '               collection

        'ARGUMENTS:     clsCompanyMonths collection
        '               Collection element
        '               
        'RETURNS:       True on success

        'MODIFICATIONS: 03/12/2010 PC 1254 - Alter dates for monthly tax month

        On Error GoTo ErrHandler
        ''DESCRIPTION:
        ''           Populates standard payment periods for tax years
        With vcolCompanyMonths(vlngElement)

            ' Elements are 1-based and the combo is 0-based, so element 1 selects index 0. The
            ' collection order must match the combo's period order.
            cboTaxMonth.SelectedIndex = vlngElement - 1

            ' txtDayNumber is then taken from the first two characters of this text, so DateFormat
            ' must start with a two-digit day. Example: "05/..." gives 5. An empty date or
            ' non-numeric start makes CInt raise.
            mecMonthPayslipDate.Text = FormatString(.PayDate, DateFormat)
            mecMonthPayPeriodEnd.Text = FormatString(.MonthEndDate, DateFormat)
            ''
            ''03/07/2013 Added field for use in New Company Wizard
            ''
            txtDayNumber.Text = CStr(CInt(LeftString(mecMonthPayslipDate.Text, 2)))


        End With

        Return True

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCompanyMonthControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    Private Function PopulateCompanyWeekControls(vcolCompanyWeeks As clsCompanyWeeks, _
                                                        vlngElement As Integer) As Boolean

        'DESCRIPTION:   Populate the week controls from a given element of the
        '               collection

        'ARGUMENTS:     clsCompanyWeeks collection
        '               Collection element
        '               
        'RETURNS:       True on success

        On Error GoTo ErrHandler
        ''DESCRIPTION:
        ''           Populates standard payment periods for tax years
        With vcolCompanyWeeks(vlngElement)

            ' Same mapping as the monthly combo: element n selects index n - 1.
            cboTaxWeek.SelectedIndex = vlngElement - 1
            mecWeekPayslipDate.Text = FormatString(.PayDate, DateFormat)
            mecWeekPayPeriodEnd.Text = FormatString(.WeekEndDate, DateFormat)

        End With

        Return True

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCompanyMonthControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateCompanyTwoWeekControls(vcolCompanyTwoWeeks As clsCompanyTwoWeeks, _
                                                      vlngElement As Integer) As Boolean

        'DESCRIPTION:   Populate the two week controls from a given element of the
        '               collection

        'ARGUMENTS:     clsCompanyTwoWeeks collection
        '               Collection element
        '               
        'RETURNS:       True on success

        'MODIFICATIONS: 03/12/2010 PC 1254 - Alter dates for monthly tax month
        On Error GoTo ErrHandler
        ''DESCRIPTION:
        ''           Populates standard payment periods for tax years
        With vcolCompanyTwoWeeks(vlngElement)

            ' Element n selects index n - 1, so the two-weekly collection must follow the combo's
            ' period order.
            cboTaxTwoWeek.SelectedIndex = vlngElement - 1
            mecTwoWeekPayslipDate.Text = FormatString(.PayDate, DateFormat)
            mecTwoWeekPayPeriodEnd.Text = FormatString(.WeekEndDate, DateFormat)

        End With

        Return True

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCompanyMonthControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function PopulateCompanyFourWeekControls(vcolCompanyFourWeeks As clsCompanyFourWeeks, _
                                                         vlngElement As Integer) As Boolean
    
        'DESCRIPTION:   Populate the four week controls from a given element of the
        '               collection

        'ARGUMENTS:     clsCompanyFourWeeks collection
        '               Collection element
        '               
        'RETURNS:       True on success

        'MODIFICATIONS: 03/12/2010 PC 1254 - Alter dates for monthly tax month
        ''DESCRIPTION:
        ''           Populates standard payment periods for tax years
        On Error GoTo ErrHandler

        With vcolCompanyFourWeeks(vlngElement)
            ' Element n selects index n - 1, so the four-weekly collection must follow the combo's
            ' period order. An element outside the collection raises to the caller.
            cboTaxFourWeek.SelectedIndex = vlngElement - 1
            mecFourWeekPayslipDate.Text = FormatString(.PayDate, DateFormat)
            mecFourWeekPayPeriodEnd.Text = FormatString(.WeekEndDate, DateFormat)
        End With

        Return True

ErrHandler:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCompanyMonthControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
