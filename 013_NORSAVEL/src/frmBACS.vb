' Lets the user pick the output format for a payroll payment file and edit the bank-specific
' details that go with it, then stores the choice in shared global objects instead of returning
' it. On load the form reads the company record through gobjVELRERIX, builds a default folder and
' file name, ticks the option matching the company's stored format, and calls EnableControls so
' only that format's fields show. Each option's CheckedChanged handler runs EnableControls again.
' The OK handler checks bank details and the processing date, copies field values into
' gObjReportValues and gobjGlobalData.CurrentCompany, saves the company, records a numeric format
' code and hides the form. BacsMode must be set before the form loads, and closing the form by any
' route sets gobjGlobalData.AbortBacs.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports NORMEVEX.clsForm
Imports System.IO.Directory
Imports System.IO

''' <summary>
''' The form's results are written to gobjGlobalData (BACSFormat, FilePath, FileName, AbortBacs),
''' gObjReportValues and the saved company record rather than kept in its own fields.
''' </summary>
Friend Class frmBACS
    Inherits System.Windows.Forms.Form
	'*********************************************************************************************
	'Description:   Form to modify details needed for BACS file
	'               and allow user to select a format
	'
	'Created:        3 April 2002
	'Last Modified: 25 Oct 2007
	'References:     clsTALMEVIK
	'                clsBankAccount
	'                clsLUBank

	'*******************************************************************************
	'CONSTANTS
	'*******************************************************************************
	Const mstr_MODULE_NAME As String = "frmBacs"

	''' <summary>
	''' Chooses between the two layouts SetFormProperties builds: True gives the BACS file title and
	''' the wider option list, False the automated payment title with a shorter list and a smaller
	''' form.
	''' </summary>
	Private mblnBacsMode As Boolean

    ''' <summary>
    ''' Set this before the form is shown; Load reads it once through SetFormProperties, so changing
    ''' it afterwards does not re-lay the form.
    ''' </summary>
    Public Property BacsMode() As Boolean
        Get
            Return mblnBacsMode
        End Get
        Set(ByVal value As Boolean)
            mblnBacsMode = value
        End Set
    End Property

	''' <summary>
	''' Closing raises FormClosed, which sets gobjGlobalData.AbortBacs, so Cancel signals that no
	''' file should be produced.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Validates and commits the chosen format. It first confirms company bank details for the
	''' Apacs18 and BacsTel options, then copies format-specific fields into gObjReportValues and
	''' the company, picks a numeric format code, records the payment type, saves the company and
	''' hides the form. Every early jump to cmdOK_Click_Exit leaves the form open for correction.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' Stays 0 when no option below matches, which is also the code the none option sets.
		Dim lintFormat As Integer

		' Set error handler
        On Error GoTo cmdOK_Click_Err


        Dim mCompanyBankAccount As clsBankAccounts
        Dim mCompanyBankBranch As clsLUBanks
        Dim lblnOK As Boolean


        ' Check that we can make a file for bacs or auto payment
        If (optBACSApacs18.Checked = True) Or _
            (radBacsTel.Checked = True) Then


            ' Loads the account named by the company's FKBankAccount; item 1 of the returned
            ' collection is treated as the company account.
            mCompanyBankAccount = New VELRERIX.clsBankAccounts

            lblnOK = gobjVELRERIX.TorteTecSelectEntity("BankAccount", gobjGlobalData.CurrentCompany.FKBankAccount, mCompanyBankAccount)
            If lblnOK Then

                mCompanyBankBranch = New VELRERIX.clsLUBanks
                ' The sort code comes from the branch record found through the account's FKLUBank.
                ' If either lookup returns False, lblnOK stays False and the check below shows the
                ' same message as blank details would.
                lblnOK = gobjVELRERIX.TorteTecSelectEntity("LUBank", mCompanyBankAccount(1).FKLUBank, mCompanyBankBranch)
                If lblnOK Then

                    ' Both values are needed: an empty account number or an empty sort code alone
                    ' is enough to stop the OK.
                    If mCompanyBankAccount(1).BankAccountNo = "" Or mCompanyBankBranch(1).BankSortCode = "" Then

                        MsgBox("There are no company bank account details set up.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        GoTo cmdOK_Click_Exit
                    End If
                End If
            End If

            If Not lblnOK Then
                MsgBox("There are no company bank account details set up.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                GoTo cmdOK_Click_Exit
            End If

        End If

        ' These five formats need a processing date that passes ValidatemecProcessing. A rejected
        ' date exits before anything is stored; otherwise the date and all three narratives are
        ' copied.
        If optBACSHOBS.Checked = True Or optBACSHexagon.Checked = True Or optBACSRoyLine.Checked = True Or optBACSNatWestBankLine.Checked = True Or optBACSCrownLine.Checked = True Then
            If ValidatemecProcessing = False Then
                GoTo cmdOK_Click_Exit
            End If

            gObjReportValues.ProcessingDate = mecProcessing.Text
            gobjGlobalData.CurrentCompany.RemittersNarrative = txtRemitters.Text
            gobjGlobalData.CurrentCompany.BeneficiaryNarrative = txtBeneficiary.Text
            gobjGlobalData.CurrentCompany.CHAPSPaymentNarrative = txtCHAPSNarrative.Text

        ElseIf optBACSApacs18.Checked = True Then

            ' CInt raises on empty or non-numeric section or sequence text, which jumps to the
            ' error handler and leaves the form open. Code 15 is set in this branch because the
            ' Apacs18 option has no branch in the long chain below, so that chain leaves 15
            ' untouched.
            gObjReportValues.ProcessingDate = mecProcessing.Text
            gObjReportValues.SectionNumber = CInt(txtSectionNo.Text)
            gObjReportValues.SequenceNumber = CInt(txtSequenceNumber.Text)
            gObjReportValues.Reference = txtReference.Text
            gObjReportValues.SubmissionNo = txtSubmissionNo.Text


            gobjGlobalData.CurrentCompany.RemittersNarrative = txtRemitters.Text
            lintFormat = 15
            gobjGlobalData.CurrentCompany.BankOfAmericaFormat = chkBankofAmerica.Checked
            gObjReportValues.IncludeAPACS18SUN = chkIncludeSUN.Checked
        End If
        ' This is a separate If, and RadNatWestBankLine has no branch in the later chain, so code
        ' 16 survives it. Bulk payments additionally store the template reference and the
        ' beneficiary narrative.
        If RadNatWestBankLine.Checked = True Then
            lintFormat = 16

            If ValidatemecProcessing() = False Then
                GoTo cmdOK_Click_Exit
            Else
                gObjReportValues.ProcessingDate = mecProcessing.Text
            End If

            If optStandard.Checked Then
                gObjReportValues.NatwestPaymentType = modEnums.qgNatwestPaymentType.qgNatwestStandard
            ElseIf optUrgent.Checked Then
                gObjReportValues.NatwestPaymentType = modEnums.qgNatwestPaymentType.qgNatwestUrgent
            ElseIf optBulk.Checked Then
                gObjReportValues.NatwestPaymentType = modEnums.qgNatwestPaymentType.qgNatwestBulk

                gObjReportValues.TemplateRef = txtTemplateRef.Text
                gobjGlobalData.CurrentCompany.BeneficiaryNarrative = txtBeneficiary.Text
            End If

        End If

        ' Maps the remaining options to format codes; the first checked option in this order
        ' decides. Options handled above have no branch here and keep their code. Example:
        ' radClydesdale checked gives 20; with nothing checked the code stays 0.
        If RadNab.Checked = True Then
            lintFormat = 17
        ElseIf radBankofScotland.Checked = True Then
            lintFormat = 19
            ' Besides its code, this format stores the remitters narrative and the processing date
            ' as they stand in the form.
            gobjGlobalData.CurrentCompany.RemittersNarrative = txtRemitters.Text
            gObjReportValues.ProcessingDate = mecProcessing.Text

        ElseIf optBACNone.Checked Then
            lintFormat = 0
        ElseIf optBACSAIB.Checked Then
            lintFormat = 9
        ElseIf optBACSBACSGENIE.Checked Then
            lintFormat = 4
        ElseIf optBACSBarclays.Checked Then
            lintFormat = 2
        ElseIf optBACSCrownLine.Checked Then
            lintFormat = 14
        ElseIf optBACSHexagon.Checked Then
            lintFormat = 7
        ElseIf optBACSHOBS.Checked Then
            lintFormat = 6
        ElseIf optBACSHSBC.Checked Then
            lintFormat = 5
        ElseIf optBACSLloyds.Checked Then
            lintFormat = 10
        ElseIf optBACSNatWest.Checked Then
            lintFormat = 12
        ElseIf optBACSNatWestBankLine.Checked Then
            lintFormat = 13
        ElseIf optBACSPT2000.Checked Then
            lintFormat = 8
        ElseIf optBACSRoyLine.Checked Then
            lintFormat = 11
        ElseIf optBACSStandard.Checked Then
            lintFormat = 1
        ElseIf optBACSWebBACS.Checked Then
            lintFormat = 3
        ElseIf radClydesdale.Checked = True Then
            lintFormat = 20
        ElseIf radBacsTel.Checked = True Then
            lintFormat = 21
        ElseIf radNorthernBank.Checked = True Then
            lintFormat = 22


        ElseIf radBarclaysInternetBanking.Checked = True Then
            lintFormat = 24
            gObjReportValues.Reference = txtPaymentReference.Text      '11/09/08 CR0005
        ElseIf radLloydsCOL.Checked = True Then
            ' Stores the date, reference and remitters narrative for code 25; EnableControls
            ' defaults this format's date to one day ahead.
            gObjReportValues.ProcessingDate = mecProcessing.Text
            gObjReportValues.Reference = txtReference.Text
            gobjGlobalData.CurrentCompany.RemittersNarrative = txtRemitters.Text

            lintFormat = 25

        ElseIf optSantanderConnect.Checked = True Then
            lintFormat = 26
        ElseIf optSEB.Checked Then
            lintFormat = 27

        ElseIf optBACSLloydsCommercialBankingOnline.Checked Then
            lintFormat = 28
        End If

        ' Update the requested payment type for Natwest
        If optStandard.Checked = True Then
            ' Runs for every format, not only the one with the payment-type frame. Load always
            ' ticks optStandard before applying the stored value, so BacsPaymentType is normally
            ' rewritten to 0, 1 or 2 here.
            gobjGlobalData.CurrentCompany.BacsPaymentType = 0
        ElseIf optUrgent.Checked = True Then
            gobjGlobalData.CurrentCompany.BacsPaymentType = 1
        ElseIf optBulk.Checked = True Then
            gobjGlobalData.CurrentCompany.BacsPaymentType = 2
        End If

        ' Update the requested format for Northern Bank
        If radNorthernBank.Checked Then

            ' Overwrites the value just set, so with radNorthernBank chosen the company stores 3,
            ' 4 or 5, the same codes Load reads back to tick radB, RadF or radC. Example:
            ' optStandard and radC both checked gives 5.
            If radB.Checked Then
                gobjGlobalData.CurrentCompany.BacsPaymentType = 3
            ElseIf RadF.Checked Then
                gobjGlobalData.CurrentCompany.BacsPaymentType = 4
            ElseIf radC.Checked Then
                gobjGlobalData.CurrentCompany.BacsPaymentType = 5
            End If
        End If


        ' Saves in one update every company field changed above; the format code itself goes to
        ' gobjGlobalData.BACSFormat and is passed to SetBACSFormat as text, for example "21" for
        ' radBacsTel.
        lblnOK = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
        gobjGlobalData.BACSFormat = lintFormat

        SetBACSFormat((CStr(lintFormat)))

        ' Hide rather than Close, so FormClosed does not run here and AbortBacs is not set on the
        ' OK path.
        Me.Hide()


cmdOK_Click_Exit:

        Exit Sub
' Errors are shown to the user rather than re-raised, so a failed OK just ends with the form still
' visible.
cmdOK_Click_Err:

        ' Only errors whose source is NORSAVEL are relabelled with this method's name; others keep
        ' their own source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.cmdOK_Click"
        End If

        DisplayErrorMessage(Err)
    End Sub

	''' <summary>
	''' Lets the user choose a destination through frmSelectFolder, then rebuilds the destination
	''' label from gobjGlobalData and, if the folder exists, makes it the company default.
	''' </summary>
	Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
		' Set error handler
        On Error GoTo cmdSearch_Click_Err


        Dim objfrmSelectFolder As frmSelectFolder

        objfrmSelectFolder = New frmSelectFolder
        ' Both flags are set before ShowDialog. The path and name used below are read from
        ' gobjGlobalData, not from the dialog object, which is closed and released first.
        objfrmSelectFolder.SetFileName = True
        objfrmSelectFolder.BacsMode = True
        objfrmSelectFolder.ShowDialog()

        objfrmSelectFolder.Close()
        objfrmSelectFolder = Nothing


        ' Makes sure there is exactly one separator between folder and name, and stores the folder
        ' with a trailing backslash. Example: FilePath Pay and FileName X.txt give the label
        ' Pay\X.txt and FilePath Pay\.
        If RightString(gobjGlobalData.FilePath, 1) = "\" Then
            lblDestination.Text = gobjGlobalData.FilePath & gobjGlobalData.FileName
        Else
            lblDestination.Text = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName
            gobjGlobalData.FilePath = gobjGlobalData.FilePath & "\"
        End If

        ' Only an existing folder is saved as BACSDefaultPath; a missing folder is still used for
        ' this run but is not remembered for the next load.
        If Directory.Exists(gobjGlobalData.FilePath) = True Then
            gobjGlobalData.CurrentCompany.BACSDefaultPath = gobjGlobalData.FilePath
            Dim blnOK As Boolean
            blnOK = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
        End If


cmdSearch_Click_Exit:

        Exit Sub
cmdSearch_Click_Err:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.cmdSearch_Click"
        End If

        DisplayErrorMessage(Err)
    End Sub

	''' <summary>
	''' Pressing F1 anywhere the form receives the key opens help for this form.
	''' </summary>
	Private Sub frmBACS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			ShowHelp(Me)
		End If
	End Sub

	''' <summary>
	''' Order matters. SetFormProperties needs BacsMode. SetCompanyBacsFormat must tick the stored
	''' option before the company BACS number is chosen and before EnableControls runs. The
	''' payment-type radios are set before the final EnableControls so the bulk-only fields end up
	''' correct. Errors are shown by the handler at the end.
	''' </summary>
	Private Sub frmBACS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		Dim lintX As Integer
		Dim lintY As Integer

		Dim objForm As New NORMEVEX.clsForm

		Dim strFileName As String
		Dim dteToday As Date
		Dim strFolder As String


		' Set error handler
        On Error GoTo Form_Load_Err


        dteToday = Today()

        DisplayFormIcon(Me)

        SetFormProperties()

        ' Starts the processing date at today; EnableControls replaces it with a later default for
        ' some formats.
        mecProcessing.Text = CStr(FormatString(CStr(Now), "dd/MM/yyyy"))

        ' Defaults saved by cmdSearch end in a backslash, and the fallback folder under the
        ' application directory does too, so the file name is appended directly.
        If Len(gobjGlobalData.CurrentCompany.BACSDefaultPath) > 0 Then
            strFolder = gobjGlobalData.CurrentCompany.BACSDefaultPath
        Else
            strFolder = My.Application.Info.DirectoryPath & "\Bacs\"
        End If

        strFileName = gobjGlobalData.CurrentCompany.CompanyName
        RemoveIllegalFileNameCharacters(strFileName)

        ' Names longer than 30 characters are cut to their first 15; a name of exactly 30
        ' characters is kept whole.
        If Len(strFileName) > 30 Then
            strFileName = LeftString(strFileName, 15)
        End If

        ' Adds one letter or digit for the pay frequency; a frequency not listed adds nothing.
        ' Example: company Acme, Weekly, TaxPeriodStart 3 gives AcmeW03, followed by the date part
        ' and .txt.
        Select Case gObjReportValues.PayFrequency
            Case "Weekly"
                strFileName = strFileName & "W"

            Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                strFileName = strFileName & "M"

            Case "2-weekly"
                strFileName = strFileName & "2"

            Case "4-weekly"
                strFileName = strFileName & "4"
        End Select

        ' The "00" pattern pads single-digit periods, so 3 becomes 03 and 12 stays 12.
        strFileName = strFileName & Format(gObjReportValues.TaxPeriodStart, "00")

        strFileName = strFileName & FormatString(CStr(dteToday), "ddmmyy") & ".txt"

        lblDestination.Text = strFolder & strFileName

        ' Seeds the shared path and name that cmdSearch later reads and may replace.
        gobjGlobalData.FilePath = strFolder
        gobjGlobalData.FileName = strFileName

        If gobjGlobalData.CurrentCompany.BankOfAmericaFormat = True Then
            chkBankofAmerica.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkBankofAmerica.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The box is only ever ticked here, never cleared, so a False flag leaves it in whatever
        ' state it already had.
        If gobjGlobalData.CurrentCompany.CHAPSAdviceIndicator = True Then
            chkChapsAdvice.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        ' Ticking the stored option raises that option's CheckedChanged handler, which may run
        ' EnableControls before the text boxes below are filled.
        Call SetCompanyBacsFormat()

        With gobjGlobalData.CurrentCompany
            txtRemitters.Text = .RemittersNarrative
            txtBeneficiary.Text = .BeneficiaryNarrative
            txtCHAPSNarrative.Text = .CHAPSPaymentNarrative
            txtSubmissionNo.Text = .SubmissionSerialNo


            ' Relies on SetCompanyBacsFormat having run: the Apacs18 option shows the APACS
            ' number, and every other format shows the numeric CompanyBacsNo.
            If optBACSApacs18.Checked = True Then
                txtCompBacsNo.Text = .APACSBACSNumber

            Else
                txtCompBacsNo.Text = CStr(.CompanyBacsNo)
            End If

            txtBureauBacsNumber.Text = ""

        End With 'gobjGlobalData.CurrentCompany

        ' Gives the payment-type options a default; the chain below replaces it for stored values
        ' 1 to 5.
        optStandard.Checked = True

        ' Codes 0 to 2 are the standard, urgent and bulk payment types, and 3 to 5 select radB,
        ' RadF and radC, matching what cmdOK writes.
        If gobjGlobalData.CurrentCompany.BacsPaymentType = 0 Then
            optStandard.Checked = True
        ElseIf gobjGlobalData.CurrentCompany.BacsPaymentType = 1 Then
            optUrgent.Checked = True
        ElseIf gobjGlobalData.CurrentCompany.BacsPaymentType = 2 Then
            ' Mirrors optBulk_CheckedChanged, filling the template as, for example, "Payroll
            ' Monthly 6". EnableControls, called next, hides these fields again unless
            ' RadNatWestBankLine is the chosen format.
            optBulk.Checked = True
            txtTemplateRef.Visible = True
            lblTemplateRef.Visible = True
            txtTemplateRef.Text = "Payroll " & gObjReportValues.PayFrequency & " " & CStr(gObjReportValues.TaxPeriodStart)
            lblBeneficiary.Visible = True
            txtBeneficiary.Visible = True
        ElseIf gobjGlobalData.CurrentCompany.BacsPaymentType = 3 Then

            radB.Checked = True
        ElseIf gobjGlobalData.CurrentCompany.BacsPaymentType = 4 Then

            RadF.Checked = True
        ElseIf gobjGlobalData.CurrentCompany.BacsPaymentType = 5 Then


            radC.Checked = True
        End If

        EnableControls()

        ' When the reported screen height is 768 or less (the string is converted for a numeric
        ' comparison under Option Strict Off), the form is resized to 600 by 700.
        If objForm.GetScreenResolution(lintX, lintY) Then
            If lintY <= "768" Then
                Me.Height = 700
                Me.Width = 600
            End If
        End If

