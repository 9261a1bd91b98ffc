' Lets the user pick companies that are not RTI-enabled and an optional join-date range, then
' builds P46 XML for each selected company. Loading runs Initialise, which sets default dates,
' disables the build button and fills the company list, with the Populated flag held false until
' the list is ready. The date boxes and list selection enable the build button only once Populated
' is true. The build click stores the date range in the shared gObjReportValues, then calls
' PrepareXML and BuildP46ForCompany for each selected company and reports how many built. After a
' multi-company build with failures, it runs a validation report and deletes the EOYValidation
' rows.
Option Strict Off
Option Explicit On
Friend Class frmFBIP46Company
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmFBIP46Company"
    ''' <summary>
    ''' False while Initialise runs and true afterwards; the Validating and SelectedIndexChanged
    ''' handlers enable the build button only when this is true, so events raised while the list is
    ''' being filled leave it disabled.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mlngModificationMode As Integer
    ''' <summary>
    ''' Filled by PopulateCompanyList from the companies the user can view.
    ''' </summary>
    Private mcolCompanys As VELRERIX.clsCompanys
    ''' <summary>
    ''' Used as the loop variable while the list is filled, then left pointing at the collection's
    ''' first company through the one-based Item(1).
    ''' </summary>
    Private mobjCompany As VELRERIX.clsCompany
    ''' <summary>
    ''' Holds the ID of the company last read, either by the selection handler or by the build loop.
    ''' </summary>
    Private mlngCurrentCompany As Integer
    Private mblnValidationPassed As Boolean
    Private mstrCompany As String
    Private mlngP45Type As modEnums.qgFBIType


    Public Property ValidationPassed() As Boolean
        Get
            ValidationPassed = mblnValidationPassed
        End Get

        Set(ByVal Value As Boolean)
            mblnValidationPassed = Value

        End Set
    End Property

    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get

        Set(ByVal Value As modEnums.qgModificationModeEnum)

            mlngModificationMode = Value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get

        Set(ByVal NewValue As Boolean)

            mblnPopulated = NewValue
        End Set
    End Property

	
	''' <summary>
	''' Checks one date box and returns True when its text is blank or is a real date. On an invalid
	''' date it shows a message, reselects the text and returns False. The control is named by the
	''' argument or, when that is empty, taken from the active control. Errors are re-raised with a
	''' source naming this method.
	''' </summary>
	Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        ' ***************************************************************
        '  Description: Checks that form level controls contain valid
        '               data
        ' ***************************************************************
        Dim lstrControlName As String
        Dim lstrPeriodDate As String

        On Error GoTo Validate_ERR

        ValidateControl = True


        ' The parameter is an Object defaulting to an empty string; with Option Strict Off this
        ' comparison is late bound.
        If (vstrControlName <> "") Then
            lstrControlName = CStr(vstrControlName)
        Else
            lstrControlName = ActiveControl.Name
        End If

        Select Case lstrControlName
            Case "mecFromDate"
                ' A blank mask is not checked and passes, so either date may be left empty; the
                ' build then treats it as an open bound.
                If mecFromDate.Text <> DateEmpty() Then
                    lstrPeriodDate = mecFromDate.Text
                    ' The mask holds day/month/year text; characters 7 to 10 become the year, 4 to
                    ' 5 the month and 1 to 2 the day. IsDate therefore sees the year first instead
                    ' of depending on day/month order, and impossible days or months fail.
                    lstrPeriodDate = RightString(lstrPeriodDate, 4) & DateSeparator() & Mid(lstrPeriodDate, 4, 2) & DateSeparator() & LeftString(lstrPeriodDate, 2)
                    If Not IsDate(lstrPeriodDate) Then
                        Call DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecFromDate, 0)
                        ValidateControl = False
                    Else
                    End If
                End If

            ' Applies the same blank-passes and year-first rules to the upper date.
            Case "mecToDate"
                If mecToDate.Text <> DateEmpty() Then
                    lstrPeriodDate = mecToDate.Text
                    lstrPeriodDate = RightString(lstrPeriodDate, 4) & DateSeparator() & Mid(lstrPeriodDate, 4, 2) & DateSeparator() & LeftString(lstrPeriodDate, 2)
                    If Not IsDate(lstrPeriodDate) Then
                        Call DisplayValidationMessage("Invalid Date")
                        SelectMaskedEditText(mecToDate, 0)
                        ValidateControl = False
                    Else
                    End If
                End If

        End Select
        Exit Function