Form_Load_Exit:


        Exit Sub
' Load errors are displayed, not re-raised, so the form still opens with whatever was set before
' the failure.
Form_Load_Err:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.Form_Load"
        End If

        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Ticks the option whose text matches the company's stored format description exactly. Text
    ''' with no matching Case, or a failed lookup, leaves every option as it was. Returns True
    ''' whenever no error occurs, even when the lookup found nothing. Errors are re-raised to the
    ''' caller.
    ''' </summary>
    Public Function SetCompanyBacsFormat() As Boolean
        '*************************************************************************************
        'Description:   Finds the BACS format requested for the company
        '               and sets the correspondingly labelled option button to true.

        'ERROR HANDLING
        On Error GoTo SetCompanyBacsFormat_Err


        Dim mBacsFileFormat As clsLUBACSFileFormats
        Dim mBacsFileFormatString As String


        mBacsFileFormat = New VELRERIX.clsLUBACSFileFormats

        ' Item 1 of the lookup holds the description. Each Case string must equal the table value
        ' character for character, because Select Case compares text and not codes.
        If gobjVELRERIX.TorteTecSelectEntity("LUBACSFileFormat", gobjGlobalData.CurrentCompany.FKLUBACSFileFormat, mBacsFileFormat) = True Then
            mBacsFileFormatString = mBacsFileFormat(1).BACSFileFormat
            Select Case mBacsFileFormatString
                Case "(None)"
                    Me.optBACNone.Checked = True

                Case "Standard Format"
                    Me.optBACSStandard.Checked = True

                Case "Barclays Business Master Format"
                    optBACSBarclays.Checked = True


                Case "Web BACS"
                    optBACSWebBACS.Checked = True

                Case "BACS Genie"
                    optBACSBACSGENIE.Checked = True

                Case "HSBC"
                    optBACSHSBC.Checked = True

                Case "NATWEST"
                    optBACSNatWest.Checked = True

                Case "PT2000"
                    optBACSPT2000.Checked = True

                Case "HOBS"
                    optBACSHOBS.Checked = True

                Case "HSBCnet"
                    optBACSHexagon.Checked = True

                Case "Lloyds PayLink"
                    optBACSLloyds.Checked = True


                Case "RoyLine"
                    optBACSRoyLine.Checked = True


                Case "AIB CSV Std 2"
                    optBACSAIB.Checked = True

                Case "NatWest BankLine"
                    optBACSNatWestBankLine.Checked = True

                Case "Coutts Crownline"
                    optBACSCrownLine.Checked = True

                Case "Apacs 18"
                    optBACSApacs18.Checked = True

                Case "NatWest BankLine (internet)"
                    RadNatWestBankLine.Checked = True


                Case "NAB"
                    RadNab.Checked = True

                Case "Bank of Scotland"
                    radBankofScotland.Checked = True

                Case "Clydesdale Bank EFT"
                    radClydesdale.Checked = True

                Case "BACSTEL-IP RTI"
                    radBacsTel.Checked = True

                Case "Northern Bank"
                    radNorthernBank.Checked = True

                Case "Barclays Internet Banking"
                    radBarclaysInternetBanking.Checked = True


                Case "New Lloyds Commercial Banking"
                    radLloydsCOL.Checked = True

                Case "Santander Connect"
                    optSantanderConnect.Checked = True

                Case "SEB"
                    optSEB.Checked = True

                Case "Lloyds Online Commercial Banking"
                    optBACSLloydsCommercialBankingOnline.Checked = True

            End Select


        End If

        SetCompanyBacsFormat = True


SetCompanyBacsFormatExit:

        Exit Function

SetCompanyBacsFormat_Err:

        ' Here the source is matched against the assembly name rather than "NORSAVEL".
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmBacs.SetCompanyBacsFormat"
        End If

        ' Re-raised rather than displayed; when called from Form_Load, that method's handler shows
        ' it.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Builds the layout for BacsMode once at load. For companies with both RTIEnabled and
    ''' BACSTELIP set, it also disables every option except optBACNone, optBACSApacs18, radBacsTel,
    ''' radNorthernBank, optSantanderConnect and optSEB.
    ''' </summary>
    Private Sub SetFormProperties()
        '*************************************************************************************
        'Description:   Sets the correct title for the form

        'ERROR HANDLING
        On Error GoTo SetFormProperties_Err


        If BacsMode Then
            Me.Text = "BACS File Format"
            fraTitle.Text = "Select a format for the output BACS file ..."

            optBACSBarclays.Visible = True
            optBACSWebBACS.Visible = True
            optBACSBACSGENIE.Visible = True
            optBACSHSBC.Visible = True
            optBACSLloyds.Visible = True
            optBACSNatWest.Visible = False
            radBarclaysInternetBanking.Visible = True


        Else
            Me.Text = "Automatic Payment File Format"
            fraTitle.Text = "Select a format for the output Automated Payment file ..."
            optBACSBarclays.Visible = False
            optBACSWebBACS.Visible = False
            optBACSBACSGENIE.Visible = False
            optBACSHSBC.Visible = False
            optBACSLloyds.Visible = False
            radBarclaysInternetBanking.Visible = False
            optBACSNatWest.Visible = True
            ' Twip values are converted with TwipsToPixelsYNET, so the shorter layout moves the
            ' remaining option, the file location frame and the OK button up and shortens the
            ' form.
            optBACSNatWest.Top = CInt(TwipsToPixelsYNET(1080))
            fraTitle.Height = CInt(TwipsToPixelsYNET(1450))
            fraFileLocation.Top = CInt(TwipsToPixelsYNET(1700))
            cmdOK.Top = CInt(TwipsToPixelsYNET(2640))
            Me.Height = CInt(TwipsToPixelsYNET(3700))

        End If

        ' Disabling does not uncheck anything. Because SetCompanyBacsFormat runs after this, a
        ' stored format among these options is still ticked, just not selectable by the user.
        If gobjGlobalData.CurrentCompany.RTIEnabled And gobjGlobalData.CurrentCompany.BACSTELIP = True Then
            optBACSAIB.Enabled = False
            optBACSBACSGENIE.Enabled = False
            optBACSBarclays.Enabled = False
            optBACSCrownLine.Enabled = False
            optBACSHexagon.Enabled = False
            optBACSHOBS.Enabled = False
            optBACSHSBC.Enabled = False
            optBACSLloyds.Enabled = False
            radBarclaysInternetBanking.Enabled = False
            optBACSNatWest.Enabled = False
            optBACSNatWestBankLine.Enabled = False
            optBACSPT2000.Enabled = False
            optBACSRoyLine.Enabled = False
            optBACSStandard.Enabled = False
            optBACSWebBACS.Enabled = False
            radBankofScotland.Enabled = False
            radClydesdale.Enabled = False
            RadNab.Enabled = False
            RadNatWestBankLine.Enabled = False
            radLloydsCOL.Enabled = False
            optBACSLloydsCommercialBankingOnline.Enabled = False

        End If


SetFormProperties_Exit:

        Exit Sub

SetFormProperties_Err:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.SetFormProperties"
        End If

        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Shows and hides fields for the checked format in three passes. First it resets a few
    ''' controls to defaults. Then the first matching format branch applies, and formats without a
    ''' branch fall to its Else, which hides nearly everything. A final pass sets up the Apacs18 and
    ''' LloydsCOL fields, or otherwise hides the Apacs18-only fields. Errors are re-raised.
    ''' </summary>
    Private Sub EnableControls()
        '*************************************************************************************
        'Description:   Enables and disables controls relevant to the chosen format

        Dim lprpCurrentPosition As System.Drawing.Point
        Dim lprpNewPosition As System.Drawing.Point


        'ERROR HANDLING
        On Error GoTo Control_Err

        fraPaymentType.Visible = False

        txtTemplateRef.Visible = False
        lblTemplateRef.Visible = False
        ' Puts the beneficiary label and box back at row 144. The RadNatWestBankLine branch moves
        ' them to row 320, and this reset stops other formats from keeping that position.
        lprpCurrentPosition.X = 168
        lprpCurrentPosition.Y = 144
        lblBeneficiary.Location = lprpCurrentPosition
        lprpNewPosition.X = 312
        lprpNewPosition.Y = 144
        txtBeneficiary.Location = lprpNewPosition


        chkIncludeSUN.Visible = False

        txtPaymentReference.Visible = False
        lblPaymentReference.Visible = False

        ' Cleared here and given text only in the final pass, for Apacs18 and for the catch-all
        ' branch; the LloydsCOL branch leaves it empty.
        lblRemitters.Text = ""

        If optBACSHOBS.Checked = True Then
            lblProcessingDate.Visible = True
            mecProcessing.Visible = True
            lblRemitters.Visible = True
            txtRemitters.Visible = True
            txtBeneficiary.Visible = False
            lblBeneficiary.Visible = False
            lblChapsAdvice.Visible = False
            chkChapsAdvice.Visible = False
            lblCHAPSPayment.Visible = False
            chkBankofAmerica.Visible = False
            txtCHAPSNarrative.Visible = False
            ' This format's date defaults to today; ValidatemecProcessing still decides whether
            ' the date is accepted.
            mecProcessing.Text = CStr(FormatString(CStr(Now), "dd/MM/yyyy"))
        ElseIf radBarclaysInternetBanking.Checked = True Then

            lblPaymentReference.Visible = True
            txtPaymentReference.Visible = True
            lblRemitters.Visible = False

        ElseIf optBACSHexagon.Checked = True Then
            lblProcessingDate.Visible = True
            mecProcessing.Visible = True
            lblRemitters.Visible = True
            txtRemitters.Visible = True
            txtBeneficiary.Visible = True
            chkBankofAmerica.Visible = False
            lblBeneficiary.Visible = True
            lblChapsAdvice.Visible = False
            chkChapsAdvice.Visible = False
            lblCHAPSPayment.Visible = False
            txtCHAPSNarrative.Visible = False
            mecProcessing.Text = CStr(FormatString(CStr(Now), "dd/MM/yyyy"))

        ElseIf optBACSRoyLine.Checked = True Then

            lblProcessingDate.Visible = True
            mecProcessing.Visible = True
            lblRemitters.Visible = True
            txtRemitters.Visible = True
            txtBeneficiary.Visible = True
            lblBeneficiary.Visible = True
            lblChapsAdvice.Visible = True
            chkChapsAdvice.Visible = True
            chkBankofAmerica.Visible = False
            lblCHAPSPayment.Visible = True
            txtCHAPSNarrative.Visible = True
            mecProcessing.Text = CStr(FormatString(CStr(Now), "dd/MM/yyyy"))

        ElseIf optBACSNatWestBankLine.Checked = True Then
            lblProcessingDate.Visible = True
            mecProcessing.Visible = True
            lblRemitters.Visible = False
            txtRemitters.Visible = False
            txtBeneficiary.Visible = False
            lblBeneficiary.Visible = False

            lblChapsAdvice.Visible = False
            chkChapsAdvice.Visible = False
            lblCHAPSPayment.Visible = False
            txtCHAPSNarrative.Visible = False
            chkBankofAmerica.Visible = False
            mecProcessing.Text = Format(Now, "dd/MM/yyyy")


        ElseIf RadNatWestBankLine.Checked = True Then
            lblProcessingDate.Visible = True
            mecProcessing.Visible = True
            lblRemitters.Visible = False
            txtRemitters.Visible = False
            txtBeneficiary.Visible = False
            lblBeneficiary.Visible = False

            lblChapsAdvice.Visible = False
            chkChapsAdvice.Visible = False
            lblCHAPSPayment.Visible = False
            txtCHAPSNarrative.Visible = False
            chkBankofAmerica.Visible = False
            mecProcessing.Text = CStr(FormatString(CStr(Now), "dd/MM/yyyy"))
            fraPaymentType.Visible = True

            lprpCurrentPosition.X = 169
            lprpCurrentPosition.Y = 321
            lblBeneficiary.Location = lprpCurrentPosition
            lprpNewPosition.X = 312
            lprpNewPosition.Y = 320
            txtBeneficiary.Location = lprpNewPosition

            If optBulk.Checked = True Then
                txtTemplateRef.Visible = True
                lblTemplateRef.Visible = True
                txtTemplateRef.Text = "Payroll " & gObjReportValues.PayFrequency & " " & CStr(gObjReportValues.TaxPeriodStart)
                lblBeneficiary.Visible = True
                txtBeneficiary.Visible = True
            End If


        ElseIf optBACSCrownLine.Checked = True Then
            lblProcessingDate.Visible = True
            mecProcessing.Visible = True
            lblRemitters.Visible = False
            txtRemitters.Visible = False
            txtBeneficiary.Visible = False
            lblBeneficiary.Visible = False

            lblChapsAdvice.Visible = False
            chkChapsAdvice.Visible = False
            lblCHAPSPayment.Visible = False
            txtCHAPSNarrative.Visible = False
            chkBankofAmerica.Visible = False
            ' Defaults the date to two days ahead, the earliest date ValidatemecProcessing accepts
            ' for this option.
            mecProcessing.Text = CStr(FormatString(CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 2, Now)), "dd/MM/yyyy"))


        ElseIf radBankofScotland.Checked Then
            lblProcessingDate.Visible = True
            mecProcessing.Visible = True
            lblRemitters.Visible = True
            txtRemitters.Visible = True
            txtBeneficiary.Visible = False
            lblBeneficiary.Visible = False

            lblChapsAdvice.Visible = False
            chkChapsAdvice.Visible = False
            lblCHAPSPayment.Visible = False
            txtCHAPSNarrative.Visible = False
            chkBankofAmerica.Visible = False

        ElseIf radNorthernBank.Checked Then
            ' Hides the date and narrative fields and shows grpPayType; cmdOK reads radB, RadF and
            ' radC only when this format is chosen.
            lblProcessingDate.Visible = False
            mecProcessing.Visible = False
            lblRemitters.Visible = False
            txtRemitters.Visible = False
            txtBeneficiary.Visible = False
            lblBeneficiary.Visible = False

            lblChapsAdvice.Visible = False
            chkChapsAdvice.Visible = False
            lblCHAPSPayment.Visible = False
            txtCHAPSNarrative.Visible = False


            lblSectionNumber.Visible = False
            lblSequenceNumber.Visible = False
            txtSectionNo.Visible = False
            txtSequenceNumber.Visible = False

            lblReference.Visible = False
            txtReference.Visible = False
            chkBankofAmerica.Visible = False

            grpPayType.Visible = True

        Else
            ' Catch-all for every format without its own branch, including Apacs18 and LloydsCOL,
            ' whose fields the final pass below shows again.
            lblProcessingDate.Visible = False
            mecProcessing.Visible = False
            lblRemitters.Visible = False
            txtRemitters.Visible = False
            txtBeneficiary.Visible = False
            lblBeneficiary.Visible = False

            lblChapsAdvice.Visible = False
            chkChapsAdvice.Visible = False
            lblCHAPSPayment.Visible = False
            txtCHAPSNarrative.Visible = False


            lblSectionNumber.Visible = False
            lblSequenceNumber.Visible = False
            txtSectionNo.Visible = False
            txtSequenceNumber.Visible = False

            lblReference.Visible = False
            txtReference.Visible = False
            chkBankofAmerica.Visible = False

            grpPayType.Visible = False
        End If

        ' The final pass runs after the branch above and wins wherever both touch the same
        ' control.
        If optBACSApacs18.Checked = True Then

            lblSectionNumber.Visible = True
            lblSequenceNumber.Visible = True
            lblSubmission.Visible = True
            lblCompBacsNo.Visible = True
            lblBureauBacsNumber.Visible = True

            lblProcessingDate.Visible = True
            ' Copies the check box into the company here and copies it back from the company a few
            ' lines down, so the box ends with the value it started with.
            gobjGlobalData.CurrentCompany.BankOfAmericaFormat = chkBankofAmerica.Checked

            mecProcessing.Visible = True


            txtSectionNo.Visible = True
            txtSequenceNumber.Visible = True
            txtSubmissionNo.Visible = True
            txtCompBacsNo.Visible = True
            txtBureauBacsNumber.Visible = True
            chkBankofAmerica.Visible = True

            ' Shown in the display colour; the catch-all branch below restores the enabled
            ' background when the user switches away.
            ShowControlColourTextBox(txtCompBacsNo, modEnums.qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtBureauBacsNumber, modEnums.qgControlTypeEnum.qgControlTypedisplay)

            lblReference.Visible = True
            txtReference.Visible = True

            ' Apacs18 defaults the processing date to one day ahead.
            mecProcessing.Text = CStr(FormatString(CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, Now)), "dd/MM/yyyy"))

            Dim mBureau As clsContacts
            mBureau = New VELRERIX.clsContacts
            ' -1 is VB's True, so this looks for the contact flagged as Bureau and uses item 1's
            ' BacsNo. When the result is empty, the company BACS number is used instead.
            If gobjVELRERIX.TorteTecSelectEntityBybln("Contact", "Bureau", -1, mBureau) = True Then

                txtBureauBacsNumber.Text = mBureau(1).BacsNo
            End If

            If txtBureauBacsNumber.Text = "" Then
                txtBureauBacsNumber.Text = CStr(gobjGlobalData.CurrentCompany.CompanyBacsNo)
            End If

            If gobjGlobalData.CurrentCompany.BankOfAmericaFormat = True Then
                chkBankofAmerica.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkBankofAmerica.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            ' Right-aligns the remitters box and relabels it as the contra narrative;
            ' txtRemitters_KeyPress also skips its character filter for this format.
            txtRemitters.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            lblRemitters.Visible = True
            txtRemitters.Visible = True
            lblRemitters.Text = "Contra Narrative"

        Else
            ' LloydsCOL shows the date with a next-day default; its other fields keep the hidden
            ' state set by the catch-all branch above.
            If radLloydsCOL.Checked = True Then
                lblProcessingDate.Visible = True
                mecProcessing.Visible = True

                txtBeneficiary.Visible = False
                lblBeneficiary.Visible = False

                lblChapsAdvice.Visible = False
                chkChapsAdvice.Visible = False
                lblCHAPSPayment.Visible = False
                txtCHAPSNarrative.Visible = False
                chkBankofAmerica.Visible = False
                mecProcessing.Text = CStr(FormatString(CStr(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, Now)), "dd/MM/yyyy"))
            Else
                ' For every other format, hides the Apacs18-only fields and restores the remitters
                ' alignment and label, undoing the Apacs18 settings when the user switches away.
                lblSectionNumber.Visible = False
                lblSequenceNumber.Visible = False
                lblSubmission.Visible = False
                lblCompBacsNo.Visible = False
                lblBureauBacsNumber.Visible = False
                chkBankofAmerica.Visible = False

                txtSectionNo.Visible = False
                txtSequenceNumber.Visible = False
                txtSubmissionNo.Visible = False
                txtCompBacsNo.Visible = False
                txtBureauBacsNumber.Visible = False
                chkBankofAmerica.Visible = False

                txtSubmissionNo.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                txtCompBacsNo.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)
                txtBureauBacsNumber.BackColor = System.Drawing.ColorTranslator.FromOle(glng_COLOUR_ENABLED_BACKGROUND)

                lblReference.Visible = False
                txtReference.Visible = False

                txtRemitters.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
                lblRemitters.Text = "Remitters Narrative"
            End If
        End If

Control_Exit:

        Exit Sub
Control_Err:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.EnableControls"
        End If

        ' Re-raised so the calling handler, or Form_Load, deals with it.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

	''' <summary>
	''' Acts only for the button being checked, not the one being cleared, so EnableControls runs
	''' once when this option is chosen.
	''' </summary>
	Private Sub radBankofScotland_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radBankofScotland.CheckedChanged
		' Set error handler
		On Error GoTo radBankofScotland_CheckedChanged_Err

		' sender is typed Object, so reading Checked is late-bound, which Option Strict Off
		' allows.
		If CBool(sender.Checked) Then
			Call EnableControls()
		End If


radBankofScotland_CheckedChanged_Exit:

		Exit Sub
radBankofScotland_CheckedChanged_Err:

		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmBacs.radBankofScotland_CheckedChanged"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub

	''' <summary>
	''' Fires for Cancel and the window's own close box. OK hides the form instead, so it does not
	''' reach this handler when OK is pressed.
	''' </summary>
	Private Sub frmBACS_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		gobjGlobalData.AbortBacs = True
	End Sub

	''' <summary>
	''' Calls SelectMaskedEditText with 0 on every text change, including the date defaults that
	''' Load and EnableControls set in code.
	''' </summary>
	Private Sub mecProcessing_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecProcessing.TextChanged
		SelectMaskedEditText(mecProcessing, 0)
	End Sub

	''' <summary>
	''' Cancelling keeps focus in the date box until ValidatemecProcessing passes; cmdOK runs the
	''' same check again for the formats that need a date.
	''' </summary>
	Private Sub mecProcessing_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecProcessing.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If ValidatemecProcessing() = False Then
			Cancel = True
		End If


		eventArgs.Cancel = Cancel
	End Sub

	''' <summary>
	''' Shared by the optBACS control array. Only the member being checked acts, and EnableControls
	''' errors are re-raised from here.
	''' </summary>
	Private Sub optBACS_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBACS.CheckedChanged
		If CBool(eventSender.Checked) Then
			Dim Index As Short = optBACS.GetIndex(eventSender)

			' Set error handler
			On Error GoTo optBACS_Click_Err

			Call EnableControls()


optBACS_Click_Exit:

			Exit Sub
optBACS_Click_Err:

			If UCase(Err.Source) = "NORSAVEL" Then
				Err.Source = "frmBacs.optBACS_Click"
			End If

			Err.Raise(Err.Number, Err.Source, Err.Description)
		End If
	End Sub

	''' <summary>
	''' Returns True only when the box holds a real date from today up to four weeks ahead and, for
	''' optBACSCrownLine, at least two days ahead. Each failure shows a message and selects the
	''' text. The early Exit Function paths return False because the return value was never set.
	''' </summary>
	Private Function ValidatemecProcessing() As Boolean
		'*************************************************************************************
		'Description:   Checks that the processing date entered is a valid date
		'               within the permitted range

		' Set error handler
		On Error GoTo ValidatemecProcessing_Err

		Dim lblnValid As Boolean
		Dim dteToday As Date = Today
		Dim strProcessingDate As String

		lblnValid = True
		strProcessingDate = mecProcessing.Text

		' Checked before IsDate, so a blank box gets its own message instead of "Invalid Date".
		If strProcessingDate = DateEmpty() Then
			DisplayValidationMessage("You must enter a processing date")
			SelectMaskedEditText(mecProcessing, 0)
			lblnValid = False
			Exit Function
		End If

		If Not IsDate(strProcessingDate) Then
			DisplayValidationMessage("Invalid Date")
			SelectMaskedEditText(mecProcessing, 0)
			lblnValid = False
			Exit Function
		End If

		' Example with today as day D: D-1 fails as past; D+28 passes; D+29 fails, because adding
		' 4 weeks adds 28 days; D+1 passes except for optBACSCrownLine, which needs D+2 or later.
		If CDate2Julian(dteToday) > CDate2Julian(CDate(strProcessingDate)) Then
			DisplayValidationMessage("The date cannot be in the past.")
			SelectMaskedEditText(mecProcessing, 0)
			lblnValid = False
		ElseIf CDate2Julian(CDate(strProcessingDate)) > CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 4, Now)) Then
			DisplayValidationMessage("You must enter a date no more than 28 days in the future.")
			SelectMaskedEditText(mecProcessing, 0)
			lblnValid = False
		ElseIf CDate2Julian(CDate(strProcessingDate)) < CDate2Julian(DateAdd(Microsoft.VisualBasic.DateInterval.Day, 2, Now)) Then
			' Reached only for dates already inside the allowed range; for other formats nothing
			' happens and lblnValid stays True.
			If optBACSCrownLine.Checked Then
				DisplayValidationMessage("You must enter a date more than 2 days into the future.")
				SelectMaskedEditText(mecProcessing, 0)
				lblnValid = False
			End If
		End If

		ValidatemecProcessing = lblnValid