Validate_ERR:
        ' Errors whose source is the application name get this method's name as their source, then
        ' are passed up to the caller.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBIP46Company.ValidateControl"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Builds P46 XML for every selected company in list order, counts the successful builds and
    ''' reports the total. When several companies were selected and at least one could not be
    ''' prepared, it runs the validation report for all selected companies and then clears their
    ''' EOYValidation rows.
    ''' </summary>
    Private Sub cmdBuildXML_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuildXML.Click

        Dim lstrString As String
        Dim lstrJoinDateFrom As String
        Dim lblnNoAccessCode As Boolean
        Dim lstrClientCode As String
        Dim lblnRetCode As Boolean
        Dim mblnPrint As Boolean
        Dim matches As Integer
        Dim mstrCompaniesString As String = ""
        Dim lngCompanyID As Long
        Dim lstrCompanyName As String
        Dim intcount As Integer
        Dim dtyCurrent__1 As DataItem
        Dim mintCompanyID As Long
        Dim lngRowsDeleted As Integer
        'start by initializing structure
        gObjReportValues = New clsReportValues
        ' gObjReportValues is replaced on every click, so each build uses only the dates currently
        ' entered. A blank date sets no bound on its side of the join date range.
        With gObjReportValues
            ' Uses the same year-first reordering as ValidateControl before CDate; a blank box
            ' sets DateNotDefined() as the lower bound.
            If mecFromDate.Text <> DateEmpty() Then .JoinDateFrom = CDate(RightString(mecFromDate.Text, 4) & DateSeparator() & Mid(mecFromDate.Text, 4, 2) & DateSeparator() & LeftString(mecFromDate.Text, 2)) Else .JoinDateFrom = DateNotDefined()
            ' A blank upper date becomes Date.MaxValue, so no join date is excluded on that side.
            If mecToDate.Text <> DateEmpty() Then .JoinDateTo = CDate(RightString(mecToDate.Text, 4) & DateSeparator() & Mid(mecToDate.Text, 4, 2) & DateSeparator() & LeftString(mecToDate.Text, 2)) Else .JoinDateTo = Date.MaxValue
        End With

        For intcount = 0 To lstCompany.Items.Count - 1
            If lstCompany.GetSelected(intcount) Then
                dtyCurrent__1 = CType(lstCompany.Items(intcount), DataItem)
                mlngCurrentCompany = CInt(dtyCurrent__1.ID)


                lstrCompanyName = GetItemStringNET(lstCompany, intcount)
                ' Every selected ID is appended with a trailing comma, whether or not its
                ' PrepareXML succeeds; IDs 3 and 8 give "3,8,".
                mstrCompaniesString = mstrCompaniesString & mlngCurrentCompany & ","

                dtyCurrent__1 = CType(lstCompany.Items(intcount), DataItem)
                ' PrepareXML receives the company ID and the number of selected companies. When it
                ' fails and only one company is selected, the form closes because no other company
                ' remains. With several selected, the failure is counted in lngRowsDeleted and the
                ' loop moves on.
                If Not PrepareXML(CInt(dtyCurrent__1.ID), lstCompany.SelectedItems.Count) Then
                    If lstCompany.SelectedItems.Count = 1 Then
                        Me.Close()
                    Else
                        lngRowsDeleted = lngRowsDeleted + 1
                    End If
                Else
                    dtyCurrent__1 = CType(lstCompany.Items(intcount), DataItem)
                    lngCompanyID = CLng(dtyCurrent__1.ID)
                    ' Sets the global test flag from the checkbox before each build, so the
                    ' checkbox state applies to every company in this run.
                    If chkTestWebsite.CheckState = CheckState.Checked Then
                        gobjGlobalData.FBITest = True
                    Else
                        gobjGlobalData.FBITest = False
                    End If
                    ' mintCompanyID counts only builds that return True, and that count is what
                    ' the message reports.
                    lblnRetCode = BuildP46ForCompany(lngCompanyID, lstrCompanyName, True)
                    If lblnRetCode Then
                        mintCompanyID = mintCompanyID + 1
                    End If
                End If
            End If
        Next
        ' Exactly one success uses the singular wording; zero or several use "Companies".
        If mintCompanyID = 1 Then
            DisplayInformationMessage("P46 XML built for " & mintCompanyID & " Company.")
        Else
            DisplayInformationMessage("P46 XML built for " & mintCompanyID & " Companies.")
        End If
        
        ' Runs only when more than one company was selected and at least one PrepareXML failed.
        If lstCompany.SelectedItems.Count > 1 Then
            If lngRowsDeleted > 0 Then
                ' Drops the trailing comma, turning "3,8," into "3,8".
                mstrCompaniesString = LeftString(mstrCompaniesString, Len(mstrCompaniesString) - 1)
                RunEOYValidationReportForAllCompanies(mstrCompaniesString)
                ' Nothing else in this loop shortens the list, so the loop ends only when
                ' GetNextStr has consumed the whole string. Each pass yields one company ID whose
                ' EOYValidation rows are then deleted by foreign key.
                Do While Not Len(mstrCompaniesString) = 0
                    matches = GetNextStr(mstrCompaniesString, ",")
                    gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", matches)
                Loop
            End If
            If mblnPrint Then
                DisplayValidationMessage("XML built - preview from within the FBI scheduler")
            End If
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' F1 opens help for this form.
    ''' </summary>
    Private Sub frmFBIP46Company_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call ShowHelp(Me)
        End If

    End Sub

    ''' <summary>
    ''' Errors from Initialise and its helpers come back here and are shown to the user instead of
    ''' being re-raised further.
    ''' </summary>
    Private Sub frmFBIP46Company_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' ***************************************************************
        '
        '   Description: Form Load event used to initialise the form
        '
        '   Returns: Nothing
        ' ***************************************************************

        On Error GoTo Form_Load_ERR

        Call Initialise()

        Exit Sub

Form_Load_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBIP46Company.Form_Load"
        End If

        Call DisplayErrorMessage(Err)
    End Sub


    ''' <summary>
    ''' Enter and GotFocus both call SelectMaskedEditText starting at position 0 when the box gains
    ''' focus.
    ''' </summary>
    Private Sub mecFromDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecFromDate.Enter

        SelectMaskedEditText(mecFromDate, 0)


    End Sub

    ''' <summary>
    ''' A failed check cancels the event, so focus stays in the box. Once the form is populated, the
    ''' build button is enabled whether or not the check passed.
    ''' </summary>
    Private Sub mecFromDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecFromDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecFromDate") Then
            Cancel = True
        End If

        If Populated Then
            cmdBuildXML.Enabled = True
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The order matters. Populated is cleared first so the SelectedIndex change made by
    ''' PopulateCompanyList does not enable the build button, and EnableControls disables the button
    ''' before the list is filled. Populated is set only after the list is ready. No return value is
    ''' assigned, so the result is False.
    ''' </summary>
    Private Function Initialise() As Boolean
        ' ***************************************************************
        '  Description: Initialises the form
        ' ***************************************************************

        On Error GoTo Initialise_ERR

        Populated = False

        SetDefaults()

        Call EnableControls()

        PopulateCompanyList()

        Populated = True


        Exit Function


Initialise_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBIP46Company.Initialise"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Puts today's date in both boxes, so the default range covers a single day. The return value
    ''' is always False.
    ''' </summary>
    Public Function SetDefaults() As Object
        ' ***************************************************************
        ' Description: Sets defaults values within form level controls
        ' ***************************************************************

        Dim ldtmPeriodDate As Date
        Dim lblnRTIPayrollsExported As Boolean

        ldtmPeriodDate = Today
        lblnRTIPayrollsExported = False

        ' Writes the dates day first to match the layout that ValidateControl and the build click
        ' reorder.
        mecFromDate.Text = FormatString(CStr(ldtmPeriodDate), "dd/mm/yyyy")
        mecToDate.Text = FormatString(CStr(ldtmPeriodDate), "dd/mm/yyyy")

        ' The test-site checkbox is shown and checked only when a particular local folder exists.
        ' Otherwise it is hidden, and the build still reads whatever state it already has.
        If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
            Me.chkTestWebsite.Visible = True
            Me.chkTestWebsite.CheckState = CheckState.Checked
        Else
            Me.chkTestWebsite.Visible = False
        End If

        SetDefaults = lblnRTIPayrollsExported
    End Function


    ''' <summary>
    ''' Only disables the build button; the selection and date handlers enable it later.
    ''' </summary>
    Private Sub EnableControls()
        ' ***************************************************************
        '  Description: Enable the controls on the screen based on the
        '               user input at run-time
        '
        ' ***************************************************************
        Dim lintControlCount As Integer
        Dim lblnPayrollExists As Boolean

        On Error GoTo EnableControls_ERR
        cmdBuildXML.Enabled = False


        Exit Sub

EnableControls_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBIP46Company.EnableControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub mecToDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecToDate.GotFocus
        SelectMaskedEditText(mecToDate, 0)

    End Sub
    Private Sub mecToDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecToDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Not ValidateControl("mecToDate") Then
            Cancel = True
        End If

        If Populated Then
            cmdBuildXML.Enabled = True
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Fills the list with the companies the user can view, skipping those that are RTI-enabled.
    ''' Each item keeps the company's primary key as its ID. The item shows the client number when
    ''' client codes are in use and the company has one, and the company name otherwise. The first
    ''' item is then selected.
    ''' </summary>
    Private Sub PopulateCompanyList()
        ' **********************************************************************************
        '
        '   Description: Get a list of all the Companys and populate the list box
        '
        '   Returns: Nothing
        '
        ' **********************************************************************************

        Dim lintCount As Integer
        Dim lblnOK As Boolean
        Dim lcurOldCursor As System.Windows.Forms.Cursor

        On Error GoTo PopulateCompanyList_ERR

        lcurOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'create the collection object and retrieve the list of companies
        mcolCompanys = New VELRERIX.clsCompanys
        lblnOK = ReturnCompaniesUserCanView(mcolCompanys)

        With lstCompany
            .Items.Clear()
            For Each mobjCompany In mcolCompanys.CollectionObj

                ' RTI-enabled companies get no list entry.
                If mobjCompany.RTIEnabled Then
                Else
                    If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
                        .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.ClientNumber))
                    Else
                        .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.CompanyName))
                    End If
                End If
                ' Skipped companies are counted too, so the user's limit caps how many companies
                ' are examined rather than how many are listed. With a limit of 2 and the first
                ' company RTI-enabled, only one item is added. A limit of 0 is never matched, so
                ' there is no cap.
                lintCount = lintCount + 1
                If lintCount = gobjGlobalData.CurrentUser.SelectNumberOfCompanies Then Exit For
            Next

            If .Items.Count > 0 Then
                ' Setting the index raises SelectedIndexChanged, which records the ID but cannot
                ' enable the button because Populated is still false.
                .SelectedIndex = 0
            End If
        End With
        If mcolCompanys.Count > 0 Then
            mobjCompany = mcolCompanys.Item(1)
        End If

        System.Windows.Forms.Cursor.Current = lcurOldCursor

        Exit Sub