ValidatemecProcessing_Exit:

		Exit Function
ValidatemecProcessing_Err:

		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmBacs.ValidatemecProcessing"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	''' <summary>
	''' ValidAlphaNumeric returns 0 for a rejected key. Writing Chr(0) and setting Handled stops
	''' that character from reaching the box.
	''' </summary>
	Private Sub txtBeneficiary_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBeneficiary.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		KeyAscii = ValidAlphaNumeric(KeyAscii, False, True)

		' Return any invalid character
		' For an empty char will also stop the shortcut key
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtCHAPSNarrative_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCHAPSNarrative.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		KeyAscii = ValidAlphaNumeric(KeyAscii, False, True)

		' Return any invalid character
		' For an empty char will also stop the shortcut key
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtRemitters_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRemitters.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' With Apacs18 chosen every key passes through unfiltered; every other format goes through
		' ValidAlphaNumeric.
		If optBACSApacs18.Checked Then
			' Dont convert the APacs narrative to caps
		Else
			KeyAscii = ValidAlphaNumeric(KeyAscii, False, True)
		End If

		' Return any invalid character
		' For an empty char will also stop the shortcut key
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' ValidDigit admits digits only. Section and sequence numbers later go through CInt in cmdOK,
	''' so this filter keeps typed text numeric.
	''' </summary>
	Private Sub txtSectionNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSectionNo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


		' Returns numbers only
		KeyAscii = ValidDigit(KeyAscii, False, False)

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If


	End Sub

	''' <summary>
	''' The error label sits before the exit label, so the normal path jumps over it with GoTo;
	''' falling through would re-raise.
	''' </summary>
	Private Sub txtSectionNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSectionNo.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		' Set error handler
		On Error GoTo txtSectionNo_Validate_Err

		' Pads on leaving the box: 7 becomes 0007, and a blank box becomes 0000, which CInt in
		' cmdOK reads as 0.
		txtSectionNo.Text = RightString("0000" & txtSectionNo.Text, 4)

		GoTo txtSectionNo_Validate_Exit

txtSectionNo_Validate_Err: 
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmBacs.txtSectionNo_Validate"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

txtSectionNo_Validate_Exit: 
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtSequenceNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSequenceNumber.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


		' Returns numbers only
		KeyAscii = ValidDigit(KeyAscii, False, False)

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If

	End Sub

	Private Sub txtSequenceNumber_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSequenceNumber.Validating
		Dim Cancel As Boolean = eventArgs.Cancel


		' Set error handler
		On Error GoTo txtSequenceNumber_Validate_Err


		' Same four-character padding as the section number, so 42 becomes 0042.
		txtSequenceNumber.Text = RightString("0000" & txtSequenceNumber.Text, 4)

		GoTo txtSequenceNumber_Validate_Exit

txtSequenceNumber_Validate_Err:

		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmBacs.txtSequenceNumber_Validate"
		End If

		Err.Raise(Err.Number, Err.Source, Err.Description)

txtSequenceNumber_Validate_Exit: 
		eventArgs.Cancel = Cancel
	End Sub

    ''' <summary>
    ''' Unlike most option handlers, this also runs when the option is cleared, so switching away
    ''' from it refreshes the layout even if the newly chosen option has no handler of its own.
    ''' </summary>
    Private Sub RadNatWestBankLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadNatWestBankLine.CheckedChanged
        On Error GoTo RadNatWestBankLine_CheckedChanged_Err

        EnableControls()


        Exit Sub

RadNatWestBankLine_CheckedChanged_Err:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.RadNatWestBankLine_CheckedChanged"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Runs whether the option is being checked or cleared, and hides the template reference and
    ''' beneficiary fields that optBulk shows.
    ''' </summary>
    Private Sub optStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStandard.CheckedChanged

        txtTemplateRef.Visible = False
        lblTemplateRef.Visible = False
        lblBeneficiary.Visible = False
        txtBeneficiary.Visible = False


    End Sub

    Private Sub optUrgent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUrgent.CheckedChanged
        txtTemplateRef.Visible = False
        lblTemplateRef.Visible = False
        lblBeneficiary.Visible = False
        txtBeneficiary.Visible = False


    End Sub

    ''' <summary>
    ''' Rebuilds the template text every time, replacing any edit. For example, Weekly with
    ''' TaxPeriodStart 3 gives "Payroll Weekly 3", which cmdOK saves as TemplateRef for
    ''' RadNatWestBankLine bulk payments.
    ''' </summary>
    Private Sub optBulk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBulk.CheckedChanged
        txtTemplateRef.Visible = True
        lblTemplateRef.Visible = True
        txtTemplateRef.Text = "Payroll " & gObjReportValues.PayFrequency & " " & CStr(gObjReportValues.TaxPeriodStart)
        lblBeneficiary.Visible = True
        txtBeneficiary.Visible = True

    End Sub

    ''' <summary>
    ''' Selects the text from position 0 whenever the box gains focus.
    ''' </summary>
    Private Sub txtSubmissionNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubmissionNo.Enter

        SelectText(txtSubmissionNo, 0)

    End Sub

    Private Sub txtSubmissionNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubmissionNo.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' The flags are reversed from the narrative boxes (True, False instead of False, True), so
        ' ValidAlphaNumeric applies a different character rule to submission numbers.
        KeyAscii = ValidAlphaNumeric(KeyAscii, True, False)

        ' Return any invalid character
        ' For an empty char will also stop the shortcut key
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If


    End Sub

    Private Sub txtReference_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReference.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        KeyAscii = ValidAlphaNumeric(KeyAscii, False, False)

        ' Return any invalid character
        ' For an empty char will also stop the shortcut key
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        ElseIf KeyAscii = 13 Then
            ' A carriage return that passes ValidAlphaNumeric is also swallowed, so Enter adds
            ' nothing to the reference.
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Empty, so selecting RadNab triggers no layout change from this handler.
    ''' </summary>
    Private Sub RadNab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadNab.CheckedChanged

    End Sub

    Private Sub radClydesdale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radClydesdale.CheckedChanged
        On Error GoTo radClydesdale_CheckedChanged_Err

        If CBool(sender.Checked) Then
            Call EnableControls()
        End If

        Exit Sub