PopulateCompanyList_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBIP46Company.PopulateCompanyList"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Clears every selection and disables the build button, since nothing is left to build.
    ''' </summary>
    Private Sub cmdDeselectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeselectAll.Click

        Dim lintRowCount As Integer

        On Error GoTo cmdDeselectAll_Click_ERR
        For lintRowCount = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(lintRowCount, False)
        Next

        cmdBuildXML.Enabled = False


        Exit Sub

cmdDeselectAll_Click_ERR:
        ' These handlers compare the source against the application title, not the literal name
        ' used in the other handlers.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "frmFBIP46Company.cmdDeselectAll_Click"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Flips each row's selection, then EnableCompanyList sets the build button from the new
    ''' selection.
    ''' </summary>
    Private Sub cmdInverseSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInverseSelection.Click

        '************************************************************
        '**
        '**      Description: Inverses the current selection of
        '**                   companies in the list box
        '**
        '************************************************************

        Dim lintRowCount As Integer

        On Error GoTo cmdInverseSelection_Click_ERR

        For lintRowCount = 0 To lstCompany.Items.Count - 1
            If Not lstCompany.GetSelected(lintRowCount) Then
                lstCompany.SetSelected(lintRowCount, True)
            Else
                lstCompany.SetSelected(lintRowCount, False)
            End If
        Next

        Call EnableCompanyList()

        Exit Sub

cmdInverseSelection_Click_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "frmFBIP46Company.cmdInverseSelection_Click"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Selects every row and enables the build button, even when the list is empty.
    ''' </summary>
    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click

        '************************************************************
        '**
        '**      Description: Selects all the companies in the
        '**                   list box
        '**
        '************************************************************
        Dim lintRowCount As Integer

        On Error GoTo cmdSelectAll_Click_ERR

        For lintRowCount = 0 To lstCompany.Items.Count - 1
            lstCompany.SetSelected(lintRowCount, True)
        Next

        cmdBuildXML.Enabled = True


        Exit Sub