radClydesdale_CheckedChanged_Err:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.radClydesdale_CheckedChanged"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub txtReference_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReference.Validating

    End Sub

    Private Sub radBacsTel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radBacsTel.CheckedChanged
        On Error GoTo radBacsTel_CheckedChanged_Err

        If CBool(sender.Checked) Then
            Call EnableControls()
        End If

        Exit Sub

radBacsTel_CheckedChanged_Err:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.radBacsTel_CheckedChanged"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub radNorthernBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNorthernBank.CheckedChanged
        ' When checked, EnableControls shows grpPayType for this format.
        On Error GoTo radBacsTel_CheckedChanged_Err

        If CBool(sender.Checked) Then
            Call EnableControls()
        End If

        Exit Sub

radBacsTel_CheckedChanged_Err:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.radBacsTel_CheckedChanged"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' When checked, EnableControls shows the processing date with its next-day default.
    ''' </summary>
    Private Sub radLloydsCOL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLloydsCOL.CheckedChanged
        On Error GoTo radLloydsCOL_CheckedChanged_Err

        If CBool(sender.Checked) Then
            Call EnableControls()
        End If

        Exit Sub

radLloydsCOL_CheckedChanged_Err:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.radLloydsCOL_CheckedChanged"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub chkBankofAmerica_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBankofAmerica.CheckedChanged


    End Sub

    Private Sub optBACSNatWest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBACSNatWest.CheckedChanged

    End Sub

    ''' <summary>
    ''' When checked, EnableControls shows the payment reference fields that cmdOK saves as
    ''' Reference for format 24.
    ''' </summary>
    Private Sub radBarclaysInternetBanking_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radBarclaysInternetBanking.CheckedChanged
        On Error GoTo radBarclaysInternetBanking_CheckedChanged_Err

        If CBool(sender.Checked) Then
            Call EnableControls()
        End If

        Exit Sub
radBarclaysInternetBanking_CheckedChanged_Err:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmBacs.radBarclaysInternetBanking_CheckedChanged"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub chkIncludeSUN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeSUN.CheckedChanged

    End Sub

    Private Sub chkIncludeSUN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeSUN.Click

    End Sub
End Class