cmdSelectAll_Click_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "frmFBIP46Company.cmdSelectAll_Click"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Enables the build button when at least one item is selected. With an empty list the loop
    ''' does not run, so the button stays disabled.
    ''' </summary>
    Private Sub EnableCompanyList()

        Dim lintControlCount As Integer

        On Error GoTo EnableCompanyList_ERR

        cmdBuildXML.Enabled = False

        For lintControlCount = 1 To lstCompany.Items.Count
            If lstCompany.SelectedItems.Count > 0 Then
                cmdBuildXML.Enabled = True
            End If
        Next

        Exit Sub

EnableCompanyList_ERR:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "frmFBIP46Company.EnableCompanyList"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Records the ID of the item at SelectedIndex, which in a multi-selection is the lowest
    ''' selected index. The build button is enabled only after Initialise has finished.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged

        ' ********************************************************
        ' 	Description: When the selected Company changes, store
        '               its ID and enable the build button
        ' ********************************************************
        Dim objCompany As DataItem
        Dim lcurOldCursor As System.Windows.Forms.Cursor

        On Error GoTo lstCompany_Click_ERR

        lcurOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If lstCompany.SelectedIndex >= 0 Then
            objCompany = CType(lstCompany.Items(lstCompany.SelectedIndex), DataItem)
            mlngCurrentCompany = CInt(objCompany.ID)
        End If

        If Populated Then
            cmdBuildXML.Enabled = True
        End If

        System.Windows.Forms.Cursor.Current = lcurOldCursor
        Exit Sub

lstCompany_Click_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmFBIP46Company.lstCompany_Click"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub mecFromDate_MaskInputRejected(ByVal sender As Object, ByVal e As MaskInputRejectedEventArgs) Handles mecFromDate.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Text selection on focus works the same way for the from-date box as for the to-date box.
    ''' </summary>
    Private Sub mecFromDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecFromDate.GotFocus
        SelectMaskedEditText(mecFromDate, 0)
    End Sub
End Class
